' Handles the receive form's screen events and action-bar commands. At load it sets up the grids,
' lookups and bindings. Picking a supplier, debt partner, currency or truck copies lookup values
' into the header fields. Item and tax rows are recomputed through Calc, and add, edit, delete,
' save and undo are carried out on List. The shared state is iStatus: the handlers here set 2 on
' add and 3 on edit, and otherwise 1 or 0 depending on whether List has rows. Most change handlers
' exit while iStatus is 1 or less, so browsing and data binding do not overwrite stored values.
' Save runs in a fixed order: validation, item save and reload, the extended
' delivery/invoice/customs save through Dev, the invoice number check, then the header save and
' the background worker.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.LookAndFeel
Imports Welvotro.Libs.JS_Class
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Controls
Imports Welvotro.AP.Func
Imports Welvotro.AP.AP_Shared
Imports Welvotro.Libs.JS_Common

Partial Public Class PM_frmReceive
    Inherits Welvotro.Libs.JS_Form

#Region "Khai báo"
#Region "Định nghĩa events xử lý nghiệp vụ"
    Private Sub dgvTax_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles dgvTax.CellValueChanged
        ' Reacts only while a document is being added or edited, so binding a record in view mode
        ' never triggers a recalculation.
        If iStatus <= 1 Then Exit Sub

        Dim z As DataRow = dgvTax.GetDataRow(e.RowHandle)
        Dim strField = e.Column.Name
        Select Case strField
            Case "PercentDis", "OrglAmtDis", "BaseAmtDis",
                     "OrglAmtTax", "BaseAmtTax",
                     "OrglAmtEcs", "BaseAmtEcs"
                ' The error jump targets Err_Volum, so IsCalculating is cleared on the error path
                ' as well as on the normal one.
                On Error GoTo Err_Volum
                With Calc
                    ' Skips the work while Calc reports a calculation already under way; this Exit
                    ' Sub returns before the reset at Err_Volum.
                    If .IsCalculating Then Exit Sub

                    ' Currency and rate are read from the header on every edit, so the row is
                    ' computed with whatever currency is selected at that moment.
                    .OrglCalc.OrglID = cmbOrglID.Text
                    .OrglCalc.OrglRate = nudOrglRate.Value
                    .CalcQty(z, e.Column.Name, True)
                End With

                dgvItem.UpdateSummary()
                dgvTax.UpdateSummary()
