' Edits approval rules with two detail grids. DataFind loads the rules into List.ListBind, and
' DetailLoad fetches the approvers and notified users of the current rule into DetailData and
' UserData. While browsing, moving to another rule reloads those grids. While adding or editing
' (iStatus 2 or 3), the grids become editable, the reload is held back and Insert adds rows. Save
' stages both grids before saving the rule, and undo restores the list, the position and the
' detail grids.
Option Compare Text
Imports Welvotro.Libs, Welvotro.Libs.JS_Funs, Welvotro.Libs.JS_Common, Welvotro.CL

''' <summary>
''' Quy trình duyệt: the approval rules (menu, branch, level) with their approvers and the users
''' who are told.
''' </summary>
Public Class AD_frmAppList
    Private Property List As New AD_clsAppList

#Region "Private Sub Method"
    Private Sub GridView()
        ' Each grid gets its own layout ID: the menu ID alone, then with "D" and with "U"
        ' appended.
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvDetail
            .Layout()
        End With
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "U"
            .GridView = dgvUser
            .Layout()
        End With
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = False
            ' Only unlocked branches are offered in the branch combo.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    Private Sub DataFind(where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        DetailLoad()
    End Sub

    Private Sub DataBind()
        ' Called once from Me_Load; a second call would add a second binding to the same property,
        ' which the bindings collection rejects with an exception.
        txtMenuID.DataBindings.Add(New Binding("Text", List.ListBind, "MenuID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        txtApplyID.DataBindings.Add(New Binding("Text", List.ListBind, "ApplyID", True))
        nudiLevel.DataBindings.Add(New Binding("Value", List.ListBind, "iLevel", True))
        txtMemo.DataBindings.Add(New Binding("Text", List.ListBind, "Memo", True))
    End Sub

    Private Sub DetailLoad()
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
        dgcUser.DataSource = List.UserData
    End Sub

    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.iSave = iStatus
        List.ListWrite()
        ' CloseEditor commits a cell still being edited into DetailData or UserData before they
        ' are saved.
        dgvDetail.CloseEditor()
        dgvUser.CloseEditor()
        ' Or validates both fields, so each gets its error mark.
        If JS_ErrorValidate(txtMenuID, "") Or JS_ErrorValidate(cmbBranchID, "") Then Return False
        Return True
    End Function
#End Region

#Region "Control Event"
    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        GridView()
        DataFind("")
        DataBind()
        ' Hooked after the first load, so position changes during it call no handler; DataFind has
        ' already run DetailLoad.
        AddHandler List.ListBind.PositionChanged, AddressOf ListBind_PositionChanged
    End Sub

    Private Sub ListBind_PositionChanged(sender As Object, e As EventArgs)
        ' While adding or editing, moving in the list keeps the detail grids, so unsaved approver
        ' and user rows are not replaced.
        If iStatus > 1 Then Exit Sub
        DetailLoad()
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Each new data source resets iStatus from the row count.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    ''' <summary>
    ''' Insert adds a blank row to the focused grid while the rule is being added or edited.
    ''' </summary>
    Private Sub dgvDetail_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvDetail.KeyDown
        If iStatus > 1 AndAlso e.KeyCode = Keys.Insert Then List.DetailNew()
    End Sub
    Private Sub dgvUser_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvUser.KeyDown
        If iStatus > 1 AndAlso e.KeyCode = Keys.Insert Then List.UserNew()
    End Sub
#End Region

#Region "Toolbar Event"
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        ' Details are loaded for the new blank rule, then each grid gets one blank row to fill.
        DetailLoad()
        List.DetailNew()
        List.UserNew()
        txtMenuID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' AcceptChanges drops the removed row from the table for good, so a later
            ' RejectChanges cannot bring it back.
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            DetailLoad()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        ' An edit starts with at least one row in each grid, so there is a place to type.
        If List.DetailData.Rows.Count = 0 Then List.DetailNew()
        If List.UserData.Rows.Count = 0 Then List.UserNew()
        txtMemo.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        ' The approvers and the users are staged under one session key, which the rule's save
        ' then takes over.
        List.SessionID = JS_NewID()
        ' Details and users are saved before the rule; a failure stops there and the rule is not
        ' saved.
        If Not List.DetailSave() Then Exit Sub
        If Not List.UserSave() Then Exit Sub
        If List.ListSave() Then
            List.ListData.AcceptChanges()
            iStatus = 1
            DetailLoad()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add removes the blank row; undoing an edit, below, rejects changes
                ' across the whole table.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                iStatus = IIf(List.ListCount < 1, 0, 1)
            Case 3
                List.ListData.RejectChanges()
                iStatus = 1
        End Select
        ' The earlier position is restored only if it still exists: with PositionOld 4 and
        ' ListCount 4, the test fails and the position stays.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld AndAlso JS_ActionBar1.PositionOld < List.ListCount Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
        ' The detail grids are reloaded from the server, discarding unsaved rows.
        DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
        ' The detail grids are editable only while adding or editing.
        dgvDetail.OptionsBehavior.ReadOnly = (iStatus <= 1)
        dgvUser.OptionsBehavior.ReadOnly = (iStatus <= 1)
    End Sub
#End Region

End Class
