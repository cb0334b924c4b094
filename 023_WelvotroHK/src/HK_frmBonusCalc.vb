' Runs a bonus calculation over a chosen branch, department and pair of periods through the
' HK_spBonus_Calc stored procedure. Clicking the print bar first checks the two period pickers
' against each other, then saves the branch and department selectors. It then copies the picked
' values into ParaFR, which RunSP reads to build the procedure's parameters. The outcome is
' reported on the print bar while a wait form is shown.
Imports Welvotro.Libs

Public Class HK_frmBonusCalc
    Inherits Libs.JS_Form
    Private Property ParaFR As New Libs.JS_ParaFR

    Public Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spBonus_Calc"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@DepartID", ParaFR.DepartID)
            .SqlParaAdd("@PeriodID1", ParaFR.PeriodID1)
            .SqlParaAdd("@PeriodID2", ParaFR.PeriodID2)
            .SqlParaAdd("@IsPit", ParaFR.IsChecked)
            .SqlParaAdd("@IsOut", ParaFR.IsReturn)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            ' The Boolean from ExecNonTrans decides which status message ClickRun shows.
            Return .ExecNonTrans
        End With

    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_Depart
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
        End With

        With AP_PeriodDate1
            .iPeriodic = 1
            ' The range value depends on JS_IsWelvotro: 0 when it is set, 2 otherwise.
            .iRange = CByte(IIf(JS_IsWelvotro, 0, 2))
            .Date1Enable = False
            .Date2Enable = False
            .DataLoad()
        End With

        With AP_Periodic1
            .Period = 0
            .DataLoad()
        End With

        AP_Branch1.IsBranch = True

        chkIsPit.Checked = True

        ' When the branch picker is hidden, both the panel and the form shrink by its height so no
        ' empty gap is left.
        If AP_Branch1.Visible = False Then
            JS_PanelControl1.Height -= AP_Branch1.Height
            Height -= AP_Branch1.Height
        End If
    End Sub

    Private Function BefRun() As Boolean
        If AP_Periodic1.IsErrorValidate() Then Return False
        If AP_PeriodDate1.IsErrorValidate() Then Return False

        ' DateDiff returns the second date minus the first, so here the second picker's start must
        ' not fall before the first picker's start.
        If DateDiff(DateInterval.Day, AP_Periodic1.Date1, AP_PeriodDate1.Date1) < 0 Then
            JS_PrintBar1.Msg = "Kỳ thanh toán không phù hợp."
            Return False
        End If

        If DateDiff(DateInterval.Day, AP_Periodic1.Date2, AP_PeriodDate1.Date2) < 0 Then
            JS_PrintBar1.Msg = "Kỳ thanh toán không phù hợp."
            Return False
        End If

        ' The second period's end may lie at most 31 days after the first's end; 33 days is
        ' rejected, 31 passes.
        If DateDiff(DateInterval.Day, AP_Periodic1.Date2, AP_PeriodDate1.Date2) > 31 Then
            JS_PrintBar1.Msg = "Kỳ thanh toán không phù hợp."
            Return False
        End If


        Return True
    End Function

    Private Sub ClickRun(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        If Not BefRun() Then Exit Sub

        JS_PrintBar1.Msg = "Đang thực hiện..."
        JS_Funs.JS_WaitFormShow()

        ' Each early exit closes the wait form opened above so it does not stay on screen.
        If Not AP_Branch1.DataSave() Then
            JS_Funs.JS_WaitFormClose()
            Exit Sub
        End If
        If Not AP_Depart.DataSave() Then
            JS_Funs.JS_WaitFormClose()
            Exit Sub
        End If

        With ParaFR
            .PeriodID1 = AP_Periodic1.PeriodID1
            .PeriodID2 = AP_PeriodDate1.PeriodID
            .BranchID = AP_Branch1.Text
            .DepartID = AP_Depart.Text
            .IsChecked = chkIsPit.Checked
            .IsReturn = chkIsOut.Checked
        End With

        If Not RunSP() Then
            JS_PrintBar1.Msg = "Quá trình xử lý dữ liệu gặp lỗi."
        Else
            JS_PrintBar1.Msg = "Đã thực hiện hoàn tất."
        End If

        JS_Funs.JS_WaitFormClose()
    End Sub

End Class
