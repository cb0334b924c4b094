' Event handlers for a purchase document form with a master list and a detail grid, all steered by
' the shared iStatus mode. The code treats iStatus as 0 for no rows, 1 for browsing a record, 2
' for adding and 3 for editing, and most handlers that write to the record stop unless iStatus is
' above 1. Combo choices copy lookup columns into the current master row through List.ListSet, and
' detail grid edits go through Calc.CalcAmt. Action bar events change iStatus, and StatusChanged
' then enables, locks and focuses controls. Saving writes Dev, then the detail, then the master
' under one session ID.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraPrinting

Partial Public Class FA_frmPurchase
	Inherits JS_Form

	''' <summary>
	''' Popup toggled by the group control's custom button; Me_Shown opens and closes it once, and
	''' StatusChanged closes it on every mode change.
	''' </summary>
	Private WithEvents FlyoutPanel As New DevExpress.Utils.FlyoutPanel
	Private WithEvents EntryBar As New AP_EntryBar

#Region " Grid Events "
	''' <summary>
	''' Reacts only while adding or editing, so values loaded by DetailLoad in browse mode are never
	''' recalculated or overwritten.
	''' </summary>
	Private Sub dgvDetail_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
		If iStatus <= 1 Then Exit Sub
		Dim Rw = dgvDetail.GetDataRow(e.RowHandle)
		Select Case e.Column.Name
			Case "AssetID"
				Dim Cbo = TryCast(dgvDetail.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
				If Cbo Is Nothing Then Exit Sub
				' Convert.ToString turns a null cell into an empty key; a key not found in the
				' combo's data source leaves the row unchanged.
				Dim CurStr As String = Convert.ToString(dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name))
				Dim CurRow = Cbo.GetDataSourceRowByKeyValue(CurStr)
				If CurRow Is Nothing Then Exit Sub
				With Rw
					.Item("CardID") = CurRow("CardID")
					.Item("AssetName") = CurRow("AssetName1")
					.Item("DepDate") = CurRow("DepDate")
					.Item("FaAcctID") = CurRow("FaAcctID")
					.Item("DepAcctID") = CurRow("DepAcctID")
				End With
				' Called after each accepted change, as in the amount branch below and on focus
				' change.
				DetailAddRow()
			Case "InvQty", "CostUnit", "OrglAmt", "BaseAmt", "PercentDis", "OrglAmtDis", "BaseAmtDis", "VatID", _
				"OrglAmtVat", "BaseAmtVat", "OrglAmtTax", "BaseAmtTax", "OrglAmtEcs", "BaseAmtEcs"
				' Any error jumps to ComputeEnd, which shows the message and clears IsCalculating,
				' so the flag is never left set after a failure.
				On Error GoTo ComputeEnd
				' The flag keeps a nested call from starting a second calculation while one is
				' running.
				If Calc.IsCalculating Then Exit Sub
				Calc.IsCalculating = True
				' Currency and rate are read from the header at each edit, so a new rate affects
				' only rows edited afterwards; btnRate recalculates all rows.
				Calc.OrglCalc.OrglID = cmbOrglID.Text
				Calc.OrglCalc.OrglRate = nudOrglRate.Value
				Calc.CalcAmt(Rw, e.Column.Name)
				DetailAddRow()
				dgvDetail.UpdateSummary()
