' Maintains an item list in a grid with bound detail editors, driven by a find bar for searching
' and an action bar for add, copy, edit, delete, undo, save and print. On load the grid layout is
' applied, the find bar runs its default search, and the editors are bound to the same
' List.ListBind the grid shows, so moving the grid row moves the editors. The iStatus value tracks
' the mode: 0 with no rows, 1 browsing, 2 adding or copying, 3 editing. The action bar handlers
' set it, and StatusChanged enables or disables controls from it. When the form is shown modally,
' a double-click or the find bar's select action returns the current ItemID through
' MenuAllow.EntryID.
Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars.Docking2010
Public Class YS_frmItem

    ''' <summary>
    ''' Holds the item data object; its ListBind is the one binding source shared by the grid, the
    ''' action bar and the detail editors.
    ''' </summary>
    Private _List As New YS_clsItem
    Private Property List() As YS_clsItem
        Get
            Return _List
        End Get
        Set(ByVal value As YS_clsItem)
            _List = value
        End Set
    End Property
    ''' <summary>
    ''' Me_Load calls this before DataBind, so List.MenuID is set before the find bar's first
    ''' search.
    ''' </summary>
    Private Sub IniGrid()
        Dim Layout As JS_GridLayout = New JS_GridLayout()
        With Layout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        List.MenuID = MenuAllow.MenuID
    End Sub
    ''' <summary>
    ''' Reloads List with the find bar's where clause and rebinds the grid and action bar to
    ''' ListBind; the grid view's DataSourceChanged handler then resets iStatus from the row count.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub DataBind()
        ' The default condition IsLocked = 0 limits the initial search to unlocked items.
        Dim Find As JS_Find = New JS_Find
        With Find
            .DataField = "IsLocked"
            .DataFunc = "="
            .DataValue = 0
        End With

        With JS_FindBar1
            .IsExcelUpdate = True
            .FindDefaultAdd(Find)
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide


        ' The editors bind to the same ListBind as the grid, with formatting enabled, so they
        ' follow the current grid row.
        txtItemID.DataBindings.Add(New Binding("Text", List.ListBind, "ItemID", True))
        txtItemName1.DataBindings.Add(New Binding("Text", List.ListBind, "ItemName1", True))
        txtItemName2.DataBindings.Add(New Binding("Text", List.ListBind, "ItemName2", True))
        txtMaterial.DataBindings.Add(New Binding("Text", List.ListBind, "Material", True))

        txtUMname.DataBindings.Add(New Binding("Text", List.ListBind, "UMname", True))
        txtBarcode.DataBindings.Add(New Binding("Text", List.ListBind, "Barcode", True))

        chkIsColor.DataBindings.Add(New Binding("Checked", List.ListBind, "IsColor", True))
        chkIsSize.DataBindings.Add(New Binding("Checked", List.ListBind, "IsSize", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))

    End Sub

    ''' <summary>
    ''' ListWrite and iSave run before validation, so ListExists checks the edited values in the
    ''' right mode. The validators are joined with Or, not OrElse, so all three required fields are
    ''' checked and each failing one is marked.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        If JS_ErrorValidate(txtItemID) Or JS_ErrorValidate(txtItemName1) Or JS_ErrorValidate(txtUMname) Then Return False
        ' This call passes an empty string, unlike btnID_Click, which passes the new code; a True
        ' result blocks the save and marks txtItemID.
        If List.ListExists("") Then
            JS_ErrorPro.SetIconAlignment(txtItemID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtItemID, "Mã hàng bị trùng.")
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' In modal lookup use, focus goes straight to the grid so the keyboard can pick a row.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Me.Modal Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        IniGrid()
        DataBind()
        ' The "Copy" argument matches the tag that JS_ActionBar1_MenuClick checks before calling
        ' Copy.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Resources.Notes2)

    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Example: a search returning 5 rows sets iStatus to 1; an empty result sets it to 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvList.RowCellClick
        If Me.Modal Then
            ' A single click only moves the row. A double-click in a modal form returns the
            ' txtItemID text as the chosen entry.
            If e.Clicks > 1 Then
                MenuAllow.EntryID = txtItemID.Text
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        ' "Excel" imports through List.ListImp. "Update" opens the Excel update dialog against
        ' YS_tblItem, keyed on ItemID, and reruns the search when the dialog returns OK.
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
            Case "Update"
                Dim Obj As New AP_frmExcelUpdate
                With Obj
                    .MenuAllow = MenuAllow.Clone
                    .MenuID = MenuAllow.MenuID
                    .GridID = MenuAllow.MenuID

                    .ColPrimary = "ItemID"
                    .TblUpdate = "YS_tblItem"
                    .TblTempl = "z" & JS_OutputName & "_YS_tmpItem"

                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        JS_FindBar1.Find()
                        JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    End If
                End With
        End Select
    End Sub
    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtItemID.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click

        JS_ActionBar1.MsgClear()

        ' An unchanged code does nothing. Without a merge, an existing new code is refused with a
        ' message. Otherwise ListChange does the rename.
        Dim Obj As New YS_frmChangeID
        With Obj
            .CLName = Me.Text
            .ID1 = txtItemID.Text
            .MaxLen = txtItemID.Properties.MaxLength

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                If txtItemID.Text.Equals(.ID2) Then
                    Exit Sub
                Else

                    ' When merging, an existing target code is expected, so the duplicate check is
                    ' skipped.
                    If Not .IsMerge AndAlso List.ListExists(.ID2) Then
                        JS_ActionBar1.MsgSet = "Mã hàng mới bị trùng, không chuyển được."
                        Exit Sub
                    End If

                    ' txtItemID is updated only when ListChange reports success, so a failed
                    ' change leaves the displayed code as it was.
                    If List.ListChange(.ID2) Then txtItemID.Text = .ID2

                End If

            End If
        End With
    End Sub

    Private Sub CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grbList.CustomButtonClick

        Dim Para = e.Button.Properties.Tag
        Select Case Para
            Case "Task"
                'Hiển thị nhiệm vụ và nhật ký
                If iStatus <> 1 Then Exit Sub

                Dim Task As AP_clsTasks = New AP_clsTasks
                With Task
                    .MenuID = MenuAllow.MenuID
                    ' The item code serves as both the row key and the entry ID.
                    .MRowID = txtItemID.Text
                    .EntryID = txtItemID.Text
                    .IsMsg = False
                    .IsTask = False
                    .IsRef = False
                End With
                Func.AP_ShowTaskPanel(Task)
        End Select
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turning off the active filter keeps the new row from being filtered out of view;
        ' StatusChanged turns it back on once iStatus is 1 or less.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtItemID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel

        ' A record whose code is exactly ZZZ is never deleted from here.
        If txtItemID.Text.Equals("ZZZ") Then Exit Sub

        If List.ListDel Then
            ' Once ListDel succeeds, the row is removed at the position saved before the action,
            ' and AcceptChanges leaves no pending deletion in the table.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount > 0, 1, 0)

            ' Example: deleting the last of 4 rows (PositionOld 3, Count now 3) moves to the new
            ' last row; deleting row 1 stays at position 1, which is now the former row 2.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        List.ListEdit()
        txtItemName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' iStatus returns to 1 only when ListSave succeeds, so a failed save keeps the form in add
        ' or edit mode.
        If Not BefSave() Then Exit Sub

        With List
            If .ListSave() Then iStatus = 1
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add removes the unsaved new row at the current position, and
                ' AcceptChanges keeps it out of the table's pending changes.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If

            Case 3
                ' Undoing an edit calls ListEdit again, the same call that ClickEdit uses to start
                ' one.
                List.ListEdit()
                iStatus = 1
        End Select

        'TH: thêm dũ liệu đầu tiên rồi hủy --> con trỏ về vị trí cũ
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged

        ' Changing the code is allowed only in browse mode, and only when the menu grants edit
        ' rights.
        btnID.Enabled = IIf(iStatus = 1, MenuAllow.IsEdit, False)

        ' The grid and find bar follow CanClose, so the user cannot leave the current row while it
        ' is unsaved; the grid filter is active only when iStatus is 0 or 1.
        dgcList.Enabled = CanClose
        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = CanClose
        ' The code box is locked in edit mode; a code is changed through btnID instead.
        If iStatus = 3 Then txtItemID.Enabled = False
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' The menu text names Ctrl+N, and the action bar raises this shortcut event; only the N
        ' key code is checked here.
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        ' Copy is allowed only when Add is, and iStatus 2 makes Save and Undo treat the copied
        ' record as a new row.
        If Not JS_ActionBar1.AddEnable Then Exit Sub

        iStatus = 2
        List.ListCopy()
        txtItemID.Focus()
    End Sub

End Class
