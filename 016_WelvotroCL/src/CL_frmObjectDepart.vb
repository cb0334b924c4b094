' Loads the object/department records and lets the user edit them. On load it fills six lookup
' combos, loads the records through List, and binds List.DataBind to the action bar and to each
' field control. The action bar drives the rest: Edit sets iStatus to 3, Save validates, commits
' and saves, and Undo reloads. Each reload sets iStatus back to 1.
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common

Public Class CL_frmObjectDepart

    Public Property List As New CL_clsObjectDepart

    ''' <summary>
    ''' Each combo gets its own loader object, given the target control and a Where clause that
    ''' leaves out locked rows, then DataLoad fills it.
    ''' </summary>
    Private Sub ComboLoad()
        'Tải combo Đơn vị
        Dim cmbBranchID As New AD_cmbBranchList
        With cmbBranchID
            .MenuID = MenuAllow.MenuID
            .Combo = Me.cmbBranchID
            .IsAllow = False
            .iMRP = 2
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        'Tải combo Tài khoản Lương
        Dim cmbSalaryAcctID As New CL_cmbAccountList
        With cmbSalaryAcctID
            .Combo = Me.cmbSalaryAcctID
            ' Salary accounts are limited to leaf accounts whose AccountID begins with 334.
            .Where = " WHERE ((IsLocked=0) AND (AccountID LIKE '334%') AND (IsParent=0))"
            .DataLoad()
        End With

        'Tải combo Tài khoản Chi phí
        Dim cmbExpAcctID As New CL_cmbAccountList
        With cmbExpAcctID
            .Combo = Me.cmbExpAcctID
            ' Expense accounts are leaf accounts with iAccount equal to 7.
            .Where = " WHERE ((IsLocked=0) AND (iAccount=7) AND (IsParent=0))"
            .DataLoad()
        End With

        'Tải combo Dự án
        Dim cmbProjID As New CL_cmbProjectList
        With cmbProjID
            .Combo = Me.cmbProjID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        'Tải combo Công việc
        Dim cmbJobID As New CL_cmbJobList
        With cmbJobID
            .Combo = Me.cmbJobID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        'Tải combo Khoản mục
        Dim cmbCostID As New CL_cmbCostList
        With cmbCostID
            .Combo = Me.cmbCostID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Shared reload path for form load, a successful save and Undo; the action bar is pointed
    ''' again at the refreshed DataBind source.
    ''' </summary>
    Private Sub DataLoad()
        List.ListLoad()
        JS_ActionBar1.DataSource = List.DataBind
        iStatus = 1
    End Sub

    ''' <summary>
    ''' Runs only once, from Me_Load. WinForms throws if a second binding is added to the same
    ''' control property, so calling this after every reload would fail.
    ''' </summary>
    Private Sub DataBind()
        txtObjectID.DataBindings.Add(New Binding("Text", List.DataBind, "ObjectID", True))
        txtObjectName1.DataBindings.Add(New Binding("Text", List.DataBind, "ObjectName1", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.DataBind, "BranchID", True))
        cmbSalaryAcctID.DataBindings.Add(New Binding("Text", List.DataBind, "SalaryAcctID", True))
        cmbExpAcctID.DataBindings.Add(New Binding("Text", List.DataBind, "ExpAcctID", True))
        cmbProjID.DataBindings.Add(New Binding("Text", List.DataBind, "ProjID", True))
        cmbJobID.DataBindings.Add(New Binding("Text", List.DataBind, "JobID", True))
        cmbCostID.DataBindings.Add(New Binding("Text", List.DataBind, "CostID", True))
        nudEmpMin.DataBindings.Add(New Binding("Value", List.DataBind, "iEmpMin", True))
        nudEmpMax.DataBindings.Add(New Binding("Value", List.DataBind, "iEmpMax", True))
        nudEmpAVG.DataBindings.Add(New Binding("Value", List.DataBind, "iEmpAVG", True))
    End Sub

    ''' <summary>
    ''' Clears old error marks, then stops at the first failed rule. A maximum of 0 skips both
    ''' upper-bound checks, and an average of 0 skips the lower-bound check. For example, min 5 with
    ''' max 3 fails at nudEmpMax, min 5 with max 0 passes, and avg 2 with min 5 fails at nudEmpAVG.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        If JS_ErrorValidate(cmbBranchID, "") Then
            Return False
        ElseIf nudEmpMin.Value > nudEmpMax.Value AndAlso nudEmpMax.Value > 0 Then
            JS_ErrorPro.SetIconAlignment(nudEmpMax, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(nudEmpMax, "Số tối thiểu phải <= Số tối đa.")
            Return False
        ElseIf nudEmpAVG.Value > nudEmpMax.Value AndAlso nudEmpMax.Value > 0 Then
            JS_ErrorPro.SetIconAlignment(nudEmpMax, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(nudEmpMax, "Số tối ưu phải <= Số tối đa.")
            Return False
        ElseIf nudEmpAVG.Value < nudEmpMin.Value AndAlso nudEmpAVG.Value > 0 Then
            JS_ErrorPro.SetIconAlignment(nudEmpAVG, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(nudEmpAVG, "Số tối ưu phải >= Số tối thiểu.")
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ComboLoad()
        DataLoad()
        DataBind()
    End Sub

    Private Sub cmbBranchID_TextChanged(sender As Object, e As EventArgs) Handles cmbBranchID.TextChanged
        ' Also fires when the binding sets the combo text, so the branch name follows record
        ' navigation as well as user picks.
        txtBranchName.Text = cmbBranchID.GetColumnValue("BranchName1")
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        cmbBranchID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() Then
            With List
                ' Commits the pending edit of the bound row before ListSave, so the last field the
                ' user typed is included in the save.
                .DataBind.EndEdit()
                ' The data reloads only when ListSave reports success, so a failed save leaves the
                ' user's edits on screen.
                If .ListSave Then DataLoad()
            End With
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Call DataLoad()
    End Sub
End Class
