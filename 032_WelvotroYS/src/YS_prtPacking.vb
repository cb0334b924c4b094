' Lets the user pick a report and print it. On load, and each time the report option changes, the
' report combo is refilled for that option and its text is cleared. Print copies the choices into
' ParaFR, runs the YS_prtPacking stored procedure with those values, and hands ParaFR to the
' report viewer only if the call succeeds.
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class YS_prtPacking
    Inherits JS_Form
    Private _ParaFR As JS_ParaFR = New JS_ParaFR()
    Public Property ParaFR() As JS_ParaFR
        Get
            Return _ParaFR
        End Get
        Set(ByVal value As JS_ParaFR)
            _ParaFR = value
        End Set
    End Property

    Private Sub RptLoad()
        Dim rptList = New CL.FR_cmbReportList()
        With rptList
            .Combo = cmbReportID
            .ReportID = optReport.EditValue
            .DataLoad()
        End With
        cmbReportID.Text = ""
    End Sub

    Private Function RunSP() As Boolean
        Dim sql = JS_Common.JS_SVR
        Const spName = "YS_prtPacking"
        With sql
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlText = spName

            .SqlParaClear()
            .SqlParaAdd("@MRowID", ParaFR.SessionID)
            .SqlParaAdd("@InvoiceNo", ParaFR.EntryID)
            .SqlParaAdd("@ReportID", ParaFR.ReportID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

            Return .ExecNonTrans()
        End With
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call RptLoad()
        ' The second report option is only available when ParaFR carries a non-empty EntryID.
        optReport.Properties.Items(1).Enabled = Not ParaFR.EntryID.Equals("")
    End Sub

    Private Sub optReport_EditValueChanged(sender As Object, e As EventArgs) Handles optReport.EditValueChanged
        Call RptLoad()
    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Dim isErr As Boolean
        ' An empty combo skips validation, so isErr stays False and printing goes on with no
        ' report row chosen.
        If cmbReportID.ItemCount > 0 Then
            isErr = JS_Funs.JS_ErrorValidate(cmbReportID, "")
        End If
        If isErr Then Exit Sub
        ' ParaFR must be filled before RunSP, because the procedure reads ParaFR.ReportID.
        With ParaFR
            .ReportID = optReport.EditValue
            .ReportRowID = cmbReportID.GetColumnValue("MRowID")
            .IsFooterPrt = JS_Common.JS_SetupAP.IsFooterPrt
        End With

        ' The dialog result is set to OK and the report is shown only when the procedure call
        ' returns True.
        If RunSP() Then
            DialogResult = DialogResult.OK
            FR.FR_MenuFR.ReportShow(ParaFR)
        End If
    End Sub
End Class
