' Drives a document screen that has a list page and a detail page, reacting to form, grid, lookup,
' tab and action-bar events. The shared field iStatus gates almost every handler: 0 means the list
' has no rows, 1 means browsing a row, 2 means adding and 3 means editing. Lookup editors copy
' dependent values such as names, addresses, payment terms, currency and dates into other
' controls, mostly outside browse mode. Each action-bar "Bef" handler runs before its action, and
' a sender Tag of "Deny" makes the delete and edit handlers stop. Option Compare Text makes Select
' Case and = string tests case-insensitive here, but String.Equals calls stay case-sensitive.
Option Compare Text
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.EV
Imports Welvotro.SVR

Partial Public Class SM_frmReturn
    Inherits JS_Form

#Region "Form Events"
    ''' <summary>
    ''' Runs only while adding or editing. A new ReceiverID is looked up through the column's
    ''' JS_SearchX editor, and its ObjectName1 is copied into ReceiverName. A change to any of the
    ''' four commission columns is passed to SM_ComCalc.CalcCom for that row.
    ''' </summary>
    Private Sub dgvCom_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvCom.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim dr As DataRow = dgvCom.GetDataRow(e.RowHandle)
        If dr Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case "ReceiverID"
                Dim cmb As JS_SearchX = TryCast(dgvCom.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If cmb Is Nothing Then Exit Sub
                Dim c1 As String = dgvCom.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim r As Object = cmb.GetRowByKeyValue(c1)
                If r Is Nothing Then Exit Sub
                With dr
                    .Item("ReceiverName") = r.Item("ObjectName1")
                End With
            Case "UnitCom1", "UnitCom2", "PerCom", "ComAmt"
                Dim oComCalc As New SM_ComCalc
                With oComCalc
                    If .IsCalculating Then Exit Sub
                    .IsCalculating = True
                    .CalcCom(dr, e.Column.Name)
                    ' Refreshes the footer totals after CalcCom has rewritten the row, so the
                    ' totals show the recalculated values.
                    dgvCom.UpdateSummary()
                    .IsCalculating = False
                End With
        End Select
    End Sub
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Runs on every activation of the form, not only the first.
        Thrilldown()
    End Sub
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Walks tabList from its last page to its first, and on each one walks every page of
        ' tabCommon and tabDetail. This leaves index 0 selected on all three controls. Each
        ' selection raises SelectedPageChanged, so tabList_SelectedPageChanged runs for pageDoc
        ' during this loop.
        For idx As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = idx
            For idxC As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = idxC
            Next
            For idxC As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = idxC
            Next
        Next
        lbliData.Visible = JS_SetupAP.IsDual
        cmbiData.Visible = JS_SetupAP.IsDual
        txtiDataName.Visible = JS_SetupAP.IsDual
    End Sub
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' KeyData includes modifier keys, so only a bare F8, F10 or F11 matches; Ctrl+F8, for
        ' example, falls through.
        Select Case e.KeyData
            Case Keys.F8
                dgcItem.SetFocus()
            Case Keys.F10
                SB_Form("SS")
            Case Keys.F11
                SB_Form("SB")
        End Select
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The transaction settings for this menu are fetched and shared with List before the grids
        ' and data loads run. DataBind runs only after every grid, lookup, combo and the find bar
        ' are prepared.
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans
        GridList()
        GridItem()
        GridAcct()
        GridCom()
        Object_DataLoad()
        Local_DataLoad()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()
        Abc_DataLoad()

        ComboLoad()
        FindBarLoad()
        DataBind()
        ' Zero width hides the field from the user but keeps it bound, because its TextChanged
        ' event drives detail loading.
        txtMRowID.Width = 0

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        DockPanel1.Visibility = DockVisibility.AutoHide
    End Sub

    Private Sub cldDocumentDate_DateTimeChanged(sender As Object, e As EventArgs) Handles cldDocumentDate.DateTimeChanged
        ' Only in add or edit mode, so navigating between rows never overwrites the stored dates.
        ' A new document date replaces the debt, invoice and customer dates, even if they were
        ' entered by hand.
        If iStatus <= 1 Then Exit Sub
        cldDebtDate.DateTime = cldDocumentDate.DateTime
        cldInvDate.DateTime = cldDocumentDate.DateTime
        cldCusDate.DateTime = cldDocumentDate.DateTime
    End Sub
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' Reloads the detail when the bound MRowID changes, which is what happens on moving to
        ' another row. This runs only in browse mode and only while pageDoc is shown, so data
        ' typed during add or edit is never reloaded over.
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        ControlLock()
        DetailLoad(False)
    End Sub
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        ' On the list page the grid filter applies only outside add and edit. Opening the document
        ' page always turns the filter off, then reloads the detail unless a record is being added
        ' or edited.
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                ControlLock()
                DetailLoad(False)
        End Select
    End Sub

    Private Sub tabList_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabList.CustomHeaderButtonClick
        ' Only in browse mode and for the button tagged "SF". The current row's MRowID and
        ' DocumentID are passed through MenuAllow.ParaFR.
        If iStatus <> 1 Then Exit Sub
        If Not e.Button.Tag.Equals("SF") Then Exit Sub
        Dim dr As DataRow = List.ListPosition()
        Dim _frm As New CZ_frmApiPostSF
        With _frm
            .MenuAllow = MenuAllow
            .MenuAllow.ParaFR.MRowID = dr.Item("MRowID")
            .MenuAllow.ParaFR.EntryID = dr.Item("DocumentID")
            If .ShowDialog(Me) = DialogResult.OK Then JS_WaitFormClose()
        End With
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any rebind resets iStatus to 1 when rows exist and to 0 when none do, which also ends
        ' add or edit mode.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        ' Selecting pageDoc raises SelectedPageChanged, and that handler loads the detail.
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub slkObjectID_EditValueChanged(sender As Object, e As EventArgs) Handles slkObjectID.EditValueChanged
        ' The name is always refreshed. The other fields are skipped only when iStatus is 1, so
        ' they still update when iStatus is 0. The debt object is copied only while the user is
        ' typing in this editor, so loading a record does not replace it. Setting
        ' slkDebtObjID.Text fires that editor's own handler, but its payment and currency branch
        ' needs slkDebtObjID to be the active editor. That is why PaymentID and OrglID are copied
        ' here explicitly, from the debt object just set.
        txtObjectName.Text = slkObjectID.GetColumnValue("ObjectName1", "")
        If iStatus = 1 Then Exit Sub
        If slkObjectID.IsEditorActive AndAlso slkDebtObjID.Enabled = True Then
            slkDebtObjID.Text = slkObjectID.GetColumnValue("ObjectID", "")
            cmbPaymentID.Text = slkDebtObjID.GetColumnValue("PaymentID", "")
            cmbOrglID.Text = slkDebtObjID.GetColumnValue("OrglID", "")
        End If
        txtDevAddr.Text = slkObjectID.GetColumnValue("Address1", "")
        txtDevTel.Text = slkObjectID.GetColumnValue("Tel", "")
        cmbCusNationID.Text = slkObjectID.GetColumnValue("NationID", "")
        ' The customer's staff is used only when no default StaffID is configured.
        If AP_Shared.DefaultSM.StaffID.Equals("") Then slkStaffID.Text = slkObjectID.GetColumnValue("StaffID", "")
    End Sub
    Private Sub slkDebtObjID_EditValueChanged(sender As Object, e As EventArgs) Handles slkDebtObjID.EditValueChanged
        ' Changing the debt object clears DebtID, RefID and DebtAcctID, because those references
        ' belonged to the previous debt object. The debt account comes from the object only when
        ' DefaultSM.DebtAcctID1 is empty.
        txtDebtObjName.Text = slkDebtObjID.GetColumnValue("ObjectName1", "")
        If iStatus = 1 Then Exit Sub
        If slkDebtObjID.IsEditorActive AndAlso cmbOrglID.Enabled = True Then
            cmbPaymentID.Text = slkDebtObjID.GetColumnValue("PaymentID", "")
            cmbOrglID.Text = slkDebtObjID.GetColumnValue("OrglID", "")
        End If
        txtInvName.Text = slkDebtObjID.GetColumnValue("ObjectName1", "")
        txtInvAddr.Text = slkDebtObjID.GetColumnValue("Address1", "")
        txtInvCode.Text = slkDebtObjID.GetColumnValue("TaxCode", "")
        txtInvBuyer.Text = slkDebtObjID.GetColumnValue("Buyer", "")
        If AP_Shared.DefaultSM.DebtAcctID1.Equals("") Then cmbDebtAcctID.Text = slkDebtObjID.GetColumnValue("DebtRecAcctID", "")
        txtDebtID.Text = ""
        txtRefID.Text = ""
        txtDebtAcctID.Text = ""
    End Sub
    Private Sub slkDevTruckID_EditValueChanged(sender As Object, e As EventArgs) Handles slkDevTruckID.EditValueChanged
        If iStatus = 1 Then Exit Sub
        txtDevDriver.Text = slkDevTruckID.GetColumnValue("Driver", "")
    End Sub
    Private Sub cmbOrglID_TextChanged(sender As Object, e As EventArgs) Handles cmbOrglID.TextChanged
        ' The rate is locked for "VND", and this test is case-sensitive because it uses
        ' String.Equals. For any other currency the rate is editable only while CanClose is False.
        ' The FixedRate is reloaded only in add or edit mode.
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)
        If iStatus <= 1 Then Exit Sub
        nudOrglRate.Value = cmbOrglID.GetColumnValue("FixedRate", 0)
    End Sub
    Private Sub slkDeliverID_EditValueChanged(sender As Object, e As EventArgs) Handles slkDeliverID.EditValueChanged
        If iStatus = 1 Then Exit Sub
        txtDevShipper.Text = slkDeliverID.GetColumnValue("ObjectName1", "")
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

    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        ' In browse mode, opens a renumbering dialog seeded with the current document and writes
        ' back EntryID2 when the dialog returns OK. In any other state, the form must pass
        ' BefSave(1) before a generated ID is assigned.
        If iStatus = 1 Then
            Dim _frm As New AP_frmReID
            With _frm
                .TransID = MenuAllow.MenuID : .TransName = Me.Text
                .MRowID = txtMRowID.Text : .BranchID = cmbBranchID.Text
                .ObjectID = slkObjectID.Text : .BankAcnoID = ""
                .DataID = cmbiData.Text : .IsParent = False
                .EntryDate = cldDocumentDate.DateTime : .EntryID1 = txtDocumentID.Text
                .IsAuto = List.Trans.IsAuto
                If .ShowDialog() = DialogResult.OK Then txtDocumentID.Text = .EntryID2
            End With
        Else
            If Not BefSave(1) Then Exit Sub
            SetAutoID(True)
        End If
    End Sub
    Private Sub btnInvE_Click(sender As Object, e As EventArgs) Handles btnInvE.Click
        ' Each of these must hold before the e-invoice is printed: browse mode, the VAT-exempt box
        ' unchecked, a nonzero JS_SetupAP.iInvVatE, and print permission. A True result then calls
        ' List.ListEdit.
        If iStatus <> 1 Then Exit Sub
        If chkIsNoneVat.Checked Then Exit Sub
        If JS_SetupAP.iInvVatE = 0 Then Exit Sub
        If Not MenuAllow.IsPrt Then Exit Sub
        If EV_InvPrint(MenuAllow.Clone, txtMRowID.Text, cmbBranchID.Text) Then List.ListEdit()
    End Sub

    Private Sub btnRate_Click(sender As Object, e As EventArgs) Handles btnRate.Click
        If iStatus <= 1 Then Exit Sub

        ' AcceptChanges marks every item row as unchanged before the loop. The loop then sets the
        ' currency and rate once and recalculates each row starting from OrglAmt.
        List.ItemData.AcceptChanges()
        CalcSM.OrglCalc.OrglID = cmbOrglID.Text
        CalcSM.OrglCalc.OrglRate = nudOrglRate.Value
        For Each xrow As DataRow In List.ItemData.Rows
            CalcSM.CalcAmt(xrow, "OrglAmt")
        Next
    End Sub
    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        If iStatus <= 1 Then Exit Sub

        List.ItemData.AcceptChanges()
        ' IsCalculating stays True for the whole loop and is reset before the summary is updated.
        ' Rows with IsScale True are recalculated from UnitUM through CalcAmt; all others from
        ' QtyUM1 through CalcQty.
        CalcSM.IsCalculating = True
        CalcSM.OrglCalc.OrglID = cmbOrglID.Text
        CalcSM.OrglCalc.OrglRate = nudOrglRate.Value
        For Each xrow As DataRow In List.ItemData.Rows
            If xrow.Item("IsScale") Then
                CalcSM.CalcAmt(xrow, "UnitUM")
            Else
                CalcSM.CalcQty(xrow, "QtyUM1")
            End If
        Next
        CalcSM.IsCalculating = False
        dgvItem.UpdateSummary()
    End Sub

    Private Sub btnWeigh_Click(sender As Object, e As EventArgs) Handles btnWeigh.Click
        MenuAllow.ParaFR.MRowID = txtMRowID.Text
        MenuAllow.ParaFR.Date1 = cldDocumentDate.DateTime
        Dim c1 As String = Func.AP_Weigh(MenuAllow)
        ' A Nothing result from AP_Weigh ends the handler without calling List.ListEdit.
        If c1 Is Nothing Then Exit Sub
        List.ListEdit()
    End Sub
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' "Task" and the default case need browse mode, while "Setup" and "UDS" open at any
        ' status. "Setup" reloads Frw only when the dialog reports a change. The default case
        ' builds SessionID from the grid selection only on the list page with more than one row
        ' checked; otherwise SessionID is empty.
        Select Case e.Button.Properties.Tag
            Case "Task"
                If iStatus <> 1 Then Exit Sub
                Dim clsT As New AP_clsTasks
                With clsT
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtDocumentID.Text
                End With
                Func.AP_ShowTaskPanel(clsT)
            Case "Setup"
                Dim _frm As New SM_frmFrameworkST
                With _frm
                    .MenuAllow = MenuAllow.Clone
                    .ShowDialog()
                    If .IsChanged Then Frw.DataLoad()
                End With
            Case "UDS"
                Dim _frm As New AP_frmDefaultStore
                With _frm
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text : .TransID = MenuAllow.MenuID
                    .ShowDialog()
                End With
            Case Else
                If iStatus <> 1 Then Exit Sub
                Dim clsF As New JS_ParaFR
                With clsF
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Me.Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.CheckSelection.SelectedCount > 1 Then
                        .SessionID = Func.ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If
                End With
                Func.AP_ShowEntryPanel(clsF, tabList)
        End Select
    End Sub

    Private Sub txtRefID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtRefID.ButtonClick
        ' The form must pass BefSave(1) before the picker opens. It is given "%" as the debt
        ' account, and the chosen row's DebtID, RefID and DebtAcctID are copied back. A dialog
        ' returning OK without a selected row leaves the fields unchanged.
        If Not BefSave(1) Then Exit Sub
        Dim _frm As New AP_frmDebtBal
        With _frm
            .MenuAllow = MenuAllow.Clone
            .TransID = MenuAllow.MenuID : .BranchID = cmbBranchID.Text
            .iData = cmbiData.Text
            .DebtObjID = slkDebtObjID.Text : .DebtObjName = txtDebtObjName.Text : .DebtAcctID = "%" : .RefDate = cldDocumentDate.DateTime : .Memo1 = txtMemo1.Text : .IsBal = False
            If _frm.ShowDialog() = DialogResult.OK Then
                Dim dr As DataRow = .SelectedRow()
                If dr Is Nothing Then Exit Sub
                txtDebtID.Text = dr.Item("DebtID")
                txtRefID.Text = dr.Item("RefID")
                txtDebtAcctID.Text = dr.Item("DebtAcctID")
            End If
        End With
    End Sub
#End Region

#Region "ActionBar Events"
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        ' iStatus is set to 2 before ListAdd, so the change events raised by binding the new row
        ' see add mode. For example, txtMRowID_TextChanged skips the reload, and the lookup
        ' handlers fill in dependent fields.
        iStatus = 2
        List.ListAdd()
        DetailLoad(False)
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        ' Reloads the detail first so the check uses the current row. If an earlier step already
        ' set Tag to "Deny", the balance check is skipped. Otherwise IsOverBal2 can deny the
        ' deletion that ClickDel would carry out.
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
        If sender.Tag.Equals("Deny") Then Exit Sub
        Dim iact As New IM_clsItemInstant
        With iact
            .TransID = MenuAllow.MenuID : .MRowID = txtMRowID.Text : .iData = cmbiData.Text
            If .IsOverBal2 Then sender.Tag = "Deny"
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        ' DocumentID is captured before deletion so the message can still name the document.
        Dim DocumentID As String = txtDocumentID.Text
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' Reselects the row that now sits at the deleted position, or the last row when the
            ' deleted row was last. For example, deleting position 4 of 5 rows leaves 4 rows, and
            ' 4 < 4 is False, so the list moves to position 3. The detail is reloaded here only
            ' when the list has become empty.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            If iStatus = 0 Then DetailLoad(False)
            JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", DocumentID), "Thông báo . . .")
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        ' When the transaction has no approval step, entering edit mode sets the current row's
        ' iApp to 3.
        List.ListEdit() : iStatus = 3
        If Not List.Trans.IsApp Then List.ListPosition.Item("iApp") = 3
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim c1 As String = ""
        ' The current MRowID is passed only when at most one row is selected or the document page
        ' is shown. Otherwise c1 stays empty and ListPrt works from the grid selection.
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then c1 = txtMRowID.Text
        List.SessionID = Func.ListPrt(MenuAllow.MenuID, dgvList, c1, "MRowID")
        List.ListPrint(MenuAllow.Clone)
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
#End Region

End Class
