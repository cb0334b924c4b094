''' <summary>
''' Maintains yearly bonus documents: headers are shown in a list grid and in controls bound to the
''' same List.ListBind, and each header's per-employee rows are shown in a detail grid, both held by
''' HS_clsBonusYear. iStatus drives the form's state: 0 when the list is empty, 1 when browsing
''' rows, 2 after Add or Copy, and 3 after Edit. StatusChanged locks or unlocks the grids to match.
''' The detail grid is reloaded when the bound txtMRowID changes or when the document tab is opened,
''' but only while iStatus is 0 or 1. Saving goes through BefSave, then DetailSave, then ListSave.
''' Detail rows can be filled from Detail_Get, an employee picker or an Excel import, and each of
''' these first validates the header with BefSave(1).
''' </summary>
Public Class HS_frmBonusYear
    Private Property List As New HS_clsBonusYear
#Region " Load form "
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        ' The saved layout is keyed by the menu ID; GridDetail adds a "D" suffix so the two grids
        ' keep separate layouts.
        Dim _GridLayout As New Libs.JS_GridLayout
        With _GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With

        With dgvList
            ' Checkbox row selection lets several rows be picked, and ClickPrint passes that
            ' selection to ListPrt.
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    Private Sub FindBarLoad()
        ' The default filter shows only documents whose YearID equals the current calendar year.
        Dim _Find As New Libs.JS_Find
        With _Find
            .DataField = "YearID"
            .DataFunc = "="
            .DataValue = Today.Year
        End With

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(_Find)
            ' For non-admins, rows where A.iSPC is above 1 and the creator is another login are
            ' excluded. Single quotes in the login ID are doubled so the ID stays inside its SQL
            ' literal.
            If Libs.JS_Common.JS_IsAdmin = False Then .Except = "(NOT ((A.iSPC>1) AND (H.CreatorID<>'" & Replace(Libs.JS_Common.JS_LoginID, "'", "''") & "')))"
            .IsLockNoneFind = False
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    Private Sub ComboLoad()
        Dim _Depart As New CL.AD_cmbDepartList
        With _Depart
            .Combo = cmbDepartID
            .IsAllow = True
            .DataLoad()
        End With

        Dim _Branch As New CL.AD_cmbBranchList
        With _Branch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 2
            ' The branch combo lists only rows with IsLocked=0.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim _Period As New CL.AD_cmbPeriodList
        With _Period
            .Combo = cmbYearID
            .iRange = 0
            .iPeriodic = 4
            .DataLoad()
        End With
    End Sub
    Private Sub DataBind()
        ' Every control is bound to List.ListBind, so moving its position refreshes all of them
        ' together. The trailing True turns on formatting for the binding.
        txtMRowID.DataBindings.Add("Text", List.ListBind, "MRowID", True)
        cmbDepartID.DataBindings.Add("Text", List.ListBind, "DepartID", True)
        cmbBranchID.DataBindings.Add("Text", List.ListBind, "BranchID", True)
        cmbYearID.DataBindings.Add("Text", List.ListBind, "YearID", True)

        ' Each checkbox is bound to its own salary or fee flag, and these flags are stored with
        ' the header row.
        chkIsSalaryS.DataBindings.Add("Checked", List.ListBind, "IsSalaryS", True)
        chkIsSalaryA.DataBindings.Add("Checked", List.ListBind, "IsSalaryA", True)
        chkIsSalaryTN.DataBindings.Add("Checked", List.ListBind, "IsSalaryTN", True)
        chkIsSalaryBSC.DataBindings.Add("Checked", List.ListBind, "IsSalaryBSC", True)
        chkIsAllowance.DataBindings.Add("Checked", List.ListBind, "IsAllowance", True)
        chkIsInsur.DataBindings.Add("Checked", List.ListBind, "IsInsur", True)
        chkIsUFee.DataBindings.Add("Checked", List.ListBind, "IsUFee", True)

        nudBonusRate.DataBindings.Add("Value", List.ListBind, "BonusRate", True)

        txtMemo1.DataBindings.Add("Text", List.ListBind, "Memo1", True)
        txtMemo2.DataBindings.Add("Text", List.ListBind, "Memo2", True)
    End Sub
    Private Sub DataFind(_Where As String)
        ' The grid and the action bar get the same binding source, so a row picked in the grid is
        ' the row the action bar acts on.
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub
    Private Sub DetailLoad()
        ' Until the form is shown, the detail is not loaded.
        If IsShowed = False Then Exit Sub

        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
    End Sub
    Private Function BefSave(_Step As Byte) As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        ' The current status is copied into List before ListWrite, so the write knows whether it
        ' is adding or editing.
        List.iSave = iStatus
        List.ListWrite()

        ' Or, not OrElse, evaluates all three checks, so each empty combo gets its own error mark
        ' instead of stopping at the first one.
        If Libs.JS_Funs.JS_ErrorValidate(cmbBranchID, "") Or
            Libs.JS_Funs.JS_ErrorValidate(cmbDepartID, "") Or
            Libs.JS_Funs.JS_ErrorValidate(cmbYearID, "") Then
            Return False
        End If
        '---Bước kiểm tra lưu DL----
        If _Step = 1 Then Return True
        ' ----------------------Các lệnh lưu---------------------------
        txtMemo2.Focus()
        List.ListWrite()
        ' Both header and detail edits are ended here so the pending rows reach their DataTables
        ' before the row count and the save.
        BindingContext.Item(List.ListData).EndCurrentEdit()
        BindingContext.Item(List.DetailData).EndCurrentEdit()
        ' ----------------Kiểm CHI TIẾT----------------
        If dgvDetail.RowCount <= 0 Then
            Libs.JS_Common.JS_Msg.Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
            Libs.JS_Common.JS_Msg.Msg2 = "Please input detail"
            JS_ActionBar1.Msg = Libs.JS_Common.JS_Msg
            Return False
        End If
        dgvDetail.ErrorReset()
        If IsCheckDetail() = False Then Return False

        Return True
    End Function

