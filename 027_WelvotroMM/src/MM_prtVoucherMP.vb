' Prints a voucher report from this dialog: on the print click, RunSP fills report data for the
' session, and only if it succeeds does the form close with OK and show the report chosen in
' optPrint. Grid and pivot options are hidden on load.
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class MM_prtVoucherMP
    Property ParaFR As New JS_ParaFR

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        JS_PrintBar1.GridVisible = False
        JS_PrintBar1.PivotVisible = False
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' A failed procedure leaves DialogResult unset and shows no report.
        If RunSP() = False Then Return
        DialogResult = Windows.Forms.DialogResult.OK
        With ParaFR
            .ReportID = optPrint.EditValue
            .IsFooterPrt = SetupAP.IsFooterPrt
            .IsCustomSign = True
        End With

        MenuFR.ReportShow(ParaFR)
    End Sub

    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_prtMaster"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            ' Only the "MP2" option sends 1 to request cost prices; every other option sends 0.
            .SqlParaAdd("@IsCostPrice", IIf(optPrint.EditValue.Equals("MP2"), 1, 0))
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function
End Class
