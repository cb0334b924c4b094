Imports Welvotro.AP

''' <summary>
''' Menu HRF (dialog): makes the meal lines of a period from the attendance, one line a worked day
''' for each meal of the employee's job title (HR_frmFoodsMap), priced from the meal list.
''' </summary>
Public Class HR_frmFoodsCalc
    Private Property ParaFR As New JS_ParaFR
    Private Property Time1 As Date = Now

    ''' <summary>
    ''' Sends the parameters held in ParaFR, so ClickRun fills ParaFR first. Returns what
    ''' ExecNonTrans reports.
    ''' </summary>
    Public Function RunSP() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spFoods_Calc"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
            .SqlParaAdd("@DepartID", ParaFR.DepartID)
            .SqlParaAdd("@Date1", ParaFR.Date1)
            .SqlParaAdd("@Date2", ParaFR.Date2)
            .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
            .SqlParaAdd("@MenuID", MenuAllow.MenuID)
            .SqlParaAdd("@UserID", JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_DepartmentList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = ""
        End With
        AP_PeriodDate1.DataLoad()
        ' Only a user who may add entries can run the calculation.
        JS_PrintBar1.PrintEnable = MenuAllow.IsAdd
    End Sub

    Private Sub ClickRun(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' The filters save their selection under the session before anything runs; a failed one
        ' leaves the screen untouched.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_DepartmentList.DataSave = False Then Exit Sub

        Time1 = Now
        JS_PrintBar1.Msg = "Đang thực hiện..."
        JS_WaitFormShow()
        With ParaFR
            .PeriodID = AP_PeriodDate1.PeriodID
            .BranchID = AP_Branch1.Text
            .DepartID = AP_DepartmentList.Text
            .IsBranch = AP_Branch1.IsBranch
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
        End With
        If RunSP() Then
            JS_PrintBar1.Msg = String.Format("Tính suất ăn hoàn thành: ({0} phút).", DateDiff(DateInterval.Minute, Time1, Now))
        Else
            JS_PrintBar1.Msg = String.Format("Tính suất ăn gặp lỗi: ({0} phút).", DateDiff(DateInterval.Minute, Time1, Now))
        End If
        JS_WaitFormClose()
    End Sub
End Class
