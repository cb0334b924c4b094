' Re-posts entries for the period picked in AP_PeriodList1. Clicking the print bar reads the
' picker's two dates and runs GA_spEntry_Post for that range under a wait form. On success it
' shows an alert and sets DialogResult to OK.
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs

Public Class GA_frmRePost
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        With AP_PeriodList1
            ' The designer sets iRange to 1; at load it becomes 0 when JS_IsWelvotro is set and
            ' stays 1 otherwise.
            .iRange = IIf(JS_IsWelvotro, 0, 1)
            .TransID = MenuAllow.MenuID
            .DataLoad()
        End With

        ' The run button is enabled only when the menu rights allow adding.
        JS_PrintBar1.PrintEnable = MenuAllow.IsAdd
    End Sub

    Private Sub ClickExec(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Dim _FR As New JS_ParaFR

        With _FR
            .Date1 = AP_PeriodList1.Date1
            .Date2 = AP_PeriodList1.Date2
        End With

        JS_WaitFormShow()

        If Exec(_FR) Then
            JS_ShowAlert(Me, "Cập nhật sổ cái thành công.", "Thông báo . . .")
            DialogResult = Windows.Forms.DialogResult.OK
        End If

        JS_WaitFormClose()
    End Sub

    Private Function Exec(ByVal _FR As JS_ParaFR) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntry_Post"

            .SqlParaClear()
            ' The session, transaction, branch and row parameters are sent empty, so only the two
            ' dates carry values.
            .SqlParaAdd("@SessionID", "")
            .SqlParaAdd("@TransID", "")
            .SqlParaAdd("@BranchID", "")
            .SqlParaAdd("@MRowID", "")
            .SqlParaAdd("@Date1", _FR.Date1)
            .SqlParaAdd("@Date2", _FR.Date2)

            Return .ExecNonQuery()
        End With
    End Function
End Class
