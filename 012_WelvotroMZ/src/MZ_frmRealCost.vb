' Runs and clears the actual-cost calculation for a date range through the stored procedures
' MZ_spRealCost_Run and MZ_spRealCost_Reset. On load, the form fills its controls from the
' caller's properties and from the SetupMZ defaults. The print-bar click checks the inputs with
' BefRun, saves the branch selection, packs the control values into a JS_ParaFR and calls RunCalc
' as many times as nudCount says. The reset button runs the same checks and then calls RunReset,
' which opens a wait form that the handler closes. Both paths report the elapsed minutes through
' JS_PrintBar1.Msg.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking2010
Imports System.Linq
Imports System.Data

Public Class MZ_frmRealCost
    Public Property BranchID As String = ""
    Public Property PeriodID As String = ""
    Public Property Date1 As Date
    Public Property Date2 As Date
    Public Property IsLot As Boolean
    Public Property iData As Byte
    Private Property Time1 As DateTime

#Region "INIT"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_PeriodDate1
            .Date1Enable = JS_IsWelvotro OrElse MenuAllow.iSPC = 10
            .Date2Enable = JS_IsWelvotro OrElse MenuAllow.iSPC = 10
            .iRange = CByte(IIf(.Date2Enable, 0, 1))
            .DataLoad()
            ' A non-empty PeriodID means the caller preset the period, both dates and iData.
            ' Otherwise only BranchID is defaulted, and the dates stay as DataLoad left them.
            If Not PeriodID.Equals("") Then
                .PeriodID = PeriodID
                .Date1 = Date1
                .Date2 = Date2
                Me.AP_iData1.Value = iData
            Else
                Me.BranchID = JS_BranchID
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
            ' When IsBranch is false, the branch text is cleared and locked, so ClickPrint falls
            ' back to Me.BranchID.
            .IsBranch = Not JS_SetupAP.IsDepend OrElse AP_Shared.SetupIM.IsBranchAvg
            If .IsBranch Then
                .Text = Me.BranchID
            Else
                .Text = ""
                .TextEnable = False
            End If
        End With

        Dim cls As New Welvotro.CL.CL_cmbAccountList
        With cls
            .Combo = Me.cmbAcctID
            ' Field(Of Byte) needs iAccount to be a Byte column. Only accounts with iAccount = 8
            ' are offered, and ItemIndex 0 selects the first one.
            Dim row = From rows In JS_dtAcct _
            Where rows.Field(Of Byte)("iAccount") = 8 _
            Select rows
            .DataSet(JS_Linq2Table(row, JS_dtAcct))
            .Combo.ItemIndex = 0
        End With

        Me.optMethod.Value = SetupMZ.iMethod
        Me.optAllo1.EditValue = SetupMZ.iAllo1
        Me.optAllo2.EditValue = SetupMZ.iAllo2
        Me.optAllo7.EditValue = SetupMZ.iAllo7
        Me.nudCount.Value = SetupMZ.iTime

        Me.chkIsJob.Checked = SetupMZ.IsJob <> 0
        Me.chkIsLot.Checked = Me.IsLot

        Me.JS_PrintBar1.PrintEnable = MenuAllow.IsAdd

        ' When iData is hidden, the group and the form both shrink by its height so no gap is
        ' left.
        If Not Me.AP_iData1.Visible Then
            Me.JS_GroupControl1.Height -= Me.AP_iData1.Height
            Me.Height -= Me.AP_iData1.Height
        End If

    End Sub

#End Region
#Region "JS_PrintBar1 & Xu ly giao dien"

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' Every exit jumps to theEnd, so the alert always shows the current Msg. If DataSave
        ' fails, that Msg is the empty text BefRun left.
        If Not BefRun() Then GoTo theEnd

        If Not Me.AP_Branch1.DataSave() Then
            GoTo theEnd
        End If
        Me.Time1 = Now()

        'Xu ly du lieu
        Dim para As New Welvotro.Libs.JS_ParaFR
        With para
            .Date1 = Me.AP_PeriodDate1.Date1
            .Date2 = Me.AP_PeriodDate1.Date2

            ' A branch text of "" or "%" falls back to Me.BranchID. For example, "%" with BranchID
            ' "B01" sends "B01".
            .BranchID = CStr(IIf(New String() {"", "%"}.Contains(Me.AP_Branch1.Text), Me.BranchID, Me.AP_Branch1.Text))
            .EntryID = Me.cmbAcctID.Text
            .iReport = Me.optMethod.Value
            .iFilter = CInt(Me.optAllo1.EditValue)
            .iDecCZ = CType(Me.optAllo2.EditValue, Byte)
            .iReturn = CInt(Me.optAllo7.EditValue)
            .IsChecked = Me.chkIsJob.Checked
            .IsBranch = Me.AP_Branch1.IsBranch
            .iData = Me.AP_iData1.Value
        End With
        ' RunCalc reads Me.IsLot, not para, so the checkbox must be copied here before the loop.
        Me.IsLot = Me.chkIsLot.Checked

        ' Convert.ToByte throws above 255. With a count of 3, the same para runs three times and
        ' stops at the first failure. With 0, nothing runs, yet the success message still appears.
        Dim iTime As Byte = Convert.ToByte(Me.nudCount.Value)
        For i As Byte = 1 To iTime
            If Not RunCalc(para) Then
                Me.JS_PrintBar1.Msg = "Tính giá thành thực tế gặp lỗi."
                GoTo theEnd
            End If
        Next

        ' DateDiff counts minute boundaries crossed, so a run from 10:00:50 to 10:01:10 reports 1
        ' minute.
        Dim msg As Integer = CInt(DateDiff(DateInterval.Minute, Me.Time1, Now))
        Me.JS_PrintBar1.Msg = "Tính giá thực tế thành công (" & msg.ToString & " phút)."
