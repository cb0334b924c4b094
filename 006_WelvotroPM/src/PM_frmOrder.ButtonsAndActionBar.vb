' Handles the purchase-order form's buttons, grid header buttons, action-bar events and detail-tab
' tools, all working on the shared entry object List, the calculator Calc, the framework settings
' Frw and the mode field iStatus. The handlers use iStatus as 0 for an empty list, 1 for browsing
' a saved order, 2 for adding and 3 for editing: ClickAdd, ClickEdit, Copy, ClickSave, ClickDel
' and ClickUndo move between these modes, and StatusChanged then enables or locks controls to
' match. The action bar raises the "Bef" events first, which call SetActionBar (and ItemLoad on
' the document page) so later checks read current data. Saving runs in a fixed order: validate,
' save item lines under a fresh session, reload them, and only then save the header. Option
' Compare Text makes the "=" string tests below, such as the FrameID checks in Copy, ignore case,
' while the .Equals calls still compare exactly.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Partial Public Class PM_frmOrder
    Inherits JS_Form

#Region "Các sự kiện của Menu"

    ''' <summary>
    ''' While browsing a saved order, opens the re-numbering dialog with the order's current header
    ''' values and writes the new number back only when the dialog returns OK. In add mode it
    ''' validates with BefSave(1) and then generates a number through SetAutoID. StatusChanged keeps
    ''' this button off in edit mode.
    ''' </summary>
    Private Sub btnAutoID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoID.Click
        If iStatus = 1 Then
            Dim oReID As New AP_frmReID
            With oReID
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .ObjectID = slkObjectID.Text
                .BankAcnoID = ""
                .DataID = 1S
                .IsParent = False
                .EntryDate = cldOrderDate.DateTime
                .EntryID1 = txtOrderID.Text
                .IsAuto = List.Trans.IsAuto
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    txtOrderID.Text = .EntryID2
                End If
            End With
            oReID = Nothing
        Else
            If BefSave(1) = False Then Exit Sub
            SetAutoID(True)
        End If
    End Sub

    ''' <summary>
    ''' Reassigns the supplier of the saved order. SetActionBar runs first so that Info reflects the
    ''' current record. The change is blocked once the order is closed, or at approval level 3 or
    ''' higher unless MenuAllow.IsRL is set.
    ''' </summary>
    Private Sub btnObjID1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnObjID1.Click
        SetActionBar()
        If JS_ActionBar1.Info.iClosed > 0 Then Exit Sub
        If JS_ActionBar1.Info.iApp >= 3 AndAlso MenuAllow.IsRL = False Then Exit Sub
        Dim oRe As New AP_frmReObject
        With oRe
            .TransID = MenuAllow.MenuID
            .TransName = Me.Text
            .MRowID = txtMRowID.Text
            .ObjectID1 = slkObjectID.Text
            ' iObject 1 marks the supplier field; btnObjID2 passes 2 for the debt object.
            .iObject = 1S
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                slkObjectID.Text = .ObjectID2
                List.ListWrite()
            End If
        End With
        oRe = Nothing
    End Sub

    ''' <summary>
    ''' Same flow as btnObjID1, but it edits the debt object in slkDebtObjID.
    ''' </summary>
    Private Sub btnObjID2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnObjID2.Click
        SetActionBar()
        If JS_ActionBar1.Info.iClosed > 0 Then Exit Sub
        If JS_ActionBar1.Info.iApp >= 3 AndAlso MenuAllow.IsRL = False Then Exit Sub
        Dim oRe As New AP_frmReObject
        With oRe
            .TransID = MenuAllow.MenuID
            .TransName = Me.Text
            .MRowID = txtMRowID.Text
            .ObjectID1 = slkDebtObjID.Text
            .iObject = 2S
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                slkDebtObjID.Text = .ObjectID2
                List.ListWrite()
            End If
        End With
        oRe = Nothing
    End Sub

    ''' <summary>
    ''' Recalculates every item line after a change of currency or rate, and only in add or edit
    ''' mode. AcceptChanges ends pending row edits and marks the rows unchanged before the loop.
    ''' </summary>
    Private Sub btnRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRate.Click
        If iStatus <= 1 Then Exit Sub
        List.ItemData.AcceptChanges()
        Calc.OrglCalc.OrglID = cmbOrglID.Text
        Calc.OrglCalc.OrglRate = nudOrglRate.Value
        For Each row As DataRow In List.ItemData.Rows
            Calc.IsCalculating = True
            ' Each row is recalculated as if OrglAmt had changed. The IsCalculating flag is set
            ' around each call on its own.
            Calc.CalcQty(row, "OrglAmt", True)
            Calc.IsCalculating = False
        Next
    End Sub

    Private Sub btnAddr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddr.Click
        ' Returns Nothing when no address is chosen, in which case both delivery fields stay as
        ' they are.
        Dim dRow As DataRow = Welvotro.AP.Func.AP_DevAddr(MenuAllow.Clone, True)
        If dRow IsNot Nothing Then
            txtDevAddr.Text = dRow("Addr")
            txtDevReceiver.Text = dRow("Contact")
        End If
    End Sub

    ''' <summary>
    ''' Opens the free-text content dialog for this order, keyed by the menu ID, the order's MRowID
    ''' and its order number, using a clone of the menu permissions.
    ''' </summary>
    Private Sub btnContent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContent.Click
        Dim oAllow As JS_MenuAllow = New JS_MenuAllow
        oAllow = Me.MenuAllow.Clone
        Dim oFo As New AP_frmContent
        With oFo
            .MenuAllow = oAllow
            .Content.TransID = MenuAllow.MenuID
            .Content.MRowID = txtMRowID.Text
            .Content.DocID = txtOrderID.Text
            .ShowDialog()
        End With
        oFo = Nothing
    End Sub

    ''' <summary>
    ''' Picks a bank account of the current supplier and writes its MRowID straight into the
    ''' BankRowID column of PM_tblOrderDev for this order through AP_EntryUpd. This happens outside
    ''' the normal Save flow, and the alert shows only when that update reports success.
    ''' </summary>
    Private Sub btnBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBank.Click
        Dim row As DataRow = Welvotro.AP.Func.AP_ObjBank(slkObjectID.Text, txtObjectName1.Text, True)
        If row IsNot Nothing Then
            If Welvotro.AP.Func.AP_EntryUpd(txtMRowID.Text, "PM_tblOrderDev", "BankRowID", CStr(row("MRowID")), 0D, Today) Then
                JS_Funs.JS_ShowAlert(Me, "Đã cập nhật tài khoản ngân hàng", "Thông báo . . .")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Like btnRate, but it drives each row from QtyUM1 and keeps IsCalculating on for the whole
    ''' loop. It then refreshes the item grid's summary footer.
    ''' </summary>
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        If iStatus <= 1 Then Exit Sub
        List.ItemData.AcceptChanges()
        Calc.IsCalculating = True
        Calc.OrglCalc.OrglID = cmbOrglID.Text
        Calc.OrglCalc.OrglRate = nudOrglRate.Value
        For Each row As DataRow In List.ItemData.Rows
            Calc.CalcQty(row, "QtyUM1", True)
        Next
        Calc.IsCalculating = False
        dgbItem.UpdateSummary()
    End Sub

#End Region

#Region "Các sự kiện của Grid"

    ''' <summary>
    ''' Dispatches on the tag of the list panel's header button. "Task" and the default print/entry
    ''' branch act only while browsing (iStatus 1), while "Setup" and "UDS" open at any time.
    ''' </summary>
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Select Case e.Button.Properties.Tag
            Case "Task" : If iStatus <> 1 Then Exit Sub
                Dim oTask As New AP_clsTasks
                With oTask
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtOrderID.Text
                End With
                Welvotro.AP.Func.AP_ShowTaskPanel(oTask)
            Case "Setup"
                Dim [oF] As New PM_frmFrameworkPO
                With [oF]
                    .MenuAllow = MenuAllow.Clone
                    .ShowDialog()
                    ' Frw is reloaded only when the setup dialog reports changes, because its
                    ' settings drive the IsDisable and fChangeItem checks in this form.
                    If .IsChanged Then Frw.DataLoad()
                End With
                [oF] = Nothing
            Case "UDS"
                Dim [oF] As New AP_frmDefaultStore
                With [oF]
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .TransID = MenuAllow.MenuID
                    .ShowDialog()
                End With
                [oF] = Nothing
            Case Else
                If iStatus <> 1 Then Exit Sub
                Dim oPa As New JS_ParaFR
                With oPa
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Me.Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    ' A session listing the checked rows is built only when the list tab is
                    ' showing and more than one row is checked; otherwise the panel works on the
                    ' current order alone.
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.CheckSelection.SelectedCount > 1 Then
                        .SessionID = Welvotro.AP.Func.ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If
                End With
                Welvotro.AP.Func.AP_ShowEntryPanel(oPa, tabList)
                oPa = Nothing

        End Select
    End Sub

#End Region

#Region "Các sự kiện của ActionBar1"

    ''' <summary>
    ''' The list filter is switched off before the new record is added. iStatus is set to 2 before
    ''' ListAdd and ItemLoad run, and SetActionBar runs after them.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        ItemLoad(False)
        SetActionBar()
        ' The rate defaults from the FixedRate column of the selected currency.
        nudOrglRate.Value = CDec(cmbOrglID.GetColumnValue("FixedRate", 1))
    End Sub

    ''' <summary>
    ''' Runs before the delete: it reloads the item lines only if the document page is showing, then
    ''' refreshes the action-bar info.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then
            ItemLoad(False)
        End If
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A "Deny" tag on the sender means the action bar refused the delete.
        If sender.Tag.Equals("Deny") Then Exit Sub

        ' The number is captured before deletion because, once the record is removed, the bound
        ' text box shows another order.
        Dim sDocID As String = txtOrderID.Text
        If List.ListDel Then
            ' Removes the row at its old position and then returns to the same index if it still
            ' exists, otherwise to the last row. For example, with 5 orders, deleting index 2
            ' lands on the order that was at index 3, while deleting index 4 lands on the new last
            ' row at index 3.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            ' When the last order is gone, the status becomes 0 and the item lines are cleared
            ' through ItemLoad(False).
            If iStatus = 0 Then ItemLoad(False)
            JS_Funs.JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", sDocID), "Thông báo . . .")
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then
            ItemLoad(False)
        End If
        SetActionBar()
    End Sub

    ''' <summary>
    ''' Switches the current order into edit mode.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub

        List.ListEdit()
        iStatus = 3
        Dim row As DataRow = List.ListPosition
        ' When the transaction type does not use approval, the row is stamped iApp = 3, the same
        ' level that blocks btnObjID1 and btnObjID2 for users without IsRL.
        If List.Trans.IsApp = False Then
            row("iApp") = 3
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        ' Builds the print session from the checked list rows, or from the current order's MRowID,
        ' before printing.
        List.SessionID = Welvotro.AP.Func.ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint(MenuAllow.Clone())
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' BefSave(0) validates first. The item lines are then saved under a new session ID and
        ' reloaded, and the header is saved only if the lines have no errors and IsLimit is not
        ' set, so a failure at any step leaves the header unsaved.
        If BefSave(0) = False Then Exit Sub
        Dim Entry As PM_clsOrder = List
        Entry.SessionID = JS_Funs.JS_NewID()
        If Entry.ItemSave = False Then Exit Sub
        ItemLoad(True)
        If Entry.ItemErrors = True Then Exit Sub
        If Entry.IsLimit Then Exit Sub
        ' On success the form returns to browse mode with the saved record rebound. When iMsg is 1
        ' an entry message panel opens; when it is 2 nothing more happens.
        If Entry.ListSave Then
            iStatus = 1
            Entry.ListEdit()
            Select Case List.Trans.iMsg
                Case 1 : Dim oPar As New JS_ParaFR
                    With oPar
                        .MenuID = MenuAllow.MenuID
                        .BranchID = JS_Common.JS_BranchID
                        .MRowID = txtMRowID.Text
                    End With
                    Welvotro.AP.Func.AP_ShowEntryMsg(oPar, tabList)
                    oPar = Nothing
                Case 2
            End Select
        End If
        Entry = Nothing
    End Sub

    ''' <summary>
    ''' Undoing an add removes the unsaved new row, then sets the status to 1 or 0 by the remaining
    ''' count. Undoing an edit rejects the header changes and rebinds the record. In every case the
    ''' item lines are reloaded afterwards.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2 : List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount() >= 1 Then iStatus = 1 Else iStatus = 0
            Case 3 : List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        ItemLoad(False)
    End Sub

    ''' <summary>
    ''' Recomputes which controls are available after each mode change. Browsing controls follow
    ''' CanClose, and entry controls follow Not CanClose.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()
        flpTools.HidePopup()
        dgcList.Enabled = CanClose
        btnCalc.Enabled = Not CanClose
        txtDevAddr.Enabled = Not CanClose
        JS_FindBar1.Enabled = CanClose

        btnRate.Enabled = Not CanClose
        btnPrice.Enabled = Not CanClose
        btnAutoID.Enabled = False

        ' Header-changing dialogs are offered only for a saved order being browsed, and only to
        ' users with edit rights.
        btnObjID1.Enabled = (iStatus = 1) AndAlso MenuAllow.IsEdit
        btnObjID2.Enabled = btnObjID1.Enabled
        btnContent.Enabled = btnObjID1.Enabled
        btnBank.Enabled = btnObjID1.Enabled

        ' Equals compares exactly, so the rate box is locked only for the exact currency text VND;
        ' any other currency follows Not CanClose.
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)

        With dgbItem
            ' Both grids are writable only in add or edit mode. Their filters and sorting are
            ' cleared on every status change.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        With dgbTax
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        Select Case iStatus
            Case 1
                ' While browsing, re-numbering is allowed only if the branch's IsEdit column is
                ' true.
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit", 0)
            Case 2
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True
                ' In add mode the order number is editable only when the transaction is not
                ' auto-numbered, and focus goes to it, or to the date when it is locked.
                txtOrderID.Enabled = Not List.Trans.IsAuto
                ' When framework PO4 is disabled, the parent flag is forced off and locked.
                If Frw.IsDisable("PO4") = True Then
                    chkIsParent.Enabled = False
                    chkIsParent.Checked = False
                End If
                If txtOrderID.Enabled Then txtOrderID.Focus() Else cldOrderDate.Focus()
            Case 3 : tabList.SelectedTabPage = pageDoc
                Dim row As DataRow = List.ListPosition
                ' Once ProgrPO is above zero, the branch, date, supplier, debt object, currency
                ' and parent flag are locked. The order number is never editable in edit mode.
                If row("ProgrPO") > 0 Then
                    cldOrderDate.Enabled = False
                    cmbBranchID.Enabled = False
                    slkObjectID.Enabled = False
                    slkDebtObjID.Enabled = False
                    cmbOrglID.Enabled = False
                    chkIsParent.Enabled = False
                End If
                txtOrderID.Enabled = False
                cldOrderDate.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' "Copy" duplicates the current order; "Info" shows the item card for this order's transaction
    ''' and MRowID.
    ''' </summary>
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
            Case "Info"
                tabList.SelectedTabPage = pageDoc
                Dim oItem As New AP_frmItemCard
                With oItem
                    .TransID = List.Trans.TransID
                    .MRowID = txtMRowID.Text
                    .ShowDialog(Me)
                End With
                oItem = Nothing
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' The N key raised through ControlShortcut is a shortcut for Copy.
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Copies the browsed order into a new unsaved one, and only when adding is allowed and iStatus
    ''' is 1. Each copied item line loses its RowID and gets an iLocked flag: PO3 lines are always
    ''' locked, PO2 and PO4 to PO7 lines are locked when Frw.fChangeItem returns 0 for their code,
    ''' and all other lines stay unlocked. For example, a PO5 line with fChangeItem("PO5") = 0 gets
    ''' 1, while a PO1 line gets 0.
    ''' </summary>
    Private Sub Copy()
        If JS_ActionBar1.AddEnable = False OrElse iStatus <> 1 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
        Dim iLocked As Byte = 0
        For r As Integer = 0 To List.ItemData.Rows.Count - 1
            ' The flag is reset for each row so that one locked line does not carry over to the
            ' next.
            iLocked = 0
            With List.ItemData.Rows(r)
                .Item("RowID") = ""
                If .Item("FrameID") = "PO3" Then iLocked = 1
                If .Item("FrameID") = "PO2" AndAlso Frw.fChangeItem("PO2") = 0 Then iLocked = 1
                If .Item("FrameID") = "PO4" AndAlso Frw.fChangeItem("PO4") = 0 Then iLocked = 1
                If .Item("FrameID") = "PO5" AndAlso Frw.fChangeItem("PO5") = 0 Then iLocked = 1
                If .Item("FrameID") = "PO6" AndAlso Frw.fChangeItem("PO6") = 0 Then iLocked = 1
                If .Item("FrameID") = "PO7" AndAlso Frw.fChangeItem("PO7") = 0 Then iLocked = 1
                .Item("iLocked") = iLocked
                .EndEdit()
            End With
        Next
    End Sub

#Region "Các sự kiện của tabDetail"

    ''' <summary>
    ''' "Reload" refreshes the item lookup list and then reloads the item data.
    ''' </summary>
    Private Sub tabEntry_CustomHeaderButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabEntry.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Reload"
                Dim oSlk As New Welvotro.CL.CL_slkItemList
                oSlk.DataLoad()
                Item_DataLoad()
        End Select
    End Sub

    ''' <summary>
    ''' Toggles the tools popup anchored to the current detail page, and sets the tools'
    ''' availability each time the popup opens. Import tools need add or edit mode and an enabled
    ''' framework code: PO1 for Excel, Multi and Get, PO2 to PO6 for each source-document box, and
    ''' PO7 for CSO. For example, in edit mode with PO3 disabled, only the PC pair is locked.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            btnExcel.Enabled = (iStatus >= 2 AndAlso Not Frw.IsDisable("PO1"))
            btnMulti.Enabled = btnExcel.Enabled
            btnGet.Enabled = btnExcel.Enabled
            txtPRID.Enabled = (iStatus >= 2 AndAlso Not Frw.IsDisable("PO2"))
            btnPRID.Enabled = txtPRID.Enabled
            txtPCID.Enabled = (iStatus >= 2 AndAlso Not Frw.IsDisable("PO3"))
            btnPCID.Enabled = txtPCID.Enabled
            txtPOID.Enabled = (iStatus >= 2 AndAlso Not Frw.IsDisable("PO4"))
            btnPOID.Enabled = txtPOID.Enabled
            txtSOID.Enabled = (iStatus >= 2 AndAlso Not Frw.IsDisable("PO5"))
            btnSOID.Enabled = txtSOID.Enabled
            txtMPID.Enabled = (iStatus >= 2 AndAlso Not Frw.IsDisable("PO6"))
            btnMPID.Enabled = txtMPID.Enabled
            btnCSO.Enabled = (iStatus >= 2 AndAlso Not Frw.IsDisable("PO7"))

            btnItemBal.Enabled = iStatus >= 1
            btnDebtBal.Enabled = iStatus >= 1
            btnSum.Enabled = btnItemBal.Enabled
            ' The tools dialog is available only while browsing, and only when the IsOSS box is
            ' checked.
            btnTool.Enabled = iStatus = 1 AndAlso chkIsOSS.Checked
            btnPrice.Enabled = (Not CanClose) AndAlso AP_Shared.SetupPM.IsUsePPM
            If txtPRID.Enabled Then txtPRID.Focus()
        End If
    End Sub

    Private Sub btnSum_Click(sender As Object, e As EventArgs) Handles btnSum.Click
        ' Outer-click closing is turned off while the modal dialog is open, so clicks in the
        ' dialog do not close the tools popup, and it is restored afterwards.
        flpTools.Options.CloseOnOuterClick = False
        Dim [oF] As New AP_frmItemSum3
        With [oF]
            .ItemData = List.ItemData
            .FldItemID = "ItemID"
            .FldItemName = "ItemName1"
            .FldColorID = "ColorID"
            .FldSizeID = "SizeID"
            .FldUMID1 = "UMID1"
            .FldUMID2 = "UMID2"
            .FldUMID3 = "UMID3"
            .FldQtyUM1 = "QtyUM1"
            .FldQtyUM2 = "QtyUM2"
            .FldQtyUM3 = "QtyUM3"
            .iStatus = iStatus
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' After OK, each row's QtyUM is taken from the quantity whose unit matches UMID.
                ' UM1 is checked last, so it wins when UMID equals both units. The amount is then
                ' recomputed from CostUM.
                For Each row As DataRow In List.ItemData.Rows
                    If row("UMID").Equals(row("UMID2")) Then row("QtyUM") = row("QtyUM2")
                    If row("UMID").Equals(row("UMID1")) Then row("QtyUM") = row("QtyUM1")
                    Calc.CalcAmt(row, "CostUM")
                Next
            End If
        End With
        [oF] = Nothing
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnTool_Click(sender As Object, e As EventArgs) Handles btnTool.Click
        flpTools.Options.CloseOnOuterClick = False
        Dim [oF] As New PM_frmOrderTools
        With [oF]
            .MenuAllow = MenuAllow.Clone()
            ' The tools dialog receives the same entry object, so its work applies to this order's
            ' data.
            .List = List
            .ShowDialog()
        End With
        [oF] = Nothing
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnPrice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrice.Click
        ' Validates, saves the item lines under a new session and fetches purchase prices,
        ' restoring the popup option if the save fails. Every row is then recalculated from
        ' CostUM, and both grids are rebound to ItemBind.
        If BefSave(1) = False Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        With List
            .SessionID = JS_Funs.JS_NewID()
            If .ItemSave = False Then
                flpTools.Options.CloseOnOuterClick = True
                Exit Sub
            End If
            .ItemPPM_Get()
        End With
        Calc.OrglCalc.OrglID = cmbOrglID.Text
        Calc.OrglCalc.OrglRate = nudOrglRate.Value
        For Each row As DataRow In List.ItemData.Rows
            Calc.CalcQty(row, "CostUM", True)
        Next
        dgcItem.DataSource = List.ItemBind
        dgcTax.DataSource = List.ItemBind
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnItemBal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemBal.Click
        ' In add or edit mode, the item lines are saved under a new session first so the balance
        ' sees the unsaved lines. While browsing, the order's MRowID serves as the session.
        If iStatus > 1 Then
            List.SessionID = JS_Funs.JS_NewID()
            If List.ItemSave = False Then Exit Sub
        Else
            List.SessionID = txtMRowID.Text
        End If
        flpTools.Options.CloseOnOuterClick = False
        Welvotro.AP.Func.AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub

#End Region

End Class
