' A form for browsing and entering asset record documents. It pairs a header bound to
' List.ListBind with a detail grid bound to List.ItemData. Load configures the grids, combos, find
' bar and bindings, and each find fills the list grid and action bar through DataFind. The shared
' iStatus value drives behaviour: it is 0 with no rows and 1 while browsing, and the handlers here
' set it to 2 on add or copy and 3 on edit. StatusChanged then enables or locks the controls to
' match. Saving runs BefSave(0) first, then ItemSave, then ListSave, and ListSave runs only if
' ItemSave succeeded. Option Compare Text makes string comparisons here case-insensitive, such as
' the "Copy" tag test.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.AD
Imports Welvotro.Libs
Imports Welvotro.EV
Public Class FA_frmRecord
	''' <summary>
	''' Single instance whose ListBind, ListData and ItemData are bound once in DataBind and
	''' GridItem; assigning a new object would leave those bindings on the old one.
	''' </summary>
	Private Property List As FA_clsRecord = New FA_clsRecord
#Region "Grid"
	Private Sub GridList()
		'[Danh sách]
		With New JS_GridLayout
			' The detail grid uses MenuID & "I", so the two saved layouts stay separate.
			.GridID = MenuAllow.MenuID
			.GridView = dgvList
			.GridLayout()
		End With
		With dgvList
			.OptionsSelection.MultiSelect = True
			.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
			.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
		End With
	End Sub
#End Region
#Region "Find Bar"
	Private Sub FindBarLoad()
		Dim mFind As New JS_Find
		With mFind
			.DataField = "PeriodID"
			.DataFunc = "Like"
			' Default filter limits the list to documents whose PeriodID is Like the current
			' JS_PeriodID.
			.DataValue = JS_PeriodID
		End With
		With JS_FindBar1
			.FindDefaultAdd(mFind)
			.Except = ""
			' Non-admins cannot see rows with A.iSPC above 1 that another user created; each
			' single quote in the login ID is doubled before being placed in the SQL text.
			If Not JS_IsAdmin Then .Except += " (NOT ((A.iSPC>1) AND (G.CreatorID<>'" & Replace(JS_LoginID, "'", "''") & "')))"
			' FindLoad must run before Find so the stored criteria for this menu are in place.
			.FindLoad(MenuAllow.MenuID)
			.Find()
		End With
	End Sub
#End Region
#Region "Combo"
	Private Sub ComboLoad()
		'Chi nhánh
		With New AD_cmbBranchList
			.MenuID = MenuAllow.MenuID
			.Combo = cmbBranchID
			.IsAllow = True
			.iMRP = 1
			.Where = " WHERE (IsLocked=0)"
			.DataLoad()
		End With
		'Đối tượng
		With New CL_cmbObjectList
			.Combo = cmbDepartID
			.Where = " WHERE (IsLocked=0) AND (IsDepartment=1)"
			.DataLoad()
		End With
		With New AP_cmbSystemList
			.Combo = cmbiData
			.FilterID = "iData"
			.DataLoad()
		End With
		With New AP_cmbSystemList
			.Combo = cmbiApp
			.FilterID = "iApp"
			.DataLoad()
		End With
		With New AP_cmbSystemList
			.Combo = cmbiClosed
			.FilterID = "iClosed"
			.DataLoad()
		End With
	End Sub
#End Region
#Region "Data"
	Private Sub DataBind()
		' All header controls bind to the same ListBind with formatting on, so moving its position
		' refreshes every field; txtMRowID changing is what triggers DetailLoad.
		txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
		txtRecordID.DataBindings.Add(New Binding("Text", List.ListBind, "RecordID", True))
		cldRecordDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "RecordDate", True))

		cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
		cmbDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))

		cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
		cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
		cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))

		txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
		txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
	End Sub
	''' <summary>
	''' The same binding source is given to the grid and the action bar so both share one current
	''' position; a new grid source also raises dgvList_DataSourceChanged, which resets iStatus.
	''' </summary>
	Private Sub DataFind(ByVal _Where As String)
		'[List]
		List.ListLoad(_Where)
		dgcList.DataSource = List.ListBind
		JS_ActionBar1.DataSource = List.ListBind
	End Sub
	Private Sub DetailLoad()
		' Until IsShowed is true, binding events raised during Load do not fetch detail rows.
		If Not IsShowed Then Exit Sub
		List.ItemLoad()
		dgcItem.DataSource = List.ItemData
	End Sub
