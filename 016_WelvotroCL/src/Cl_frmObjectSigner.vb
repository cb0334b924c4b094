' A dialog that lists and edits the signer rows (signer, title, gender, remark) of one object
' given by ObjectID and ObjectText, and can hand one row back to the caller. On load it lays out
' the grid, has the list load its rows, points the grid and action bar at the list's ListBind, and
' binds the text boxes to that same source so they show the current row. Action bar events move
' iStatus between 0 (no rows), 1 (browsing), 2 (adding or copying) and 3 (editing), and
' StatusChanged updates the controls to match. With IsSelect set, OK stores the current row in
' SelectedRow.
Option Compare Text

Imports Welvotro.Libs

Public Class CL_frmObjectSigner

    ''' <summary>
    ''' Applies the grid layout stored under the key "CLOS" to dgvList.
    ''' </summary>
    Private Sub GridView()
        Dim ojb As New JS_GridLayout
        With ojb
            .GridID = "CLOS"
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub
    Private Property List As CL_clsObjectSigner = New CL_clsObjectSigner()
    Public Property ObjectID As String
    Public Property ObjectText As String
    Public Property SelectedRow As DataRow
    Public Property IsSelect As Boolean = False
    Private Sub DataLoad()
        ' The object key and text are set before ListLoad is called.
        List.ObjectID = ObjectID
        List.ObjectText = ObjectText
        List.ListLoad()
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub DataBind()
        ' Must run after DataLoad has filled ListBind, which is shared with the grid so these
        ' boxes follow its current row.
        txtRowID.DataBindings.Add(New Binding("Text", List.ListBind, "RowID", True))
        txtSigner.DataBindings.Add(New Binding("Text", List.ListBind, "SNSigner", True))
        txtTitle.DataBindings.Add(New Binding("Text", List.ListBind, "SNTitle", True))
        txtGender.DataBindings.Add(New Binding("Text", List.ListBind, "SNGender", True))
        txtRemark.DataBindings.Add(New Binding("Text", List.ListBind, "SNRemark", True))
    End Sub

    Private Function BefSave() As Boolean
        ' Clears old error marks, writes pending edits and passes the current state on. Or (not
        ' OrElse) runs both validations, so a save is refused if either signer or title fails.
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        If (JS_ErrorValidate(txtSigner, "") Or JS_ErrorValidate(txtTitle, "")) Then Return False
        Return True
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridView()
        DataLoad()
        DataBind()
        btnOK.Visible = IsSelect
        txtObjectID.Text = ObjectID
        txtObjectText.Text = ObjectText

        ' The "Copy" tag is the value MenuClick matches on.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        ' Zero width keeps RowID bound but out of sight.
        txtRowID.Width = 0
    End Sub

    Private Sub dgvView_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf((List.ListCount > 0), 1, 0)

    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        txtSigner.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' Stops if ListDel reports failure. AcceptChanges keeps the removal from staying pending.
        If Not List.ListDel() Then Exit Sub
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()
        iStatus = IIf((List.ListCount > 0), 1, 0)
        ' Returns to the same index, or to the last row if the deleted row was last. With 3 rows,
        ' deleting index 2 leaves 2 rows, 2 < 2 fails, so MoveLast selects index 1.
        If JS_ActionBar1.PositionOld < List.ListBind.Count Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        Else
            List.ListBind.MoveLast()
        End If

    End Sub


    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtSigner.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            .ObjectID = txtObjectID.Text
            ' State returns to 1 only when the save succeeds. Otherwise the form stays in edit
            ' mode.
            If .ListSave() Then iStatus = 1
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an add (2) drops the new row at the current position. Undoing an edit (3)
        ' rejects every pending change in ListData. Either way the position then goes back to the
        ' row selected before.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                List.ListData.RejectChanges()
                iStatus = 1
        End Select
        If Not List.ListBind.Position = JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld

    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid is locked while CanClose is false, and OK is usable only while browsing.
        dgcList.Enabled = CanClose
        btnOK.Enabled = iStatus = 1
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                ' Needs a current row to copy. After copying it goes to the last row and gives it
                ' a fresh RowID through the bound box.
                If List.ListBind.Position < 0 Then Exit Sub
                iStatus = 2
                JS_CopyRow(List.ListData, List.ListBind.Position)
                List.ListBind.MoveLast()
                txtRowID.Text = JS_NewID()
                txtSigner.Focus()
        End Select
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' With no rows, OK does nothing and the dialog stays open.
        If List.ListCount() > 0 Then
            SelectedRow = List.ListData.Rows(List.ListBind.Position)
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
End Class
