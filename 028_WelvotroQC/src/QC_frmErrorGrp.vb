''' <summary>
''' Maintains a list of error groups (ID, two names, a lock flag) as a browse-and-edit form. The
''' QC_clsErrorGrp instance in List owns the data and its binding source, which the grid, the action
''' bar and the text boxes all share, so they follow the same current row. The find bar loads rows
''' through DataFind. The action bar drives add, copy, edit, undo, delete and save by setting
''' iStatus: 0 with no rows, 1 when browsing, 2 after add or copy, 3 while editing. StatusChanged
''' then enables or disables controls from that status.
''' </summary>
Public Class QC_frmErrorGrp
    Dim List As New QC_clsErrorGrp

    Private Sub GridView()
        With New Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .GridLayout()
        End With
    End Sub

    ''' <summary>
    ''' Binds the grid and the action bar to the same ListBind object, so the action bar's positions
    ''' match the grid rows.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgvControl.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub DataBind()
        With JS_FindBar1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        ' These bindings use ListBind, so each box shows and edits the current row; the True
        ' argument turns on formatting.
        txtErrorGrpID.DataBindings.Add(New Binding("Text", List.ListBind, "ErrorGrpID", True))
        txtErrorGrpName1.DataBindings.Add(New Binding("Text", List.ListBind, "ErrorGrpName1", True))
        txtErrorGrpName2.DataBindings.Add(New Binding("Text", List.ListBind, "ErrorGrpName2", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    ''' <summary>
    ''' ListWrite runs first, so the controls' edits reach the row before the duplicate check. Or,
    ''' unlike OrElse, runs both validations, so an empty ID and an empty first name are both
    ''' flagged in one pass.
    ''' </summary>
    Private Function BefSave() As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        If Libs.JS_Funs.JS_ErrorValidate(txtErrorGrpID, "") Or Libs.JS_Funs.JS_ErrorValidate(txtErrorGrpName1, "") Then Return False
        If List.ListExists() Then 'Kiểm tra trùng
            Libs.JS_Common.JS_ErrorPro.SetIconAlignment(txtErrorGrpID, ErrorIconAlignment.MiddleLeft)
            Libs.JS_Common.JS_ErrorPro.SetError(txtErrorGrpID, "Mã nhóm lỗi bị trùng.")
            Return False
        Else
            Return True
        End If
    End Function

#Region "Form Events"

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Set before DataBind, so the list already carries the menu ID when the find bar first
        ' loads.
        List.MenuID = MenuAllow.MenuID

        GridView()
        DataBind()

        'Menu khác
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

#End Region

#Region "GridViews Enventhandles"

    Private Sub dgvView_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvView.DataSourceChanged
        ' IIf returns Object, and it is converted to iStatus here.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub

#End Region

#Region "FindBar Enventhandles"

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                ' After an import, the grid and action bar are rebound to the refreshed ListBind.
                List.ListImp()

                dgvControl.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        ' Hands the current ID back through MenuAllow.EntryID and closes the dialog with OK.
        MenuAllow.EntryID = txtErrorGrpID.Text
        DialogResult = DialogResult.OK
    End Sub

#End Region

#Region "Controls Enventhandles"

    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        With New AP.CL_frmReID
            .CLID = MenuAllow.MenuID
            .CLName = Text
            .ID1 = txtErrorGrpID.Text
            .MaxLen = txtErrorGrpID.Properties.MaxLength
            ' The ID changes only when the dialog returns OK.
            If .ShowDialog() = DialogResult.OK Then txtErrorGrpID.Text = .ID2
        End With
    End Sub

#End Region

#Region "ActionBar Enventhandles"

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        txtErrorGrpID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A group whose ID is "ZZZ" is never deleted.
        If txtErrorGrpID.Text.Equals("ZZZ") Then Return

        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' AcceptChanges drops the removed row from the table's pending changes.
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' Keeps the cursor near the deleted row. For example, deleting index 2 of 3 leaves 2
            ' rows, so 2 >= 2 and it moves to the last row (index 1). Deleting index 0 stays at 0.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtErrorGrpName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub

        With List
            If .ListSave() Then
                iStatus = 1
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            ' Undoing an add removes the unsaved new row. Undoing an edit (status 3) uses
            ' RejectChanges, which reverts every uncommitted change in the table.
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

                If List.ListCount() < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
        End Select

        ' Returns to the row that was current before the action.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Grid and find bar stay disabled while CanClose is false. btnID is enabled only when
        ' browsing.
        dgvControl.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        btnID.Enabled = iStatus = 1

        ' In edit status the ID box is disabled, so an existing key cannot be changed.
        If iStatus = 3 Then txtErrorGrpID.Enabled = False
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' Ctrl+N copies, the same as the Copy menu item.
        If e.KeyCode = Keys.N Then Copy()
    End Sub

#End Region

#Region "Functions"

    Private Sub Copy()
        ' Copy is allowed only when adding is allowed. Status becomes 2 before ListCopy, so undo
        ' treats the copy like a new row.
        If Not JS_ActionBar1.AddEnable Then Exit Sub

        iStatus = 2
        List.ListCopy()
        txtErrorGrpID.Focus()
    End Sub

#End Region

End Class
