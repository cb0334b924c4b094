' Handles the events of an object list form: picking a row from the grid, find-bar searches and
' Excel actions, the location combos that fill each other in, banner buttons that open child forms
' for the current object, and the add, edit, save, undo and delete actions of the bottom bar. All
' handlers share the form's iStatus value and the List object, which holds the binding source and
' data table. The action handlers set iStatus to 0, 1, 2 or 3. StatusChanged and the TextChanged
' guards read it to decide what is enabled or passed on. Option Compare Text makes the Select Case
' tag tests case-insensitive, while the String.Equals checks stay ordinal.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.AD

Partial Public Class CL_frmObjectList
    Inherits Welvotro.Libs.JS_Form

#Region "Grid"
    Private Sub dgvList_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvList.KeyDown
        ' Enter confirms a pick only when the form is open as a modal dialog. Setting DialogResult
        ' closes it, and the caller reads the chosen ID from MenuAllow.EntryID.
        If e.KeyCode = Keys.Enter AndAlso Modal Then
            MenuAllow.EntryID = txtObjectID.Text
            DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Sub dgvList_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' Clicks greater than 1 means a double click; a single click only moves the grid row.
        If e.Clicks > 1 AndAlso Modal Then
            MenuAllow.EntryID = txtObjectID.Text
            DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub
#End Region

#Region "Find"
    Private Sub cmbDistrictID_TextChanged(sender As Object, e As EventArgs) Handles cmbDistrictID.TextChanged
        ' District, province and zone form a chain. Each change writes the parent ID from the
        ' selected row into the next combo, whose own TextChanged carries the chain on up to the
        ' nation. The guard stops this in status 0 or 1, so parents are overwritten only in status
        ' 2 or 3.
        If iStatus <= 1 Then Exit Sub
        cmbProvinceID.Text = cmbDistrictID.GetColumnValue("ProvinceID")
    End Sub
    Private Sub cmbProvinceID_TextChanged(sender As Object, e As EventArgs) Handles cmbProvinceID.TextChanged
        If iStatus <= 1 Then Exit Sub
        cmbZoneID.Text = cmbProvinceID.GetColumnValue("ZoneID")
    End Sub
    Private Sub cmbZoneID_TextChanged(sender As Object, e As EventArgs) Handles cmbZoneID.TextChanged
        If iStatus <= 1 Then Exit Sub
        cmbNationID.Text = cmbZoneID.GetColumnValue("NationID")
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        ' "Excel" hands off to List.ListImp. "Update" opens a bulk update dialog keyed on the
        ' ObjectID column of CL_tblObjectList. The current search reruns only when that dialog
        ' returns OK.
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
            Case "Update"
                Dim f As New AP.AP_frmExcelUpdate
                With f
                    .MenuAllow = MenuAllow.Clone
                    .MenuID = MenuAllow.MenuID
                    .GridID = MenuAllow.MenuID
                    .ColPrimary = "ObjectID"
                    .TblUpdate = "CL_tblObjectList"
                    .TblTempl = "z" & Welvotro.Libs.JS_Common.JS_OutputName & "_CL_tmpObjectList"
                    If .ShowDialog() = DialogResult.OK Then
                        JS_FindBar1.Find()
                        JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    End If
                End With
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        ' Unlike the grid Enter and double-click handlers, this does not check Modal before
        ' setting DialogResult.
        MenuAllow.EntryID = txtObjectID.Text
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmbObjGrpID_TextChanged(sender As Object, e As EventArgs) Handles cmbObjGrpID.TextChanged
        ' Changing the group in status 2 or 3 first writes the form values into the list. It then
        ' copies the group text into the ID box while that box is enabled. In status 3,
        ' StatusChanged has disabled txtObjectID, so only an added or copied record takes the
        ' group text.
        If iStatus <= 1 Then Exit Sub

        List.ListWrite()
        If txtObjectID.Enabled Then
            txtObjectID.Text = cmbObjGrpID.Text
        End If
    End Sub
