' Handles the purchase-return form's events: loading, tab navigation, lookups that copy partner
' data into the document, recalculation buttons, and the action bar's add, edit, delete, save,
' print and undo commands. The shared field iStatus drives almost every handler: it is set to 0
' for an empty list and 1 for a loaded one while browsing, and to EJS_Status.Add or Edit while a
' record is open, and most handlers skip work unless it is above 1. List owns the header and item
' data, Calc recomputes item and tax rows, and ItemLoad and LockControl refresh the detail page
' after the current record changes. Saving runs a fixed chain of checks sharing one session ID
' across List, IV and Dev, and stops at the first one that fails.
Option Compare Text
#Region "Imports"
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.EV
Imports Welvotro.FR
Imports Welvotro.Libs

Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

#End Region

Partial Public Class PM_frmReturn
    Inherits Welvotro.Libs.JS_Form

#Region "Declare"
#End Region

#Region "Event"
    'Tax
    Private Sub dgvTax_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvTax.CellValueChanged
        If iStatus <= 1 Then Return

        Dim RowData As DataRow = dgvTax.GetDataRow(e.RowHandle)

        ' Option Compare Text makes this Select Case match column names without regard to case.
        Select Case e.Column.Name
            Case "PercentDis", "OrglAmtDis", "BaseAmtDis", "OrglAmtTax", "BaseAmtTax", "OrglAmtEcs", "BaseAmtEcs"
                ' Any runtime error during the recalculation jumps to L0, so the IsCalculating
                ' flag is still cleared and the grid stays usable.
                On Error GoTo L0
                With Calc
                    ' While a calculation is already running, this Return skips the reset at L0
                    ' and leaves the flag to the call in progress, so nested cell changes do not
                    ' start a second pass.
                    If .IsCalculating Then Return

                    ' Calc reads the currency and rate from the header controls at each call, so a
                    ' change to either is applied on the next edited cell.
                    .OrglCalc.OrglID = cmbOrglID.Text
                    .OrglCalc.OrglRate = nudOrglRate.Value
                    .CalcQty(RowData, e.Column.Name, True)
                End With
                ' Tax edits also refresh the item grid's footer, because CalcQty may change
                ' amounts that are summed there.
                dgvItem.UpdateSummary()
                dgvTax.UpdateSummary()
