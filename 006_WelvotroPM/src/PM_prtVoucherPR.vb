' Fills a report-layout list for the chosen print option, then on print fills the shared
' MenuAllow.ParaFR settings, runs a stored procedure and shows the report. The list reloads on
' form load and whenever optPrint changes, and ClickPrint must set ParaFR before RunSP reads it.
Option Compare Text
Imports Welvotro.Libs

Public Class PM_prtVoucherPR
    Private Sub RptLoad()
        Dim r As New CL.FR_cmbReportList
        With r
            .Combo = cmbReportID
            .ReportID = optPrint.EditValue
            .DataLoad()
        End With
        ' Clears the shown text so a layout from the previous option is not left selected.
        cmbReportID.Text = ""
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        RptLoad()
    End Sub
    Private Sub optPrint_EditValueChanged(sender As Object, e As EventArgs) Handles optPrint.EditValueChanged
        RptLoad()
    End Sub
    Private Sub ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' The check runs only when the list has items, so an empty list goes straight to printing.
        If cmbReportID.ItemCount > 0 AndAlso JS_Funs.JS_ErrorValidate(cmbReportID, "") Then Exit Sub
        With MenuAllow.ParaFR
            .ReportID = optPrint.EditValue
            .IsFooterPrt = JS_Common.JS_SetupAP.IsFooterPrt
            .ReportRowID = cmbReportID.GetColumnValue("MRowID")
            .IsSignature = MenuAllow.IsAP OrElse MenuAllow.IsAdd
            ' "PR2" gives 2, "PR3" gives 3, and any other value gives 1.
            Select Case .ReportID
                Case "PR2" : .iReport = 2
                Case "PR3" : .iReport = 3
                Case Else : .iReport = 1
            End Select
        End With
        ' If the procedure fails, the dialog stays open and no report is shown.
        If RunSP() = False Then Exit Sub
        DialogResult = DialogResult.OK
        FR.FR_MenuFR.ReportShow(MenuAllow.ParaFR)
    End Sub
    ''' <summary>
    ''' Passes the session, the report number and the output name, and returns ExecNonTrans's result
    ''' as success.
    ''' </summary>
    Private Function RunSP() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_prtRequest"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@iReport", MenuAllow.ParaFR.iReport)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function
End Class
