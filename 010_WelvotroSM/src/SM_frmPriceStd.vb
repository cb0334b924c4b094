' Maintains standard price lists. Each list has a header (Date1 to Date2, OrglID, two memos, and
' approval and closed states) and lines of item, unit, color, size and price. The List tab shows
' the lists found by the find bar. The Doc tab shows the current header, bound to List.ListBind,
' and its lines, which are reloaded when the header changes while browsing. iStatus drives the
' modes: 0 with no lists, 1 browsing, 2 adding or copying, 3 editing, and Save and Undo return it
' to 1 or 0. While editing, ItemAdd keeps a blank line at the end, and IsCheckDetail skips it.
Option Compare Text
Public Class SM_frmPriceStd
    ''' <summary>
    ''' Binds the ItemID column's lookup editor to a copy of the shared item table. Before the form
    ''' is shown, it also hooks itself to the editor's AftRefresh, so a refresh reloads the copy.
    ''' Calls coming from that hook happen after showing and so add no second handler.
    ''' </summary>
    Private Sub Item_DataLoad()
        Dim xSearchX As Libs.JS_SearchX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, Libs.JS_SearchX)
        Dim SLK As New CL.CL_slkItemList
        With SLK
            .SearchX = xSearchX
            .DataSet(Libs.JS_Common.JS_dtItem.Copy)
        End With
        If IsShowed = True Then Exit Sub
        AddHandler xSearchX.AftRefresh, AddressOf Item_DataLoad
    End Sub
    ''' <summary>
    ''' Works the same way as Item_DataLoad, for the ColorID column and the shared color table.
    ''' </summary>
    Private Sub Color_DataLoad()
        Dim xSearchX As Libs.JS_SearchX = TryCast(dgvItem.Columns("ColorID").ColumnEdit, Libs.JS_SearchX)
        Dim SLK As New CL.CL_slkItemColor
        With SLK
            .SearchX = xSearchX
            .DataSet(Libs.JS_Common.JS_dtColor.Copy)
        End With
        If IsShowed = True Then Exit Sub
        AddHandler xSearchX.AftRefresh, AddressOf Color_DataLoad
    End Sub
    ''' <summary>
    ''' Works the same way as Item_DataLoad, for the SizeID column and the shared size table.
    ''' </summary>
    Private Sub Size_DataLoad()
        Dim xSearchX As Libs.JS_SearchX = TryCast(dgvItem.Columns("SizeID").ColumnEdit, Libs.JS_SearchX)
        Dim SLK As New CL.CL_slkItemSize
        With SLK
            .SearchX = xSearchX
            .DataSet(Libs.JS_Common.JS_dtSize.Copy)
        End With
        If IsShowed = True Then Exit Sub
        AddHandler xSearchX.AftRefresh, AddressOf Size_DataLoad
    End Sub
#Region "Data"
    ''' <summary>
    ''' _List and List are the same object; DataBind uses both.
    ''' </summary>
    Private _List As New SM_clsPriceStd
    Private Property List() As SM_clsPriceStd
        Get
            Return _List
        End Get
        Set(ByVal value As SM_clsPriceStd)
            _List = value
        End Set
    End Property
