' Runs a document-entry form with two parts: a header (branch, period, two memos, iData) bound to
' the current list record, and a detail grid of item rows with color, size and cost amounts. A
' search fills the list grid, and moving to another record reloads its detail rows. The action bar
' moves iStatus between 0 (no records), 1 (viewing), 2 (adding) and 3 (editing), and StatusChanged
' then decides which controls accept input. While editing, the detail grid keeps a blank trailing
' row, copies item attributes from the ItemID lookup and recomputes unit costs. Saving validates
' first, then writes the detail rows before the header under a fresh session ID.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraTab
Imports DevExpress.XtraTab.ViewInfo
Imports Welvotro.Libs

Public Class MZ_frmInputUnit
    Inherits JS_Form

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#Region "Khai bao bien"
    ''' <summary>
    ''' Holds the state that every handler shares: the header records in ListData, reached through
    ''' ListBind, and the detail rows of the current record in ItemData.
    ''' </summary>
    Private Property List As New MZ_clsInputUnit
#End Region

#Region "Hạng mục"
    Private Sub Item_DataLoad()
        Dim Item As New CL.CL_slkItemList
        ' The lookup attaches to the ItemID column editor of the detail grid, so it only offers
        ' item rows whose iItem is above zero.
        Dim SearchX As JS_SearchX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
        With Item
            .SearchX = SearchX
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_dtItem Where row.Field(Of Byte)("iItem") > 0 Select row), JS_dtItem))
        End With

        ' The handler is attached only while IsShowed is False. A reload that AftRefresh triggers
        ' after the form is shown therefore refreshes the data without adding a second handler.
        If IsShowed Then Exit Sub
        AddHandler SearchX.AftRefresh, AddressOf Item_DataLoad
    End Sub

#End Region

#Region "Màu sắc"
    Private Sub Color_DataLoad()
        Dim SearchX As JS_SearchX = TryCast(dgvItem.Columns("ColorID").ColumnEdit, JS_SearchX)
        Dim Color As New CL.CL_slkItemColor
        With Color
            .SearchX = SearchX
            ' DataTable.Copy gives the lookup its own copy, so filtering or edits inside the
            ' lookup leave the shared JS_dtColor untouched.
            .DataSet(JS_dtColor.Copy)
        End With

        If IsShowed Then Exit Sub
        AddHandler SearchX.AftRefresh, AddressOf Color_DataLoad
    End Sub
#End Region

#Region "Size"
    Private Sub Size_DataLoad()
        Dim SearchX As JS_SearchX = TryCast(dgvItem.Columns("SizeID").ColumnEdit, JS_SearchX)
        Dim Size As New CL.CL_slkItemSize
        With Size
            .SearchX = SearchX
            ' Like the color lookup, this one takes a private copy of JS_dtSize and follows the
            ' same single-attach rule for its refresh handler.
            .DataSet(JS_dtSize.Copy)
        End With

        If IsShowed Then Exit Sub
        AddHandler SearchX.AftRefresh, AddressOf Size_DataLoad

    End Sub
#End Region

