' Runs a stored procedure over a chosen period range, department and two check-box flags when the
' print bar's button is clicked. On load, the branch and department pickers share ParaFR's session
' ID, and the period controls are loaded. ClickRun checks the periods with BefRun, saves the
' picker selections, copies the control values into ParaFR and then calls RunSP, which reads
' ParaFR. Each outcome is reported as text on JS_PrintBar1.
Imports Welvotro.Libs
Public Class HK_frmBonusAdv
    Private Property ParaFR As New JS_ParaFR

    ''' <summary>
    ''' Reads ParaFR, so ClickRun must fill it first; returns whatever ExecNonTrans reports.
    ''' </summary>
    Public Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spBonus_Adv"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@DepartID", ParaFR.DepartID)
            .SqlParaAdd("@PeriodID1", ParaFR.PeriodID1)
            .SqlParaAdd("@PeriodID2", ParaFR.PeriodID2)
            .SqlParaAdd("@IsPit", ParaFR.IsChecked)
            .SqlParaAdd("@IsOut", ParaFR.IsReturn)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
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
            .iRange = IIf(JS_IsWelvotro = True, 0, 2)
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

        ' When the branch picker is hidden, the panel and the form shrink by its height so no
        ' empty gap is left.
        If Not AP_Branch1.Visible Then
            JS_PanelControl1.Height = JS_PanelControl1.Height - AP_Branch1.Height
            Me.Height = Me.Height - AP_Branch1.Height
        End If

    End Sub

    ''' <summary>
    ''' Requires AP_PeriodDate1's range to lie inside AP_Periodic1's range.
    ''' </summary>
    Private Function BefRun() As Boolean
        If AP_Periodic1.IsErrorValidate Then Return False
        If AP_PeriodDate1.IsErrorValidate Then Return False

        ' DateDiff gives second date minus first in days; if AP_PeriodDate1 starts one day before
        ' AP_Periodic1, the result is -1 and the run is refused.
        If DateDiff(DateInterval.Day, AP_Periodic1.Date1, AP_PeriodDate1.Date1) < 0 Then
            JS_PrintBar1.Msg = "Kỳ thanh toán không phù hợp."
            Return False
        End If

        ' The same rule applies to the end: AP_PeriodDate1 must not end after AP_Periodic1.
        If DateDiff(DateInterval.Day, AP_PeriodDate1.Date2, AP_Periodic1.Date2) < 0 Then
            JS_PrintBar1.Msg = "Kỳ thanh toán không phù hợp."
            Return False
        End If

        Return True
    End Function

    Private Sub ClickRun(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        If BefRun() = False Then Exit Sub

        JS_PrintBar1.Msg = "Đang thực hiện..."
        JS_WaitFormShow()

        ' The selections are saved before the procedure runs; on failure the wait form is closed
        ' here, since it is already open.
        If Not AP_Branch1.DataSave() OrElse Not AP_Depart.DataSave() Then
            JS_PrintBar1.Msg = "Quá trình xử lý dữ liệu gặp lỗi."
            JS_WaitFormClose()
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

        If RunSP() = False Then
            JS_PrintBar1.Msg = "Quá trình xử lý dữ liệu gặp lỗi."
        Else
            JS_PrintBar1.Msg = "Đã thực hiện hoàn tất."
        End If

        ' Closes the wait form whether RunSP succeeded or failed.
        JS_WaitFormClose()
    End Sub
End Class