#End Region
#Region "Banner"
    Private Sub txtObjectID_TextChanged(sender As Object, e As EventArgs) Handles txtObjectID.TextChanged
        ' Follows the same rule as StatusChanged: the department button works only for a row in
        ' status 1 that is flagged as a department.
        btnObjDepart.Enabled = iStatus = 1 AndAlso chkIsDepartment.Checked
    End Sub

    Private Sub btnPartners_Click(sender As Object, e As EventArgs) Handles btnPartners.Click
        ' Non-admins get no response. The child form receives a clone of MenuAllow with P appended
        ' to its MenuID.
        If Not Welvotro.Libs.JS_Common.JS_IsAdmin Then Exit Sub
        Dim f As New CL_frmObjectLogin
        With f
            .ObjectID = txtObjectID.Text
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.MenuID &= "P"
            .ShowDialog()
        End With
    End Sub

    Private Sub btnObjBank_Click(sender As Object, e As EventArgs) Handles btnObjBank.Click
        ' The bank form receives the object's ID, name, tax code, address and phone from the
        ' banner fields, plus a cloned MenuAllow whose MenuID ends in B.
        Dim f As New CL_frmObjectBank
        With f
            .List.ObjectID = txtObjectID.Text
            .List.ObjectText = txtObjectName1.Text
            .List.ObjectCode = txtTaxCode.Text
            .List.ObjectAddr = txtAddress1.Text
            .List.ObjectTel = txtTel.Text
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.MenuID &= "B"
            .ShowDialog()
        End With
    End Sub

    Private Sub btnObjDepart_Click(sender As Object, e As EventArgs) Handles btnObjDepart.Click
        ' AllowLoad runs while MenuID is HRE, for the logged-in user and branch. MenuID is changed
        ' to CLOD only after loading, just before the child form is shown.
        Dim ma = New JS_MenuAllow With {
            .MenuID = "HRE",
            .UserID = Welvotro.Libs.JS_Common.JS_LoginID,
            .BranchID = Welvotro.Libs.JS_Common.JS_BranchID}
        ma.AllowLoad()
        Dim f As New CL_frmObjectDepart
        With f
            .List.ObjectID = txtObjectID.Text
            .MenuAllow = ma
            .MenuAllow.MenuID = "CLOD"
            .ShowDialog()
        End With
    End Sub

    Private Sub btnObjAddr_Click(sender As Object, e As EventArgs) Handles btnObjAddr.Click
        AP.Func.AP_ObjAddr(txtObjectID.Text, txtObjectName1.Text, False)
    End Sub

    Private Sub btnObjSigner_Click(sender As Object, e As EventArgs) Handles btnObjSigner.Click
        AP.Func.AP_ObjSigner(txtObjectID.Text, txtObjectName1.Text, False)
    End Sub

    Private Sub btnExcelBank_Click(sender As Object, e As EventArgs) Handles btnExcelBank.Click
        ' The three Excel import buttons follow one pattern. Clear the message, let the user
        ' confirm an import dialog given a template file name, and only on OK run the matching
        ' class's import inside a wait form. A message is set only when the import returns True.
        JS_ActionBar1.MsgClear()
        Dim f As New AP_ImportExcel
        With f
            .Excel = "CLOB.xlsx"
        End With

        If f.ShowDialog() = DialogResult.OK Then
            JS_WaitFormShow()
            Dim c As New CL_clsObjectBank
            If c.ExcelBank Then
                JS_ActionBar1.MsgSet = "Đã nhận danh sách Ngân hàng."
            End If
            JS_WaitFormClose()
        End If
    End Sub

    Private Sub btnExcelAddr_Click(sender As Object, e As EventArgs) Handles btnExcelAddr.Click
        JS_ActionBar1.MsgClear()
        Dim f As New AP_ImportExcel
        With f
            .Excel = "CLOA.xlsx"
        End With

        If f.ShowDialog() = DialogResult.OK Then
            JS_WaitFormShow()
            Dim c As New CL_clsObjectAddr
            If c.ExcelAddr Then
                JS_ActionBar1.MsgSet = "Đã nhận danh sách Địa chỉ."
            End If
            JS_WaitFormClose()
        End If
    End Sub

    Private Sub btnExcelSign_Click(sender As Object, e As EventArgs) Handles btnExcelSign.Click
        JS_ActionBar1.MsgClear()
        Dim f As New AP_ImportExcel
        With f
            .Excel = "CLOS.xlsx"
        End With

        If f.ShowDialog() = DialogResult.OK Then
            JS_WaitFormShow()
            Dim c As New CL_clsObjectSigner
            If c.ExcelSign Then
                JS_ActionBar1.MsgSet = "Đã nhận danh sách Người đại diện."
            End If
            JS_WaitFormClose()
        End If
    End Sub

    Private Sub btnAuto_Click(sender As Object, e As EventArgs) Handles btnAuto.Click
        ' JS_ErrorValidate returns True when the group fails validation, so the auto-numbering
        ' dialog opens only for a valid group whose row has a non-empty AutoID. On OK, the
        ' dialog's EntryID becomes the ObjectID.
        If Not (JS_ErrorValidate(cmbObjGrpID, "")) Then
            Dim AutoID = cmbObjGrpID.GetColumnValue("AutoID")
            If JS_IsNull(AutoID, "").Equals("") Then Exit Sub

            Dim f As New CL_frmAutoLog
            With f
                .AutoID = AutoID
                .MenuID = MenuAllow.MenuID
                .MenuName = Text
                If .ShowDialog() = DialogResult.OK Then
                    txtObjectID.Text = .EntryID
                End If
            End With
        End If
    End Sub

    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        ' In status 2 the current values are written back and the group is validated, then
        ' List.ListLast supplies the ID. In status 1 a dialog gets the current ID as ID1 and the
        ' box's MaxLength, and its ID2 replaces the text on OK. Other statuses do nothing.
        If iStatus = 2 Then
            List.ListWrite()
            If JS_ErrorValidate(cmbObjGrpID, "") Then Exit Sub
            txtObjectID.Text = List.ListLast()
        ElseIf iStatus = 1 Then
            Dim f As New AP.CL_frmReID
            With f
                .CLID = MenuAllow.MenuID
                .CLName = Text
                .ID1 = txtObjectID.Text
                .MaxLen = txtObjectID.Properties.MaxLength
                If .ShowDialog() = DialogResult.OK Then
                    txtObjectID.Text = .ID2
                End If
            End With
            f.Dispose()
        End If
    End Sub
