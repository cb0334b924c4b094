' Handles the grid and form events of a delivery entry form. Item, account and commission grid
' rows are recalculated when a cell changes, and the form wires up tabs, shortcuts, dates and
' customer lookups. Most handlers stop while iStatus is 0 or 1, the values
' dgvList_DataSourceChanged sets from the list count, so edits are processed only at higher
' values. Item changes copy lookup data into the row, hand quantities and amounts to CalcSM, and
' then call ItemAddRow(0). The IsCalculating flag keeps nested CellValueChanged events, raised
' when a calculation writes back into cells, from starting a second calculation. Option Compare
' Text makes the = string tests below, such as FrameID = "SI2", ignore case.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP

Partial Public Class SM_frmDelivery
    Inherits Libs.JS_Form


#Region "Grid Item"
    Private Sub dgvItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        ' Changes made while iStatus is 0 or 1, such as data loading into the grid, are not
        ' recalculated.
        If iStatus <= 1 Then Exit Sub
        Dim drw As DataRow = dgvItem.GetDataRow(e.RowHandle) : If drw Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case "ItemID"
                ' The ItemID editor is a JS_SearchX lookup. The row behind the chosen key supplies
                ' the item's name, units, decimals, conversion factors and accounts.
                Dim lkeGrid As JS_SearchX = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If lkeGrid IsNot Nothing Then
                    Dim cValue As String = dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                    Dim zRow As Object = lkeGrid.GetRowByKeyValue(cValue)
                    If zRow IsNot Nothing Then
                        ' The inner Select repeats the column name, so only the ItemID branch can
                        ' run here.
                        Select Case e.Column.Name
                            Case "ItemID" : With drw
                                    .Item("ItemName1") = zRow.Item("ItemName1")
                                    .Item("UMID") = zRow.Item("UMID")
                                    .Item("UMID1") = zRow.Item("UMID1")
                                    .Item("UMID2") = zRow.Item("UMID2")
                                    .Item("UMID3") = zRow.Item("UMID3")
                                    ' The row's VatID is taken from the item's VatID2 column.
                                    .Item("VatID") = zRow.Item("VatID2")

                                    .Item("IvmAcctID") = zRow.Item("IvmAcctID")
                                    .Item("iDecUM") = zRow.Item("iDecUM")
                                    .Item("iDecUM1") = zRow.Item("iDecUM1")
                                    .Item("iDecUM2") = zRow.Item("iDecUM2")
                                    .Item("Factor") = zRow.Item("Factor")
                                    .Item("Factor1") = zRow.Item("Factor1")
                                    .Item("Factor3") = zRow.Item("Factor3")
                                    ' Lot fields are cleared because a lot chosen for the previous
                                    ' item does not apply to the new one.
                                    .Item("LotID") = "" : .Item("LotNo") = ""
                                    ' The DefaultSM values take precedence: store, offset account
                                    ' and sales account come from the item only when the matching
                                    ' default is empty.
                                    If DefaultSM.StoreID.Equals("") Then .Item("StoreID") = zRow.Item("StoreID")
                                    If DefaultSM.OffAcctID.Equals("") Then .Item("OffAcctID") = zRow.Item("CostAcctID")
                                    If DefaultSM.SaleAcctID.Equals("") Then
                                        ' The sales account is also written to dgvAcct at the same
                                        ' row handle, so the account grid is expected to line up
                                        ' row for row with the item grid.
                                        .Item("SaleAcctID") = zRow.Item("SaleAcctID") : dgvAcct.SetRowCellValue(e.RowHandle, "SaleAcctID", .Item("SaleAcctID"))
                                    End If

                                    ' Both statements after Then are conditional. Under IsUseSPM
                                    ' the price is reset to 0, and SetRowCellValue raises
                                    ' CellValueChanged for UnitUM, which sends the row through the
                                    ' amount branch below.
                                    If SetupSM.IsUseSPM Then .Item("UnitUM") = 0 : dgvItem.SetRowCellValue(e.RowHandle, "UnitUM", .Item("UnitUM"))
                                End With
                                ' Each branch ends with ItemAddRow(0), the same call made by the
                                ' grid's click and SetAddRow handlers.
                                Call ItemAddRow(0)
                        End Select
                    End If
                End If
            Case "ColorID", "SizeID", "UMID"
                With drw
                    ' Under IsUseSPM, changing colour, size or unit resets the price to 0, which
                    ' triggers a recalculation through the UnitUM branch.
                    If SetupSM.IsUseSPM Then .Item("UnitUM") = 0 : dgvItem.SetRowCellValue(e.RowHandle, "UnitUM", .Item("UnitUM"))
                End With
            Case "QtyUM1", "QtyUM2", "QtyUM3"
                ' Any runtime error jumps to the shared tail, which still refreshes the summary
                ' and clears IsCalculating.
                On Error GoTo ErrorHandler
                With CalcSM
                    ' A change raised while a calculation is already writing cells skips the
                    ' calculation and goes straight to the tail.
                    If .IsCalculating = True Then GoTo ErrorHandler
                    ' The header's currency and rate are copied into the calculator before each
                    ' calculation, so amounts use the values currently on screen.
                    .OrglCalc.OrglID = cmbOrglID.Text : .OrglCalc.OrglRate = nudOrglRate.Value
                    ' Rows with IsScale set are always recalculated from UnitUM through CalcAmt,
                    ' whatever column changed. Other rows go through CalcQty with the changed
                    ' column's name.
                    If drw.Item("IsScale") Then
                        .CalcAmt(drw, "UnitUM")
                    Else
                        .CalcQty(drw, e.Column.Name)
                    End If
                End With
                Call ItemAddRow(0)
            Case "QtyUM", "UnitUM", "OrglAmt", "BaseAmt", "PercentDis", "OrglAmtDis", "BaseAmtDis", "VatID", "OrglAmtVat", "BaseAmtVat"
                On Error GoTo ErrorHandler
                With CalcSM
                    If .IsCalculating Then GoTo ErrorHandler
                    ' Under IsUseSPM, editing QtyUM resets the price to 0, except on rows whose
                    ' FrameID is SI2 or SI3, where the price is kept.
                    If SetupSM.IsUseSPM AndAlso e.Column.Name.Equals("QtyUM") AndAlso Not {"SI2", "SI3"}.Contains(drw("FrameID")) Then drw.Item("UnitUM") = 0
                    .OrglCalc.OrglID = cmbOrglID.Text : .OrglCalc.OrglRate = nudOrglRate.Value
                    If drw.Item("IsScale") Then
                        .CalcAmt(drw, "UnitUM")
                    Else
                        .CalcQty(drw, e.Column.Name)
                    End If
                End With
                Call ItemAddRow(0)
        End Select

