''' <summary>
''' Collects a year, bonus rate and choice of pay components, then runs a stored procedure that
''' calculates yearly bonuses. Loading sets up the branch and department pickers and the year list,
''' and sets default values. The print bar's click validates both pickers and copies their values
''' into ParaFR. It then calls RunSP, which reads ParaFR, so the department must be copied before
''' the call. The outcome and elapsed minutes are shown in the print bar.
''' </summary>
Public Class HS_frmBonusYear_Calc
    ''' <summary>
    ''' Shared by Load, ClickRun and RunSP: supplies the session ID to the pickers and carries the
    ''' department chosen in ClickRun to the procedure.
    ''' </summary>
    Private Property ParaFR As Libs.JS_ParaFR = New Libs.JS_ParaFR
    ''' <summary>
    ''' Start of the current run; ClickRun resets it so the elapsed minutes cover only that run.
    ''' </summary>
    Private Property Time1 As Date = Now
#Region "Call SP"
    ''' <summary>
    ''' Returns ExecNonTrans's result, which ClickRun uses to choose the error or completion
    ''' message.
    ''' </summary>
    Public Function RunSP() As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spBonusYear_Calc"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@DepartID", ParaFR.DepartID)
            .SqlParaAdd("@YearID", cmbYearID.Text)
            .SqlParaAdd("@BonusRate", nudBonusRate.Value)
            .SqlParaAdd("@IsSalaryS", chkIsSalaryS.Checked)
            .SqlParaAdd("@IsSalaryA", chkIsSalaryA.Checked)
            .SqlParaAdd("@IsSalaryTN", chkIsSalaryTN.Checked)
            .SqlParaAdd("@IsSalaryBSC", chkIsSalaryBSC.Checked)
            .SqlParaAdd("@IsAllowance", chkIsAllowance.Checked)
            .SqlParaAdd("@IsInsur", chkIsInsur.Checked)
            .SqlParaAdd("@IsUFee", chkIsUFee.Checked)
            .SqlParaAdd("@MenuID", MenuAllow.MenuID)
            .SqlParaAdd("@CreatorID", Libs.JS_Common.JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function
#End Region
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
        Dim mPeriodic As CL.AD_cmbPeriodList
        mPeriodic = New CL.AD_cmbPeriodList
        With mPeriodic
            .Combo = cmbYearID
            .iRange = 0
            .iPeriodic = 4
            .DataLoad()
        End With
        ' Defaults to the current year and a 100 bonus rate.
        cmbYearID.Text = CStr(Today.Year)
        nudBonusRate.Value = 100
        JS_PrintBar1.PrintEnable = MenuAllow.IsAdd
        ' When the branch picker is hidden, shrinking the panel and form by its height avoids a
        ' blank gap.
        If Not AP_Branch1.Visible Then
            pnlGroup.Height -= AP_Branch1.Height
            Me.Height -= AP_Branch1.Height
        End If
    End Sub
    Private Sub ClickRun(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' Exits before the wait form opens, so there is nothing to close.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_Depart.DataSave Then Exit Sub

        Time1 = Now
        JS_PrintBar1.Msg = "Đang thực hiện..."
        Libs.JS_Funs.JS_WaitFormShow()
        With ParaFR
            .BranchID = AP_Branch1.Text
            .DepartID = AP_Depart.Text
        End With
        If Not RunSP() Then
            JS_PrintBar1.Msg = String.Format("Tính thưởng gặp lỗi: ({0} phút).", DateDiff(DateInterval.Minute, Time1, Now))
        Else
            JS_PrintBar1.Msg = String.Format("Tính thưởng đã hoàn thành: ({0} phút).", DateDiff(DateInterval.Minute, Time1, Now))
        End If
        Libs.JS_Funs.JS_WaitFormClose()
    End Sub
End Class
