' Runs the order form's record life cycle and its document tool buttons, tracked by iStatus: 0
' when the list is empty, 1 while browsing, 2 while adding and 3 while editing. The action bar
' handlers move between these states, and StatusChanged then sets each grid's read-only flag and
' the enabled controls for the new state. The handlers share the List object, which holds the
' header binding and the detail, item and machine tables that dgcDetail, dgcItem and dgvMac show.
' Saving writes detail, item and machine rows before the header, and the tool buttons call
' BefSave(1) before they change any rows. Option Compare Text makes the Tag comparisons below
' case-insensitive.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
Imports DevExpress.XtraTab.ViewInfo

Partial Public Class EM_frmOrder
    Inherits Welvotro.Libs.JS_Form

    '*********************************************************************************
    '*      Process Control
    '*********************************************************************************   
#Region "Public Process"
    Private Sub txtWorkID_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtWorkID.ButtonClick
        ' Stops when the model check on slkModelID reports an error, because the work picker below
        ' is filtered by that model.
        If JS_ErrorValidate(slkModelID, "") Then Exit Sub
        '***
        Dim Form = New AP.AP_frmPrintList()
        With Form
            .Listed.FilterID = "EWL"
            .Listed.ListID = "EWL"
            ' Offers only unlocked works whose ModelID is empty or equals the current model; each
            ' quote is doubled, so a model typed as O'Neil becomes 'O''Neil' inside the filter
            ' literal.
            .Listed.Except = "(IsLocked=0) AND (ModelID IN ('','" & slkModelID.Text.Replace("'", "''") & "'))"
            .Listed.IsMultiSelect = False
            If .ShowDialog = DialogResult.OK Then
                ' Single selection is set, so the chosen work is row 0 of DataSaved.
                Dim r = .Listed.DataSaved.Rows(0)
                txtWorkID.Text = .EntryID
                txtMemo1.Text = .EntryText
                cmbiWork.Text = r.Item("iWork")
                ' Reloads detail and item rows from the chosen work and then rebinds both grids to
                ' the tables List now holds.
                List.Detail_EWL(txtWorkID.Text)
                List.Item_EWL(txtWorkID.Text)
                dgcDetail.DataSource = List.DetailData
                dgcItem.DataSource = List.ItemData
            End If
        End With
        Form.Dispose()
    End Sub
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        ' While browsing, the dialog renumbers the saved order and writes the new number back only
        ' on OK; otherwise the form must pass BefSave(1) before SetAutoID(True) runs.
        If iStatus = 1 Then
            Dim Frm As New AP.AP_frmReID
            With Frm
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .ObjectID = slkObjectID.Text
                .BankAcnoID = ""
                .DataID = 1
                .IsParent = False
                .EntryDate = cldOrderDate.DateTime
                .EntryID1 = txtOrderID.Text
                .IsAuto = List.Trans.IsAuto
                If .ShowDialog = DialogResult.OK Then txtOrderID.Text = .EntryID2
            End With
            Frm.Dispose()
        Else
            If Not BefSave(1) Then Exit Sub
            SetAutoID(True)
        End If
    End Sub

    Private Sub CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Panel buttons act only while browsing; a Task tag opens the task panel and any other tag
        ' opens the entry panel.
        If iStatus = 1 Then
            Dim Tag = e.Button.Properties.Tag
            If Tag = "Task" Then
                Dim Task = New AP.AP_clsTasks
                With Task
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtOrderID.Text
                End With
                AP.Func.AP_ShowTaskPanel(Task)
            Else
                Dim Para = New JS_ParaFR
                With Para
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Me.Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    ' With the list page showing and more than one row checked, SessionID is built
                    ' from the checked rows' MRowID values; otherwise it is cleared.
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.CheckSelection.SelectedCount > 1 Then
                        .SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else : .SessionID = ""
                    End If
                End With
                AP.Func.AP_ShowEntryPanel(Para, tabList)
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The list's active filter is turned off before the new row is added, so the filter cannot
        ' hide that row.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc
        DetailLoad()
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' Does nothing when the action bar has tagged the delete as Deny.
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel Then
            ' Removes the row at the position held before the delete, and AcceptChanges stops that
            ' removal from staying pending in ListData.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, 1, 0)
            ' Keeps the cursor at the same index, or moves it to the new last row: with 5 rows,
            ' deleting index 4 leaves 4 rows, 4 < 4 fails, and MoveLast lands on index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then List.ListBind.Position = JS_ActionBar1.PositionOld Else List.ListBind.MoveLast()
            ' Details are reloaded here only when the list has become empty.
            If iStatus = 0 Then DetailLoad()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 3
        Dim R = List.ListPosition()
        ' Sets iApp to 3 on the current row when the transaction does not use approval.
        If Not List.Trans.IsApp Then R.Item("iApp") = 3
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim MRowID As String = ""
        '***
        If (dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name)) Then MRowID = txtMRowID.Text
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, MRowID, "MRowID")
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub
        With List
            ' Each save gets a fresh SessionID, and iSave carries the state (2 for add, 3 for
            ' edit).
            .SessionID = JS_NewID()
            .iSave = iStatus
            ' EndEdit commits any pending field edit to the row before it is saved.
            .ListBind.EndEdit()
            ' Child tables are saved before the header, and the first failure returns with iStatus
            ' unchanged, so the user stays in add or edit mode.
            If Not .DetailSave() Then Exit Sub
            If Not .ItemSave() Then Exit Sub
            If Not .MacSave() Then Exit Sub
            If .ListSave() Then
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add drops the unsaved row; the state becomes 0 if no rows remain.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                iStatus = IIf(List.ListCount() < 1, 0, 1)
            Case 3
                ' Undoing an edit rolls back ListData and then calls ListEdit.
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        ' Details are reloaded in every state, including plain browsing.
        DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        '***
        JS_FindBar1.Enabled = CanClose
        btnAutoID.Enabled = False
        dgcList.Enabled = CanClose
        btnEP.Enabled = iStatus = 2
        With dgvDetail
            ' The three detail grids are editable only while adding or editing (iStatus 2 or 3).
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            ' Filters and sorting are cleared on every state change, so the DefaultView.Count - 1
            ' row handles used by the tool buttons match the data order until the user filters or
            ' sorts again.
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        With dgvItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        With dgvMac
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        Select Case iStatus
            Case 1
                ' While browsing, the renumber button follows the branch's IsEdit column, which
                ' defaults to 0 and so to disabled.
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit", 0)
            Case 2
                btnAutoID.Enabled = True
                ' The order number can be typed only when the transaction is not auto-numbered,
                ' and focus goes to the first control that can be edited.
                txtOrderID.Enabled = Not List.Trans.IsAuto
                If txtOrderID.Enabled Then txtOrderID.Focus() Else cldOrderDate.Focus()
            Case 3
                ' While editing, model, work and order number are locked, because the detail rows
                ' were loaded from them.
                slkModelID.Enabled = False
                txtWorkID.Enabled = False
                txtOrderID.Enabled = False
                cldOrderDate.Focus()
        End Select
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Dim Tag = Sender.Tag
        If Tag = "Copy" Then Copy()
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        ' Copy runs only when adding is allowed and a saved record is being browsed; it switches
        ' to the add state before ListCopy fills the new row.
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus = 1 Then
            tabList.SelectedTabPage = pageDoc
            iStatus = 2
            List.ListCopy()
        End If
    End Sub
    Private Sub CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Dim Tag = e.Button.Tag
        If Tag = "Tool" Then
            ' The tool popup is anchored to the selected detail page, and each click toggles it.
            flpTools.OwnerControl = tabDetail.SelectedTabPage
            flpTools.Options.CloseOnHidingOwner = False
            flpTools.Options.CloseOnOuterClick = True
            If flpTools.IsPopupOpen Then
                flpTools.HidePopup()
            Else
                flpTools.ShowPopup()
                ' The three tool buttons are enabled each time the popup opens, and only while
                ' adding or editing.
                btnWork.Enabled = iStatus > 1
                btnMulti.Enabled = btnWork.Enabled
                btnMac.Enabled = btnWork.Enabled
            End If
        End If
    End Sub

