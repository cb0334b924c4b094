Public Class YP_frmMaster_Calc
    Inherits Libs.JS_Form
    Private Property ParaFR As New Libs.JS_ParaFR
    Private Property Time1 As Date = Now

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        chkIsDel.Visible = False

        With AP_PeriodDate1
            ' iRange is 0 when JS_IsWelvotro is true, otherwise 2.
            .iRange = IIf(Libs.JS_Common.JS_IsWelvotro, 0, 2)
            .DataLoad()
        End With
        JS_PrintBar1.PrintEnable = MenuAllow.IsAdd

        ' Only these five menu IDs enable nudiFunc; for them it starts at 2 with a minimum of 1,
        ' otherwise it keeps its designer value.
        nudiFunc.Enabled = {"YPY9", "YPC9", "YPF9", "YPM9", "YPR9"}.Contains(MenuAllow.MenuID)
        If nudiFunc.Enabled Then
            nudiFunc.Value = 2
            nudiFunc.MinValue = 1
        End If
        Func_Text()
    End Sub

    Private Sub Func_Text()
        ' Values 1 to 4 each get a mode label; any other value falls to Case Else.
        Select Case nudiFunc.Value
            Case 1 : txtiFunc.Text = "Chia lương theo Tháng"
            Case 2 : txtiFunc.Text = "Chia lương theo Tháng + Ca"
            Case 3 : txtiFunc.Text = "Chia lương theo Ngày"
            Case 4 : txtiFunc.Text = "Chia lương theo Ngày + Ca"
            Case Else : txtiFunc.Text = "Không có lương nhóm"
        End Select
    End Sub

    Private Function RunSP() As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spMaster_Calc"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuAllow.MenuID)
            .SqlParaAdd("@Date1", ParaFR.Date1)
            .SqlParaAdd("@Date2", ParaFR.Date2)
            ' ClickRun fills iReport from nudiFunc, so the mode reaches the procedure as @iFunc.
            .SqlParaAdd("@iFunc", ParaFR.iReport)
            .SqlParaAdd("@UserID", Libs.JS_Common.JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function

    Private Function RunDel() As Boolean
        Dim Data As DataTable
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spMaster_Del"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuAllow.MenuID)
            .SqlParaAdd("@Date1", ParaFR.Date1)
            .SqlParaAdd("@Date2", ParaFR.Date2)
            .SqlParaAdd("@IsDel", chkIsDel.Checked)
            .SqlParaAdd("@UserID", Libs.JS_Common.JS_LoginID)
            Data = .ReturnDataTable()
        End With

        ' An empty result means no overlap, so the calculation may proceed.
        If Not Data.Rows.Count > 0 Then
            Return True
        End If

        With New AP.AP_frmShowData
            .GridID = "YPX9"
            .Msg = "Dữ liệu lương đã xử lý trùng lắp: Khoảng thời gian xử lý lương kỳ này bị chồng chéo với kỳ trước."
            .Data = Data
            .ShowDialog()
        End With

        ' Revealing chkIsDel lets the user tick it and click again, sending @IsDel as true.
        chkIsDel.Visible = True
        Return False
    End Function

    Private Sub ClickRun(ByVal sender As Object, ByVal e As EventArgs) Handles JS_PrintBar1.ClickPrint
        With ParaFR
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .iReport = nudiFunc.Value
        End With

        If Not RunDel() Then Return ' Xóa dữ liệu cũ

        ' Time1 is reset here so the minute count covers only the calculation.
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

    Private Sub nudiFunc_ValueChanged(sender As Object, e As EventArgs) Handles nudiFunc.ValueChanged
        Func_Text()
    End Sub
End Class
