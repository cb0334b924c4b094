' Handles the employee form's accident-history, health and other-benefit ("mode") grids, the form
' and tab events, the action bar's add/edit/delete/save/undo cycle, and the Excel import and
' update popups. iStatus drives almost every handler: 0 means the list is empty, 1 means browsing,
' 2 means adding and 3 means editing, and child dialogs, detail loads and the popups are blocked
' outside the states they need. Detail grids always load by the employee row id held in
' txtEmpRowID. Option Compare Text makes the "=" and Select Case string tests in this file
' case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors.Controls
Imports Welvotro.Libs
Imports Welvotro.AP

Partial Public Class HR_frmEmpList
	Inherits Welvotro.Libs.JS_Form

#Region " Mode "
	''' <summary>
	''' Loads the accident-history rows for the employee whose row id is in txtEmpRowID and binds
	''' the result; it is called again after the edit dialog closes so the grid shows what the
	''' dialog saved.
	''' </summary>
	Private Sub DataAcciHist()
		With New HR_clsEmpAcciHist
			.EmpRowID=txtEmpRowID.Text
			.ListLoad()
			dgcAcciHist.DataSource=.ListBind
		End With
	End Sub

	''' <summary>
	''' Opens the dialog only while browsing (iStatus 1), never while the employee itself is being
	''' added or edited; the "W" suffix is appended to the MenuID of the clone handed to the dialog.
	''' </summary>
	Private Sub dgvAcciHist_DoubleClick(sender As Object, e As EventArgs) Handles dgvAcciHist.DoubleClick
		If iStatus<>1 Then Exit Sub
		With New HR_frmEmpAcciHist
			.MenuAllow=MenuAllow.Clone
			.MenuAllow.MenuID &= "W"
			.List.EmpRowID=txtEmpRowID.Text
			.List.EmpID=txtEmpID.Text
			.List.EmpName=txtEmpName.Text
			' A grid row handle, so the dialog opens on the row the user double-clicked.
			.Position=dgvAcciHist.FocusedRowHandle
			.ShowDialog()
		End With
		' Reloads whatever the dialog returned, because edits made inside it are saved there
		' rather than through this form.
		DataAcciHist()
	End Sub

	''' <summary>
	''' Restores the saved column layout under the menu id plus "H", then turns on check-box row
	''' selection; DevExpress applies CheckBoxRowSelect only when MultiSelect is also true, so both
	''' settings are needed.
	''' </summary>
	Private Sub GridHealth()
		With New JS_GridLayout
			.GridID=MenuAllow.MenuID & "H"
			.GridView=dgvHealth
			.Layout()
		End With
		dgvHealth.OptionsSelection.MultiSelect=True
		dgvHealth.OptionsSelection.MultiSelectMode=DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
	End Sub
	Private Sub DataHealth()
		With New HR_clsEmpHealth
			.EmpRowID=txtEmpRowID.Text
			.ListLoad()
			dgcHealth.DataSource=.ListBind
		End With
	End Sub
	''' <summary>
	''' Same pattern as the accident grid: browsing only, the "H" suffix goes on the cloned rights,
	''' the dialog opens on the focused row, and the grid reloads afterwards.
	''' </summary>
	Private Sub dgvHealth_DoubleClick(sender As Object, e As EventArgs) Handles dgvHealth.DoubleClick
		If iStatus<>1 Then Exit Sub
		With New HR_frmEmpHealth
			.MenuAllow=MenuAllow.Clone
			.MenuAllow.MenuID &= "H"
			.List.EmpRowID=txtEmpRowID.Text
			.List.EmpID=txtEmpID.Text
			.List.EmpName=txtEmpName.Text
			.Position=dgvHealth.FocusedRowHandle
			.ShowDialog()
		End With
		DataHealth()
	End Sub

	''' <summary>
	''' Same layout steps as GridHealth under the suffix "M", and the mode grid is also docked to
	''' fill its page.
	''' </summary>
	Private Sub GridMode()
		dgcMode.Dock=DockStyle.Fill
		With New JS_GridLayout
			.GridID=MenuAllow.MenuID & "M"
			.GridView=dgvMode
			.Layout()
		End With
		dgvMode.OptionsSelection.MultiSelect=True
		dgvMode.OptionsSelection.MultiSelectMode=DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
	End Sub
	Private Sub DataMode()
		With New HR_clsEmpMode
			.EmpRowID=txtEmpRowID.Text
			.ListLoad()
			dgcMode.DataSource=.ListBind
		End With
	End Sub
	''' <summary>
	''' Browsing only; opens the mode dialog on the focused row with the "M" suffix and reloads the
	''' grid when it closes.
	''' </summary>
	Private Sub dgvMode_DoubleClick(sender As Object, e As EventArgs) Handles dgvMode.DoubleClick
		If iStatus<>1 Then Exit Sub
		With New HR_frmEmpMode
			.MenuAllow=MenuAllow.Clone
			.MenuAllow.MenuID &= "M"
			.List.EmpRowID=txtEmpRowID.Text
			.List.EmpID=txtEmpID.Text
			.List.EmpName=txtEmpName.Text
			.Position=dgvMode.FocusedRowHandle
			.ShowDialog()
		End With
		DataMode()
	End Sub

