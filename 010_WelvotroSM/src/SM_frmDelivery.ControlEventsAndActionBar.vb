' Handles the control and action-bar events of a delivery document form, using iStatus as the mode
' switch: ClickAdd sets 2, ClickEdit sets 3, a successful save or undo returns to 1, and 0 is set
' when no rows remain. Lookup changes copy related columns into the payment, currency, delivery
' and invoice fields, and most of these copies run only when iStatus is above 1. Buttons open
' helper dialogs or recalculate the rows of List.ItemData through CalcSM. ClickSave gives List,
' Instant and Dev one new SessionID and runs their checks and saves in a fixed chain that stops at
' the first failure. Add, edit, delete and undo update iStatus and then call DetailLoad or
' SetActionBar.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.AP.AP_Shared
Partial Public Class SM_frmDelivery
    Inherits Welvotro.Libs.JS_Form

#Region "Control event"
    ''' <summary>
    ''' The debtor's display name is refreshed in every mode, and the remaining copies run only
    ''' while adding or editing.
    ''' </summary>
    Private Sub slkDebtObjID_EditValueChanged(sender As Object, e As EventArgs) Handles slkDebtObjID.EditValueChanged
        txtDebtObjName.Text = slkDebtObjID.GetColumnValue("ObjectName1", "")
        If iStatus <= 1 Then Exit Sub

        ' Payment term and currency are copied only while the user is typing in the lookup, so a
        ' value set from code leaves them as they are. When the currency combo is disabled, the
        ' debtor's FCYRate is copied instead.
        If slkDebtObjID.IsEditorActive Then
            If cmbOrglID.Enabled Then
                cmbPaymentID.Text = slkDebtObjID.GetColumnValue("PaymentID", "")
                cmbOrglID.Text = slkDebtObjID.GetColumnValue("OrglID", "")
            Else
                List.Trans.FCYRate = slkDebtObjID.GetColumnValue("FCYRate", 1)
            End If
        End If

        txtInvName.Text = slkDebtObjID.GetColumnValue("ObjectName1", "")
        txtInvAddr.Text = slkDebtObjID.GetColumnValue("Address1", "")
        txtInvCode.Text = slkDebtObjID.GetColumnValue("TaxCode", "")
        txtInvIDNo.Text = slkDebtObjID.GetColumnValue("IDNumber", "")
        ' Option Compare Text makes these Select Case matches case-insensitive.
        Select Case SetupAD.CZID
            Case "HNP", "HNF"
                txtInvBuyer.Text = slkDebtObjID.GetColumnValue("ObjectName2", "")
            Case Else
                txtInvBuyer.Text = slkDebtObjID.GetColumnValue("Buyer", "")
        End Select

        ' The debtor's receivable account is used only when no default debt account is set up.
        If DefaultSM.DebtAcctID1.Equals("") Then cmbDebtAcctID.Text = slkDebtObjID.GetColumnValue("DebtRecAcctID", "")
        ' These three fields come from the debt balance picked in txtRefID_ButtonClick for the
        ' previous debtor, so they are cleared when the debtor changes.
        txtDebtID.Text = ""
        txtRefID.Text = ""
        txtDebtAcctID.Text = ""
    End Sub

    Private Sub cmbPaymentID_TextChanged(sender As Object, e As EventArgs) Handles cmbPaymentID.TextChanged
        ' A blank payment term leaves the current due date unchanged.
        If iStatus <= 1 Then Exit Sub
        If cmbPaymentID.Text.Equals("") Then Exit Sub
        ' D1 adds DebtDayValue days, e.g. 10 Mar + 30 = 9 Apr. D2 uses that day of the document's
        ' month, e.g. 25 gives 25 Mar, and a day past the month's end gives its last day. D3 defers
        ' to JS_Date2. Any other code makes the due date the document date.
        Select Case cmbPaymentID.GetColumnValue("DebtDayCode")
            Case "D1"
                ' A missing DebtDayValue defaults to 0, so the due date becomes the document date.
                cldDebtDate.DateTime = cldDocumentDate.DateTime.AddDays(cmbPaymentID.GetColumnValue("DebtDayValue", 0))
            Case "D2"
                cldDebtDate.DateTime = New Date(cldDocumentDate.DateTime.Year, cldDocumentDate.DateTime.Month, System.Math.Min(CInt(cmbPaymentID.GetColumnValue("DebtDayValue")), Date.DaysInMonth(cldDocumentDate.DateTime.Year, cldDocumentDate.DateTime.Month)))
            Case "D3"
                cldDebtDate.DateTime = JS_Funs.JS_Date2(cldDocumentDate.DateTime)
            Case Else
                cldDebtDate.DateTime = cldDocumentDate.DateTime
        End Select
    End Sub

    Private Sub slkDevTruckID_EditValueChanged(sender As Object, e As EventArgs) Handles slkDevTruckID.EditValueChanged
        If iStatus <= 1 Then Exit Sub
        txtDevDriver.Text = slkDevTruckID.GetColumnValue("Driver", "")
        txtDevTruck.Text = slkDevTruckID.GetColumnValue("RegisterNo", "")
        txtDevShipper.Text = slkDevTruckID.GetColumnValue("DevShipper", "")
    End Sub

    Private Sub cmbOrglID_TextChanged(sender As Object, e As EventArgs) Handles cmbOrglID.TextChanged
        ' VND always disables the rate editor, and any other currency enables it only while
        ' CanClose is False. This runs before the mode check, so it also applies while browsing.
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, CanClose = False)

        If iStatus <= 1 Then Exit Sub
        ' A blank currency gives rate 1. Otherwise the currency's FixedRate is used, or 1 if that
        ' column is missing.
        If cmbOrglID.Text.Equals("") Then nudOrglRate.Value = 1 Else _
            nudOrglRate.Value = cmbOrglID.GetColumnValue("FixedRate", 1)
    End Sub

    Private Sub slkDeliverID_EditValueChanged(sender As Object, e As EventArgs) Handles slkDeliverID.EditValueChanged
        If iStatus <= 1 Then Exit Sub
        txtDevShipper.Text = slkDeliverID.GetColumnValue("ObjectName1", "")
    End Sub

    ''' <summary>
    ''' The code-name captions below update in every mode because they have no iStatus check.
    ''' </summary>
    Private Sub cmbiData_TextChanged(sender As Object, e As EventArgs) Handles cmbiData.TextChanged
        txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub
#End Region

    ''' <summary>
    ''' In browse mode this opens the renumbering dialog for the current document and takes EntryID2
    ''' on OK. In any other mode it validates with BefSave(1) and then asks SetAutoID to generate
    ''' the number.
    ''' </summary>
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        If iStatus = 1 Then
            Dim iForm As New AP_frmReID
            With iForm
                .TransID = MenuAllow.MenuID
                .TransName = Text
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .ObjectID = slkObjectID.Text
                .BankAcnoID = ""
                .DataID = cmbiData.Text
                .IsParent = False
                .EntryDate = cldDocumentDate.DateTime
                .EntryID1 = txtDocumentID.Text
                .IsAuto = List.Trans.IsAuto
                If .ShowDialog = DialogResult.OK Then txtDocumentID.Text = .EntryID2
                .Dispose()
            End With
        Else
            If Not BefSave(1) Then Exit Sub
            SetAutoID(True)
        End If
    End Sub

    Private Sub btnRate_Click(sender As Object, e As EventArgs) Handles btnRate.Click
        If iStatus <= 1 Then Exit Sub
        ' All pending row edits are committed first, so the rows' change state afterwards reflects
        ' only this recalculation.
        List.ItemData.AcceptChanges()
        ' Currency and rate are set once before the loop, so every row is recomputed with the same
        ' pair.
        CalcSM.OrglCalc.OrglID = cmbOrglID.Text
        CalcSM.OrglCalc.OrglRate = nudOrglRate.Value
        For Each iRow As DataRow In List.ItemData.Rows
            CalcSM.CalcAmt(iRow, "OrglAmt")
        Next
    End Sub

    Private Sub btnInv_Click(sender As Object, e As EventArgs) Handles btnInvNo.Click
        ' With iInvVatE at 0, the form, series and number are reloaded from the branch setup of
        ' the selected branch in any mode. Otherwise EV_InvNo is called only in browse mode, and a
        ' True result reloads the record.
        If JS_Common.JS_SetupAP.iInvVatE = 0 Then
            SetupAD.BranchID = cmbBranchID.Text
            SetupAD.Data_Get()
            txtInvForm.Text = SetupAD.InvForm
            txtInvSeri.Text = SetupAD.InvSeri
            txtInvNo.Text = SetupAD.InvNo
        Else
            If iStatus <> 1 Then Exit Sub
            If EV.EV_Menu.EV_InvNo(txtMRowID.Text, cmbBranchID.Text) Then List.ListEdit()
        End If
    End Sub

    Private Sub btnContent_Click(sender As Object, e As EventArgs) Handles btnContent.Click
        Dim _MenuAllow As JS_MenuAllow = MenuAllow.Clone
        Dim iForm As New AP_frmContent
        With iForm
            .MenuAllow = _MenuAllow
            .Content.TransID = MenuAllow.MenuID
            .Content.MRowID = txtMRowID.Text
            .Content.DocID = txtDocumentID.Text
            .ShowDialog()
        End With
    End Sub

    Private Sub btnWeigh_Click(sender As Object, e As EventArgs) Handles btnWeigh.Click
        ' These values are written into the form's own MenuAllow.ParaFR rather than a clone, so
        ' they stay there after the call. A non-Nothing message from AP_Weigh triggers a reload.
        MenuAllow.ParaFR.MRowID = txtMRowID.Text
        MenuAllow.ParaFR.Date1 = cldDocumentDate.DateTime
        Dim iMsg As String = Func.AP_Weigh(MenuAllow)
        If iMsg IsNot Nothing Then List.ListEdit()
    End Sub

    Private Sub btnAddr_Click(sender As Object, e As EventArgs) Handles btnAddr.Click
        ' A Nothing result means no address was chosen, and every field is left untouched.
        Dim iRow As DataRow = Func.AP_ObjAddr(slkDebtObjID.Text, txtDebtObjName.Text, True)
        If iRow Is Nothing Then Exit Sub
        txtDevAddr.Text = iRow("Addr")
        txtDevReceiver.Text = iRow("Name")
        txtDevTel.Text = iRow("Tel")
        txtDevRemark.Text = iRow("Remark")
        txtDevAddrID.Text = iRow("MRowID")
        ' For HNP and HNF the receiver name also becomes the invoice buyer, in line with the
        ' ObjectName2 choice in the debtor handler.
        Select Case SetupAD.CZID
            Case "HNP", "HNF"
                txtInvBuyer.Text = iRow("Name")
        End Select

        ' Only in browse mode is the address stored at once through Dev. While adding or editing,
        ' ClickSave stores it later from txtDevAddrID.
        If iStatus <> 1 Then Exit Sub
        With Dev
            .TransID = MenuAllow.MenuID
            .MRowID = txtMRowID.Text
            .DevAddrID = iRow("MRowID")
            .DevWeigh = ""
            .EntryDev_Set("")
        End With
    End Sub

    Private Sub btnBank_Click(sender As Object, e As EventArgs) Handles btnBank.Click
        If iStatus <> 1 Then Exit Sub

        Dim iRow As DataRow = Func.AP_ObjBank(slkObjectID.Text, txtObjectName.Text, True)
        If iRow IsNot Nothing Then
            With Dev
                .MRowID = txtMRowID.Text
                ' Dev is shared with btnAddr and ClickSave, so the address and weigh values left
                ' from earlier calls are cleared before the bank row ID is stored.
                .DevAddrID = "" : .DevWeigh = ""
                If .EntryDev_Set(iRow("MRowID")) Then JS_Funs.JS_ShowAlert(Me, "Lưu thông tin Tài khoản ngân hàng thành công.", "Thông báo . . .")
            End With
        End If
    End Sub

    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        If iStatus <= 1 Then Exit Sub

        List.ItemData.AcceptChanges()
        CalcSM.OrglCalc.OrglID = cmbOrglID.Text
        CalcSM.OrglCalc.OrglRate = nudOrglRate.Value
        For Each iRow As DataRow In List.ItemData.Rows
            ' Scaled rows recompute the amount from UnitUM, and the other rows recompute the
            ' quantity from QtyUM1.
            If iRow.Item("IsScale") Then CalcSM.CalcAmt(iRow, "UnitUM") Else CalcSM.CalcQty(iRow, "QtyUM1")
        Next
        ' The calculating flag is reset after the loop, and the grid footer totals are then
        ' refreshed to match the new row values.
        CalcSM.IsCalculating = False
        dgvItem.UpdateSummary()
    End Sub

