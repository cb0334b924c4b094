' Runs a grid-and-detail editing screen over the records in List, where the grid, the action bar
' and five text boxes all share List.ListBind, so moving in the grid changes the record the text
' boxes show. Load lays out the grid, fills it, then binds the text boxes. Action bar events set
' iStatus, and each status change enables the grid only while CanClose is True. Save and Undo both
' end by reloading through DataFind.
Imports Welvotro.Libs
Public Class HT_frmMachineTimeSvr
    Private Property List As New HT_clsMachineTimeSvr

    ''' <summary>
    ''' Dinh dang luoi
    ''' </summary>
    Private Sub GridView()
        dgcList.Dock = DockStyle.Fill

        Dim cls As New Libs.JS_GridLayout
        With cls
            .GridID = "HT31M"
            .GridView = dgvList
            .Layout()
        End With
    End Sub

    ''' <summary>
    ''' Tim kiem du lieu
    ''' </summary>
    Private Sub DataFind()
        List.ListLoad()
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Kich ban duoc lien ket voi cac thanh phan giao dien
    ''' </summary>
    Private Sub DataBind()

        ' Called once, from Load, because binding Text on the same box a second time would throw.
        txtSvrName.DataBindings.Add(New Binding("Text", List.ListBind, "SvrName", True))
        txtSvrSQL.DataBindings.Add(New Binding("Text", List.ListBind, "SvrSQL", True))
        txtSvrType.DataBindings.Add(New Binding("Text", List.ListBind, "SvrType", True))
        txtSqlQuery.DataBindings.Add(New Binding("Text", List.ListBind, "SqlQuery", True))
        txtRemark.DataBindings.Add(New Binding("Text", List.ListBind, "Remark", True))

    End Sub

    ''' <summary>
    ''' Kiem tra du lieu truoc khi luu
    ''' </summary>
    Private Function BefSave() As Boolean

        JS_Common.JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()

        List.ListWrite()
        ' Or rather than OrElse runs all three checks, so each field is validated and flagged in
        ' one pass; a True from any of them cancels the save.
        If JS_Funs.JS_ErrorValidate(txtSvrName, "") Or _
            JS_Funs.JS_ErrorValidate(txtSvrSQL, "") Or _
            JS_Funs.JS_ErrorValidate(txtSqlQuery, "") Then
            Return False
        End If
        Return True
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GridView()
        DataFind()
        DataBind()

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' With no rows the status is Empty, otherwise View.
        iStatus = IIf(List.ListCount > 0, EStatus.View, EStatus.Empty)
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()

        iStatus = EStatus.Add
        txtSvrName.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel() Then
            ' AcceptChanges commits the removal in ListData, so a later save does not treat the
            ' row as a pending change.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount > 0, EStatus.View, EStatus.Empty)

            ' With 5 rows, deleting index 4 leaves 4 rows, so 4 >= 4 moves to the last row, index
            ' 3. Deleting index 1 keeps position 1, which now shows the row that was at index 2.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = EStatus.Edit
        txtSvrName.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub

        With List
            ' EndEdit pushes edits still pending in the text boxes into the current row before
            ' ListSave reads it.
            .ListBind.EndEdit()
            If .ListSave() Then
                DataFind()
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Reloading replaces any unsaved edits with freshly loaded data.
        DataFind()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' Only the key code is tested here.
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    Private Sub Copy()
        ' The guard stops both the menu item and the shortcut whenever the action bar has Add
        ' disabled.
        If Not JS_ActionBar1.AddEnable Then Exit Sub

        iStatus = EStatus.Add
        List.ListCopy()
        txtSvrName.Focus()
    End Sub
End Class
