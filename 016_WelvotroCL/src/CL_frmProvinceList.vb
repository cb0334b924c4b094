' Maintains a list of provinces. A list object loads rows into a shared binding source, and that
' source feeds the grid, the action bar and the edit controls together. iStatus drives the add,
' copy, edit, delete, undo and save actions; the inline comments name its values 0 none, 1 normal,
' 2 append and 3 edit. On load the grid layout and zone combo are set up before DataBind asks the
' find bar to search and attaches the control bindings. Picking a row returns its ID through
' MenuAllow with an OK result.
Option Compare Text

Imports Welvotro.Libs

Public Class CL_frmProvinceList

#Region " Khai bao bien "
    ''' <summary>
    ''' ListBind is shared by the grid, the action bar and the bound controls, so changing its
    ''' position moves all of them to the same row.
    ''' </summary>
    Private Property List As New CL_clsProvinceList
#End Region

#Region "Gọi dữ liệu"
    Private Sub GridView()
        With New Welvotro.Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub
    Private Sub LoadCombo()
        With New CL_cmbZoneList
            .Combo = cmbZoneID
            ' Only unlocked zones are offered.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        ' The grid and the action bar are both rebound after each reload, so they keep pointing at
        ' the same binding source.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub

    Private Sub DataBind()
        With JS_FindBar1
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        ' With rows found, the search panel auto-hides; with an empty result it stays open so the
        ' user can search again.
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If

        '
        'DANG KY VARIABLE --> CONTROL
        '
        txtProvinceID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "ProvinceID", True))
        txtProvinceName.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "ProvinceName", True))
        cmbZoneID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "ZoneID", True))
        chkIsLocked.DataBindings.Add(New System.Windows.Forms.Binding("Checked", List.ListBind, "IsLocked", True))

    End Sub
    ''' <summary>
    ''' Clears old error marks, then copies control values into the list with ListWrite and passes
    ''' it the current status. Only after that are the required fields and the duplicate ID checked.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        ' Or, unlike OrElse, evaluates every operand, so all three fields are validated even when
        ' the first one fails.
        If JS_Funs.JS_ErrorValidate(txtProvinceID, "") Or JS_Funs.JS_ErrorValidate(txtProvinceName, "") Or
            JS_Funs.JS_ErrorValidate(cmbZoneID, "") Then
            Return False
        End If

        ' A duplicate ID flags the ID box with an error and blocks the save.
        If List.ListExists() Then
            JS_Common.JS_ErrorPro.SetIconAlignment(txtProvinceID, ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(txtProvinceID, "Mã tỉnh/thành bị trùng.")
            Return False
        End If

        Return True
    End Function
#End Region

#Region "Khu vực sự kiện của Control"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load ' Xu ly khi load form
        GridView()
        LoadCombo()
        DataBind()

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

#Region "Khu vực sự kiện của Grid"
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Status becomes 1 when rows exist and 0 when the list is empty.
        iStatus = CByte(IIf(List.ListCount > 0, 1, 0))
    End Sub
#End Region

#Region "Khu vực sự kiện của Action Bar"
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd ' Thêm
        ' The grid filter is turned off while a row is being added. The StatusChanged handler
        ' turns it back on once iStatus drops to 1 or below.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2 'STATUS.APPEND
        txtProvinceID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel ' Xóa
        ' If ListDel reports failure, nothing else is changed.
        If List.ListDel() = False Then : Exit Sub : End If
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        ' AcceptChanges drops the removed row from the table's pending changes.
        List.ListData.AcceptChanges()
        iStatus = CByte(IIf(List.ListCount > 0, 1, 0))
        ' Keeps the cursor near the deleted row. For example, deleting position 4 of 5 rows leaves
        ' 4 rows; 4 >= 4, so the cursor moves to the last row, position 3.
        If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
            List.ListBind.MoveLast()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit ' Hiệu chỉnh
        iStatus = 3 'STATUS.EDIT
        txtProvinceName.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint ' In Báo cáo
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave ' Ghi
        If BefSave() = False Then : Exit Sub : End If
        With List
            If .ListSave = True Then
                iStatus = 1 'STATUS.NORMAL
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo ' Bỏ qua
        Select Case iStatus
            Case 2 ' STATUS.APPEND
                ' Append: the unsaved new row at the current position is removed. Edit: all
                ' pending changes in ListData are rolled back. Either way the cursor then returns
                ' to PositionOld.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount() < 1 Then
                    iStatus = 0 'STATUS.NONE

                Else
                    iStatus = 1 ' STATUS.NORMAL
                End If
            Case 3 ' STATUS.EDIT'
                List.ListData.RejectChanges()
                iStatus = 1 'STATUS.NORMAL

        End Select
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If


    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid and the find bar stay usable only while CanClose is true.
        dgcList.Enabled = CanClose
        dgvList.ActiveFilterEnabled = iStatus <= 1 'STATUS.NORMAL
        JS_FindBar1.Enabled = CanClose
        '
        'KIEM SOAT TUNG CONTROL
        '
        If iStatus = 3 Then 'STATUS.EDIT
            ' The ID box is locked while an existing row is edited, because the ID is the value
            ' ListExists checks for duplicates.
            txtProvinceID.Enabled = False
        End If
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            Case Keys.N : Copy()
        End Select
    End Sub

    Private Sub Copy()
        ' Copy, whether from the menu or Ctrl+N, does nothing when adding is not allowed.
        If JS_ActionBar1.AddEnable = False Then : Exit Sub : End If
        iStatus = 2 'STATUS.APPEND
        List.ListCopy()
        txtProvinceID.Focus()
    End Sub

#End Region

#Region "Khu vực COMBOBOX"
    Private Sub cmbZoneID_TextChanged(sender As Object, e As EventArgs) Handles cmbZoneID.TextChanged
        ' The zone name box follows whichever zone the combo shows.
        txtZoneName.Text = cmbZoneID.GetColumnValue("ZoneName1")
    End Sub
#End Region


#Region "Khu vực sự kiện của Find Bar"
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick ' Tìm kiếm
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel" ' Import Excel
                ' An Excel import replaces the list, so the grid and the action bar are rebound to
                ' it.
                List.ListImp() : dgcList.DataSource = List.ListBind : JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub
    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        ' Hands the current row's ID back to the caller.
        MenuAllow.EntryID = txtProvinceID.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region

#End Region
End Class