' The normal path also reaches this label; Err.Number is then 0 and no message appears.
ComputeEnd:
				If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation)
				Calc.IsCalculating = False
		End Select
	End Sub

	''' <summary>
	''' Blanks RowID on a copied detail row, the same reset the Copy menu applies to every detail
	''' row.
	''' </summary>
	Private Sub dgvDetail_RowCopied(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDetail.RowCopied
		Dim Row = TryCast(sender, DataRow)
		Row.Item("RowID") = ""
	End Sub

	Private Sub dgvDetail_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles dgvDetail.FocusedRowChanged
		' Focus changes reported while the grid says the mouse is moving are ignored.
		If dgvDetail.MouseMoving Then Return
		DetailAddRow()
	End Sub

	''' <summary>
	''' Clicking an empty detail grid while adding or editing creates the first row, but only after
	''' the BefSave(1) check passes.
	''' </summary>
	Private Sub dgvDetail_Click(sender As Object, e As EventArgs) Handles dgvDetail.Click
		If iStatus <= 1 Then Exit Sub
		If dgvDetail.RowCount > 0 Then Exit Sub
		If Not BefSave(1) Then Return
		DetailAddRow()
	End Sub
#End Region

#Region "Main Events"
	Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
		Thrilldown()
	End Sub

	Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
		' Selects every page of tabCommon and tabDetail under each tabList page, from last to
		' first, so each page is displayed once and all three end on index 0.
		For J = tabList.TabPages.Count - 1 To 0 Step -1
			tabList.SelectedTabPageIndex = J
			For I = tabCommon.TabPages.Count - 1 To 0 Step -1
				tabCommon.SelectedTabPageIndex = I
			Next
			For I = tabDetail.TabPages.Count - 1 To 0 Step -1
				tabDetail.SelectedTabPageIndex = I
			Next
		Next
		FlyoutPanel.ShowPopup()
		FlyoutPanel.HidePopup()
	End Sub

	Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Transaction settings are fetched first and shared with List, before the grids, combos
		' and binding are set up.
		JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
		List.Trans = JS_ActionBar1.Info.Trans
		EntryBarLoad()
		GridList()
		GridDetail()
		ComboLoad()
		FindBarLoad()
		DataBind()
		JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
		' Zero width hides the key box while it stays bound and keeps raising TextChanged.
		txtMRowID.Width = 0
	End Sub
#End Region

#Region " Control Events "
	''' <summary>
	''' A new MRowID means the bound record changed; the detail is reloaded only while browsing and
	''' only when the document page is shown.
	''' </summary>
	Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
		If iStatus > 1 Then Exit Sub
		If tabList.SelectedTabPage Is pageDoc Then
			' Renumbering is offered only for a saved record (iStatus 1) whose branch row has
			' IsEdit set.
			btnAutoID.Enabled = iStatus = 1 AndAlso cmbBranchID.GetColumnValue("IsEdit")
			DetailLoad()
		End If
	End Sub

	Private Sub cldDocumentDate_DateTimeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cldDocumentDate.DateTimeChanged
		If iStatus <= 1 Then Exit Sub
		cldDebtDate.DateTime = cldDocumentDate.DateTime
	End Sub

	Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
		Select Case tabList.SelectedTabPage.Name
			Case pageList.Name
				' The list filter applies only while browsing; during add or edit it stays off so
				' the working row cannot be filtered out.
				dgvList.ActiveFilterEnabled = iStatus <= 1
			Case pageDoc.Name
				dgvList.ActiveFilterEnabled = False
				If iStatus > 1 Then Exit Sub
				DetailLoad()
		End Select
	End Sub
#End Region

#Region " DataList Events "
	Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
		' Replacing the list source resets the mode to 1 when rows exist, otherwise 0.
		iStatus = IIf(List.ListCount > 0, 1, 0)
	End Sub

	Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
		tabList.SelectedTabPage = pageDoc
	End Sub
#End Region

#Region " FindBar Events "
	Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
		DataFind(JS_FindBar1.Where)
	End Sub
#End Region

#Region " Combo Events "
	Private Sub cmbObjectID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbObjectID.TextChanged
		' The name label is refreshed in every mode; master fields change only while adding or
		' editing.
		txtObjectName.Text = cmbObjectID.GetColumnValue("ObjectName1")
		If iStatus <= 1 Then Exit Sub
		List.ListSet("ObjectID", cmbObjectID.GetColumnValue("ObjectID"))
		List.ListSet("DebtObjID", cmbObjectID.GetColumnValue("ObjectID"))
		List.ListSet("DevAddr", cmbObjectID.GetColumnValue("Address1"))
		List.ListSet("CusNationID", cmbObjectID.GetColumnValue("NationID"))
	End Sub

	Private Sub cmbDebtObjID_TextChanged(sender As Object, e As EventArgs) Handles cmbDebtObjID.TextChanged
		txtDebtObjName.Text = cmbDebtObjID.GetColumnValue("ObjectName1")
		If iStatus <= 1 Then Exit Sub
		' The debt object also sets payment terms, currency, invoice name, address, tax code, debt
		' account and the import flag from its lookup row.
		List.ListSet("DebtObjID", cmbDebtObjID.GetColumnValue("ObjectID"))
		List.ListSet("PaymentID", cmbDebtObjID.GetColumnValue("PaymentID"))
		List.ListSet("OrglID", cmbDebtObjID.GetColumnValue("OrglID"))
		List.ListSet("InvName", cmbDebtObjID.GetColumnValue("ObjectName1"))
		List.ListSet("InvAddr", cmbDebtObjID.GetColumnValue("Address1"))
		List.ListSet("InvCode", cmbDebtObjID.GetColumnValue("TaxCode"))
		List.ListSet("DebtAcctID", cmbDebtObjID.GetColumnValue("DebtPayAcctID"))
		List.ListSet("IsImport", cmbDebtObjID.GetColumnValue("IsOversea"))
	End Sub

	Private Sub cmbDevTruckID_TextChanged(sender As Object, e As EventArgs) Handles cmbDevTruckID.TextChanged
		If iStatus <= 1 Then Exit Sub
		List.ListSet("DevTruckID", cmbDevTruckID.GetColumnValue("TruckID"))
		List.ListSet("DevDriver", cmbDevTruckID.GetColumnValue("Driver"))
	End Sub

	Private Sub cmbOrglID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrglID.TextChanged
		' The rate can be edited only for a currency other than VND while a record is open for
		' change; String.Equals compares case-sensitively despite Option Compare Text.
		nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)
		If iStatus <= 1 Then Exit Sub
		List.ListSet("OrglID", cmbOrglID.GetColumnValue("ForgID"))
		List.ListSet("OrglRate", cmbOrglID.GetColumnValue("FixedRate"))
	End Sub

	Private Sub cmbStaffID_TextChanged(sender As Object, e As EventArgs) Handles cmbStaffID.TextChanged
		txtStaffName.Text = cmbStaffID.GetColumnValue("ObjectName1")
	End Sub

	Private Sub cmbiData_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbiData.TextChanged
		txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
	End Sub

	Private Sub cmbiApp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbiApp.TextChanged
		txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
	End Sub

	Private Sub cmbiClosed_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbiClosed.TextChanged
		txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
	End Sub