#End Region
#Region "ActionBar"
	''' <summary>
	''' Called from the *Bef handlers so the action bar gets the current status, MRowID, branch and
	''' date before it decides on delete, edit or save.
	''' </summary>
	Private Sub SetActionBar()
		tabList.SelectedTabPage = pageDoc
		With JS_ActionBar1
			.iRange = 1
			.IsAllow = True
			.Info.iSave = iStatus
			.Info.Trans.TransID = MenuAllow.MenuID
			.Info.MRowID = txtMRowID.Text
			.Info.BranchID = cmbBranchID.Text
			.Info.DocumentDate = cldRecordDate.DateTime
			.ActionBarGet()
		End With
	End Sub
#End Region
#Region "AutoID"
	''' <summary>
	''' The next number depends on transaction, entry date, iData and branch; ListWrite then pushes
	''' the new text into the bound header row.
	''' </summary>
	Private Sub SetAutoID()
		With New AD_clsTransAuto
			.TransID = MenuAllow.MenuID
			.EntryDate = cldRecordDate.DateTime
			.iData = cmbiData.Text
			.BranchID = cmbBranchID.Text
			.BankAcnoID = ""
			.ObjectID = ""
			.GetNextID()
			txtRecordID.Text = .NextID
		End With
		List.ListWrite()
	End Sub
#End Region
#Region "BeforeSave"
	''' <summary>
	''' _Step 1 checks only the three header combos (btnAutoID uses this before numbering); _Step 0
	''' runs the full check. Result is never set True, so every jump to Finish shows the ErrorSave
	''' alert and returns False, and success leaves through Return True.
	''' </summary>
	Private Function BefSave(ByVal _Step As Byte) As Boolean
		Dim Result As Boolean = False
		JS_ErrorPro.Clear()
		List.ListWrite()
		List.iSave = iStatus
		' Or (not OrElse) evaluates each call, so all three combos are validated and flagged even
		' when an earlier one fails.
		Dim RTU As Boolean = JS_ErrorValidate(cmbiData)
		RTU = RTU Or JS_ErrorValidate(cmbDepartID)
		RTU = RTU Or JS_ErrorValidate(cmbBranchID)
		If RTU Then GoTo Finish
		If _Step = 1 Then Return True
		' Moving focus and ending current edits commits pending header and grid cell values, so
		' the checks below see what the user typed.
		txtMemo2.Focus()
		BindingContext(List.ListData).EndCurrentEdit()
		BindingContext(List.ItemData).EndCurrentEdit()
		If JS_ErrorValidate(txtMemo1) Then GoTo Finish
		' A document with no detail rows is refused before the per-row checks run.
		If dgvItem.RowCount <= 0 Then
			With JS_Msg
				.Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
				.Msg2 = "Please input detail data"
			End With
			JS_ActionBar1.Msg = JS_Msg
			GoTo Finish
		End If
		If Not IsCheckDetail() Then GoTo Finish
		' An empty record number is generated before validation and the duplicate test, so a blank
		' number never reaches ListExists.
		If txtRecordID.Text.Equals("") Then SetAutoID()
		If JS_ErrorValidate(txtRecordID) Then GoTo Finish
		' ListExists reporting a match marks txtRecordID as a duplicate and stops the save.
		If List.ListExists() Then
			JS_ErrorPro.SetIconAlignment(txtRecordID, ErrorIconAlignment.MiddleLeft)
			JS_ErrorPro.SetError(txtRecordID, "Số chứng từ bị trùng.")
			GoTo Finish
		End If
		Return True
Finish:
		If Not Result Then AP_ShowAlertPanel("ErrorSave")
		Return Result
	End Function
	''' <summary>
	''' Clears old row errors, then flags each row whose RmAmt is below zero and reveals that
	''' column; rows with an empty AssetID are skipped. Returns False when any row of ItemData
	''' carries an error.
	''' </summary>
	Private Function IsCheckDetail() As Boolean
		IsCheckDetail = True
		dgvItem.ErrorReset()
		' Commits ItemData row states before checking, so the errors set below attach to unchanged
		' rows.
		List.ItemData.AcceptChanges()
		With List.ItemData
			For i As Integer = 0 To .Rows.Count - 1
				.Rows(i).ClearErrors()
				If .Rows(i)("AssetID").Equals("") Then Continue For
				If .Rows(i)("AssetID").Equals("") Then
					.Rows(i).SetColumnError("AssetID", "Ô (Cell) này bắt buộc nhập.")
					dgvItem.Columns("AssetID").Visible = True
				End If
				If .Rows(i)("RmAmt") < 0 Then
					.Rows(i).SetColumnError("RmAmt", "Giá trị còn lại phải >=0.")
					dgvItem.Columns("RmAmt").Visible = True
				End If
				If .Rows(i).HasErrors Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
			Next i
			If .HasErrors Then IsCheckDetail = False
		End With
	End Function