#Region "Hàm nội bộ"
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill

        Dim GridInfo As New JS_GridLayout
        With GridInfo
            ' The grid layout is keyed by the menu ID. The detail grid uses the same ID with "I"
            ' appended, so the two grids keep separate layouts.
            .GridID = Me.MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .IsCustomSelection = True
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

    End Sub

    Private Sub FindBarLoad()
        Dim Find As New JS_Find
        With Find
            ' Adds a default filter that matches PeriodID against the current JS_PeriodID, then
            ' loads the find bar's saved settings for this menu and runs the search.
            .DataField = "PeriodID"
            .DataFunc = "Like"
            .DataValue = JS_PeriodID
        End With

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(Find)
            .Except = ""
            .FindLoad(Me.MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    Private Sub ComboLoad()
        'Chi nhanh
        Dim BranchID As New CL.AD_cmbBranchList
        With BranchID
            .MenuID = Me.MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            ' The branch combo lists only unlocked branches.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        'Ky KT
        Dim PeriodID As New CL.AD_cmbPeriodList
        With PeriodID
            .Combo = cmbPeriodID
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With

        'iData
        Dim iData As New CL.AP_cmbSystemList
        With iData
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With


    End Sub

    Private Sub DataBind()
        ' Each header control is bound to the same ListBind, so changing the position of ListBind
        ' moves all six controls together. A change in the hidden txtMRowID text is what triggers
        ' the detail reload.
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbPeriodID.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))

    End Sub

    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        ' Setting the list grid's data source raises dgvList.DataSourceChanged, which resets
        ' iStatus to 1 or 0 depending on whether the search returned any records.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 1
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            ' The document date is the period's Date2 column, with Today as the fallback. These
            ' Info values must be filled before the action bar runs its delete, edit or save
            ' checks.
            .Info.DocumentDate = cmbPeriodID.GetColumnValue("Date2", Today)

            .ActionBarGet()
        End With
    End Sub

    ''' <summary>
    ''' _Step 1 checks only the three header combos. Any other value also commits pending edits and
    ''' validates the memo and the detail rows. BefSave(1) guards the actions that add detail rows,
    ''' and BefSave(0) guards the save.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        ' Or does not short-circuit, so all three validations run and every empty combo gets its
        ' error mark at once.
        If JS_ErrorValidate(cmbBranchID, "") Or JS_ErrorValidate(cmbPeriodID, "") Or JS_ErrorValidate(cmbiData, "") Then Return False

        If _Step = 1 Then Return True
        ' Moving the focus away from the control being edited lets its value reach the binding.
        ' EndCurrentEdit then commits the pending row edits in both the header table and the
        ' detail table.
        txtMemo2.Focus()
        BindingContext(List.ListData).EndCurrentEdit()
        BindingContext(List.ItemData).EndCurrentEdit()

        If JS_ErrorValidate(txtMemo1, "") Then Return False

        ' A document needs at least one detail row, otherwise the action bar shows a bilingual
        ' message and the save stops.
        If dgvItem.RowCount <= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        Else
            'Kiem tra du lieu chi tiet 
            dgvItem.ErrorReset()
            If Not IsCheckItem() Then Return False
        End If

        Return True

    End Function

    Private Sub GridItem()
        dgcItem.Dock = DockStyle.Fill

        Dim GridInfo As New JS_GridLayout
        With GridInfo
            .GridID = MenuAllow.MenuID & "I"
            .GridView = dgvItem
            .Layout()
        End With

        With dgvItem
            ' Detail rows are edited in place, with add and delete allowed. Sorting is turned off
            ' because the grid's row handles stand in for DataTable row indexes.
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
            .Columns("ItemID").MinWidth = 150
        End With

    End Sub

    Private Sub ItemLoad()
        ' Does nothing before the form is shown. After that, it reloads ItemData for the current
        ' header record and rebinds the detail grid to it.
        If Not IsShowed Then Exit Sub
        List.ItemLoad()
        dgcItem.DataSource = List.ItemData
    End Sub

    ''' <summary>
    ''' Appends one blank detail row, but only in add or edit mode and only when no grid filter is
    ''' active. _Step 1 skips the last-row test so that a bulk insert can always append.
    ''' </summary>
    Private Sub ItemAddRow(Optional ByVal _Step As Byte = 0)
        'Neu dang o che do xem thi thoat
        If iStatus <= 1 Then Exit Sub
        'Neu dang o che do Filter thi thoat
        If dgvItem.ActiveFilter.Count > 0 Then Exit Sub
        If List.ItemData Is Nothing Then Exit Sub
        List.ItemData.AcceptChanges()

        'Neu hang cuoi cung khong rong thi moi them moi
        If _Step <> 1 Then
            If dgvItem.RowCount > 0 Then
                ' With the default _Step, a row is added only when the focus sits on the last row
                ' and that row already has an ItemID. For example, with 3 rows and the focus on
                ' row 1, 1 < 2 and nothing happens. With the focus on row 2 holding an item,
                ' ItemNew runs.
                If dgvItem.FocusedRowHandle < dgvItem.RowCount - 1 Then Exit Sub
                If dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "ItemID").Equals("") Then Exit Sub
            End If
        End If

        List.ItemNew()

    End Sub

    ''' <summary>
    ''' Marks column and row errors directly on the ItemData rows, so the grid can show them. The
    ''' result is False when any row has an error.
    ''' </summary>
    Private Function IsCheckItem() As Boolean
        Dim Result As Boolean = True

        List.ItemData.AcceptChanges()
        Dim _Data As DataTable = List.ItemData

        'Kiem tra noi dung cua tung dong
        For i As Integer = 0 To _Data.Rows.Count - 1
            _Data.Rows(i).ClearErrors()

            ' The blank trailing row that ItemAddRow keeps is not checked. An empty ItemID on any
            ' earlier row is an error. For example, with 3 rows, an empty row 2 is skipped but an
            ' empty row 1 is flagged.
            If _Data.Rows(i)("ItemID").Equals("") AndAlso i = _Data.Rows.Count - 1 Then Continue For

            If _Data.Rows(i)("ItemID").Equals("") Then
                _Data.Rows(i).SetColumnError("ItemID", "Ô (Cell) này bắt buộc nhập.")
            End If

            'Neu mat hang biet mau thi kiem tra ColorID
            If CBool(_Data.Rows(i)("IsColor")) Then
                If (JS_IsNull(_Data.Rows(i)("ColorID"), "")).Equals("") Then
                    _Data.Rows(i).SetColumnError("ColorID", "Ô (Cell) này bắt buộc nhập.")
                    ' A missing color on an item that has colors makes the ColorID column visible,
                    ' so the user can see the error and fill in the cell.
                    dgvItem.Columns("ColorID").Visible = True
                End If
            End If

            'Neu mat hang biet sIZE thi kiem tra SizeID
            If CBool(_Data.Rows(i)("IsSize")) Then
                If (JS_IsNull(_Data.Rows(i)("SizeID"), "")).Equals("") Then
                    _Data.Rows(i).SetColumnError("SizeID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("SizeID").Visible = True
                End If
            End If

            ' The row-level message lets the grid mark the whole row, in addition to the
            ' individual cells.
            If _Data.Rows(i).HasErrors Then _Data.Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"

        Next

        If _Data.HasErrors Then Result = False
        Return Result

    End Function

#End Region

#Region "Chi tiet"
    ''' <summary>
    ''' Reacts only in add or edit mode. The column name decides whether to pull item attributes
    ''' from the lookup or to recompute the unit costs.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus <= 1 Then Exit Sub

        Dim _Row As DataRow = dgvItem.GetDataRow(e.RowHandle)
        If _Row Is Nothing Then Exit Sub

        Select Case e.Column.Name
            Case "ItemID"
                Dim _SearchX As JS_SearchX = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If _SearchX Is Nothing Then Exit Sub
                Dim _KeyValue As String = dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                ' The typed key is resolved through the lookup's own rows. If the key is not
                ' found, the row is left unchanged.
                Dim _Row2 As Object = _SearchX.GetRowByKeyValue(_KeyValue)
                If _Row2 Is Nothing Then Exit Sub

                With _Row
                    .Item("ItemName1") = _Row2.Item("ItemName1")
                    .Item("UMID1") = _Row2.Item("UMID1")
                    .Item("UMID2") = _Row2.Item("UMID2")
                    .Item("iDecUM1") = _Row2.Item("iDecUM1")
                    .Item("iDecUM2") = _Row2.Item("iDecUM2")
                    .Item("IsColor") = _Row2.Item("IsColor")
                    .Item("IsSize") = _Row2.Item("IsSize")
                    .Item("Factor1") = _Row2.Item("Factor1")
                    .Item("Factor2") = _Row2.Item("Factor2")
                End With

                ' Once the row has an item, a new blank row is appended if this was the last row,
                ' so there is always room for the next entry.
                ItemAddRow()

            Case "CostAmt1", "CostAmt2", "CostAmt7"
                With _Row
                    ' CostUM1 is the sum of the three cost amounts, and CostUM2 scales it by
                    ' Factor2. For example, 10 + 2 + 3 gives 15, and with Factor2 = 12, CostUM2
                    ' becomes 180.
                    .Item("CostUM1") = .Item("CostAmt1") + .Item("CostAmt2") + .Item("CostAmt7")
                    .Item("CostUM2") = .Item("CostUM1") * .Item("Factor2")
                End With

                ItemAddRow()
                dgvItem.UpdateSummary()

        End Select

    End Sub

    Private Sub dgvItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvItem.Click
        If iStatus <= 1 Then Exit Sub
        ' When the grid is still empty, the first detail row can only be created after the header
        ' combos pass validation.
        If dgvItem.RowCount <= 0 Then If Not BefSave(1) Then Exit Sub
        ItemAddRow()
    End Sub

#End Region

#Region "Me"
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Each loop runs downward, so every tab control ends with its first page selected after
        ' each page has been visited once. The selection changes also raise
        ' tabList_SelectedPageChanged.
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For j As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next

            For j As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = j
            Next

        Next

    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grids are set up first because the lookups attach to column editors of dgvItem. The
        ' bindings come last, after the combos and the find bar are loaded.
        GridList()
        GridItem()

        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()

        ComboLoad()
        FindBarLoad()
        DataBind()

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)

        ' A width of zero hides the key box but keeps it bound, so its TextChanged event still
        ' fires on every record move.
        txtMRowID.Width = 0
    End Sub
#End Region

#Region "Su kien"
    ''' <summary>
    ''' Reloads the details when the bound key changes, but only while viewing and while the
    ''' document page is showing. Moves made on the list page are picked up by the tab-change
    ''' handler instead.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub
        ItemLoad()
    End Sub

    Private Sub tabList_SelectedPageChanged(sender As Object, e As TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter works only while viewing, and it is turned off whenever the
                ' document page is shown.
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                ItemLoad()
        End Select

    End Sub

    Private Sub dgvViewList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' IIf returns Object, and iStatus receives 1 when the loaded list has records, otherwise
        ' 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvViewList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The list filter is turned off before ListAdd creates the new header record. iStatus
        ' becomes 2 before ItemLoad, so the detail grid opens editable.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc
        ItemLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A "Deny" tag on the sender means the action bar refused the delete, so nothing happens.
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' AcceptChanges commits the removal in ListData, so it is not left as a pending
            ' change.
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' Selects the record that moved into the deleted slot, or the last record if the
            ' deleted one was at the end. For example, deleting index 4 of 5 leaves 4 records, 4 <
            ' 4 fails, and MoveLast selects index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If

            ' When no records remain, the details are reloaded directly.
            If iStatus = 0 Then ItemLoad()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 3

    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim where As String = ""
        ' where stays empty only when several list rows are selected while the list page is
        ' showing. Otherwise it holds the MRowID of the current record.
        If dgvList.GetSelectedRows.Count > 1 Then
            If tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then where = txtMRowID.Text
        Else
            where = txtMRowID.Text
        End If

        ' ListPrt receives the list grid and where, and returns the session ID that ListPrint then
        ' uses.
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, where, "MRowID")
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub
        With List
            ' Each save gets a new session ID. The detail rows are written first, and the header
            ' is written only if they succeed.
            .SessionID = JS_NewID()
            If .ItemSave() Then
                ' In a single-line If, every statement after Then is conditional, so the status
                ' change and the reload happen only when ListSave returns True.
                If .ListSave() Then iStatus = 1 : ItemLoad()
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            ' Cancelling an add removes the new header record at the current position. Cancelling
            ' an edit restores the stored header values with RejectChanges and calls ListEdit.
            Case 2
                If List.ListCount >= 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If

                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select

        ' If the position is unchanged, the key text may not change, so the details are reloaded
        ' directly. Otherwise, moving the position changes the bound key and its TextChanged
        ' handler reloads them.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            ItemLoad()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If

    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()

        ' The list grid, the find bar and detail sorting follow CanClose. The detail grid is
        ' read-only in view mode. Clearing the filter and sorting keeps row handles aligned with
        ' DataTable rows.
        dgcList.Enabled = CanClose
        With dgvItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        JS_FindBar1.Enabled = CanClose
        cmbBranchID.Focus()

    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        ' The Copy menu entry and Ctrl+N both lead to Copy.
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            Case Keys.N
                Copy()
        End Select
    End Sub

    Private Sub Copy()
        ' Copying is possible only while viewing a record and only when adding is allowed. iStatus
        ' becomes 2 before ListCopy runs.
        If JS_ActionBar1.AddEnable = False Then Exit Sub
        If iStatus <> 1 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
    End Sub

    Private Sub CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True

        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            ' The import and multi-select buttons are usable only in add or edit mode.
            btnExcel.Enabled = iStatus > 1
            btnMulti.Enabled = iStatus > 1

        End If

    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ' The header must pass validation before rows are imported. The popup stays open while the
        ' dialog is showing.
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        Dim Import As New AP_ImportExcel()
        With Import
            .Excel = MenuAllow.MenuID & ".xlsx"
        End With

        If Import.ShowDialog() = DialogResult.OK Then
            ' On Error sends any failure to L0. The normal path also falls through to L0, so the
            ' wait form always closes, and a message appears only when Err.Number is nonzero.
            On Error GoTo L0
            JS_WaitFormShow()
            List.ItemExcel()

            dgcItem.DataSource = List.ItemData
            flpTools.HidePopup()
L0:
            JS_WaitFormClose()
            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        End If
        Import.Dispose()


        flpTools.Options.CloseOnOuterClick = True

    End Sub

    Private Sub btnMulti_Click(sender As Object, e As EventArgs) Handles btnMulti.Click
        flpTools.Options.CloseOnOuterClick = False

        With New AP.AP_frmItemMulti()

            .List.ListID = "CLI"
            .List.FilterID = "CLI"
            .List.MenuID = "CLI"
            ' The selection dialog offers only unlocked items whose iItem is 1, 2, 7, 8 or 9.
            .List.Except = "((IsLocked=0) AND (iItem IN (1,2,7,8,9)))"

            If .ShowDialog() = DialogResult.OK Then
                Dim SelectedList = .SelectedList
                ' CloseEditor commits any cell edit in progress before rows are appended. Setting
                ' ItemID raises CellValueChanged, which fills the rest of each new row from the
                ' lookup.
                dgvItem.CloseEditor()
                dgvItem.ActiveFilter.Clear()
                For i As Integer = 0 To SelectedList.Count - 1
                    ItemAddRow(1)
                    ' The row handle is used as a DataTable row index. That only holds while the
                    ' grid is unsorted and unfiltered, which StatusChanged and the cleared filter
                    ' above ensure.
                    dgvItem.SetRowCellValue(List.ItemData.Rows.Count - 1, "ItemID", SelectedList(i))
                Next

                ' After the loop, JS_DelRow is called on ItemData with the ItemID column and an
                ' empty value.
                JS_Data.JS_DelRow(List.ItemData, "ItemID", "", 4)
            End If

        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

#End Region

End Class