L0:
                Calc.IsCalculating = False
        End Select
    End Sub

    'Form
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim k As Integer
        ' Each tabList page is selected once from last to first, and for each one every tabCommon
        ' and tabDetail page is selected the same way, so all three controls end on their first
        ' page.
        For k = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = k
            Dim i As Integer
            For i = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = i
            Next
            For i = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = i
            Next
        Next

        'Dual Data
        lbliData.Visible = JS_SetupAP.IsDual
        cmbiData.Visible = JS_SetupAP.IsDual
        txtiDataName.Visible = JS_SetupAP.IsDual
    End Sub
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.F8
                dgcItem.SetFocus()
            Case Keys.F11
                ' F11 and F12 open the same helper form with the mode strings "SB" and "BS".
                SB_Form("SB")
            Case Keys.F12
                SB_Form("BS")
        End Select
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The transaction settings for this menu are loaded first and shared with List, because
        ' later steps such as IsAuto, IsApp and iMsg read them through List.Trans.
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans

        'Grid
        GridList()
        ' The grids are configured before any data is loaded, and the lookups and combos are
        ' loaded before DataBind attaches the controls to the list.
        GridItem()
        GridTax()

        'Data
        Object_DataLoad()
        Local_DataLoad()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()
        Abc_DataLoad()

        'ComboBox
        ComboLoad()

        'Find
        FindBarLoad()
        DataBind()

        ' A width of 0 hides the row-ID box while keeping it bound, so its TextChanged handler
        ' still fires whenever the current record changes.
        txtMRowID.Width = 0

        'Menu
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    'Date
    Private Sub cldDocumentDate_DateTimeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cldDocumentDate.DateTimeChanged
        If iStatus <= 1 Then
            Return
        End If

        ' While a record is being edited, a new document date is copied into the debt, invoice and
        ' customs dates. The user can then change each of them separately.
        cldDebtDate.DateTime = cldDocumentDate.DateTime
        cldInvDate.DateTime = cldDocumentDate.DateTime
        cldCusDate.DateTime = cldDocumentDate.DateTime
    End Sub

    'Text
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        ' This reloads the items only while browsing with the document page shown. During add or
        ' edit the grid already holds the working rows.
        If iStatus > 1 Then Return
        If Not tabList.SelectedTabPage Is pageDoc Then Return

        ' An example: with three rows in the list, iStatus becomes 1, and with none it becomes 0.
        ' ItemLoad(False) then loads the lines of the newly current record.
        iStatus = IIf(List.ListCount > 0, 1, 0)

        ItemLoad(False)
        LockControl()
    End Sub

    'TabList
    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter is enabled only while browsing, so a record being added or
                ' edited cannot be hidden by it.
                dgvList.ActiveFilterEnabled = iStatus <= 1

            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False

                If iStatus > 1 Then Return
                ' Opening the document page while browsing follows the same path as a record
                ' change in txtMRowID_TextChanged.
                iStatus = IIf(List.ListCount > 0, 1, 0)

                ItemLoad(False)
                LockControl()
        End Select
    End Sub

    'Grid
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    'Find
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    'Memo
    Private Sub txtMemo2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            Case Keys.Return, Keys.Tab
                ' Enter or Tab in the last memo field moves the cursor into the item grid, with
                ' IsEnterFocus set so the grid treats the move as keyboard entry.
                dgvItem.IsEnterFocus = True
                dgcItem.SetFocus()
        End Select
    End Sub

    'Select
    Private Sub slkObjectID_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles slkObjectID.EditValueChanged
        ' The name is refreshed in every state, so it also shows while browsing. The lines below
        ' only write data while a record is being edited.
        txtObjectName.Text = slkObjectID.GetColumnValue("ObjectName1", "")

        If iStatus <= 1 Then Return

        ' The debt partner follows the supplier only when the user changed the supplier in the
        ' editor, not when binding moved the record. The payment term and currency are then read
        ' from the newly chosen debt-partner row.
        If slkObjectID.IsEditorActive Then
            If slkDebtObjID.Enabled Then
                slkDebtObjID.Text = slkObjectID.GetColumnValue("ObjectID", "")

                cmbPaymentID.Text = slkDebtObjID.GetColumnValue("PaymentID", "")
                cmbOrglID.Text = slkDebtObjID.GetColumnValue("OrglID", "")
            End If
        End If

        txtDevAddr.Text = slkObjectID.GetColumnValue("Address1", "")
        txtDevTel.Text = slkObjectID.GetColumnValue("Tel", "")
        cmbCusNationID.Text = slkObjectID.GetColumnValue("NationID", "")

        ' Staff is taken from the supplier only when the module setup has no default staff ID.
        If AP_Shared.DefaultPM.StaffID.Equals("") Then
            slkStaffID.Text = JS_IsNull(slkObjectID.GetColumnValue("StaffID", ""), "")
        End If
    End Sub
    Private Sub slkDebtObjID_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles slkDebtObjID.EditValueChanged
        txtDebtObjName.Text = slkDebtObjID.GetColumnValue("ObjectName1", "")

        If iStatus <= 1 Then Return

        If slkDebtObjID.IsEditorActive Then
            If cmbOrglID.Enabled Then
                cmbPaymentID.Text = slkDebtObjID.GetColumnValue("PaymentID", "")
                cmbOrglID.Text = slkDebtObjID.GetColumnValue("OrglID", "")
            End If
        End If

        txtInvName.Text = slkDebtObjID.GetColumnValue("ObjectName1", "")
        txtInvAddr.Text = slkDebtObjID.GetColumnValue("Address1", "")
        txtInvCode.Text = slkDebtObjID.GetColumnValue("TaxCode", "")
        txtInvBuyer.Text = slkDebtObjID.GetColumnValue("Buyer", "")
        txtInvForm.Text = slkDebtObjID.GetColumnValue("InvForm", "")
        txtInvSeri.Text = slkDebtObjID.GetColumnValue("InvSeri", "")
        ' The oversea flag is copied both ways, but IsNoneVat can only set the none-VAT box. A
        ' partner without the flag leaves an earlier tick in place.
        chkIsImport.Checked = slkDebtObjID.GetColumnValue("IsOversea", 0)

        If slkDebtObjID.GetColumnValue("IsNoneVat", 0) Then
            chkIsNoneVat.Checked = True
        End If

        ' The payable account is filled from the partner only when the setup gives no default debt
        ' account.
        If AP_Shared.DefaultPM.DebtAcctID1.Equals("") Then
            cmbDebtAcctID.Text = slkDebtObjID.GetColumnValue("DebtPayAcctID", "")
        End If
    End Sub
    Private Sub slkDevTruckID_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles slkDevTruckID.EditValueChanged
        If iStatus <= 1 Then Return

        txtDevDriver.Text = slkDevTruckID.GetColumnValue("Driver", "")
    End Sub

    Private Sub cmbOrglID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOrglID.TextChanged
        ' The rate box is disabled for "VND" and otherwise follows Not CanClose. This part runs in
        ' every state. Only an edit resets the rate to the currency's FixedRate, with 1 when that
        ' column gives no value.
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)

        If iStatus <= 1 Then Return
        nudOrglRate.Value = cmbOrglID.GetColumnValue("FixedRate", 1)
    End Sub

    'Staff
    Private Sub slkStaffID_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles slkStaffID.EditValueChanged
        txtStaffName.Text = slkStaffID.GetColumnValue("ObjectName1", "")
    End Sub

    'Cri
    Private Sub cmbiData_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiData.TextChanged
        txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiApp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

    'Button  
    Private Sub btnAutoID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAutoID.Click
        ' For a saved record while browsing, a dialog renumbers the existing document and writes
        ' the returned number back. In any other state, including an empty list, the number is
        ' generated after the BefSave(1) checks pass.
        If iStatus = 1 Then
            Dim frm As New AP_frmReID

            With frm
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .ObjectID = slkObjectID.Text
                .BankAcnoID = ""
                .DataID = cmbiData.Text
                .IsParent = False
                .EntryDate = cldDocumentDate.DateTime
                .EntryID1 = txtDocumentID.Text
                .IsAuto = List.Trans.IsAuto

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtDocumentID.Text = .EntryID2
                End If
            End With
        Else
            If BefSave(1) = False Then
                Return
            End If
            SetAutoID(True)
        End If
    End Sub
    Private Sub btnRate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRate.Click
        If iStatus <= 1 Then
            Return
        End If

        ' Pending row changes are accepted first, then every item is recomputed from its
        ' original-currency amount with the current currency and rate.
        List.ItemData.AcceptChanges()

        With Calc
            .OrglCalc.OrglID = cmbOrglID.Text
            .OrglCalc.OrglRate = nudOrglRate.Value

            For Each RowData As DataRow In List.ItemData.Rows
                .CalcQty(RowData, "OrglAmt", True)
            Next
        End With
    End Sub
    Private Sub btnCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        If iStatus <= 1 Then
            Return
        End If

        List.ItemData.AcceptChanges()

        With Calc
            .OrglCalc.OrglID = cmbOrglID.Text
            .OrglCalc.OrglRate = nudOrglRate.Value

            For Each RowData As DataRow In List.ItemData.Rows
                ' Rows flagged IsScale are left untouched. All other rows are recomputed from the
                ' quantity in the first unit, and the footer totals are refreshed afterwards.
                If RowData("IsScale") Then
                Else
                    .CalcQty(RowData, "QtyUM1", True)
                End If
            Next
        End With
        dgvItem.UpdateSummary()
    End Sub
    Private Sub btnWeigh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWeigh.Click
        MenuAllow.ParaFR.MRowID = txtMRowID.Text
        MenuAllow.ParaFR.Date1 = cldDocumentDate.DateTime
        ' AP_Weigh returns Nothing when no weighing result comes back. Otherwise the record is
        ' reloaded through ListEdit to pick up the new data.
        Dim MRowID1 As String = Func.AP_Weigh(MenuAllow)
        If MRowID1 Is Nothing Then
            Return
        Else
            List.ListEdit()
        End If
    End Sub

    Private Sub CustomButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Group-box buttons are chosen by Tag. Task and the default print/entry action work only
        ' while browsing, but Setup and UDS open in any state.
        Select Case e.Button.Properties.Tag
            Case "Task"
                If iStatus <> EJS_Status.Browse Then
                    Return
                End If

                Dim Mode As New AP_clsTasks
                With Mode

                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtDocumentID.Text

                End With
                Func.AP_ShowTaskPanel(Mode)

            Case "Setup"
                Dim frmFW As New PM_frmFrameworkPT
                With frmFW
                    .MenuAllow = MenuAllow.Clone
                    .ShowDialog()
                    ' The framework data is reloaded only when the setup dialog reports a change.
                    If .IsChanged Then Frw.DataLoad()
                End With

            Case "UDS"
                Dim frmUDS As New AP_frmDefaultStore
                With frmUDS
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .TransID = MenuAllow.MenuID
                    .ShowDialog()
                End With

            Case Else
                If iStatus <> EJS_Status.Browse Then
                    Return
                End If

                Dim Mode As New JS_ParaFR
                With Mode
                    .MenuID = MenuAllow.MenuID
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text

                    ' When more than one row is checked in the list, the selection is stored under
                    ' a session ID so the panel works on all of them. Otherwise the empty session
                    ' ID limits it to MRowID.
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.CheckSelection.SelectedCount > 1 Then
                        .SessionID = Func.ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If
                End With

                Func.AP_ShowEntryPanel(Mode, tabList)

        End Select
    End Sub

    'ActionBar
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The filter is switched off so the new, blank row cannot be filtered out of view.
        dgvList.ActiveFilterEnabled = False

        iStatus = EJS_Status.Add
        List.ListAdd(True)

        ItemLoad(False)
        SetActionBar()

        'New Bill
        nudOrglRate.Value = cmbOrglID.GetColumnValue("FixedRate", 1)
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then
            ItemLoad(False)
        End If

        SetActionBar()

        ' A receipt whose invoice has been received (chkiHadPV) is marked "Deny" on the sender.
        ' ClickDel and ClickEdit read that tag and stop, and the bilingual message is passed to
        ' the action bar.
        If chkiHadPV.Checked Then
            sender.Tag = "Deny"
            With JS_Common.JS_Msg
                .Msg1 = "Phiếu mua hàng này đã Nhận hóa đơn."
                .Msg2 = "This receipt had invoiced"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then
            Return
        End If

        Dim EntryID1 As String = txtDocumentID.Text

        ' After a successful delete, the row is removed at the position held before the action,
        ' and the table is accepted so the removal is not seen as a pending change.
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount > 0, 1, 0)

            ' An example: deleting the last of 5 rows at position 4 leaves 4 rows, and since 4 is
            ' not less than 4 the list moves to the last row, position 3. Otherwise the same index
            ' now points to the row that followed.
            If Not JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.MoveLast()

            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If

            ' When the list becomes empty, no position change reloads the items, so they are
            ' cleared here.
            If iStatus = 0 Then
                ItemLoad(False)
            End If

            'Msg 
            JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", EntryID1), "Thông báo . . .")
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then
            ItemLoad(False)
        End If

        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then
            Return
        End If

        List.ListEdit()
        Dim Row As DataRow = List.ListPosition
        iStatus = EJS_Status.Edit

        ' When the transaction's IsApp setting is off, opening a record for edit marks its iApp as
        ' Reopen.
        If Not List.Trans.IsApp Then
            Row("iApp") = EJS_iApp.Reopen
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        ' The print session holds the checked list rows, with the current MRowID passed to ListPrt
        ' as the fallback.
        List.SessionID = Func.ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint(MenuAllow.Clone)
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave(0) = False Then
            Return
        End If

        ' All checks and saves below share this new session ID: it is passed to IV and Dev and
        ' read by List's item and list saves.
        With List
            'Session
            .SessionID = JS_NewID()

            'ItemSave
            If .ItemSave = False Then
                Return
            End If
            ' The items are saved before the checks, then reloaded with ItemLoad(True) so the
            ' error, import and limit checks below see the stored rows. Any check that reports a
            ' problem ends the save with the record still open.
            ItemLoad(True)

            '**** Not Import ****
            If .ListErrors() Then
                Return
            End If

            '**** Have Import ****
            If .ItemErrors() Then
                Return
            End If

            '**** IM
            If .ItemLimit() Then
                Return
            End If

        End With

        With IV
            'Check
            .SessionID = List.SessionID
            .TransID = MenuAllow.MenuID
            .MRowID = txtMRowID.Text
            ' IV checks whether the return exceeds the available balance for this data set. The
            ' data set is JS_IsNull(cmbiData.Text, 1), so 1 serves as the fallback.
            .iData = JS_IsNull(cmbiData.Text, 1)
            If .IsOverBal1() Then
                Return
            End If
        End With

        With Dev
            .SessionID = List.SessionID
            .TransID = MenuAllow.MenuID
            ' The delivery, invoice and customs fields go into a separate record saved by DevSave.
            ' iSave passes the current add or edit state.
            .iSave = iStatus
            .MRowID = txtMRowID.Text

            .DevTruckID = slkDevTruckID.Text
            .DevShipper = txtDevShipper.Text
            .DevReceiver = txtDevReceiver.Text
            .DevDriver = txtDevDriver.Text
            .DevAddr = txtDevAddr.Text
            .DevTel = txtDevTel.Text
            .DevWeigh = txtDevWeigh.Text

            .InvForm = txtInvForm.Text
            .InvSeri = txtInvSeri.Text
            .InvNo = txtInvNo.Text
            .InvDate = cldInvDate.EditValue
            .InvName = txtInvName.Text
            .InvAddr = txtInvAddr.Text
            .InvCode = txtInvCode.Text
            .InvBuyer = txtInvBuyer.Text
            .InvMode = txtInvMode.Text
            .InvRemark = txtInvRemark.Text

            .CusNo = txtCusNo.Text
            .CusDate = cldCusDate.EditValue
            .CusNationID = cmbCusNationID.Text
            .CusText = txtCusText.Text

            .CusItem = txtCusItem.Text
            .CusTruck = txtCusTruck.Text

            'Save
            If .DevSave() = False Then
                Return
            End If
        End With

        With List
            'Save
            If .InvNoCheck() Then
                Return
            End If

            ' After a successful save, the form returns to browsing and reloads the record.
            ' Follow-up work goes to the background worker, and the iMsg setting decides whether
            ' an entry message panel is shown.
            If .ListSave Then
                iStatus = EJS_Status.Browse
                .ListEdit()
                bgrWorker.RunWorkerAsync()

                Select Case List.Trans.iMsg
                    Case EJS_iMsg.EntryMsg
                        Dim Mode As New JS_ParaFR
                        With Mode
                            .MenuID = MenuAllow.MenuID
                            .BranchID = JS_BranchID
                            .MRowID = txtMRowID.Text
                        End With
                        Func.AP_ShowEntryMsg(Mode, tabList)
                    Case EJS_iMsg.Grid
                End Select
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case EJS_Status.Add
                ' Undoing an add removes the unsaved new row at the current position. The status
                ' becomes 0 if no rows are left, and Browse otherwise.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

                iStatus = IIf(List.ListCount < 1, 0, EJS_Status.Browse)

            Case EJS_Status.Edit
                ' Undoing an edit rejects all pending changes in the list table, including the
                ' iApp flag set by ClickEdit, then reloads the record.
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = EJS_Status.Browse

        End Select

        ' In both cases the item grid is reloaded from the record now current.
        ItemLoad(False)
    End Sub

#End Region

End Class
