' Windows form that collects a period, branch, department and employee choice, saves those picker
' values, then runs the HK_spRating_Calc stored procedure and reports the elapsed minutes on the
' print bar. ClickRun copies the choices into ParaFR before RunSP reads them, so RunSP depends on
' that order.
Imports Welvotro.Libs
Imports DevExpress
Public Class HK_frmRating_Calc
    ''' <summary>
    ''' Shared between ClickRun, which fills it, and RunSP, which sends its fields as procedure
    ''' parameters.
    ''' </summary>
    Private Property ParaFR As New JS_ParaFR
    Private Property Time1 As Date = Now

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
            .IsBranch = True
            .IsBranchEnable = False
        End With
        With AP_Depart
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
        End With
        With AP_EmpList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            ' Limits the employee list to rows where IsQuited is 0.
            .Listed.Except = "(IsQuited=0)"
            .IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        End With
        AP_Periodic1.DataLoad()
        JS_PrintBar1.PrintEnable = Me.MenuAllow.IsAdd
        ' When the branch picker is hidden, the panel and the form both shrink by its height so no
        ' empty gap remains.
        If AP_Branch1.Visible = False Then Me.pnlGroup.Height -= AP_Branch1.Height : Me.Height -= AP_Branch1.Height
    End Sub
    Private Function BefRun() As Boolean
        JS_ErrorPro.Clear()
        ' A period validation error stops the run before any parameters are copied or saved.
        If AP_Periodic1.IsErrorValidate Then Return False
        Return True
    End Function

    Public Function RunSP() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spRating_Calc"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@DepartID", ParaFR.DepartID)
            .SqlParaAdd("@Periodic", ParaFR.EntryID)
            .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
            .SqlParaAdd("@EmpID", ParaFR.StaffID)
            .SqlParaAdd("@UserID", JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function

    Private Sub ClickRun(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        If Not BefRun() Then Exit Sub
        With ParaFR
            .PeriodID = AP_Periodic1.PeriodID1
            .EntryID = AP_Periodic1.Periodic
            .BranchID = AP_Branch1.Text
            .DepartID = AP_Depart.Text
            .StaffID = AP_EmpList.Text
        End With
        ' Each picker is saved in turn, and the first failure ends the click before the procedure
        ' runs.
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_Depart.DataSave() Then Exit Sub
        If Not AP_EmpList.DataSave() Then Exit Sub
        ' Reset here so the reported minutes cover only this run.
        Time1 = Now
        JS_PrintBar1.Msg = "Đang thực hiện..."
        JS_WaitFormShow()
        If Not RunSP() Then
            JS_PrintBar1.Msg = String.Format("Tính KQDG gặp lỗi: ({0} phút).", DateDiff(DateInterval.Minute, Time1, Now))
        Else
            JS_PrintBar1.Msg = String.Format("Tính KQDG hoàn thành: ({0} phút).", DateDiff(DateInterval.Minute, Time1, Now))
        End If
        ' Reached on both success and error, so the wait form always closes after the message is
        ' set.
        JS_WaitFormClose()
    End Sub
End Class
