' Maintains a list of auto-text entries, each with a ListID and a ListName, through a
' CL_clsAutoText object whose ListBind binding source is shared by the grid, the action bar and
' the text boxes, so all of them follow one current row. Load applies the grid layout, fills the
' data for the AutoText input, then binds the fields. The action bar handlers move iStatus between
' 0 (no rows), 1 (browsing), 2 (adding) and 3 (editing), and Save and Undo return it to 0 or 1.
' Option Compare Text makes string comparisons such as the menu tag check case-insensitive.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports Welvotro.Libs

Public Class CL_frmAutoText
    ''' <summary>
    ''' Owns the data table and the binding source that every handler below reads and repositions.
    ''' </summary>
    Private Property List As New CL_clsAutoText '----Lop
    ''' <summary>
    ''' Input filter, copied into List before loading and refreshed from txtAutoText before each
    ''' save.
    ''' </summary>
    Public Property AutoText As String    '-----Dau vao
    Public Property iChar As Byte
    Public Property Remark As String
    Public Property IsSelected As Boolean = False

    ''' <summary>
    ''' Output for the caller, set on closing from the row under the cursor.
    ''' </summary>
    Public Property ListID As String
    Private Sub GridView()
        Dim gvLayout As New JS_GridLayout
        With gvLayout
            .GridID = "CLW1T"
            .GridView = dgvView
            .GridLayout()
        End With
    End Sub
    ''' <summary>
    ''' AutoText must be set before List.DataLoad runs; the grid and the action bar get the same
    ''' ListBind, so moving one moves the other.
    ''' </summary>
    Private Sub DataLoad()
        List.AutoText = AutoText
        List.DataLoad()
        '--kieu 1 cua JS
        dgvControl.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Runs once, after DataLoad has assigned ListBind, because adding a second binding to the same
    ''' Text property would throw.
    ''' </summary>
    Private Sub DataBind()
        txtRowID.DataBindings.Add(New Binding("Text", List.ListBind, "RowID", True))
        txtListID.DataBindings.Add(New Binding("Text", List.ListBind, "ListID", True))
        txtListName.DataBindings.Add(New Binding("Text", List.ListBind, "ListName", True))
    End Sub
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        Dim bError As Boolean = False
        ' Uses Or rather than OrElse, so both fields are validated and marked even when the first
        ' one fails.
        bError = bError Or Welvotro.Libs.JS_Funs.JS_ErrorValidate(txtListID)
        bError = bError Or Welvotro.Libs.JS_Funs.JS_ErrorValidate(txtListName)
        If bError Then
            Return False
        End If
        Return True
    End Function
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ListID = txtListID.Text
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        txtListID.Properties.MaxLength = iChar
        btnSelected.Visible = IsSelected
        ' The layout is applied before the data arrives.
        GridView() : DataLoad()
        DataBind()
        txtAutoText.Text = AutoText
        txtRemark.Text = Remark
        ' The item is tagged "Copy", which MenuClick checks.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        ' Hidden by zero width but still bound, so the handlers can read the current RowID from
        ' it.
        txtRowID.Width = 0
    End Sub
    Private Sub dgvView_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvView.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub btnSelected_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelected.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

#Region "Xu ly Action bar"
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        List.DataAdd()
        ' After DataAdd, 4 rows become 5 and the position moves to index 4, the new row.
        List.ListBind.Position = List.ListData.Rows.Count - 1
        '--Set _Status 
        iStatus = 2
        txtListID.Focus()
    End Sub
    ''' <summary>
    ''' Only a successful DataDel changes the binding. If PositionOld equals the new count, the last
    ''' row was removed: with 3 rows, deleting index 2 leaves a count of 2 and moves to index 1.
    ''' Otherwise the same index now shows the next row. AcceptChanges keeps the removed row from
    ''' counting as a pending change.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        List.RowID = txtRowID.Text
        If List.DataDel Then
            '--Xoa trong list, binding
            List.ListBind.RemoveAt(List.ListBind.Position)
            iStatus = IIf(List.ListCount > 0, 1, 0)
            '--Di chuyen
            If JS_ActionBar1.PositionOld = List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld - 1
            ElseIf JS_ActionBar1.PositionOld > 0 Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
            '--Accept
            List.ListData.AcceptChanges()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        '--Set _Status
        iStatus = 3
        txtListID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then
            Exit Sub
        End If
        With List
            ' Commits pending text box edits into the row before DataSave reads it.
            .ListBind.EndEdit()
            .RowID = txtRowID.Text
            .AutoText = txtAutoText.Text
            If .DataSave Then
                iStatus = 1
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Status 2 drops the unsaved new row, and status 3 reverts every unsaved change in
        ' ListData. Both then return to the position held before the action.
        Select Case iStatus
            Case 2              '-Them moi
                '---Xoa trong list, binding
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                List.ListData.RejectChanges()
                '--Xu ly an nut (Save/Undo) them hien nut (Add/Edit...)
                iStatus = 1
        End Select
        '--Di chuyen
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Row navigation in the grid is locked whenever CanClose is false.
        dgvControl.Enabled = CanClose
    End Sub
#End Region
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Dim sTag = Sender.Tag
        If sTag = "Copy" Then
            ' Set first, so Undo treats the copy as a new row and removes it.
            iStatus = 2
            '--Sao chep dong hien tai trong listBind--
            JS_Data.JS_CopyRow(List.ListData, List.ListBind.Position)
            '--Lay index cua dong moi them
            List.ListBind.Position = List.ListData.Rows.Count - 1
            '--Update du lieu cua dong moi them
            txtRowID.Text = JS_Funs.JS_NewID
            txtListID.Focus()
        End If
    End Sub
End Class
