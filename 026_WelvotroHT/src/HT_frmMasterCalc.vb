' A form that takes a period, branch, department and employee from its picker controls and runs
' the "HT_spMaster_Calc" stored procedure over them. On load it sets up the pickers and the period
' control. A print-bar click checks the inputs with BefRun, copies the picker values into ParaFR,
' then calls RunSP. ParaFR is shared state, so ClickRun must fill it before RunSP reads it. The
' outcome and elapsed minutes are shown in the print bar.
Imports Welvotro.Libs
Imports Welvotro.CL
Public Class HT_frmMasterCalc
    Private Property ParaFR As New JS_ParaFR

    Private Property Time1 As Date = Now
    Public Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spMaster_Calc"

            ' Clearing first keeps parameters from an earlier call on JS_SVR from being sent
            ' again.
            .SqlParaClear()
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@BranchID", ParaFR.BranchID)
            .SqlParaAdd("@DepartID", ParaFR.DepartID)
            .SqlParaAdd("@Date1", ParaFR.Date1)
            .SqlParaAdd("@Date2", ParaFR.Date2)
            .SqlParaAdd("@EmpID", ParaFR.StaffID)
            .SqlParaAdd("@UserID", JS_LoginID)

            ' The result is passed back unchanged, and ClickRun picks its message from it.
            Return .ExecNonTrans
        End With
    End Function
    Public Function BefRun() As Boolean
        With AP_PeriodDate1
            ' Date1 is forced to the first of Date2's month before validation. For example, Date2
            ' of 15 March gives Date1 of 1 March.
            .Date1 = New Date(.Date2.Year, .Date2.Month, 1)
            If .IsErrorDate2 = True Then Return False
        End With
        ' A True result from AP_spExec stops the run. The checks run in order and the first
        ' failure ends BefRun.
        If AP.AP_spExec("HRM") = True Then Return False

        If AP_Branch1.DataSave = False Then Return False
        If AP_Depart.DataSave = False Then Return False
        If AP_EmpList.DataSave = False Then Return False
        Return True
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
        With AP_EmpList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            .Listed.Except = "(IsQuited=0)"
            .IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        End With
        With AP_PeriodDate1
            .iRange = IIf(JS_IsWelvotro = True, 0, 2)
            .Date1Enable = False
            .Date2Enable = True
            .DataLoad()
        End With
        JS_PrintBar1.PrintEnable = MenuAllow.IsAdd
        ' A hidden branch picker leaves a gap, so the group panel and the form both shrink by its
        ' height.
        If AP_Branch1.Visible = True Then Exit Sub
        With pnlGroup
            .Height -= AP_Branch1.Height
            Me.Height -= AP_Branch1.Height
        End With
    End Sub

    Private Sub ClickRun(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        If BefRun() = False Then Exit Sub

        JS_PrintBar1.Msg = "Đang thực hiện..."
        ' Time1 is reset so the minutes in the messages cover only this run. DateDiff counts
        ' minute boundaries crossed, so a short run can still show 1.
        Time1 = Now
        JS_WaitFormShow()
        ' SessionID is not set here and keeps the value ParaFR already holds.
        With ParaFR
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .DepartID = AP_Depart.Text
            .StaffID = AP_EmpList.Text
        End With
        If RunSP() = False Then
            JS_PrintBar1.Msg = String.Format("Cập nhật công gặp lỗi ({0} phút).", DateDiff(DateInterval.Minute, Time1, Now))
        Else
            JS_PrintBar1.Msg = String.Format("Cập nhật công hoàn thành ({0} phút).", DateDiff(DateInterval.Minute, Time1, Now))
        End If
        ' The wait form closes whether RunSP succeeded or failed.
        JS_WaitFormClose()
    End Sub
End Class
