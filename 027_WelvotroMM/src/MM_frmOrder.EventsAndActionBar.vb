' Handles the grid, tab, toolbar and action-bar events of the order form. iStatus drives the form:
' 0 when the list is empty, 1 when browsing a record, 2 while adding and 3 while editing.
' Action-bar handlers set iStatus and then call List, DetailLoad and SetActionBar.
' JS_ActionBar1_StatusChanged then enables or locks the controls for the new state. Grid handlers
' fill or recalculate line data through QtyCalc only while adding or editing.
' QtyCalc.IsCalculating blocks nested recalculation, and List.IsChangeF is set to False after line
' edits and to True when the wrap box changes.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro
Imports Welvotro.AD.Func
Imports Welvotro.AP
Imports Welvotro.Libs
Imports System.ComponentModel

Partial Public Class MM_frmOrder
    Inherits JS_Form
    ''' <summary>
    ''' Lines can change only when iStatus is 2 or 3. Under Option Compare Text, the Select Case
    ''' column names match regardless of case.
    ''' </summary>
    Private Sub dgvItemM_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvItemM.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim iRow As System.Data.DataRow = dgvItemM.GetDataRow(e.RowHandle)

        Select Case e.Column.Name
            ' A new item code is looked up in the column's own combo data source, and the item's
            ' name, store, units, unit decimals and factor are copied into the row. If the code is
            ' not found, the row is left unchanged.
            Case "MItemID"
                Dim iCombo As JS_ComboX = TryCast(dgvItemM.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If iCombo Is Nothing Then Exit Sub

                Dim iCode As String = CType(dgvItemM.GetRowCellValue(e.RowHandle, e.Column.Name), String)
                Dim iItem = iCombo.GetDataSourceRowByKeyValue(iCode)
                If iItem Is Nothing Then Exit Sub

                With iRow
                    .Item("ItemName1") = iItem.Item("ItemName1")
                    .Item("StoreID") = iItem.Item("StoreID")

                    .Item("UMID1") = iItem.Item("UMID1")
                    .Item("UMID2") = iItem.Item("UMID2")
                    .Item("iDecUM1") = iItem.Item("iDecUM1")
                    .Item("iDecUM2") = iItem.Item("iDecUM2")

                    .Item("Factor1") = iItem.Item("Factor1")
                End With
            ' CalcQty gets the name of the edited quantity column. The IsCalculating check makes a
            ' cell change raised while a calculation is still running exit at once, instead of
            ' starting a second calculation.
            Case "QtyUM1", "QtyUM2"
                On Error GoTo Err
                If QtyCalc.IsCalculating Then Exit Sub
                QtyCalc.IsCalculating = True
                QtyCalc.CalcQty(iRow, e.Column.Name)
                dgvItemM.UpdateSummary()

' This label is reached both by normal fall-through and after an error. The flag is reset either
' way, so a failure in CalcQty cannot leave IsCalculating at True, which would make every later
' quantity edit exit at the check above.
Err:
                QtyCalc.IsCalculating = False
                List.IsChangeF = False
        End Select
    End Sub

    ''' <summary>
    ''' Opens the lot-balance dialog for the focused line's item, with the branch, store, colour,
    ''' size and units taken from the row. The chosen lot's LotID and LotNo are written back into
    ''' the row. The Using block disposes the dialog even when an Exit Sub leaves early.
    ''' </summary>
    Private Sub dgvItemM_ButtonEditClick() Handles dgvItemM.ButtonEditClick
        Dim iRow As System.Data.DataRow = dgvItemM.GetDataRow(dgvItemM.FocusedRowHandle)

        Dim iItemID = CStr(iRow("MItemID"))
        If iItemID.Equals("") Then Exit Sub

        Using _Frm As New AP_frmLotBal
        With _Frm
            .List.BranchID = cmbBranchID.Text
            .List.iData = 1
            .List.ItemID = iItemID
            .List.IsBal = True

            .IvmAcctID = ""
            .StoreID = CStr(iRow("StoreID"))

            .ItemName = CStr(iRow("ItemName1"))
            .ColorID = CStr(iRow("MColorID"))
            .SizeID = CStr(iRow("MSizeID"))

            .UMID1 = CStr(iRow("UMID1"))
            .UMID2 = CStr(iRow("UMID2"))

            ' The code checks only for DialogResult.None, so any other result goes on to read
            ' SelectedRow, and a Nothing row is what stops the write-back.
            If .ShowDialog() = DialogResult.None Then Exit Sub
            Dim iReturnRow As DataRow = .SelectedRow
            If iReturnRow Is Nothing Then Exit Sub

            iRow("LotID") = iReturnRow("LotID")
            iRow("LotNo") = iReturnRow("LotNo")
            dgvItemM.SetFocusedValue(iReturnRow("LotNo"))
        End With
        End Using
    End Sub

    ''' <summary>
    ''' When a row's iLocked value is above 1, editors for the item, colour, size and MAbcID columns
    ''' are cancelled, while other columns stay editable. For example, iLocked = 2 blocks MItemID,
    ''' and iLocked = 1 allows it.
    ''' </summary>
    Private Sub dgvItemM_ShowingEditor(sender As Object, e As CancelEventArgs) Handles dgvItemM.ShowingEditor
        Dim iRow As System.Data.DataRow = dgvItemM.GetDataRow(dgvItemM.FocusedRowHandle)
        If iRow Is Nothing Then Exit Sub

        If iRow("iLocked") <= 1 Then Exit Sub

        Select Case dgvItemM.FocusedColumn.Name
            Case "MItemID", "MColorID", "MSizeID", "MAbcID"
                e.Cancel = True
        End Select

    End Sub
    ''' <summary>
    ''' The duplicated row gets an empty RowID and iLocked = 0, so it keeps no RowID of the source
    ''' and is not blocked by dgvItemM_ShowingEditor.
    ''' </summary>
    Private Sub dgvItemM_RowCopied(sender As Object, e As System.EventArgs) Handles dgvItemM.RowCopied
        Dim iRow As DataRow = TryCast(sender, DataRow)
        With iRow
            .Item("RowID") = ""
            .Item("iLocked") = 0
        End With
        List.IsChangeF = False
    End Sub

    Private Sub dgvItemM_RowDeleted(sender As Object, e As DevExpress.Data.RowDeletedEventArgs) Handles dgvItemM.RowDeleted
        List.IsChangeF = False
    End Sub

    Private Sub Me_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        Call Thrilldown()
    End Sub

    ''' <summary>
    ''' Selects every page of tabList from last to first and, for each one, cycles tabCommon and
    ''' tabDetail the same way. Every page is selected once, and each tab control ends on index 0.
    ''' The flyout is then opened and closed at once, leaving it hidden.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        For iPage = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = iPage

            For iPage1 = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = iPage1
            Next
            For iPage1 = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = iPage1
            Next
        Next

        FlyoutPanel.ShowPopup()
        FlyoutPanel.HidePopup()
    End Sub

    ''' <summary>
    ''' The order matters. Transaction settings are fetched before List.Trans is assigned, and the
    ''' grids are configured before the combos, the find bar and DataBind.
    ''' </summary>
    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)

        List.Trans = JS_ActionBar1.Info.Trans

        Call EntryBarLoad()

        Call GridList()
        Call GridF()
        Call GridS()
        Call GridM()

        Call ComboLoad()
        Call FindBarLoad()

        Call DataBind()

        ' Zero width hides these bound controls while leaving them in place. txtMRowID still
        ' raises TextChanged, which drives detail loading on navigation.
        txtMRowID.Width = 0
        nudiSource.Width = 0

        ' The tags "Copy" and "Info" given here are the values matched in JS_ActionBar1_MenuClick.
        ' The Ctrl+N caption matches the N key handled in JS_ActionBar1_ControlShortcut.
        Call JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        Call JS_ActionBar1.MenuItemAdd("btnPrint", "mnuInfo", "Thẻ thông tin mặt hàng", "Info", My.Resources.Notes2)
    End Sub

    ''' <summary>
    ''' Fires when the current record's ID changes. Detail is reloaded only while not adding or
    ''' editing, and only when the document page is visible. The renumber button is enabled only
    ''' when iStatus is 1.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub

        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub

        btnAutoID.Enabled = (iStatus = 1)

        Call DetailLoad(False)
    End Sub

    ''' <summary>
    ''' The list filter stays active only while browsing. Opening the document page reloads detail
    ''' unless a record is being added or edited.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(sender As System.Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub

                Call DetailLoad(False)
        End Select
    End Sub

    ''' <summary>
    ''' Any rebinding of the list resets the state to 1 when records exist, or to 0 when none do.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(sender As Object, e As System.EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    ''' <summary>
    ''' The shared iColor helper paints each OrderID cell using the row's iColor value.
    ''' </summary>
    Private Sub dgvList_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        With iColor
            .GridView = dgvList
            .Cell = e
            .ColorCol = "OrderID"
            .ValueCol = "iColor"
            .DrawColor()
        End With
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        Call DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub cmbObjectID_TextChanged(sender As Object, e As EventArgs) Handles cmbObjectID.TextChanged
        txtObjectName.Text = cmbObjectID.GetColumnValue("ObjectName1")
    End Sub

    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

    ''' <summary>
    ''' Only a change made while adding or editing counts as a change.
    ''' </summary>
    Private Sub chkIsWrap_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsWrap.CheckedChanged
        If iStatus <= 1 Then Exit Sub

        List.IsChangeF = True
    End Sub

    ''' <summary>
    ''' While browsing, this opens the renumber dialog with the current ID and length limit, and on
    ''' OK the returned EntryID2 becomes the order ID. In any other state, BefSave(1) must pass
    ''' before SetAutoID generates the ID.
    ''' </summary>
    Private Sub btnAutoID_Click(sender As System.Object, e As System.EventArgs) Handles btnAutoID.Click
        If iStatus = 1 Then
            With New AP_frmReID
                .TransID = MenuAllow.MenuID
                .TransName = Text
                .MRowID = txtMRowID.Text
                .EntryID1 = txtOrderID.Text
                .MaxLen = txtOrderID.Properties.MaxLength
                If .ShowDialog() = DialogResult.OK Then
                    txtOrderID.Text = .EntryID2
                End If
            End With
        Else
            If BefSave(1) = False Then Exit Sub
            Call SetAutoID()
        End If
    End Sub

    ''' <summary>
    ''' Pending changes in ItemFData are committed first. CalcQty is then called from QtyUM1 for
    ''' every row with IsScrap False, with IsCalculating held True for the whole loop.
    ''' </summary>
    Private Sub btnCalcF_Click(sender As System.Object, e As System.EventArgs) Handles btnCalcF.Click
        If iStatus <= 1 Then Exit Sub
        List.ItemFData.AcceptChanges()
        QtyCalc.IsCalculating = True
        Dim iRow As DataRow
        For Each iRow In List.ItemFData.Rows
            If iRow("IsScrap") Then Continue For
            QtyCalc.CalcQty(iRow, "QtyUM1")
        Next
        QtyCalc.IsCalculating = False
        dgvItemF.UpdateSummary()
    End Sub
    ''' <summary>
    ''' Runs over the same ItemFData table as btnCalcF, but only rows with IsScrap True are
    ''' recalculated, and the summary refreshed is dgvItemS.
    ''' </summary>
    Private Sub btnCalcS_Click(sender As System.Object, e As System.EventArgs) Handles btnCalcS.Click
        If iStatus <= 1 Then Exit Sub
        List.ItemFData.AcceptChanges()
        QtyCalc.IsCalculating = True
        Dim iRow As DataRow
        For Each iRow In List.ItemFData.Rows
            If Not iRow("IsScrap") Then Continue For
            QtyCalc.CalcQty(iRow, "QtyUM1")
        Next
        QtyCalc.IsCalculating = False
        dgvItemS.UpdateSummary()
    End Sub

    ''' <summary>
    ''' Every row of ItemMData is recalculated from QtyUM1, with no scrap filter.
    ''' </summary>
    Private Sub btnCalcM_Click(sender As System.Object, e As System.EventArgs) Handles btnCalcM.Click
        If iStatus <= 1 Then Exit Sub
        List.ItemMData.AcceptChanges()
        QtyCalc.IsCalculating = True
        Dim iRow As DataRow
        For Each iRow In List.ItemMData.Rows
            QtyCalc.CalcQty(iRow, "QtyUM1")
        Next
        QtyCalc.IsCalculating = False
        dgvItemM.UpdateSummary()
    End Sub

    ''' <summary>
    ''' Works only on a saved record being browsed. The "Task" tag opens the task panel for this
    ''' order. Any other button toggles the flyout, and the entry bar is loaded for the current
    ''' branch and record only when the flyout opens.
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles JS_GroupControl1.CustomButtonClick
        If iStatus <> 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim iTask As New AP_clsTasks
                With iTask
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtOrderID.Text
                End With
                Call AP_ShowTaskPanel(iTask)
            Case Else
                If FlyoutPanel.IsPopupOpen Then
                    FlyoutPanel.HidePopup()
                Else
                    Call FlyoutPanel.ShowPopup()
                    With EntryBar
                        .MenuID = MenuAllow.MenuID
                        .BranchID = cmbBranchID.Text
                        .MRowID = txtMRowID.Text
                        .DataLoad()
                    End With
                End If
        End Select
    End Sub

    ''' <summary>
    ''' iStatus is set to 2 before ListAdd, so txtMRowID_TextChanged exits when the new row becomes
    ''' current. Detail is then loaded once, explicitly.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        iStatus = 2

        Call List.ListAdd()

        Call DetailLoad(False)

        Call SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)

        Call SetActionBar()
    End Sub

    ''' <summary>
    ''' A sender tagged "Deny" stops the delete. The row is removed at the old position, and the
    ''' state is recomputed from the remaining count.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub

        If List.ListDel() = False Then Exit Sub

        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()

        iStatus = IIf(List.ListCount > 0, 1, 0)
        ' If the deleted row was the last one, for example index 4 of 5, the position 4 is now at
        ' or past the count of 4, so MoveLast goes to index 3. Otherwise the same position now
        ' shows the row that followed.
        If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
            List.ListBind.MoveLast()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If

        ' With no records left there is no row to move to, so detail is cleared by a direct load.
        If iStatus = 0 Then DetailLoad(False)
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)

        Call SetActionBar()
    End Sub

    ''' <summary>
    ''' Entering edit mode sets iStatus to 3. When the transaction's IsApp is False, iApp on the
    ''' current row is set to 3 and the record is re-read.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub

        Call List.ListEdit()
        iStatus = 3

        Dim rowData As DataRow = List.ListPosition

        With rowData
            If Not List.Trans.IsApp Then
                .Item("iApp") = 3
                Call List.ListRead()
            End If

        End With
    End Sub

    ''' <summary>
    ''' A single document ID is passed only when at most one list row is selected or the document
    ''' page is showing. Otherwise iMRowID stays empty, and ListPrt gets the list grid. The session
    ''' ID it returns is what ListPrint uses.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim iMRowID As String = ""

        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
            iMRowID = txtMRowID.Text
        End If

        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, iMRowID)

        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        Call SetActionBar()
    End Sub

    ''' <summary>
    ''' Steps run in order: the BefSave(0) check, a new session ID, saving the F and M lines, and
    ''' reloading detail. The header is saved by ListSave only when none of the two error flags and
    ''' the two over-quantity flags is set.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave(0) = False Then Exit Sub

        With List
            .SessionID = JS_NewID()

            If .ItemFSave() = False Then Exit Sub
            If .ItemMSave() = False Then Exit Sub

            Call DetailLoad(True)

            If .ItemErrorsF Then Exit Sub
            If .ItemErrorsM Then Exit Sub
            If .IsOverItemF1 Then Exit Sub
            If .IsOverItemF2 Then Exit Sub

            ' After a successful save the form returns to browsing, and the entry bar's message
            ' action runs when the transaction's IsMsg is set.
            If .ListSave() Then
                iStatus = 1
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

    ''' <summary>
    ''' Undoing an add removes the new row. ListCount still includes that row, so a count of 1 means
    ''' the list becomes empty and iStatus goes to 0. Undoing an edit rejects the changes and
    ''' re-reads the record.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                If List.ListCount > 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If

                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

            Case 3
                iStatus = 1
                List.ListData.RejectChanges()

                Call List.ListEdit()
        End Select

        ' When the old position is already current, setting it again would not reload anything, so
        ' detail is loaded directly.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad(False)
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    ''' <summary>
    ''' CanClose is treated as "not adding or editing". The recalculation buttons and the
    ''' device-address box follow its opposite, while search, the list and sorting follow it
    ''' directly. Line grids are read-only unless iStatus is above 1.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()

        flpTools.HidePopup()
        FlyoutPanel.HidePopup()

        btnCalcF.Enabled = (Not CanClose)
        btnCalcS.Enabled = (Not CanClose)
        btnCalcM.Enabled = (Not CanClose)

        txtDevAddr.Enabled = (Not CanClose)

        JS_FindBar1.Enabled = CanClose
        btnAutoID.Enabled = False
        dgcList.Enabled = CanClose
        With dgvList
            .ActiveFilterEnabled = CanClose
            .ClearSorting()
        End With
        With dgvItemF
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        With dgvItemS
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        With dgvItemM
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        ' In state 1, the renumber button depends on the branch's IsEdit value. In state 2, the
        ' order ID is editable only when the transaction does not number automatically, and focus
        ' goes to the ID or the date.
        Select Case iStatus
            Case 1
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit")

            Case 2
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True

                txtOrderID.Enabled = (Not List.Trans.IsAuto)
                chkIsDebtM.Enabled = AP_Shared.DefaultMM.IsDebtM

                If txtOrderID.Enabled Then
                    txtOrderID.Focus()
                Else
                    cldOrderDate.Focus()
                End If

            Case 3
                tabList.SelectedTabPage = pageDoc

                ' An empty progress value counts as 0. Any progress above 0 locks the branch and
                ' the wrap option while editing.
                If CByte(JS_IsNull(prgProcPer.EditValue, 0)) > 0 Then
                    cmbBranchID.Enabled = False
                    chkIsWrap.Enabled = False
                End If

                txtOrderID.Enabled = False
                chkIsDebtM.Enabled = AP_Shared.DefaultMM.IsDebtM

                cldOrderDate.Focus()
        End Select
    End Sub

    Private Sub JS_ActionBar1_MenuClick(sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case sender.Tag
            Case "Copy"
                Copy()
            Case "Info"
                tabList.SelectedTabPage = pageDoc
                With New AP_frmItemCard
                    .TransID = List.Trans.TransID
                    .MRowID = txtMRowID.Text
                    .ShowDialog(Me)
                End With

        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub

    ''' <summary>
    ''' Copying needs Add to be allowed and a saved record being browsed. The form switches to add
    ''' mode, and ListCopy duplicates the record with its lines.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus <> 1 Then Exit Sub

        tabList.SelectedTabPage = pageDoc

        iStatus = 2
        Call List.ListCopy()
        Call SetActionBar()

        ' Every copied F line loses its RowID. iLocked is reset only on lines with neither
        ' MPMRowID nor MRMRowID, so lines carrying either link keep their lock. All M lines are
        ' cleared and unlocked.
        For i As Integer = 0 To List.ItemFData.Rows.Count - 1
            With List.ItemFData.Rows(i)
                .Item("RowID") = ""

                If Not JS_IsNull(.Item("MPMRowID"), "").Equals("") Then
                    Continue For
                ElseIf Not JS_IsNull(.Item("MRMRowID"), "").Equals("") Then
                    Continue For
                End If
                .Item("iLocked") = 0
            End With
        Next
        For i As Integer = 0 To List.ItemMData.Rows.Count - 1
            With List.ItemMData.Rows(i)
                .Item("RowID") = ""
                .Item("iLocked") = 0

            End With
        Next
    End Sub


End Class
