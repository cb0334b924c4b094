' Lists trucks in a grid and edits the current row through text boxes and combos bound to the same
' binding source. A search from the find bar reloads the list, and the grid, the action bar and
' the bound editors all follow the position of List.ListBind. The action bar's status (iStatus)
' moves between list, add and edit. Status changes turn the grid, its filter and the find bar on
' or off. Load must run the layout, combos and bindings in that order, and Save runs BefSave
' before ListSave.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Public Class CL_frmTruckList
    Inherits JS_Form

    ''' <summary>
    ''' Shared data holder: ListBind is the one binding source used by the grid, the action bar and
    ''' every bound editor, so they stay on the same row.
    ''' </summary>
    Private Property List As New CL_clsTruckList

    Private Sub GridView()
        With New JS_GridLayout
            ' The layout is keyed by the menu ID.
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub
    Private Sub LoadCombo()
        With New CL_cmbObjectList
            .Combo = cmbObjectID
            ' The owner combo offers unlocked vendors and the shipper combo unlocked employees;
            ' both are filled before DataBind binds their Text.
            .Where = " WHERE ((IsLocked=0) AND (IsVendor=1))"
            .DataLoad()
        End With
        With New CL_cmbObjectList
            .Combo = cmbShipperID
            .Where = " WHERE (IsLocked=0) AND (IsEmployee=1)"
            .DataLoad()
        End With
    End Sub
    Private Sub DataFind(_Where As String)
        ' Reloads and then reattaches the grid and action bar to the binding source, so both track
        ' the new rows.
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub
    Private Sub DataBind()
        With JS_FindBar1
            .DockPanel = DockPanel1    'Panel chứa công cụ Tìm kiếm
            .Excel = MenuAllow.MenuID & ".xlsx" 'Tên file Excel nhập vào
            .FindLoad(MenuAllow.MenuID)    'Dữ liệu mẫu tìm kiếm
            .Find() 'Gọi form tìm kiếm nếu = True
        End With
        ' With rows found, the search panel auto-hides; with none, it stays open for another
        ' search.
        If (dgvList.RowCount > 0) Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide Else DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        'KHAI BÁO HIỂN THỊ - DATA BINDING
        'Mã-Tên-Diễn giải
        txtTruckID.DataBindings.Add(New Binding("Text", List.ListBind, "TruckID", True))
        ' Bindings are added once per load; a second DataBind would bind the same property twice,
        ' which WinForms rejects.
        txtTruckName1.DataBindings.Add(New Binding("Text", List.ListBind, "TruckName1", True))
        txtTruckName2.DataBindings.Add(New Binding("Text", List.ListBind, "TruckName2", True))
        txtDriver.DataBindings.Add(New Binding("Text", List.ListBind, "Driver", True))
        txtLicenseNo.DataBindings.Add(New Binding("Text", List.ListBind, "LicenseNo", True))
        txtRegisterNo.DataBindings.Add(New Binding("Text", List.ListBind, "RegisterNo", True))
        cmbObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        cmbShipperID.DataBindings.Add(New Binding("Text", List.ListBind, "ShipperID", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' Edits are pushed into the list and the current status handed over before the checks run.
        List.ListWrite()
        List.iSave = iStatus
        'Bắt chẩn lỗi nhập liệu
        If (JS_Funs.JS_ErrorValidate(txtTruckID) Or JS_Funs.JS_ErrorValidate(txtTruckName1)) Then Return False
        'Bắt chẩn thông tin
        If List.ListExists Then
            ' A duplicate ID is reported on the ID box and blocks the save.
            JS_ErrorPro.SetIconAlignment(txtTruckID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtTruckID, "Mã phương tiện bị trùng.")
            Return False
        End If
        Return True
    End Function
#Region "1) FORM HANDLE"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GridView() 'Hiển thị Grid
        LoadCombo()
        DataBind() 'Ta đã xây dựng xong và bắt đầu gắn dữ liệu
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Resources.Notes2)
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' An empty result sets iUnList; any rows set iList.
        iStatus = IIf(List.ListCount > 0, iList, iUnList)
    End Sub
    Private Sub dgvList_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' A double-click in modal mode returns the clicked truck: txtTruckID is bound to the
        ' current row, so it holds that row's ID.
        If (Modal AndAlso e.Clicks > 1) Then
            MenuAllow.EntryID = txtTruckID.Text
            DialogResult = DialogResult.OK
        End If
    End Sub
#Region "1.1 FORM FIND"
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                ' An Excel import replaces the list, so the grid and action bar are rebound as
                ' after a search.
                List.ListImp()
                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub
    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtTruckID.Text
        DialogResult = DialogResult.OK
    End Sub
#End Region
#Region "1.2 FORM ACTION"
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The grid filter is switched off first so the new blank row is not hidden by it.
        dgvList.ActiveFilterEnabled = False
        'Thêm 1 dòng vào Bind
        List.ListAdd()
        iStatus = iAdd
        'Cho focus vào mã
        txtTruckID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A row whose ID is "ZZZ" cannot be deleted.
        If txtTruckID.Text.Equals("ZZZ") Then Exit Sub
        If List.ListDel Then 'Xóa 1 hàng
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' Example: deleting row 4 of 5 leaves Count 4, so 4 < 4 fails and MoveLast selects row
            ' 3.
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, iList, iUnList)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = iEdit
        txtTruckName1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Return
        With List
            If .ListSave Then iStatus = iList
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case iAdd 'Trang thái Add
                'Hủy trên dòng trong bind
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If (List.ListCount() < 1) Then iStatus = iUnList Else iStatus = iList
            Case iEdit 'Trang thái Edit
                List.ListData.RejectChanges() 'Hủy thay đổi trên From
                iStatus = iList
        End Select
        ' Either way, the row selected before the action is restored.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose 'Hủy phần thao tác trên phần dgv
        ' The filter is active only while iStatus is at most iList, so this depends on how the
        ' status constants are ordered.
        dgvList.ActiveFilterEnabled = (iStatus <= iList) 'Hủy bộ lọc
        JS_FindBar1.Enabled = CanClose 'Hủy bộ tìm kiếm
        ' The ID cannot change during an edit.
        If iStatus = iEdit Then txtTruckID.Enabled = False
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            Case Keys.N : Copy()
        End Select
    End Sub
    'Process
    Private Sub Copy()
        ' The menu item and Ctrl+N both copy only when adding is allowed, and the copy starts in
        ' add status.
        If JS_ActionBar1.AddEnable = False Then Exit Sub
        iStatus = iAdd
        List.ListCopy()
        txtTruckID.Focus()
    End Sub
#End Region
#End Region
End Class
