' Maintains price matrix records, with a searchable list of headers, header fields for the current
' one, and two detail grids: items with a selling price, and customer objects. List holds all the
' data: the find bar's WHERE text goes to DataFind and ListLoad, and moving the header position
' changes txtMRowID, which reloads the details through DetailLoad. iStatus drives every handler:
' it is set to 0 (no rows) or 1 from the list count, to 2 by Add and Copy, and to 3 by Edit, and
' rows can be edited only above 1. Saving validates through BefSave(0), then writes items, objects
' and the header, in that order. Option Compare Text makes string comparisons such as Tag = "Task"
' ignore case.
Option Compare Text

Imports Welvotro.Libs
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraTab
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraBars.Docking
Imports Welvotro.CL
Imports DevExpress.XtraEditors
Imports Welvotro.AP
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Controls


Public Class SM_frmPriceMatrix
    Inherits Libs.JS_Form
    ''' <summary>
    ''' Fills the lookup of dgvObj's ObjectID column with only the JS_dtObject rows whose IsCustomer
    ''' is true. Before the form is shown it also subscribes itself to the editor's AftRefresh, so a
    ''' later refresh reruns the same filter. By then IsShowed is true, so the rerun returns before
    ''' AddHandler and the handler is not stacked again on each refresh.
    ''' </summary>
    Private Sub Object_DataLoad()
        ' Khai báo và Thiết lập đối tượng
        Dim List As New CL_slkObjectList
        Dim SearchX As JS_SearchX = TryCast(Me.dgvObj.Columns("ObjectID").ColumnEdit, JS_SearchX)

        List.SearchX = SearchX
        List.DataSet(JS_Linq2Table(JS_dtObject.AsEnumerable.Where(Function(row) row.Field(Of Boolean)("IsCustomer")).Select(Function(row) row), JS_dtObject))
        List = Nothing

        If Me.IsShowed Then Exit Sub
        AddHandler SearchX.AftRefresh, AddressOf Object_DataLoad
    End Sub
    ''' <summary>
    ''' Same load-then-subscribe-once pattern for the item lookup, but it passes a copy of JS_dtItem
    ''' rather than the table itself.
    ''' </summary>
    Private Sub Item_DataLoad()
        Dim SearchX As JS_SearchX = TryCast(Me.dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
        Dim List As New CL_slkItemList

        List.SearchX = SearchX
        List.DataSet(JS_dtItem.Copy)
        List = Nothing

        If Me.IsShowed Then Exit Sub
        AddHandler SearchX.AftRefresh, AddressOf Item_DataLoad
    End Sub
    ''' <summary>
    ''' Colour and size lookups of dgvItem follow the same pattern, each fed a copy of its own
    ''' shared table.
    ''' </summary>
    Private Sub Color_DataLoad()
        Dim SearchX As JS_SearchX = TryCast(Me.dgvItem.Columns("ColorID").ColumnEdit, JS_SearchX)
        Dim List As New CL_slkItemColor

        List.SearchX = SearchX
        List.DataSet(JS_dtColor.Copy)
        List = Nothing

        If Me.IsShowed Then Exit Sub
        AddHandler SearchX.AftRefresh, AddressOf Color_DataLoad
    End Sub
    Private Sub Size_DataLoad()
        Dim SearchX As JS_SearchX = TryCast(Me.dgvItem.Columns("SizeID").ColumnEdit, JS_SearchX)
        Dim List As New CL_slkItemSize

        List.SearchX = SearchX
        List.DataSet(JS_dtSize.Copy)
        List = Nothing

        If Me.IsShowed Then Exit Sub
        AddHandler SearchX.AftRefresh, AddressOf Size_DataLoad
    End Sub
    ''' <summary>
    ''' This one instance holds the header table, its binding source and both detail tables for the
    ''' whole form. Every binding, grid and save step goes through it, and _List in DataBind is this
    ''' property's backing field, the same object.
    ''' </summary>
    Private Property List As New SM_clsPriceMatrix
    ''' <summary>
    ''' Lays out the header list grid under the menu's own grid id and turns on check-box row
    ''' selection, which ClickPrint reads through GetSelectedRows. The search panel starts
    ''' auto-hidden.
    ''' </summary>
    Private Sub GridList()
        Me.dgcList.Dock = DockStyle.Fill
        ' Hiển thị dữ liệu nguồn
        Dim Layout As New JS_GridLayout
        With Layout
            .GridID = Me.MenuAllow.MenuID
            .GridView = Me.dgvList
            .Layout()
        End With
        Layout = Nothing

        Me.dgvList.OptionsSelection.MultiSelect = True
        Me.dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
        Me.dgvList.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect

        Me.DockPanel1.Visibility = DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' The default search is Date2 on or after today and iClosed equal to 0. After that it loads
    ''' this menu's saved find settings and runs the search at once.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim Day1 As New JS_Find
        Dim Day2 As New JS_Find

        With Day1
            .DataField = "Date2"
            .DataFunc = ">="
            .DataValue = Today
        End With

        With Day2
            .DataField = "iClosed"
            .DataFunc = "="
            .DataValue = 0
        End With

        With JS_FindBar1
            .FindDefaultAdd(Day1)
            .FindDefaultAdd(Day2)
            .FindLoad(Me.MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' Fills the branch combo with the unlocked branches this menu allows, four system-code combos
    ''' by filter id, and cmbOrglID from a copy of JS_dtOrgl. The TextChanged handlers further down
    ''' read CodeName from these lists.
    ''' </summary>
    Private Sub ComboLoad()
        Dim List As New AD_cmbBranchList
        With List
            .MenuID = Me.MenuAllow.MenuID
            .Combo = Me.cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        List = Nothing

        Dim List1 As New AP_cmbSystemList
        With List1
            .Combo = Me.cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        List1 = Nothing

        Dim List2 As New AP_cmbSystemList
        With List2
            .Combo = Me.cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
        List2 = Nothing

        Dim List3 As New AP_cmbSystemList
        With List3
            .Combo = Me.cmbApplyID
            .FilterID = "ApplyID"
            .DataLoad()
        End With
        List3 = Nothing

        Dim List4 As New AP_cmbSystemList
        With List4
            .Combo = Me.cmbCalcID
            .FilterID = "CalcIDP"
            .DataLoad()
        End With
        List4 = Nothing

        Dim List5 As New CL_cmbForgList
        With List5
            .Combo = Me.cmbOrglID
            .DataSet(JS_dtOrgl.Copy)
        End With
        List5 = Nothing
    End Sub
    ''' <summary>
    ''' Binds each header control to the current row of List.ListBind, with formatting on. When the
    ''' binding position moves, whether from the list grid, the action bar or delete repositioning,
    ''' every field follows, and txtMRowID's change then reloads the details. Me_Load calls this
    ''' after ComboLoad has filled the combos.
    ''' </summary>
    Private Sub DataBind()
        Me.txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        Me.txtMatrixID.DataBindings.Add(New Binding("Text", List.ListBind, "MatrixID", True))
        Me.cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        Me.cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))
        Me.cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        Me.cmbApplyID.DataBindings.Add(New Binding("Text", List.ListBind, "ApplyID", True))
        Me.cmbCalcID.DataBindings.Add(New Binding("Text", List.ListBind, "CalcID", True))
        Me.cmbOrglID.DataBindings.Add(New Binding("Text", List.ListBind, "OrglID", True))
        Me.txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        Me.txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))

        Me.chkIsBranch.DataBindings.Add(New Binding("Checked", List.ListBind, "IsBranch", True))
        Me.cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        Me.cmbiClosed.DataBindings.Add(New Binding("Text", _List.ListBind, "iClosed", True))
    End Sub
    ''' <summary>
    ''' Reloads the header list for the given WHERE text and points both the list grid and the
    ''' action bar at the same binding source. The grid's DataSourceChanged handler then sets
    ''' iStatus from the row count.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        Me.dgcList.DataSource = List.ListBind
        Me.JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Called by the DelBef, EditBef and SaveBef handlers. It shows the document page and gives the
    ''' action bar the current status, transaction, record id, branch and document date before
    ''' ActionBarGet runs.
    ''' </summary>
    Private Sub SetActionBar()
        ' Thiết lập tình trạng của "Nhóm chức năng"
        Me.tabList.SelectedTabPage = Me.pageDoc
        ' Thiết lập tình trạng của "ActionBar"
        With Me.JS_ActionBar1
            .iRange = 3
            .IsAllow = True
            .Info.iSave = Me.iStatus
            .Info.Trans.TransID = Me.MenuAllow.MenuID
            .Info.MRowID = Me.txtMRowID.Text
            .Info.BranchID = Me.cmbBranchID.Text
            .Info.DocumentDate = Me.cldDate1.DateTime
            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' Step 1 checks only the header and is used before any detail entry: the first grid click,
    ''' Excel import and barcode. Any other step also commits pending edits and checks the detail
    ''' rows. ListWrite and iSave are set first on every call, even when validation then fails.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = Me.iStatus

        ' Or, unlike OrElse, evaluates every JS_ErrorValidate call, so all the invalid fields get
        ' their error marker at once rather than only the first one.
        If JS_ErrorValidate(Me.cmbBranchID) Or _
           JS_ErrorValidate(Me.cmbApplyID) Or _
           JS_ErrorValidate(Me.cmbCalcID) Or _
           JS_ErrorValidate(Me.cmbOrglID) Or _
           JS_ErrorValidate(Me.txtMatrixID) Or _
           JS_ErrorValidate(Me.txtMemo1) Then
            BefSave = False : Exit Function
        End If

        ' From the 10th to the 9th gives a DateDiff of -1, which is rejected; equal dates give 0
        ' and pass.
        If DateDiff(DateInterval.Day, Me.cldDate1.DateTime, Me.cldDate2.DateTime) < 0 Then
            JS_ErrorPro.SetError(Me.cldDate1, "Từ ngày <= Đến ngày.")
            BefSave = False : Exit Function
        End If

        If _Step = 1 Then
            BefSave = True : Exit Function
        End If

        ' Focus moves to a header text box so a control still being edited loses focus first.
        ' Pending edits of the header and of both detail tables are then committed before
        ' IsCheckDetail reads the rows.
        Me.txtMemo2.Focus()
        ' Khi lưu => Kết thúc quá trình cập nhật
        Me.BindingContext(Me.List.ListData).EndCurrentEdit()
        Me.BindingContext(Me.List.ItemData).EndCurrentEdit()
        Me.BindingContext(Me.List.ObjData).EndCurrentEdit()

        BefSave = IsCheckDetail()
    End Function
    ''' <summary>
    ''' The layout is stored under the menu id plus "I". Rows are edited in place and can be added
    ''' and deleted, with cell selection and no sorting. ItemAddRow and the multi-pick and barcode
    ''' code work by the last row's position. The unit combo is filled from a copy of JS_dtUnit.
    ''' </summary>
    Private Sub GridItem()
        Me.dgcItem.Dock = DockStyle.Fill

        ' Khai báo thuộc tinh đầu cột và khung giao diện (Layout)
        Dim Layout As New JS_GridLayout
        With Layout
            .GridID = Me.MenuAllow.MenuID & "I"
            .GridView = Me.dgvItem
            .Layout()
        End With
        Layout = Nothing

        ' Thiết lập thuộc tính của Detail
        With Me.dgvItem
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect

            .OptionsCustomization.AllowSort = False
            .Columns("ItemID").MinWidth = 150
        End With

        ' Đơn vị tính
        Dim cmbUM As JS_ComboX = TryCast(Me.dgvItem.Columns("UMID").ColumnEdit, JS_ComboX)
        Dim UM As New CL_cmbItemUM
        With UM
            .ComboX = cmbUM
            .DataSet(JS_dtUnit.Copy)
        End With
    End Sub
    ''' <summary>
    ''' Reloads both detail tables for the current header and rebinds the two grids. Before the form
    ''' is shown it does nothing, so the tab and MRowID changes raised during Me_Load and binding
    ''' don't load details early.
    ''' </summary>
    Private Sub DetailLoad()
        If Not Me.IsShowed Then Exit Sub

        ' Tab Item
        List.DetailLoad()

        Me.dgcItem.DataSource = List.ItemData

        ' Tab Obj
        Me.dgcObj.DataSource = List.ObjData
    End Sub
    ''' <summary>
    ''' Appends a blank item row, but never outside add or edit mode, while a grid filter is active,
    ''' or without a detail table. _Step 1 always appends, as btnMulti1 needs one new row per picked
    ''' item. Otherwise a row is added only when the grid is empty, or when the focused row is the
    ''' last one and has an ItemID. Example: with 3 rows and focus on handle 2 holding an item, a
    ''' fourth row is added; focus on handle 1 adds nothing.
    ''' </summary>
    Private Sub ItemAddRow(Optional ByVal _Step As Byte = 0)
        If Me.iStatus <= 1 Then Exit Sub
        If Me.dgvItem.ActiveFilter.Count > 0 Then Exit Sub
        If Me.List.ItemData Is Nothing Then Exit Sub

        Me.List.ItemData.AcceptChanges()
        If _Step = 1 Then
            ' Căp nhật dòng mới
        Else
            ' Thêm dòng mới khi focus dòng cuối và mặt hàng khác rỗng
            If dgvItem.RowCount > 0 Then
                If dgvItem.FocusedRowHandle < dgvItem.RowCount - 1 Then Exit Sub
                If dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "ItemID").Equals("") Then Exit Sub
            End If
        End If

        List.ItemNew()
    End Sub
    ''' <summary>
    ''' An empty grid is reported through the action bar message. Otherwise each row's errors are
    ''' cleared and rebuilt: a missing ItemID or UMID and a zero UnitUM are flagged, and the column
    ''' is made visible in case the layout hid it. The last row is skipped when its ItemID is empty,
    ''' since it is the trailing blank row. Example: rows A (UnitUM 0), B (complete) and a blank row
    ''' give one flag on A and a result of False.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True

        dgvItem.ErrorReset()
        dgvObj.ErrorReset()

        If dgvItem.RowCount <= 0 Then
            JS_Msg.Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ." : JS_Msg.Msg2 = "Please input detail"
            JS_ActionBar1.Msg = JS_Msg
            IsCheckDetail = False : Exit Function
        End If

        List.ItemData.AcceptChanges()
        With List.ItemData
            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()
                If .Rows(i).Item("ItemID").Equals("") AndAlso i = .Rows.Count - 1 Then Continue For

                If .Rows(i).Item("ItemID").Equals("") Then
                    .Rows(i).SetColumnError("ItemID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("ItemID").Visible = True
                End If

                If .Rows(i).Item("UMID").Equals("") Then
                    .Rows(i).SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("UMID").Visible = True
                End If

                If .Rows(i).Item("UnitUM") = 0 Then
                    .Rows(i).SetColumnError("UnitUM", "Anh/Chị phải nhập Giá bán")
                    dgvItem.Columns("UnitUM").Visible = True
                End If

                ' A row-level message is added, so the grid marks the row as well as the cell.
                If .Rows(i).HasErrors Then
                    .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next

            ' The table reports errors if any single row has one, so one bad row fails the whole
            ' check.
            If .HasErrors Then
                IsCheckDetail = False
            End If
        End With

        Return IsCheckDetail
    End Function
    ''' <summary>
    ''' Same setup as the item grid, with the layout stored under the menu id plus "O"; the ObjectID
    ''' lookup is filled by Object_DataLoad.
    ''' </summary>
    Private Sub GridObj()
        Me.dgcObj.Dock = DockStyle.Fill

        ' Khai báo thuộc tinh đầu cột và khung giao diện (Layout)
        Dim Layout As New JS_GridLayout
        With Layout
            .GridID = Me.MenuAllow.MenuID & "O"
            .GridView = Me.dgvObj
            .Layout()
        End With
        Layout = Nothing

        ' Thiết lập thuộc tính của Detail
        With Me.dgvObj
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect

            .OptionsCustomization.AllowSort = False
        End With
    End Sub
    ''' <summary>
    ''' Counterpart of ItemAddRow for customer objects, with no forced mode and the same guards on
    ''' status, filter and a missing table. A blank row is added when the grid is empty, where the
    ''' GoTo skips the last-row checks, or when the focused last row already has an ObjectID.
    ''' </summary>
    Private Sub ObjAddRow()
        If Me.iStatus <= 1 Then Exit Sub
        If Me.dgvObj.ActiveFilter.Count > 0 Then Exit Sub

        If Me.List.ObjData Is Nothing Then Exit Sub

        Me.List.ObjData.AcceptChanges()
        ' Có dòng lỗi khi sử dụng hàm GetColumnValue
        ' Giải quyết: thêm hàm Update sau AcceptChanges
        Me.dgvObj.UpdateTotalSummary()

        If dgvObj.RowCount <= 0 Then GoTo jp_AddRow

        If dgvObj.FocusedRowHandle < dgvObj.RowCount - 1 Then Exit Sub
        If dgvObj.GetRowCellValue(dgvObj.FocusedRowHandle, "ObjectID").Equals("") Then Exit Sub

jp_AddRow:
        ' Thêm dòng mới
        List.ObjNew()
    End Sub
    ''' <summary>
    ''' In add or edit mode, a newly entered ItemID is looked up in the column's search editor, and
    ''' ItemName1 and the units are copied into the row, with UMID starting as UMID1. An unknown key
    ''' leaves the row unchanged. ItemAddRow may then append the next blank row, so a trailing empty
    ''' row stays available while items are typed.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If Me.iStatus <= 1 Then Exit Sub

        Dim row As DataRow = Me.dgvItem.GetDataRow(e.RowHandle)
        If row Is Nothing Then Exit Sub

        Select Case e.Column.Name
            Case "ItemID"
                Dim mItemID As JS_SearchX = TryCast(Me.dgvItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If mItemID Is Nothing Then Exit Sub

                Dim DataField As String = Me.dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim DataSource As Object = mItemID.GetRowByKeyValue(DataField)
                If DataSource Is Nothing Then Exit Sub

                With row
                    .Item("ItemName1") = DataSource.Item("ItemName1")
                    .Item("UMID") = DataSource.Item("UMID1")
                    .Item("UMID1") = DataSource.Item("UMID1")
                    .Item("UMID2") = DataSource.Item("UMID2")
                End With
                ItemAddRow()
        End Select
    End Sub
    ''' <summary>
    ''' Moving focus onto the last filled row adds a blank row after it; focus changes while the
    ''' mouse is moving are ignored.
    ''' </summary>
    Private Sub dgvItem_FocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs) Handles dgvItem.FocusedRowChanged
        If dgvItem.MouseMoving Then Exit Sub
        ItemAddRow()
    End Sub
    ''' <summary>
    ''' The first click on an empty item grid validates the header first. An invalid header leaves
    ''' the grid empty with the error markers shown.
    ''' </summary>
    Private Sub dgvItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvItem.Click
        If Me.iStatus <= 1 Then Exit Sub
        If dgvItem.RowCount <= 0 Then
            If Not BefSave(1) Then Exit Sub
        End If
        ItemAddRow()
    End Sub
    Private Sub dgcItem_SetAddRow() Handles dgcItem.SetAddRow
        ItemAddRow()
    End Sub
    ''' <summary>
    ''' Tab or Enter in the last header field carries keyboard entry on into the item grid.
    ''' </summary>
    Private Sub txtMemo2_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Tab, Windows.Forms.Keys.Enter
                Me.dgvItem.IsEnterFocus = True
                Me.dgcItem.SetFocus()
        End Select
    End Sub
    ''' <summary>
    ''' The ObjectID lookup copies only ObjectName1, then ObjAddRow may append the next blank row.
    ''' </summary>
    Private Sub dgvObj_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles dgvObj.CellValueChanged
        If Me.iStatus <= 1 Then Exit Sub

        Dim row As DataRow = Me.dgvObj.GetDataRow(e.RowHandle)
        If row Is Nothing Then Exit Sub

        Select Case e.Column.Name
            Case "ObjectID"
                Dim mObjectID As JS_SearchX = TryCast(Me.dgvObj.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If mObjectID Is Nothing Then Exit Sub

                Dim DataField As String = Me.dgvObj.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim DataSource As Object = mObjectID.GetRowByKeyValue(DataField)
                If DataSource Is Nothing Then Exit Sub

                row.Item("ObjectName1") = DataSource.Item("ObjectName1")
                ObjAddRow()
        End Select
    End Sub
    Private Sub dgvObj_FocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs) Handles dgvObj.FocusedRowChanged
        If dgvObj.MouseMoving Then Exit Sub
        ObjAddRow()
    End Sub
    ''' <summary>
    ''' Unlike the item grid, a click here acts only on an empty grid: it validates the header and
    ''' adds the first row. Later rows come from cell and focus changes.
    ''' </summary>
    Private Sub dgvObj_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvObj.Click
        If Me.iStatus <= 1 Then Exit Sub
        If dgvObj.RowCount > 0 Then Exit Sub
        If Not BefSave(1) Then Exit Sub
        ObjAddRow()
    End Sub
    ''' <summary>
    ''' Selects every page of tabList, and for each one every page of tabCommon and tabDetail, from
    ''' last to first, so each control ends on its first page. Each page change of tabList raises
    ''' tabList_SelectedPageChanged.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Dim iTabList As Integer
        For iTabList = (Me.tabList.TabPages.Count - 1) To 0 Step -1
            Me.tabList.SelectedTabPageIndex = iTabList

            Dim iTabCommon As Integer
            For iTabCommon = (Me.tabCommon.TabPages.Count - 1) To 0 Step -1
                Me.tabCommon.SelectedTabPageIndex = iTabCommon
            Next
            Dim iTabDetail As Integer
            For iTabDetail = (Me.tabDetail.TabPages.Count - 1) To 0 Step -1
                Me.tabDetail.SelectedTabPageIndex = iTabDetail
            Next
        Next

        Me.flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' F8 on the form jumps to the item grid.
    ''' </summary>
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F8 Then
            Me.dgcItem.SetFocus()
        End If
    End Sub
    ''' <summary>
    ''' Transaction info is fetched first and shared with List, whose Trans.TransID the barcode
    ''' popup reads. Grids are laid out before the lookup editors are taken from their columns,
    ''' combos are filled before DataBind binds them, and the find bar then runs its default search.
    ''' txtMRowID stays bound but is given zero width, and a Copy item is added under the Add
    ''' button.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        JS_ActionBar1.Info.Trans.DataGet(Me.MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans

        GridList()
        GridItem()
        GridObj()

        Object_DataLoad()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()

        ComboLoad()
        FindBarLoad()

        DataBind()
        Me.txtMRowID.Width = 0

        Me.JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    ''' <summary>
    ''' MRowID changes whenever the binding moves to another header. In view mode on the document
    ''' page that reloads the details, while in add or edit mode details being entered are left
    ''' alone.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtMRowID.TextChanged
        If Me.iStatus > 1 Then Exit Sub
        If Me.tabList.SelectedTabPage IsNot Me.pageDoc Then Exit Sub

        DetailLoad()
    End Sub
    ''' <summary>
    ''' On the list page the list filter works only in view mode. Opening the document page turns
    ''' the filter off and reloads the details unless a record is being added or edited; this
    ''' catches up details skipped while the list page was showing.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case Me.tabList.SelectedTabPage.Name
            Case Me.pageList.Name
                Me.dgvList.ActiveFilterEnabled = Me.iStatus <= 1
            Case Me.pageDoc.Name
                Me.dgvList.ActiveFilterEnabled = False
                If Me.iStatus > 1 Then Exit Sub

                DetailLoad()
        End Select
    End Sub
    ''' <summary>
    ''' 0 for an empty list, 1 otherwise. 0 is what Copy refuses.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DataSourceChanged
        Me.iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    ''' <summary>
    ''' Switching pages here raises tabList_SelectedPageChanged, which loads the details.
    ''' </summary>
    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DoubleClick
        Me.tabList.SelectedTabPage = Me.pageDoc
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(Me.JS_FindBar1.Where)
    End Sub
    ''' <summary>
    ''' Each of these four handlers shows the CodeName of the selected code next to its combo,
    ''' including when the bound text changes during navigation.
    ''' </summary>
    Private Sub cmbiApp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = Me.cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = Me.cmbiClosed.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbApplyID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbApplyID.TextChanged
        txtApplyName.Text = Me.cmbApplyID.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbCalcID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCalcID.TextChanged
        txtCalcName.Text = Me.cmbCalcID.GetColumnValue("CodeName")
    End Sub
    ''' <summary>
    ''' Works only when iStatus is 1. The "Task" tag opens the task panel for this record; any other
    ''' tag opens the entry panel with the branch and record id.
    ''' </summary>
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As BaseButtonEventArgs) Handles grbList.CustomButtonClick
        If Me.iStatus <> 1 Then Exit Sub
        Dim Tag As Object = e.Button.Properties.Tag

        If Tag = "Task" Then
            Dim sFunc As New AP_clsTasks
            With sFunc
                .MenuID = Me.MenuAllow.MenuID
                .MRowID = Me.txtMRowID.Text
                .EntryID = Me.txtMatrixID.Text
            End With

            Call Func.AP_ShowTaskPanel(sFunc)
            sFunc = Nothing
        Else
            Dim Temp As New Libs.JS_ParaFR
            With Temp
                .MenuID = Me.MenuAllow.MenuID
                .OptionText = Me.Text
                .BranchID = Me.cmbBranchID.Text
                .MRowID = Me.txtMRowID.Text
                .SessionID = ""
            End With

            Call Func.AP_ShowEntryPanel(Temp, Me.tabList)
            Temp = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The list filter is turned off first so the new header row is not hidden. Then the status
    ''' becomes 2, a header row is added, its details are loaded and MatrixID gets focus.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickAdd
        Me.dgvList.ActiveFilterEnabled = False
        Me.iStatus = 2
        List.ListAdd()
        DetailLoad()
        txtMatrixID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' A "Deny" tag on the sender means the action bar refused the delete. On success the row is
    ''' removed and accepted so it is not left pending, and the position is kept where possible.
    ''' Example: with 5 records, deleting index 2 leaves 4, and 2 &lt; 4 so index 2 now shows the
    ''' former index 3. Deleting index 4 fails 4 &lt; 4, and MoveLast goes to index 3. Details
    ''' reload here only when nothing is left.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub

        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            Me.iStatus = IIf(List.ListCount() > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            If Me.iStatus = 0 Then DetailLoad()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' The status is set to 3 before ListEdit, so the handlers already treat the form as editing
    ''' when details reload.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub

        Me.iStatus = 3
        List.ListEdit()
        DetailLoad()
        txtMatrixID.Focus()
    End Sub
    ''' <summary>
    ''' Prints the current record when at most one list row is checked or the document page is open.
    ''' Otherwise the filter is empty and Func.ListPrt gets dgvList with "MRowID" as the key. The
    ''' returned session id is stored on List before ListPrint.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim sFilter As String = ""
        If Me.dgvList.GetSelectedRows.Count <= 1 OrElse Me.tabList.SelectedTabPage.Name.Equals(Me.pageDoc.Name) Then sFilter = txtMRowID.Text

        List.SessionID = Func.ListPrt(Me.MenuAllow.MenuID, dgvList, sFilter, "MRowID")
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' Any failing step returns with iStatus unchanged, so the user stays in add or edit mode. Only
    ''' after the header saves does the form go back to view mode and reload the details.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub
        With List
            .SessionID = JS_NewID()
            If Not .ItemSave() Then Exit Sub
            If Not .ObjSave() Then Exit Sub
            If .ListSave() Then
                Me.iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Undo of an add removes the new header row and accepts the removal, and the status then
    ''' follows the remaining count. Undo of an edit rejects the header changes, calls ListEdit
    ''' again and returns to view mode. In both cases the details are reloaded in place of those
    ''' being entered.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case Me.iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                Me.iStatus = IIf(List.ListCount() < 1, 0, 1)
            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                Me.iStatus = 1
        End Select
        DetailLoad()
    End Sub
    ''' <summary>
    ''' While CanClose is false the list grid and find bar are disabled, and detail grids are
    ''' editable only above status 1. Detail filters and sorting are cleared, because ItemAddRow and
    ''' ObjAddRow stop while a filter is active. In add or edit mode the document page is shown with
    ''' focus on MatrixID.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Thiết lập trạng thái
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        Me.dgcList.Enabled = Me.CanClose
        Me.JS_FindBar1.Enabled = Me.CanClose
        With Me.dgvItem
            .OptionsBehavior.ReadOnly = IIf(Me.iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = Me.CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        With Me.dgvObj
            .OptionsBehavior.ReadOnly = IIf(Me.iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = Me.CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case Me.iStatus
            Case 2, 3
                Me.tabList.SelectedTabPage = Me.pageDoc
                txtMatrixID.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' The menu's "Copy" tag and the N control shortcut both lead to Copy.
    ''' </summary>
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    ''' <summary>
    ''' Copy needs the Add action to be enabled and a current record (iStatus above 0). It switches
    ''' to the document page in add mode, then ListCopy runs.
    ''' </summary>
    Private Sub Copy()
        If Not Me.JS_ActionBar1.AddEnable Then Exit Sub
        If Me.iStatus <= 0 Then Exit Sub

        Me.tabList.SelectedTabPage = Me.pageDoc
        Me.iStatus = 2

        List.ListCopy()
    End Sub
    ''' <summary>
    ''' Toggles the tools popup; its import and multi-pick buttons are enabled only in add or edit
    ''' mode.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.Options.CloseOnOuterClick = True
        If Me.flpTools.IsPopupOpen Then
            Me.flpTools.HidePopup()
        Else
            Me.flpTools.ShowPopup()

            btnExcel1.Enabled = iStatus > 1
            btnExcel2.Enabled = iStatus > 1
            btnMulti1.Enabled = iStatus > 1
            btnMulti2.Enabled = iStatus > 1
        End If
    End Sub
    ''' <summary>
    ''' The header must be valid before importing, and the popup stays open while the dialog is
    ''' shown. The file is the menu id plus "I.xlsx". With On Error GoTo, an error in the wait form,
    ''' ItemExcel or rebinding jumps to jp, where the wait form is closed and Err.Description is
    ''' shown; on success the same lines run with Err.Number 0.
    ''' </summary>
    Private Sub btnExcel1_Click(sender As Object, e As EventArgs) Handles btnExcel1.Click
        If Not BefSave(1) Then Exit Sub
        Me.tabDetail.SelectedTabPage = Me.pageItem

        Me.flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP_ImportExcel
        frm.Excel = Me.MenuAllow.MenuID & "I.xlsx"
        If frm.ShowDialog() = DialogResult.OK Then
            On Error GoTo jp
            ' Thong bao wait
            JS_WaitFormShow()

            List.ItemExcel()
            Me.dgcItem.DataSource = List.ItemData

            Me.flpTools.HidePopup()
jp:
            JS_WaitFormClose()
            If Err.Number <> 0 Then MessageBox.Show(Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        Me.flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Same flow for object details, using the menu id plus "O.xlsx" and ObjExcel.
    ''' </summary>
    Private Sub btnExcel2_Click(sender As Object, e As EventArgs) Handles btnExcel2.Click
        If Not BefSave(1) Then Exit Sub
        Me.tabDetail.SelectedTabPage = Me.pageObj

        Me.flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP_ImportExcel
        frm.Excel = Me.MenuAllow.MenuID & "O.xlsx"
        If frm.ShowDialog() = DialogResult.OK Then
            On Error GoTo jp
            ' Thong bao wait
            JS_WaitFormShow()

            List.ObjExcel()
            Me.dgcObj.DataSource = List.ObjData

            Me.flpTools.HidePopup()
