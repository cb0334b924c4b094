' Runs the toolbar, list-grid and tool-popup events of a document entry form that holds a header,
' delivery details and item rows. The shared iStatus field tracks the form's state: 0 when the
' list is empty, 1 when viewing a saved document, 2 while adding or copying, and 3 while editing.
' Handlers check iStatus to decide what may run, and the StatusChanged handler enables or locks
' controls to match it. Saving goes through a fixed chain: validation, item save under a new
' session ID, error and balance checks, delivery save, and finally the list save. Loader buttons
' open picker dialogs, copy the returned session ID into List.SessionID, and then call a load
' routine that refills and rebinds the item rows.
Option Compare Text
Imports System.ComponentModel
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.MM
Imports Welvotro.SS

Partial Public Class OM_frmMaterialOE
    Inherits JS_Form

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DataSourceChanged
        ' An empty list gives 0 and any rows give 1, so each rebinding puts the form back in view
        ' state and drops any add or edit state.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As System.Object, e As System.EventArgs) Handles JS_FindBar1.FindClick
        ' The find bar's Where text is passed unchanged to DataFind.
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub slkDevTruckID_EditValueChanged(sender As Object, e As EventArgs) Handles slkDevTruckID.EditValueChanged
        ' In states 0 and 1 the truck lookup changes only because a stored record was bound, and
        ' the stored driver must be kept. The driver is copied from the truck's Driver column only
        ' while adding or editing.
        If iStatus <= 1 Then Exit Sub
        txtDevDriver.Text = slkDevTruckID.GetColumnValue("Driver", "")
    End Sub

    Private Sub cmbiData_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiData.TextChanged
        ' The lookup's CodeName column is mirrored into the name box on every text change,
        ' including changes made by binding. The next two handlers follow the same pattern.
        txtiDataName.Text = CType(cmbiData, DevExpress.XtraEditors.LookUpEdit).GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiApp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = CType(cmbiApp, DevExpress.XtraEditors.LookUpEdit).GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = CType(cmbiClosed, DevExpress.XtraEditors.LookUpEdit).GetColumnValue("CodeName")
    End Sub

    Private Sub btnWeigh_Click(sender As Object, e As EventArgs) Handles btnWeigh.Click
        ' The weigh routine reads the row ID and date from MenuAllow.ParaFR, so both must be set
        ' before the call.
        MenuAllow.ParaFR.MRowID = txtMRowID.Text
        MenuAllow.ParaFR.Date1 = cldDocumentDate.DateTime
        Dim rst As String = AP_Weigh(MenuAllow)
        ' A result other than Nothing means weighing ran, so ListEdit is called, as after a save,
        ' to refresh the current record.
        If rst IsNot Nothing Then List.ListEdit()
    End Sub

    Private Sub btnAutoID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAutoID.Click
        ' A saved document is renumbered through the re-ID dialog, which receives the current IDs
        ' and the transaction's auto-numbering flag. The new EntryID2 is written back only when
        ' the dialog returns OK.
        If iStatus = 1 Then
            Dim frm As New AP_frmReID With {.TransID = MenuAllow.MenuID, .TransName = Text, .MRowID = txtMRowID.Text _
                                            , .BranchID = cmbBranchID.Text, .ObjectID = slkObjectID.Text _
                                            , .BankAcnoID = "", .DataID = cmbiData.Text, .IsParent = False _
                                            , .EntryDate = cldDocumentDate.DateTime, .EntryID1 = txtDocumentID.Text _
                                            , .IsAuto = List.Trans.IsAuto}
            If frm.ShowDialog = DialogResult.OK Then txtDocumentID.Text = frm.EntryID2
            frm = Nothing
        Else
            ' In every other state, including 0, the entry must first pass BefSave(1) before
            ' SetAutoID(True) runs.
            If BefSave(1) = False Then Exit Sub
            SetAutoID(True)
        End If
    End Sub

    Private Sub btnInv_Click(sender As Object, e As EventArgs) Handles btnInv.Click
        ' The invoice series and number come from branch setup, so BranchID is set before
        ' Data_Get. StatusChanged enables this button only while adding.
        SetupAD.BranchID = cmbBranchID.Text
        SetupAD.Data_Get()
        txtInvSeri.Text = SetupAD.IntSeri
        txtInvNo.Text = SetupAD.IntNo
    End Sub

    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        If iStatus <= 1 Then Exit Sub
        ' Each item row is recalculated from QtyUM1. The IsCalculating flag is set for the whole
        ' loop and cleared afterward. The grid summary is refreshed last because the quantities
        ' have changed.
        List.ItemData.AcceptChanges()
        CalcIM.QtyCalc.IsCalculating = True
        For Each r0 As DataRow In List.ItemData.Rows
            CalcIM.CalcQty(r0, "QtyUM1")
        Next
        CalcIM.QtyCalc.IsCalculating = False
        dgvItem.UpdateSummary()
    End Sub

    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Dim Tag As Object = e.Button.Properties.Tag
        ' Because of Option Compare Text, the tag strings match without regard to case.
        Select Case Tag
            Case "Task"
                ' The task panel and the entry panel need a saved document, so they run only in
                ' state 1. Store defaults and framework setup open in any state.
                If iStatus <> 1 Then Exit Sub
                Dim frm As New AP_clsTasks With {.MenuID = MenuAllow.MenuID, .MRowID = txtMRowID.Text _
                                                 , .EntryID = txtDocumentID.Text}
                AP_ShowTaskPanel(frm)
            Case "UDS"
                Dim frm As New AP_frmDefaultStore With {.MenuAllow = MenuAllow.Clone, .BranchID = cmbBranchID.Text, .TransID = MenuAllow.MenuID}
                frm.ShowDialog()
                frm = Nothing
            Case "Setup"
                Dim frm As New MM_frmFrameworkME With {.MenuAllow = MenuAllow.Clone}
                frm.ShowDialog()
                ' Framework data is reloaded only when the setup dialog reports a change.
                If frm.IsChanged Then Frw.DataLoad()
                frm = Nothing
            Case Else
                If iStatus <> 1 Then Exit Sub
                Dim para As New JS_ParaFR With {.MenuID = MenuAllow.MenuID, .OptionText = Text, .BranchID = cmbBranchID.Text _
                                                    , .MRowID = txtMRowID.Text}
                ' When more than one row is checked on the list page, ListPrt turns the checked
                ' rows, keyed by MRowID, into a session ID for the panel. Otherwise the session ID
                ' is blanked and the panel gets only the current MRowID.
                If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.CheckSelection.SelectedCount > 1 Then
                    para.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, para.SessionID, "MRowID")
                Else
                    para.SessionID = ""
                End If
                AP_ShowEntryPanel(para, tabList)
        End Select
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The list's active filter is switched off before a row is added, so the filter cannot
        ' hide the new row.
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        DetailLoad(False)
        ' The new document takes DefaultOM.IEModeID1 after DetailLoad has run, so the detail load
        ' cannot overwrite it.
        cmbIEModeID.Text = DefaultOM.IEModeID1
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        ' The detail is reloaded only when the document page is showing, so the action bar sees
        ' current data.
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A "Deny" tag on the sender means the delete was refused, so the handler ends.
        If sender.Tag.Equals("Deny") Then Exit Sub
        ' The ID is captured before the delete because the bound box changes once the row is gone.
        Dim EntryID1 As String = txtDocumentID.Text
        If List.ListDel Then
            ' The row is removed at PositionOld, the position recorded before the delete.
            ' AcceptChanges then keeps the removal from staying a pending change.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' The selection keeps its index when rows follow it. Example: with 5 rows, deleting
            ' index 4 leaves a count of 4, the test 4 < 4 fails, and MoveLast selects index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            ' When no rows are left, the detail is reloaded so that the removed document no longer
            ' shows.
            If iStatus = 0 Then DetailLoad(False)
            JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", EntryID1), "Thông báo . . .")
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' A "Deny" tag on the sender means the edit was refused.
        If sender.Tag.Equals("Deny") Then Exit Sub
        List.ListEdit()
        iStatus = 3
        Dim dr As DataRow = List.ListPosition
        ' For transactions without approval, iApp is set to 3 on the current row and the bindings
        ' are reread so the form shows it.
        If List.Trans.IsApp = False Then
            dr("iApp") = 3
            List.BindRead()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        ' The session for ListPrint comes from ListPrt, given the list grid and the current
        ' MRowID.
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Each step below ends the save as soon as it fails, and ListSave is reached only after
        ' all of them pass.
        If BefSave(0) = False Then Exit Sub
        With List
            ' A new session ID ties the items written by ItemSave to the error, balance and
            ' delivery steps, which all use the same SessionID.
            .SessionID = JS_NewID()
            If .ItemSave Then
                DetailLoad(True)
                If .ItemErrors() Then Exit Sub
                If .IsOverME Then Exit Sub

                With IV
                    .SessionID = List.SessionID
                    .TransID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    ' iData falls back to 1 when the combo is empty, as passed to JS_IsNull.
                    .iData = JS_IsNull(cmbiData.Text, 1)
                    If .IsOverBal1 Then Exit Sub
                End With

                With Dev
                    .SessionID = List.SessionID
                    .TransID = MenuAllow.MenuID
                    ' The delivery save receives the current state, 2 when adding or 3 when
                    ' editing, through iSave.
                    .iSave = iStatus
                    .MRowID = txtMRowID.Text
                    .DevTruckID = slkDevTruckID.Text
                    .DevShipper = txtDevShipper.Text
                    .DevReceiver = txtDevReceiver.Text
                    .DevDriver = txtDevDriver.Text
                    .DevAddr = txtDevAddr.Text
                    .DevTel = txtDevTel.Text
                    .DevWeigh = txtDevWeigh.Text
                    .InvSeri = txtInvSeri.Text
                    .InvNo = txtInvNo.Text
                    .InvDate = cldDocumentDate.DateTime
                    If .DevSave = False Then Exit Sub
                End With

                With List
                    ' After a successful list save the form returns to view state and the record
                    ' is refreshed with ListEdit.
                    If .ListSave() Then
                        iStatus = 1
                        .ListEdit()
                        ' When iMsg is 1, the entry message panel opens for the saved document,
                        ' using the login branch JS_BranchID rather than the combo's branch. Any
                        ' other value ends the save with no further action.
                        Select Case List.Trans.iMsg
                            Case 1
                                Dim para As New JS_ParaFR With {.MenuID = MenuAllow.MenuID, .BranchID = JS_Common.JS_BranchID _
                                                                  , .MRowID = txtMRowID.Text}
                                AP.Func.AP_ShowEntryMsg(para, tabList)
                            Case 2
                                Exit Sub
                        End Select
                    End If
                End With
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' In add state the unsaved row at the current Position is removed and the state falls back
        ' to 1 or 0. In edit state RejectChanges restores the table rows and the form returns to
        ' view.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                iStatus = IIf(List.ListCount > 0, 1, 0)
            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        ' The detail is reloaded in every state, including 0 and 1, where the Select Case does
        ' nothing.
        DetailLoad(False)
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()
        ' Whatever CanClose reports decides whether the list grid, find bar and item sorting are
        ' enabled. The Calc button gets the opposite value.
        dgcList.Enabled = CanClose
        btnCalc.Enabled = Not CanClose
        JS_FindBar1.Enabled = CanClose
        btnInv.Enabled = iStatus = 2
        LockControl()

        ' These two disables run after LockControl, so the setup switches take priority over its
        ' result.
        If JS_Common.JS_SetupAP.IsDual = False Then cmbiData.Enabled = False
        If SetupIM.IsEntryTime = False Then cldEntryTime.Enabled = False

        With dgvItem
            ' Item rows can be edited only in states 2 and 3. The item grid's filter and sorting
            ' are cleared on every status change.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 1

            Case 2
                tabList.SelectedTabPage = pageDoc
                ' A new document's ID box is editable only when the transaction is not
                ' auto-numbered. Focus then goes to the ID box, or to the date when the ID is
                ' assigned automatically.
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                If txtDocumentID.Enabled Then
                    txtDocumentID.Focus()
                Else
                    cldDocumentDate.Focus()
                End If
            Case 3
                tabList.SelectedTabPage = pageDoc
                ' An existing document's ID is always locked while editing.
                txtDocumentID.Enabled = False
                cldDocumentDate.Focus()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' The N key shortcut runs the same copy as the "Copy" menu item.
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Dim Tag As Object = Sender.Tag
        If Tag = "Copy" Then
            Copy()
        End If
    End Sub

    Private Sub Copy()
        ' Copying needs a current document, so it does nothing in state 0.
        If iStatus <= 0 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
        ' Each copied item row has RowID blanked and iLocked cleared, so the copies carry neither
        ' the source rows' IDs nor their locks. EndEdit commits each row.
        For i As Integer = 0 To List.ItemData.Rows.Count - 1
            With List.ItemData.Rows(i)
                .Item("RowID") = ""
                .Item("iLocked") = 0
                .EndEdit()
            End With
        Next
    End Sub

    Private Sub tabCommon_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabCommon.CustomHeaderButtonClick
        ' The header button's tag serves as the menu ID, and only "SB" is handled.
        SB_Form(e.Button.Tag)
    End Sub

    Private Sub SB_Form(menuid As String)
        ' Scanning is allowed only while adding or editing, and only after BefSave(1) passes.
        If iStatus <= 1 Then Exit Sub
        If BefSave(1) = False Then Exit Sub
        Select Case menuid
            Case "SB"
                Dim frm As New SS_frmIdentityRget With {.TransIV = MenuAllow.MenuID, .MenuAllow = MenuAllow.Clone, .BranchID = cmbBranchID.Text _
                                           , .ObjectID1 = slkObjectID.Text, .ObjectID2 = "", .StageID = cmbStageID.Text _
                                           , .SessionID = JS_NewID()}
                frm.ShowDialog()
                ' Items are loaded only when something was scanned. The dialog's session ID
                ' becomes the list session that SB_Load reads.
                If frm.ScanCount > 0 Then
                    List.SessionID = frm.SessionID
                    SB_Load()
                End If
                frm = Nothing
        End Select
    End Sub

    Private Sub SB_Load()
        ' Any error jumps to L0. This guarantees the wait form is closed, and the rest of the load
        ' is skipped and the error is shown.
        On Error GoTo L0
        JS_WaitFormShow()
        ' When ItemESS_Get returns a row, its MOID and RSID fill both ID boxes. Otherwise the
        ' boxes keep their current values for InfoIS_Get.
        Dim dr0 As DataRow = List.ItemESS_Get
        If dr0 IsNot Nothing Then
            txtMOID.Text = dr0("MOID")
            txtISID.Text = dr0("RSID")
        End If
        List.InfoIS_Get(txtISID.Text, txtMOID.Text)
        ' LocalID2 is blanked on every loaded item row.
        For Each r As DataRow In List.ItemData.Rows
            With r
                .Item("LocalID2") = ""
            End With
        Next
        ' The grid is rebound because InfoIS_Get refreshes the item data.
        dgcItem.DataSource = List.ItemBind
        tabDetail.SelectedTabPage = pageDetail
