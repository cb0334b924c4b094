' Drives the delivery form's editing state and its helper tools: each action bar status change
' resets controls and enables them from iStatus, CanClose and setup flags. It also copies the
' shown document into a new one, fills the item grid from barcode scans and scanned sessions, and
' opens dialogs from the tab header and tools popup. The handlers share List (ItemData, SessionID,
' ItemBind) and iStatus. Recalculation goes through CalcSM after its currency and rate are set,
' and the flpTools outer-click option is turned off around each modal dialog and turned back on
' afterwards.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.AP.Func
Imports Welvotro.CL
Imports Welvotro.EV
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Data
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Value
Imports Welvotro.SS
Imports Welvotro.WM

Partial Public Class SM_frmDelivery
    Inherits JS_Form

    ''' <summary>
    ''' Runs on every status change. It clears error marks, closes the tools popup and locks
    ''' controls, then enables them by iStatus. In states 2 and 3 the three grids are editable; in
    ''' state 1 they are read-only. Controls that edit the header are enabled only while CanClose is
    ''' false, and the list and find bar only while it is true.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged

        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        ControlLock()

        ' An empty EntryID sends the next scan to the append-new-row branch of BarScan1_Barcode
        ' until BarScan1_EntryLoad sets an entry again.
        BarScan1.EntryID = ""

        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose

        btnRate.Enabled = Not CanClose
        btnCom1.Enabled = Not CanClose
        btnCom2.Enabled = Not CanClose
        btnCalc.Enabled = Not CanClose

        ' With iInvVatE 0 the button works only in state 2, and with iInvVatE above 1 only in
        ' state 1, so a setting of 1 never enables it. Example: iInvVatE 2 and iStatus 1 gives
        ' True.
        btnInvNo.Enabled = (iStatus = 2 AndAlso JS_SetupAP.iInvVatE = 0) OrElse (iStatus = 1 AndAlso JS_SetupAP.iInvVatE > 1)
        ' An iInvVatE of 1 keeps invoice form, series, number and date disabled in every state;
        ' the next three controls copy this flag.
        txtInvForm.Enabled = Not CanClose AndAlso JS_SetupAP.iInvVatE <> 1
        txtInvSeri.Enabled = txtInvForm.Enabled
        txtInvNo.Enabled = txtInvForm.Enabled
        cldInvDate.Enabled = txtInvForm.Enabled
        If Not JS_SetupAP.IsDual Then cmbiData.Enabled = False

        If Not AP_Shared.SetupIM.IsEntryTime Then cldEntryTime.Enabled = False

        ' The rate is locked whenever the currency text is exactly "VND", since String.Equals is
        ' ordinal here. Otherwise it follows the other header fields.
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)

        With dgvItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            ' Filters and sorts are dropped on each status change, so each grid starts unfiltered
            ' and in data order.
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        With dgvAcct
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            ' Only the account grid explicitly allows adding and deleting rows.
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        With dgvCom
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        ' For this CZID the delivery receiver, address and phone stay locked in every state.
        If AP_Shared.SetupAD.CZID.Equals("HNF") Then
            txtDevReceiver.Enabled = False
            txtDevAddr.Enabled = False
            txtDevTel.Enabled = False
        End If

        Select Case iStatus

            Case 1

            ' A new entry resets to the document, general and item pages. Focus goes to the
            ' document ID unless numbering is automatic, and to the date otherwise.
            Case 2

                tabList.SelectedTabPage = pageDoc
                tabEntry.SelectedTabPage = pageGeneral
                tabDetail.SelectedTabPage = pageItem
                cmbPaymentID.Enabled = Not AP_Shared.SetupDM.IsDenyTerm
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                If txtDocumentID.Enabled Then txtDocumentID.Focus() Else cldDocumentDate.Focus()

            ' When editing an existing entry the document ID can never change.
            Case 3

                tabList.SelectedTabPage = pageDoc
                cmbPaymentID.Enabled = Not AP_Shared.SetupDM.IsDenyTerm
                txtDocumentID.Enabled = False
                cldDocumentDate.Focus()

        End Select

        ' LockInvoiced runs last, so any lock it applies overrides the enabling done above.
        LockInvoiced()

    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.MenuClick

        Select Case Sender.Tag

            Case "Copy" : Copy()

        End Select

    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut

        ' Key N on the action bar's control shortcut does the same as the Copy menu item.
        If e.KeyCode = Keys.N Then Copy()

    End Sub

    ''' <summary>
    ''' Copy works only from state 1 with add rights. It moves to state 2 and lets ListCopy
    ''' duplicate the current document. Each item row then gets an empty RowID so it is saved as a
    ''' new row. iLocked is set to 1 for rows whose FrameID is SI2 or SI3 and to 0 for the rest.
    ''' </summary>
    Private Sub Copy()

        If Not JS_ActionBar1.AddEnable Then Exit Sub

        tabList.SelectedTabPage = pageDoc

        Dim bAuto As Byte = 0
        If iStatus <> 1 Then Exit Sub

        iStatus = 2

        List.ListCopy()

        Dim Row As DataRow
        For ix As Integer = 0 To List.ItemData.Rows.Count - 1
            ' bAuto is reset for each row so one locked row does not mark the rows after it.
            bAuto = 0
            Row = List.ItemData.Rows(ix)
            Row("RowID") = ""
            If {"SI2", "SI3"}.Contains(Row.Item("FrameID")) Then bAuto = 1
            Row("iLocked") = bAuto
            Row.EndEdit()
        Next

    End Sub

    ''' <summary>
    ''' Only entries of type "IS" are taken. The entry ID becomes the session, IS_Load refills the
    ''' cleared items, and EntryClear zeroes the quantities so later scans count up from zero.
    ''' </summary>
    Private Sub BarScan1_EntryLoad() Handles BarScan1.EntryLoad

        If Not BarScan1.TransID1.Equals("IS") Then Exit Sub

        List.SessionID = BarScan1.EntryID
        txtISID.Text = BarScan1.EntryID

        List.ItemData.Rows.Clear()

        IS_Load()

        EntryClear()

    End Sub

    ''' <summary>
    ''' Only the three quantity columns are zeroed; item, price and account data stay, so the loaded
    ''' rows act as a checklist that scans fill in.
    ''' </summary>
    Private Sub EntryClear()

        For Each Row As DataRow In List.ItemData.Rows
            Row("QtyUM1") = 0
            Row("QtyUM2") = 0
            Row("QtyUM3") = 0
        Next

    End Sub

    ''' <summary>
    ''' Works in two modes. With an entry loaded, a scan updates the first row that has the same
    ''' ItemID. Without one, each scan appends a new row. An empty scanned ItemID is ignored.
    ''' </summary>
    Private Sub BarScan1_Barcode() Handles BarScan1.ItemLoad

        If BarScan1.ItemID.Equals("") Then Exit Sub

        If Not BarScan1.EntryID.Equals("") Then

            ' Commits pending edits before the scan changes rows.
            List.ItemData.AcceptChanges()

            For Each Row As DataRow In List.ItemData.Rows
                With BarScan1
                    If Not Row.Item("ItemID").Equals(.ItemID) Then Continue For
                    ' A scan with an IdentityID on a row that already has QtyUM1 adds a separate
                    ' copied row for that identity. Otherwise the scan is merged into the row:
                    ' location data is replaced and quantities are added. Example: QtyUM1 3 plus a
                    ' scanned 2 gives 5.
                    If Not .IdentityID.Equals("") AndAlso Row("QtyUM1") <> 0 Then

                        Dim NewRow As DataRow = List.ItemData.NewRow
                        JS_CopyRow(Row, NewRow)
                        NewRow.Item("IdentityID") = .IdentityID
                        NewRow.Item("StoreID") = .StoreID
                        NewRow.Item("LocalID") = .LocalID
                        NewRow.Item("ItemID") = .ItemID
                        NewRow.Item("ColorID") = .ColorID
                        NewRow.Item("SizeID") = .SizeID
                        NewRow.Item("AbcID") = .AbcID
                        NewRow.Item("QtyUM1") = .QtyUM1
                        NewRow.Item("QtyUM2") = .QtyUM2
                        NewRow.Item("QtyUM3") = .QtyUM3
                        List.ItemData.Rows.Add(NewRow)

                    Else

                        Row.Item("IdentityID") = .IdentityID
                        Row.Item("StoreID") = .StoreID
                        Row.Item("LocalID") = .LocalID
                        Row.Item("ItemID") = .ItemID
                        Row.Item("ColorID") = .ColorID
                        Row.Item("SizeID") = .SizeID
                        Row.Item("AbcID") = .AbcID
                        Row.Item("QtyUM1") = Row.Item("QtyUM1") + .QtyUM1
                        Row.Item("QtyUM2") = Row.Item("QtyUM2") + .QtyUM2
                        Row.Item("QtyUM3") = Row.Item("QtyUM3") + .QtyUM3

                    End If
                    JS_ActionBar1.MsgClear()
                    ' Leaving right after the first match stops the For Each from running on after
                    ' a row was added. It also skips the final JS_DelRow.
                    Exit Sub
                End With
            Next
            ' Shown only when no row matched the scanned ItemID.
            JS_ActionBar1.MsgSet = "Không tìm thấy Mã trong danh sách mặt hàng."
        Else
            ' Blank-ItemID rows are removed first. GetRowHandle(Rows.Count - 1) then relies on
            ' ItemNew having added its row at the end of ItemData.
            JS_DelRow(List.ItemData, "ItemID", "", 4)
            Dim Row As DataRow = ItemNew()
            With dgvItem
                Dim selectRow As Integer = .GetRowHandle(List.ItemData.Rows.Count - 1)
                .FocusedRowHandle = selectRow
                ' ItemID and QtyUM1 go through the grid so its cell-change handling runs, and the
                ' scanned values are then written straight to the row and committed.
                .SetRowCellValue(selectRow, "ItemID", BarScan1.ItemID)
                .SetRowCellValue(selectRow, "QtyUM1", BarScan1.QtyUM1)
                .IsEnterFocus = False
                .HideEditor()
            End With
            With BarScan1
                Row.Item("IdentityID") = .IdentityID
                Row.Item("StoreID") = .StoreID
                Row.Item("LocalID") = .LocalID
                Row.Item("ItemID") = .ItemID
                Row.Item("ColorID") = .ColorID
                Row.Item("SizeID") = .SizeID
                Row.Item("AbcID") = .AbcID
                Row.Item("QtyUM1") = .QtyUM1
                Row.Item("QtyUM2") = .QtyUM2
                Row.Item("QtyUM3") = .QtyUM3
            End With
            Row.AcceptChanges()
        End If

        JS_DelRow(List.ItemData, "ItemID", "", 4)

    End Sub

    ''' <summary>
    ''' Runs only in states 2 and 3 and after BefSave(1) succeeds. "BC" opens or closes the barcode
    ''' popup. "SB" runs the identity scan dialog under a new session ID and loads it only when at
    ''' least one item was scanned.
    ''' </summary>
    Private Sub SB_Form(ByVal menuid As String)

        If iStatus <= 1 Then Exit Sub

        If Not BefSave(1) Then Exit Sub

        Select Case menuid
            Case "BC"

                ' Outer-click closing is off while the popup is toggled and comes back on
                ' afterwards. On open, the scanner is set to entry mode for the current branch and
                ' transaction.
                flpBarcode.Options.CloseOnOuterClick = False
                If flpBarcode.IsPopupOpen Then
                    flpBarcode.HidePopup()
                Else
                    flpBarcode.ShowPopup()
                    With BarScan1
                        .EnableEntry = True
                        .BranchID = cmbBranchID.Text
                        .TransID2 = List.Trans.TransID
                        .Setfocus()
                    End With
                End If
                flpBarcode.Options.CloseOnOuterClick = True

            Case "SB"

                Dim FormIS As New SS_frmIdentityRget
                With FormIS
                    .TransIV = MenuAllow.MenuID
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .ObjectID1 = slkObjectID.Text
                    .ObjectID2 = ""
                    .StageID = ""
                    .SessionID = JS_NewID()
                    .ShowDialog()
                    If .ScanCount > 0 Then
                        List.SessionID = .SessionID
                        SB_Load()
                    End If
                End With

        End Select


    End Sub


    ''' <summary>
    ''' On any error the code jumps to L0 and skips the remaining steps, but the wait form is still
    ''' closed.
    ''' </summary>
    Private Sub SB_Load()
        On Error GoTo L0

        JS_WaitFormShow()

        ' When ItemSS_Get returns no row, the existing SOID and ISID texts are passed to ListInfo
        ' unchanged.
        Dim Row As DataRow = List.ItemSS_Get()
        If Not IsNothing(Row) Then
            txtSOID.Text = Row.Item("SOID")
            txtISID.Text = Row.Item("RSID")
        End If

        List.ListInfo(txtSOID.Text, txtISID.Text, "")

        ' The currency and rate are set on the calculator before the loop so every CalcAmt uses
        ' the form's current values.
        With CalcSM
            .OrglCalc.OrglID = cmbOrglID.Text
            .OrglCalc.OrglRate = nudOrglRate.Value
            For Each Row In List.ItemData.Rows
                With Row
                    ' Each non-empty default account or project from setup overwrites the loaded
                    ' value; empty defaults keep it.
                    If Not AP_Shared.DefaultSM.OffAcctID.Equals("") Then Row("OffAcctID") = AP_Shared.DefaultSM.OffAcctID
                    If Not AP_Shared.DefaultSM.SaleAcctID.Equals("") Then Row("SaleAcctID") = AP_Shared.DefaultSM.SaleAcctID
                    If Not AP_Shared.DefaultSM.DisAcctID.Equals("") Then Row("DisAcctID") = AP_Shared.DefaultSM.DisAcctID
                    If Not AP_Shared.DefaultSM.ProjID.Equals("") Then Row("ProjID") = AP_Shared.DefaultSM.ProjID
                End With
                ' Rows with iItem above 0 are recalculated from the unit price, and the rest from
                ' the original amount.
                If Row("iItem") > 0 Then
                    .CalcAmt(Row, "UnitUM")
                Else
                    .CalcAmt(Row, "OrglAmt")
                End If
            Next
        End With

        ' Both grids bind to the same ItemBind, so they show the same rows after the reload.
        dgcItem.DataSource = List.ItemBind
        dgcAcct.DataSource = List.ItemBind

L0:
        JS_WaitFormClose()

    End Sub


    ''' <summary>
    ''' Opens the SMS dialog with the document's context in ParaFR. ObjGrpID receives the object
    ''' name and BranchID the branch's BranchName1 column. The phone number is the Mobile column, or
    ''' Tel when Mobile is empty.
    ''' </summary>
    Private Sub SensZalo()

        Dim decAmt As Decimal = dgvItem.Columns("BaseAmtAftVat").SummaryItem.SummaryValue
        Dim ShowForm As New AP_frmSmsBrand2

        With ShowForm
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.ParaFR.MenuID = MenuAllow.MenuID
            .MenuAllow.ParaFR.MRowID = List.ListPosition.Item("MRowID")
            .MenuAllow.ParaFR.EntryID = List.ListPosition.Item("DocumentID")
            .MenuAllow.ParaFR.ObjectID = slkObjectID.Text
            .MenuAllow.ParaFR.ObjGrpID = txtObjectName.Text
            .MenuAllow.ParaFR.Date1 = cldDocumentDate.DateTime
            .MenuAllow.ParaFR.BranchID = cmbBranchID.GetColumnValue("BranchName1")
            ' "N0" rounds to whole units with group separators, e.g. 1234567.8 becomes "1,234,568"
            ' in an en-US culture.
            .MenuAllow.ParaFR.OptionText = decAmt.ToString("N0")
            .MenuAllow.ParaFR.CustomText = slkObjectID.GetColumnValue("Mobile", "")
            If .MenuAllow.ParaFR.CustomText.Equals("") Then
                .MenuAllow.ParaFR.CustomText = slkObjectID.GetColumnValue("Tel", "")
            End If

            .ShowDialog()
        End With

    End Sub


    Private Sub tabEntry_CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabEntry.CustomHeaderButtonClick
        ' "Reload" refreshes the item lookup and then the form's item data, and "SMS" opens the
        ' message dialog. Any other tag, such as "BC" or "SB", goes to SB_Form.
        Select Case e.Button.Tag
            Case "Reload"

                Dim Show As New CL_slkItemList
                Show.DataLoad()

                Item_DataLoad()

            Case "SMS" : SensZalo()
            Case Else : SB_Form(e.Button.Tag)
        End Select

    End Sub

    ''' <summary>
    ''' The tools popup is anchored to the current detail page and toggled. Button states are
    ''' recomputed only when it opens, from iStatus, the per-source Frw.IsDisable flags and setup
    ''' switches.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick

        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            ' Excel, multi-select and get share the SI1 flag. The SOID and ISID fields use SI2 and
            ' SI3, the same codes that Copy locks.
            btnExcel.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("SI1")
            btnMulti.Enabled = btnExcel.Enabled
            btnGet.Enabled = btnExcel.Enabled
            txtSOID.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("SI2")
            btnSOID.Enabled = txtSOID.Enabled
            txtISID.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("SI3")
            btnISID.Enabled = txtISID.Enabled
            btnWO.Enabled = iStatus = 1

            btnItemBal.Enabled = iStatus >= 1
            btnDebtBal.Enabled = btnItemBal.Enabled

            ' Same conditions that btnInvE_Click checks again before printing.
            btnInvE.Enabled = (iStatus = 1 AndAlso MenuAllow.IsPrt AndAlso JS_SetupAP.iInvVatE > 0 AndAlso Not chkIsNoneVat.Checked)

            btnPrice.Enabled = Not CanClose AndAlso AP_Shared.SetupSM.IsUseSPM
            btnDis.Enabled = Not CanClose AndAlso AP_Shared.SetupSM.IsUseSPD

            ' Cash and bank receipts are offered only for a saved entry in VND.
            btnCR.Enabled = (iStatus = 1 AndAlso cmbOrglID.Text.Equals("VND"))
            btnBR.Enabled = btnCR.Enabled
        End If

    End Sub

    ''' <summary>
    ''' Opens only in state 1 and passes the document's identifiers to the work order dialog under
    ''' menu "WI".
    ''' </summary>
    Private Sub btnWO_Click(sender As Object, e As EventArgs) Handles btnWO.Click

        If iStatus <> 1 Then Exit Sub
        ' Turning outer-click closing off while the modal dialog is open, then back on, is the
        ' same pattern every popup button uses.
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New WM_frmNormSI
        With frm
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.MenuID = "WI"
            .BranchID = cmbBranchID.Text
            .iData = cmbiData.Text
            .SIMRowID = txtMRowID.Text
            .SIID = txtDocumentID.Text
            .SIDate = cldDocumentDate.DateTime
            .DebtObjID = slkDebtObjID.Text
            .ObjectName = txtObjectName.Text
            .DebtID = txtDebtID.Text
            .RefID = txtRefID.Text
            .DebtAcctID = txtDebtAcctID.Text
            .ShowDialog(Me)
        End With
        flpTools.Options.CloseOnOuterClick = True

    End Sub

    Private Sub btnGet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGet.Click

        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        Dim ShowForm As New AP_frmItemInherit
        With ShowForm
            ' On OK the dialog's EntryID becomes the session and memo 2, and Inherit_Load brings
            ' in the chosen data.
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                List.SessionID = .EntryID
                txtMemo2.Text = .EntryID
                Inherit_Load(ShowForm.DataID)
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True

    End Sub

    ''' <summary>
    ''' Repeats the button's enable checks. ListEdit runs only when EV_InvPrint reports success.
    ''' </summary>
    Private Sub btnInvE_Click(sender As Object, e As EventArgs) Handles btnInvE.Click

        If iStatus <> 1 Then Exit Sub
        If chkIsNoneVat.Checked Then Exit Sub
        If JS_Common.JS_SetupAP.iInvVatE = 0 Then Exit Sub
        If Not MenuAllow.IsPrt Then Exit Sub

        If EV_Menu.EV_InvPrint(MenuAllow.Clone, txtMRowID.Text, cmbBranchID.Text) Then List.ListEdit()

    End Sub

    Private Sub btnCR_Click(sender As Object, e As EventArgs) Handles btnCR.Click
        flpTools.Options.CloseOnOuterClick = False
        Cash("CR")
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnBR_Click(sender As Object, e As EventArgs) Handles btnBR.Click
        flpTools.Options.CloseOnOuterClick = False
        Cash("BR")
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' In editing states the unsaved lines are first written under a new session ID, and the method
    ''' stops if that save fails. In state 1 the saved document's MRowID is used instead. The
    ''' balance view is keyed by that session ID.
    ''' </summary>
    Private Sub btnItemBal_Click(sender As Object, e As EventArgs) Handles btnItemBal.Click
        If iStatus > 1 Then
            List.SessionID = JS_NewID()
            If Not List.ItemSave() Then Exit Sub
        Else
            List.SessionID = txtMRowID.Text
        End If

        flpTools.Options.CloseOnOuterClick = False
        AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnDebtBal_Click(sender As Object, e As EventArgs) Handles btnDebtBal.Click

        ' BefSave runs only while editing. The debt dialog is view-only, covers all debt accounts
        ' ("%") as of the document date, and its result is ignored.
        If iStatus > 1 Then
            If Not BefSave(1) Then Exit Sub
        End If

        flpTools.Options.CloseOnOuterClick = False

        Dim ShowForm As New AP_frmDebtBal
        With ShowForm
            .TransID = MenuAllow.MenuID
            .BranchID = cmbBranchID.Text
            .iData = cmbiData.Text
            .DebtObjID = slkDebtObjID.Text
            .DebtObjName = slkDebtObjID.GetColumnValue("ObjectName1", "")
            .DebtAcctID = "%"
            .RefDate = cldDocumentDate.DateTime
            .IsBal = True
            .IsViewOnly = True

            If .ShowDialog = Windows.Forms.DialogResult.OK Then

            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Needs BefSave(2). The lines are saved under a new session, SPM_Load applies prices, and
    ''' every row is recalculated from the unit price. Unlike SB_Load, this does not depend on
    ''' iItem.
    ''' </summary>
    Private Sub btnPrice_Click(sender As Object, e As EventArgs) Handles btnPrice.Click
        If Not BefSave(2) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        With List
            .SessionID = JS_NewID()
            ' A failed save jumps to L0, which skips the recalculation but still restores the
            ' popup's outer-click closing.
            If Not .ItemSave() Then GoTo L0
            .SPM_Load()
        End With

        With CalcSM
            .OrglCalc.OrglID = cmbOrglID.Text
            .OrglCalc.OrglRate = nudOrglRate.Value
            For Each Row As DataRow In List.ItemData.Rows
                .CalcAmt(Row, "UnitUM")
            Next
        End With

        dgcItem.DataSource = List.ItemBind
        dgcAcct.DataSource = List.ItemBind

L0:
        flpTools.Options.CloseOnOuterClick = True
    End Sub

End Class
