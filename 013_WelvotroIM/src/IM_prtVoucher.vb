Option Compare Text
Imports Welvotro.CL
Imports Welvotro.FR
Imports Welvotro.Libs
''' <summary>
''' The print dialog of IM's vouchers, as PM_prtVoucherPC: a layout, a template of that layout, then
''' the procedure that fills the report's data for the documents of MenuAllow.ParaFR.SessionID,
''' and the preview. Each voucher (IM_prtVouchers.vb) gives its layouts and its procedure.
''' </summary>
Public Class IM_prtVoucher
    ''' <summary>The voucher type a requisition is for (IS/IR: IE, IT, IX...).</summary>
    Public Property TransIV As String = ""
    ''' <summary>The procedure of the voucher's own layouts (the stock vouchers': IM_prtInvoice); GJ1 and InvIT have theirs.</summary>
    Protected Property ProcName As String = "IM_prtMove"

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>The layouts as value, caption pairs; the first is chosen.</summary>
    Protected Sub Layouts(ParamArray items As String())
        For i As Integer = 0 To items.Length - 2 Step 2
            optReport.Properties.Items.Add(New DevExpress.XtraEditors.Controls.RadioGroupItem(items(i), items(i + 1)))
        Next
        optReport.EditValue = items(0)
    End Sub

    Private Sub RptLoad()
        With New FR_cmbReportList
            .Combo = cmbReportID
            .ReportID = optReport.EditValue
            .DataLoad()
        End With
        cmbReportID.Text = ""
    End Sub

    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            Select Case optReport.EditValue
                Case "GJ1"
                    .SqlText = "GA_prtEntry1"
                    .SqlParaAdd("@OffsetID", "")
                Case "InvIT"
                    .SqlText = "IM_prtInvoice"
                Case Else
                    .SqlText = ProcName
                    If ProcName = "IM_prtRequire" Then .SqlParaAdd("@TransIV", TransIV)
            End Select
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        RptLoad()
    End Sub

    Private Sub optReport_EditValueChanged(sender As Object, e As EventArgs) Handles optReport.EditValueChanged
        RptLoad()
    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' A template is asked for only when the layout has some.
        If cmbReportID.ItemCount > 0 AndAlso JS_ErrorValidate(cmbReportID, "") Then Exit Sub
        With MenuAllow.ParaFR
            .ReportID = optReport.EditValue
            .iReport = optReport.SelectedIndex + 1
            .IsFooterPrt = JS_SetupAP.IsFooterPrt
            .ReportRowID = cmbReportID.GetColumnValue("MRowID")
            .IsSignature = MenuAllow.IsAP OrElse MenuAllow.IsAdd
        End With
        If Not RunSP() Then Exit Sub
        DialogResult = DialogResult.OK : FR_MenuFR.ReportShow(MenuAllow.ParaFR)
    End Sub
End Class