#End Region
#Region "List"
    ''' <summary>
    ''' The list is laid out under the menu's ID. Rows are checked by box, with no header select-all
    ''' box, and the dock panel starts auto-hidden.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
        dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' The first search shows lists still in force (Date2 today or later) that are not closed.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim xDateFind As New Libs.JS_Find
        Dim xiClosed As New Libs.JS_Find
        With xDateFind
            .DataField = "Date2"
            .DataFunc = ">="
            .DataValue = Today
        End With
        With xiClosed
            .DataField = "iClosed"
            .DataFunc = "="
            .DataValue = 0
        End With
        With JS_FindBar1
            .FindDefaultAdd(xDateFind)
            .FindDefaultAdd(xiClosed)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
#End Region
#Region "Doc"
    Private Sub ComboLoad()
        Dim CMB As New CL.AD_cmbBranchList
        With CMB
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        ' A standard price list applies to every branch; the branch only gives the action bar its rights.
        cmbBranchID.Text = Libs.JS_Common.JS_BranchID
        ' The approval and closed combos are filled from system codes filtered by iApp and
        ' iClosed. Their code names are shown by the two TextChanged handlers.
        Dim CMB_iApp As New CL.AP_cmbSystemList
        With CMB_iApp
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        Dim CMB_iClosed As New CL.AP_cmbSystemList
        With CMB_iClosed
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
        Dim CMB_OrglID As New CL.CL_cmbForgList()
        With CMB_OrglID
            .Combo = cmbOrglID
            .DataSet(Libs.JS_Common.JS_dtOrgl.Copy)
        End With
    End Sub
    ''' <summary>
    ''' Header controls follow ListBind's current row. txtMRowID is bound too and hidden in Me_Load,
    ''' and its TextChanged reloads the lines when the row changes.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add("Text", List.ListBind, "MRowID", True)
        cldDate1.DataBindings.Add("DateTime", List.ListBind, "Date1", True)
        cldDate2.DataBindings.Add("DateTime", List.ListBind, "Date2", True)
        cmbOrglID.DataBindings.Add("Text", List.ListBind, "OrglID", True)
        txtMemo1.DataBindings.Add("Text", List.ListBind, "Memo1", True)
        txtMemo2.DataBindings.Add("Text", List.ListBind, "Memo2", True)
        cmbiApp.DataBindings.Add("Text", List.ListBind, "iApp", True)
        cmbiClosed.DataBindings.Add("Text", _List.ListBind, "iClosed", True)
    End Sub
    ''' <summary>
    ''' The list grid and the action bar get the same binding source, so the action bar's position
    ''' follows the grid.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Runs before each Delete, Edit and Save through the Bef events. It switches to the Doc tab
    ''' and hands the action bar the mode, MRowID, branch and start date of the current list. The
    ''' Delete and Edit handlers stop when the bar tags the sender Deny.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 3
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDate1.DateTime
            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' _Step 1 checks only the header and is used before lines are added by a click, Excel import
    ''' or barcode scan. Any other value also ends pending edits and checks the lines. ListWrite and
    ''' iSave are applied to List before any check.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Or, not OrElse, so both validators run and every missing field is marked in one pass.
        If Libs.JS_Funs.JS_ErrorValidate(cmbOrglID, "") = True Or Libs.JS_Funs.JS_ErrorValidate(txtMemo1, "") = True Then Return False
        ' DateDiff in days is negative when Date2 falls before Date1. Date1 on the 10th and Date2
        ' on the 9th gives -1 and fails.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            Libs.JS_Common.JS_ErrorPro.SetError(cldDate1, "Từ ngày <= Đến ngày.")
            Return False
        End If
        If _Step = 1 Then Return True
        ' Focus leaves the grid first so an edit still open in a cell is ended. Both binding
        ' sources then commit their current row before IsCheckDetail reads ItemData.
        txtMemo2.Focus()
        BindingContext.Item(List.ListData).EndCurrentEdit()
        BindingContext.Item(List.ItemData).EndCurrentEdit()
        If IsCheckDetail() = False Then Return False
        Return True
    End Function
#End Region
#Region "Detail"
    ''' <summary>
    ''' Lines are laid out under MenuID &amp; "I" and edited in place. The grid itself neither adds
    ''' nor deletes rows, since ItemAdd does the appending. Sorting stays off until StatusChanged
    ''' sets it. The UMID editor is filled from a copy of the shared unit table.
    ''' </summary>
    Private Sub GridItem()
        dgcItem.Dock = DockStyle.Fill
        Dim xLayout As New Libs.JS_GridLayout
        With xLayout
            .GridID = MenuAllow.MenuID & "I"
            .GridView = dgvItem
            .Layout()
        End With
        With dgvItem
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
            .Columns("ItemID").MinWidth = 150
        End With

        Dim xDelDetail As Libs.JS_ComboX = TryCast(dgvItem.Columns("UMID").ColumnEdit, Libs.JS_ComboX)
        Dim CMB_UMID As New CL.CL_cmbItemUM
        With CMB_UMID
            .ComboX = xDelDetail
            .DataSet(Libs.JS_Common.JS_dtUnit.Copy())
        End With
    End Sub

    ''' <summary>
    ''' Does nothing before the form is shown, so the bindings made in Me_Load load no lines early.
    ''' </summary>
    Private Sub ItemLoad()
        If IsShowed = False Then Exit Sub
        List.ItemLoad()
        dgcItem.DataSource = List.ItemData
    End Sub
    ''' <summary>
    ''' Appends a blank line only while adding or editing, with no grid filter active and ItemData
    ''' loaded. AcceptChanges first commits pending row states. With _Step 1 it always appends.
    ''' Otherwise it appends only when the grid is empty, or when the focused row is the last one
    ''' and has an ItemID. With 3 lines and focus on handle 2 holding an item, a 4th blank line is
    ''' added; with focus on handle 1, or on a blank last line, nothing is added.
    ''' </summary>
    Private Sub ItemAdd(Optional ByVal _Step As Byte = 0)
        If iStatus <= 1 Then Exit Sub
        If dgvItem.ActiveFilter.Count > 0 Then Exit Sub
        If List.ItemData Is Nothing Then Exit Sub
        List.ItemData.AcceptChanges()
        If _Step = 1 Then
        Else
            If dgvItem.RowCount > 0 Then
                If dgvItem.FocusedRowHandle < dgvItem.RowCount - 1 Then Exit Sub
                If dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "ItemID").Equals("") Then Exit Sub
            End If
        End If
        List.ItemNew()
    End Sub
    Private Function IsCheckDetail() As Boolean
        Dim xSta As Boolean = True
        dgvItem.ErrorReset()
        If dgvItem.RowCount <= 0 Then
            Libs.JS_Common.JS_Msg.Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
            Libs.JS_Common.JS_Msg.Msg2 = "Please input detail"
            JS_ActionBar1.Msg = Libs.JS_Common.JS_Msg
            Return False
        End If
        With List.ItemData
            .AcceptChanges()
            For r As Int32 = 0 To .Rows.Count - 1
                .Rows(r).ClearErrors()
                If .Rows.Item(r).Item("ItemID").Equals("") AndAlso r = .Rows.Count - 1 Then Continue For
                If .Rows.Item(r).Item("ItemID").Equals("") Then
                    .Rows.Item(r).SetColumnError("ItemID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("ItemID").Visible = True
                End If
                If .Rows.Item(r).Item("UMID").Equals("") Then
                    .Rows.Item(r).SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("UMID").Visible = True
                End If
                If .Rows.Item(r).Item("UnitUM") = 0 Then
                    .Rows.Item(r).SetColumnError("UnitUM", "Anh/Chị phải nhập Giá bán")
                    dgvItem.Columns("UnitUM").Visible = True
                End If
                If .Rows.Item(r).HasErrors = True Then
                    .Rows.Item(r).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next
            If .HasErrors = True Then xSta = False
        End With
        Return xSta
    End Function
#End Region
#Region "When"
    ''' <summary>
    ''' Acts only while adding or editing. A new ItemID is looked up through the column's lookup
    ''' editor. When found, its ItemName1 and UMID1 fill the line's name and unit, and ItemAdd may
    ''' then append a blank line. An unknown ID changes nothing.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim dTable As DataRow = dgvItem.GetDataRow(e.RowHandle)
        If dTable Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case "ItemID"
                Dim xSearchX As Libs.JS_SearchX = TryCast(dgvItem.Columns.Item(e.Column.Name).ColumnEdit, Libs.JS_SearchX)
                If xSearchX Is Nothing Then Exit Sub
                Dim xValue As String
                xValue = dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim xRowDetail As Object = xSearchX.GetRowByKeyValue(xValue)
                If xRowDetail Is Nothing Then Exit Sub
                With dTable
                    .Item("ItemName1") = xRowDetail.Item("ItemName1")
                    .Item("UMID") = xRowDetail.Item("UMID1")
                End With
                ItemAdd()
        End Select
    End Sub
    ''' <summary>
    ''' Moving onto a row may append a blank line under ItemAdd's rules, except while the grid
    ''' reports the mouse as moving.
    ''' </summary>
    Private Sub dgvItem_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles dgvItem.FocusedRowChanged
        If dgvItem.MouseMoving = True Then Exit Sub
        ItemAdd()
    End Sub
    ''' <summary>
    ''' Clicking an empty grid while editing first checks the header (step 1), so lines start only
    ''' under a valid header.
    ''' </summary>
    Private Sub dgvItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvItem.Click
        If iStatus <= 1 Then Exit Sub
        If dgvItem.RowCount <= 0 Then
            If Not BefSave(1) Then Exit Sub
        End If
        ItemAdd()
    End Sub
    Private Sub dgcItem_SetAddRow() Handles dgcItem.SetAddRow
        ItemAdd()
    End Sub
    ''' <summary>
    ''' Enter or Tab in the last header field moves into the lines grid.
    ''' </summary>
    Private Sub txtMemo2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            Case Keys.Return, Keys.Tab
                dgvItem.IsEnterFocus = True
                dgcItem.SetFocus()
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Visits every page of tabList and, for each of them, every page of tabCommon and tabDetail,
    ''' from last to first. Each tab control ends on its first page.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        For iFor1 As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = iFor1
            For iFor2 As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = iFor2
            Next
            For iFor2 As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = iFor2
            Next
        Next
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' F8 jumps to the lines grid.
    ''' </summary>
    Private Sub Me_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F8 Then dgcItem.SetFocus()
    End Sub
    ''' <summary>
    ''' The order matters. The transaction setup is read before List gets it. GridItem runs before
    ''' the *_DataLoad calls, which read editors from dgvItem's columns. The combos are filled
    ''' before DataBind binds them. The added Copy menu item carries the tag that MenuClick handles.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans
        GridList()
        GridItem()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()
        ComboLoad()
        FindBarLoad()
        DataBind()
        txtMRowID.Width = 0
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    ''' <summary>
    ''' Reloads the lines when the bound header changes, but only while browsing on the Doc tab.
    ''' While adding or editing, the lines stay as edited.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub
        ItemLoad()
    End Sub
    ''' <summary>
    ''' The list filter applies only while browsing on the List tab. Opening the Doc tab while
    ''' browsing loads the current header's lines.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                ItemLoad()
        End Select
    End Sub
    ''' <summary>
    ''' A new list source sets the mode: 1 when lists were found, 0 when none were.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub cmbiApp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub
#End Region
#Region "ActionBar"
    ''' <summary>
    ''' Acts only while browsing. The Task button opens the task panel for the open list, and any
    ''' other button opens the entry panel for it.
    ''' </summary>
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        If iStatus <> 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim xTask As New AP.AP_clsTasks
                With xTask
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtMemo1.Text
                End With
                AP.Func.AP_ShowTaskPanel(xTask)
            Case Else
                Dim xFRPara As New Libs.JS_ParaFR
                With xFRPara
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Me.Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    .SessionID = ""
                End With
                AP.Func.AP_ShowEntryPanel(xFRPara, tabList)
        End Select
    End Sub
    ''' <summary>
    ''' The list filter is turned off before a new header row is added. ItemLoad then loads the
    ''' lines for that new header.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        ItemLoad()
        txtMemo1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' The bar tags the sender Deny to refuse. After a delete, the row that follows takes the old
    ''' position, or the last row does when the deleted one was last. With 5 lists and position 4
    ''' deleted, 4 remain and position 3 is shown. With none left, iStatus becomes 0 and the lines
    ''' are reloaded.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel() = True Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            If iStatus = 0 Then ItemLoad()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' Refused when tagged Deny. Otherwise the mode becomes editing and the lines are reloaded for
    ''' it.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        iStatus = 3
        List.ListEdit()
        ItemLoad()
    End Sub
    ''' <summary>
    ''' With several lists checked on the List tab, xField stays blank; otherwise it holds the open
    ''' list's MRowID. ListPrt returns the session that ListPrint uses.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim xField As String = ""
        If dgvList.GetSelectedRows.Count > 1 AndAlso Not tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
        Else
            xField = txtMRowID.Text
        End If
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, xField, "MRowID")
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' The full check runs first. Then lines are saved before the header, under one new SessionID.
    ''' A failed line save stops before the header, and the mode returns to browsing only when the
    ''' header saves.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave(0) = False Then Exit Sub
        With List
            .SessionID = Libs.JS_Funs.JS_NewID
            If .ItemSave() = False Then Exit Sub
            If .ListSave() = True Then
                iStatus = 1
                ItemLoad()
            End If
        End With
    End Sub
    ''' <summary>
    ''' When adding, the unsaved header row is removed and the mode falls to 0 or 1 depending on the
    ''' rows left. When editing, changes are rejected and the mode returns to 1. The lines are
    ''' reloaded in both cases.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                List.ListData.RejectChanges() : List.ListEdit() : iStatus = 1
        End Select
        ItemLoad()
    End Sub
    ''' <summary>
    ''' Runs on each mode change. The list grid, the find bar and line sorting are usable only when
    ''' CanClose. Lines are read-only unless iStatus is above 1. The filter row is shown, but its
    ''' filter and any sort are cleared. Adding or editing jumps to the Doc tab.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        Libs.JS_Common.JS_ErrorPro.Clear()
        flpTools.HidePopup()
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        With dgvItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        Select Case iStatus
            Case 2, 3
                tabList.SelectedTabPage = pageDoc
                txtMemo1.Focus()
            Case Else
        End Select
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    ''' <summary>
    ''' Needs the Add right and at least one list. It copies the current list as a new one in adding
    ''' mode.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus <= 0 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
    End Sub
#End Region
#Region "Tool"

    ''' <summary>
    ''' Toggles the tools popup. Its Excel and multi-pick buttons are enabled only while adding or
    ''' editing.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen = True Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            btnExcel1.Enabled = iStatus > 1
            btnMulti1.Enabled = iStatus > 1
        End If
    End Sub
    ''' <summary>
    ''' The header must pass step 1. Closing on an outer click is off while the import dialog is up
    ''' and restored afterwards.
    ''' </summary>
    Private Sub btnExcel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel1.Click
        If BefSave(1) = False Then Exit Sub
        tabDetail.SelectedTabPage = pageItem
        flpTools.Options.CloseOnOuterClick = False
        Dim xImportExcel As New Libs.AP_ImportExcel
        With xImportExcel
            .Excel = MenuAllow.MenuID & ".xlsx"
        End With
        If xImportExcel.ShowDialog() = DialogResult.OK Then
            ' Any error during the import jumps to EndF, which still closes the wait form but
            ' skips hiding the popup.
            On Error GoTo EndF
            Libs.JS_Funs.JS_WaitFormShow()
            List.ItemExcel()
            dgcItem.DataSource = List.ItemData
            flpTools.HidePopup()
EndF:
            Libs.JS_Funs.JS_WaitFormClose()
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Appends one line for each picked item (unlocked, iItem not 3, 4 or 5). ItemID is set through
    ''' the grid, so CellValueChanged fills in name and unit.
    ''' </summary>
    Private Sub btnMulti1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMulti1.Click
        tabDetail.SelectedTabPage = pageItem
        flpTools.Options.CloseOnOuterClick = False
        Dim SelectedDoc As New AP.AP_frmItemMulti
        With SelectedDoc
            .List.ListID = "CLI"
            .List.FilterID = "CLI"
            .List.MenuID = "CLI"
            .List.Except = "(IsLocked=0) AND (iItem NOT IN (3,4,5))"
            If .ShowDialog() = DialogResult.OK Then
                Dim XStr As List(Of String) = .SelectedList
                ' A filter typed in the filter row is cleared first, so that the last row is the
                ' appended one.
                dgvItem.ActiveFilter.Clear()
                For r As Int32 = 0 To XStr.Count - 1
                    ItemAdd(1)
                    ' This treats the data row index as a row handle. That holds only while the
                    ' grid is unsorted and unfiltered: StatusChanged turns sorting off while
                    ' editing, and the filter is cleared above.
                    ' Setting ItemID also fires CellValueChanged, which can append another blank
                    ' line.
                    dgvItem.SetRowCellValue(List.ItemData.Rows.Count - 1, "ItemID", XStr(r))
                Next
                Libs.JS_Data.JS_DelRow(List.ItemData, "ItemID", "", 4)
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
#End Region
#Region "Barcode"
    ''' <summary>
    ''' Acts only while adding or editing, and with a valid header. It toggles the scanner popup and
    ''' focuses the scanner.
    ''' </summary>
    Private Sub BarcodeButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabCommon.CustomHeaderButtonClick
        If iStatus <= 1 Then Exit Sub
        If BefSave(1) = False Then Exit Sub
        flpBarcode.Options.CloseOnOuterClick = True
        If flpBarcode.IsPopupOpen = True Then
            flpBarcode.HidePopup()
        Else
            flpBarcode.ShowPopup()
            BarScan1.EnableEntry = False
            BarScan1.Setfocus()
        End If
    End Sub
    ''' <summary>
    ''' A scanned item becomes a new line with its item, color and size. Closing on an outer click
    ''' is off until the line is in place.
    ''' </summary>
    Private Sub BarScan1_ItemLoad() Handles BarScan1.ItemLoad
        If BarScan1.ItemID.Equals("") Then Exit Sub
        flpBarcode.Options.CloseOnOuterClick = False
        Dim xItem As DataRow = List.ItemNew()
        With BarScan1
            xItem.Item("ItemID") = .ItemID
            xItem.Item("ColorID") = .ColorID
            xItem.Item("SizeID") = .SizeID
        End With
        With dgvItem
            ' The new line's data index is turned into a row handle, which is then focused. ItemID
            ' is set again through the grid so that CellValueChanged fills in name and unit.
            Dim xRow As Integer = .GetRowHandle(List.ItemData.Rows.Count - 1)
            .FocusedRowHandle = xRow
            .SetRowCellValue(xRow, "ItemID", BarScan1.ItemID)
            .IsEnterFocus = False
            .HideEditor()
        End With
        Libs.JS_Data.JS_DelRow(List.ItemData, "ItemID", "", 4)
        flpBarcode.Options.CloseOnOuterClick = True
    End Sub
#End Region
End Class
