' A maintenance screen for service records. The find bar or an Excel import loads rows into List,
' whose ListBind source is shared by the grid, the action bar and the bound editors, so they all
' follow one current row. Action-bar handlers add, copy, edit, delete, undo, save and print, and
' track the mode in iStatus: 0 with no rows, 1 while browsing, 2 while adding or copying, 3 while
' editing. StatusChanged then enables or locks controls from that mode.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Public Class EM_frmService : Inherits JS_Form
    Private Property List As New EM_clsService
    Private Sub GridList()
        Dim grdCtl As New JS_GridLayout()
        With grdCtl
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
    End Sub
    ''' <summary>
    ''' The grid and the action bar are both given the new ListBind after each reload, so both stay
    ''' on the same source.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub DataBind()
        With JS_FindBar1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' These bindings are added only once, at load; adding a second Text binding to the same
        ' control would throw.
        txtServiceID.DataBindings.Add(New Binding("Text", List.ListBind, "ServiceID", True))
        txtServiceName1.DataBindings.Add(New Binding("Text", List.ListBind, "ServiceName1", True))
        txtServiceName2.DataBindings.Add(New Binding("Text", List.ListBind, "ServiceName2", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' List gets the written values and the current mode before the checks below, so ListExists
        ' runs against them.
        List.ListWrite()
        List.iSave = iStatus
        ' Or, not OrElse, makes both validators run, so an empty ID and an empty name are flagged
        ' together.
        If JS_ErrorValidate(txtServiceID, "") Or JS_ErrorValidate(txtServiceName1, "") Then Return False
        If List.ListExists() Then
            JS_ErrorPro.SetIconAlignment(txtServiceID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtServiceID, "Mã công việc này bị trùng.")
            Return False
        End If

        Return True
    End Function
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID
        GridList()
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' With 3 rows returned by a find the mode becomes 1; with none it becomes 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                ' An Excel import replaces the loaded rows and then rebinds the grid and action
                ' bar, as DataFind does.
                List.ListImp()
                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub
    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        ' The chosen ID goes back to the caller through MenuAllow.EntryID, and the dialog closes
        ' with OK.
        MenuAllow.EntryID = txtServiceID.Text
        Me.DialogResult = DialogResult.OK
    End Sub
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        Dim frm As New CL_frmReID
        With frm
            .CLID = MenuAllow.MenuID
            .CLName = Me.Text
            .ID1 = txtServiceID.Text
            .MaxLen = txtServiceID.Properties.MaxLength
            ' The ID changes only when the dialog returns OK; MaxLen holds the new ID to the text
            ' box's limit.
            If .ShowDialog() = DialogResult.OK Then txtServiceID.Text = .ID2
        End With
        frm.Dispose()
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turning off the grid filter keeps the new row from being hidden.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        JS_ActionBar1.MsgClear()
        If List.ListRef() Then
            JS_ActionBar1.MsgSet = String.Format("Mã '{0}' đã sử dụng (có tham chiếu).", txtServiceID.Text)
            ' A Tag of Deny on the sender is how this handler refuses to delete a row that other
            ' data references.
            sender.Tag = "Deny"
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A row with the ID ZZZ is never deleted.
        If txtServiceID.Text.Equals("ZZZ") Then Return
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' AcceptChanges drops the removed row from the table, so it does not linger as a
            ' pending deletion.
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)

            ' With 5 rows, deleting position 4 leaves 4 rows, so 4 >= 4 and the cursor moves to
            ' the last row, 3. Deleting position 1 keeps position 1, which is now the next row.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        List.ListEdit()
        txtServiceName1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Return
        With List
            If .ListSave() Then
                iStatus = 1
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' The count still includes the unsaved new row, so a count of 1 means the table
                ' becomes empty.
                If List.ListCount <= 1 Then iStatus = 0 Else iStatus = 1

                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                List.ListEdit()
        End Select
        ' The cursor returns to the row that was current before the add or edit began.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        ' The re-ID button works only while browsing, and the ID box is locked during an edit.
        btnID.Enabled = iStatus = 1
        If iStatus = 3 Then txtServiceID.Enabled = False
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        ' Copy checks AddEnable, so neither Ctrl+N nor the menu item can start a copy when adding
        ' is not allowed.
        If Not JS_ActionBar1.AddEnable Then Return
        iStatus = 2
        List.ListCopy()
        txtServiceID.Focus()
    End Sub
End Class
