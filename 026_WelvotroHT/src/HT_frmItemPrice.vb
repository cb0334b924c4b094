' Maintains item price documents: a header list with branch, apply code, kind code and a period
' range, plus two detail grids, one of product or product-series rows and one of employees. The
' list grid and the bound header controls share List.ListBind, and the hidden txtMRowID reloads
' both detail tables when the current row changes while browsing. iStatus drives the flow: 0 means
' no rows, 1 browsing, 2 adding and 3 editing; the action bar handlers set it and most other
' handlers read it. Saving runs BefSave for header and detail checks, then stores items, employees
' and the header under one new session id. Detail rows added through the tool popup get their
' names and units filled by dgvItem_CellValueChanged.
Imports Welvotro.Libs
Imports Welvotro.CL
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports Welvotro.AP
Imports DevExpress.XtraTab
Imports Welvotro.HR

Public Class HT_frmItemPrice
    Inherits JS_Form
    ''' <summary>
    ''' Holds the header list, its binding source ListBind and the detail tables ItemData and
    ''' EmpData; every grid, bound control and save step in the form goes through this one instance.
    ''' </summary>
    Private Property List As New HT_clsItemPrice
#Region " -- TẠO DATATABLE - GRID - COMBO - FIND - DATABIND - FRMLOAD - ACTIONBAR - QUẢN LÝ NHÓM - TOOLMENU -- "
    ''' <summary>
    ''' Sets up the header list grid with its saved layout keyed by the menu id, and check-box
    ''' multi-selection so several documents can be marked, which ClickPrint reads.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        '------------------------------------------------
        Dim objGrid As New JS_GridLayout
        With objGrid
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        '------------------------------------------------
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With

        'Ẩn rê chuột (đóng) DockPanel
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' Registers a default search of PeriodID2 &gt;= the current period, so documents whose period
    ''' range ends before the current period are left out; FindLoad and Find then run for this menu.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim rowNew As New Libs.JS_Find
        With rowNew
            .DataField = "PeriodID2"
            .DataFunc = ">="
            .DataValue = JS_Common.JS_PeriodID
        End With
        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(rowNew)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    ''' <summary>
    ''' Fills the header combos: only unlocked branches, the ApplyID and KindID codes from the
    ''' system list, and two period combos with identical settings so their item indexes line up,
    ''' which the period TextChanged handlers compare.
    ''' </summary>
    Private Sub ComboLoad()
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 2
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New AP_cmbSystemList
            .Combo = cmbApplyID
            .FilterID = "ApplyID"
            .DataLoad()
        End With
        With New AP_cmbSystemList
            .Combo = cmbKindID
            .FilterID = "KindID"
            .DataLoad()
        End With
        With New AD_cmbPeriodList
            .Combo = cmbPeriodID1
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With
        With New AD_cmbPeriodList
            .Combo = cmbPeriodID2
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Binds each header control to the current row of List.ListBind; moving the position in the
    ''' list grid therefore changes txtMRowID.Text, which triggers detail reloading in
    ''' txtMRowID_TextChanged.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbPeriodID1.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID1", True))
        cmbPeriodID2.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID2", True))
        cmbKindID.DataBindings.Add(New Binding("Text", List.ListBind, "KindID", True))
        cmbApplyID.DataBindings.Add(New Binding("Text", List.ListBind, "ApplyID", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        chkIsBranch.DataBindings.Add(New Binding("Checked", List.ListBind, "IsBranch", True))
    End Sub

    ''' <summary>
    ''' Reloads the header rows for the find bar's WHERE text and gives the same binding source to
    ''' the list grid and the action bar, so both follow one current position; the grid's
    ''' DataSourceChanged handler then resets iStatus to 0 or 1.
    ''' </summary>
    Private Sub DataFind(ByVal [where] As String)
        List.ListLoad([where])
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Does nothing until the form has been shown, so the loads during Me_Load query no details;
    ''' afterwards it loads items and employees for the current header and rebinds both detail
    ''' grids.
    ''' </summary>
    Private Sub DetailLoad()
        If Not IsShowed Then Exit Sub
        List.ItemLoad()
        List.EmpLoad()
        dgcItem.DataSource = List.ItemData
        dgcEmp.DataSource = List.EmpData
    End Sub

    ''' <summary>
    ''' Validates before a save or a detail insert. _Step 1 checks only the header (branch, apply
    ''' code, both periods), which the tool buttons need before adding rows; _Step 0, used by
    ''' ClickSave, also requires at least one item row and a clean IsCheckDetail. ListWrite and
    ''' iSave run first, so the list object holds the edited header and current status whatever the
    ''' result.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        'Kiểm tra Header---------------------------------------------------------------------------------
        Dim Err1 As Boolean = JS_Funs.JS_ErrorValidate(cmbBranchID, "")
        Dim Err2 As Boolean = JS_Funs.JS_ErrorValidate(cmbApplyID, "")
        Dim Err4 As Boolean = JS_Funs.JS_ErrorValidate(cmbPeriodID1, "")
        Dim Err5 As Boolean = JS_Funs.JS_ErrorValidate(cmbPeriodID2, "")
        ' All four validations run before this test, so every empty header combo is flagged at
        ' once rather than only the first.
        If Err1 Or Err2 Or Err4 Or Err5 Then Return False
        '------------------------------------------------------------------------------------------------
        If _Step = 1 Then Return True
        txtMemo2.Focus()
        ' With no item rows the message goes through the action bar and the save stops; employee
        ' rows are not required.
        If dgvItem.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        'Kiểm tra Detail
        If Not IsCheckDetail() Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Sets up the item detail grid for in-place cell editing with sorting off; its layout key is
    ''' the menu id plus "D", kept apart from the list grid's layout. Row adding and deleting are
    ''' disabled here but JS_ActionBar1_StatusChanged turns both on.
    ''' </summary>
    Private Sub GridItem()
        dgcItem.Dock = DockStyle.Fill
        '------------------------------------------------
        Dim objGrid As New JS_GridLayout
        With objGrid
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvItem
            .Layout()
        End With
        '------------------------------------------------
        With dgvItem
            .OptionsBehavior.AllowAddRows = DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.False
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
        'MachineID
        Dim slkMachine As JS_SearchX = TryCast(dgvItem.Columns("MachineID").ColumnEdit, JS_SearchX)
        ' Only machines with IsCap=1 that are not locked are offered.
        Dim lstMachine As New CL.EM_slkMachine
        With lstMachine
            .SearchX = slkMachine
            .Where = " WHERE ((IsCap=1) AND (IsLocked=0))"
            .DataLoad()
        End With
        'SeriesID
        Dim slkSeries As JS_SearchX = TryCast(dgvItem.Columns("SeriesID").ColumnEdit, JS_SearchX)
        Dim lstSeries As New CL_slkItemSeries
        With lstSeries
            .SearchX = slkSeries
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        'Mã sp
        Dim lstItem As New CL_slkItemList
        Dim slkItem As JS_SearchX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
        ' Products come from the cached JS_Common.JS_dtItem rather than a query, keeping only
        ' iItem 0, 7, 8 or 9; the btnItem_Click picker offers the narrower set 0, 7 and 8.
        Dim tblTmp As EnumerableRowCollection(Of DataRow) = From row In JS_Common.JS_dtItem
                                                            Where {0, 7, 8, 9}.Contains(row.Field(Of Byte)("iItem"))
                                                            Select row
        With lstItem
            .SearchX = slkItem
            .DataSet(JS_Data.JS_Linq2Table(tblTmp, JS_Common.JS_dtItem))
        End With
        'StepID
        Dim slkStep As JS_SearchX = TryCast(dgvItem.Columns("StepID").ColumnEdit, JS_SearchX)
        Dim lstStep As New CL_slkPMStep
        With lstStep
            .SearchX = slkStep
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        'UMID
        Dim cmbUM As JS_ComboX = TryCast(dgvItem.Columns("UMID").ColumnEdit, JS_ComboX)
        Dim lstUM As New CL_cmbItemUM
        With lstUM
            .ComboX = cmbUM
            ' The unit combo gets a copy of the shared unit table, so changes made through the
            ' combo do not reach JS_Common.JS_dtUnit.
            .DataSet(JS_Common.JS_dtUnit.Copy())
        End With
        '-----------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Marks errors on each item row and returns False when any row has one. Per row: exactly one
    ''' of SeriesID and ItemID is filled; UMID is required; when the chosen step has a CheckText,
    ''' the ItemID (or SeriesID if there is no ItemID) must contain it; products of iItem 7 or 8
    ''' must use one of their own units UMID1 to UMID3. Each column given an error is made visible
    ''' so its mark can be seen.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim IsTmp As Boolean = True
        dgvItem.ErrorReset()
        List.ItemData.AcceptChanges()
        For Each row As DataRow In List.ItemData.Rows
            row.ClearErrors()
            If row.Item("SeriesID").Equals("") AndAlso row.Item("ItemID").Equals("") Then
                row.SetColumnError("SeriesID", "Anh/Chị phải nhập Dòng sản phẩm hoặc Sản phẩm")
                row.SetColumnError("ItemID", "Anh/Chị phải nhập Dòng sản phẩm hoặc Sản phẩm")
                dgvItem.Columns("SeriesID").Visible = True
                dgvItem.Columns("ItemID").Visible = True
            End If
            If Not row.Item("SeriesID").Equals("") AndAlso Not row.Item("ItemID").Equals("") Then
                row.SetColumnError("SeriesID", "Anh/Chị chỉ nhập Dòng sản phẩm hoặc Sản phẩm")
                row.SetColumnError("ItemID", "Anh/Chị chỉ nhập Dòng sản phẩm hoặc Sản phẩm")
                dgvItem.Columns("SeriesID").Visible = True
                dgvItem.Columns("ItemID").Visible = True
            End If
            If JS_IsNull(row.Item("UMID"), "").Equals("") Then
                row.SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")
                dgvItem.Columns("UMID").Visible = True
            End If
            ' Example: a step whose CheckText is "AB" accepts ItemID "XAB01" but puts an error on
            ' StepID for "XY01".
            If Not row.Item("CheckText").Equals("") Then
                If JS_IsNull(row.Item("ItemID"), "").Equals("") Then
                    If Not row.Item("SeriesID").Contains(row.Item("CheckText")) Then
                        row.SetColumnError("StepID", "Ô (Cell) này nhập không đúng.")
                        dgvItem.Columns("StepID").Visible = True
                    End If
                Else
                    If Not row.Item("ItemID").Contains(row.Item("CheckText")) Then
                        row.SetColumnError("StepID", "Ô (Cell) này nhập không đúng.")
                        dgvItem.Columns("StepID").Visible = True
                    End If
                End If
            End If

            'Kiểm tra đơn vị tính
            If {7, 8}.Contains(row.Item("iItem")) AndAlso Not {row.Item("UMID1"), row.Item("UMID2"), row.Item("UMID3")}.Contains(row.Item("UMID")) Then
                ' Rows of kind 7 or 8 fail when UMID matches none of UMID1, UMID2 and UMID3;
                ' series rows get iItem 0 from dgvItem_CellValueChanged and so skip this check.
                row.SetColumnError("UMID", "ĐVT chỉ được sử dụng 1 trong 3 mã: " & row.Item("UMID1") & " hoặc " & row.Item("UMID2") & " hoặc " & row.Item("UMID3"))
                dgvItem.Columns("UMID").Visible = True
            End If
            ' The row-level text marks the row itself in addition to its cells.
            If row.HasErrors Then row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        ' The table reports errors when any row has a row or column error, so one bad row fails
        ' the whole detail.
        If List.ItemData.HasErrors Then IsTmp = False
        Return IsTmp
    End Function

    ''' <summary>
    ''' Fills dependent columns after a lookup cell changes, only while adding or editing. The new
    ''' key is looked up in the column's own search editor, whose loaded data supplies names, units,
    ''' iItem and CheckText.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim row As DataRow = dgvItem.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "MachineID", "SeriesID", "ItemID", "StepID"
                ' Cleared cells and keys not found in the editor's data leave the dependent
                ' columns as they were.
                If row.Item(e.Column.Name) Is DBNull.Value Then Exit Sub
                Dim searchX As JS_SearchX = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If searchX Is Nothing Then Exit Sub
                Dim SearchValue As String = dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim itemValue As Object = searchX.GetRowByKeyValue(SearchValue)
                If itemValue Is Nothing Then Exit Sub
                Select Case e.Column.Name
                    Case "MachineID" : row.Item("MachineName1") = itemValue.Item("MachineName1")
                    Case "SeriesID" : row.Item("SeriesName1") = itemValue.Item("SeriesName1")
                        ' A series has a single unit, copied into UMID and all three allowed
                        ' units; iItem 0 keeps the row out of the kind 7/8 unit check.
                        row.Item("UMID") = itemValue.Item("UMID")
                        row.Item("UMID1") = itemValue.Item("UMID")
                        row.Item("UMID2") = itemValue.Item("UMID")
                        row.Item("UMID3") = itemValue.Item("UMID")
                        row.Item("iItem") = 0
                    Case "ItemID" : row.Item("ItemName1") = itemValue.Item("ItemName1")
                        ' A product defaults to its first unit and keeps all three as the allowed
                        ' set; its iItem decides whether IsCheckDetail enforces that set.
                        row.Item("UMID") = itemValue.Item("UMID1")
                        row.Item("UMID1") = itemValue.Item("UMID1")
                        row.Item("UMID2") = itemValue.Item("UMID2")
                        row.Item("UMID3") = itemValue.Item("UMID3")
                        row.Item("iItem") = itemValue.Item("iItem")
                    Case "StepID" : row.Item("StepName1") = itemValue.Item("StepName1")
                        ' The step's CheckText is stored for IsCheckDetail, and a non-empty step
                        ' unit overrides the unit set by the series or product; choosing the
                        ' product again afterwards resets UMID to UMID1.
                        row.Item("CheckText") = itemValue.Item("CheckText")
                        If Not itemValue.Item("UMID").Equals("") Then row.Item("UMID") = itemValue.Item("UMID")
                End Select

        End Select
    End Sub
    ''' <summary>
    ''' Sets up the employee grid like the item grid, with the menu id plus "E" as its layout key.
    ''' </summary>
    Private Sub GridEmp()
        dgcEmp.Dock = DockStyle.Fill
        '------------------------------------------------
        Dim objGrid As New JS_GridLayout
        With objGrid
            .GridID = MenuAllow.MenuID & "E"
            .GridView = dgvEmp
            .Layout()
        End With
        '------------------------------------------------
        With dgvEmp
            .OptionsBehavior.AllowAddRows = DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.False
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub
#End Region

#Region " -- TẠO FRMLOAD -- "
    ''' <summary>
    ''' Walks every page of tabList and, for each, every page of tabCommon and tabDetail, from last
    ''' to first, so each page is selected once and every tab control ends on its first page.
    ''' Selecting tabList pages also fires tabList_SelectedPageChanged.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For j As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next
            For k As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = k
            Next
        Next
    End Sub

    ''' <summary>
    ''' The list object gets the menu id and its transaction settings first; grids and combos are
    ''' built before FindBarLoad runs its search, and DataBind follows it.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        '\\ ----Khai báo Menu----------------------------------------------
        List.MenuID = MenuAllow.MenuID
        List.Trans.DataGet(List.MenuID)
        '\\ -------------------------------------------------------------------------------------------------------------------

        GridList()
        GridItem()
        GridEmp()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ' txtMRowID stays bound but takes no width, so it keeps driving detail reloads without
        ' being seen.
        txtMRowID.Width = 0
        '\\ ----------------------------------------------------------------------------------------------------------------------
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
#End Region