#End Region
#Region "Detail Grid"
	''' <summary>
	''' Sorting is disabled so grid order follows ItemData; the AssetID column editor is filled with
	''' assets whose F.BranchID3 is not empty.
	''' </summary>
	Private Sub GridItem()
		dgcItem.Dock = DockStyle.Fill
		With New JS_GridLayout
			.GridID = MenuAllow.MenuID & "I"
			.GridView = dgvItem
			.GridLayout()
		End With
		With dgvItem
			.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
			.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
			.OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
			.OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
			.OptionsSelection.MultiSelect = True
			.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
			.OptionsCustomization.AllowSort = False
		End With
		' TryCast yields Nothing if the column editor is not a JS_ComboX.
		Dim cmb As JS_ComboX = TryCast(dgvItem.Columns("AssetID").ColumnEdit, JS_ComboX)
		With New FA_cmbAssetList
			.ComboX = cmb
			.Where = " WHERE (F.BranchID3<>'')"
			.DataLoad()
		End With
	End Sub
	''' <summary>
	''' Adds a blank row only while adding or editing (iStatus above 1), and only when there are no
	''' rows or the focused row is the last one.
	''' </summary>
	Private Sub ItemAddRow()
		If iStatus <= 1 Then Exit Sub
		If List.ItemData Is Nothing Then Exit Sub
		List.ItemData.AcceptChanges()
		dgvItem.UpdateTotalSummary()
		If dgvItem.RowCount > 0 Then
			If dgvItem.FocusedRowHandle < dgvItem.RowCount - 1 Then Exit Sub
			If JS_IsNull(dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "AssetID").Equals(""), "") Then Exit Sub
		End If
		ItemNew()
	End Sub
	Public Function ItemNew() As DataRow
		Dim dR = List.ItemNew()
		Return dR
	End Function
	''' <summary>
	''' Picking an asset copies CardID and AssetName1 from the combo's source row and may append a
	''' new row. Changing FaAmt or DepAmt recomputes RmAmt, e.g. 100 - 30 gives 70; a negative
	''' result is later rejected by IsCheckDetail.
	''' </summary>
	Private Sub dgvItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
		If iStatus <= 1 Then Exit Sub
		Dim dR = dgvItem.GetDataRow(e.RowHandle)
		Select Case e.Column.Name
			Case "AssetID"
				Dim cmb = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
				' Without a JS_ComboX editor, or with no matching source row, the detail row is
				' left unchanged.
				If cmb Is Nothing Then Exit Sub
				Dim _Value As String = Convert.ToString(dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name))
				Dim dDR = cmb.GetDataSourceRowByKeyValue(_Value)
				If dDR Is Nothing Then Exit Sub
				With dR
					.Item("CardID") = dDR.Item("CardID")
					.Item("AssetName1") = dDR.Item("AssetName1")
				End With
				ItemAddRow()
			Case "FaAmt", "DepAmt"
				With dR
					.Item("RmAmt") = .Item("FaAmt") - .Item("DepAmt")
				End With
		End Select
	End Sub
	Private Sub dgvItem_Click(sender As Object, e As EventArgs) Handles dgvItem.Click
		ItemAddRow()
	End Sub
	Private Sub dgcItem_SetAddRow() Handles dgcItem.SetAddRow
		ItemAddRow()
	End Sub
	''' <summary>
	''' Tab or Enter on the last header memo moves straight into the detail grid.
	''' </summary>
	Private Sub txtMemo2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMemo2.KeyDown
		Select Case e.KeyCode
			Case Keys.Tab, Keys.Enter
				dgvItem.IsEnterFocus = True
				dgcItem.SetFocus()
		End Select
	End Sub
