' Lists level-3 indicators and edits the current one, including its level-2 parent, through
' editors bound to List.ListBind. The find bar loads rows through DataFind, and the action bar
' drives add, copy, edit, save, undo and delete. Every path sets the shared iStatus: 0 for an
' empty list, 1 browsing, 2 adding, 3 editing. BefSave updates List and checks the code, first
' name, parent and duplicates before List.ListSave runs, and StatusChanged then enables or locks
' the grid, find bar and rename button to match the state.
Imports Welvotro.Libs
Imports Welvotro.AP

''' <summary>
''' Maintenance form for level-3 indicators, laid out like HK_frmClass. Opened modally (from
''' HKcmbIndex3's add button) it also works as a picker: Enter, a double click or the find bar's
''' select button return the current code in MenuAllow.EntryID.
''' </summary>
Public Class HK_frmIndex3
    ''' <summary>
    ''' Holds the rows behind ListBind and ListData and runs the loads, duplicate checks, saves,
    ''' imports, copies and prints that the handlers call.
    ''' </summary>
    Private Property List As New HK_clsIndex3

    ''' <summary>
    ''' The grid layout is keyed by the menu id. The find bar's select button is shown only in
    ''' picker mode, and Find runs the first search while the form loads.
    ''' </summary>
    Private Sub IniForm()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        ' The parent list is loaded only here, at form load.
        With New HKcmbIndex2
            ' Only unlocked level-2 indicators can be chosen as parents.
            .Combo = cmbIndex2ID : .Where = " WHERE (I2.IsLocked=0)" : .DataLoad()
        End With
        With JS_FindBar1
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .SelectedVisible = Modal
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' Both the grid and the action bar are bound to ListBind again after each load, and the grid's
    ''' new source raises dgvList_DataSourceChanged, which resets iStatus from the row count.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' The editors, including the parent combo's text, follow ListBind's current row.
    ''' </summary>
    Private Sub DataBind()
        txtIndex3ID.DataBindings.Add(New Binding("Text", List.ListBind, "Index3ID", True))
        txtIndex3Name1.DataBindings.Add(New Binding("Text", List.ListBind, "Index3Name1", True))
        txtIndex3Name2.DataBindings.Add(New Binding("Text", List.ListBind, "Index3Name2", True))
        cmbIndex2ID.DataBindings.Add(New Binding("Text", List.ListBind, "Index2ID", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    ''' <summary>
    ''' ListWrite and iSave run before any check, so List is updated before ListExists runs. Or, not
    ''' OrElse, evaluates all three validators, so every empty required box, the parent included, is
    ''' marked in one pass. Any failure shows the ErrorSave alert.
    ''' </summary>
    Private Function BefSave() As Boolean
        BefSave = False
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        If JS_ErrorValidate(txtIndex3ID, "") Or JS_ErrorValidate(txtIndex3Name1, "") Or JS_ErrorValidate(cmbIndex2ID, "") Then
        ElseIf List.ListExists() Then
            JS_ErrorPro.SetIconAlignment(txtIndex3ID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtIndex3ID, "Mã chỉ tiêu bị trùng.")
        Else
            BefSave = True
        End If
        If Not BefSave Then AP_ShowAlertPanel("ErrorSave")
    End Function

    ''' <summary>
    ''' In a single-line If the statement after the colon is conditional too, so focus moves to the
    ''' grid view only in picker mode, where Enter selects.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Modal Then dgcList.Focus() : dgcList.MainView.Focus()
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID
        IniForm()
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Resources.Notes2)
    End Sub

    ''' <summary>
    ''' The parent's first name is read from the combo's Index2Name1 column. This also runs when a
    ''' row move changes the bound text, so the name follows the current row.
    ''' </summary>
    Private Sub cmbIndex2ID_TextChanged(sender As Object, e As EventArgs) Handles cmbIndex2ID.TextChanged
        txtIndex2Name.Text = cmbIndex2ID.GetColumnValue("Index2Name1")
    End Sub

    ''' <summary>
    ''' 0 when the list is empty, 1 (browsing) otherwise.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvList.KeyDown
        If e.KeyCode = Keys.Return AndAlso Modal Then SelectCurrent()
    End Sub

    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        If e.Clicks > 1 AndAlso Modal Then SelectCurrent()
    End Sub

    ''' <summary>
    ''' On a modal form, setting DialogResult closes it, and the caller reads the chosen code from
    ''' MenuAllow.EntryID.
    ''' </summary>
    Private Sub SelectCurrent()
        MenuAllow.EntryID = txtIndex3ID.Text
        DialogResult = DialogResult.OK
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    ''' <summary>
    ''' Only the Excel item is handled: after ListImp the grid and action bar are bound again, the
    ''' same as in DataFind.
    ''' </summary>
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.SelectedClick
        SelectCurrent()
    End Sub

    ''' <summary>
    ''' The rename dialog gets the menu id, the form title, the old code and the code box's length
    ''' limit. On OK, its ID2 replaces the code shown.
    ''' </summary>
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        With New CL_frmReID
            .CLID = MenuAllow.MenuID
            .CLName = Text
            .ID1 = txtIndex3ID.Text
            .MaxLen = txtIndex3ID.Properties.MaxLength
            If .ShowDialog() = DialogResult.OK Then txtIndex3ID.Text = .ID2
        End With
    End Sub

    ''' <summary>
    ''' With the active filter off, the grid shows every row, including the new one.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtIndex3ID.Focus()
    End Sub

    ''' <summary>
    ''' Nothing changes unless ListDel succeeds. AcceptChanges stops the removed row from counting
    ''' as a pending change. For example, deleting position 4 of 5 rows leaves a count of 4, and
    ''' since PositionOld 4 is not below 4, the last row is chosen.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDel
        If Not List.ListDel() Then Exit Sub
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()
        iStatus = IIf(List.ListCount > 0, 1, 0)
        If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
            List.ListBind.MoveLast()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    ''' <summary>
    ''' Editing starts at the first name because StatusChanged disables the code box in state 3.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtIndex3Name1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    ''' <summary>
    ''' iStatus returns to 1 only when ListSave reports success; otherwise the form stays in add or
    ''' edit.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        If List.ListSave() Then iStatus = 1
    End Sub

    ''' <summary>
    ''' For an add, the new state is worked out before the row is removed. With ListCount 1, the
    ''' only row is the new one, so iStatus becomes 0. With 3 rows, it becomes 1. An edit is undone
    ''' by RejectChanges on ListData. In both cases the position then returns to PositionOld.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                iStatus = IIf(List.ListCount < 2, 0, 1)
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
        End Select
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The rename button works only while browsing with edit rights. The grid and find bar are
        ' usable only when CanClose is True.
        btnID.Enabled = iStatus = 1 AndAlso MenuAllow.IsEdit
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        ' The code changes only through the rename button once saved.
        If iStatus = 3 Then txtIndex3ID.Enabled = False
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        If Sender.Tag = "Copy" Then Copy()
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    ''' <summary>
    ''' Copy does nothing when adding is not enabled. Otherwise it enters state 2, runs ListCopy and
    ''' puts focus in the code box for a new code.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtIndex3ID.Focus()
    End Sub

    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' The Task and Status buttons both open the task panel for the current code, and only
        ' while browsing, so a row being added or edited is never sent.
        If iStatus <> 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task", "Status"
                Dim tasks As New AP_clsTasks
                With tasks
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtIndex3ID.Text
                    .EntryID = ""
                    .IsTask = False
                    .IsRef = False
                End With
                AP_ShowTaskPanel(tasks)
        End Select
    End Sub
End Class
