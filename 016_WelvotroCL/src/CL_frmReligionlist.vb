' A WinForms screen that lists religion records in a grid and edits the current one in bound text
' boxes, using a CL_clsReligionList as its data source. The find bar builds a where clause that
' DataFind loads, and the grid, the action bar and the edit controls all share the same ListBind,
' so they follow one current position. The iStatus value, shared with the action bar, records add,
' edit or saved mode and decides which controls are enabled. When the form is shown modally,
' pressing Enter, double-clicking a row or using the find bar's select writes the current ID to
' MenuAllow.EntryID and closes the form with OK.
Option Compare Text
Imports Welvotro.Libs
Public Class CL_frmReligionList
    Private Property List As New CL_clsReligionList

    Private Sub GridView()
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub

    ''' <summary>
    ''' Reloads the list with the given filter and points the grid and the action bar at the same
    ''' ListBind, so moving in one moves the other.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Bindings are added rather than replaced, so this must run only once, after the first load;
    ''' only Me_Load calls it.
    ''' </summary>
    Private Sub DataBind()
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If
        txtReligionID.DataBindings.Add(New Binding("Text", List.ListBind, "ReligionID", True))
        txtReligionName1.DataBindings.Add(New Binding("Text", List.ListBind, "ReligionName1", True))
        txtReligionName2.DataBindings.Add(New Binding("Text", List.ListBind, "ReligionName2", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    ''' <summary>
    ''' Writes the edit controls back to the list first, then validates. Returns False, leaving
    ''' error icons on the controls, when a required field is empty or the ID already exists.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        Dim txtActive As Boolean
        txtActive = JS_ErrorValidate(txtReligionID, "")
        ' A plain Or is used, not OrElse, so both fields are validated and both can show an error
        ' at once.
        txtActive = txtActive Or JS_ErrorValidate(txtReligionName1, "")
        If txtActive Then
            Return False
        End If
        If List.ListExists() Then
            JS_ErrorPro.SetIconAlignment(txtReligionID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtReligionID, "Mã tôn giáo bị trùng.")
            Return False
        End If
        Return True
    End Function

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Modal Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The order matters: the grid layout comes first, then the search fills ListBind, and only
        ' then can DataBind attach to it.
        GridView()
        JS_FindBar1.FindLoad(MenuAllow.MenuID)
        JS_FindBar1.Find()
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Sets iStatus to 1 when the list has rows, otherwise 0.
        iStatus = CByte(IIf(List.ListCount > 0, 1, 0))
    End Sub

    Private Sub dgvList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvList.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Modal Then
                MenuAllow.EntryID = txtReligionID.Text
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub dgvList_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' Only a double-click, where Clicks is 2 or more, picks the row.
        If e.Clicks > 1 Then
            If Modal Then
                MenuAllow.EntryID = txtReligionID.Text
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtReligionID.Text
        Me.DialogResult = DialogResult.OK
    End Sub


    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The grid filter is switched off so that the new row stays visible even if it does not
        ' match the filter.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = ENTRY.Add
        txtReligionID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A row whose ID is "ZZZ" cannot be deleted.
        If txtReligionID.Text.Equals("ZZZ") Then Exit Sub
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' Accepting the changes makes the removal final, so a later RejectChanges cannot bring
            ' the row back.
            List.ListData.AcceptChanges()
            iStatus = CByte(IIf(List.ListCount > 0, 1, 0))
            ' This keeps the cursor near the deleted row. For example, deleting row 4 of 5 leaves
            ' 4 rows, and since 4 < 4 is false, the cursor moves to the last row, index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = ENTRY.Edit
        txtReligionName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() <> True Then Exit Sub
        With List
            If .ListSave() Then
                iStatus = ENTRY.Saved
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an add removes the new row, and undoing an edit rolls back every pending change
        ' in ListData. The cursor then returns to where it was before.
        Select Case iStatus
            Case ENTRY.Add
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = ENTRY.Normal
                Else
                    iStatus = ENTRY.Saved
                End If
            Case ENTRY.Edit
                List.ListData.RejectChanges()
                iStatus = ENTRY.Saved
        End Select
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
        ' The filter is active only in normal or saved mode, never while a record is being added
        ' or edited.
        dgvList.ActiveFilterEnabled = iStatus <= ENTRY.Saved
        JS_FindBar1.Enabled = CanClose
        If iStatus = ENTRY.Edit Then
            ' The ID cannot be changed while editing. This handler never enables it again.
            txtReligionID.Enabled = False
        End If
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            Case Keys.N
                Copy()
        End Select
    End Sub

    Private Sub Copy()
        ' This check means Ctrl+N and the Copy menu are ignored whenever adding is not allowed.
        If JS_ActionBar1.AddEnable = False Then Exit Sub
        iStatus = ENTRY.Add
        List.ListCopy()
        txtReligionID.Focus()
    End Sub
End Class
