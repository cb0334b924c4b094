' Maintains color records on a form where a find bar loads rows into a shared binding source. That
' source feeds the grid, the action bar and the edit controls. Add, edit, save, undo and delete
' events on the action bar move iStatus between record, no-record, add and edit, and StatusChanged
' enables or locks controls to match. When the form is modal, a double-click or the find bar's
' select command puts the current color ID in MenuAllow.EntryID and closes with OK.
Imports Welvotro.AP
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraBars.Docking

Public Class YS_frmColor
    ''' <summary>
    ''' The grid, the action bar and every editor read List.ListBind, so they all show the row that
    ''' binding source is positioned on.
    ''' </summary>
    Private Property List As New YS_clsColor
    ''' <summary>
    ''' The grid layout and List both use the menu ID as their key.
    ''' </summary>
    Private Sub IniGrid()
        With New Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = Me.dgvList
            .Layout()
        End With
        List.MenuID = MenuAllow.MenuID
    End Sub
    ''' <summary>
    ''' Reloads List with the find bar's filter, then hands the same ListBind to the grid and the
    ''' action bar again so both show the new rows.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub DataBind()
        With JS_FindBar1
            .IsExcelUpdate = True
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DockVisibility.AutoHide

        ' These bindings tie each editor to the current row of ListBind, so moving through the
        ' grid refills the fields.
        txtColorID.DataBindings.Add(New Binding("Text", List.ListBind, "ColorID", True))
        txtColorName1.DataBindings.Add(New Binding("Text", List.ListBind, "ColorName1", True))
        txtColorName2.DataBindings.Add(New Binding("Text", List.ListBind, "ColorName2", True))
        txtBarcode.DataBindings.Add(New Binding("Text", List.ListBind, "Barcode", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub
    ''' <summary>
    ''' ListWrite runs before validation, and the current status is passed to List so it can tell a
    ''' new row from an edited one.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_Common.JS_ErrorPro.Clear()
        With List
            .ListWrite()
            .iSave = iStatus
        End With

        ' A True result means the field failed. Or (not OrElse) runs both checks, so both fields
        ' can show their error icons at once.
        Dim bVal As Boolean = JS_Funs.JS_ErrorValidate(txtColorID)
        bVal = bVal Or JS_Funs.JS_ErrorValidate(txtColorName1)

        If bVal Then Return False
        ' A duplicate color ID stops the save and places the error on the ID field.
        If List.ListExists("") Then
            JS_Common.JS_ErrorPro.SetIconAlignment(txtColorID, ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(txtColorID, "Mã màu bị trùng.")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' As a modal picker, the grid takes focus so the user can select with the keyboard straight
    ''' away.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Modal Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IniGrid()
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Resources.Notes2)
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' For example, 0 rows gives stNoRecord and 3 rows gives stRecord.
        iStatus = IIf(List.ListCount > 0, JS_Status.stRecord, JS_Status.stNoRecord)
    End Sub

    Private Sub dgvList_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        If Not Modal Then Return
        ' A double-click returns txtColorID.Text, which is bound to the clicked row.
        If e.Clicks > 1 Then
            MenuAllow.EntryID = txtColorID.Text
            DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        ' "Excel" imports through List. "Update" applies a sheet to YS_tblColor matched on
        ' ColorID, and an OK result reruns the find to reload the grid.
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
            Case "Update"
                With New AP_frmExcelUpdate
                    .MenuAllow = MenuAllow.Clone
                    .MenuID = MenuAllow.MenuID
                    .GridID = MenuAllow.MenuID
                    .ColPrimary = "ColorID"
                    .TblUpdate = "YS_tblColor"
                    .TblTempl = "z" & JS_Common.JS_OutputName & "_YS_tmpColor"
                    If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        JS_FindBar1.Find()
                        JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    End If
                End With
        End Select
    End Sub
    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtColorID.Text
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Renames the current color ID. An unchanged ID does nothing, and unless merging, the new ID
    ''' must not already exist. The text box is updated only if ListChange succeeds.
    ''' </summary>
    Private Sub btnID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnID.Click
        JS_ActionBar1.MsgClear()
        With New YS_frmChangeID
            .CLName = Text
            .ID1 = txtColorID.Text
            .MaxLen = txtColorID.Properties.MaxLength
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                If txtColorID.Text.Equals(.ID2) Then Exit Sub
                If Not .IsMerge Then
                    If List.ListExists(.ID2) Then
                        JS_ActionBar1.MsgSet = "Mã màu mới bị trùng, không chuyển được."
                        Exit Sub
                    End If
                End If
                If List.ListChange(.ID2) Then
                    txtColorID.Text = .ID2
                End If
            End If
        End With
    End Sub

    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Select Case e.Button.Properties.Tag
            Case "Task"
                If iStatus = 1 Then
                    Dim task As New AP_clsTasks
                    ' The task panel is given the current color ID as both row and entry, with its
                    ' message, task and reference options turned off.
                    With task
                        .MenuID = MenuAllow.MenuID
                        .MRowID = txtColorID.Text
                        .EntryID = txtColorID.Text
                        .IsMsg = False
                        .IsTask = False
                        .IsRef = False
                    End With
                    Func.AP_ShowTaskPanel(task)
                End If
        End Select
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turns off the grid filter so the new row is not hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = JS_Status.stAdd
        txtColorID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' The "ZZZ" record is never deleted.
        If txtColorID.Text.Equals("ZZZ") Then Exit Sub
        If Not List.ListDel() Then Exit Sub
        ' PositionOld is the row that was selected before the delete. With 5 rows, deleting index
        ' 4 leaves 4 rows, 4 < 4 fails and MoveLast selects index 3. Deleting index 1 keeps index
        ' 1, which now holds the next row. AcceptChanges clears the removed row from the table's
        ' pending changes.
        With JS_ActionBar1
            ' Xóa dòng trên Grid
            List.ListBind.RemoveAt(.PositionOld)
            ' Báo cho thay dổi
            List.ListData.AcceptChanges()
            ' Báo cho thanh điều khiển biết đã cập nhật dữ liệu và xóa
            iStatus = IIf(List.ListCount > 0, JS_Status.stRecord, JS_Status.stNoRecord)
            ' Vị trí còn lại trong Grid
            If .PositionOld < List.ListBind.Count Then List.ListBind.Position = .PositionOld Else List.ListBind.MoveLast()
        End With
    End Sub
    ''' <summary>
    ''' Name gets focus because StatusChanged disables the ID field while editing.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = JS_Status.stEdit
        List.ListEdit()
        txtColorName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Nothing is saved unless validation and the duplicate check pass, and the status returns
        ' to stRecord only after ListSave succeeds.
        If Not BefSave() Then Exit Sub
        With List
            If .ListSave() Then
                iStatus = JS_Status.stRecord
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an add removes the unsaved row and accepts the change, then sets the status from
        ' the remaining count. Undoing an edit calls ListEdit again before the status returns to
        ' stRecord.
        Select Case iStatus
            Case JS_Status.stAdd
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = JS_Status.stNoRecord
                Else
                    iStatus = JS_Status.stRecord
                End If
            Case JS_Status.stEdit
                List.ListEdit()
                iStatus = JS_Status.stRecord
        End Select
        ' Moves back to the row that was selected before the add or edit began.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The ID can be renamed only while a record is shown and the menu allows editing.
        btnID.Enabled = IIf(iStatus = JS_Status.stRecord, MenuAllow.IsEdit, False)
        dgcList.Enabled = CanClose
        ' The grid filter works only at or below stRecord, so it is off during add and edit.
        dgvList.ActiveFilterEnabled = iStatus <= JS_Status.stRecord
        JS_FindBar1.Enabled = CanClose
        ' The ID field is disabled while editing and is not re-enabled in this handler.
        If iStatus = JS_Status.stEdit Then
            txtColorID.Enabled = False
        End If
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' Matches the "Ctrl+N" shortcut shown on the copy menu item added at load.
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub
    ''' <summary>
    ''' Copies only when adding is allowed. The status is set to add before ListCopy builds the new
    ''' row.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = JS_Status.stAdd
        List.ListCopy()
        txtColorID.Focus()
    End Sub
End Class