' Every column reaches this tail by falling through, including columns not listed above, so the
' summary refreshes after any change that passes the first checks.
ErrorHandler:
        dgvItem.UpdateSummary() : CalcSM.IsCalculating = False
    End Sub
    Private Sub dgvItem_RowCopied(sender As Object, e As EventArgs) Handles dgvItem.RowCopied
        ' The copied row arrives as sender. Clearing RowID makes the copy an unsaved row. Copies
        ' of SI2 or SI3 rows get lock level 1 and all other copies get 0.
        Dim drw As DataRow = TryCast(sender, DataRow)
        Dim iLocked As Byte = 0
        With drw
            .Item("RowID") = ""
            If {"SI2", "SI3"}.Contains(drw("FrameID")) Then iLocked = 1
            .Item("iLocked") = iLocked 'sua mo row
            .EndEdit()
        End With
    End Sub
#End Region

#Region "Form Control: Item"
    Private Sub dgvItem_Click(sender As Object, e As EventArgs) Handles dgvItem.Click
        ' Clicking an empty grid first runs BefSave(1), and nothing further happens if that
        ' returns False.
        If iStatus <= 1 Then Exit Sub
        If dgvItem.RowCount <= 0 Then
            If Not BefSave(1) Then Exit Sub
        End If
        Call ItemAddRow(0)
    End Sub
    Private Sub dgvItem_ShowingEditor(sender As Object, e As ComponentModel.CancelEventArgs) Handles dgvItem.ShowingEditor
        ' iLocked levels: above 2 blocks every editor. From 1 up, the identity columns are
        ' blocked. Quantities stay editable on non-scale rows at level 1, and at level 2 only when
        ' Frw.tChangeQty is nonzero.
        Dim drw As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle) : If drw Is Nothing Then Exit Sub
        Select Case True
            ' Select Case True runs the first case whose condition is True.
            Case drw.Item("iLocked") > 2
                e.Cancel = True : Exit Sub
        End Select

        If drw.Item("iLocked") > 0 Then
            Select Case dgvItem.FocusedColumn.Name
                Case "ItemID", "ColorID", "SizeID", "AbcID", "UMID"
                    e.Cancel = True : Exit Sub
                Case "QtyUM", "QtyUM1", "QtyUM2", "QtyUM3"
                    ' Scale rows never allow quantity edits once locked, because their amounts
                    ' derive from UnitUM.
                    If Not drw.Item("IsScale") Then
                        If drw.Item("iLocked") = 1 Then Exit Sub
                        If Frw.tChangeQty = 0 Then e.Cancel = True : Exit Sub
                    Else
                        e.Cancel = True : Exit Sub
                    End If
                Case "IdentityID"
                    If drw.Item("IsScale") Then
                        e.Cancel = True : Exit Sub
                    End If
                Case "UnitUM", "OrglAmt", "BaseAmt"
                    ' Rows with iItem 0 skip the price permission checks. SI2 and SI3 rows need
                    ' the fChangeUnit permission for their frame, and levels above 1 also need
                    ' tChangeUnit.
                    If drw.Item("iItem") = 0 Then Exit Sub
                    If drw.Item("FrameID") = "SI2" AndAlso Frw.fChangeUnit("SI2") = 0 Then e.Cancel = True : Exit Sub
                    If drw.Item("FrameID") = "SI3" AndAlso Frw.fChangeUnit("SI3") = 0 Then e.Cancel = True : Exit Sub
                    If drw.Item("iLocked") > 1 AndAlso Frw.tChangeUnit() = 0 Then e.Cancel = True : Exit Sub
            End Select

        End If
        ' Whether or not the row is locked, the lookup lists are narrowed to the row: LocalID to
        ' its StoreID and AbcID to its ItemID.
        Select Case dgvItem.FocusedColumn.Name
            Case "LocalID"
                Dim LKE As JS_SearchX = TryCast(dgvItem.Columns("LocalID").ColumnEdit, JS_SearchX)
                LKE.Filter = New DevExpress.Data.Filtering.InOperator("StoreID", New String() {drw.Item("StoreID")})
            Case "AbcID"
                Dim LKE As JS_SearchX = TryCast(dgvItem.Columns("AbcID").ColumnEdit, JS_SearchX)
                LKE.Filter = New DevExpress.Data.Filtering.InOperator("ItemID", New String() {drw.Item("ItemID")})
        End Select

    End Sub
    Private Sub dgcItem_SetAddRow() Handles dgcItem.SetAddRow
        Call ItemAddRow(0)
    End Sub

    Private Sub txtMemo2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            ' Enter or Tab in the memo box moves focus into the item grid instead of the next
            ' control.
            Case Keys.Enter, Keys.Tab
                Me.dgvItem.IsEnterFocus = True
                Me.dgcItem.SetFocus()
        End Select
    End Sub