#End Region

#Region " Click Events "
	Private Sub btnAutoID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAutoID.Click
		' In browse mode the dialog renumbers a saved document and takes EntryID2 only on OK;
		' while adding, the ID is generated after the BefSave(1) check.
		If iStatus = 1 Then
			With New AP_frmReID
				.TransID = MenuAllow.MenuID
				.TransName = Me.Text
				.MRowID = txtMRowID.Text
				.EntryID1 = txtDocumentID.Text
				.MaxLen = txtDocumentID.Properties.MaxLength
				If .ShowDialog = Windows.Forms.DialogResult.OK Then
					txtDocumentID.Text = .EntryID2
				End If
			End With
		Else
			If Not BefSave(1) Then Exit Sub
			SetAutoID()
		End If
	End Sub

	Private Sub btnRate_Click(sender As Object, e As EventArgs) Handles btnRate.Click
		If iStatus <= 1 Then Exit Sub
		' Pending detail edits are accepted before every row is recalculated from OrglAmt with the
		' header currency and rate.
		List.DetailData.AcceptChanges()
		Calc.OrglCalc.OrglID = cmbOrglID.Text
		Calc.OrglCalc.OrglRate = nudOrglRate.Value
		For Each Rw As DataRow In List.DetailData.Rows
			' Unlike the cell handler, this loop has no error trap around CalcAmt.
			Calc.IsCalculating = True
			Calc.CalcAmt(Rw, "OrglAmt")
			Calc.IsCalculating = False
		Next
	End Sub
