' Drives a statistics entry form that has a record list tab, a document tab and item and employee
' detail grids, all fed by the shared List object. The mode field iStatus ties the handlers
' together: 0 means no rows and 1 means a record is being viewed, both set from the list count;
' the Add button sets 2 and Edit sets 3. Most edit-side handlers return early unless iStatus is
' above 1. Action bar events run each mode change and then call SetActionBar, DetailLoad and the
' List save or undo routines. Two flyout panels host an EntryBar and a tool set that fills the
' item grid from a production order, an Excel import or a multi-employee picker.
Option Compare Text
Imports DevExpress.XtraTab
Imports Welvotro.Libs
Partial Public Class MM_frmStatistic
    Inherits Welvotro.Libs.JS_Form

    Private Sub GridEmp()
        dgcEmp.Dock = DockStyle.Fill
        '/Layout
        Dim GridLayout As Libs.JS_GridLayout = New Libs.JS_GridLayout
        With GridLayout
            ' The "E" suffix gives this grid a layout ID separate from the bare menu ID used by
            ' this menu.
            .GridID = MenuAllow.MenuID & "E"
            .GridView = Me.dgvEmp
            .GridLayout()
        End With
        '/Thuộc tính gridView
        With dgvEmp
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            ' This holds only until the first status change, because JS_ActionBar1_StatusChanged
            ' sets AllowSort to CanClose.
            .OptionsCustomization.AllowSort = False
        End With

    End Sub


    ''' <summary>
    ''' Returns True unless group mode is on and some employee row has an empty EmpID; errors are
    ''' set on the table rows so the grid can show them per cell.
    ''' </summary>
    Private Function IsCheckEmp() As Boolean
        Dim dr As DataRow

        IsCheckEmp = True
        dgvEmp.ErrorReset()
        ' With chkIsGroup unchecked the employee grid is not validated, and the result stays True
        ' after the error reset.
        If Not chkIsGroup.Checked Then Exit Function
        ' AcceptChanges commits pending row edits before checking; each row's ClearErrors then
        ' leaves only the errors set in this pass.
        List.EmpData.AcceptChanges()
        With List.EmpData
            For i As Integer = 0 To .Rows.Count - 1
                dr = .Rows(i)
                dr.ClearErrors()
                If JS_IsNull(dr("EmpID"), "").Equals("") Then
                    dr.SetColumnError("EmpID", "Ô (Cell) này bắt buộc nhập.")
                    ' The EmpID column is made visible so a hidden column cannot hide the cell
                    ' error.
                    dgvEmp.Columns("EmpID").Visible = True
                End If
                If dr.HasErrors Then dr.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next

            ' The table's HasErrors is true if any row was marked above; for example, one blank
            ' EmpID among ten rows returns False.
            If .HasErrors Then
                IsCheckEmp = False
            End If
        End With
    End Function
    Private Sub dgvEmp_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvEmp.CellValueChanged
        Dim dr As DataRow
        Dim FieldName As String
        Dim lookUp As JS_ComboX
        Dim EmpID As String
        Dim dv As Object

        ' Lookups are copied only in add or edit mode (iStatus 2 or 3), so loading or viewing a
        ' record never rewrites its rows.
        If iStatus <= 1 Then Exit Sub

        dr = dgvEmp.GetDataRow(e.RowHandle)
        ' The match uses the column's Name rather than its FieldName, so the column must be named
        ' "EmpID".
        FieldName = e.Column.Name
        Select Case FieldName
            Case "EmpID"
                lookUp = TryCast(dgvEmp.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If lookUp Is Nothing Then Exit Sub
                EmpID = (CType(Me.dgvEmp.GetRowCellValue(e.RowHandle, e.Column.Name), String))
                ' If the chosen key has no row in the combo's data source, the row keeps its old
                ' EmpRowID and EmpName.
                dv = lookUp.GetDataSourceRowByKeyValue(EmpID)
                If dv Is Nothing Then Exit Sub

                With dr
                    ' Copying EmpRowID and EmpName keeps the row consistent with the EmpID just
                    ' picked.
                    .Item("EmpRowID") = dv.Item("EmpRowID")
                    .Item("EmpName") = dv.Item("EmpName")
                End With
        End Select

    End Sub


    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Runs on every activation of the form, not only the first.
        Thrilldown()
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim i As Integer
        Dim j As Integer

        ' Selects every tabList page, and within each one every tabCommon and tabDetail page, from
        ' last to first, so each page is shown once and every tab control ends on index 0.
        For j = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = j
            For i = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = i
            Next
            For i = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = i
            Next
        Next

        With FlyoutPanel
            ' Shows and hides the flyout once, so it has been displayed before the user first
            ' opens it.
            .ShowPopup()
            .HidePopup()
        End With
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The transaction settings for this menu are loaded first and shared with List, since
        ' later steps such as the add mode read List.Trans.
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans
        EntryBarLoad()
        GridList()
        GridItem()
        GridEmp()
        ComboLoad()
        FindBarLoad()
        ' DataBind runs after the grids, combos and find bar are configured.
        DataBind()
        ' A zero width hides the record ID box, but its TextChanged still drives DetailLoad.
        txtMRowID.Width = 0
    End Sub

    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' In add or edit mode, changes to the record ID come from the edit itself and must not
        ' reload details.
        If iStatus > 1 Then Exit Sub
        ' While the list tab is shown, loading is deferred; switching to pageDoc loads through
        ' tabList_SelectedPageChanged.
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        btnAutoID.Enabled = (iStatus = 1)
        DetailLoad()
    End Sub

    Private Sub tabList_SelectedPageChanged(sender As Object, e As TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter applies only when no record is being added or edited.
                dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad()
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any data source change resets the mode to 1 or 0 from the row count, which leaves any
        ' add or edit mode.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = Me.pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub cmbObjectID_TextChanged(sender As Object, e As EventArgs) Handles cmbObjectID.TextChanged
        ' The name box follows the combo's ObjectName1 column on every text change.
        txtObjectName.Text = cmbObjectID.GetColumnValue("ObjectName1")
    End Sub
    Private Sub cmbShiftID_TextChanged(sender As Object, e As EventArgs) Handles cmbShiftID.TextChanged
        ' Run hours are filled from the shift only in add or edit mode, so viewing a record keeps
        ' its stored hours.
        If iStatus <= 1 Then Exit Sub

        nudRunHour.Text = cmbShiftID.GetColumnValue("ShiftHour")
    End Sub

    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        Dim frm As AP.AP_frmReID
        ' In view mode the renumber dialog gets the current record, document ID and the text box's
        ' MaxLength; on OK its EntryID2 becomes the new document ID. In the other modes BefSave(1)
        ' must pass before SetAutoID runs.
        If iStatus = 1 Then     '\Cập nhật số chứng từ
            frm = New AP.AP_frmReID
            With frm
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .EntryID1 = txtDocumentID.Text
                .MaxLen = txtDocumentID.Properties.MaxLength
                If .ShowDialog() = DialogResult.OK Then
                    txtDocumentID.Text = .EntryID2
                End If
            End With
        Else
            If Not BefSave(1) Then Exit Sub
            SetAutoID()
        End If
    End Sub

    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        If iStatus <= 1 Then Exit Sub

        ' Item rows are marked unchanged before CalcQty recomputes each row from its QtyUM1
        ' column.
        List.ItemData.AcceptChanges()
        For Each dr As DataRow In List.ItemData.Rows
            QtyCalc.CalcQty(dr, "QtyUM1")
        Next

        ' Refreshes the grid's summaries so totals reflect the recalculated quantities.
        dgvItem.UpdateSummary()
    End Sub

    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles JS_GroupControl1.CustomButtonClick
        ' The group buttons work only in view mode (iStatus 1).
        If iStatus <> 1 Then Exit Sub
        ' The "Task" tag opens the task panel for the current document; any other button toggles
        ' FlyoutPanel and reloads the EntryBar for the current branch and record when it opens.
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim tt As New AP.AP_clsTasks
                With tt
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtDocumentID.Text
                End With
                AP.Func.AP_ShowTaskPanel(tt)
            Case Else
                If (FlyoutPanel.IsPopupOpen) Then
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

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The filter is turned off so it cannot hide the new row.
        dgvList.ActiveFilterEnabled = False

        ' Mode 2 is set before ListAdd and DetailLoad, so value-change handlers that need iStatus
        ' above 1 already treat the new record as editable.
        iStatus = 2
        List.ListAdd()
        DetailLoad()
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A sender tagged "Deny" cancels the delete.
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel() Then
            ' PositionOld is the position the action bar recorded before the delete, so that row
            ' is the one removed.
            Me.List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            Me.List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' With 5 rows, deleting position 4 leaves 4 rows, so 4 >= 4 moves to the last row
            ' (index 3); deleting position 1 keeps position 1, which now holds the next record.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                Me.List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
            ' With no rows left the position cannot change, so details are reloaded directly.
            If iStatus = 0 Then DetailLoad()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        List.ListEdit()
        DetailLoad()
        ' Unlike Add, mode 3 is set after DetailLoad, so the load still runs in view mode.
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim MRowID As String = ""

        ' With several list rows selected on the list tab, an empty MRowID is passed with dgvList;
        ' otherwise the current record's ID is passed.
        If dgvList.GetSelectedRows.Count > 1 AndAlso Not (tabList.SelectedTabPage.Name.Equals(pageDoc.Name)) Then
            MRowID = ""
        Else
            MRowID = txtMRowID.Text
        End If
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, MRowID)

        List.ListPrint()

    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Validation uses BefSave(0), while the tool buttons call BefSave(1).
        If Not BefSave(0) Then Exit Sub
        With List
            ' A fresh session ID is shared by the item, employee and header saves.
            .SessionID = JS_NewID()
            ' Items, then employees, then the header are saved; a failure stops the chain and
            ' leaves iStatus unchanged.
            If Not .ItemSave() Then Exit Sub
            If Not .EmpSave() Then Exit Sub
            If .ListSave() Then
                iStatus = 1
                DetailLoad()
                ' When the transaction has IsMsg set, the EntryBar's message action runs for the
                ' saved record.
                If List.Trans.IsMsg Then
                    With EntryBar
                        .MenuID = MenuAllow.MenuID
                        .BranchID = cmbBranchID.Text
                        .MRowID = txtMRowID.Text
                        .OnMsgClicked()
                    End With
                End If
            End If
        End With

    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            ' Cancelling an add: ListCount still counts the new row, so a count of 1 means it was
            ' the only row and the mode falls to 0. The new row is then removed at the current
            ' position.
            Case 2
                If List.ListCount > 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
                Me.List.ListBind.RemoveAt(JS_ActionBar1.Position)
                Me.List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                ' Cancelling an edit drops the pending list changes and calls ListEdit again.
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select
        ' If the position has not moved, details are reloaded here; otherwise only PositionOld is
        ' restored.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Each mode change clears errors, closes both flyouts and sets the controls from CanClose
        ' and iStatus.
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        FlyoutPanel.HidePopup()
        ' Recalculation is available only while the form cannot close, and the find bar and list
        ' grid only while it can.
        btnCalc.Enabled = Not CanClose
        JS_FindBar1.Enabled = CanClose
        btnAutoID.Enabled = False

        dgcList.Enabled = CanClose
        '/
        With dgvItem
            ' Both detail grids are editable only in modes 2 and 3.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            ' Filters and sorting are cleared on each mode change, so rows show in data order.
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        '/
        With dgvEmp
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 1          '/Cập nhật
                ' In view mode the AutoID button follows the selected branch's IsEdit column.
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit")
            Case 2          '/Thêm mới
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True
                ' The document ID is typed by hand unless the transaction numbers it
                ' automatically; focus goes to the first editable field.
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                If txtDocumentID.Enabled Then
                    txtDocumentID.Focus()
                Else
                    cldDocumentDate.Focus()
                End If
            Case 3
                tabList.SelectedTabPage = pageDoc
                ' An existing record's document ID cannot be edited in mode 3.
                txtDocumentID.Enabled = False
                cldDocumentDate.Focus()
        End Select

    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then
        End If
    End Sub

    '/

    Private Sub EntryBarLoad()
        With Me.EntryBar
            .Name = "EntryBar"
            .Dock = DockStyle.Fill
            .Location = New Point(0, 0)
            .Size = New Size(250, 459)
            .TabIndex = 0
        End With

        ' The EntryBar events are wired once here, during Load.
        AddHandler EntryBar.ButtonBefClick, AddressOf ButtonBefClick
        AddHandler EntryBar.ButtonAftClick, AddressOf ButtonAftClick
        AddHandler EntryBar.EntryStatusChanged, AddressOf EntryStatusChanged
        '/
        With Me.FlyoutPanel
            .Controls.Add(Me.EntryBar)
            .Location = New Point(164, 0)
            .Name = "FlyoutPanel1"
            .Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Top
            .Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.None
            .Options.CloseOnHidingOwner = False
            .Options.CloseOnOuterClick = True
            .OwnerControl = Me.tabList
            .ParentForm = Me
            .Size = New Size(250, 459)
            .TabIndex = 1
        End With
    End Sub

    Private Sub ButtonBefClick(ByVal sender As Object, ByVal e As EventArgs)
        ' While an EntryBar button's action runs, an outside click does not close the panel;
        ' ButtonAftClick turns this back on.
        FlyoutPanel.Options.CloseOnOuterClick = False
    End Sub

    Private Sub ButtonAftClick(ByVal sender As Object, ByVal e As EventArgs)
        FlyoutPanel.Options.CloseOnOuterClick = True
    End Sub

    Private Sub EntryStatusChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Ends the pending edit on ListBind when the EntryBar's status changes.
        List.ListBind.EndEdit()
    End Sub

#Region "Tool"
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        ' The tool panel toggles; when opened, its inputs are enabled only in add or edit mode.
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            txtMOID.Enabled = iStatus > 1
            btnMOID.Enabled = txtMOID.Enabled
            btnExcel.Enabled = txtMOID.Enabled
            btnEmp.Enabled = txtMOID.Enabled
            txtMOID.Focus()
        End If
    End Sub

    Private Sub btnEmp_Click(sender As Object, e As EventArgs) Handles btnEmp.Click
        ' Employees are added only after BefSave(1) passes and only in group mode.
        If Not BefSave(1) Then Exit Sub

        If Not chkIsGroup.Checked Then Exit Sub
        ' Outside clicks do not close the tool panel while the picker dialog is open; this is
        ' turned back on below.
        flpTools.Options.CloseOnOuterClick = False

        Dim frm As New HR.HR_frmEmpMulti
        With frm
            .MenuAllow = MenuAllow.Clone
            .BranchID = cmbBranchID.Text
            .DepartID = cmbObjectID.Text
            If .ShowDialog = DialogResult.OK Then
                ' Each picked employee becomes a new row from EmpNew; existing rows are not
                ' checked, so picking an employee already in the grid adds another row.
                For i As Integer = 0 To .Listed.Count - 1
                    Dim dr As DataRow = List.EmpNew
                    With dr
                        .Item("EmpRowID") = frm.Listed(i).EmpRowID
                        .Item("EmpID") = frm.Listed(i).EmpID
                        .Item("EmpName") = frm.Listed(i).EmpName
                    End With
                Next
                tabDetail.SelectedTabPage = pageEmp
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        Dim frm As AP_ImportExcel
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        frm = New AP_ImportExcel
        With frm
            ' The import template name is the menu ID plus ".xlsx".
            .Excel = MenuAllow.MenuID & ".xlsx"
        End With
        If frm.ShowDialog = DialogResult.OK Then
            ' Any error jumps to L0, so the wait form is always closed; the error is then shown
            ' to the user.
            On Error GoTo L0
            JS_WaitFormShow()

            List.ItemExcel()
            ' The grid is rebound to ItemBind after the import.
            dgcItem.DataSource = List.ItemBind

L0:
            JS_WaitFormClose()
            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        End If

        flpTools.Options.CloseOnOuterClick = True
    End Sub
    '/
    Private Sub btnMOID_Click(sender As Object, e As EventArgs) Handles btnMOID.Click
        ' Stops when JS_ErrorValidate reports a problem with the order ID box.
        If JS_ErrorValidate(txtMOID, "") Then Exit Sub
        '/
        flpTools.Options.CloseOnOuterClick = False

        ' Here the typed order ID is used as the session ID, while the picker path uses the
        ' dialog's SessionID.
        List.SessionID = txtMOID.Text
        MO_Load()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtMOID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMOID.ButtonClick
        Dim frm As MM_frmStatisticGMO
        Dim Categories As Byte = 0              '/1: Không nối vào bảng cũ; 2: Nối lệnh sản xuất vào bảng thống kê
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        frm = New MM_frmStatisticGMO()
        '/
        With frm
            .ObjectID = cmbObjectID.Text
            .MODate = cldDocumentDate.DateTime
            If (.ShowDialog(Me) = DialogResult.OK) Then
                txtMOID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                ' Categories stays 0 if the dialog is cancelled, so nothing loads; IsAppend picks
                ' 2, which calls MO_Load(True).
                Categories = IIf(.IsAppend, 2, 1)
            End If
        End With

        If Categories = 1 Then
            MO_Load()
        ElseIf Categories = 2 Then
            MO_Load(True)
        End If

        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub txtMOID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMOID.KeyDown
        ' Enter in the order ID box runs the same path as the load button.
        If e.KeyCode = Keys.Enter Then btnMOID_Click(btnMOID, New EventArgs)
    End Sub
#End Region

    ''' <summary>
    ''' Reads the order header for txtMOID, then its items, passing IsAppend so they can be
    ''' appended, and rebinds the item grid, with the wait form shown throughout.
    ''' </summary>
    Private Sub MO_Load(Optional IsAppend As Boolean = False)
        JS_WaitFormShow()
        '/
        List.InfoMO_Get(txtMOID.Text)
        List.ItemMO_Get(IsAppend)

        dgcItem.DataSource = List.ItemBind
        '/
        JS_WaitFormClose()
    End Sub
End Class
