' Maintains item-group documents: a header list with item-detail and employee-detail grids, driven
' by a find bar and an action bar. The header fields are bound to List.ListBind. When the record
' position changes, txtMRowID's text changes, and DetailLoad reloads the two detail tables for
' that record id. iStatus is shared state: 0 means the list is empty, 1 means browsing, 2 is set
' by add or copy, and 3 by edit. Values above 1 make the detail grids editable and enable the tool
' buttons. Saving runs BefSave, then writes items, employees and the header, in that order.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports Welvotro.Libs
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.Data.Filtering
Imports Welvotro.AP

Public Class HT_frmItemGroup1
	Inherits Welvotro.Libs.JS_Form

	''' <summary>
	''' Holds the header list, its binding source and the item and employee detail tables that every
	''' handler here reads and writes.
	''' </summary>
	Private Property List As New HT_clsItemGroup
	''' <summary>
	''' Setup values; GridItem fills this with DataGet before iItemWork is read for column
	''' visibility and the tool buttons.
	''' </summary>
	Private Property HT As New HT_clsSetup

	''' <summary>
	''' Configures the header list grid with a saved layout keyed by the menu id and check-box row
	''' selection; print reads the selected rows.
	''' </summary>
	Private Sub GridList()
		dgcList.Dock = DockStyle.Fill

		Dim _GridLayout As New JS_GridLayout
		With _GridLayout
			.GridID = MenuAllow.MenuID
			.GridView = dgvList
			.Layout()
		End With
		With dgvList
			.OptionsSelection.MultiSelect = True
			.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
			.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
		End With

		' Auto-hides the dock panel that the find bar is attached to in FindBarLoad.
		DockPanel1.Visibility = DockVisibility.AutoHide
	End Sub
	''' <summary>
	''' The default search matches PeriodID against the current period. The fixed Except clause
	''' limits results to rows whose H.MenuID equals this menu; single quotes are doubled so an id
	''' such as A'B becomes the SQL literal 'A''B'.
	''' </summary>
	Private Sub FindBarLoad()
		Dim _Find As New JS_Find
		With _Find
			.DataField = "PeriodID"
			.DataFunc = "Like"
			.DataValue = JS_Common.JS_PeriodID
		End With
		With JS_FindBar1
			.DockPanel = DockPanel1
			.IsCustomImp = True
			.IsLockNoneFind = True
			.FindDefaultAdd(_Find)
			.Except = "(H.MenuID='" & Replace(MenuAllow.MenuID, "'", "''") & "')"
			.FindLoad(MenuAllow.MenuID)
			.Find()
		End With
	End Sub
	''' <summary>
	''' The department search gets its own copy of the shared department table, while the branch
	''' combo loads only rows where IsLocked=0.
	''' </summary>
	Private Sub ComboLoad()
		Dim _slkDepart As New CL.CL_slkDepartList
		With _slkDepart
			.IsAllow = True
			.Search = slkDepartID
			.DataSet(JS_Common.JS_dtDepart.Copy())
		End With
		Dim _cmbBranch As New CL.AD_cmbBranchList
		With _cmbBranch
			.MenuID = MenuAllow.MenuID
			.Combo = cmbBranchID
			.IsAllow = True
			.iMRP = 2
			.Where = " WHERE (IsLocked=0)"
			.DataLoad()
		End With
	End Sub
	''' <summary>
	''' Binds header controls to List.ListBind with formatting enabled, so moving the binding
	''' position rewrites txtMRowID and raises its TextChanged, which drives DetailLoad.
	''' </summary>
	Private Sub DataBind()
		txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
		slkDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
		cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
		cldWorkDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "WorkDate", True))
		txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
		txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))

	End Sub
	''' <summary>
	''' Reloads the header list with the find bar's where clause and points both the grid and the
	''' action bar at the same binding source.
	''' </summary>
	Private Sub DataFind()
		List.ListLoad(JS_FindBar1.Where)
		dgcList.DataSource = List.ListBind
		JS_ActionBar1.DataSource = List.ListBind
	End Sub
	''' <summary>
	''' Does nothing until the form has been shown. After that, it loads item and employee rows for
	''' the record id in txtMRowID and rebinds both detail grids.
	''' </summary>
	Private Sub DetailLoad()
		If Not IsShowed Then Return

		List.MRowID = txtMRowID.Text
		List.ItemLoad()
		List.EmpLoad()
		dgcItem.DataSource = List.ItemData
		dgcEmp.DataSource = List.EmpData

	End Sub
	''' <summary>
	''' With _Step 1, only the header branch and department are checked, as the tool buttons and
	''' grid click do before adding rows. With _Step 0, used on save, the detail grid is also
	''' checked. List.ListWrite runs before any check.
	''' </summary>
	Private Function BefSave(_Step As Byte) As Boolean
		JS_Common.JS_ErrorPro.Clear()
		List.iSave = iStatus
		List.ListWrite()

		Dim _Result As Boolean
		' A True result from either validation counts as a failure, so both controls are checked
		' before returning.
		_Result = JS_Funs.JS_ErrorValidate(cmbBranchID, "")
		_Result = _Result Or JS_Funs.JS_ErrorValidate(slkDepartID, "")
		If _Result Then Return False
		If _Step = 1 Then Return True
		'******Kiểm tra thông tin chi tiết
		txtMemo2.Focus()
		BindingContext(List.ListData).EndCurrentEdit()
		BindingContext(List.ItemData).EndCurrentEdit()
		If dgvItem.RowCount <= 0 Then
			With JS_Common.JS_Msg
				.Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
				.Msg2 = "Please input detail"
			End With
			JS_ActionBar1.Msg = JS_Common.JS_Msg
			Return False
		Else
			dgvItem.ErrorReset()
			If Not IsCheckDetail() Then Return False
		End If

		Return True
	End Function
	''' <summary>
	''' Runs on each activation. When another screen has set MenuAllow.EntryID and the form is not
	''' editing, the default search is replaced with MRowID = EntryID and run once. Clearing EntryID
	''' afterwards stops later activations from repeating it.
	''' </summary>
	Private Sub Thrilldown()
		If MenuAllow.EntryID.Equals("") Then Return
		If iStatus > 1 Then Return

		Dim _Find As New JS_Find
		With _Find
			.DataField = "MRowID"
			.DataFunc = "="
			.DataValue = MenuAllow.EntryID
		End With
		With JS_FindBar1
			.FindDefaultClear()
			.FindDefaultAdd(_Find)
			.FindLoad(MenuAllow.MenuID)
			.Find()
		End With
		MenuAllow.EntryID = ""

	End Sub

	''' <summary>
	''' HT.DataGet must run first because iItemWork decides which columns show. With iItemWork 1,
	''' the series columns are hidden; with 2, the item columns are hidden. Each lookup editor
	''' embedded in a column is filled here, and dgvItem_CellValueChanged later reads those editors.
	''' </summary>
	Private Sub GridItem()
		HT.DataGet()
		dgcItem.Dock = DockStyle.Fill

		Dim _BandLayout As New JS_BandLayout
		With _BandLayout
			.GridID = MenuAllow.MenuID & "I"
			.BandGrid = dgvItem
			.Layout()
		End With
		With dgvItem
			.OptionsBehavior.AllowAddRows = DefaultBoolean.False
			.OptionsBehavior.AllowDeleteRows = DefaultBoolean.False
			.OptionsBehavior.EditingMode = GridEditingMode.Inplace
			.OptionsBehavior.EditorShowMode = EditorShowMode.Default
			.OptionsSelection.MultiSelect = True
			.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
			.OptionsCustomization.AllowSort = False
			.Columns("SeriesID").Visible = Not HT.iItemWork = 1
			.Columns("SeriesName1").Visible = Not HT.iItemWork = 1
			.Columns("ItemID").Visible = Not HT.iItemWork = 2
			.Columns("ItemName1").Visible = Not HT.iItemWork = 2

		End With

		Dim _MachineID = TryCast(dgvItem.Columns("MachineID").ColumnEdit, JS_SearchX)
		Dim _slkMachine As New CL.EM_slkMachine
		With _slkMachine
			.SearchX = _MachineID
			.Where = " WHERE ((IsCap=1) AND (IsLocked=0))"
			.DataLoad()
		End With
		Dim _SeriesID = TryCast(dgvItem.Columns("SeriesID").ColumnEdit, JS_SearchX)
		Dim _slkItemSeries As New CL.CL_slkItemSeries
		With _slkItemSeries
			.SearchX = _SeriesID
			.Where = " WHERE (IsLocked=0)"
			.DataLoad()
		End With

		Dim _slkItem As New CL.CL_slkItemList
		Dim _ItemID = TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
		' The item lookup offers only rows of the shared item table whose iItem is 0, 7, 8 or 9,
		' copied into a new table.
		Dim _results = From row As DataRow In JS_Common.JS_dtItem
					   Where {0, 7, 8, 9}.Contains(DataRowExtensions.Field(Of Byte)((row), "iItem"))
					   Select row
		With _slkItem
			.SearchX = _ItemID
			.DataSet(JS_Data.JS_Linq2Table(_results, JS_Common.JS_dtItem))
		End With

		Dim _StepID = TryCast(dgvItem.Columns("StepID").ColumnEdit, JS_SearchX)
		Dim _slkPMStep As New CL.CL_slkPMStep
		With _slkPMStep
			.SearchX = _StepID
			.Where = " WHERE (IsLocked=0)"
			.DataLoad()
		End With

		Dim _UMID = TryCast(dgvItem.Columns("UMID").ColumnEdit, JS_ComboX)
		Dim _cmbUMID As New CL.CL_cmbItemUM
		With _cmbUMID
			.ComboX = _UMID
			.DataSet(JS_Common.JS_dtUnit.Copy)
		End With


	End Sub
	''' <summary>
	''' Returns False when any item row has errors. A row with neither SeriesID nor ItemID is
	''' skipped. A row with both filled is flagged on both columns, and a missing UMID is flagged
	''' too. A non-empty CheckText must appear inside ItemID, or inside SeriesID when ItemID is
	''' empty; for example, CheckText AB passes for ItemID XAB1. Otherwise StepID is flagged. Each
	''' flagged column is made visible so the error can be seen.
	''' </summary>
	Private Function IsCheckDetail() As Boolean
		Dim _Result As Boolean = True
		' Committing the rows first means only the column errors set in this pass decide
		' HasErrors.
		List.ItemData.AcceptChanges()
		For Each _Rows As DataRow In List.ItemData.Rows
			With _Rows
				.ClearErrors()

				If JS_Funs.JS_IsNull(_Rows("SeriesID"), "").Equals("") AndAlso
					JS_Funs.JS_IsNull(_Rows("ItemID"), "").Equals("") Then Continue For
				If Not JS_Funs.JS_IsNull(_Rows("SeriesID"), "").Equals("") AndAlso
					Not JS_Funs.JS_IsNull(_Rows("ItemID"), "").Equals("") Then
					_Rows.SetColumnError("SeriesID", "Anh/Chị chỉ được nhập Dòng sản phẩm hoặc Sản phẩm")
					_Rows.SetColumnError("ItemID", "Anh/Chị chỉ được nhập Dòng sản phẩm hoặc Sản phẩm")
					dgvItem.Columns("SeriesID").Visible = True
					dgvItem.Columns("ItemID").Visible = True
				End If

				If JS_Funs.JS_IsNull(_Rows("UMID"), "").Equals("") Then
					_Rows.SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")
					dgvItem.Columns("UMID").Visible = True
				End If

				If Not _Rows("CheckText").Equals("") Then
					If JS_Funs.JS_IsNull(_Rows("ItemID"), "").Equals("") Then
						If Not _Rows("SeriesID").Contains(_Rows("CheckText")) Then
							_Rows.SetColumnError("StepID", "Ô (Cell) này nhập không đúng.")
							dgvItem.Columns("StepID").Visible = True
						End If
					Else
						If Not _Rows("ItemID").Contains(_Rows("CheckText")) Then
							_Rows.SetColumnError("StepID", "Ô (Cell) này nhập không đúng.")
							dgvItem.Columns("StepID").Visible = True
						End If
					End If
				End If

				If _Rows.HasErrors Then _Rows.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
			End With
		Next _Rows
		If List.ItemData.HasErrors Then _Result = False
		Return _Result


	End Function

	''' <summary>
	''' While editing, picking a machine, series, item or step looks up the chosen key in that
	''' column's search editor and copies its name fields into the row. Series and item also copy
	''' the unit. Step also copies CheckText, and overrides the unit only when the step's UMID is
	''' non-empty. ItemAddRow then appends a blank row when the last row was filled.
	''' </summary>
	Private Sub dgvItem_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
		If iStatus <= 1 Then Exit Sub

		Dim _Rows = dgvItem.GetDataRow(e.RowHandle)
		If _Rows Is Nothing Then Exit Sub

		Select Case e.Column.Name
			Case "MachineID", "SeriesID", "ItemID", "StepID"
				Dim _SearchValueX = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
				If _SearchValueX Is Nothing Then Exit Sub

				Dim _DataValue As String = JS_Funs.JS_IsNull(dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name), "")
				Dim _Row = _SearchValueX.GetRowByKeyValue(_DataValue)
				If _Row Is Nothing Then Exit Sub
				Select Case e.Column.Name
					Case "MachineID"
						_Rows("MachineName1") = _Row.Item("MachineName1")
					Case "SeriesID"
						_Rows("SeriesName1") = _Row.Item("SeriesName1")
						_Rows("UMID") = _Row.Item("UMID")
					Case "ItemID"
						_Rows("ItemName1") = _Row.Item("ItemName1")
						_Rows("UMID") = _Row.Item("UMID1")
					Case "StepID"
						_Rows("StepName1") = _Row.Item("StepName1")
						_Rows("CheckText") = _Row.Item("CheckText")
						If Not _Row.Item("UMID").Equals("") Then _Rows("UMID") = _Row.Item("UMID")
				End Select
				ItemAddRow(0)
		End Select

	End Sub

	''' <summary>
	''' Clicking the item grid while editing appends a blank row, but only after the header branch
	''' and department pass validation.
	''' </summary>
	Private Sub dgvItem_Click(sender As Object, e As EventArgs) Handles dgvItem.Click
		If iStatus <= 1 Then Exit Sub
		If Not BefSave(1) Then Exit Sub
		ItemAddRow(0)
	End Sub
	Private Sub dgcDetail_SetAddRow() Handles dgcItem.SetAddRow
		ItemAddRow(0)
	End Sub
	''' <summary>
	''' Unless _Step is 1, a new item row is added only when the focused row is the last one and its
	''' ItemID is non-empty. An empty grid always gets a row. For example, with 3 rows and focus on
	''' handle 1, nothing is added.
	''' </summary>
	Private Sub ItemAddRow(_Step As Byte)
		If iStatus <= 1 Then Exit Sub
		If List.ItemData Is Nothing Then Exit Sub

		List.ItemData.AcceptChanges()
		dgvItem.UpdateTotalSummary()
		If _Step = 1 Then
		Else
			If dgvItem.RowCount > 0 Then
				If dgvItem.FocusedRowHandle < dgvItem.RowCount - 1 Then Exit Sub
				If dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "ItemID").Equals("") Then Exit Sub
			End If
		End If
		List.ItemNew()
	End Sub

	''' <summary>
	''' Same layout and edit options as the item grid, keyed by the menu id plus E, without lookup
	''' editors.
	''' </summary>
	Private Sub GridEmp()
		dgcEmp.Dock = DockStyle.Fill

		Dim _BandLayout As New JS_BandLayout
		With _BandLayout
			.GridID = MenuAllow.MenuID & "E"
			.BandGrid = dgvEmp
			.Layout()
		End With
		With dgvEmp
			.OptionsBehavior.AllowAddRows = DefaultBoolean.False
			.OptionsBehavior.AllowDeleteRows = DefaultBoolean.False
			.OptionsBehavior.EditingMode = GridEditingMode.Inplace
			.OptionsBehavior.EditorShowMode = EditorShowMode.Default
			.OptionsSelection.MultiSelect = True
			.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
			.OptionsCustomization.AllowSort = False
		End With
	End Sub

	Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
		Thrilldown()
	End Sub
	''' <summary>
	''' Selects every tab page of the three tab controls from last to first, so each page has been
	''' shown once. Each control ends on its first page.
	''' </summary>
	Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
		For iList = tabList.TabPages.Count - 1 To 0 Step -1
			tabList.SelectedTabPageIndex = iList
			For iCommon = tabCommon.TabPages.Count - 1 To 0 Step -1
				tabCommon.SelectedTabPageIndex = iCommon
			Next
			For iDetail As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
				tabDetail.SelectedTabPageIndex = iDetail
			Next
		Next

	End Sub

	''' <summary>
	''' Grids and lookups are configured before the find bar loads and runs its default search, and
	''' header bindings are attached last. List.MenuID must be set before any of these run.
	''' </summary>
	Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
		List.MenuID = MenuAllow.MenuID


		GridList()
		GridItem()
		GridEmp()
		ComboLoad()
		FindBarLoad()
		DataBind()
		' The record-id box stays bound but has zero width, so its TextChanged can still drive
		' detail loading.
		txtMRowID.Width = 0

		JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
	End Sub

	''' <summary>
	''' Detail rows reload on record change only while browsing and only when the document page is
	''' visible; the list page skips the load until the page is opened.
	''' </summary>
	Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
		If iStatus > 1 Then Exit Sub
		If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
		DetailLoad()
	End Sub
	''' <summary>
	''' The list grid's filter applies only on the list page and only while not editing. Opening the
	''' document page loads the details unless a record is being edited.
	''' </summary>
	Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
		Select Case tabList.SelectedTabPage.Name
			Case pageList.Name
				dgvList.ActiveFilterEnabled = iStatus <= 1
			Case pageDoc.Name
				dgvList.ActiveFilterEnabled = False
				If iStatus > 1 Then Exit Sub
				DetailLoad()
		End Select
	End Sub
	Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
		' Any reload of the list resets the status to 1 when rows exist, or to 0 when it is empty.
		iStatus = IIf(List.ListCount > 0, 1, 0)
	End Sub
	Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
		tabList.SelectedTabPage = pageDoc
	End Sub
	Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
		DataFind()
	End Sub
	''' <summary>
	''' Choosing a department sets the branch combo to that department's BranchID.
	''' </summary>
	Private Sub slkDepartID_TextChanged(sender As Object, e As EventArgs) Handles slkDepartID.TextChanged
		cmbBranchID.Text = slkDepartID.GetColumnValue("BranchID")
	End Sub
	''' <summary>
	''' Works only while browsing. A button tagged Task opens the task panel for the current record,
	''' and any other tag opens the entry panel with the branch and record id.
	''' </summary>
	Private Sub CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grbList.CustomButtonClick
		If iStatus <> 1 Then Return
		Dim _Value = e.Button.Properties.Tag
		If _Value = "Task" Then
			Dim _TaskPara As New AP_clsTasks
			With _TaskPara
				.IsRef = False
				.MenuID = MenuAllow.MenuID
				.MRowID = txtMRowID.Text
				.EntryID = slkDepartID.Text
			End With
			AP.Func.AP_ShowTaskPanel(_TaskPara)
		Else
			Dim _ParaFR As New JS_ParaFR
			With _ParaFR
				.MenuID = MenuAllow.MenuID
				.OptionText = Me.Text
				.BranchID = cmbBranchID.Text
				.MRowID = txtMRowID.Text
				.SessionID = ""
			End With
			AP.Func.AP_ShowEntryPanel(_ParaFR, tabList)
		End If

	End Sub
	''' <summary>
	''' Runs before delete, edit and save. It switches to the document page and passes the current
	''' status, record id, branch and work date to the action bar before ActionBarGet.
	''' </summary>
	Private Sub SetActionBar()
		tabList.SelectedTabPage = pageDoc
		List.MRowID = txtMRowID.Text
		With JS_ActionBar1
			.iRange = 2
			.IsAllow = True
			.Info.iSave = iStatus
			.Info.Trans.TransID = MenuAllow.MenuID
			.Info.MRowID = List.MRowID
			.Info.BranchID = cmbBranchID.Text
			.Info.DocumentDate = cldWorkDate.DateTime()
			.ActionBarGet()
		End With
	End Sub

	Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
		dgvList.ActiveFilterEnabled = False

		List.ListAdd()
		iStatus = 2
		tabList.SelectedTabPage = pageDoc
		DetailLoad()

	End Sub
	Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
		SetActionBar()
	End Sub
	''' <summary>
	''' A sender tagged Deny stops the delete. After a successful delete, the binding keeps the same
	''' index when it still exists and otherwise moves to the last row. For example, deleting
	''' position 4 of 5 rows leaves 4, so it moves to index 3.
	''' </summary>
	Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
		If sender.Tag.Equals("Deny") Then Exit Sub
		List.MRowID = txtMRowID.Text
		If List.ListDel Then
			List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
			List.ListData.AcceptChanges()
			iStatus = IIf(List.ListCount > 0, 1, 0)
			If JS_ActionBar1.PositionOld < List.ListBind.Count Then
				List.ListBind.Position = JS_ActionBar1.PositionOld
			Else
				List.ListBind.MoveLast()
			End If
			If iStatus = 0 Then
				DetailLoad()
			End If
		End If
	End Sub
	Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
		SetActionBar()
	End Sub
	Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
		If sender.Tag.Equals("Deny") Then Exit Sub
		tabList.SelectedTabPage = pageDoc
		List.ListEdit()
		iStatus = 3
	End Sub
	''' <summary>
	''' When several list rows are selected and the document page is active, the current record id
	''' is passed. With several rows selected on the list page, it is left empty. With one or no
	''' selection, the current id is always used.
	''' </summary>
	Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
		Dim _MRowID = ""
		If dgvList.GetSelectedRows().Count > 1 Then
			If tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
				_MRowID = txtMRowID.Text
			End If
		Else
			_MRowID = txtMRowID.Text
		End If
		List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, _MRowID, "MRowID")
		List.MenuID = MenuAllow.MenuID
		List.ListPrint()
	End Sub

	Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
		SetActionBar()
	End Sub
	''' <summary>
	''' A new SessionID is created for every save. Items, employees and the header are saved in that
	''' order, and the first failure stops the rest. Only a successful header save returns to
	''' browsing and reloads the details.
	''' </summary>
	Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
		If Not BefSave(0) Then Return
		With List
			.SessionID = JS_Funs.JS_NewID()
			.MRowID = txtMRowID.Text
			If Not .ItemSave() Then Exit Sub
			If Not .EmpSave() Then Exit Sub
			If .ListSave() Then
				iStatus = 1
				DetailLoad()
			End If
		End With

	End Sub
	''' <summary>
	''' Undoing an add removes the new row at the current position and falls back to status 0 or 1
	''' by remaining count. Undoing an edit rejects header changes and calls ListEdit again.
	''' </summary>
	Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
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
				List.ListData.RejectChanges()
				List.ListEdit()
				iStatus = 1
		End Select
		DetailLoad()
	End Sub
	''' <summary>
	''' On every status change, errors are cleared and the tool popup is closed. The list grid, find
	''' bar and detail sorting follow CanClose. The detail grids become read-only unless iStatus is
	''' above 1, and their filters and sorting are cleared. Focus then moves to the first field for
	''' add or edit.
	''' </summary>
	Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
		JS_Common.JS_ErrorPro.Clear()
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
		With dgvEmp
			.OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
			.OptionsView.ShowAutoFilterRow = True
			.OptionsCustomization.AllowSort = CanClose
			.OptionsBehavior.AllowAddRows = DefaultBoolean.False
			.ActiveFilter.Clear()
			.ClearSorting()
		End With

		Select Case iStatus
			Case 1
			Case 2
				slkDepartID.Focus()
			Case 3
				cldWorkDate.Focus()

		End Select
	End Sub
	Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
		Select Case Sender.Tag
			Case "Copy"
				Copy()

		End Select
	End Sub

	Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
		If e.KeyCode = Keys.N Then
			Copy()
		End If
	End Sub
	''' <summary>
	''' Copy needs the add action to be enabled and the form to be browsing. It sets status 2 before
	''' ListCopy.
	''' </summary>
	Private Sub Copy()
		If Not JS_ActionBar1.AddEnable Then Exit Sub
		If iStatus <> 1 Then Exit Sub
		tabList.SelectedTabPage = pageDoc
		iStatus = 2
		List.ListCopy()

	End Sub
	''' <summary>
	''' The Tool header button toggles the popup. Its buttons are enabled only while editing, and
	''' the item or series picker is also disabled when iItemWork hides that column set.
	''' </summary>
	Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
		Select Case e.Button.Tag
			Case "Tool"
				flpTools.Options.CloseOnHidingOwner = False
				flpTools.Options.CloseOnOuterClick = True
				If flpTools.IsPopupOpen Then
					flpTools.HidePopup()
				Else
					flpTools.ShowPopup()
					btnExcel.Enabled = iStatus > 1
					btnItem.Enabled = iStatus > 1 AndAlso Not HT.iItemWork = 2
					btnSeries.Enabled = iStatus > 1 AndAlso Not HT.iItemWork = 1
					btnEmp.Enabled = iStatus > 1
				End If

		End Select
	End Sub
	''' <summary>
	''' The popup is kept open while the dialog runs. Each chosen employee becomes a new employee
	''' row, and the dialog is disposed on both OK and cancel.
	''' </summary>
	Private Sub btnEmp_Click(sender As Object, e As EventArgs) Handles btnEmp.Click
		If Not BefSave(1) Then Exit Sub
		flpTools.Options.CloseOnOuterClick = False

		Dim _frm As New HR.HR_frmEmpMulti
		With _frm
			.MenuAllow = MenuAllow.Clone
			.BranchID = cmbBranchID.Text
			.DepartID = slkDepartID.Text
			If .ShowDialog = Windows.Forms.DialogResult.OK Then
				For i = 0 To .Listed.Count - 1
					Dim _Rows = List.EmpNew()
					_Rows("EmpRowID") = .Listed(i).EmpRowID
					_Rows("EmpID") = .Listed(i).EmpID
					_Rows("EmpName") = .Listed(i).EmpName
				Next
				tabDetail.SelectedTabPage = pageEmp
			End If
			.Dispose()
		End With
		flpTools.Options.CloseOnOuterClick = True
	End Sub
	Private Sub btnSeries_Click(sender As Object, e As EventArgs) Handles btnSeries.Click
		If Not BefSave(1) Then Exit Sub
		flpTools.Options.CloseOnOuterClick = False
		Dim _frm As New AP_frmPrintList
		With _frm
			.Listed.FilterID = "CLID"
			.Listed.ListID = "CLID"
			.Listed.Except = "(IsLocked=0)"
			.Listed.IsMultiSelect = True

			If .ShowDialog = Windows.Forms.DialogResult.OK Then
				' Rows with neither SeriesID nor ItemID are removed before and after filling the new ones.
				List.ItemDelEmpty()
				For Each _Row As DataRow In .Listed.DataSaved.Rows
					List.ItemNew()
					' Setting the value through the grid raises CellValueChanged, which fills
					' SeriesName1 and UMID and may append a blank row. The following ItemDelEmpty
					' removes such rows.
					dgvItem.SetRowCellValue(List.ItemData.Rows.Count - 1, "SeriesID", _Row("PrintID"))
				Next

				List.ItemDelEmpty()
			End If
		End With

		flpTools.Options.CloseOnOuterClick = True
	End Sub
	Private Sub btnItem_Click(sender As Object, e As EventArgs) Handles btnItem.Click
		If Not BefSave(1) Then Exit Sub
		flpTools.Options.CloseOnOuterClick = False
		' The picker lists unlocked items whose iItem is 0, 7 or 8. Each selection is written
		' through the grid so the row's name and unit are filled, and empty rows are then removed.
		Dim _frm As New AP_frmItemMulti
		With _frm
			.List.ListID = "CLI"
			.List.FilterID = "CLI"
			.List.MenuID = "CLI"
			.List.Except = "((IsLocked=0) AND (iItem IN (0,7,8)))"

			If .ShowDialog = Windows.Forms.DialogResult.OK Then
				Dim _Listed = .SelectedList
				For iList As Integer = 0 To _Listed.Count - 1
					List.ItemNew()
					dgvItem.SetRowCellValue(List.ItemData.Rows.Count - 1, "ItemID", _Listed(iList))
				Next
				List.ItemDelEmpty()
				tabDetail.SelectedTabPage = pageDetail
			End If
		End With
		flpTools.Options.CloseOnOuterClick = True
	End Sub
	''' <summary>
	''' After an import, both detail tables are rebuilt and the grids are rebound to them, with a
	''' wait form shown during the work.
	''' </summary>
	Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
		If Not BefSave(1) Then Exit Sub
		flpTools.Options.CloseOnOuterClick = False

		Dim _frm As New AP_ImportExcel With {.Excel = "HT24D.xlsx"}
		If _frm.ShowDialog = Windows.Forms.DialogResult.OK Then
			JS_Funs.JS_WaitFormShow()
			List.ItemExcel()
			List.Emp_Excel()
			dgcItem.DataSource = List.ItemData
			dgcEmp.DataSource = List.EmpData
			JS_Funs.JS_WaitFormClose()
		End If
		flpTools.HidePopup()
		flpTools.Options.CloseOnOuterClick = True
	End Sub
	''' <summary>
	''' The Excel menu item opens the import form, and the list is searched again only when it
	''' returns OK.
	''' </summary>
	Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
		Select Case sender.Tag
			Case "Excel"
				Dim _frm As New HT_frmImport
				With _frm
					.MenuAllow = MenuAllow
					If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
						DataFind()
					End If
				End With

		End Select
	End Sub
End Class