#End Region
#Region " Grid detail "
    Private Sub GridDetail()
        dgcDetail.Dock = DockStyle.Fill
        Dim _GridLayout As New Libs.JS_GridLayout
        With _GridLayout
            ' The "D" suffix keeps this layout apart from the list grid's, which is saved under
            ' the plain menu ID.
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvDetail
            .GridLayout()
        End With

        With dgvDetail
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            ' Cell selection lets a block of cells be selected instead of whole rows. Sorting is
            ' off by default and StatusChanged turns it back on only when CanClose is true.
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub

    '----------------Kiểm lưu Chi tiết-----------------
    Private Function IsCheckDetail() As Boolean
        Dim _Grid As Boolean = True


        Return _Grid
    End Function

#End Region
#Region " Controls verbs "
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Each tab page is selected from the last one to the first. Inside every tabList page, all
        ' tabCommon and tabDetail pages are visited too, so each tab control ends on its first
        ' page.
        For _i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = _i
            For _j As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = _j
            Next

            For _k As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = _k
            Next
        Next
    End Sub
#End Region
#Region " Events form "
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' List needs the menu ID before any load or print uses it.
        List.MenuID = MenuAllow.MenuID
        ' ----------------------Call lệnh Load Controls---------------------------
        GridList()
        GridDetail()
        ' The combos receive their lists before DataBind attaches their Text to the bound columns.
        ComboLoad()
        FindBarLoad()

        DataBind()

        ' The ID box stays bound but takes no visible width; its TextChanged is still what
        ' triggers the detail reload when the row changes.
        txtMRowID.Width = 0

        ' A Copy item is added under the Add button. Its "Copy" tag is what MenuClick matches.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    ' ----------------------Call lệnh Load từ SQL---------------------------
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' While adding or editing, the detail is not reloaded, so rows being typed are kept. On
        ' the list page the reload waits until the document tab is selected.
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        DetailLoad() ' Load bảng chi tiết
    End Sub
    '--------------Đổi tab Chi tiết chứng từ và Danh sách----------------
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter applies only on the list page while iStatus is 0 or 1.
                dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad() ' Load bảng chi tiết
        End Select
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Reassigning the grid's source resets the status to browsing, or to empty when no rows
        ' were loaded.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
#End Region
#Region " Events findbar "
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        ' ----------------------Lệnh tìm kiếm---------------------------
        DataFind(JS_FindBar1.Where)
    End Sub

#End Region
#Region " Events controls "
    '---------------Load chi nhánh------------------
    Private Sub cmbDepartID_TextChanged(sender As Object, e As EventArgs) Handles cmbDepartID.TextChanged
        ' Picking a department fills the branch with that department's BranchID column.
        cmbBranchID.Text = cmbDepartID.GetColumnValue("BranchID")
    End Sub
