' Maintains a list of nations: the find bar loads filtered rows into one binding source that the
' grid, the action bar and the detail controls all share, and action-bar events add, copy, edit,
' delete, undo, print and save through the List object. iStatus drives the form: it is 0 when the
' list is empty, 1 when it has rows, 2 after Add or Copy, and 3 after Edit. StatusChanged then
' locks the grid and find bar. Saving passes through BefSave, which writes and validates the
' values before ListSave. Option Compare Text makes string tests such as the menu Tag matches
' case-insensitive.
Option Compare Text

Imports Welvotro.Libs

Public Class CL_frmNationList
    Private Property List As New CL_clsNationList

#Region "Process"
    Private Sub GridView()
        '1. Tạo Layout của DataGridView
        Dim GView As New JS_GridLayout
        With GView
            .GridID = MenuAllow.MenuID
            .GridView = dgvList          'DataGridView cần Layout
            .GridLayout()               'Gọi format Grid
        End With
    End Sub
    Private Sub DataFind(ByVal _Where As String)
        '1. Tạo nguồn dữ liệu và kết nối với DataGridView
        List.ListLoad(_Where)
        ' The grid and the action bar get the same binding source, so moving in one moves the
        ' other.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind

        'Tự chỉnh kích thước Cột
        dgvList.BestFitColumns()
    End Sub
    Private Sub DataBind()
        ' When the search returns rows, the find panel auto-hides; on an empty result it stays
        ' open for another search.
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If

        ' Runs once from Load, because binding the same control property a second time raises an
        ' error.
        txtNationID.DataBindings.Add(New Binding("Text", List.ListBind, "NationID", True))
        txtNationName1.DataBindings.Add(New Binding("Text", List.ListBind, "NationName1", True))
        txtNationName2.DataBindings.Add(New Binding("Text", List.ListBind, "NationName2", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' Pushes the pending values into the list and hands it the current mode before the
        ' duplicate check runs.
        List.ListWrite()
        List.iSave = iStatus

        'Nhắc người nhập nếu chưa nhập thông tin bắt buộc
        If JS_ErrorValidate(txtNationID, "") Or JS_ErrorValidate(txtNationName1, "") Then Return False

        'Kiểm tra mã trùng
        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtNationID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtNationID, "Mã quốc gia bị trùng.")
            Return False
        End If
        Return True
    End Function
#End Region

#Region "Main Form"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        '1. Tạo Layout của DataGridView
        GridView()

        '2. Tạo và Load danh mục Find
        With JS_FindBar1
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        '3. Tạo và Load Bind dữ liệu cho Control
        DataBind()

        'Thêm Menu ngoài
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Whenever the grid gets a new source, the status is recomputed: 1 if any rows are loaded,
        ' otherwise 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()

                'Load Dữ liệu
                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub
    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.SelectedClick
        ' Returns the current code through MenuAllow.EntryID and closes the form as a dialog with
        ' OK.
        MenuAllow.EntryID = txtNationID.Text
        DialogResult = DialogResult.OK
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Clears the grid filter so the new row is not filtered out of view.
        dgvList.ActiveFilterEnabled = False

        List.ListAdd()
        iStatus = 2
        txtNationID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel Then
            ' Removes the deleted row at the position saved before the action. AcceptChanges keeps
            ' it from being treated as a pending change.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount > 0, 1, 0)

            ' Clamps the position. Deleting index 4 of 5 rows leaves 4 rows, so the cursor moves
            ' to the last row (3). Otherwise the same index now shows the next row.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtNationName1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Return

        With List
            If .ListSave Then
                iStatus = 1
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add drops the new row. Undoing an edit rejects every uncommitted
                ' change in the table.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                iStatus = IIf(List.ListCount < 1, 0, 1)
            Case 3
                List.ListData.RejectChanges()
                iStatus = 1
        End Select

        ' Returns the cursor to the row that was current before the action started.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
        ' Grid filtering is allowed only while browsing or empty (status 0 or 1).
        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = CanClose

        ' During edit the code is locked, since it is the field checked for duplicates on save.
        If iStatus = 3 Then txtNationID.Enabled = False
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        'Sao chép Ctrl+N
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        ' Honors the Add permission, so Ctrl+N and the Copy menu do nothing when Add is
        ' unavailable.
        If Not JS_ActionBar1.AddEnable Then Return

        iStatus = 2

        'Load dữ liệu
        List.ListCopy()

        txtNationID.Focus()
    End Sub

#End Region

End Class
