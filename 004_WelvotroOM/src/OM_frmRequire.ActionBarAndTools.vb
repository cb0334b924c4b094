' Event handlers that tie the requisition form's list grid, document tab, action bar and tool
' popup to the shared List object and the iStatus mode field. iStatus reads as 0 for an empty
' list, 1 for browsing saved records, 2 while adding and 3 while editing. Action-bar handlers
' change iStatus and the List data first, then call DetailLoad and SetActionBar, and StatusChanged
' re-enables controls for the new mode. Tool buttons pull item rows from external sources into
' List.ItemData and then rerun QtyCalc on each row. Option Compare Text makes "=" string tests
' such as the FrameID checks case-insensitive, but it has no effect on .Equals calls.
Option Compare Text
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab
Imports DevExpress.XtraTab.ViewInfo
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.MM
Imports System.Windows.Forms
Imports System.Linq
Partial Public Class OM_frmRequire
    Inherits Welvotro.Libs.JS_Form

    Private Sub tabList_SelectedPageChanged(sender As Object, e As TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        ' Going back to the list page turns the grid filter back on only in modes 0 and 1. Going
        ' to the document page turns it off and, in modes 2 and 3, returns before DetailLoad so
        ' the record being entered is not reloaded.
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Return
                DetailLoad(False)
        End Select
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Rebinding the grid resets the mode to browse: for example, 5 rows gives 1 and 0 rows
        ' gives 0. Any add or edit state is dropped here.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    Private Sub dgvList_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        ' Cell painting is handed to the shared iColor helper, which colours the RequireID column
        ' from each row's iColor value.
        With iColor
            .GridView = dgvList
            .Cell = e
            .ColorCol = "RequireID"
            .ValueCol = "iColor"
            .DrawColor()
        End With
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        Call DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub slkObjectID_EditValueChanged(sender As Object, e As EventArgs) Handles slkObjectID.EditValueChanged
        txtObjectName.Text = slkObjectID.GetColumnValue("ObjectName1", "")
    End Sub
    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        ' In browse mode this opens the renumber dialog seeded with the current document's keys
        ' and writes back EntryID2 only on OK. In any other mode it runs the BefSave(1) check and
        ' then SetAutoID(True).
        If iStatus = 1 Then
            Dim frm = New AP_frmReID With {.TransID = MenuAllow.MenuID, .TransName = Text}
            With frm
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .ObjectID = slkObjectID.Text
                .BankAcnoID = ""
                .DataID = 1
                .IsParent = False
                .EntryDate = cldRequireDate.DateTime
                .EntryID1 = txtRequireID.Text
                .IsAuto = List.Trans.IsAuto
            End With
            If frm.ShowDialog() = DialogResult.OK Then
                txtRequireID.Text = frm.EntryID2
            End If
        Else
            If BefSave(1) = False Then Return
            SetAutoID(True)
        End If
    End Sub
    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        ' Recalculation runs only in add or edit mode. Pending item edits are accepted first, then
        ' every row is recomputed from QtyUM1 with the IsCalculating flag raised, and the grid
        ' summary is refreshed once at the end.
        If iStatus <= 1 Then Return
        List.ItemData.AcceptChanges()
        QtyCalc.IsCalculating = True
        For Each r As DataRow In List.ItemData.Rows
            QtyCalc.CalcQty(r, "QtyUM1")
        Next
        QtyCalc.IsCalculating = False
        dgbItem.UpdateSummary()
    End Sub
    Private Sub btnAddr_Click(sender As Object, e As EventArgs) Handles btnAddr.Click
        Dim r = AP_DevAddr(MenuAllow.Clone, True)
        ' A Nothing result from the address picker leaves both delivery fields unchanged.
        If r Is Nothing Then Return
        txtDevAddr.Text = r("Addr")
        txtDevReceiver.Text = r("Contact")
    End Sub
    Private Sub CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' The header button Tag picks the action. "Task" and the default print-parameter branch
        ' both need browse mode (iStatus 1), while "UDS" and "Setup" run in any mode.
        Select Case e.Button.Properties.Tag
            Case "Task"
                If iStatus <> 1 Then Return
                Dim frm = New AP_clsTasks()
                With frm
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtRequireID.Text
                End With
                AP_ShowTaskPanel(frm)
            Case "UDS"
                Dim frm = New AP_frmDefaultStore() With {
                    .MenuAllow = MenuAllow.Clone,
                    .BranchID = cmbBranchID.Text,
                    .TransID = MenuAllow.MenuID}
                frm.ShowDialog()
            Case "Setup"
                Dim frm = New MM_frmFrameworkMR() With {.MenuAllow = MenuAllow.Clone}
                frm.ShowDialog()
                ' The framework data is reloaded only when the setup dialog reports a change,
                ' because Frw drives the OR1–OR3 lock and enable checks used further down.
                If frm.IsChanged Then Frw.DataLoad()
            Case Else : If iStatus <> 1 Then Return
                Dim frmPara As JS_ParaFR = New JS_ParaFR()
                With frmPara
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    ' A multi-document session is built only when more than one row is checked on
                    ' the list page. Otherwise SessionID is the empty string.
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.CheckSelection.SelectedCount > 1 Then
                        .SessionID = ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If
                End With
                AP_ShowEntryPanel(frmPara, tabList)
        End Select
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The filter is turned off and the mode set to 2 before ListAdd and DetailLoad, so both of
        ' them run in add mode.
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        DetailLoad(False)
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' The action bar marks a refused delete with the Tag "Deny".
        If sender.Tag.Equals("Deny") Then Return
        ' The number is read before deleting because the text box follows the bound row once it is
        ' removed, and the alert needs the old number.
        Dim RequireID As String = txtRequireID.Text
        If List.ListDel() Then
            ' The row is removed from the binding at its old position and the changes are
            ' accepted, so the deleted row is not kept as a pending change.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' The cursor stays on the same index when a row slid into it, otherwise it moves to
            ' the last row. For example, with 3 rows, deleting index 2 leaves Count 2, so 2 < 2
            ' fails and MoveLast selects index 1.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            ' The detail is reloaded here only when the list became empty, so the form clears.
            If iStatus = 0 Then DetailLoad(False)
            JS_ShowAlert(Me, $"Đã xóa thành công chứng từ: {RequireID}", "Thông báo . . .")
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Return
        List.ListEdit()
        iStatus = 3
        With List.ListPosition
            ' When the transaction type has no IsApp setting, editing sets iApp to 3 on the
            ' current row.
            If Not List.Trans.IsApp Then .Item("iApp") = 3
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' The save runs in a fixed order: BefSave(0), then a fresh SessionID, then ItemSave, then
        ' DetailLoad(True). Item errors or limits stop the save before ListSave. Only a successful
        ' ListSave returns the form to browse mode.
        If BefSave(0) = False Then Return
        With List
            .SessionID = JS_NewID()
            If .ItemSave() = False Then Return
            DetailLoad(True)
            If .ItemErrors() OrElse .ItemLimit() Then Return
            If .ListSave() Then
                iStatus = 1
                .ListEdit()
                ' iMsg 1 opens the entry message panel for the saved MRowID. Values 2 and others
                ' show nothing.
                Select Case List.Trans.iMsg
                    Case 1
                        Dim frm = New JS_ParaFR() With
                            {
                            .MenuID = MenuAllow.MenuID,
                            .BranchID = JS_Common.JS_BranchID,
                            .MRowID = txtMRowID.Text
                            }
                        AP_ShowEntryMsg(frm, tabList)
                    Case 2
                    Case Else
                End Select
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo in add mode removes the unsaved row at the current position and drops to 1 or 0
        ' depending on what rows remain. In edit mode it rejects every pending change and returns
        ' to browse. The detail is reloaded in all modes.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount() >= 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        DetailLoad(False)
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Mode changes reset errors, the tool popup, the grid filter and sorting. The item grid is
        ' editable only in modes 2 and 3, and the auto-ID button starts disabled and is re-enabled
        ' per case below.
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        dgcList.Enabled = CanClose
        txtDevAddr.Enabled = Not CanClose
        btnCalc.Enabled = Not CanClose
        JS_FindBar1.Enabled = CanClose
        btnAutoID.Enabled = False
        With dgbItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        Select Case iStatus
            Case 1
                ' In browse mode, renumbering is allowed only when the branch row's IsEdit column
                ' is set, defaulting to 0.
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit", 0)
            Case 2
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True
                ' The document number is typed by hand only when the transaction does not assign
                ' it automatically. Focus goes to the number box, or to the date box when
                ' numbering is automatic.
                txtRequireID.Enabled = Not List.Trans.IsAuto
                If txtRequireID.Enabled Then
                    txtRequireID.Focus()
                Else
                    cldRequireDate.Focus()
                End If
            Case 3
                tabList.SelectedTabPage = pageDoc
                ' When Info.Inherited is above 0, branch and wrap are locked during edit. The
                ' number box is always locked in edit mode.
                If JS_ActionBar1.Info.Inherited > 0 Then
                    cmbBranchID.Enabled = False
                    chkIsWrap.Enabled = False
                End If
                txtRequireID.Enabled = False
                cldRequireDate.Focus()
        End Select
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' The N shortcut from the action bar runs the same copy as the menu entry.
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        ' Copying needs the Add action to be enabled and the form to be in browse mode. ListCopy
        ' then runs in add mode (2).
        If JS_ActionBar1.AddEnable = False Then Return
        If iStatus <> 1 Then Return
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
        Dim i As Byte = 0
        For row = 0 To List.ItemData.Rows.Count - 1
            ' i is reset for each row so that one locked row does not lock the ones after it.
            i = 0
            With List.ItemData.Rows(row)
                ' RowID is blanked on every copied item row.
                .Item("RowID") = ""
                ' Rows from frame OR2 or OR3 are locked when Frw.fChangeItem returns 0 for that
                ' frame. For example, FrameID "or2" with fChangeItem("OR2") = 0 gives iLocked 1,
                ' while any other FrameID gives 0.
                If .Item("FrameID") = "OR2" AndAlso Frw.fChangeItem("OR2") = 0 Then i = 1
                If .Item("FrameID") = "OR3" AndAlso Frw.fChangeItem("OR3") = 0 Then i = 1
                .Item("iLocked") = i
                .EndEdit()
            End With
        Next
    End Sub
    Private Sub tabEntry_CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles tabEntry.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Reload"
                ' Reload refreshes the item lookup list through a new CL_slkItemList and then
                ' reloads the form's item sources.
                Dim slk = New CL_slkItemList()
                slk.DataLoad()
                Item_DataLoad()
        End Select
    End Sub
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, e As CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        ' The popup toggles on each click and is anchored to the current detail page. Button
        ' states are computed only when it opens.
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            ' Import from Excel, production plan and sales order each need add or edit mode and
            ' their frame (OR1, OR2, OR3) not disabled in Frw. Balance and summary need only a
            ' non-empty list.
            btnExcel.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("OR1")
            txtMPID.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("OR2")
            btnMPID.Enabled = txtMPID.Enabled
            btnCSO.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("OR3")
            btnItemBal.Enabled = iStatus >= 1
            btnSumF.Enabled = btnItemBal.Enabled
            If txtMPID.Enabled Then txtMPID.Focus()
        End If
    End Sub
    Private Sub btnSumF_Click(sender As Object, e As EventArgs) Handles btnSumF.Click
        ' Outer-click closing is switched off while the modal dialog is open, so clicks inside it
        ' do not close the popup, and is restored afterwards.
        flpTools.Options.CloseOnOuterClick = False
        Dim frm = New AP_frmItemSum3 With
            {
            .ItemData = List.ItemData,
            .FldItemID = "FItemID",
            .FldItemName = "ItemName1",
            .FldColorID = "FColorID",
            .FldSizeID = "FSizeID",
            .FldUMID1 = "UMID1",
            .FldUMID2 = "UMID2",
            .FldUMID3 = "UMID3",
            .FldQtyUM1 = "QtyUM1",
            .FldQtyUM2 = "QtyUM2",
            .FldQtyUM3 = "QtyUM3",
            .iStatus = iStatus
            }
        If frm.ShowDialog(Me) = DialogResult.OK Then
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnItemBal_Click(sender As Object, e As EventArgs) Handles btnItemBal.Click
        ' In add or edit mode, unsaved items are first saved under a new session ID, and a failed
        ' save stops the check. In browse mode the saved document's MRowID serves as the session.
        If iStatus > 1 Then
            List.SessionID = JS_NewID()
            If List.ItemSave() = False Then Return
        Else
            List.SessionID = txtMRowID.Text
        End If
        flpTools.Options.CloseOnOuterClick = False
        AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnCSO_Click(sender As Object, e As EventArgs) Handles btnCSO.Click
        Dim frm = New MM_frmRequireCSO With {.TransID2 = MenuAllow.MenuID, .StageID = cmbStageID.Text, .SODate = cldRequireDate.DateTime}
        ' Only an OK result carries the dialog's session into SO_Load. A cancel changes nothing.
        If frm.ShowDialog(Me) = DialogResult.OK Then
            List.SessionID = frm.SessionID
            SO_Load()
        End If
    End Sub
    Private Sub btnMPID_Click(sender As Object, e As EventArgs) Handles btnMPID.Click
        ' This returns when JS_ErrorValidate flags txtMPID, so the load never runs with that field
        ' failing.
        If JS_ErrorValidate(txtMPID, "") Then Return
        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtMPID.Text
        MP_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub txtMPID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMPID.ButtonClick
        flpTools.Options.CloseOnOuterClick = False
        Dim frm = New MM_frmRequireGMP With {
            .TransID2 = MenuAllow.MenuID,
            .StageID = cmbStageID.Text,
            .MPDate = cldRequireDate.DateTime
        }
        If frm.ShowDialog(Me) = DialogResult.OK Then
            ' The chosen plan's EntryID is shown in txtMPID so that pressing Enter later reloads
            ' the same plan.
            txtMPID.Text = frm.MenuAllow.EntryID
            List.SessionID = frm.SessionID
            MP_Load()
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If BefSave(1) = False Then Return
        flpTools.Options.CloseOnOuterClick = False
        Dim frm = New AP_ImportExcel With {.Excel = "MRF.xlsx"}
        If frm.ShowDialog = DialogResult.OK Then
            ' Any error in the import jumps to Err. The normal path also falls through that label
            ' with Err.Number 0, so the wait form closes either way and a message appears only on
            ' failure.
            On Error GoTo Err
            JS_WaitFormShow()
            List.ItemExcel()
            dgcItem.DataSource = List.ItemBind
            For Each dr As DataRow In List.ItemData.Rows
                QtyCalc.CalcQty(dr, "QtyUM1")
            Next
Err:
            JS_WaitFormClose()
            If Err.Number <> 0 Then XtraMessageBox.Show(Me, Err.Description, Text)
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub txtMPID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMPID.KeyDown
        ' Enter in the plan box runs the same validation and load as the button.
        If e.KeyCode = Keys.Enter Then btnMPID_Click(btnMPID, New EventArgs)
    End Sub

    ''' <summary>
    ''' Sales-order rows are fetched into ItemData and requantified, and the grid is bound to
    ''' ItemData itself. The view then switches to the item page.
    ''' </summary>
    Private Sub SO_Load()
        JS_WaitFormShow()
        List.ItemSO_Get()

        For Each dr As DataRow In List.ItemData.Rows
            QtyCalc.CalcQty(dr, "QtyUM1")
        Next
        dgcItem.DataSource = List.ItemData
        tabDetail.SelectedTabPage = pageDetail
        JS_WaitFormClose()
    End Sub
    ''' <summary>
    ''' Plan loading fetches header info as well as items, and binds the grid to ItemBind rather
    ''' than to ItemData.
    ''' </summary>
    Private Sub MP_Load()
        JS_WaitFormShow()
        List.InfoMP_Get()
        List.ItemMP_Get()
        dgcItem.DataSource = List.ItemBind
        For Each dr As DataRow In List.ItemData.Rows
            QtyCalc.CalcQty(dr, "QtyUM1")
        Next
        JS_WaitFormClose()
    End Sub
    Private Sub dgvList_MenuClick(sender As Object, e As EventArgs) Handles dgvList.MenuClick
        ' A negative RowIndex means the menu was opened off any row, so nothing happens.
        If sender.RowIndex < 0 Then Return
        Dim dr = dgvList.GetDataRow(sender.RowIndex)
        Dim frmPara = New JS_ParaFR With {.ReportID = sender.Tag, .SessionID = JS_NewID, .PeriodID = JS_PeriodID}
        With frmPara
            ' Report MM74 takes its period from the row's Date1 and Date2. Other reports run from
            ' the form's requisition date up to JS_EndDate.
            If sender.Tag.Equals("MM74") Then
                .Date1 = dr.Item("Date1")
                .Date2 = dr.Item("Date2")
            Else
                .Date1 = cldRequireDate.DateTime
                .Date2 = JS_EndDate
            End If
            .BranchID = dr.Item("BranchID")
            .MOID = dr.Item("RequireID")
            .iData = 1
            .iReport = 1
            .iFilter = 0
            .iReturn = Frw.vPrintMenu
            .IsChecked = False
            .IsBranch = False
            .IsReturn = False
            .CanPrt = MenuAllow.IsPrt
            .OptionText = Me.Text & ": " & .MOID
        End With
        ' Only MM71 acts on the built parameters, passing them to MRTrial.
        Select Case sender.Tag
            Case "MM71"
                MRTrial(frmPara)
            Case "MM76"
        End Select
    End Sub

End Class
