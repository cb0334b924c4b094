Public Class EV_frmInvList

#Region "Khai báo biến"
	Private Property List As New EV_clsInvList
#End Region

#Region "Hàm xử lý"

	''' <summary>
	''' Load dữ liệu lên Grid.
	''' </summary>
	Private Sub GridList()
		With New Libs.JS_GridLayout
			.GridID = MenuAllow.MenuID
			.GridView = dgvList
			.Layout()
		End With


		'dữ liệu cùng đơn vị
		With New CL.AD_cmbBranchList
			.MenuID = MenuAllow.MenuID
			.Combo = cmbBranchID
			.IsAllow = True
			' Only unlocked branches are offered for selection.
			.Where = " WHERE (IsLocked=0)"
			.DataLoad()
		End With

	End Sub

	''' <summary>
	''' Bind dữ liệu
	''' </summary>
	Private Sub DataFind(ByVal where As String)
		List.ListLoad(where)
		dgcList.DataSource = List.ListBind
		JS_ActionBar1.DataSource = List.ListBind
	End Sub
	Private Sub DataBind()
		'BookMark
		With JS_FindBar1
			.FindLoad(MenuAllow.MenuID)
			'gọi bookmark mặc định
			.Find()
		End With

		txtInvID.DataBindings.Add(New Binding("Text", List.ListBind, "InvID", True))
		cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
		txtInvType.DataBindings.Add(New Binding("Text", List.ListBind, "InvType", True))
		txtInvForm.DataBindings.Add(New Binding("Text", List.ListBind, "InvForm", True))
		txtInvSeri.DataBindings.Add(New Binding("Text", List.ListBind, "InvSeri", True))
		nudInvNo1.DataBindings.Add(New Binding("Value", List.ListBind, "InvNo1", True))
		nudInvNo2.DataBindings.Add(New Binding("Value", List.ListBind, "InvNo2", True))
		nudLastNo.DataBindings.Add(New Binding("Value", List.ListBind, "LastNo", True))
		cldBegDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "BegDate", True))
		chkIsSplit.DataBindings.Add(New Binding("Checked", List.ListBind, "IsSplit", True))
		chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
	End Sub

	''' <summary>
	''' Kiểm tra dữ liệu trước khi lưu
	''' </summary>
	Private Function BefSave() As Boolean
		' Clears markers from an earlier attempt so that fixed fields stop showing errors.
		Libs.JS_Common.JS_ErrorPro.[Clear]()
		List.ListWrite()
		List.iSave = iStatus

		' Or rather than OrElse runs every validator, so all empty fields get marked in one pass
		' instead of only the first.
		If Libs.JS_Funs.JS_ErrorValidate(cmbBranchID, "") Or _
							 Libs.JS_Funs.JS_ErrorValidate(txtInvID, "") Or _
							 Libs.JS_Funs.JS_ErrorValidate(txtInvType, "") Or _
							 Libs.JS_Funs.JS_ErrorValidate(txtInvForm, "") Or _
							 Libs.JS_Funs.JS_ErrorValidate(txtInvSeri, "") Then
			Return False
		ElseIf nudInvNo1.Value >= nudInvNo2.Value Then
			Libs.JS_Common.JS_ErrorPro.SetError(nudInvNo1, "Từ số phải < Đến số")
			Libs.JS_Common.JS_ErrorPro.SetError(nudInvNo2, "Từ số phải < Đến số")
			Return False
		ElseIf List.ListExists() Then
			Libs.JS_Common.JS_ErrorPro.SetError(cmbBranchID, "Bản phân phối hóa đơn bị trùng.")
			Libs.JS_Common.JS_ErrorPro.SetError(txtInvID, "Bản phân phối hóa đơn bị trùng.")
			Libs.JS_Common.JS_ErrorPro.SetError(txtInvSeri, "Bản phân phối hóa đơn bị trùng.")
			Libs.JS_Common.JS_ErrorPro.SetError(txtInvForm, "Bản phân phối hóa đơn bị trùng.")
			Return False
		End If
		Return True
	End Function

#End Region

#Region "Sự kiện trên form"

	Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
		GridList()

		DataBind()

		JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.apply_16x16)
	End Sub

	''' <summary>
	''' Cập nhật trạng thái thêm xóa sửa.
	''' </summary>
	Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DataSourceChanged
		iStatus = IIf(List.ListCount() > 0, 1, 0)
	End Sub

	''' <summary>
	''' xử lý Find
	''' </summary>
	Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
		DataFind(JS_FindBar1.Where)
	End Sub

	''' <summary>
	''' Khi stautus_control thay đổi
	''' </summary>
	Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
		List.ListAdd()

		iStatus = 2

		'giá trị focus mặc định
		cmbBranchID.Focus()
	End Sub

	''' <summary>
	''' Xóa nhật ký
	''' </summary>
	Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
		If List.ListDel() Then
			List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
			List.ListData.AcceptChanges()

			iStatus = IIf(List.ListCount() > 0, 1, 0)

			' If the last row was deleted, PositionOld now equals Count. For example, with 3 rows
			' and index 2 removed, Count is 2, so the cursor moves to index 1.
			If JS_ActionBar1.PositionOld < List.ListBind.Count Then
				List.ListBind.Position = JS_ActionBar1.PositionOld
			Else
				List.ListBind.MoveLast()
			End If
		End If
	End Sub

	''' <summary>
	''' Sửa nhật ký
	''' </summary>
	Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
		iStatus = 3

		'giá trị focus mặc định
		cmbBranchID.Focus()
	End Sub

	''' <summary>
	''' khi click lưu
	''' </summary>
	Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
		If BefSave() Then
			With List
				If .ListSave Then iStatus = 1
			End With
		End If
	End Sub

	''' <summary>
	''' Khi click Undo
	''' </summary>
	Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
		'Update Trạng thái trước đó.
		Select Case iStatus
			Case 2
				If List.ListCount() >= 1 Then
					iStatus = 1
				Else
					iStatus = 0
				End If
				' Removes the unsaved new or copied row at the current position.
				List.ListBind.RemoveAt(JS_ActionBar1.Position)
				List.ListData.AcceptChanges() 'xóa bỏ tất cả thay đổi
			Case 3
				iStatus = 1
				' Puts the pending edits back to their stored values.
				List.ListData.RejectChanges()
		End Select
		'Trở về vị trí dòng đầu tiên.
		If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
			' Returns to the row that was selected before Add or Edit.
			List.ListBind.Position = JS_ActionBar1.PositionOld
		End If
	End Sub

	''' <summary>
	''' Khi trạng thái thay đổi.
	''' </summary>
	Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
		dgcList.Enabled = CanClose
		' The ID can only be typed while adding, so editing never changes an existing record's
		' key.
		txtInvID.Enabled = iStatus = 2
		JS_FindBar1.Enabled = CanClose

		' Add is open in states 0 (no rows) and 1 (browsing); Edit and Delete need a selected row,
		' so only state 1.
		JS_ActionBar1.AddEnable = Libs.JS_Common.JS_IsAdmin AndAlso iStatus <= 1
		JS_ActionBar1.EditEnable = Libs.JS_Common.JS_IsAdmin AndAlso iStatus = 1
		JS_ActionBar1.DelEnable = Libs.JS_Common.JS_IsAdmin AndAlso iStatus = 1
	End Sub


	Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
		Select Case Sender.Tag
			Case "Copy" : Copy()
		End Select
	End Sub

	Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
		Select Case e.KeyCode
			Case Keys.N : Copy()
		End Select
	End Sub

#Region "Copy"
	''' <summary>
	''' Sao chép dòng dữ liệu lưu đăng ký số lượng.
	''' </summary>
	Private Sub Copy()
		' Ctrl+N and the Copy menu both pass through here, so copying follows the same admin and
		' status rules as Add.
		If Not JS_ActionBar1.AddEnable Then Exit Sub
		iStatus = 2

		List.ListCopy()

		'giá trị focus mặc định
		cmbBranchID.Focus()
	End Sub
#End Region

#End Region

End Class
