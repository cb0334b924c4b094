' Lists records filtered by a find bar and edits the selected one: header fields bound to
' List.ListBind, plus a detail grid of items with color, size, job and cost columns backed by
' List.ItemData. Me_Load sets up grids, lookups, combos, find bar and bindings in that order.
' Action-bar events then move iStatus through 0 (no rows), 1 (viewing), 2 (adding) and 3
' (editing); that value decides whether detail reloads, whether the grid is read-only and which
' tools are enabled. Saving runs BefSave validation, then ItemSave for the detail and ListSave for
' the header, each under a fresh SessionID.
Option Compare Text
Imports Welvotro.Libs

Public Class MZ_frmUnfinishedF
    Inherits Libs.JS_Form
    ''' <summary>
    ''' Holds the header list (ListBind, ListData) and the detail table (ItemData) that every
    ''' handler reads and writes, so it is created before Me_Load binds any control to it.
    ''' </summary>
    Private Property List As MZ_clsUnfinishedF = New MZ_clsUnfinishedF
#Region "Item Load Layout"
    ''' <summary>
    ''' The AftRefresh handler is attached only while IsShowed is false, so later reruns raised by a
    ''' lookup refresh reload the data without subscribing again; the same pattern is used for
    ''' colors and sizes.
    ''' </summary>
    Private Sub Item_DataLoad()
        Dim cls As New CL.CL_slkItemList

        Dim grl = TryCast(dgvItem.Columns("FItemID").ColumnEdit, Libs.JS_SearchX)

        ' Keeps only items whose iItem byte is 7 or 8, the same filter btnMulti passes to the
        ' picker. A row with iItem 7 is kept and one with 5 is dropped. JS_Linq2Table turns the
        ' result back into a table shaped like JS_dtItem.
        Dim Qr = From row In JS_dtItem
               Where {7, 8}.Contains(row.Field(Of Byte)("iItem"))
               Select row

        With cls
            .SearchX = grl
            .DataSet(Libs.JS_Data.JS_Linq2Table(Qr, JS_dtItem))
        End With

        If IsShowed Then Exit Sub
        AddHandler grl.AftRefresh, AddressOf Item_DataLoad
    End Sub

    Private Sub Color_DataLoad()
        Dim grl = TryCast(dgvItem.Columns("FColorID").ColumnEdit, Libs.JS_SearchX)
        Dim cls As New CL.CL_slkItemColor
        With cls
            .SearchX = grl
            ' The lookup gets a Copy, so its data set is separate from the shared JS_dtColor
            ' table.
            .DataSet(JS_dtColor.Copy)
        End With
        If IsShowed Then Exit Sub
        AddHandler grl.AftRefresh, AddressOf Color_DataLoad
    End Sub
    Private Sub Size_DataLoad()
        Dim grl = TryCast(dgvItem.Columns("FSizeID").ColumnEdit, Libs.JS_SearchX)
        Dim cls As New CL.CL_slkItemSize
        With cls
            .SearchX = grl
            .DataSet(JS_dtSize.Copy)
        End With
        If IsShowed Then Exit Sub
        AddHandler grl.AftRefresh, AddressOf Size_DataLoad
    End Sub
    Private Sub GridViewList()
        'dgcList
        dgcList.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout
            ' The list grid's saved layout is keyed by the menu ID alone, and the detail grid uses
            ' the menu ID plus "F", so the two layouts are stored apart.
            .GridID = MenuAllow.MenuID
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
        Dim FindItem As New Libs.JS_Find
        With FindItem
            ' The default condition restricts the search to the current period (JS_PeriodID), and
            ' Find runs it straight away when the form loads.
            .DataField = "PeriodID"
            .DataFunc = "Like"
            .DataValue = JS_PeriodID
        End With
        With JS_FindBar1
            .FindDefaultAdd(FindItem)
            .Except = ""
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
#End Region
#Region "Layout Head"
    Private Sub ComboLoad()
        '-->Khoi tao gia tri dpt cho combo Don vi
        With New CL.AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            ' Only branches with IsLocked=0 are offered for the header.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        '-->Khoi tao gia tri dpt cho combo Ky ke toan
        With New CL.AD_cmbPeriodList
            .Combo = cmbPeriodID
            .iPeriodic = 1
            .iRange = 0
            .DataLoad()
        End With

        '-->Khoi tao gia tri dpt cho combo Lop du lieu
        With New CL.AP_cmbSystemList
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With
    End Sub
    '\/=====================================================================\/
    Private Sub DataBind()
        ' All header controls follow the current row of ListBind, so moving ListBind.Position
        ' changes txtMRowID, and its TextChanged handler then reloads the detail grid.
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbPeriodID.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
    End Sub
    '\/=====================================================================\/
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        ' Giving the grid a new data source raises dgvList_DataSourceChanged, which resets iStatus
        ' to 1 or 0 depending on whether any rows were found.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    '\/=====================================================================\/

#End Region
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 1
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            ' The document date sent to the action bar is the selected period's Date2 column, with
            ' Today used when no value is returned.
            .Info.DocumentDate = cmbPeriodID.GetColumnValue("Date2", Today)
            .ActionBarGet()
        End With
    End Sub
#Region "SAVE"
    '\/=====================================================================\/
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        'CALL EDITOR IN HEAD
        If JS_ErrorValidate(cmbBranchID) Or
           JS_ErrorValidate(cmbPeriodID) Or
           JS_ErrorValidate(cmbiData) Then
            Return False
        End If
        'END EDITOR
        If _Step = 1 Then Return True
        'CALL EDITOR IN HEAD
        txtMemo2.Focus()
        BindingContext(List.ListData).EndCurrentEdit()
        BindingContext(List.ItemData).EndCurrentEdit()

        If JS_ErrorValidate(txtMemo1) Then
            Return False
        End If
        'END EDITOR
        '\____________________________________________________________________________/
        If Not dgvItem.RowCount > 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If
        ' Clears old error marks on the grid before IsCheckDetail sets new ones.
        dgvItem.ErrorReset()
        If Not IsCheckDetail() Then
            Return False
        End If
        Return True
    End Function
    '\/=====================================================================\/
#End Region
#Region "Layout Detail"
    Private Sub GridViewItem()
        'dgc
        dgcF.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout
            ' Sorting is disabled on this grid, so row handles stay equal to ItemData row indexes;
            ' btnMulti relies on this when it writes into row Rows.Count - 1.
            .GridID = MenuAllow.MenuID & "F"
            .GridView = dgvItem
            .Layout()
        End With
        With dgvItem
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
            .Columns("FItemID").MinWidth = 150
        End With

        Dim IMID As Libs.JS_SearchX = TryCast(dgvItem.Columns("JobID").ColumnEdit, Libs.JS_SearchX)
        With New CL.CL_slkJobList
            .SearchX = IMID
            .DataSet(JS_dtJob.Copy)
        End With
    End Sub
    ''' <summary>
    ''' Does nothing until the form has been shown, so bindings and tab changes made during Load do
    ''' not trigger a load. IsTemp is true after an Excel import, a calculation or a set, and false
    ''' for ordinary navigation.
    ''' </summary>
    Private Sub DetailLoad(ByVal IsTemp As Boolean)
        If Not IsShowed Then Exit Sub
        List.ItemLoad(IsTemp)
        dgcF.DataSource = List.ItemData
    End Sub
    '\/=====================================================================\/
    Private Sub ItemAddRow(Optional ByVal _Step As Byte = 0)
        If iStatus < 2 Then Exit Sub
        If dgvItem.ActiveFilter.Count > 0 Then Exit Sub
        If List.ItemData Is Nothing Then Exit Sub
        ' Rows are marked unchanged before each new row is added.
        List.ItemData.AcceptChanges()
        If _Step = 1 Then GoTo Add
        If dgvItem.RowCount > 0 Then
            If Not dgvItem.FocusedRowHandle >= dgvItem.RowCount - 1 Then Exit Sub
            If dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "FItemID").Equals("") Then Exit Sub
        End If