#End Region
#Region "Pages Doc"
    '-------------------------------------------------------------------------------------------------------------
    '
    '                   Page Doc
    '
    '-------------------------------------------------------------------------------------------------------------
    Private Sub btnWork_Click(sender As Object, e As EventArgs) Handles btnWork.Click
        If Not BefSave(1) Then Exit Sub
        ' Outer clicks must not close the popup while the work is loading; the handler restores
        ' this at L0.
        flpTools.Options.CloseOnOuterClick = False
        ' Any error jumps to L0, so the wait form still closes and outer-click closing is
        ' restored, and the error message is then shown. A successful run also falls through to L0.
        On Error GoTo L0
        JS_WaitFormShow()
        List.Detail_EWL(txtWorkID.Text)
        List.Item_EWL(txtWorkID.Text)
        dgcDetail.DataSource = List.DetailData
        dgcItem.DataSource = List.ItemData
        flpTools.HidePopup()
        tabDetail.SelectedTabPage = pageDetail
L0:
        Dim ErrMsg As String = Err.Description
        JS_WaitFormClose()
        flpTools.Options.CloseOnOuterClick = True
        If ErrMsg <> "" Then MsgBox(ErrMsg, MsgBoxStyle.Exclamation, Me.Text)
    End Sub
    Private Sub btnEP_Click(sender As Object, e As EventArgs) Handles btnEP.Click
        If Not BefSave(1) Then Exit Sub
        Dim Form As New EM_frmOrderGEM
        With Form
            .DepartID = slkObjectID.Text
            .BranchID = cmbBranchID.Text
            .ModelID = slkModelID.Text
            .WorkID = txtWorkID.Text
            .OrderDate = cldOrderDate.DateTime
            If .ShowDialog = DialogResult.OK Then
                ' If no work is set yet, the first selected row supplies the model and work, is
                ' written to the header, and loads its detail and item rows.
                For Each R In .SelectedRows
                    If txtWorkID.Text.Equals("") Then
                        slkModelID.Text = R.Item("ModelID")
                        txtWorkID.Text = R.Item("WorkID")
                        List.ListWrite()
                        List.Detail_EWL(txtWorkID.Text)
                        List.Item_EWL(txtWorkID.Text)
                        dgcDetail.DataSource = List.DetailData
                        dgcItem.DataSource = List.ItemData
                    End If
                    ' Only rows with the current work add machine rows: with picks W1/M1, W2/M2
                    ' and W1/M3 on an empty work, W1 is taken, M1 and M3 are added, and M2 is
                    ' skipped.
                    If R.Item("WorkID").Equals(txtWorkID.Text) Then
                        With List.MacNew()
                            .Item("MachineID") = R.Item("MachineID")
                            .Item("PlanDate") = R.Item("PlanDate")
                            ' The planned date fills both PlanDate and WorkDate.
                            .Item("WorkDate") = R.Item("PlanDate")
                        End With
                        ' Setting MachineID again through the grid, on the last row handle, raises
                        ' the grid's cell-change events, which the direct row write does not.
                        dgvMac.SetRowCellValue(List.MacData.DefaultView.Count - 1, "MachineID", R.Item("MachineID"))
                    End If
                Next
                txtMemo1.Focus()
            End If
        End With
        Form.Dispose()
    End Sub
    Private Sub btnMulti_Click(sender As Object, e As EventArgs) Handles btnMulti.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim Form = New AP.AP_frmItemMulti
        With Form
            .List.ListID = "CLI"
            .List.FilterID = "CLI"
            .List.MenuID = "CLI"
            ' The picker offers only unlocked items whose iItem is 3, 4 or 5.
            .List.Except = "((IsLocked=0) AND (iItem IN (3,4,5)))"
            If .ShowDialog() = DialogResult.OK Then
                For n = 0 To .SelectedList.Count - 1
                    List.ItemNewRow()
                    ' The row handle DefaultView.Count - 1 (deleted rows left out) points at the row
                    ' just added only while the grid is unsorted and unfiltered.
                    dgvItem.SetRowCellValue(List.ItemData.DefaultView.Count - 1, "ItemID", .SelectedList.Item(n))
                Next
                JS_DelRow(List.ItemData, "ItemID", "", 4)
            End If
        End With
        Form.Dispose()
        flpTools.Options.CloseOnOuterClick = True
        tabDetail.SelectedTabPage = pageItem
    End Sub
    Private Sub btnMac_Click(sender As Object, e As EventArgs) Handles btnMac.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim Form = New AP.AP_frmPrintList()
        With Form
            .Listed.IsMultiSelect = True
            .Listed.ListID = "EEL"
            .Listed.FilterID = "EEL"
            .Listed.MenuID = "EEL"
            ' Machines must match the current model exactly; unlike the work picker, an empty
            ' ModelID is not accepted.
            .Listed.Except = "((IsLocked=0) AND (ModelID='" & slkModelID.Text.Replace("'", "''") & "'))"
            If .ShowDialog = DialogResult.OK Then
                Dim Table = .Listed.DataSaved
                ' Each picked row adds a machine row whose MachineID is the row's PrintID.
                For Each R In Table.Rows
                    List.MacNew()
                    dgvMac.SetRowCellValue(List.MacData.DefaultView.Count - 1, "MachineID", R("PrintID"))
                Next
                JS_DelRow(List.MacData, "MachineID", "", 4)
            End If
        End With
        Form.Dispose()
        flpTools.Options.CloseOnOuterClick = True
        tabDetail.SelectedTabPage = pageMac
    End Sub
#End Region
End Class