#Region "Other Events"
    ''' <summary>
    ''' Dispatches on the button Tag. Task and the default print panel need browse mode, Setup
    ''' reloads Frw only when the dialog reports a change, and UDS has no mode check.
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Select Case e.Button.Properties.Tag
            Case "Task"
                If iStatus <> 1 Then Exit Sub
                Dim iTasks As New AP.AP_clsTasks
                With iTasks
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtDocumentID.Text
                End With
                AP.Func.AP_ShowTaskPanel(iTasks)
            Case "Setup"
                Dim iForm As New SM_frmFrameworkSI
                With iForm
                    .MenuAllow = MenuAllow.Clone
                    .ShowDialog()
                    If .IsChanged Then Frw.DataLoad()
                End With
            Case "UDS"
                Dim iForm As New AP_frmDefaultStore
                With iForm
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .TransID = MenuAllow.MenuID
                    .ShowDialog()
                End With
            Case Else
                If iStatus <> 1 Then Exit Sub
                Dim iParaFR As New JS_ParaFR
                With iParaFR
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    ' A print session is built from the checked rows only when the list tab is
                    ' showing and more than one row is checked. Otherwise the session is empty,
                    ' which prints the current MRowID alone.
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.CheckSelection.SelectedCount > 1 Then _
                        .SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID") Else .SessionID = ""
                End With
                AP.Func.AP_ShowEntryPanel(iParaFR, tabList)
        End Select
    End Sub

    Private Sub txtRefID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtRefID.ButtonClick
        ' Validation must pass before picking. DebtAcctID "%" lets the dialog list every account
        ' of the debtor, and the chosen row fills the three fields the debtor handler clears.
        If Not BefSave(1) Then Exit Sub
        Dim iForm As New AP_frmDebtBal
        With iForm
            .MenuAllow = MenuAllow.Clone
            .TransID = MenuAllow.MenuID
            .BranchID = cmbBranchID.Text
            .iData = cmbiData.Text
            .DebtObjID = slkDebtObjID.Text
            .DebtObjName = txtDebtObjName.Text
            .DebtAcctID = "%"
            .RefDate = cldDocumentDate.DateTime
            .Memo1 = txtMemo1.Text
            .IsBal = False
            If .ShowDialog = DialogResult.OK Then
                Dim iRow As DataRow = .SelectedRow
                If iRow Is Nothing Then Exit Sub
                txtDebtID.Text = iRow("DebtID")
                txtRefID.Text = iRow("RefID")
                txtDebtAcctID.Text = iRow("DebtAcctID")
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        ' iStatus becomes 2 before ListAdd and DetailLoad, so the value-changed handlers fired by
        ' loading the new row run in add mode.
        iStatus = 2
        List.ListAdd()
        DetailLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' The action bar tags the sender "Deny" when deletion is refused.
        If sender.Tag.Equals("Deny") Then Exit Sub
        ' The number is captured before deletion so the alert can still name it.
        Dim iDocumentID As String = txtDocumentID.Text
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' The cursor stays at the same index if a row now occupies it, else it moves to the
            ' last row. For example, deleting index 4 of 5 leaves 4 rows, 4 is not below 4, so
            ' MoveLast selects index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then List.ListBind.Position = JS_ActionBar1.PositionOld Else List.ListBind.MoveLast()
            If iStatus = 0 Then DetailLoad(False)
            JS_Funs.JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", iDocumentID), "Thông báo . . .")
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        List.ListEdit()
        iStatus = 3
        With List.ListPosition
            ' When the transaction has no IsApp flag, the current row's iApp is set to 3 as soon
            ' as editing starts.
            If Not List.Trans.IsApp Then .Item("iApp") = 3
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        ' The print session covers the grid selection, with the current MRowID passed in.
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint(MenuAllow.Clone)
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Each step below exits on failure, and the earlier steps are not rolled back here. All
        ' three objects share the one new SessionID.
        If Not BefSave(0) Then Exit Sub
        With List
            .SessionID = JS_Funs.JS_NewID()
            'Lưu Thành phẩm:
            If Not .ItemSave() Then Exit Sub
            DetailLoad(True)
            If .ListErrors() Then Exit Sub
            If .ItemErrors() Then Exit Sub
            If .ItemLimitSO() Then Exit Sub
            If .ItemLimitRS() Then Exit Sub
            If Not .ItemSPR_Get() Then Exit Sub

            '2. Cập nhật lại phiếu giao hàng:
            With Instant
                .SessionID = List.SessionID
                .TransID = MenuAllow.MenuID
                .MRowID = txtMRowID.Text
                .iData = JS_Funs.JS_IsNull(cmbiData.Text, 1)
                If .IsOverBal1() Then Exit Sub
            End With

            '3. Lưu Thông tin giao nhận:
            With Dev
                .SessionID = List.SessionID
                .TransID = MenuAllow.MenuID
                ' iSave takes the current mode, 2 for a new document and 3 for an edit.
                .iSave = iStatus
                .MRowID = txtMRowID.Text
                .DevTruckID = slkDevTruckID.Text
                .DevAddrID = txtDevAddrID.Text
                .DevShipper = txtDevShipper.Text
                .DevReceiver = txtDevReceiver.Text
                .DevDriver = txtDevDriver.Text
                .DevTruck = txtDevTruck.Text
                .DevAddr = txtDevAddr.Text
                .DevTel = txtDevTel.Text
                .DevWeigh = txtDevWeigh.Text
                .DevRemark = txtDevRemark.Text
                .Invoice = txtInvoice.Text
                .InvForm = txtInvForm.Text
                .InvSeri = txtInvSeri.Text
                .InvNo = txtInvNo.Text
                .InvDate = cldInvDate.EditValue
                .InvName = txtInvName.Text
                .InvAddr = txtInvAddr.Text
                .InvCode = txtInvCode.Text
                .InvIDNo = txtInvIDNo.Text
                .InvBuyer = txtInvBuyer.Text
                .InvMode = txtInvMode.Text
                .InvRemark = txtInvRemark.Text
                .CusNo = txtCusNo.Text
                .CusDate = cldCusDate.EditValue
                .CusNationID = cmbCusNationID.Text
                .CusText = txtCusText.Text
                .CusItem = txtCusItem.Text
                .CusTruck = txtCusTruck.Text
                If Not .DevSave() Then Exit Sub
            End With

            If Not .ComSave() Then Exit Sub
            If .ListSave() Then
                ' After ListSave succeeds, the form returns to browse mode and reloads the saved
                ' record.
                iStatus = 1
                .ListEdit()
                ' BackgroundWorker.RunWorkerAsync throws InvalidOperationException if the worker
                ' is still busy from an earlier save.
                bgrWorker.RunWorkerAsync()
                Select Case List.Trans.iMsg
                    Case 1
                        Dim iParaFR As New JS_ParaFR
                        With iParaFR
                            .MenuID = MenuAllow.MenuID
                            .BranchID = JS_Common.JS_BranchID
                            .MRowID = txtMRowID.Text
                        End With
                        AP.Func.AP_ShowEntryMsg(iParaFR, tabList)
                    Case 2, 3
                        ' The Then branch is empty, so SensZalo runs for iMsg 3 in every case, and
                        ' for iMsg 2 only when List.iSave is 2.
                        If List.Trans.iMsg = 2 AndAlso List.iSave <> 2 Then Else SensZalo()
                End Select
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an add removes the unsaved row at the current position, giving status 1 if rows
        ' remain or 0 if none do. Undoing an edit rejects the changes and reloads. In any other
        ' mode only DetailLoad runs.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If Not List.ListCount < 1 Then iStatus = 1 Else iStatus = 0
            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        DetailLoad(False)
    End Sub

#End Region

End Class