#Region " -- XỬ LÝ RIÊNG CHO FORM -- "

#Region " -- SỰ KIỆN TRÊN LƯỚI -- "    
    ''' <summary>
    ''' Reloads details when the current header row changes, only while browsing and on the document
    ''' page; on the list page the reload waits until tabList_SelectedPageChanged opens the document
    ''' page.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 OrElse tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        DetailLoad()
    End Sub

    ''' <summary>
    ''' The list grid's filter is active only on the list page while browsing; on the document page
    ''' it is off, and details are reloaded only when no row is being added or edited, so rows being
    ''' entered are not reloaded.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = (iStatus <= 1)

            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad()

        End Select
    End Sub
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DataSourceChanged
        ' Every rebind of the list grid returns to browsing with 1, or to 0 when the list is
        ' empty.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
#End Region

#Region " -- SỰ KIỆN TRÊN FINDBAR -- "
    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
#End Region

    ''' <summary>
    ''' Keeps the start period at or before the end period by item index: picking a start at index 5
    ''' while the end is at index 3 sets the end to the start's text.
    ''' </summary>
    Private Sub cmbPeriodID1_TextChanged(sender As Object, e As EventArgs) Handles cmbPeriodID1.TextChanged
        If cmbPeriodID1.ItemIndex > cmbPeriodID2.ItemIndex Then
            cmbPeriodID2.Text = cmbPeriodID1.Text
        End If
    End Sub
    ''' <summary>
    ''' Same rule from the other side: an end moved before the start pulls the start back to it.
    ''' </summary>
    Private Sub cmbPeriodID2_TextChanged(sender As Object, e As EventArgs) Handles cmbPeriodID2.TextChanged
        If cmbPeriodID1.ItemIndex > cmbPeriodID2.ItemIndex Then
            cmbPeriodID1.Text = cmbPeriodID2.Text
        End If
    End Sub
    Private Sub cmbApplyID_TextChanged(sender As Object, e As EventArgs) Handles cmbApplyID.TextChanged
        txtApplyName.Text = cmbApplyID.GetColumnValue("CodeName")
    End Sub

    ''' <summary>
    ''' Group header buttons work only while browsing. "Task" opens the task panel for the current
    ''' document with the start period as its EntryID; any other button opens the entry panel for
    ''' the document and its branch.
    ''' </summary>
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As BaseButtonEventArgs) Handles grbList.CustomButtonClick
        If iStatus <> 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim pTasks As New AP.AP_clsTasks
                With pTasks
                    .IsRef = False
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = cmbPeriodID1.Text
                End With
                AP.Func.AP_ShowTaskPanel(pTasks)
            Case Else
                Dim parameter As New Libs.JS_ParaFR
                With parameter
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Me.Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    .SessionID = ""
                End With
                AP.Func.AP_ShowEntryPanel(parameter, tabList)
        End Select
    End Sub

    ''' <summary>
    ''' Prepares the action bar before delete, edit and save: switches to the document page and
    ''' passes the status, menu id, document id, branch and current date to ActionBarGet. The
    ''' ClickDel and ClickEdit handlers exit when the sender's Tag is "Deny".
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 2
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = JS_Common.JS_CurrentDate
            .ActionBarGet()
        End With
    End Sub

    ''' <summary>
    ''' Adds a new header row and enters status 2; the list filter is switched off first, and
    ''' DetailLoad brings the detail grids in line with the new row.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc
        DetailLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        ' After a successful delete the row leaves the binding source and AcceptChanges commits
        ' the removal. The position stays at the same index or moves to the last row: with 5 rows,
        ' deleting index 4 leaves 4, 4 is not below 4, so index 3 becomes current.
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            ' When the list becomes empty DetailLoad is called directly, since no remaining row's
            ' binding would trigger it.
            If iStatus = 0 Then DetailLoad()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' Only switches to the document page and sets status 3; the header row is then edited in place
    ''' through the bound controls.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 3
        Dim row As DataRow = List.ListPosition()

    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim strMRowID As String = ""
        ' Only the current document is printed when at most one list row is selected or the
        ' document page is showing; otherwise ListPrt gets an empty id and the list grid with its
        ' selection.
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
            strMRowID = txtMRowID.Text
        End If
        ' The session id returned by ListPrt is stored on the list object before ListPrint runs.
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, strMRowID, "MRowID")
        List.MenuID = MenuAllow.MenuID
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' Saves in a fixed order under one fresh session id: item rows, then employees, then the
    ''' header, stopping at the first failure with the form still in add or edit status. On success
    ''' the form returns to browsing and reloads details.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub
        With List
            .SessionID = JS_Funs.JS_NewID()
            If Not .ItemSave() Then Exit Sub
            If Not .EmpSave() Then Exit Sub
            If Not .ListSave() Then Exit Sub
            iStatus = 1
            DetailLoad()
            ' Trans.iMsg picks a follow-up: 1 opens the entry message panel under the logged-in
            ' branch JS_Common.JS_BranchID rather than the document's branch; 2 opens the SMS
            ' dialog modally and disposes it.
            Select Case List.Trans.iMsg
                Case 1
                    Dim parameter As New Libs.JS_ParaFR
                    With parameter
                        .MenuID = MenuAllow.MenuID
                        .BranchID = JS_Common.JS_BranchID
                        .MRowID = txtMRowID.Text
                    End With
                    AP.Func.AP_ShowEntryMsg(parameter, tabList)

                Case 2
                    Dim frm As New AP_frmSmsBrand2
                    With frm
                        .MenuAllow = MenuAllow.Clone
                        .Receiver = ""
                        .ShowDialog()
                        .Dispose()
                    End With
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Undo of an add removes the new row at the current position and returns to 0 or 1 by row
    ''' count; undo of an edit rolls ListData back to its last accepted values and calls ListEdit.
    ''' Details are reloaded in both cases.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2 'Thêm mới
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                iStatus = IIf(List.ListCount() < 1, 0, 1)
            Case 3 'Chỉnh sửa
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        DetailLoad()
    End Sub

    ''' <summary>
    ''' Applies each status change to the controls: CanClose gates the list grid, find bar and item
    ''' sorting, and the item grid is editable only in status 2 or 3.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()
        flpTools.HidePopup()
        dgcList.Enabled = CanClose
        With dgvItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            ' Row adding and deleting are turned on here, overriding GridItem's settings.
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            ' Clearing the filter and sort puts the item grid's rows back in table order;
            ' btnSeries_Click and btnItem_Click address a new row by its table index
            ' ItemData.Rows.Count - 1.
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        JS_FindBar1.Enabled = CanClose
        Select Case iStatus
            Case 1
            Case 2
                cmbBranchID.Focus()
            Case 3
                cmbBranchID.Focus()
        End Select
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    ''' <summary>
    ''' Starts a new document from the current one through ListCopy; needs the add right on the
    ''' action bar and status 1, and is reached from the Copy menu item or Ctrl+N.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable OrElse iStatus <> 1 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()

    End Sub
    ''' <summary>
    ''' Toggles the tool popup from the detail tab header; its buttons are enabled only in status 2
    ''' or 3, so rows are added only to a document being entered.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case CType(e.Button, DevExpress.XtraEditors.Controls.EditorButton).Tag
            Case "Tool"
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True
                If flpTools.IsPopupOpen Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()
                    btnExcel.Enabled = iStatus > 1
                    btnItem.Enabled = iStatus > 1
                    btnSeries.Enabled = iStatus > 1
                    btnEmp.Enabled = iStatus > 1
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Adds one item row per product series picked in the list dialog, after the header passes
    ''' BefSave(1). Setting SeriesID through the view fires dgvItem_CellValueChanged, which fills
    ''' name and units; close-on-outer-click is off while the dialog is open so the popup stays up
    ''' behind it.
    ''' </summary>
    Private Sub btnSeries_Click(sender As Object, e As EventArgs) Handles btnSeries.Click
        If Not BefSave(1) Then Exit Sub
        tabDetail.SelectedTabPage = pageItem

        flpTools.Options.CloseOnOuterClick = False
        With New AP_frmPrintList
            With .Listed
                .ListID = "CLID"
                .FilterID = "CLID"
                .MenuID = "CLID"
                .Except = "(IsLocked=0)"
            End With
            If .ShowDialog() = DialogResult.OK Then
                For Each tmp As DataRow In .Listed.DataSaved.Rows
                    List.ItemNew()
                    dgvItem.SetRowCellValue(List.ItemData.Rows.Count - 1, "SeriesID", tmp.Item("PrintID"))
                Next
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Same pattern for products from the multi-select dialog, limited to unlocked products of kind
    ''' 0, 7 or 8; each new ItemID fills name, units and iItem through dgvItem_CellValueChanged.
    ''' </summary>
    Private Sub btnItem_Click(sender As Object, e As EventArgs) Handles btnItem.Click
        If Not BefSave(1) Then Exit Sub
        tabDetail.SelectedTabPage = pageItem

        flpTools.Options.CloseOnOuterClick = False
        With New AP_frmItemMulti
            With .List
                .ListID = "CLI"
                .FilterID = "CLI"
                .MenuID = "CLI"
                .Except = "((IsLocked=0) AND (iItem IN (0,7,8)))"
            End With
            If .ShowDialog() = DialogResult.OK Then
                With .SelectedList
                    For i As Integer = 0 To .Count - 1
                        List.ItemNew()
                        dgvItem.SetRowCellValue(List.ItemData.Rows.Count - 1, "ItemID", .Item(i))
                    Next
                End With
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Imports item rows from Excel with a template named after the menu id; List.Item_Excel fills
    ''' ItemData and the grid is rebound, with a wait form shown meanwhile. The popup is closed
    ''' afterwards, unlike with the other tool buttons.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then Exit Sub
        tabDetail.SelectedTabPage = pageItem

        flpTools.Options.CloseOnOuterClick = False
        With New AP_ImportExcel
            .Excel = MenuAllow.MenuID & ".xlsx"
            If .ShowDialog() = DialogResult.OK Then
                JS_Funs.JS_WaitFormShow()
                List.Item_Excel()
                dgcItem.DataSource = List.ItemData
                JS_Funs.JS_WaitFormClose()
            End If
        End With
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Adds an employee row for each employee picked from the header's branch; EmpNew returns the
    ''' new row, and the picked entry's row id, code and name are copied into it.
    ''' </summary>
    Private Sub btnEmp_Click(sender As Object, e As EventArgs) Handles btnEmp.Click
        If Not BefSave(1) Then Exit Sub
        tabDetail.SelectedTabPage = pageEmp

        flpTools.Options.CloseOnOuterClick = False
        With New HR_frmEmpMulti
            .MenuAllow = MenuAllow.Clone
            .BranchID = cmbBranchID.Text
            .DepartID = ""
            If .ShowDialog() = DialogResult.OK Then
                For i As Integer = 0 To .Listed.Count - 1
                    Dim row As DataRow = List.EmpNew
                    row.Item("EmpRowID") = .Listed(i).EmpRowID
                    row.Item("EmpID") = .Listed(i).EmpID
                    row.Item("EmpName") = .Listed(i).EmpName
                Next
            End If
            .Dispose()
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
#End Region

End Class