#End Region

#Region " Form Button Click Events "
	Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles JS_GroupControl1.CustomButtonClick
		' Buttons act only on a saved record in browse mode.
		If iStatus <> 1 Then Exit Sub

		Select Case e.Button.Properties.Tag
			Case "Task"
				Dim Task As New AP_clsTasks
				With Task
					.MenuID = MenuAllow.MenuID
					.MRowID = txtMRowID.Text
					.EntryID = txtDocumentID.Text
				End With
				AP_ShowTaskPanel(Task)
			Case Else
				' Each opening reloads the entry bar for the current branch and record; a second
				' click closes the popup.
				If FlyoutPanel.IsPopupOpen Then
					FlyoutPanel.HidePopup()
				Else
					FlyoutPanel.ShowPopup()
					With EntryBar
						.MenuID = MenuAllow.MenuID
						.BranchID = cmbBranchID.Text
						.MRowID = txtMRowID.Text
						.DataLoad()
					End With
				End If
		End Select
	End Sub
#End Region

#Region " ActionBar Events "
	Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
		' The filter is switched off so the new row stays visible.
		dgvList.ActiveFilterEnabled = False
		iStatus = 2
		List.ListAdd(False)
		DetailLoad()
		SetActionBar()
	End Sub

	Private Sub JS_ActionBar1_ClickDelBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
		SetActionBar()
	End Sub

	Private Sub JS_ActionBar1_ClickDel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
		' A "Deny" tag on the sender blocks deletion.
		If sender.Tag.Equals("Deny") Then Exit Sub
		If Not List.ListDel() Then Exit Sub
		List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
		List.ListData.AcceptChanges()
		iStatus = IIf(List.ListCount() > 0, 1, 0)
		' Keeps the old index when rows remain past it; for example, deleting index 4 of 5 leaves
		' 4 rows, 4 < 4 fails, and MoveLast lands on index 3.
		If JS_ActionBar1.PositionOld < List.ListBind.Count Then
			List.ListBind.Position = JS_ActionBar1.PositionOld
		Else
			List.ListBind.MoveLast()
		End If
		' Only a list left empty reloads the detail here.
		If iStatus = 0 Then DetailLoad()
	End Sub

	Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
		SetActionBar()
	End Sub

	Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
		If sender.Tag.Equals("Deny") Then Exit Sub
		tabList.SelectedTabPage = pageDoc
		iStatus = 3
		With List.ListPosition()
			' When the transaction does not use approval, the record is marked iApp = 3 on
			' entering edit.
			If Not List.Trans.IsApp Then
				.Item("iApp") = 3
			End If
		End With
	End Sub

	Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
		Dim MRowID As String = ""
		' With several list rows selected, a record key is passed only from the document page;
		' otherwise MRowID stays empty and ListPrt receives only dgvList.
		If dgvList.GetSelectedRows.Count > 1 Then
			If tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
				MRowID = txtMRowID.Text
			End If
		Else
			MRowID = txtMRowID.Text
		End If
		List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, MRowID)
		List.ListPrint()
	End Sub

	Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
		SetActionBar()
	End Sub

	Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
		' BefSave(0) must pass before anything is written; each later step stops the save on
		' failure.
		If Not BefSave(0) Then Exit Sub

		With Dev
			.SessionID = JS_NewID()
			.MRowID = txtMRowID.Text
			.TransID = MenuAllow.MenuID
			.DevTruckID = cmbDevTruckID.Text
			.DevShipper = txtDevShipper.Text
			.DevReceiver = txtDevReceiver.Text
			.DevDriver = txtDevDriver.Text
			.DevAddr = txtDevAddr.Text
			.DevTel = txtDevTel.Text
			.DevMobile = txtDevMobile.Text
			.InvForm = txtInvForm.Text
			.InvSeri = txtInvSeri.Text
			.InvNo = txtInvNo.Text
			.InvDate = cldInvDate.EditValue
			.InvName = txtInvName.Text
			.InvAddr = txtInvAddr.Text
			.InvCode = txtInvCode.Text
			.InvBuyer = txtInvBuyer.Text
			.InvMode = txtInvMode.Text
			.InvRemark = txtInvRemark.Text
			.CusNo = txtCusNo.Text
			.CusDate = cldCusDate.EditValue
			.CusNationID = cmbCusNationID.Text
			.CusText = txtCusText.Text
			.CusItem = txtCusItem.Text
			.CusTruck = txtCusTruck.Text
			' iSave carries the current mode, 2 for a new record or 3 for an edit.
			.iSave = iStatus
			If Not .DataSave Then Exit Sub
		End With
		'Now Save Transaction:
		With List
			.SessionID = Dev.SessionID
			If Not .DetailSave Then Exit Sub
			If .ListSave Then
				' Success returns to browse mode and reloads the saved detail.
				iStatus = 1
				DetailLoad()
			End If
		End With
	End Sub

	Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
		Select Case iStatus
			Case 2
				' The count still includes the added row, which is removed below.
				If List.ListCount < 2 Then
					iStatus = 0
				Else
					iStatus = 1
				End If
				List.ListBind.RemoveAt(JS_ActionBar1.Position)
				List.ListData.AcceptChanges()
			Case 3
				iStatus = 1
				' Edits are discarded from the data table and ListEdit is called before returning
				' to browse mode.
				List.ListData.RejectChanges()
				List.ListEdit()
		End Select

		' Setting the position to its current value changes nothing, so the detail is reloaded
		' directly in that case.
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

		' List grid and find bar work only when CanClose holds; editing controls are enabled in
		' the opposite case.
		dgcList.Enabled = CanClose
		txtDevAddr.Enabled = Not CanClose
		JS_FindBar1.Enabled = CanClose
		btnRate.Enabled = Not CanClose
		btnAutoID.Enabled = False
		' Without the IsDual setup, cmbiData is disabled on every mode change and nothing here
		' enables it again.
		If Not SetupAP.IsDual Then cmbiData.Enabled = False

		nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)
		With dgvDetail
			' The detail grid is editable only in modes 2 and 3; filters and sorting are cleared
			' on each change.
			.OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
			.OptionsView.ShowAutoFilterRow = True
			.OptionsCustomization.AllowSort = CanClose
			.ActiveFilter.Clear()
			.ClearSorting()
		End With
		Select Case iStatus
			Case 1
				btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit")
			Case 2
				tabList.SelectedTabPage = pageDoc
				btnAutoID.Enabled = True
				' The document ID can be typed only when the transaction does not number
				' automatically; focus goes to the ID or to the date.
				txtDocumentID.Enabled = Not List.Trans.IsAuto
				If txtDocumentID.Enabled Then
					txtDocumentID.Focus()
				Else
					cldDocumentDate.Focus()
				End If
			Case 3
				tabList.SelectedTabPage = pageDoc
				txtDocumentID.Enabled = False
				cldDocumentDate.Focus()
		End Select
	End Sub

	Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
		Select Case Sender.Tag
			Case "Copy"
				' Copy works only from a saved record; ListCopy makes a new record in add mode,
				' and each detail row's RowID is blanked.
				If iStatus <> 1 Then Exit Sub
				tabList.SelectedTabPage = pageDoc
				iStatus = 2
				List.ListCopy()
				For J = 0 To List.DetailData.Rows.Count - 1
					List.DetailData.Rows(J).Item("RowID") = ""
					List.DetailData.Rows(J).EndEdit()
				Next
		End Select
	End Sub
#End Region

End Class