#End Region

#Region "Bottom"
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The active grid filter is turned off before adding so it cannot hide the new row.
        ' StatusChanged turns it back on once iStatus is 0 or 1.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        cmbObjGrpID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' The record whose ID is exactly ZZZ (ordinal, case-sensitive) is never deleted here.
        If txtObjectID.Text.Equals("ZZZ") Then Exit Sub
        If List.ListDel() Then
            ' After ListDel succeeds, the row is removed from the binding at its old position and
            ' AcceptChanges drops it from ListData. The position then stays at the same index if a
            ' row is there, otherwise it moves to the last row. Example: deleting index 2 of 5
            ' leaves 4 rows, and 2 < 4 selects the row that followed. Deleting index 4 of 5 fails
            ' 4 < 4, so MoveLast selects index 3.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        List.ListEdit()
        ' Focus goes to the name because StatusChanged disables the ID box in status 3; IDs of
        ' saved rows change only through btnID in status 1.
        txtObjectName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint(JS_FindBar1.Where)
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' EndEdit pushes pending control edits into the current row before ListSave runs. Status
        ' returns to 1 only when both BefSave and ListSave succeed; otherwise the form stays in
        ' add or edit mode.
        If BefSave() Then
            With List
                .ListBind.EndEdit()
                If .ListSave() Then
                    iStatus = 1
                End If
            End With
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' In status 2 the unsaved row at the current position is removed and changes are accepted,
        ' leaving status 0 if no rows remain, else 1. In status 3 ListEdit is called again and
        ' status returns to 1. In every case the selection goes back to the row that was current
        ' before the action.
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
                List.ListEdit()
                iStatus = 1
        End Select
        If Not (List.ListBind.Position = JS_ActionBar1.PositionOld) Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' CanClose switches the grid and find bar together, and the remark box the opposite way:
        ' remarks are editable exactly when the grid and find bar are locked. Filtering applies
        ' only in status 0 or 1.
        dgcList.Enabled = CanClose
        dgvList.ActiveFilterEnabled = (iStatus <= 1)

        JS_FindBar1.Enabled = CanClose
        txtRemark.Enabled = Not CanClose

        btnID.Enabled = iStatus = 2 Or (iStatus = 1 AndAlso MenuAllow.IsEdit)
        btnAuto.Enabled = iStatus = 2
        btnObjAddr.Enabled = iStatus = 1
        btnObjBank.Enabled = iStatus = 1
        btnExcelBank.Enabled = iStatus = 1
        btnExcelAddr.Enabled = iStatus = 1
        btnObjDepart.Enabled = iStatus = 1 AndAlso chkIsDepartment.Checked
        ' iSPC 1 locks the customer flag, 2 the vendor flag, and 3 both; any other value leaves
        ' them unchanged.
        Select Case MenuAllow.iSPC
            Case 1
                chkIsCustomer.Enabled = False
            Case 2
                chkIsVendor.Enabled = False
            Case 3
                chkIsCustomer.Enabled = False
                chkIsVendor.Enabled = False

        End Select
        If iStatus = 3 Then txtObjectID.Enabled = False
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

    Private Sub Copy()
        ' Both the Copy menu item and the N shortcut pass through here, so both obey the action
        ' bar's add permission. Unlike ClickAdd, status is set before ListCopy, and the grid
        ' filter is not turned off first.
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtObjectID.Focus()
    End Sub

    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' "Task" opens the task panel only in status 1, passing the ObjectID as both MRowID and
        ' EntryID. Any other button toggles the tool popup. On opening, its buttons are enabled
        ' again by status 1 plus edit rights, which overrides what StatusChanged set. Lock also
        ' needs at least one checked grid row. CloseOnOuterClick is off only during the toggle.
        Select Case e.Button.Properties.Tag
            Case "Task"
                If iStatus <> 1 Then Exit Sub
                Dim ts As New AP.AP_clsTasks
                With ts
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtObjectID.Text
                    .EntryID = txtObjectID.Text
                    .IsMsg = False
                    .IsTask = False
                    .IsRef = False
                End With
                AP.Func.AP_ShowTaskPanel(ts)
            Case Else
                flpTool.Options.CloseOnOuterClick = False
                If flpTool.IsPopupOpen Then
                    flpTool.HidePopup()
                Else
                    flpTool.ShowPopup()
                    btnPartners.Enabled = iStatus = 1 AndAlso JS_Common.JS_IsAdmin
                    btnObjSigner.Enabled = iStatus = 1 AndAlso JS_ActionBar1.EditEnable
                    btnObjAddr.Enabled = btnObjSigner.Enabled
                    btnObjBank.Enabled = btnObjSigner.Enabled
                    btnExcelSign.Enabled = btnObjSigner.Enabled
                    btnExcelAddr.Enabled = btnObjSigner.Enabled
                    btnExcelBank.Enabled = btnObjSigner.Enabled
                    btnLock.Enabled = iStatus = 1 AndAlso MenuAllow.IsEdit AndAlso dgvList.CheckSelection.SelectedCount > 0
                End If
                flpTool.Options.CloseOnOuterClick = True
        End Select
    End Sub

    Private Sub btnLock_Click(sender As Object, e As EventArgs) Handles btnLock.Click
        ' Lock works on the grid's checked rows, so it returns at once when none are checked. The
        ' dialog receives the grid view and the ObjectID column name, and an OK result reruns the
        ' search. Outer-click closing of the popup is off while the dialog is open.
        If dgvList.CheckSelection.SelectedCount <= 0 Then Exit Sub
        flpTool.Options.CloseOnOuterClick = False
        Dim f As New AP.CL_frmLock
        With f
            .CLID = MenuAllow.MenuID
            .CLName = Text
            .ColID = "ObjectID"
            .GridView = dgvList

            If .ShowDialog() = DialogResult.OK Then
                JS_FindBar1.Find()
            End If
        End With
        flpTool.Options.CloseOnOuterClick = True
    End Sub

#End Region

End Class