#End Region

#Region "Form Control: Account"
    Private Sub dgvAcct_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvAcct.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        ' Unlike the item grid, the row fetched here is not checked for Nothing.
        Dim drw As DataRow = dgvAcct.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "CostUM1", "CostUM2", "CostAmt"
                On Error GoTo ErrorQty
                With CalcSM
                    ' A nested change exits without reaching the tail, so clearing the flag is
                    ' left to the outer call.
                    If .IsCalculating Then Exit Sub
                    .IsCalculating = True
                    Call .CalcCost(drw, e.Column.Name)
                End With
' This is reached both after a successful cost calculation and after any error in it.
ErrorQty:
                CalcSM.IsCalculating = False : dgvAcct.UpdateSummary()
        End Select
    End Sub
    Private Sub dgcAcct_DataSourceChanged(sender As Object, e As EventArgs) Handles dgcAcct.DataSourceChanged
        LockInherit()
    End Sub
#End Region
#Region "Form Control: Com"
    Private Sub dgvCom_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvCom.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim drw As DataRow = dgvCom.GetDataRow(e.RowHandle) : If drw Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case "ReceiverID"
                Dim lkeGrid As JS_SearchX = TryCast(dgvCom.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If lkeGrid Is Nothing Then Exit Sub
                Dim cValue As String = dgvCom.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim zRow As Object = lkeGrid.GetRowByKeyValue(cValue)
                If zRow Is Nothing Then Exit Sub

                With drw
                    ' The receiver name is taken from ObjectName1 of the lookup row matching the
                    ' chosen ReceiverID.
                    .Item("ReceiverName") = zRow.Item("ObjectName1")
                End With

            Case "UnitCom1", "UnitCom2", "PerCom", "ComAmt"
                ' A new SM_ComCalc is created for each change. Its flag is set around CalcCom and
                ' the summary refresh.
                Dim calc As New SM_ComCalc()
                With calc
                    If .IsCalculating Then Exit Sub
                    .IsCalculating = True : .CalcCom(drw, e.Column.Name) : dgvCom.UpdateSummary() : .IsCalculating = False
                End With
        End Select
    End Sub

#End Region

#Region "Form Control"
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Thrilldown runs every time the form becomes active, not only on first display.
        Call Thrilldown()
    End Sub
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Each list, entry and detail tab page is selected in turn from last to first, so every
        ' page has been visited and index 0 is left selected on each tab control.
        For i = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For j = tabEntry.TabPages.Count - 1 To 0 Step -1
                tabEntry.SelectedTabPageIndex = j
            Next
            For k = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = k
            Next
        Next
        ' The data-set selector controls appear only when JS_SetupAP.IsDual is set.
        lbliData.Visible = JS_SetupAP.IsDual : cmbiData.Visible = JS_SetupAP.IsDual : txtiDataName.Visible = JS_SetupAP.IsDual
        ' The first header button is shown only when SetupAD.CZID is "TDP". Its click is handled
        ' in tabList_CustomHeaderButtonClick.
        tabList.CustomHeaderButtons(0).Visible = IIf(SetupAD.CZID.Equals("TDP"), True, False)
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The transaction settings for this menu are loaded once and shared with List.
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID) : List.Trans = JS_ActionBar1.Info.Trans
        ' The grids are built before their lookup data loads, and binding comes last.
        Call GridList() : Call GridItem() : Call GridAcct() : Call GridCom()
        Call Object_DataLoad() : Call Local_DataLoad() : Call Item_DataLoad() : Call Color_DataLoad() : Call Size_DataLoad() : Call Abc_DataLoad()
        Call ComboLoad() : Call FindBarLoad() : Call DataBind()
        ' Width 0 hides these text boxes while they stay bound. txtMRowID's TextChanged drives
        ' loading of the current document.
        txtMRowID.Width = 0 : txtDevAddrID.Width = 0
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+1 to Ctrl+5 switch entry and detail tabs. F8 focuses the item grid, and F10 and F11
        ' call SB_Form with "SS" and "SB".
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.D1, Keys.NumPad1 : tabEntry.SelectedTabPage = pageGeneral
                Case Keys.D2, Keys.NumPad2 : tabEntry.SelectedTabPage = pageInv
                Case Keys.D3, Keys.NumPad3 : tabEntry.SelectedTabPage = pageDev

                Case Keys.D4, Keys.NumPad4 : tabDetail.SelectedTabPage = pageItem
                Case Keys.D5, Keys.NumPad5 : tabDetail.SelectedTabPage = pageAcct

            End Select
        Else
            Select Case e.KeyData
                Case Keys.F8 : dgcItem.SetFocus()
                Case Keys.F10 : Call SB_Form("SS")
                Case Keys.F11 : Call SB_Form("SB")
            End Select
        End If
    End Sub
    Private Sub cldDocumentDate_DateTimeChanged(sender As Object, e As EventArgs) Handles cldDocumentDate.DateTimeChanged
        If iStatus <= 1 Then Exit Sub
        ' While editing, a new document date overwrites the debt, invoice and customer dates,
        ' including values entered by hand.
        cldDebtDate.DateTime = cldDocumentDate.DateTime
        cldInvDate.DateTime = cldDocumentDate.DateTime
        cldCusDate.DateTime = cldDocumentDate.DateTime
    End Sub
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' Details reload only in the browse states and only while the document page is showing, so
        ' moving through the list refreshes the open document.
        If iStatus > 1 Then Exit Sub
        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub
        Call DetailLoad(False) : Call ControlLock()
    End Sub
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            ' The list's filter is active only while browsing.
            Case pageList.Name : dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name : dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                Call DetailLoad(False) : Call ControlLock()
        End Select
    End Sub
    Private Sub tabList_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabList.CustomHeaderButtonClick
        ' This needs iStatus exactly 1 and a button Tag of "SF". The current list row's MRowID and
        ' DocumentID are set on ParaFR of the MenuAllow object given to the dialog.
        If iStatus <> 1 Then Exit Sub
        If Not CType(e.Button, DevExpress.XtraEditors.Controls.EditorButton).Tag.Equals("SF") Then Exit Sub
        Dim drwList As DataRow = List.ListPosition()
        Using frm As New CZ_frmApiPostSF
        With frm
            .MenuAllow = MenuAllow
            .MenuAllow.ParaFR.MRowID = drwList.Item("MRowID")
            .MenuAllow.ParaFR.EntryID = drwList("DocumentID")
            If .ShowDialog(Me) = DialogResult.OK Then JS_WaitFormClose()
        End With
        End Using
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' iStatus becomes 1 when the list has rows and 0 when it is empty.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        Me.tabList.SelectedTabPage = Me.pageDoc
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As System.Object, e As System.EventArgs) Handles JS_FindBar1.FindClick
        Call DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub slkObjectID_EditValueChanged(sender As Object, e As EventArgs) Handles slkObjectID.EditValueChanged
        ' The customer name is refreshed even while browsing. The steps below run only when
        ' editing.
        txtObjectName.Text = slkObjectID.GetColumnValue("ObjectName1", "")
        If iStatus <= 1 Then Exit Sub
        ' Only a value the user is actively entering, with the debtor field enabled, copies the
        ' customer into the debtor. Payment terms and currency then come from the debtor lookup.
        If slkObjectID.IsEditorActive AndAlso slkDebtObjID.Enabled Then
            slkDebtObjID.Text = slkObjectID.GetColumnValue("ObjectID", "")
            cmbPaymentID.Text = slkDebtObjID.GetColumnValue("PaymentID", "")
            cmbOrglID.Text = slkDebtObjID.GetColumnValue("OrglID", "")
        End If
        ' The delivery address and phone are filled from the customer unless SetupAD.CZID is
        ' "HNF".
        If Not SetupAD.CZID.Equals("HNF") Then
            txtDevAddr.Text = slkObjectID.GetColumnValue("Address1", "") : txtDevTel.Text = slkObjectID.GetColumnValue("Tel", "")
        End If
        cmbCusNationID.Text = slkObjectID.GetColumnValue("NationID", "")
        ' The staff member comes from the customer only when DefaultSM has no default staff.
        If DefaultSM.StaffID.Equals("") Then slkStaffID.Text = JS_IsNull(slkObjectID.GetColumnValue("StaffID", ""), "")
    End Sub
#End Region



End Class
