' A print-options dialog for vouchers: on load it hides the print bar's grid and pivot options and
' fills the bank combo from CB_tblListUNC in BankID order. Clicking print validates the choice,
' runs a stored procedure that prepares the data for the session, and only then sets OK and passes
' the report ID, footer flag and decimal count to FR.MenuFR.ReportShow. With Option Compare Text,
' string comparisons in Select Case ignore case.
Option Compare Text
Public Class CB_prtVoucherBP
    Public Property ParaFR As New Libs.JS_ParaFR
    Public Property OrglID As String
    
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        JS_PrintBar1.GridVisible = False
        JS_PrintBar1.PivotVisible = False
        Call ListUNC()
    End Sub
    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' Either failure returns early, so the dialog stays open without OK and no report is
        ' shown.
        If Not BefSave() Then Exit Sub
        If Not RunSP() Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
        With ParaFR
            .ReportID = ReportID()
            .IsFooterPrt = Libs.JS_Common.SetupAP.IsFooterPrt
            ' Amounts in VND print with 0 decimals, and any other currency uses the DecOrgl
            ' setting.
            .iDecCZ = IIf(OrglID.Equals("VND"), 0, Libs.JS_Common.SetupAP.DecOrgl)
        End With
        FR.MenuFR.ReportShow(ParaFR)
    End Sub
    Private Function RunSP() As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            ' Bank IDs coming from ReportID fall to Case Else unless their text matches GJ1 or
            ' UList.
            Select Case ReportID()
                Case "GJ1"
                    .SqlText = "GA_prtEntry1"
                    .SqlParaAdd("@OffsetID", "")
                Case "UList"
                    .SqlText = "CB_prtVoucher2"
                    .SqlParaAdd("@EntryID", "")
                Case Else
                    .SqlText = "CB_prtVoucher1"
                    .SqlParaAdd("@EntryID", "")
            End Select
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
            ' The report is shown only when this returns True.
            RunSP = .ExecNonQuery
        End With
    End Function
    Private Sub ListUNC()
        Dim ds As New DataTable
        With Libs.JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT * FROM CB_tblListUNC ORDER BY BankID"
            ds = .ReturnDataTable
        End With
        With cmbBankID
            .ComboID = "BankID"
            .MenuID = ""
            .DataSource = ds
        End With
    End Sub
    Private Function ReportID() As String
        Select Case optPrint.EditValue
            Case "UNC"
                ' For the UNC option, the selected bank's text becomes the report ID.
                Return cmbBankID.Text
            Case Else
                Return CType(optPrint.EditValue, String)
        End Select
    End Function
    Private Function BefSave() As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        If (optPrint.EditValue).Equals("UNC") Then
            ' A bank must be chosen when UNC is selected, or printing stops here.
            If Libs.JS_Funs.JS_ErrorValidate(cmbBankID, "") Then Return False
        End If
        Return True
    End Function
End Class