L0:
        JS_WaitFormClose()
        If Err.Number <> 0 Then MessageBox.Show(Err.Description, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        With flpTools
            ' The popup is anchored to the current detail page and stays open when that page is
            ' hidden. The button handlers below turn off outer-click closing while a dialog is
            ' open and turn it back on afterward.
            .OwnerControl = tabDetail.SelectedTabPage
            .Options.CloseOnHidingOwner = False
            .Options.CloseOnOuterClick = True
            If .IsPopupOpen Then
                .HidePopup()
            Else
                .ShowPopup()
                ' Item balance and sum need a document, so they require state 1 or higher. The ID
                ' loaders need add or edit state and an enabled "OE2" framework switch. Clean is
                ' enabled only while adding.
                btnItemBal.Enabled = iStatus >= 1
                btnSumM.Enabled = btnItemBal.Enabled

                txtMOID.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("OE2")
                btnMOID.Enabled = txtMOID.Enabled
                txtISID.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("OE2")
                btnISID.Enabled = txtISID.Enabled
                btnClean.Enabled = iStatus = 2
                txtMOID.Focus()
            End If
        End With
    End Sub

    Private Sub btnSumM_Click(sender As Object, e As EventArgs) Handles btnSumM.Click
        flpTools.Options.CloseOnOuterClick = False
        ' The sum dialog receives the item table and the names of its item, color, size, unit and
        ' quantity columns, together with the current state.
        Dim frm As New AP_frmItemSum3 With {.ItemData = List.ItemData, .FldItemID = "ItemID" _
                                                                  , .FldItemName = "ItemName1" _
                                                                  , .FldColorID = "ColorID" _
                                                                  , .FldSizeID = "SizeID" _
                                                                  , .FldUMID1 = "UMID1" _
                                                                  , .FldUMID2 = "UMID2" _
                                                                  , .FldUMID3 = "UMID3" _
                                                                  , .FldQtyUM1 = "QtyUM1" _
                                                                  , .FldQtyUM2 = "QtyUM2" _
                                                                  , .FldQtyUM3 = "QtyUM3" _
                                                                  , .iStatus = iStatus}
        If frm.ShowDialog(Me) = DialogResult.OK Then
        End If
        frm = Nothing
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnItemBal_Click(sender As Object, e As EventArgs) Handles btnItemBal.Click
        flpTools.Options.CloseOnOuterClick = False
        ' While adding or editing, the unsaved items are first saved under a new session. If that
        ' fails, outer-click closing is restored before the handler exits. In view state the saved
        ' document's MRowID serves as the session.
        If iStatus > 1 Then
            List.SessionID = JS_NewID()
            If List.ItemSave = False Then
                flpTools.Options.CloseOnOuterClick = True
                Exit Sub
            End If
        Else
            List.SessionID = txtMRowID.Text
        End If
        AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub


    Private Sub btnMOID_Click(sender As Object, e As EventArgs) Handles btnMOID.Click
        ' The handler stops when JS_ErrorValidate flags the ID box.
        If JS_ErrorValidate(txtMOID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        ' The typed ID itself becomes the session ID that MO_Load reads. The IS button below works
        ' the same way with IS_Load.
        List.SessionID = txtMOID.Text
        MO_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnISID_Click(sender As Object, e As EventArgs) Handles btnISID.Click
        If JS_ErrorValidate(txtISID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtISID.Text
        IS_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnClean_Click(sender As Object, e As EventArgs) Handles btnClean.Click
        If BefSave(1) = False Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        ' TransID1 is always "MO" here, whereas the order pickers choose it from the menu prefix.
        Dim frm As New MM_frmMaterialCLR With {.TransID1 = "MO", .TransID2 = List.Trans.TransID _
                                                   , .BranchID = cmbBranchID.Text, .ObjectID = slkObjectID.Text _
                                                   , .CleanDate = cldDocumentDate.DateTime}
        If frm.ShowDialog(Me) = DialogResult.OK Then
            List.SessionID = frm.SessionID
            CLR_Load()
        End If
        frm = Nothing
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtMOID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMOID.ButtonClick
        If BefSave(1) = False Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        ' The button tag selects the source. OE1 loads through CM_Load and OE2 through MO_Load,
        ' both with TransID1 "OO" (MM's ME screen, which inherits this one: "MO").
        Select Case e.Button.Tag
            Case "OE1"
                ' TransID1 becomes "MO" when the menu ID starts with "M" and "OO" otherwise. The
                ' picked entry ID is shown and the dialog's session feeds the loader.
                Dim frm As New MM_frmMaterialCMO With {.TransID1 = If(MenuAllow.MenuID.StartsWith("M"), "MO", "OO"), .TransID2 = MenuAllow.MenuID, .ObjectID = slkObjectID.Text _
                                                           , .StageID = cmbStageID.Text, .MRowID = txtMRowID.Text _
                                                           , .MODate = cldDocumentDate.DateTime}
                If frm.ShowDialog(Me) = DialogResult.OK Then
                    txtMOID.Text = frm.MenuAllow.EntryID
                    List.SessionID = frm.SessionID
                    CM_Load()
                End If
                frm = Nothing
            Case "OE2"
                Dim frm As New MM_frmMaterialGMO With {.TransID1 = If(MenuAllow.MenuID.StartsWith("M"), "MO", "OO"), .TransID2 = MenuAllow.MenuID, .ObjectID = slkObjectID.Text _
                                                           , .StageID = cmbStageID.Text, .MRowID = txtMRowID.Text _
                                                           , .MODate = cldDocumentDate.DateTime}
                If frm.ShowDialog(Me) = DialogResult.OK Then
                    txtMOID.Text = frm.MenuAllow.EntryID
                    List.SessionID = frm.SessionID
                    MO_Load()
                End If
                frm = Nothing
        End Select
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtISID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtISID.ButtonClick
        If BefSave(1) = False Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        ' The issue picker receives the list's TransID, the row ID, the object and the document
        ' date. On OK its entry ID and session drive IS_Load.
        Dim frm As New MM_frmMaterialGIS With {.TransID2 = List.Trans.TransID, .MRowID = txtMRowID.Text, .ObjectID = slkObjectID.Text _
                                                  , .ISDate = cldDocumentDate.DateTime}
        If frm.ShowDialog(Me) = DialogResult.OK Then
            txtISID.Text = frm.MenuAllow.EntryID
            List.SessionID = frm.SessionID
            IS_Load()
        End If
        frm = Nothing
        flpTools.Options.CloseOnOuterClick = True
    End Sub


    Private Sub txtISID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtISID.KeyDown
        ' Pressing Enter in the ID box runs the same load as its button. The MOID box below works
        ' the same way.
        If e.KeyCode = Keys.Enter Then btnISID_Click(btnISID, New EventArgs)
    End Sub

    Private Sub txtMOID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMOID.KeyDown
        If e.KeyCode = Keys.Enter Then btnMOID_Click(btnMOID, New EventArgs)
    End Sub

    Private Sub CM_Load()
        ' Errors follow the same path as in SB_Load: the wait form closes, the rest of the load is
        ' skipped and the error is shown.
        On Error GoTo L0
        JS_WaitFormShow()
        Dim dr0 As DataRow = List.ItemCM_Get
        If dr0 IsNot Nothing Then
            txtMOID.Text = dr0("MOID")
            txtISID.Text = dr0("RSID")
        End If
        List.InfoIS_Get(txtISID.Text, txtMOID.Text)
        ' Unlike SB_Load, each loaded row is recalculated from QtyUM1 instead of having LocalID2
        ' blanked. Unlike btnCalc, the IsCalculating flag is not set here.
        For Each r As DataRow In List.ItemData.Rows
            With r
                CalcIM.CalcQty(r, "QtyUM1")
            End With
        Next
        dgcItem.DataSource = List.ItemBind
        tabDetail.SelectedTabPage = pageDetail
L0:
        JS_WaitFormClose()
        If Err.Number <> 0 Then MessageBox.Show(Err.Description, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
End Class