#End Region
#Region " Actionbar "
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 2
            .IsAllow = True
            With .Info
                ' Info is filled from the current header before ActionBarGet, and the period's
                ' Date2 column serves as the document date.
                .iSave = iStatus
                .Trans.TransID = MenuAllow.MenuID
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .DocumentDate = cmbYearID.GetColumnValue("Date2")
            End With
            .ActionBarGet()
        End With
    End Sub
    '-------------- Xử lý thêm mới----------------
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' -----------------Thêm mới---------------------
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc

        DetailLoad()
    End Sub
    '-------------- Xử lý Xóa chứng từ Header----------------
    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A "Deny" tag on the sender cancels the delete.
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel = True Then
            ' The header is removed at the position saved before the action. AcceptChanges then
            ' drops the removal from the pending changes, since ListDel has already handled it.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' The cursor is clamped to the shortened list. For example, with 3 rows, deleting
            ' index 2 leaves 2 rows; 2 is not below 2, so MoveLast selects index 1.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If

            ' When rows remain, the position change updates txtMRowID and its TextChanged handler
            ' reloads the detail; an empty list produces no such change, so the detail is reloaded
            ' here.
            If iStatus = 0 Then DetailLoad()
        End If
    End Sub
    '-------------- EDIT ----------------
    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' -----------------Kiểm tra trước khi vào trạng thái sửa chứng từ---------------------
        If sender.Tag.Equals("Deny") Then Exit Sub

        tabList.SelectedTabPage = pageDoc
        iStatus = 3
        Dim _DataRow As DataRow = List.ListPosition
    End Sub
    '-------------- Xử lý in ấn----------------
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim _Where As String = ""

        ' With one row or none selected, or while on the document page, printing is limited to the
        ' current MRowID. Otherwise _Where stays empty and the grid selection goes to ListPrt.
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then _Where = txtMRowID.Text
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, _Where)
        List.MenuID = MenuAllow.MenuID
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' BefSave(0) runs the full checks, including the detail count, before anything is written.
        If BefSave(0) = False Then Exit Sub
        With List
            ' A fresh session ID is set before the saves.
            .SessionID = Libs.JS_Funs.JS_NewID

            ' The detail is saved before the header, and a failed detail save stops before
            ' ListSave. Only a successful ListSave returns the form to browsing and reloads the
            ' detail.
            If .DetailSave = False Then Exit Sub
            If .ListSave = True Then
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub
    '----------------Xử lý Undo--------------------
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' The count still includes the unsaved new row. For example, 1 saved row plus 1
                ' new row gives 2, so the status becomes 1; a lone new row gives 0.
                If List.ListCount > 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If

                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                ' RejectChanges restores the header's original values before ListEdit runs.
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select
        ' If the position is unchanged, no binding change will reload the detail, so DetailLoad is
        ' called directly. Otherwise setting the position triggers the reload through txtMRowID.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub
    '-----------Các xử lý Status của các thành phần-------------
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        Libs.JS_Common.JS_ErrorPro.Clear()
        flpTools.HidePopup()

        ' The list grid, sorting and the find bar are enabled only when CanClose is true.
        dgcList.Enabled = CanClose
        With dgvDetail
            ' The detail grid is editable only while adding or editing (iStatus above 1).
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose

            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False

            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        JS_FindBar1.Enabled = CanClose
        Select Case iStatus
            Case 1
            ' Focus goes to the first field that needs input: the branch when adding, the year
            ' when editing.
            Case 2 : cmbBranchID.Focus()
            Case 3 : cmbYearID.Focus()
        End Select
    End Sub
    '---Xử lý đối với các lựa chọn Menu chuột phải
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' Ctrl+N reaches this handler through the action bar's shortcut event, matching the
        ' "(Ctrl+N)" menu caption.
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        ' Copy is allowed only while browsing a saved row and only when Add is enabled. The status
        ' is set to 2 before ListCopy.
        If JS_ActionBar1.AddEnable = False Then Exit Sub
        If iStatus <> 1 Then Exit Sub
        tabList.SelectedTabPage = pageDoc

        iStatus = 2
        List.ListCopy()
    End Sub
#End Region
#Region " Events tool "
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Tool"
                flpTools.Options.CloseOnHidingOwner = False
                ' Clicking outside closes the tools popup. Each tool turns this off while it runs
                ' a dialog or wait form, so the popup is not closed in the middle.
                flpTools.Options.CloseOnOuterClick = True

                If flpTools.IsPopupOpen = True Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()
                    '--------------
                    btnExcel.Enabled = iStatus > 1
                    btnLoad.Enabled = iStatus > 1
                    btnSelect.Enabled = iStatus > 1
                End If
        End Select
    End Sub

    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
        ' BefSave(1) checks only that branch, department and year are filled, since Detail_Get
        ' needs the header.
        If BefSave(1) = False Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        Libs.JS_Funs.JS_WaitFormShow()
        List.Detail_Get()
        ' The grid is pointed at DetailData again after Detail_Get.
        dgcDetail.DataSource = List.DetailData
        Libs.JS_Funs.JS_WaitFormClose()
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        If BefSave(1) = False Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        Dim _Frm As New HR.HR_frmEmpMulti
        With _Frm
            .MenuAllow = MenuAllow.Clone
            .BranchID = cmbBranchID.Text
            .DepartID = cmbDepartID.Text
            ' Each employee chosen in the dialog becomes a new detail row with its row ID, code
            ' and name. A cancelled dialog adds nothing.
            If .ShowDialog() = DialogResult.OK Then
                For _i As Integer = 0 To .Listed.Count - 1
                    Dim _Row As DataRow = List.DetailNew
                    _Row.Item("EmpRowID") = .Listed(_i).EmpRowID
                    _Row.Item("EmpID") = .Listed(_i).EmpID
                    _Row.Item("EmpName") = .Listed(_i).EmpName
                Next
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If BefSave(1) = False Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        ' -----------------Import EXCEL---------------------------
        Dim _ImportExcel As New Libs.AP_ImportExcel
        With _ImportExcel
            ' The import dialog is given "HSB.xlsx" as its Excel file name.
            .Excel = "HSB.xlsx"
        End With
        If _ImportExcel.ShowDialog = DialogResult.OK Then
            Libs.JS_Funs.JS_WaitFormShow()
            ' The import is read into the detail only when the dialog returns OK, and the grid is
            ' then pointed at DetailData again.
            List.Detail_Excel()
            dgcDetail.DataSource = List.DetailData
            Libs.JS_Funs.JS_WaitFormClose()
        End If

        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
#End Region
End Class