theEnd:

        Welvotro.Libs.JS_Funs.JS_ShowAlert(Me, Me.JS_PrintBar1.Msg, "Thông báo . . .")
    End Sub

    Private Sub CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles JS_GroupControl1.CustomButtonClick
        If (e.Button.Properties.Tag.Equals("Reset")) Then
            If Not BefRun() Then Exit Sub
            Me.Time1 = Now()
            Dim para As New Welvotro.Libs.JS_ParaFR
            With para
                .Date1 = Me.AP_PeriodDate1.Date1
                .Date2 = Me.AP_PeriodDate1.Date2
            End With
            If Not RunReset(para) Then
                Me.JS_PrintBar1.Msg = "Lệnh xóa giá thành gặp lỗi."
            Else
                Dim msg As Integer = CInt(DateDiff(DateInterval.Minute, Me.Time1, Now))
                Me.JS_PrintBar1.Msg = "Lệnh xóa giá đã thực hiện trong (" & msg.ToString & " phút)."
            End If
            ' RunReset opens the wait form, and this line closes it after either result. A BefRun
            ' failure exits before the wait form is ever shown.
            JS_WaitFormClose()
        End If
    End Sub

#End Region
#Region "Thuc hien"

    ''' <summary>
    ''' Any Exit Function here returns the default False. Checks run in order: AP_spExec, then
    ''' account validation, then the two period bounds.
    ''' </summary>
    Private Function BefRun() As Boolean
        If AP_spExec("ERP") Then Exit Function
        Me.JS_PrintBar1.Msg = ""
        JS_Common.JS_ErrorPro.Clear()

        If JS_Funs.JS_ErrorValidate(cmbAcctID, "") Then Exit Function

        Dim PeriodID1 As String = JS_GetPeriodID(Me.AP_PeriodDate1.Date1)
        Dim PeriodID2 As String = JS_GetPeriodID(Me.AP_PeriodDate1.Date2)
        ' Under Option Compare Text these are string comparisons. The start period must sort
        ' strictly after PeriodID0, and the end period must not sort after PeriodID2.
        If Not (PeriodID1 > Welvotro.AP.AP_Shared.SetupAD.PeriodID0) Then
            Me.JS_PrintBar1.Msg = "Từ ngày sai"
            Exit Function
        End If

        If PeriodID2 > Welvotro.AP.AP_Shared.SetupAD.PeriodID2 Then
            Me.JS_PrintBar1.Msg = "Đến ngày sai"
            Exit Function
        End If

        Return True
    End Function

    Public Function RunCalc(ByVal para As JS_ParaFR) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spRealCost_Run"
            .SqlParaClear()

            .SqlParaAdd("@BranchID", para.BranchID)
            .SqlParaAdd("@Date1", para.Date1)
            .SqlParaAdd("@Date2", para.Date2)

            .SqlParaAdd("@iMethod", para.iReport)
            .SqlParaAdd("@iAllo1", para.iFilter)
            .SqlParaAdd("@iAllo2", para.iDecCZ)
            .SqlParaAdd("@iAllo7", para.iReturn)
            .SqlParaAdd("@iData", para.iData)

            .SqlParaAdd("@IsJob", para.IsChecked)
            .SqlParaAdd("@IsLot", Me.IsLot)
            .SqlParaAdd("@IsBranch", para.IsBranch)
            .SqlParaAdd("@CreatorID", JS_LoginID)

            If Not .ExecNonTrans Then Return False
        End With
        Return True
    End Function

    ''' <summary>
    ''' Only the dates are passed, so the reset is not limited to a branch. An early False return
    ''' leaves the wait form open for the caller to close.
    ''' </summary>
    Public Function RunReset(ByVal para As JS_ParaFR) As Boolean
        JS_WaitFormShow()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spRealCost_Reset"
            .SqlParaClear()

            .SqlParaAdd("@Date1", para.Date1)
            .SqlParaAdd("@Date2", para.Date2)

            If Not .ExecNonTrans Then Return False
        End With
        Return True
    End Function


#End Region
End Class
