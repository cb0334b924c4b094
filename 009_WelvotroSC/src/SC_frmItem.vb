' Looks up a document by the barcode typed in txtBarcode and shows its item and inspection rows in
' two grids, with the header fields bound to List.ListBind. On load the form sets List.IsOut from
' the menu ID, lays out both grids, fetches once and binds the header controls. Later lookups run
' when Enter or Tab is pressed in the barcode box. StatusShow reads the current row's iApp,
' iClosed and Inherited values to list messages and to enable either Ok or Cancel, each gated by a
' MenuAllow right. After a successful ListSet the form fetches again, so the grids, bindings and
' buttons show the saved state.
Option Compare Text

Public Class SC_frmItem
    ''' <summary>
    ''' This one SC_clsItem instance is shared by every method here. Barcode and IsOut must be set
    ''' before ListGet. Its ItemData, InspData, ListData, ListPosition and ListBind outputs feed the
    ''' grids, the status messages and the bindings.
    ''' </summary>
    Private Property List As New SC_clsItem

    ''' <summary>
    ''' Định dạng Grid
    ''' </summary>
    Private Sub GridItem()
        dgcItem.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout
            .GridID = "SCO"
            .GridView = dgvItem
            .GridLayout()
        End With
        ' These options are set after GridLayout runs, so they override any selection settings the
        ' layout may apply.
        dgvItem.OptionsSelection.MultiSelect = True
        dgvItem.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
        dgvItem.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

    End Sub

    ''' <summary>
    ''' Định dạng lưới kiểm
    ''' </summary>
    Private Sub GridInspect()
        dgcInspect.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout
            .GridID = "SCH"
            .GridView = dgvInspect
            .GridLayout()
        End With
        dgvInspect.OptionsSelection.MultiSelect = True
        dgvInspect.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
        dgvInspect.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

    End Sub

    ''' <summary>
    ''' Get dữ liệu
    ''' </summary>
    Private Sub ListGet()
        With List
            .Barcode = txtBarcode.Text
            .ListGet()
        End With

        ' On each lookup, both grids are re-pointed to the freshly fetched tables.
        dgcItem.DataSource = List.ItemData
        dgcInspect.DataSource = List.InspData

        ' StatusShow must follow ListGet so that it reads the new current row.
        StatusShow()
        txtBarcode.Focus()
    End Sub

    ''' <summary>
    ''' Trạng thái hiển thị trong quá trình
    ''' </summary>
    Private Sub StatusShow()
        lbcMsg.Items.Clear()
        ' Both buttons start disabled, so when no row is found neither can be clicked. At most one
        ' is re-enabled below.
        btnOk.Enabled = False
        btnCancel.Enabled = False

        Dim r As DataRow
        r = List.ListPosition
        If r Is Nothing OrElse List.ListData.Rows.Count <= 0 Then
            ' An empty barcode, as on first load, leaves the message list blank instead of
            ' reporting that nothing was found.
            If txtBarcode.Text.Equals("") Then Exit Sub
            lbcMsg.Items.Add("Không tìm thấy dữ liệu.")
        Else
            ' An iApp value below 3 shows "not approved" and 3 or more shows "approved"; for
            ' example, iApp = 2 gives "not approved".
            If r("iApp") < 3 Then
                lbcMsg.Items.Add("Tình trạng xét duyệt: Chưa duyệt.")
            Else
                lbcMsg.Items.Add("Tình trạng xét duyệt: Đã duyệt.")
            End If

            If r("iClosed") > 0 Then
                lbcMsg.Items.Add("Tình trạng chứng từ: Đã đóng/Khóa.")
            End If

            ' An Inherited value above 0 means the in/out confirmation exists, so only Cancel can
            ' be enabled, given the edit right. Otherwise only Ok can be enabled, given the add
            ' right.
            If r("Inherited") > 0 Then
                lbcMsg.Items.Add("Xác nhận ra/vào: Đã xác nhận.")
                btnCancel.Enabled = MenuAllow.IsEdit
            Else
                lbcMsg.Items.Add("Xác nhận ra/vào: Chưa xác nhận.")
                btnOk.Enabled = MenuAllow.IsAdd
            End If
        End If

    End Sub

    ''' <summary>
    ''' Binding dữ liệu
    ''' </summary>
    Private Sub ListBind()
        ' These bindings are added once, on load. Binding the same property a second time would
        ' throw.
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        txtBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        txtObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        txtObjectName.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectName1", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        flpTool.ShowPopup()

        ' IsOut is 1 only when the menu ID is "SCO", and 0 otherwise. It is set before the first
        ' ListGet so that the fetch uses it.
        List.IsOut = IIf(MenuAllow.MenuID.Equals("SCO"), 1, 0)
        GridInspect()
        GridItem()
        ListGet()
        ListBind()

        ' A zero width hides the bound row ID box while keeping its binding.
        txtMRowID.Width = 0

        flpTool.HidePopup()
    End Sub

    Private Sub txtBarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBarcode.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Tab
                ListGet()
        End Select
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' True confirms and False cancels the confirmation. The form refetches only when ListSet
        ' returns True.
        If List.ListSet(True) Then ListGet()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        If List.ListSet(False) Then ListGet()
    End Sub

    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles JS_GroupControl1.CustomButtonClick
        ' These options are set before the toggle, so an outer click closes the popup but hiding
        ' the owner does not.
        flpTool.Options.CloseOnHidingOwner = False
        flpTool.Options.CloseOnOuterClick = True
        If flpTool.IsPopupOpen Then
            flpTool.HidePopup()
        Else
            flpTool.ShowPopup()
        End If
    End Sub


End Class
