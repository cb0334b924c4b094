' Runs a cost carry-forward for a chosen branch, period, data set and 154-prefixed account by
' calling the MZ_spEnding_Calc stored procedure. On load the form fills its combos and presets
' them either from the public properties or from the session defaults. Changing the period moves
' the entry date to that period's Date2. A print-bar click validates the inputs through BefRun,
' which also fills Auto with voucher numbering. RunCalc then passes the selections and that
' numbering to the procedure, so BefRun must succeed first.
Option Compare Text
Imports Welvotro.AP.AP_Shared
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs

Public Class MZ_frmEnding : Inherits JS_Form
#Region "Declare"
    Public Property BranchID As String = ""
    Public Property PeriodID As String = ""
    Public Property iData As Byte
    Private Auto As New Welvotro.AP.AD_clsTransCode
    ''' <summary>
    ''' Start time of the current run, used only for the elapsed-minutes message.
    ''' </summary>
    Private Property Time1 As DateTime
#End Region

#Region "Private"
    Private Sub ComboLoad()
        Dim ad0 As New AD_cmbBranchList With {.MenuID = MenuAllow.MenuID, .Combo = cmbBranchID, .IsAllow = True, .iMRP = 1, .Where = " WHERE (IsLocked=0)"}
        ad0.DataLoad() : ad0 = Nothing
        Dim ad1 As New AD_cmbPeriodList With {.Combo = cmbPeriodID, .iRange = IIf(JS_IsWelvotro, 0, 1), .iPeriodic = 1}
        ad1.DataLoad() : ad1 = Nothing
        Dim ap1 As New AP_cmbSystemList With {.Combo = cmbiData, .FilterID = "iData"}
        ap1.DataLoad : ap1 = Nothing
        Dim cl As New CL_cmbAccountList
        ' Only accounts whose ID begins with "154" can be chosen; with a single match it is
        ' preselected below.
        Dim tbl = (From row In JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("154") Select row)

        With cl
            .Combo = cmb154
            .DataSet(JS_Linq2Table(tbl, JS_dtAcct))
            If cmb154.ItemCount = 1 Then cmb154.ItemIndex = 0
        End With
    End Sub
    Private Sub SetAutoID()
        With Auto
            .TransID = "IE"
            .EntryDate = Me.cldEntryDate.DateTime
            .DataID = cmbiData.Text
            .BranchID = cmbBranchID.Text
            .ObjectID = ""
            .BankAcnoID = ""
            ' TransID "IE" and empty object and bank account fields are fixed here; only the date,
            ' data set and branch come from the form.
            .GetFixedID()
        End With
    End Sub
    Private Function BefRun() As Boolean
        JS_ErrorPro.Clear() : JS_PrintBar1.Msg = ""
        BefRun = False
        Dim bCheck As Boolean = False
        ' Non-short-circuit Or calls every validator, so all empty combos are flagged at once
        ' rather than just the first.
        bCheck = bCheck Or JS_ErrorValidate(cmbBranchID, "")
        bCheck = bCheck Or JS_ErrorValidate(cmbPeriodID, "")
        bCheck = bCheck Or JS_ErrorValidate(cmbiData, "")
        bCheck = bCheck Or JS_ErrorValidate(cmb154, "")
        ' The period must come after SetupAD.PeriodID0; otherwise the run is refused with a
        ' message.
        If bCheck = False Then
            '--
            If Me.cmbPeriodID.Text <= SetupAD.PeriodID0 Then
                JS_PrintBar1.Msg = "Kỳ tính kết chuyển phải sau Kỳ số dư"
            Else
                SetAutoID()
                BefRun = True
            End If
        End If
        '--
        If BefRun = False Then
            ' After a refused run the print bar is reset so the user can correct the inputs and
            ' retry.
            With JS_PrintBar1
                .PrintEnable = True
                .GridEnable = False
                .CloseEnable = True
            End With
        End If
    End Function

#End Region
#Region "Event"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call ComboLoad()
        ' Caller-supplied values are used only when PeriodID is set; otherwise the session branch
        ' and period are used, with data set 1.
        If Me.PeriodID.Equals("") = False Then
            Me.cmbBranchID.Text = Me.BranchID
            Me.cmbPeriodID.Text = Me.PeriodID
            Me.cmbiData.Text = Me.iData
        Else
            Me.cmbBranchID.Text = JS_BranchID
            Me.cmbPeriodID.Text = JS_PeriodID
            Me.cmbiData.Text = 1
        End If

        With JS_PrintBar1
            .PrintEnable = True
            .GridEnable = False
            .CloseEnable = True
        End With
    End Sub
    Private Sub cmbPeriodID_TextChanged(sender As Object, e As EventArgs) Handles cmbPeriodID.TextChanged
        ' Today is passed as the fallback when the period row gives no Date2.
        Me.cldEntryDate.DateTime = cmbPeriodID.GetColumnValue("Date2", Today)
    End Sub
    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        If BefRun() = True Then
            Time1 = Now
            Dim para As New JS_ParaFR With {.PeriodID = cmbPeriodID.Text, .Date2 = cldEntryDate.DateTime, .BranchID = cmbBranchID.Text, .AccountID = cmb154.Text, .iData = cmbiData.Text}
            If RunCalc(para) = False Then
                JS_PrintBar1.Msg = "Kết chuyển chi phí dở dang gặp lỗi."
            Else
                ' DateDiff counts minute boundaries crossed, so 10:00:59 to 10:01:01 reports 1
                ' minute.
                Dim xMinute As Integer = DateDiff(DateInterval.Minute, Time1, Now)
                JS_PrintBar1.Msg = "Kết chuyển chi phí dở dang thành công (" & xMinute.ToString & " phút)."
            End If
        End If
        ' The alert shows for both success and refusal, repeating whatever message BefRun or the
        ' run left.
        JS_ShowAlert(Me, JS_PrintBar1.Msg, "Thông báo . . .")
    End Sub
#End Region
#Region "Sub"
    Function RunCalc(ByVal para As Libs.JS_ParaFR) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spEnding_Calc"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", para.BranchID)
            .SqlParaAdd("@PeriodID", para.PeriodID)
            .SqlParaAdd("@Date2", para.Date2)
            .SqlParaAdd("@iData", para.iData)
            .SqlParaAdd("@154", para.AccountID)
            .SqlParaAdd("@FixedID", Auto.FixedID)
            .SqlParaAdd("@LenNo", Auto.LenNo)
            .SqlParaAdd("@IsFront", Auto.IsFront)
            .SqlParaAdd("@UserID", JS_LoginID)
            ' Returns ExecNonTrans's result, which the caller treats as success or failure.
            Return .ExecNonTrans()
        End With
    End Function
#End Region
End Class
