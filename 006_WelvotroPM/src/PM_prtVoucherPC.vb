' A print dialog that reloads its report list from the chosen print option, both on load and
' whenever the option changes. On print, it validates the selected report and fills the shared
' MenuAllow.ParaFR parameters. It then runs the PM_prtCompare stored procedure with them, and only
' if that succeeds does it close with OK and show the report.
Option Compare Text
Imports Welvotro.CL
Imports Welvotro.FR
Imports Welvotro.Libs
Public Class PM_prtVoucherPC : Inherits JS_Form
    Private Sub RptLoad()
        With New FR_cmbReportList
            .Combo = cmbReportID
            .ReportID = optPrint.EditValue
            .DataLoad()
        End With
        cmbReportID.Text = ""
    End Sub

    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_prtCompare"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@iReport", MenuAllow.ParaFR.iReport)
            .SqlParaAdd("@OutputName", JS_OutputName)

            ' ClickPrint uses this result to decide whether to show the report.
            Return .ExecNonTrans
        End With
    End Function

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        RptLoad()
    End Sub

    Private Sub optPrint_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPrint.EditValueChanged
        RptLoad()
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        ' Validation runs only when the list has entries, so an empty list lets printing continue.
        If (cmbReportID.ItemCount > 0 AndAlso JS_ErrorValidate(cmbReportID, "")) Then Exit Sub
        With MenuAllow.ParaFR
            .ReportID = optPrint.EditValue
            .IsFooterPrt = JS_SetupAP.IsFooterPrt
            .ReportRowID = cmbReportID.GetColumnValue("MRowID")
            .IsSignature = MenuAllow.IsAP OrElse MenuAllow.IsAdd
            ' Under Option Compare Text this match ignores case, so "pc2" also gives iReport 2.
            ' Every other ID gives 1.
            Select Case .ReportID
                Case "PC2" : .iReport = 2
                Case Else : .iReport = 1
            End Select
        End With
        ' ParaFR must be filled first, because RunSP reads SessionID and iReport from it.
        If (RunSP() = False) Then Exit Sub
        DialogResult = DialogResult.OK : FR_MenuFR.ReportShow(MenuAllow.ParaFR)
    End Sub
End Class