Add:
        List.ItemNew()
    End Sub
#Region "Check Detail"
    '\/=====================================================================\/
    Private Function IsCheckDetail() As Boolean
        'CHEK PAGE DETAIL
        IsCheckDetail = True
        List.ItemData.AcceptChanges()
        With List.ItemData
            'CHECK PAGE DETAIL -> GROUP DETAIL
            For I As Integer = 0 To .Rows.Count - 1
                .Rows(I).ClearErrors()
                'Kiem tra neu Dong cuoi cung ma trong thi khong kiem tra
                If .Rows(I)("FItemID").Equals("") AndAlso I = .Rows.Count - 1 Then
                    Continue For
                End If
                'Kiem tra o bat buoc nhap
                If .Rows(I)("FItemID").Equals("") Then .Rows(I).SetColumnError("FItemID", "Ô (Cell) này bắt buộc nhập.")
                ' Color and size are required only when the item's IsColor or IsSize flag is set,
                ' while a job is required on every checked row. Each failing column is made
                ' visible so its error mark can be seen.
                If .Rows(I)("IsColor") Then
                    If JS_IsNull(.Rows(I)("FColorID"), "").Equals("") Then
                        .Rows(I).SetColumnError("FColorID", "Ô (Cell) này bắt buộc nhập.")
                        dgvItem.Columns("FColorID").Visible = True
                    End If
                End If
                If .Rows(I)("IsSize") Then
                    If JS_IsNull(.Rows(I)("FSizeID"), "").Equals("") Then
                        .Rows(I).SetColumnError("FSizeID", "Ô (Cell) này bắt buộc nhập.")
                        dgvItem.Columns("FSizeID").Visible = True
                    End If
                End If
                If JS_IsNull(.Rows(I)("JobID"), "").Equals("") Then
                    .Rows(I).SetColumnError("JobID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("JobID").Visible = True
                End If

                ' Gives the row a row-level message as well, so the grid flags the whole row along
                ' with the cell.
                If .Rows(I).HasErrors Then .Rows(I).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            If .HasErrors Then IsCheckDetail = False
        End With
    End Function
    '\/=====================================================================\/
#End Region
    ''' <summary>
    ''' Reacts only while adding or editing. Picking an item copies its names, units, decimal
    ''' counts, color and size flags, factor and default JobID from the lookup row into the detail
    ''' row, then may append the next blank row. Changing any of the three cost columns recomputes
    ''' CostAmt as their sum, so 10, 5 and 2 give 17.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus < 2 Then Exit Sub
        Dim R As DataRow = dgvItem.GetDataRow(e.RowHandle)
        If R Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case "FItemID"
                Dim myEdit As JS_SearchX = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If myEdit Is Nothing Then Exit Select
                Dim KeyValue As String = dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim Row As Object = myEdit.GetRowByKeyValue(KeyValue)
                If Row Is Nothing Then Exit Select
                With R
                    .Item("ItemName1") = Row.Item("ItemName1")
                    .Item("UMID1") = Row.Item("UMID1")
                    .Item("UMID2") = Row.Item("UMID2")
                    .Item("JobID") = Row.Item("JobID")
                    .Item("iDecUM1") = Row.Item("iDecUM1")
                    .Item("iDecUM2") = Row.Item("iDecUM2")
                    .Item("IsColor") = Row.Item("IsColor")
                    .Item("IsSize") = Row.Item("IsSize")
                    .Item("Factor1") = Row.Item("Factor1")
                End With
                ItemAddRow() 'Dong moi hoac Them dong
            Case "CostAmt1", "CostAmt2", "CostAmt7"
                With R
                    .Item("CostAmt") = .Item("CostAmt1") + .Item("CostAmt2") + .Item("CostAmt7")
                End With
        End Select
    End Sub
    Private Sub dgvItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvItem.Click
        If iStatus < 2 Then Exit Sub
        ' When the grid is still empty, the header must pass the step-1 checks before the first
        ' row is created.
        If Not dgvItem.RowCount > 0 Then If Not BefSave(1) Then Exit Sub
        ItemAddRow() 'Dong moi hoac Them dong
    End Sub

    Private Sub dgvItem_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgvItem.ShowingEditor
        Dim R As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        If R Is Nothing Then Exit Sub
    End Sub
#End Region

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Selects every page of tabList from last to first, and for each one cycles every page of
        ' tabCommon and tabDetail the same way. All three controls end on page index 0, and
        ' tabList_SelectedPageChanged runs for each tabList page.
        For I As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = I
            For II As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = II 'Bat tat ca cac tab theo chieu tren
            Next
            For III As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = III 'Bat tat ca cac tab theo chieu tren
            Next
        Next
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid layouts come first because the lookup loaders fetch their editors from the grid
        ' columns. DataBind comes last, after the combos are filled.
        GridViewList()
        GridViewItem()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()
        ComboLoad()
        FindBarLoad()
        DataBind()
        '\/=======<<Thao tac menu phu cho danh sach>>========\/
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        '\_________________________________________________________________/
        txtMRowID.Width = 0
    End Sub
    '\/=====================================================================\/
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' Skipped while adding or editing, so in-progress detail rows are not reloaded over.
        ' Otherwise, a change of current record on the document tab reloads its detail.
        If iStatus > 1 Then Exit Sub
        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub
        DetailLoad(False)
    End Sub
    '\/=====================================================================\/
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter stays active only while viewing. On the document tab it is
                ' switched off, and the detail is reloaded only when not adding or editing.
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad(False)
        End Select
    End Sub
    '\/=====================================================================\/
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
#Region "Search Bar"
    '\/=====================================================================\/
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
#End Region
#Region "Button - Xu ly cac tinh huong"
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        If iStatus = 1 Then
            Select Case e.Button.Properties.Tag
                Case "Task"
                    ' This local List hides the form's List field inside this Case, so List here
                    ' means the task object, not the record list.
                    Dim List As New AP.AP_clsTasks
                    With List
                        .MenuID = MenuAllow.MenuID
                        .MRowID = txtMRowID.Text
                        .EntryID = txtMRowID.Text
                    End With
                    AP.AP_ShowTaskPanel(List)
            End Select
        End If
    End Sub
    '\/=====================================================================\/
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The filter is turned off so the new row cannot be hidden. iStatus is set to 2 before the
        ' tab switch, so tabList_SelectedPageChanged skips its own load, and the detail is loaded
        ' explicitly afterwards.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc

        DetailLoad(False)

    End Sub
    '\/=====================================================================\/
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A Tag of "Deny" on the sender means the action bar refused the request.
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' Reselects the same index or, past the end, the last row. With 5 rows and index 4
            ' deleted, 4 rows remain, 4 < 4 fails and MoveLast selects index 3. When no rows are
            ' left, no record change fires, so the detail is cleared by an explicit load.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            If iStatus = 0 Then DetailLoad(False)
        End If
    End Sub
    '\/=====================================================================\/
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        ' The tab switches while iStatus is still 1, so the detail is loaded for the record before
        ' the form enters edit state 3.
        tabList.SelectedTabPage = pageDoc
        iStatus = 3
    End Sub
    '\/=====================================================================\/
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    '\/=====================================================================\/
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' The detail is saved before the header, and both share the new SessionID. If ItemSave
        ' fails, the header is not saved and the form stays in edit state. Only after ListSave
        ' succeeds does it return to viewing and reload the detail.
        If Not BefSave(0) Then Exit Sub
        With List
            .SessionID = JS_NewID()
            If Not .ItemSave Then Exit Sub
            If .ListSave Then
                iStatus = 1
                DetailLoad(False)
            End If
        End With
    End Sub
    '\/=====================================================================\/
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                If List.ListCount >= 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
                ' Undoing an add removes the unsaved row at the current position. Undoing an edit
                ' rejects the header changes and calls ListEdit.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select
        ' When the position already equals the old one, nothing fires a record change, so the
        ' detail is reloaded directly; otherwise the position change does it through txtMRowID.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad(False)
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub
    '\/=====================================================================\/
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        ' The list grid, list sorting and find bar are enabled only when CanClose is true. The
        ' detail grid is read-only unless adding or editing, and its filter and sorting are
        ' cleared on every status change.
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
    '\/=====================================================================\/
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                ' The Copy menu item and the N shortcut both lead to Copy.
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
        ' Copying needs the add action to be enabled and a record to be shown (iStatus 1). The
        ' status becomes 2 before ListCopy, so the tab switch just before it still loads the
        ' source record's detail.
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If Not iStatus = 1 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
    End Sub
#End Region

#Region "Tool"
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        ' Toggles the tools popup. Each time it opens, its four buttons are enabled only while
        ' adding or editing.
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            btnExcel.Enabled = iStatus > 1
            btnMulti.Enabled = iStatus > 1
            btnCalc.Enabled = iStatus > 1
            btnSet.Enabled = iStatus > 1
        End If
    End Sub
    Private Sub btnMulti_Click(sender As Object, e As EventArgs) Handles btnMulti.Click
        ' Clicking outside is kept from closing the popup while the picker dialog is open, and
        ' this is restored at the end.
        flpTools.Options.CloseOnOuterClick = False
        With New AP.AP_frmItemMulti
            .List.ListID = "CLI"
            .List.FilterID = "CLI"
            .List.MenuID = "CLI"
            .List.Except = "((IsLocked=0) AND (iItem IN (7,8)))"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                dgvItem.CloseEditor()
                dgvItem.ActiveFilter.Clear()
                ' For each picked item code, a row is added without the focus checks and its
                ' FItemID is set on the last row. That raises CellValueChanged, which fills the
                ' item details and may append another blank row. Rows left with an empty FItemID
                ' are then passed to JS_DelRow.
                For Each Str As String In .SelectedList
                    ItemAddRow(1)
                    dgvItem.SetRowCellValue(List.ItemData.Rows.Count - 1, "FItemID", Str)
                Next
                JS_DelRow(List.ItemData, "FItemID", "", 4)
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ' Only the header must be valid before an import. The template name is the menu ID
        ' followed by ".xlsx".
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        With New Libs.AP_ImportExcel
            .Excel = MenuAllow.MenuID & ".xlsx"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Any error after this point jumps to the Err label. A successful run also falls
                ' through to that label, and since Err.Number is 0, the wait form closes with no
                ' message.
                On Error GoTo Err
                JS_WaitFormShow()
                List.SessionID = JS_NewID()
                If List.ItemExcel() Then
                    DetailLoad(True)
                End If
                flpTools.HidePopup()
Err:
                JS_WaitFormClose()
                If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            End If
            .Dispose()
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        flpTools.Options.CloseOnOuterClick = False
        ' The calculation runs under a new SessionID, and the detail is reloaded in temporary mode
        ' only when ItemCalc returns True.
        List.SessionID = JS_NewID()
        If List.ItemCalc Then DetailLoad(True)
        flpTools.HidePopup()
        JS_WaitFormClose()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnSet_Click(sender As Object, e As EventArgs) Handles btnSet.Click
        ' Needs full validation and a successful detail save before ItemSet runs. The header is
        ' not saved here, so iStatus is left as it was.
        If Not BefSave(0) Then Exit Sub
        With List
            .SessionID = JS_NewID()
            If Not .ItemSave Then Exit Sub
            If Not .ItemSet() Then Exit Sub
            DetailLoad(True)
        End With
    End Sub
#End Region
End Class
