' Runs the standard-cost calculation for a branch and a date range. On load, the form sets up the
' period and branch pickers, filling them from the caller's PeriodID, Date1, Date2, iData and
' BranchID when PeriodID is set. Clicking print validates the periods and saves the branch choice.
' It then packs the inputs into a JS_ParaFR and passes it to RunCalc, which executes the
' MZ_spNormCost_Run stored procedure. RunCalc reads IsLot from the form property rather than from
' the parameter object. Option Compare Text makes the period string comparisons in BefRun
' text-based.
Option Compare Text
Imports DevExpress.XtraEditors.Controls
Imports Welvotro.AP
Imports Welvotro.GA
Imports Welvotro.Libs

Public Class MZ_frmNormCost
    Inherits JS_Form

    Public Property BranchID As String = ""
    Public Property PeriodID As String = ""
    Public Property Date1 As Date
    Public Property Date2 As Date
    Public Property IsLot As Boolean

    Public Property iData As Byte
    Private Property Time1 As Date

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_PeriodDate1
            .Date1Enable = (JS_Common.JS_IsWelvotro OrElse MenuAllow.iSPC = 10)
            .Date2Enable = (JS_Common.JS_IsWelvotro OrElse MenuAllow.iSPC = 10)
            ' A range mode of 1 is used when the end date is locked, and 0 when it can be edited.
            .iRange = CByte(IIf(.Date2Enable, 0, 1))
            .DataLoad()

            ' An empty PeriodID means no caller values were given, so the login branch is used.
            ' Otherwise BranchID keeps whatever the caller assigned.
            If Not PeriodID.Equals("") Then
                .PeriodID = Me.PeriodID
                .Date1 = Me.Date1
                .Date2 = Me.Date2
                AP_iData1.Value = Me.iData
            Else
                Me.BranchID = JS_Common.JS_BranchID
            End If
        End With

        With AP_Branch1
            .Listed.SessionID = MenuAllow.ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
            .Visible = True
            .IsAllowListed = True
            .IsBranchEnable = False
            .Listed.IsMultiSelect = False
            .IsAllowEdit = TextEditStyles.HideTextEditor
            .IsBranch = (Not JS_Common.JS_SetupAP.IsDepend OrElse AP_Shared.SetupIM.IsBranchAvg)
            ' When branch mode is off, the branch box is emptied and disabled, so only the
            ' fallback BranchID can reach the procedure.
            If .IsBranch Then
                .Text = BranchID
            Else
                .Text = ""
                .TextEnable = False
            End If
        End With

        chkIsLot.Checked = Me.IsLot

        JS_PrintBar1.PrintEnable = MenuAllow.IsAdd
        chkIsReal.Enabled = MenuAllow.EntryID.Equals("")

        ' Removes the space of the hidden iData selector by shrinking both the group and the form
        ' by its height.
        If Not AP_iData1.Visible Then
            JS_GroupControl1.Height -= AP_iData1.Height
            Me.Height -= AP_iData1.Height
        End If
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        JS_Funs.JS_WaitFormShow()
        If Not BefRun() Then GoTo Finish
        If Not AP_Branch1.DataSave() Then GoTo Finish
        Time1 = Now

        Dim para As JS_ParaFR = New JS_ParaFR
        Dim Time As Integer
        With para
        .Date1 = AP_PeriodDate1.Date1
        .Date2 = AP_PeriodDate1.Date2
        .iData = AP_iData1.Value
        ' An empty or "%" branch falls back to the BranchID property. For example, Text "%" sends
        ' the form's BranchID instead.
        .BranchID = CStr(IIf({"", "%"}.Contains(AP_Branch1.Text), BranchID, AP_Branch1.Text))
        .IsBranch = AP_Branch1.IsBranch
        .IsChecked = chkIsReal.Checked
        End With
        ' This must be set before RunCalc, because RunCalc sends the IsLot property and not a
        ' field of para.
        IsLot = chkIsLot.Checked
        If Not RunCalc(para) Then
            JS_PrintBar1.Msg = "Tính giá định mức gặp lỗi."
        Else
            Time = CInt(DateDiff(DateInterval.Minute, Time1, Now))
            JS_PrintBar1.Msg = "Tính giá định mức thành công (" + Time.ToString + " phút)."
        End If

' Every path, including early failures, ends here, so the latest message is shown and the wait
' form is closed.
Finish:
        JS_Funs.JS_ShowAlert(Me, JS_PrintBar1.Msg, "Thông báo . . .")
        JS_Funs.JS_WaitFormClose()
    End Sub

    Private Function BefRun() As Boolean
        ' A True result stops the run before the message is cleared.
        If Func.AP_spExec("ERP") Then Return False

        JS_PrintBar1.Msg = ""
        Dim Period1 As String = JS_Funs.JS_GetPeriodID(AP_PeriodDate1.Date1)
        Dim Period2 As String = JS_Funs.JS_GetPeriodID(AP_PeriodDate1.Date2)
        ' The start period must be strictly after PeriodID0, and the end period must not be after
        ' PeriodID2.
        If Not Period1 > AP_Shared.SetupAD.PeriodID0 Then
            JS_PrintBar1.Msg = "Từ ngày sai"
            Return False
        End If
        If Period2 > AP_Shared.SetupAD.PeriodID2 Then
            JS_PrintBar1.Msg = "Đến ngày sai"
            Return False
        End If

        Return True
    End Function

    Public Function RunCalc(para As JS_ParaFR) As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spNormCost_Run"
            .SqlParaClear()
            ' Sends the branch resolved in para.BranchID.
            .SqlParaAdd("@BranchID", para.BranchID)
            .SqlParaAdd("@Date1", para.Date1)
            .SqlParaAdd("@Date2", para.Date2)
            .SqlParaAdd("@iData", para.iData)
            .SqlParaAdd("@IsBranch", para.IsBranch)
            .SqlParaAdd("@IsLot", IsLot)
            .SqlParaAdd("@IsSet", para.IsChecked)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function

End Class
