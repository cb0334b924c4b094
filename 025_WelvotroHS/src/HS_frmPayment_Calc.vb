' Runs the HS_spPayment_Calc stored procedure for a chosen department and period, reporting how
' long it took. On load, the form sets up the branch, department and period pickers. Clicking
' print first saves the branch and department pickers, then copies their values and the period
' dates into ParaFR, and RunSP passes those values to the procedure. The status bar then shows
' success or failure with the elapsed minutes.
Imports Welvotro.Libs

Public Class HS_frmPayment_Calc
#Region "Para"
    ''' <summary>
    ''' Shared state between ClickRun, which fills it, and RunSP, which reads it, so RunSP must not
    ''' run before ClickRun has set it.
    ''' </summary>
    Private Property ParaFR As New Libs.JS_ParaFR
#End Region

    Private Property Time1 As Date = Now

#Region "HS"
    Public Function RunSP() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spPayment_Calc"

            ' Clearing first keeps parameters from an earlier call on the shared JS_SVR out of
            ' this call.
            .SqlParaClear()
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@DepartID", ParaFR.DepartID)
            .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
            ' These flags and the three advance values are fixed, so between runs only the
            ' session, department, period, date, menu and user change.
            .SqlParaAdd("@IsOS", 1)
            .SqlParaAdd("@IsOA", 1)
            .SqlParaAdd("@IsOT", 1)
            .SqlParaAdd("@IsBSC", 1)
            .SqlParaAdd("@AdvDate", ParaFR.Date2)
            .SqlParaAdd("@AdvPer", 100)
            .SqlParaAdd("@AdvDec", 0)
            .SqlParaAdd("@IsAdvance", 0)

            .SqlParaAdd("@MenuID", MenuAllow.MenuID)
            .SqlParaAdd("@UserID", JS_LoginID)

            Return .ExecNonTrans()
        End With
    End Function
#End Region

#Region "Load"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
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
            ' Gives 0 when JS_IsWelvotro is true and 2 otherwise. Both dates are locked, so the
            ' chosen period alone decides them.
            .iRange = CByte(IIf(JS_IsWelvotro, 0, 2))

            .Date1Enable = False
            .Date2Enable = False

            .DataLoad()
        End With

        JS_PrintBar1.PrintEnable = MenuAllow.IsAdd

        If AP_Branch1.Visible = False Then
            pnlGroup.Height -= AP_Branch1.Height
            Me.Height -= AP_Branch1.Height
        End If
    End Sub
#End Region

#Region "Toolbar"
    Private Sub ClickRun(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        ' If either picker fails to save, nothing runs, not even the wait form.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_Depart.DataSave = False Then Exit Sub

        Time1 = Now

        JS_PrintBar1.Msg = "Đang thực hiện..."

        JS_WaitFormShow()

        With ParaFR
            .PeriodID = AP_PeriodDate1.PeriodID

            .BranchID = AP_Branch1.Text
            .DepartID = AP_Depart.Text

            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
        End With

        If RunSP() = True Then
            ' DateDiff counts minute boundaries crossed, so 10:00:50 to 10:01:10 reports 1 minute.
            JS_PrintBar1.Msg = String.Format("Thanh toán lương hoàn thành: ({0} phút).", DateDiff(DateInterval.Minute, Time1, Now))
        Else
            JS_PrintBar1.Msg = String.Format("Thanh toán lương gặp lỗi: ({0} phút).", DateDiff(DateInterval.Minute, Time1, Now))
        End If

        JS_WaitFormClose()
    End Sub
#End Region

End Class
