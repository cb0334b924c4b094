' Runs the payroll master calculation for a chosen period, branch, department and employee. Load
' wires each lookup control to the session and menu and fixes the period control's date boxes.
' ClickRun copies the selections into ParaFR, saves each lookup, then calls HT_Check and RunSP in
' that order. Both read their parameters from ParaFR. The elapsed time is shown on the print bar.
Imports DevExpress.XtraEditors.Controls

Public Class HS_frmMaster_Calc
    Private Property ParaFR As New Libs.JS_ParaFR
    Private Property Time1 As Date = Now
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
            .IsBranch = True
            .IsBranchEnable = False
        End With

        'Bộ phận
        With AP_Depart
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
        End With

        'Nhân viên
        With AP_EmpList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            .Listed.Except = "(IsQuited=0)"
            .IsAllowEdit = TextEditStyles.Standard
        End With

        'Period
        With AP_PeriodDate1
            ' iRange is 0 when JS_IsWelvotro is true and 2 otherwise; both date boxes are disabled
            ' before DataLoad, so only the period selection drives the dates.
            .iRange = IIf(Libs.JS_Common.JS_IsWelvotro, 0, 2)
            .Date1Enable = False
            .Date2Enable = False
            .DataLoad()
        End With

        ' The run button is enabled only when the menu grants add permission.
        JS_PrintBar1.PrintEnable = MenuAllow.IsAdd
        ' When the branch picker is hidden, the panel and form shrink by its height so no empty
        ' gap remains.
        If Not AP_Branch1.Visible Then
            pnlGroup.Height -= AP_Branch1.Height
            Height -= AP_Branch1.Height
        End If
    End Sub

    Public Function HT_Check() As Boolean
        ' With the box unchecked the check is skipped and True lets the calculation go ahead.
        If Not chkIsCheck.Checked Then Return True
        Dim tb = Libs.JS_Common.JS_SVR
        With tb
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spViewCheck22"
            .SqlParaClear()
            .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
        End With
        Dim rs = tb.ReturnDataTable()
        tb = Nothing
        ' Any returned row counts as a mismatch: the rows are shown in a dialog and False stops
        ' ClickRun before RunSP.
        If rs.Rows.Count > 0 Then
            Dim frm As New AP.AP_frmShowData
            With frm
                .Data = rs
                .GridID = "HTBC"
                .Msg = "Dữ liệu chấm công và Tính lương đang bị lệch." & vbCrLf & _
                            "Anh/Chị vui lòng chạy lại lệnh: Cập nhật công"
                .ShowDialog(Me)
            End With
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns the ExecNonTrans result, so False makes ClickRun report a failure; every parameter
    ''' except UserID comes from ParaFR.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim tb = Libs.JS_Common.JS_SVR
        With tb
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spMaster_Calc"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@BranchID", ParaFR.BranchID)
            .SqlParaAdd("@DepartID", ParaFR.DepartID)
            .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
            .SqlParaAdd("@EmpID", ParaFR.StaffID)
            .SqlParaAdd("@UserID", Libs.JS_Common.JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function

    Private Sub ClickRun(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' This must run first, because HT_Check and RunSP read PeriodID and the other IDs from
        ' ParaFR.
        With ParaFR
            .PeriodID = AP_PeriodDate1.PeriodID
            .BranchID = AP_Branch1.Text
            .DepartID = AP_Depart.Text
            .StaffID = AP_EmpList.Text
        End With

        ' The three saves run in order, and the first failure exits before the check or the
        ' calculation.
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_Depart.DataSave() Then Exit Sub
        If Not AP_EmpList.DataSave() Then Exit Sub
        If Not HT_Check() Then Exit Sub
        ' Time1 is reset here so the reported minutes cover only the stored procedure; DateDiff
        ' gives whole minutes, so a run of under a minute can show 0.
        Time1 = Now
        JS_PrintBar1.Msg = "Đang thực hiện..."
        Libs.JS_Funs.JS_WaitFormShow()
        If Not RunSP() Then
            JS_PrintBar1.Msg = String.Format("Tính lương gặp lỗi: ({0} phút).", DateDiff(DateInterval.Minute, Time1, Now))
        Else
            JS_PrintBar1.Msg = String.Format("Tính lương hoàn thành: ({0} phút).", DateDiff(DateInterval.Minute, Time1, Now))
        End If
        Libs.JS_Funs.JS_WaitFormClose()
    End Sub
End Class
