' Shows and edits the address rows of one object, whose ObjectID and ObjectText the caller sets
' before the form loads. On load the grid layout is applied, the list object loads its rows, and
' the grid, action bar and text boxes are all bound to the same binding source, so moving its
' position moves every control. A status number drives editing: 0 with no rows, 1 with rows, 2
' after add or copy, 3 after edit. The action bar handlers set it, and StatusChanged enables
' controls from it. With IsSelect set, OK hands the current row back as SelectedRow.
Option Compare Text
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Data
Public Class CL_frmObjectAddr
    Inherits Libs.JS_Form
    Private Property List As New CL_clsObjectAddr
    Public Property ObjectID As String
    Public Property ObjectText As String
    Public Property SelectedRow As DataRow
    ''' <summary>
    ''' Must be set before Load, since Me_Load reads it once to show the OK button.
    ''' </summary>
    Public Property IsSelect As Boolean = False
    Private Sub GridView()
        Dim Layout As New Libs.JS_GridLayout
        With Layout
            .GridID = "CLOA"
            .GridView = dgvView
            .GridLayout()
        End With
    End Sub
    ''' <summary>
    ''' ObjectID and ObjectText are copied into List before ListLoad. Me_Load runs this before
    ''' DataBind because the bindings need ListBind.
    ''' </summary>
    Private Sub DataLoad()
        List.ObjectID = ObjectID
        List.ObjectText = ObjectText
        List.ListLoad()
        dgvControl.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtName.DataBindings.Add(New Binding("Text", List.ListBind, "Name", True))
        txtAddr.DataBindings.Add(New Binding("Text", List.ListBind, "Addr", True))
        txtContact.DataBindings.Add(New Binding("Text", List.ListBind, "Contact", True))
        txtFax.DataBindings.Add(New Binding("Text", List.ListBind, "Fax", True))
        txtTel.DataBindings.Add(New Binding("Text", List.ListBind, "Tel", True))
    End Sub
    ''' <summary>
    ''' Pending edits are written through ListWrite and the current status is passed as iSave before
    ''' the name and address fields are validated.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        Dim Err As Boolean = JS_ErrorValidate(txtName)
        ' Both fields are always validated, so each one gets its own error mark, and Or keeps Err
        ' true once either fails.
        Err = Err Or JS_ErrorValidate(txtAddr)
        If Err Then Return False

        Return True
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridView()
        DataLoad()
        DataBind()
        btnOK.Visible = IsSelect
        txtObjectID.Text = ObjectID
        txtObjectText.Text = ObjectText

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        txtMRowID.Width = 0
    End Sub
    Private Sub dgvView_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvView.DataSourceChanged
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        With List
            .ListAdd()
            ' A new row is the last one in ListData, so the position moves onto it.
            .ListBind.Position = .ListData.Rows.Count - 1
            iStatus = 2
            txtName.Focus()
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        With List
            If .ListDel = True Then
                .ListBind.RemoveAt(JS_ActionBar1.PositionOld)
                ' AcceptChanges stops the removed row from staying in the table as a pending
                ' change.
                .ListData.AcceptChanges()
                iStatus = IIf(List.ListCount > 0, 1, 0)
                ' With 3 rows and the row at index 2 removed, Count becomes 2, so the position
                ' moves to the last row, index 1.
                If JS_ActionBar1.PositionOld >= .ListBind.Count Then
                    .ListBind.MoveLast()
                Else
                    .ListBind.Position = JS_ActionBar1.PositionOld
                End If
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtName.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Exit Sub
        With List
            .ObjectID = txtObjectID.Text
            If .ListSave() = True Then
                iStatus = 1
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' The loop body runs once, because Exit While ends it after the Select. Statuses 0 and 1
        ' change nothing.
        While True
            Select Case iStatus
                Case 2
                    With List
                        ' Undoing an add removes the unsaved row at the action bar's current
                        ' position.
                        .ListBind.RemoveAt(JS_ActionBar1.Position)
                        .ListData.AcceptChanges()
                    End With
                    If List.ListCount() < 1 Then
                        iStatus = 0
                    Else
                        iStatus = 1
                    End If
                Case 3
                    ' This reverts every pending change in ListData, not only the current row.
                    List.ListData.RejectChanges()
                    iStatus = 1
            End Select
            Exit While
        End While
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid stays usable only while the base form reports CanClose. OK is enabled only in
        ' status 1.
        dgvControl.Enabled = CanClose
        btnOK.Enabled = iStatus = 1
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Dim tag As Object = Sender.Tag
        ' Only the Copy menu item added in Me_Load is handled.
        If tag = "Copy" Then
            If List.ListBind.Position < 0 Then Exit Sub
            iStatus = 2
            JS_CopyRow(List.ListData, List.ListBind.Position)
            List.ListBind.Position = List.ListData.Rows.Count - 1
            ' The copy gets a fresh MRowID so it is not saved under the source row's ID.
            txtMRowID.Text = JS_NewID()
            txtName.Focus()
        End If
    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If List.ListCount > 0 Then
            ' This takes the table row at the binding source's position.
            SelectedRow = List.ListData.Rows(List.ListBind.Position)
            DialogResult = DialogResult.OK
        End If
    End Sub
End Class
