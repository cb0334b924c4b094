' Handles the events of a product document form: the line grids, the form's lifecycle, the header
' fields, the tabs and the action bar (add, edit, delete, print, save, undo). The shared field
' iStatus drives most handlers: 0 means the list is empty, 1 is browsing, 2 is adding and 3 is
' editing, and field copying only runs when it is above 1. A save runs in a fixed order: item
' lines first, then the delivery and invoice data through Dev, then the header through List.
' Option Compare Text makes Select Case and = string tests case-insensitive, but it does not
' change String.Equals.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.MM
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraGrid.Views.Base
Imports System.ComponentModel

Partial Public Class OM_frmProduct : Inherits JS_Form

#Region "Grid Events"
    Private Sub dgvItemV_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvItemV.CellValueChanged
        ' Lookups and recalculation only run while adding or editing, so loading or browsing rows
        ' never rewrites their values.
        If iStatus <= 1 Then Exit Sub
        Dim dr As DataRow = dgvItemV.GetDataRow(e.RowHandle)
        If dr Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case "FItemID"
                ' The item column's editor doubles as the lookup source: the chosen code's row
                ' supplies the name, store, units, decimals and factor copied onto the line.
                Dim gle As JS_SearchX = TryCast(dgvItemV.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If gle Is Nothing Then Exit Sub
                Dim code As String = dgvItemV.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim row = gle.GetRowByKeyValue(code)
                If row Is Nothing Then Exit Sub
                With dr
                    .Item("ItemName1") = row.Item("ItemName1")
                    .Item("StoreID") = row.Item("StoreID")
                    .Item("UMID") = row.Item("UMID")
                    .Item("UMID1") = row.Item("UMID1")
                    .Item("UMID2") = row.Item("UMID2")
                    .Item("UMID3") = row.Item("UMID3")
                    .Item("iDecUM1") = row.Item("iDecUM1")
                    .Item("iDecUM2") = row.Item("iDecUM2")
                    .Item("iDecUM3") = row.Item("iDecUM3")
                    .Item("iItem") = row.Item("iItem")
                    .Item("Factor1") = row.Item("Factor1")
                End With
            Case "UMID", "QtyUM", "CostOM", "AmtBefVat", "VatID", "AmtOfVat"
                ' Any error inside the calculation jumps to Line1, so IsCalculating is reset and
                ' later edits still recalculate.
                On Error GoTo Line1
                ' The flag stops re-entry while CalcQty is changing values in the row. The early
                ' exit leaves the flag alone because the running call owns it and resets it.
                If CalcF.IsCalculating Then Exit Sub
                CalcF.IsCalculating = True
                CalcF.CalcQty(dr, e.Column.Name)
                dgvItemV.UpdateSummary()
Line1:
                CalcF.IsCalculating = False
        End Select
    End Sub
    Private Sub dgvItemV_RowCopied(sender As Object, e As EventArgs) Handles dgvItemV.RowCopied
        ' Clears the copied row's RowID and lock level so the copy is treated as a new, editable
        ' line.
        With TryCast(sender, DataRow)
            .Item("RowID") = ""
            .Item("iLocked") = 0
        End With
    End Sub
    Private Sub dgvItemV_ShowingEditor(sender As Object, e As CancelEventArgs) Handles dgvItemV.ShowingEditor
        Dim dr As DataRow = dgvItemV.GetDataRow(dgvItemV.FocusedRowHandle)
        If dr Is Nothing Then Exit Sub
        ' Lines whose iLocked is above 1 refuse any editor. Values 0 and 1 stay editable.
        If dr.Item("iLocked") > 1 Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub
#End Region

    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim k As Integer
        ' Selects every page from last to first on each tab control, with the inner tabs cycled
        ' for each outer page, so each control ends on its first page. Selecting pageDoc along the
        ' way fires tabList_SelectedPageChanged, which loads the detail when browsing.
        For k = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = k
            Dim i As Integer
            For i = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = i
            Next i
            Dim s As Integer
            For s = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = s
            Next s
        Next k
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The transaction settings must be fetched before List.Trans is assigned, and the grids
        ' must be built before the lookup data loads and DataBind runs.
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans
        GridList()
        GridF()
        GridS()
        GridV()
        GridM()
        Object_DataLoad()
        Local_DataLoad()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()
        Abc_DataLoad()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ' The row-id box stays bound but has no width, so its TextChanged event can still drive
        ' detail loading on navigation.
        txtMRowID.Width = 0
        ' Button 0 is shown only without stored serial setup, and buttons 1 and 2 only with it, so
        ' the two sets never show together.
        tabCommon.CustomHeaderButtons.Item(0).Visible = Not SetupIM.IsStoredSS
        tabCommon.CustomHeaderButtons.Item(1).Visible = SetupIM.IsStoredSS
        tabCommon.CustomHeaderButtons.Item(2).Visible = SetupIM.IsStoredSS
        btnSumF.MenuItemAdd("mnuKG", "Nhập tổng trọng lượng (KG)", "mnuKG", Nothing, False)
        btnSumM.MenuItemAdd("mnuKG", "Nhập tổng trọng lượng (KG)", "mnuKG", Nothing, False)
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        JS_ActionBar1.MenuItemAdd("btnPrint", "mnuInfo", "Thẻ thông tin mặt hàng", "Info", My.Resources.Notes2)
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.F10
                SB_Form("SS")
            Case Keys.F11
                SB_Form("SB")
            Case Keys.Escape
                ' Escape clears IsFromSS, the flag that makes ClickUndo refuse to discard the
                ' record.
                IsFromSS = False
        End Select
    End Sub

#Region "Handle Event"
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' During add or edit a row-id change must not reload the detail, or unsaved lines would be
        ' overwritten. The reload only runs when the document page is showing.
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage Is pageDoc Then
            DetailLoad(False)
            LockControl()
        End If
    End Sub

#Region "Handle Object"
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter only works while browsing, so a row being added or edited cannot
                ' be filtered out of view.
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad(False)
                LockControl()
        End Select
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any new data source, for example a find that returns no rows, resets the mode: 0 when
        ' empty, 1 otherwise.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
#End Region

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
#Region "Master Events"
    Private Sub slkObjectID_EditValueChanged(sender As Object, e As EventArgs) Handles slkObjectID.EditValueChanged
        ' Copies the customer's payment term, addresses, invoice name, tax code and invoice form
        ' or series into the header, but only while adding or editing.
        If iStatus <= 1 Then Exit Sub
        cmbPaymentID.Text = slkObjectID.GetColumnValue("PaymentID", "")
        txtDevAddr.Text = slkObjectID.GetColumnValue("Address1", "")
        txtInvName.Text = slkObjectID.GetColumnValue("ObjectName1", "")
        txtInvAddr.Text = slkObjectID.GetColumnValue("Address1", "")
        txtInvCode.Text = slkObjectID.GetColumnValue("TaxCode", "")
        txtInvForm.Text = slkObjectID.GetColumnValue("InvForm", "")
        txtInvSeri.Text = slkObjectID.GetColumnValue("InvSeri", "")
        ' A customer flagged IsNoneVat clears the check box, and for CZID "CPC" also ticks
        ' IsNoneCost. Otherwise the default setting applies and IsNoneCost is cleared.
        If CBool(slkObjectID.GetColumnValue("IsNoneVat", 0)) Then
            chkIsNoneVat.Checked = False
            If SetupAD.CZID.Equals("CPC") Then chkIsNoneCost.Checked = True
        Else
            chkIsNoneVat.Checked = DefaultOM.IsNoneVat
            If SetupAD.CZID.Equals("CPC") Then chkIsNoneCost.Checked = False
        End If
        ' The customer's debt account is only used when the module default DebtAcctID1 is empty.
        If DefaultOM.DebtAcctID1.Equals("") Then
            cmbDebtAcctID.Text = slkObjectID.GetColumnValue("DebtPayAcctID", "")
        End If
    End Sub
    Private Sub slkDevTruckID_EditValueChanged(sender As Object, e As EventArgs) Handles slkDevTruckID.EditValueChanged
        If iStatus <= 1 Then Exit Sub
        txtDevDriver.Text = slkDevTruckID.GetColumnValue("Driver", "")
    End Sub
    Private Sub cmbiData_TextChanged(sender As Object, e As EventArgs) Handles cmbiData.TextChanged
        ' These three name boxes follow their code combos in every mode, including browsing, so
        ' they always show the current code's name.
        txtiDataName.Text = CType(cmbiData, LookUpEdit).GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = CType(cmbiApp, LookUpEdit).GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = CType(cmbiClosed, LookUpEdit).GetColumnValue("CodeName")
    End Sub
    Private Sub chkIsWrap_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsWrap.CheckedChanged
        If iStatus <= 1 Then Exit Sub
        ' Toggling wrap only marks the F lines as changed while adding or editing.
        List.IsChangeF = True
    End Sub
#End Region
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        ' While browsing, a dialog renumbers the saved document and its result replaces the
        ' document number. In any other mode the entry is checked with BefSave(1) and a number is
        ' then generated.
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
                If .ShowDialog = DialogResult.OK Then txtDocumentID.Text = .EntryID2
            End With
        Else
            If Not BefSave(1) Then Exit Sub
            SetAutoID(True)
        End If
    End Sub
    Private Sub btnWeigh_Click(sender As Object, e As EventArgs) Handles btnWeigh.Click
        ' The row id and date travel to AP_Weigh through the shared MenuAllow.ParaFR. A
        ' non-Nothing result leads to a List.ListEdit call.
        MenuAllow.ParaFR.MRowID = txtMRowID.Text
        MenuAllow.ParaFR.Date1 = cldDocumentDate.DateTime
        Dim eMsg As String = AP.Func.AP_Weigh(MenuAllow)
        If eMsg IsNot Nothing Then List.ListEdit()
    End Sub
    Private Sub btnCalcF_Click(sender As Object, e As EventArgs) Handles btnCalcF.Click
        If iStatus <= 1 Then Exit Sub
        ' Pending row changes are accepted before recalculation, and the flag held over the whole
        ' loop makes any cell-change handling of CalcF exit early.
        List.ItemFData.AcceptChanges()
        CalcF.IsCalculating = True
        For Each it As DataRow In List.ItemFData.Rows
            ' Scrap and scale lines keep their quantities. Every other F line is recomputed from
            ' QtyUM1.
            If CBool(it("IsScrap")) Then Continue For
            If CBool(it("IsScale")) Then Continue For
            CalcF.CalcQty(it, "QtyUM1")
        Next
        CalcF.IsCalculating = False
        dgvItemF.UpdateSummary()
    End Sub
    Private Sub btnCalcS_Click(sender As Object, e As EventArgs) Handles btnCalcS.Click
        If iStatus <= 1 Then Exit Sub
        ' Recomputes ItemFData rows through CalcMS, skipping only scrap lines, and then refreshes
        ' the dgvItemS totals.
        List.ItemFData.AcceptChanges()
        CalcMS.IsCalculating = True
        For Each it As DataRow In List.ItemFData.Rows
            If CBool(it("IsScrap")) Then Continue For
            CalcMS.CalcQty(it, "QtyUM1")
        Next
        CalcMS.IsCalculating = False
        dgvItemS.UpdateSummary()
    End Sub
    Private Sub btnCalcM_Click(sender As Object, e As EventArgs) Handles btnCalcM.Click
        If iStatus <= 1 Then Exit Sub
        ' Recomputes every M line from QtyUM1 with no rows skipped.
        List.ItemMData.AcceptChanges()
        CalcMS.IsCalculating = True
        For Each it As DataRow In List.ItemMData.Rows
            CalcMS.CalcQty(it, "QtyUM1")
        Next
        CalcMS.IsCalculating = False
        dgvItemM.UpdateSummary()
    End Sub
#End Region

#Region "Action Bar Events"
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' The button's Tag chooses the action. The task panel and the default entry panel need
        ' browsing mode (iStatus = 1), while the store defaults and setup dialogs open in any
        ' mode.
        Select Case e.Button.Properties.Tag
            Case "Task"
                If iStatus <> 1 Then Exit Sub
                Dim ts As New AP_clsTasks
                With ts
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtDocumentID.Text
                End With
                AP.Func.AP_ShowTaskPanel(ts)
            Case "USD"
                Dim frm As New AP_frmDefaultStore
                With frm
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .TransID = MenuAllow.MenuID
                    .ShowDialog()
                End With
            Case "Setup"
                Dim frm As New MM.MM_frmFrameworkMF
                With frm
                    .MenuAllow = MenuAllow.Clone
                    .ShowDialog()
                    ' The framework data is reloaded only if the setup dialog reports a change.
                    If .IsChanged Then Frw.DataLoad()
                End With
            Case Else
                If iStatus <> 1 Then Exit Sub
                Dim mnu As New Libs.JS_ParaFR
                With mnu
                    .MenuID = MenuAllow.MenuID
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    ' With more than one row ticked on the list page, a print session covering
                    ' those MRowIDs is built. Otherwise the session is empty and only the current
                    ' MRowID is passed.
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.CheckSelection.SelectedCount > 1 Then
                        .SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If
                End With
                AP.Func.AP_ShowEntryPanel(mnu, tabList)
        End Select
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The filter is turned off and iStatus is set to 2 before the row is added, so the new row
        ' stays visible and navigation handlers do not reload the detail.
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        ' Module defaults are put into the controls before BindWrite. Because iStatus is already
        ' 2, any change handlers triggered here run their add-mode logic.
        cmbIEModeID.Text = DefaultOM.IEModeID2
        cmbExpAcctID.Text = DefaultOM.FeeAcctID
        slkJobID.Text = DefaultOM.JobID
        slkCostID.Text = DefaultOM.CostID
        chkIsNoneVat.Checked = DefaultOM.IsNoneVat
        List.BindWrite()
        DetailLoad(False)
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
        ' A "Deny" tag set earlier stops the check. Otherwise IsOverBal2 on the document's stock
        ' may set "Deny", which ClickDel then honours.
        If Sender.Tag.Equals("Deny") Then Exit Sub
        Dim frm As New IM_clsItemInstant
        With frm
            .TransID = MenuAllow.MenuID
            .MRowID = txtMRowID.Text
            .iData = cmbiData.Text
            If .IsOverBal2 Then Sender.Tag = "Deny"
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        ' The number is kept before deletion because removing the row moves the binding to another
        ' record.
        Dim doc As String = txtDocumentID.Text
        If Not List.ListDel Then Exit Sub
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()
        iStatus = IIf(List.ListCount > 0, 1, 0)
        ' Keeps the cursor at the same index if it still exists, else moves to the last row. With
        ' 5 rows, deleting index 2 lands on the next row at index 2. Deleting index 4 leaves 4
        ' rows, and MoveLast goes to index 3.
        If JS_ActionBar1.PositionOld < List.ListBind.Count Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        Else
            List.ListBind.MoveLast()
        End If
        ' When the list is now empty, the detail is reloaded so no stale lines stay on screen.
        If iStatus = 0 Then DetailLoad(False)
        Libs.JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", doc), "Thông báo . . .")
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        List.ListEdit()
        iStatus = 3
        Dim dr As DataRow = List.ListPosition
        ' When the transaction does not use approval, iApp is set to 3 on the current row as soon
        ' as editing starts.
        If Not List.Trans.IsApp Then dr.Item("iApp") = 3
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        ' The print session holds either the ticked list rows or the current MRowID.
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' The checks run in order. Any failed step exits with iStatus unchanged, leaving the form
        ' in add or edit mode for correction.
        If Not BefSave(0) Then Exit Sub
        With List
            ' One new session id is shared by the F and M line saves, the Dev save and the header
            ' save.
            .SessionID = JS_NewID()
            If Not .ItemFSave Then Exit Sub
            If Not .ItemMSave Then Exit Sub
            ' The detail is reloaded after the lines are saved, and only then are line errors and
            ' the MB, MR and FB over-checks tested, before anything in the header is written.
            DetailLoad(True)
            If .ItemErrorsF Then Exit Sub
            If .ItemErrorsM Then Exit Sub
            If .IsOverMB Then Exit Sub
            If .IsOverMR Then Exit Sub
            If .IsOverFB Then Exit Sub
        End With
        With Dev
            .SessionID = List.SessionID
            .TransID = MenuAllow.MenuID
            ' iSave carries the current mode (2 adding, 3 editing) so the delivery and invoice
            ' save can tell an insert from an update.
            .iSave = iStatus
            .MRowID = txtMRowID.Text
            .DevTruckID = slkDevTruckID.Text

            .DevShipper = txtDevShipper.Text
            .DevReceiver = txtDevReceiver.Text
            .DevDriver = txtDevDriver.Text
            .DevAddr = txtDevAddr.Text
            .DevWeigh = txtDevWeigh.Text
            .InvForm = txtInvForm.Text
            .InvSeri = txtInvSeri.Text
            .InvNo = txtInvNo.Text
            .InvDate = JS_IsNull(cldInvDate.EditValue, Today)
            .InvName = txtInvName.Text
            .InvAddr = txtInvAddr.Text
            .InvCode = txtInvCode.Text
            .InvBuyer = txtInvBuyer.Text
            .InvMode = txtInvMode.Text
            .InvRemark = txtInvRemark.Text
            If Not .DevSave Then Exit Sub
        End With
        With List
            If .ListSave() Then
                ' After a successful header save the form returns to browsing and starts the
                ' background worker, unless a previous run is still busy.
                iStatus = 1
                .ListEdit()
                If Not bgrWorker.IsBusy Then bgrWorker.RunWorkerAsync()
                ' iMsg 1 opens the entry message panel for the saved document. Value 2 is accepted
                ' but does nothing.
                Select Case List.Trans.iMsg
                    Case 1
                        Dim para As New Libs.JS_ParaFR
                        With para
                            .MenuID = MenuAllow.MenuID
                            .BranchID = JS_BranchID
                            .MRowID = txtMRowID.Text
                        End With
                        AP.Func.AP_ShowEntryMsg(para, tabList)
                    Case 2

                End Select
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Documents reached through the stored-serial flow must be saved. Undo only shows a
        ' message until Escape clears IsFromSS.
        If IsFromSS Then
            JS_ActionBar1.MsgSet = "Dữ liệu nhập kho theo Mã định danh bắt buộc phải Lưu"
        Else
            Select Case iStatus
                Case 2
                    ' In add mode the unsaved new row is removed from the binding, and the mode
                    ' drops to 1 or 0 depending on whether rows remain.
                    List.ListBind.RemoveAt(JS_ActionBar1.Position)
                    List.ListData.AcceptChanges()
                    If List.ListCount >= 1 Then
                        iStatus = 1
                    Else
                        iStatus = 0
                    End If
                Case 3
                    ' In edit mode all pending changes in the list table are rolled back before
                    ' returning to browsing.
                    List.ListData.RejectChanges()
                    List.ListEdit()
                    iStatus = 1
            End Select
            ' Both branches reload the detail so the lines match the restored or remaining header.
            DetailLoad(False)
        End If
    End Sub
#End Region

End Class
