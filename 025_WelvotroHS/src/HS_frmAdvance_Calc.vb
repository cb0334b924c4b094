' Runs a salary advance calculation through a stored procedure for a chosen period and department,
' then reports how long it took. On load the form sets up the branch, department and period
' pickers, defaults the advance percentage to 100 and the decimals to 3, and locks the period
' dates. Picking a period moves the advance date to the 15th of that period's first month.
' Clicking print saves the pickers, copies their values into ParaFR, calls RunSP and shows a
' success or error message.
Imports Welvotro.FR
Imports Welvotro.Libs
Public Class HS_frmAdvance_Calc
    Private Property ParaFR As New JS_ParaFR
    Private Property Time1 As Date = Now
    ''' <summary>
    ''' Sends the checked component flags, advance date, percentage and decimals, with IsAdvance
    ''' fixed at 1. It returns ExecNonTrans's result, which ClickRun uses to pick its message.
    ''' ClickRun must fill ParaFR first, because the period and department come from it.
    ''' </summary>
    Public Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spPayment_Calc"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@DepartID", ParaFR.DepartID)
            .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
            .SqlParaAdd("@IsOS", chkOS.Checked)
            .SqlParaAdd("@IsOA", chkOA.Checked)
            .SqlParaAdd("@IsOT", chkOT.Checked)
            .SqlParaAdd("@IsBSC", chkBSC.Checked)
            .SqlParaAdd("@AdvDate", cldDate.DateTime)
            .SqlParaAdd("@AdvPer", nudAdvPer.Value)
            .SqlParaAdd("@AdvDec", nudAdvDec.Value)
            .SqlParaAdd("@IsAdvance", 1)
            .SqlParaAdd("@MenuID", MenuAllow.MenuID)
            .SqlParaAdd("@UserID", JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
            .IsBranch = True
            .IsBranchEnable = False
        End With
        With AP_Depart
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
        End With
        With AP_PeriodDate1
            ' iRange becomes 0 when JS_IsWelvotro is true, otherwise 2.
            .iRange = IIf(JS_IsWelvotro, 0, 2)
            .Date1Enable = False
            .Date2Enable = False
            .DataLoad()
        End With
        nudAdvPer.Value = 100
        nudAdvDec.Value = 3
        JS_PrintBar1.PrintEnable = MenuAllow.IsAdd
        ' A hidden branch picker would leave a gap, so the panel and form shrink by its height.
        If AP_Branch1.Visible = False Then
            pnlGroup.Height -= AP_Branch1.Height
            Me.Height -= AP_Branch1.Height
        End If
    End Sub

    Private Sub AP_PeriodDate1_TextChanged(sender As Object, e As EventArgs) Handles AP_PeriodDate1.TextChanged
        cldDate.DateTime = New Date(AP_PeriodDate1.Date1.Year, AP_PeriodDate1.Date1.Month, 15)
    End Sub

    Private Sub ClickRun(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' Either picker failing to save stops the run before the wait form opens, so no wait form
        ' is left open.
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_Depart.DataSave() Then Exit Sub
        Time1 = Now
        JS_PrintBar1.Msg = "Đang thực hiện..."
        JS_WaitFormShow()
        With ParaFR
            ' BranchID is stored here, but RunSP does not send it.
            .PeriodID = AP_PeriodDate1.PeriodID
            .BranchID = AP_Branch1.Text
            .DepartID = AP_Depart.Text
        End With
        If RunSP() = False Then
            ' DateDiff by minute counts minute boundaries crossed, so a short run can show 0 or 1.
            JS_PrintBar1.Msg = String.Format("Tạm ứng lương gặp lỗi: ({0} phút).", DateDiff(DateInterval.Minute, Time1, Now))
        Else
            JS_PrintBar1.Msg = String.Format("Tạm ứng lương hoàn thành: ({0} phút).", DateDiff(DateInterval.Minute, Time1, Now))
        End If
        JS_WaitFormClose()
    End Sub
End Class
