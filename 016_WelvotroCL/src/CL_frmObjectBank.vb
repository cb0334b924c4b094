' Shows one object's bank records in a grid and edits the current record through text boxes and
' checkboxes bound to the same List.ListBind source, so moving the position changes both views.
' Load applies the grid layout, loads the data, and then adds the bindings. The action bar
' handlers keep iStatus at 0 (no rows), 1 (browsing), 2 (adding) or 3 (editing). When IsSelect is
' set, OK hands the current row back through SelectedRow.
Option Compare Text
Imports Welvotro.Libs
Imports DevExpress.XtraEditors
Imports Welvotro.AP

Public Class CL_frmObjectBank
    Public Property List As New CL_clsObjectBank
    Public Property SelectedRow As DataRow
    Public Property IsSelect As Boolean = False
    Private Sub GridView()
        With New JS_GridLayout
            .GridID = "CLOB"
            .GridView = dgvView
            .GridLayout()
        End With
    End Sub
    Private Sub DataLoad()

        List.ListLoad()
        dgvControl.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub DataBind()

        ' Each control gets its binding once, at load. WinForms throws if the same property is
        ' bound a second time.
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtBankNo.DataBindings.Add(New Binding("Text", List.ListBind, "BankNo", True))
        txtBankSwift.DataBindings.Add(New Binding("Text", List.ListBind, "BankSwift", True))
        txtBankName.DataBindings.Add(New Binding("Text", List.ListBind, "BankName", True))
        txtBankBranch.DataBindings.Add(New Binding("Text", List.ListBind, "BankBranch", True))
        txtBankCity.DataBindings.Add(New Binding("Text", List.ListBind, "BankCity", True))
        txtBankAddr.DataBindings.Add(New Binding("Text", List.ListBind, "BankAddr", True))
        txtOwnerName.DataBindings.Add(New Binding("Text", List.ListBind, "OwnerName", True))
        txtOwnerAddr.DataBindings.Add(New Binding("Text", List.ListBind, "OwnerAddr", True))
        txtOwnerCode.DataBindings.Add(New Binding("Text", List.ListBind, "OwnerCode", True))
        txtOwnerTel.DataBindings.Add(New Binding("Text", List.ListBind, "OwnerTel", True))
        chkIsDefault.DataBindings.Add(New Binding("Checked", List.ListBind, "IsDefault", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))

    End Sub

    ''' <summary>
    ''' Writes the editors into List and passes on the mode before validating. Or does not
    ''' short-circuit, so both validators run and both empty fields are flagged at once.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        If JS_ErrorValidate(txtBankNo, "") Or JS_ErrorValidate(txtBankName, "") Then
            Return False
        End If
        Return True

    End Function


    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        GridView()
        DataLoad()
        DataBind()
        btnOK.Visible = IsSelect
        txtObjectID.Text = List.ObjectID
        txtObjectText.Text = List.ObjectText
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        ' The row ID box stays bound but has zero width, so Copy can still write a fresh ID into
        ' it.
        txtMRowID.Width = 0
    End Sub

    Private Sub dgvView_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvView.DataSourceChanged
        ' Reloading the grid resets the mode to browsing, or to 0 when there are no rows.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        ' Moves to the last table index, where the new row is expected. With 3 rows before the
        ' add, the position becomes 3.
        List.ListBind.Position = List.ListData.Rows.Count - 1
        iStatus = 2
        chkIsDefault.Checked = True
        chkIsLocked.Checked = False
        txtBankNo.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' Accepting right away keeps the removed row from being handled again as a pending
            ' change.
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, 1, 0)
            ' If the row at index 4 of 5 is deleted, the count drops to 4 and the position moves
            ' to the new last row, index 3. Otherwise the same index now shows the row that
            ' followed.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub


    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtBankNo.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            .ObjectID = txtObjectID.Text
            If .ListSave() Then
                iStatus = 1
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add drops the unsaved row at the current position.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                iStatus = IIf(List.ListCount() < 1, 0, 1)
            Case 3
                ' RejectChanges reverts every unaccepted edit in the table, not just the current
                ' row.
                List.ListData.RejectChanges()
                iStatus = 1
        End Select
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid is locked while CanClose is false, so the row can't change mid-edit.
        dgvControl.Enabled = CanClose
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        ' Tag is read late-bound. "Copy" matches the menu item added at load.
        Select Case Sender.Tag
            Case "Copy"
                If List.ListBind.Position < 0 Then Exit Sub
                iStatus = 2
                JS_CopyRow(List.ListData, List.ListBind.Position)
                List.ListBind.Position = List.ListData.Rows.Count - 1
                ' Gives the copy a new row ID so it does not reuse the source row's ID.
                txtMRowID.Text = JS_NewID()
                txtBankNo.Focus()
        End Select
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If List.ListCount() > 0 Then
            ' Takes the table row at the binding position. With no rows, the dialog stays open.
            SelectedRow = List.ListData.Rows(List.ListBind.Position)
            Me.DialogResult = DialogResult.OK
        End If

    End Sub
End Class
