' A WinForms screen for maintaining academic-level records, also usable as a modal picker. The
' find bar's filter is passed to DataFind, which loads List and shares one binding source between
' the grid, the action bar and the detail controls, so moving in the grid moves the text boxes
' too. iStatus drives the edit mode: 0 means no rows, 1 browsing, 2 adding or copying, and 3
' editing. Action-bar handlers change iStatus, and BefSave validates before ListSave. In modal
' use, the current AcademicID is returned through MenuAllow.EntryID.
Option Compare Text
Imports Welvotro.Libs

Public Class CL_frmAcademic
    Private List As CL_clsAcademic = New CL_clsAcademic

    Private Sub GridView()
        Dim View As JS_GridLayout = New JS_GridLayout()
        With View
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub

    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        ' The grid and action bar get the same ListBind, so their positions stay in step.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind

        dgvList.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Called only from Me_Load, because adding a second binding to the same control property
    ''' throws.
    ''' </summary>
    Private Sub DataBind()
        ' The search panel auto-hides when the find returned rows, and stays open when it returned
        ' none so the user can search again.
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If

        '1.TextBox()
        txtAcademicID.DataBindings.Add(New Binding("Text", List.ListBind, "AcademicID", True))
        txtAcademicName1.DataBindings.Add(New Binding("Text", List.ListBind, "AcademicName1", True))
        txtAcademicName2.DataBindings.Add(New Binding("Text", List.ListBind, "AcademicName2", True))

        '2.CheckBox()
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' List.iSave takes the current mode (2 add, 3 edit) before ListExists runs.
        List.ListWrite()
        List.iSave = iStatus
        Dim bErr1 As Boolean = JS_ErrorValidate(txtAcademicID, "")
        Dim bErr2 As Boolean = JS_ErrorValidate(txtAcademicName1, "")
        ' Or, not OrElse, so both fields are validated and both can show an error at once.
        If bErr1 Or bErr2 Then Return False

        ' A True result means the entered ID clashes, so the error is put on the ID box and the
        ' save is refused.
        If List.ListExists() Then
            JS_ErrorPro.SetIconAlignment(txtAcademicID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtAcademicID, "Mã trình độ bị trùng.")
            Return False
        End If
        Return True
    End Function

    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' As a picker, focusing the grid lets Enter or a double-click select a row at once.
        If Modal Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridView()

        JS_FindBar1.FindLoad(MenuAllow.MenuID)
        JS_FindBar1.Find()

        DataBind()

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Resets the mode to browsing (1) or empty (0) whenever the grid is reloaded.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvList.KeyDown
        If e.KeyCode = Keys.Return AndAlso Modal Then
            ' The bound text box holds the ID of the current row.
            MenuAllow.EntryID = txtAcademicID.Text
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        If e.Clicks > 1 AndAlso Modal Then
            MenuAllow.EntryID = txtAcademicID.Text
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtAcademicID.Text
        DialogResult = DialogResult.OK
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turns off the grid filter so the new row is not hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtAcademicID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A row whose ID is "ZZZ" is never deleted.
        If txtAcademicID.Text.Equals("ZZZ") Then Exit Sub
        If (List.ListDel()) Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' Restores the old position, or the last row if the deleted one was last; for example,
            ' with 5 rows, deleting index 4 leaves 4 rows, so MoveLast goes to index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtAcademicName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            If .ListSave() Then
                iStatus = 1
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add removes the new row at the current position.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount() >= 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
            Case 3
                ' Undoing an edit rejects all pending changes in the table.
                List.ListData.RejectChanges()
                iStatus = 1
        End Select
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid and find bar are usable only when no edit is pending.
        dgcList.Enabled = CanClose
        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = CanClose

        ' The ID key cannot be changed while editing.
        If iStatus = 3 Then txtAcademicID.Enabled = False
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        ' Tag is read late-bound and matches the "Copy" tag given in Me_Load.
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub

    Private Sub Copy()
        ' Copy obeys the same permission as Add, so Ctrl+N does nothing when Add is disabled.
        If Not JS_ActionBar1.AddEnable Then Exit Sub

        iStatus = 2
        List.ListCopy()
        txtAcademicID.Focus()
    End Sub
End Class
