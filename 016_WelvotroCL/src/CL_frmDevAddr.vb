' Lists the company's delivery addresses through CL_clsDevAddr and binds the edit boxes to the
' same binding source as the grid. The action bar drives add, copy, edit, save, undo and delete by
' setting iStatus (0 empty, 1 browsing, 2 adding, 3 editing). When IsSelect is set, the OK button
' hands the current row back in SelectedRow and closes with DialogResult OK. OK is enabled only
' while browsing.
Option Compare Text
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Data
''' <summary>
''' The delivery addresses of the company itself (CL_tblDevAddr), opened by AP_DevAddr; with
''' IsSelect the chosen row is handed back in SelectedRow.
''' </summary>
Public Class CL_frmDevAddr
    Inherits Libs.JS_Form
    ''' <summary>
    ''' The grid, the action bar and the bound text boxes all share this list's binding source, so
    ''' moving the position in one moves the others.
    ''' </summary>
    Private Property List As New CL_clsDevAddr
    Public Property SelectedRow As DataRow
    Public Property IsSelect As Boolean = False
    Private Sub GridView()
        Dim Layout As New Libs.JS_GridLayout
        With Layout
            .GridID = MenuAllow.MenuID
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
        ' Runs after DataLoad in Me_Load, so the boxes bind to the loaded list.
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtName.DataBindings.Add(New Binding("Text", List.ListBind, "Name", True))
        txtAddr.DataBindings.Add(New Binding("Text", List.ListBind, "Addr", True))
        txtContact.DataBindings.Add(New Binding("Text", List.ListBind, "Contact", True))
        txtFax.DataBindings.Add(New Binding("Text", List.ListBind, "Fax", True))
        txtTel.DataBindings.Add(New Binding("Text", List.ListBind, "Tel", True))
    End Sub
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' The bound values are written into the list, and the list is told whether this save is an
        ' add (2) or an edit (3), before the required-field checks on name and address.
        List.ListWrite()
        List.iSave = iStatus
        Dim Err As Boolean = JS_ErrorValidate(txtName)
        ' Or rather than OrElse, so both boxes are validated and both can show their error at
        ' once.
        Err = Err Or JS_ErrorValidate(txtAddr)
        Return Not Err
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridView()
        DataLoad()
        DataBind()
        btnOK.Visible = IsSelect
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        ' The row ID box stays bound but has zero width; Copy writes a new ID into it.
        txtMRowID.Width = 0
    End Sub
    Private Sub dgvView_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvView.DataSourceChanged
        ' Status follows the row count each time the grid is rebound: 1 with rows, 0 when empty.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        txtName.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        With List
            If Not .ListDel Then Exit Sub
            ' Once ListDel succeeds, the row is also removed from the binding source at the
            ' position the bar recorded, and AcceptChanges keeps that removal out of the next
            ' save.
            .ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            .ListData.AcceptChanges()
            iStatus = IIf(.ListCount > 0, 1, 0)
            ' The position stays on the same index if a row is still there; deleting the last row,
            ' e.g. index 4 of 5, moves to the new last row, index 3.
            If JS_ActionBar1.PositionOld >= .ListBind.Count Then
                .ListBind.MoveLast()
            Else
                .ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtName.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        If List.ListSave() Then iStatus = 1
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add drops the unsaved new row, and undoing an edit rejects the
                ' table's pending changes; either way the bar's earlier position is restored.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                iStatus = IIf(List.ListCount() > 0, 1, 0)
            Case 3
                List.ListData.RejectChanges()
                iStatus = 1
        End Select
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid is enabled as CanClose allows, and OK only while browsing (1).
        dgvControl.Enabled = CanClose
        btnOK.Enabled = iStatus = 1
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        If Sender.Tag = "Copy" Then
            If List.ListBind.Position < 0 Then Exit Sub
            iStatus = 2
            ' Appends a duplicate of the current row, moves to it as the table's last row, and
            ' gives it a fresh MRowID so it is saved under a new ID.
            JS_CopyRow(List.ListData, List.ListBind.Position)
            List.ListBind.Position = List.ListData.Rows.Count - 1
            txtMRowID.Text = JS_NewID()
            txtName.Focus()
        End If
    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If List.ListCount > 0 Then
            ' On an empty list nothing is returned and the form stays open.
            SelectedRow = List.ListData.Rows(List.ListBind.Position)
            DialogResult = DialogResult.OK
        End If
    End Sub
End Class