jp:
            JS_WaitFormClose()
            If Err.Number <> 0 Then MessageBox.Show(Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        Me.flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Adds one item row per picked id. ItemAddRow(1) forces a new row, and the id is written
    ''' through the view at handle Rows.Count - 1, taken as the new row's handle. That raises
    ''' dgvItem_CellValueChanged, which fills the names and units. Rows left with an empty ItemID,
    ''' such as the trailing blank one, are then removed.
    ''' </summary>
    Private Sub btnMulti1_Click(sender As Object, e As EventArgs) Handles btnMulti1.Click
        Me.tabDetail.SelectedTabPage = Me.pageItem

        Me.flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP_frmItemMulti
        With frm
            .List.ListID = "CLI"
            .List.FilterID = "CLI"
            .List.MenuID = "CLI"
            .List.Except = "(IsLocked=0) AND (iItem NOT IN (3,4,5))"

            If .ShowDialog() = DialogResult.OK Then
                Dim Item As List(Of String) = .SelectedList
                ' Dong 1
                ' A filter typed in the filter row is cleared first, so that the last row is the
                ' appended one.
                dgvItem.ActiveFilter.Clear()
                For ii As Integer = 0 To Item.Count - 1
                    Me.ItemAddRow(1)
                    Me.dgvItem.SetRowCellValue(List.ItemData.Rows.Count - 1, "ItemID", Item(ii))
                Next

                ' Xoa dong trong
                JS_DelRow(List.ItemData, "ItemID", "", 4)
            End If
        End With
        Me.flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Picked customers go straight into new object rows, with id and name copied from PrintID and
    ''' PrintName, so no lookup is needed. Blank ObjectID rows are removed afterwards.
    ''' </summary>
    Private Sub btnMulti2_Click(sender As Object, e As EventArgs) Handles btnMulti2.Click
        Me.tabDetail.SelectedTabPage = Me.pageObj

        Me.flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP_frmPrintList
        With frm
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.MenuID = "CLO"
            .Listed.Except = "(IsLocked=0) AND (IsCustomer=1)"

            If .ShowDialog() = DialogResult.OK Then
                For Each row As DataRow In .Listed.DataSaved.Rows
                    Dim ItemDet As DataRow = List.ObjNew
                    ItemDet("ObjectID") = row.Item("PrintID")
                    ItemDet("ObjectName1") = row.Item("PrintName")
                Next

                ' Xoa dong trong
                JS_DelRow(List.ObjData, "ObjectID", "", 4)
            End If
        End With

        Me.flpTools.Options.CloseOnOuterClick = True
    End Sub
    '============================================================================================================= Barcode
    Private Sub BarcodeButtonClick(ByVal sender As Object, ByVal e As CustomHeaderButtonEventArgs) Handles tabCommon.CustomHeaderButtonClick
        If Me.iStatus <= 1 Then Exit Sub
        If Not BefSave(1) Then Exit Sub

        Me.flpBarcode.Options.CloseOnOuterClick = True
        If Me.flpBarcode.IsPopupOpen Then
            Me.flpBarcode.HidePopup()
        Else
            Me.flpBarcode.ShowPopup()

            With BarScan1
                .EnableEntry = False
                .BranchID = Me.cmbBranchID.Text
                .TransID2 = List.Trans.TransID
                .Setfocus()
            End With
        End If
    End Sub
    '================================================= Scaner
    Private Sub BarScan1_ItemLoad() Handles BarScan1.ItemLoad
        If BarScan1.ItemID.Equals("") Then Exit Sub
        Me.flpBarcode.Options.CloseOnOuterClick = False

        Dim ItemDet As DataRow = List.ItemNew
        With BarScan1
            ItemDet("ItemID") = .ItemID
            ItemDet("ColorID") = .ColorID
            ItemDet("SizeID") = .SizeID
        End With

        With Me.dgvItem
            Dim RowHandle As Integer = .GetRowHandle(List.ItemData.Rows.Count - 1)
            .FocusedRowHandle = RowHandle
            .SetRowCellValue(RowHandle, "ItemID", BarScan1.ItemID)
            .IsEnterFocus = False
            .HideEditor()
        End With

        JS_DelRow(List.ItemData, "ItemID", "", 4)

        Me.flpBarcode.Options.CloseOnOuterClick = True
    End Sub
End Class