#End Region

#Region  " Form Event "
	''' <summary>
	''' F8 is a shortcut that moves focus to the contract grid.
	''' </summary>
	Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
		If e.KeyCode=Keys.F8 Then
			dgcContract.SetFocus()
		End If
	End Sub
	''' <summary>
	''' Selects every page of both tab controls from last to first, so each page-changed handler
	''' runs once per page and each control ends on its first page.
	''' </summary>
	Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
		For i As Integer = tabList.TabPages.Count-1 To 0 Step-1
			tabList.SelectedTabPageIndex=i
		Next

		For i As Integer = tabDetail.TabPages.Count-1 To 0 Step-1
			tabDetail.SelectedTabPageIndex=i
		Next i
	End Sub

	''' <summary>
	''' Grid layouts, combos and the find bar are set up before DataBind, so data arrives in grids
	''' that are already configured.
	''' </summary>
	Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		GridList()
		GridJob()
		GridContract()
		GridSalary()
		GridBonus()
		GridPunish()
		GridUniform()
		GridAddr()
		GridExp()
		GridEdu()
		GridFamily()
		GridQuit()
		GridAcciInsur()
		GridAcciHist()
		GridHealth()
		GridMode()
		GridBank()
		ComboLoad()
		FindBarLoad()
		DataBind()
		
		' Zero width hides the row-id box while it stays bound, and its TextChanged event still
		' drives the detail loads.
		txtEmpRowID.Width=0

		' Users whose iSPC is 10 or more never see the salary and contract pages.
		If MenuAllow.iSPC>=10 Then
			pageSalary.PageVisible=False
			pageContract.PageVisible=False
		End If
	End Sub

	Private Sub mnuDel_Click(sender As Object, e As EventArgs) Handles mnuDel.Click
		' Does nothing when no picture is shown; the picture is cleared only if AvatarSave reports
		' success.
		If picAvatar.Image Is Nothing Then Exit Sub
		If MessageBox.Show("Anh/Chị có chắc là xóa Ảnh đại diện của nhân viên này không ?","Thông Báo",MessageBoxButtons.YesNo)=DialogResult.Yes Then
			With List
				If .AvatarSave(Nothing,True) Then
					picAvatar.Image=Nothing
				End If
			End With
		End If
	End Sub
	Private Sub mnuAdd_Click(sender As Object, e As EventArgs) Handles mnuAdd.Click
		With New OpenFileDialog
			.Title="Chọn file hình"
			.Filter="Image Files(*.JPG;*.PNG)|*.JPG;*.PNG"
			.Multiselect=False
			If .ShowDialog()=DialogResult.OK Then
				If Not .FileName.Equals("") Then
					' The Using block disposes img, so the picture box gets a new Bitmap copy;
					' assigning img itself would leave a disposed image on screen.
					Using img As Image=Image.FromFile(.FileName)
						If List.AvatarSave(img,False) Then
							picAvatar.Image=New Bitmap(img)
						End If
					End Using
				End If
			End If
		End With
	End Sub
	Private Sub mnuZoom_Click(sender As Object, e As EventArgs) Handles mnuZoom.Click
		If picAvatar.Image Is Nothing Then Exit Sub
		With New AP.AP_frmZoomPic
			.ZoomPic=picAvatar.Image
			.WindowState=FormWindowState.Maximized
			.ShowDialog()
		End With
	End Sub

	''' <summary>
	''' Fires when the bound row changes. It is skipped while adding or editing, and unless the
	''' employee page is showing, so the avatar and details load only when they are visible; the tab
	''' handler covers the case where the user switches to that page.
	''' </summary>
	Private Sub txtEmpRowID_TextChanged(sender As Object, e As EventArgs) Handles txtEmpRowID.TextChanged
		If iStatus>1 Then Exit Sub
		If Not tabList.SelectedTabPage Is pageEmp Then Exit Sub
		DataAvatar()
		DetailLoad()
	End Sub
	''' <summary>
	''' IsOne asks the picker for a single employee, and only the first returned name is copied into
	''' the field.
	''' </summary>
	Private Sub txtIntroducedby_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtIntroducedby.ButtonClick
		With New HR_frmEmpMulti
			.MenuAllow=MenuAllow.Clone
			.IsOne=True
			If .ShowDialog()=DialogResult.OK Then
				If .Listed.Count<=0 Then Exit Sub
				txtIntroducedby.Text=.Listed(0).EmpName
			End If
		End With
	End Sub