#End Region
#Region "Control Event"
	''' <summary>
	''' Visits each tab page from last to first, so the first page ends selected, and opens then
	''' closes the flyout once.
	''' </summary>
	Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
		For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
			tabList.SelectedTabPageIndex = i
		Next
		For i As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
			tabDetail.SelectedTabPageIndex = i
		Next
		FlyoutPanel.ShowPopup()
		FlyoutPanel.HidePopup()
	End Sub
	Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
		Select Case e.KeyCode
			Case Keys.F8
				dgcItem.SetFocus()
		End Select
	End Sub
	''' <summary>
	''' EntryBarLoad runs first so the flyout exists before any handler can show it; DataBind runs
	''' after the combos are loaded.
	''' </summary>
	Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		EntryBarLoad()
		GridList()
		GridItem()
		ComboLoad()
		FindBarLoad()
		DataBind()
		' Zero width hides the key box but keeps it bound, so its TextChanged still fires on every
		' navigation.
		txtMRowID.Width = 0
		' The "Copy" tag added here is what JS_ActionBar1_MenuClick matches.
		JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
	End Sub
	''' <summary>
	''' Reacts only while browsing on the document page; the renumber button needs status 1 and a
	''' branch whose IsEdit is true.
	''' </summary>
	Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
		If iStatus > 1 Then Exit Sub
		If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
		btnAutoID.Enabled = (iStatus = 1) AndAlso CType(cmbBranchID.GetColumnValue("IsEdit"), Boolean)
		DetailLoad()
	End Sub
	Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
		Select Case tabList.SelectedTabPage.Name
			Case pageList.Name
				' The list filter stays active only while browsing; it is switched off whenever
				' the document page is shown.
				dgvList.ActiveFilterEnabled = (iStatus <= 1)
			Case pageDoc.Name
				dgvList.ActiveFilterEnabled = False
				If iStatus > 1 Then Exit Sub
				DetailLoad()
		End Select
	End Sub
	Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
		' 1 when the list has rows, 0 when empty.
		iStatus = CType(IIf(List.ListCount > 0, 1, 0), Byte)
	End Sub
	Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
		tabList.SelectedTabPage = pageDoc
	End Sub
	Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
		DataFind(JS_FindBar1.Where)
	End Sub
	Private Sub cmbDepartID_TextChanged(sender As Object, e As EventArgs) Handles cmbDepartID.TextChanged
		txtDepartName.Text = cmbDepartID.GetColumnValue("ObjectName1")
	End Sub
	Private Sub cmbiData_TextChanged(sender As Object, e As EventArgs) Handles cmbiData.TextChanged
		txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
	End Sub
	Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
		txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
	End Sub
	Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
		txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
	End Sub
	''' <summary>
	''' While browsing, opens the renumber dialog for the saved record and applies EntryID2 only on
	''' OK. Otherwise it validates the header with BefSave(1) and generates a fresh number.
	''' </summary>
	Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
		If iStatus = 1 Then
			With New AP_frmReID
				.TransID = MenuAllow.MenuID
				.TransName = Me.Text
				.MRowID = txtMRowID.Text
				.EntryID1 = txtRecordID.Text
				.MaxLen = txtRecordID.Properties.MaxLength
				If .ShowDialog() = Windows.Forms.DialogResult.OK Then txtRecordID.Text = .EntryID2
			End With
			Exit Sub
		End If
		If Not BefSave(1) Then Exit Sub
		SetAutoID()
	End Sub
	''' <summary>
	''' The entry flyout opens only while browsing and reloads EntryBar for the current menu, branch
	''' and MRowID each time it opens.
	''' </summary>
	Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles JS_GroupControl1.CustomButtonClick
		If iStatus <> 1 Then Exit Sub
		If FlyoutPanel.IsPopupOpen Then
			FlyoutPanel.HidePopup()
		Else
			FlyoutPanel.ShowPopup()
			'EntryBar
			With EntryBar
				.MenuID = MenuAllow.MenuID
				.BranchID = cmbBranchID.Text
				.MRowID = txtMRowID.Text
				.DataLoad()
			End With
		End If
	End Sub
	''' <summary>
	''' The filter is turned off so the new row cannot be hidden; DetailLoad then shows the new
	''' document's detail.
	''' </summary>
	Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
		dgvList.ActiveFilterEnabled = False
		iStatus = 2
		List.ListAdd()
		DetailLoad()
		SetActionBar()
	End Sub
	Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
		SetActionBar()
	End Sub
	''' <summary>
	''' A "Deny" tag means the action bar refused the delete. After removal the position stays at
	''' the old index or moves to the last row, e.g. deleting index 4 of 5 rows leaves 4 rows and
	''' moves to index 3.
	''' </summary>
	Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
		If sender.Tag.Equals("Deny") Then Exit Sub
		If List.ListDel() Then
			List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
			' Accepting changes keeps the removed row from lingering as a pending deletion that a
			' later RejectChanges in Undo would restore.
			List.ListData.AcceptChanges()
			iStatus = CType(IIf(List.ListCount > 0, 1, 0), Byte)
			If JS_ActionBar1.PositionOld < List.ListBind.Count Then
				List.ListBind.Position = JS_ActionBar1.PositionOld
			Else
				List.ListBind.MoveLast()
			End If
			' With no rows left, no row change raises txtMRowID_TextChanged, so the detail is
			' cleared explicitly.
			If iStatus = 0 Then DetailLoad()
		End If
	End Sub
	Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
		SetActionBar()
	End Sub
	Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
		If sender.Tag.Equals("Deny") Then Exit Sub
		' The header row's iApp is set to 3 when editing starts; ListRead then refreshes the form
		' from the row.
		List.ListEdit()
		DetailLoad()
		iStatus = 3
		With List.ListPosition()
			.Item("iApp") = 3
		End With
		List.ListRead()
	End Sub
	Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
		List.ListPrint()
	End Sub
	Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
		SetActionBar()
	End Sub
	''' <summary>
	''' Each attempt gets a new SessionID. The header is saved only after the items save, and
	''' success returns to browse status with the detail reloaded.
	''' </summary>
	Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
		If Not BefSave(0) Then Exit Sub
		With List
			.SessionID = JS_NewID()
			If .ItemSave() Then
				If .ListSave() Then
					iStatus = 1
					DetailLoad()
				End If
			End If
		End With
	End Sub
	Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
		' Undoing an add removes the new row at Position; the status falls to 0 when that row was
		' the only one. Undoing an edit rejects header changes and reloads via ListEdit.
		Select Case iStatus
			Case 2
				If List.ListCount <= 1 Then
					iStatus = 0
				Else
					iStatus = 1
				End If
				List.ListBind.RemoveAt(JS_ActionBar1.Position)
				List.ListData.AcceptChanges()
			Case 3
				iStatus = 1
				List.ListData.RejectChanges()
				List.ListEdit()
		End Select
		' When the position is already PositionOld, no row change fires, so the detail must be
		' reloaded directly.
		If List.ListBind.Position = JS_ActionBar1.PositionOld Then
			DetailLoad()
		Else
			List.ListBind.Position = JS_ActionBar1.PositionOld
		End If
	End Sub
	Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
		JS_ErrorPro.Clear()
		flpTools.HidePopup()
		FlyoutPanel.HidePopup()
		btnAutoID.Enabled = False
		' CanClose decides whether the list, find bar and detail sorting stay usable.
		dgcList.Enabled = CanClose
		JS_FindBar1.Enabled = CanClose
		' The iData combo stays locked unless SetupAP.IsDual.
		If Not SetupAP.IsDual Then cmbiData.Enabled = False
		With dgvItem
			' Detail cells are editable only while adding or editing.
			.OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
			.OptionsView.ShowAutoFilterRow = True
			.OptionsCustomization.AllowSort = CanClose
			.ActiveFilter.Clear()
			.ClearSorting()
		End With
		Select Case iStatus
			Case 1  'Thường
				btnAutoID.Enabled = CType(cmbBranchID.GetColumnValue("IsEdit"), Boolean)
			Case 2  'Thêm mới
				tabList.SelectedTabPage = pageDoc
				btnAutoID.Enabled = True
				txtRecordID.Enabled = True
				' txtRecordID was just enabled, so focus always lands on it here.
				If txtRecordID.Enabled Then txtRecordID.Focus() Else cldRecordDate.Focus()
			Case 3  'Hiệu chỉnh
				tabList.SelectedTabPage = pageDoc
				txtRecordID.Enabled = False
				cldRecordDate.Focus()
		End Select
	End Sub
	Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
		Dim mTag As Object = Sender.Tag
		If mTag = "Copy" Then Copy()
	End Sub
	Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
		If e.KeyCode = Keys.N Then Copy()
	End Sub
	''' <summary>
	''' Copy needs add permission and an existing record. It switches to add mode, then ends editing
	''' on each copied detail row so its values are committed.
	''' </summary>
	Private Sub Copy()
		If Not JS_ActionBar1.AddEnable Then Exit Sub
		If iStatus <= 0 Then Exit Sub
		tabList.SelectedTabPage = pageDoc
		iStatus = 2
		List.ListCopy()
		For i As Integer = 0 To List.ItemData.Rows.Count - 1
			List.ItemData.Rows(i).EndEdit()
		Next
	End Sub
#End Region
#Region "Flyout"
	Private Property FlyoutPanel As New DevExpress.Utils.FlyoutPanel
	Private Property EntryBar As New AP_EntryBar
	''' <summary>
	''' Builds the flyout at runtime: EntryBar fills it and it slides over tabList; the three
	''' EntryBar events are wired here.
	''' </summary>
	Private Sub EntryBarLoad()
		With EntryBar
			.Name = "EntryBar"
			.Dock = DockStyle.Fill
			.Location = New System.Drawing.Point(0, 0)
			.Size = New System.Drawing.Size(250, 459)
			.TabIndex = 0
		End With
		AddHandler EntryBar.ButtonBefClick, AddressOf ButtonBefClick
		AddHandler EntryBar.ButtonAftClick, AddressOf ButtonAftClick
		AddHandler EntryBar.EntryStatusChanged, AddressOf EntryStatusChanged
		With FlyoutPanel
			.Controls.Add(EntryBar)
			.Location = New System.Drawing.Point(164, 0)
			.Name = "FlyoutPanel1"
			.Options.AnchorType = CType(5, DevExpress.Utils.Win.PopupToolWindowAnchor)
			.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.Slide
			.Options.CloseOnHidingOwner = False
			.Options.CloseOnOuterClick = True
			.OwnerControl = tabList
			.ParentForm = Me
			.Size = New System.Drawing.Size(250, 459)
			.TabIndex = 1
		End With
	End Sub
	''' <summary>
	''' The flyout stays open while an EntryBar button runs; ButtonAftClick restores closing on
	''' outer clicks.
	''' </summary>
	Private Sub ButtonBefClick(sender As Object, e As EventArgs)
		FlyoutPanel.Options.CloseOnOuterClick = False
	End Sub
	Private Sub ButtonAftClick(sender As Object, e As EventArgs)
		FlyoutPanel.Options.CloseOnOuterClick = True
	End Sub
	''' <summary>
	''' Writes EntryBar's iClosed and iApp back into the bound combos and commits them to the
	''' current row with EndEdit.
	''' </summary>
	Private Sub EntryStatusChanged(sender As Object, e As EventArgs)
		cmbiClosed.Text = EntryBar.iClosed
		cmbiApp.Text = EntryBar.iApp
		List.ListBind.EndEdit()
	End Sub
#End Region
#Region "FlowLayoutPanel"
	''' <summary>
	''' Toggles the tools popup; btnGet is usable only while adding or editing.
	''' </summary>
	Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
		flpTools.Options.CloseOnHidingOwner = False
		flpTools.Options.CloseOnOuterClick = True
		If flpTools.IsPopupOpen Then
			flpTools.HidePopup()
		Else
			flpTools.ShowPopup()
			btnGet.Enabled = (iStatus > 1)
		End If
	End Sub
	''' <summary>
	''' The grid is rebound after ItemGet so it shows the ItemData now held by List.
	''' </summary>
	Private Sub btnGet_Click(sender As Object, e As EventArgs) Handles btnGet.Click
		List.ItemGet()
		dgcItem.DataSource = List.ItemData
	End Sub
#End Region
End Class