' Reached both by normal fall-through and by the error jump.
Err_Volum:
                Calc.IsCalculating = False
        End Select
    End Sub

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Selects every page of tabList, and within each every page of tabEntry and tabDetail, in
        ' reverse order, so each loop ends with index 0 selected.
        For iLoop As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = iLoop

            For iLoop2 As Integer = tabEntry.TabPages.Count - 1 To 0 Step -1
                tabEntry.SelectedTabPageIndex = iLoop2
            Next iLoop2

            For iLoop2 As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = iLoop2
            Next iLoop2
        Next iLoop
        ' The data-set picker, its label and its name box are visible only in dual mode.
        lbliData.Visible = JS_SetupAP.IsDual
        cmbiData.Visible = JS_SetupAP.IsDual
        txtiDataName.Visible = JS_SetupAP.IsDual
    End Sub

    ''' <summary>
    ''' F8 jumps to the item grid; F10, F11 and F12 pass the codes SS, SB and BS to SB_Form.
    ''' </summary>
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.F8
                dgcItem.SetFocus()
            Case Keys.F10
                SB_Form("SS")
            Case Keys.F11
                SB_Form("SB")
            Case Keys.F12
                SB_Form("BS")
        End Select
    End Sub
#End Region

#Region "Load Form/ Các thủ tục xử lý trên Form "
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Transaction settings are fetched and handed to List before any grid or lookup is built;
        ' DataBind runs last, after grids, lookup data, combos and the find bar exist.
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans

        GridList()
        GridItem()
        GridTax()

        Object_DataLoad()
        Local_DataLoad()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()
        Abc_DataLoad()

        ComboLoad()

        FindBarLoad()
        DataBind()

        ' The record-key box stays on the form with zero width, because its TextChanged handler is
        ' what reloads the items for the current record.
        txtMRowID.Width = 0

        ' Adds a copy entry under the Add button and an item-info entry under the Print button.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)",
                                  "Copy", My.Resources.Notes2)
        JS_ActionBar1.MenuItemAdd("btnPrint", "mnuInfo", "Thẻ thông tin mặt hàng",
                           "Info", My.Resources.Notes2)
    End Sub

#End Region
#End Region

#Region "Các Events xử lý trên Form"

    Private Sub cldDocumentDate_DateTimeChanged(sender As Object, e As EventArgs) Handles cldDocumentDate.DateTimeChanged
        ' While editing, a new document date is copied into the debt, invoice and customs dates;
        ' in view mode the stored dates are left alone.
        If iStatus <= 1 Then Exit Sub
        cldDebtDate.DateTime = cldDocumentDate.DateTime
        cldInvDate.DateTime = cldDocumentDate.DateTime
        cldCusDate.DateTime = cldDocumentDate.DateTime
    End Sub


    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' Ignored while editing and whenever the list page is shown; tabList_SelectedPageChanged
        ' does the same reload when the user switches to the document page.
        If iStatus > 1 Then Exit Sub
        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub

        ' Status falls back to 1 when the list has rows and to 0 when it is empty; for example,
        ' after the last record is deleted ListCount is 0, giving status 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
        ItemLoad(False)
        LockControl()
    End Sub

    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' On the list page the grid filter is enabled only outside add/edit; on the
                ' document page it is always turned off.
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                iStatus = IIf(List.ListCount > 0, 1, 0)
                ItemLoad(False)
                LockControl()
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any change of the list's data source drops add/edit status and recomputes 1 or 0 from
        ' the row count.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub txtMemo2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            ' Enter or Tab in the memo field moves focus into the item grid, flagging the grid as
            ' entered by key.
            Case Keys.Return, Keys.Tab
                dgvItem.IsEnterFocus = True
                dgcItem.SetFocus()
        End Select
    End Sub

    Private Sub slkObjectID_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles slkObjectID.EditValueChanged
        ' The supplier name is filled in any mode so view mode shows it too; every other field
        ' below is updated only while editing.
        txtObjectName.Text = slkObjectID.GetColumnValue("ObjectName1", "")
        If iStatus <= 1 Then Exit Sub

        ' Debt partner, payment terms and currency follow the supplier only when the user is
        ' typing in the supplier editor and the debt partner is editable. Payment terms and
        ' currency are read from slkDebtObjID, which the line just before has set.
        If slkObjectID.IsEditorActive AndAlso slkDebtObjID.Enabled Then
            slkDebtObjID.Text = slkObjectID.GetColumnValue("ObjectID", "")
            cmbPaymentID.Text = slkDebtObjID.GetColumnValue("PaymentID", "")
            cmbOrglID.Text = slkDebtObjID.GetColumnValue("OrglID", "")
        End If

        txtDevAddr.Text = slkObjectID.GetColumnValue("Address1", "")
        txtDevTel.Text = slkObjectID.GetColumnValue("Tel", "")
        cmbCusNationID.Text = slkObjectID.GetColumnValue("NationID", "")

        ' A configured default staff takes precedence; the supplier's staff is used only when
        ' DefaultPM.StaffID is empty.
        If DefaultPM.StaffID.Equals("") Then
            slkStaffID.Text = JS_IsNull(slkObjectID.GetColumnValue("StaffID", ""), "")
        End If
    End Sub

    Private Sub slkDebtObjID_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles slkDebtObjID.EditValueChanged
        txtDebtObjName.Text = slkDebtObjID.GetColumnValue("ObjectName1", "")
        If iStatus <= 1 Then Exit Sub

        ' As with the supplier, payment terms and currency are overwritten only on direct user
        ' input in this editor.
        If slkDebtObjID.IsEditorActive Then
            cmbPaymentID.Text = slkDebtObjID.GetColumnValue("PaymentID", "")
            cmbOrglID.Text = slkDebtObjID.GetColumnValue("OrglID", "")
        End If

        ' Invoice name, address, tax code, buyer, form and series are refreshed from the debt
        ' partner on every change while editing, replacing anything typed by hand.
        txtInvName.Text = slkDebtObjID.GetColumnValue("ObjectName1", "")
        txtInvAddr.Text = slkDebtObjID.GetColumnValue("Address1", "")
        txtInvCode.Text = slkDebtObjID.GetColumnValue("TaxCode", "")
        txtInvBuyer.Text = slkDebtObjID.GetColumnValue("Buyer", "")
        txtInvForm.Text = slkDebtObjID.GetColumnValue("InvForm", "")
        txtInvSeri.Text = slkDebtObjID.GetColumnValue("InvSeri", "")

        ' IsOversea sets the import box either way, but IsNoneVat can only tick the none-VAT box
        ' and never clears it; switching from a none-VAT partner to a normal one leaves the box
        ' checked.
        chkIsImport.Checked = slkDebtObjID.GetColumnValue("IsOversea", 0)
        If slkDebtObjID.GetColumnValue("IsNoneVat", 0) Then chkIsNoneVat.Checked = True

        ' The partner's payable account is used only when no default debt account is configured.
        If DefaultPM.DebtAcctID1.Equals("") Then
            cmbDebtAcctID.Text = slkDebtObjID.GetColumnValue("DebtPayAcctID", "")
        End If
    End Sub

    Private Sub slkDevTruckID_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles slkDevTruckID.EditValueChanged
        If iStatus <= 1 Then Exit Sub
        txtDevDriver.Text = slkDevTruckID.GetColumnValue("Driver", "")
    End Sub

    Private Sub cmbOrglID_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbOrglID.TextChanged
        ' The rate box is enabled only for non-VND currencies and only while CanClose is False.
        ' This runs before the status check, so it applies in view mode as well.
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)
        If iStatus <= 1 Then Exit Sub

        ' While editing, the rate resets to the currency's FixedRate, or to 1 when the lookup
        ' gives none.
        nudOrglRate.Value = cmbOrglID.GetColumnValue("FixedRate", 1)
    End Sub

    Private Sub slkStaffID_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles slkStaffID.EditValueChanged
        txtStaffName.Text = slkStaffID.GetColumnValue("ObjectName1", "")
    End Sub

    Private Sub cmbiData_TextChanged(sender As Object, e As EventArgs) Handles cmbiData.TextChanged
        txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

    Private Sub btnAddr_Click(sender As Object, e As EventArgs) Handles btnAddr.Click
        ' When AP_DevAddr returns Nothing, the address and receiver fields keep their current
        ' values.
        Dim dr = AP_DevAddr(MenuAllow.Clone, True)
        If Not dr Is Nothing Then
            txtDevAddr.Text = dr("Addr")
            txtDevReceiver.Text = dr("Contact")
        End If
    End Sub

    Private Sub btnWeigh_Click(sender As Object, e As EventArgs) Handles btnWeigh.Click
        ' The weigh dialog receives the record key and document date through ParaFR.
        MenuAllow.ParaFR.MRowID = txtMRowID.Text
        MenuAllow.ParaFR.Date1 = cldDocumentDate.DateTime
        Dim MRowID = AP_Weigh(MenuAllow)
        If Not MRowID Is Nothing Then List.ListEdit()
    End Sub

    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        ' In view mode an existing number is changed through the re-ID dialog and taken only on
        ' OK. During add or edit, a number is generated only after BefSave(1) passes.
        If iStatus = 1 Then
            Dim fID As New AP.AP_frmReID()
            With fID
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
                If .ShowDialog = Windows.Forms.DialogResult.OK Then txtDocumentID.Text = .EntryID2
            End With

        Else
            If BefSave(1) = False Then Exit Sub
            SetAutoID(True)
        End If
    End Sub

    Private Sub btnRate_Click(sender As Object, e As EventArgs) Handles btnRate.Click
        If iStatus <= 1 Then Exit Sub
        ' Row states are accepted first; then CalcQty runs on every item row, with CostUM as the
        ' changed field, at the header's current currency and rate.
        List.ItemData.AcceptChanges()

        With Calc
            .OrglCalc.OrglID = cmbOrglID.Text
            .OrglCalc.OrglRate = nudOrglRate.Value
            For Each dr As DataRow In List.ItemData.Rows
                .CalcQty(dr, "CostUM", True)
            Next
        End With
    End Sub

    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        If iStatus <= 1 Then Exit Sub
        List.ItemData.AcceptChanges()

        With Calc
            .OrglCalc.OrglID = cmbOrglID.Text
            .OrglCalc.OrglRate = nudOrglRate.Value
            For Each dr As DataRow In List.ItemData.Rows
                ' Rows with IsScale set are left untouched; every other row is recomputed as if
                ' QtyUM1 had changed.
                If dr("IsScale") Then Continue For

                .CalcQty(dr, "QtyUM1", True)
            Next
        End With

        ' Unlike btnRate, this refreshes the item totals afterwards.
        dgvItem.UpdateSummary()
    End Sub

    ''' <summary>
    ''' Sự kiện xử lý Custom click trên Form
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Buttons are dispatched by Tag. Task and the fallback entry panel require iStatus 1,
        ' whereas Setup and UDS open at any status.
        Select Case e.Button.Properties.Tag
            Case "Task" 'Công việc liên quan
                If iStatus <> 1 Then Exit Sub

                Dim f As New AP.AP_clsTasks()
                With f
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtDocumentID.Text
                End With

                AP_ShowTaskPanel(f)

            Case "Setup" 'Cấu hình báo giá
                Dim f As New PM_frmFrameworkPI
                With f
                    .MenuAllow = MenuAllow.Clone
                    .ShowDialog()
                    ' Frw is reloaded only when the setup dialog reports a change.
                    If .IsChanged Then Frw.DataLoad()
                End With

            Case "UDS" 'Gán mặc định giá trị Store ID
                Dim f As New AP.AP_frmDefaultStore()
                With f
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .TransID = MenuAllow.MenuID
                    .ShowDialog()
                End With

            Case Else
                If iStatus <> 1 Then Exit Sub

                Dim fr As New JS_ParaFR()
                With fr
                    .MenuID = MenuAllow.MenuID
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    ' With more than one row ticked on the list page, ListPrt builds a session for
                    ' those rows; otherwise SessionID is cleared.
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.CheckSelection.SelectedCount > 1 Then
                        .SessionID = ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If
                End With

                AP_ShowEntryPanel(fr, tabList)

        End Select
    End Sub

#Region "Tạo mới, Chỉnh sửa...."
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turns the filter off, sets status 2, adds a blank record, loads its items and updates
        ' the action bar. The rate is seeded explicitly because cmbOrglID_TextChanged does not
        ' fire when the currency text stays the same.
        dgvList.ActiveFilterEnabled = False

        iStatus = 2
        List.ListAdd(False)
        ItemLoad(False)
        SetActionBar()

        nudOrglRate.Value = cmbOrglID.GetColumnValue("FixedRate", 1)
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        ' Items are reloaded if the document page is shown. Unless an earlier check already set
        ' Deny, IsOverBal2 on the item instance can set the sender's Tag to Deny, which ClickDel
        ' then honours.
        If tabList.SelectedTabPage Is pageDoc Then ItemLoad(False)
        SetActionBar()

        If sender.Tag.Equals("Deny") Then Exit Sub
        '------------------ Kiểm tra số liệu trước khi xóa hay sửa đổi ------------------------------
        'Lot ID
        Dim itemInstant = New AP.IM_clsItemInstant()
        With itemInstant
            .TransID = MenuAllow.MenuID
            .MRowID = txtMRowID.Text
            .iData = cmbiData.Text
            If .IsOverBal2 Then sender.Tag = "Deny"
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub

        ' The number is captured before deletion so the alert can still show it once the row is
        ' gone.
        Dim DocumentID = txtDocumentID.Text
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)

            ' The selection stays at the old index if a row now occupies it, otherwise it moves to
            ' the last row. For example, deleting index 3 of five rows selects the new index 3,
            ' while deleting index 4 selects the new last row.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If

            ' Items are reloaded here only when no record is left.
            If iStatus = 0 Then ItemLoad(False)
            JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", DocumentID), "Thông báo . . .")
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then ItemLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub

        List.ListEdit()
        iStatus = 3
        With List.ListPosition
            ' When the transaction does not use approval, editing sets iApp to 3 on the current
            ' list row.
            If Not List.Trans.IsApp Then .Item("iApp") = 3
        End With
    End Sub
#End Region

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickPrint
        ' ListPrt decides whether the print session covers the ticked list rows or the current
        ' record.
        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint(MenuAllow.Clone)
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Every step below exits on failure and leaves status at 2 or 3, so the user can correct
        ' the entry and save again. The same new SessionID is later passed to Dev.
        If BefSave(0) = False Then Exit Sub

        With List
            .SessionID = JS_NewID()
            If .ItemSave = False Then Exit Sub

            ItemLoad(True)
            If .ListErrors Then Exit Sub
            If .ItemErrors Then Exit Sub
            If .ItemLimit Then Exit Sub
        End With

        '------------- Lưu thông tin mở rộng ------------
        With Dev
            .SessionID = List.SessionID
            .TransID = MenuAllow.MenuID
            ' iSave carries the current status: 2 for a new document, 3 for an edit.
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

            If .DevSave = False Then Exit Sub
        End With
        '--------------------------------------------------

        With List
            ' The header is saved only after the invoice number check passes.
            If .InvNoCheck Then Exit Sub

            If .ListSave <> True Then Exit Sub
            ' After a successful header save the form returns to view mode, ListEdit is called and
            ' the background worker starts. iMsg 1 then opens the entry message panel for this
            ' record.
            iStatus = 1
            .ListEdit()
            bgrWorker.RunWorkerAsync()

            Select Case List.Trans.iMsg
                Case 1
                    Dim fTran = New JS_ParaFR()
                    With fTran
                        .MenuID = MenuAllow.MenuID
                        .BranchID = JS_BranchID
                        .MRowID = txtMRowID.Text
                    End With

                    AP_ShowEntryMsg(fTran, tabList)
                Case 2
                    Exit Sub
            End Select
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an add removes the unsaved row at the current position and returns to 1 or 0 by
        ' row count. Undoing an edit rejects all pending changes in the list data. Items are
        ' reloaded in every case, including when status was neither 2 nor 3.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount >= 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        ItemLoad(False)

    End Sub
#End Region

End Class