#End Region
#Region  " Event Handle "
	''' <summary>
	''' The list filter works only while browsing and is switched off on the employee page; the
	''' employee page also reloads the avatar and details, but only when not adding or editing.
	''' </summary>
	Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
		Select Case tabList.SelectedTabPage.Name
			Case pageList.Name
				dgvList.ActiveFilterEnabled=iStatus<=1
			Case pageEmp.Name
				dgvList.ActiveFilterEnabled=False
				If iStatus>1 Then Exit Sub
				DataAvatar()
				DetailLoad()
		End Select
	End Sub
	Private Sub tabDetail_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabDetail.SelectedPageChanged
		DetailLoad()
	End Sub
	Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
		' Sets 1 when rows exist and 0 when the list is empty, so a freshly bound empty list
		' starts in the no-data state.
		iStatus=IIf(List.ListCount>0,1,0)
	End Sub
	Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
		tabList.SelectedTabPage=pageEmp
	End Sub

	Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
		DataFind(JS_FindBar1.Where)
	End Sub
	Private Sub cmbSexID_TextChanged(sender As Object, e As EventArgs) Handles cmbSexID.TextChanged
		txtSexName.Text=cmbSexID.GetColumnValue("SexName1")
	End Sub
		
	Private Sub txtEmpID_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtEmpID.ButtonClick
		txtEmpID.Text=List.ListGetID()
	End Sub

	''' <summary>
	''' A new record gets iStatus 2 before the page switch, so the tab handler skips DataAvatar; the
	''' old picture is therefore cleared here.
	''' </summary>
	Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
		List.ListAdd
		iStatus=2
		tabList.SelectedTabPage=pageEmp
		picAvatar.Image=Nothing
	End Sub
	''' <summary>
	''' When ListRef reports that the employee is referenced elsewhere, a message is set and the
	''' sender's Tag becomes "Deny", which ClickDel and ClickEdit check before acting.
	''' </summary>
	Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
		SetActionBar()
		JS_ActionBar1.MsgClear
		If List.ListRef Then
			JS_ActionBar1.MsgSet=String.Format("Mã '{0}' đã sử dụng (có tham chiếu).",txtEmpID.Text)
			Sender.Tag="Deny"
		End If
	End Sub
	''' <summary>
	''' After a successful delete, the row is removed from the binding, and AcceptChanges keeps the
	''' table from holding it as a pending delete. The cursor stays at the old index when a row
	''' still exists there, otherwise it moves to the last row: with 5 rows, deleting index 4 leaves
	''' 4 rows and 4 &lt; 4 is false, so it moves to index 3; deleting index 2 stays on 2, which now
	''' shows the next employee.
	''' </summary>
	Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
		If sender.Tag.Equals("Deny") Then Exit Sub
		If List.ListDel() Then
			List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
			List.ListData.AcceptChanges()
			iStatus=IIf(List.ListCount>0,1,0)
			If JS_ActionBar1.PositionOld<List.ListBind.Count Then
				List.ListBind.Position=JS_ActionBar1.PositionOld
			Else
				List.ListBind.MoveLast()
			End If
		End If
	End Sub
	Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
		List.ListEdit
		SetActionBar
	End Sub
	''' <summary>
	''' Ignored when the before-handler denied the action; otherwise shows the employee page in edit
	''' state 3.
	''' </summary>
	Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
		If sender.Tag.Equals("Deny") Then Exit Sub
		tabList.SelectedTabPage=pageEmp
		iStatus=3
	End Sub

	''' <summary>
	''' Records the employees to print under a new session id, then prints by that session. When at
	''' most one grid row is selected, the current employee is used; otherwise each selected row's
	''' EmpRowID is added, so 3 checked rows give 3 DataAdd calls.
	''' </summary>
	Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
		Dim SelList As New CZ_clsSelectedList
		With SelList
			.SessionID=JS_NewID()
			.MenuID=MenuAllow.MenuID
			.DataDel()
			If dgvList.GetSelectedRows.Count<=1 Then
				.MRowID=txtEmpRowID.Text
				.DataAdd()
			Else
				For i As Integer=0 To dgvList.GetSelectedRows.Count-1
					Dim drList As DataRow=dgvList.GetDataRow(dgvList.GetSelectedRows(i))
					.MRowID=drList("EmpRowID")
					.DataAdd()
				Next
			End If
			.DataSave()
		End With
		
		List.MenuID=MenuAllow.MenuID
		List.SessionID=SelList.SessionID
		List.ListPrint()
	End Sub
	Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
	End Sub
	''' <summary>
	''' BefSave must pass first, and the form returns to browsing only when ListSave succeeds, so a
	''' failed save stays in add or edit state.
	''' </summary>
	Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
		If Not BefSave(0) Then Exit Sub
		With List
			If .ListSave Then
				iStatus=1
			End If
		End With
	End Sub
	''' <summary>
	''' Undoing an add removes the new row at the current position. ListCount is read before the
	''' removal, so a count of 1 means the new row was the only one and the state becomes 0. Undoing
	''' an edit restores the row's original values and calls ListEdit again. Both cases return to
	''' the position held before the action.
	''' </summary>
	Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
		Select Case iStatus
			Case 2
				If List.ListCount<2 Then
					iStatus=0
				Else
					iStatus=1
				End If
				List.ListBind.RemoveAt(JS_ActionBar1.Position)
				List.ListData.AcceptChanges()
			Case 3
				iStatus=1
				List.ListData.RejectChanges
				List.ListEdit
		End Select
		List.ListBind.Position=JS_ActionBar1.PositionOld
	End Sub
	''' <summary>
	''' Clears validation errors and locks the list, the find bar and the avatar menu while a record
	''' is open; the ID-generator button on txtEmpID is enabled only when adding, because an
	''' existing ID is not regenerated during an edit.
	''' </summary>
	Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
		JS_Common.JS_ErrorPro.Clear()
		dgcList.Enabled=CanClose
		dgvList.ActiveFilterEnabled=iStatus<=1
		txtRemark.Enabled=Not CanClose
		mnuAdd.Enabled=iStatus=1
		mnuDel.Enabled=iStatus=1
		JS_FindBar1.Enabled=CanClose
		Select Case iStatus
			Case 1
			Case 2
				txtEmpID.Properties.Buttons(0).Enabled=True
				txtEmpID.Focus()
			Case 3
				txtEmpID.Properties.Buttons(0).Enabled=False
				txtEmpID.Focus()
		End Select
	End Sub
	''' <summary>
	''' Toggles the tools popup. Attach and bulk-edit need browsing and edit rights, and bulk-edit
	''' is visible only on the contract, job, salary and mode pages, with its caption set for the
	''' page.
	''' </summary>
	Private Sub tabDetail_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
		flpTools.Options.CloseOnHidingOwner=False
		flpTools.Options.CloseOnOuterClick=True
		If flpTools.IsPopupOpen Then
			flpTools.HidePopup()
		Else
			flpTools.ShowPopup()
			btnAttach.Enabled=iStatus=1 AndAlso MenuAllow.IsEdit
			btnListEdit.Enabled=btnAttach.Enabled
			btnListEdit.Visible=btnListEdit.Enabled
			Select Case tabDetail.SelectedTabPage.Name
				Case pageContract.Name
					btnListEdit.Text="Thông tin hợp đồng"
					btnListEdit.ToolTip="Hiệu chỉnh: Thông tin hợp đồng"
				Case pageJob.Name
					btnListEdit.Text="Vị trí công tác"
					btnListEdit.ToolTip="Hiệu chỉnh: Vị trí công tác"
				Case pageSalary.Name
					btnListEdit.Text="Thông tin lương"
					btnListEdit.ToolTip="Hiệu chỉnh: Thông tin lương"
				Case pageMode.Name
					btnListEdit.Text="Chế độ khác"
					btnListEdit.ToolTip="Hiệu chỉnh: Chế độ khác"
				Case Else
					btnListEdit.Visible=False
			End Select
		End If
	End Sub
	''' <summary>
	''' Attachments are keyed by this menu id and the current employee's row id; the popup closes
	''' once the dialog returns.
	''' </summary>
	Private Sub btnAttach_Click(sender As Object, e As EventArgs) Handles btnAttach.Click
		With New AP.AP_frmFileAttach
			.MenuAllow=MenuAllow.Clone
			.MenuID=MenuAllow.MenuID
			.MRowID=txtEmpRowID.Text
			.TopLevel=True
			.ShowInTaskbar=True
			.ShowDialog()
		End With
		flpTools.HidePopup()
	End Sub

	''' <summary>
	''' Opens the page's bulk editor as a non-modal MDI child with a page-specific menu suffix;
	''' outer-click closing is turned off while the form opens and turned back on before the popup
	''' is hidden.
	''' </summary>
	Private Sub btnListEdit_Click(sender As Object, e As EventArgs) Handles btnListEdit.Click
		flpTools.Options.CloseOnHidingOwner=False
		flpTools.Options.CloseOnOuterClick=False
		Select Case tabDetail.SelectedTabPage.Name
			Case pageContract.Name
				With New HR_frmEmpContractE
					.MenuAllow=MenuAllow.Clone
					.MenuAllow.MenuID &= "C"
					.MdiParent=JS_Common.JS_MainForm
					.Show()
				End With
			Case pageJob.Name
				With New HR_frmEmpJobE
					.MenuAllow=MenuAllow.Clone
					.MenuAllow.MenuID &= "J"
					.MdiParent=JS_Common.JS_MainForm
					.Show()
				End With
			Case pageSalary.Name
				With New HR_frmEmpSalaryE
					.MenuAllow=MenuAllow.Clone
					.MenuAllow.MenuID &= "S"
					.MdiParent=JS_Common.JS_MainForm
					.Show()
				End With
			Case pageMode.Name
				With New HR_frmEmpModeE
					.MenuAllow=MenuAllow.Clone
					.MenuAllow.MenuID &= "M"
					.MdiParent=JS_Common.JS_MainForm
					.Show()
				End With
		End Select
		flpTools.Options.CloseOnOuterClick=True
		flpTools.HidePopup()
	End Sub
	''' <summary>
	''' Ignored while adding or editing; Lock also needs edit rights and at least one checked list
	''' row.
	''' </summary>
	Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
		If iStatus>1 Then Exit Sub
		If flpImp.IsPopupOpen Then
			flpImp.HidePopup()
		Else
			flpImp.ShowPopup()
			btnImp.Enabled=iStatus<=1
			btnSalaryA.Enabled=iStatus<=1
			btnPunish.Enabled=iStatus<=1
			btnBank.Enabled=iStatus<=1
			btnQuit.Enabled=iStatus<=1
			btnFamily.Enabled=iStatus<=1
			btnAddr.Enabled=iStatus<=1
			btnLock.Enabled=iStatus=1 AndAlso MenuAllow.IsEdit AndAlso dgvList.CheckSelection.SelectedCount>0
		End If
	End Sub
	''' <summary>
	''' Imports employees from the HRE.xlsx template, then rebinds both the grid and the action bar
	''' to ListBind, so navigation follows the reloaded list; the dialog is disposed explicitly
	''' because With New does not dispose it.
	''' </summary>
	Private Sub btnImp_Click(sender As Object, e As EventArgs) Handles btnImp.Click
		flpImp.Options.CloseOnOuterClick=False
		With New AP_ImportExcel
			.Excel="HRE.xlsx"
			If .ShowDialog()=DialogResult.OK Then
				JS_WaitFormShow()
				List.Excel_Emp()
				dgcList.DataSource=List.ListBind
				JS_ActionBar1.DataSource=List.ListBind
				JS_WaitFormClose()
			End If
			.Dispose()
		End With
		flpImp.HidePopup()
		flpImp.Options.CloseOnOuterClick=True
	End Sub
	''' <summary>
	''' Updates existing rows from Excel, matching on EmpID into HR_tblEmpList through a temp table
	''' named from the output name; on success the current search runs again to refresh the list.
	''' </summary>
	Private Sub btnUpd_Click(sender As Object, e As EventArgs) Handles btnUpd.Click
		flpImp.Options.CloseOnOuterClick=False
		With New AP_ImportExcel
			.Excel="HRE.xlsx"
			If .ShowDialog()=DialogResult.OK Then
				With New AP_frmExcelUpdate
					.MenuAllow=MenuAllow.Clone
					.MenuID=MenuAllow.MenuID
					.GridID=MenuAllow.MenuID
					.ColPrimary="EmpID"
					.TblUpdate="HR_tblEmpList"
					.TblTempl="z" & JS_Common.JS_OutputName & "_HR_tmpEmpList"
					If .ShowDialog()=DialogResult.OK Then
						JS_FindBar1.Find()
						JS_ActionBar1.MsgSet="Đã cập nhật dữ liệu từ Excel."
					End If
				End With
			End If
			.Dispose()
		End With
		flpImp.HidePopup()
		flpImp.Options.CloseOnOuterClick=True
	End Sub
	''' <summary>
	''' Imports job records from HREJ.xlsx and reloads the detail grids; unlike the list imports,
	''' this one uses the tools popup.
	''' </summary>
	Private Sub btnJob_Click(sender As Object, e As EventArgs)
		flpTools.Options.CloseOnOuterClick=False
		With New AP_ImportExcel
			.Excel="HREJ.xlsx"
			If .ShowDialog()=DialogResult.OK Then
				JS_WaitFormShow()
				List.Excel_Job()
				DetailLoad()
				JS_WaitFormClose()
			End If
		End With
		flpTools.HidePopup()
		flpTools.Options.CloseOnOuterClick=True
	End Sub
	''' <summary>
	''' Same flow for contracts from HREC.xlsx, followed by a detail reload.
	''' </summary>
	Private Sub btnContract_Click(sender As Object, e As EventArgs)
		flpTools.Options.CloseOnOuterClick=False
		With New AP_ImportExcel
			.Excel="HREC.xlsx"
			If .ShowDialog()=DialogResult.OK Then
				JS_WaitFormShow()
				List.Excel_Contract()
				DetailLoad()
				JS_WaitFormClose()
			End If
		End With
		flpTools.HidePopup()
		flpTools.Options.CloseOnOuterClick=True
	End Sub
	''' <summary>
	''' Same flow for salary records from HRES.xlsx.
	''' </summary>
	Private Sub btnSalary_Click(sender As Object, e As EventArgs)
		flpTools.Options.CloseOnOuterClick=False
		With New AP_ImportExcel
			.Excel="HRES.xlsx"
			If .ShowDialog()=DialogResult.OK Then
				JS_WaitFormShow()
				List.Excel_Salary()
				DetailLoad()
				JS_WaitFormClose()
			End If
		End With
		flpTools.HidePopup()
		flpTools.Options.CloseOnOuterClick=True
	End Sub
	''' <summary>
	''' Salary allowances from HRESA.xlsx do not reload any grid; an alert asks the user to check
	''' the imported data instead.
	''' </summary>
	Private Sub btnSalaryA_Click(sender As Object, e As EventArgs) Handles btnSalaryA.Click
		flpImp.Options.CloseOnOuterClick=False
		With New AP_ImportExcel
			.Excel="HRESA.xlsx"
			If .ShowDialog()=DialogResult.OK Then
				JS_WaitFormShow()
				List.Excel_SalaryA()
				JS_ShowAlert(Me,"Đã import Phụ cấp theo lương. Anh/Chị vui lòng kiểm tra lại.","Thông báo . . .")
				JS_WaitFormClose()
			End If
			.Dispose()
		End With
		flpImp.HidePopup()
		flpImp.Options.CloseOnOuterClick=True
	End Sub
	''' <summary>
	''' Imports discipline records from HREP.xlsx and reloads the detail grids.
	''' </summary>
	Private Sub btnPunish_Click(sender As Object, e As EventArgs) Handles btnPunish.Click
		flpImp.Options.CloseOnOuterClick=False
		With New AP_ImportExcel
			.Excel="HREP.xlsx"
			If .ShowDialog()=DialogResult.OK Then
				JS_WaitFormShow()
				List.Excel_Punish()
				DetailLoad()
				JS_WaitFormClose()
			End If
			.Dispose()
		End With
		flpImp.HidePopup()
		flpImp.Options.CloseOnOuterClick=True
	End Sub
#End Region
End Class
