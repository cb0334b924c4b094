' Drives the return form's editing controls, its copy command, its barcode and scale scanning, and
' its tools popup, all working on the shared item table List.ItemData under the form's status
' iStatus. A status change from the action bar sets which controls are editable. Each loader
' (scan, price list, spreadsheet, linked document) first points List.SessionID at a source, fills
' the item rows, then reruns Calc on every row and rebinds both grids to List.ItemBind. While a
' dialog opened from the tools popup is up, the popup's CloseOnOuterClick is turned off and then
' restored, so the popup stays open.
Option Compare Text
Imports Welvotro.EV.EV_Menu
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Control
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Variable
Imports Welvotro.Libs.JS_Data
Imports Welvotro.Libs.JS_Common
Imports Welvotro.AP.AP_Shared
Imports Welvotro.AP.Func

Partial Public Class PM_frmReturn
    Inherits JS_Form

    ''' <summary>
    ''' Applies the new status to the controls. CanClose is used as "not editing": the list grid and
    ''' find bar are enabled only when it is True, and the editing buttons only when it is False.
    ''' LockControl runs first so the per-control settings below override it, and LockInvoiced runs
    ''' last so it has the final say.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        LockControl()
        dgcList.Enabled = CanClose
        btnCalc.Enabled = Not CanClose
        JS_FindBar1.Enabled = CanClose
        btnRate.Enabled = Not CanClose
        btnPrice.Enabled = Not CanClose
        BarScan1.EntryID = ""
        txtDevAddr.Enabled = Not CanClose
        ' Invoice fields are editable only while editing and when iInvVatE is not 1. The series,
        ' number and date fields copy the state of the form field.
        txtInvForm.Enabled = Not CanClose AndAlso JS_SetupAP.iInvVatE <> 1
        txtInvSeri.Enabled = txtInvForm.Enabled
        txtInvNo.Enabled = txtInvForm.Enabled
        cldInvDate.Enabled = txtInvForm.Enabled

        If Not JS_SetupAP.IsDual Then cmbiData.Enabled = False
        If Not SetupIM.IsEntryTime Then cldEntryTime.Enabled = False
        ' The rate is always locked for VND. For any other currency it follows the edit state, so
        ' "USD" while editing stays enabled.
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)

        With dgvItem
            ' Both grids are read-only at status 0 or 1 and editable at 2 or 3. Filters and
            ' sorting are dropped on every status change.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        With dgvTax
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        ' The tool groups are re-enabled here because the status-3 branch may disable them again
        ' when the entry already has a PV.
        grbTool.Enabled = True : grbInherits.Enabled = True
        Select Case iStatus
            Case 1
            Case 2
                tabList.SelectedTabPage = pageDoc
                ' In status 2 the document ID can be typed only when the transaction is not
                ' auto-numbered. Focus goes to the ID or, failing that, to the date.
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                If txtDocumentID.Enabled Then
                    txtDocumentID.Focus()
                Else
                    cldDocumentDate.Focus()
                End If
            Case 3
                tabList.SelectedTabPage = pageDoc
                ' An entry that has been inherited keeps its branch, objects, debt account,
                ' currency and data set fixed during editing.
                If JS_ActionBar1.Info.Inherited > 0 Then
                    cmbBranchID.Enabled = False
                    slkObjectID.Enabled = False : slkDebtObjID.Enabled = False
                    cmbDebtAcctID.Enabled = False : cmbOrglID.Enabled = False
                    cmbiData.Enabled = False
                End If
                If chkiHadPV.Checked Then
                    nudOrglRate.Enabled = False : btnRate.Enabled = False : btnCalc.Enabled = False
                    chkIsNoneVat.Enabled = False : chkIsImport.Enabled = False
                    grbTool.Enabled = False : grbInherits.Enabled = False
                End If
                txtDocumentID.Enabled = False : cldDocumentDate.Focus()
        End Select
        LockInvoiced()
    End Sub

    ''' <summary>
    ''' Menu items are told apart by their Tag, and only "Copy" is acted on.
    ''' </summary>
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    ''' <summary>
    ''' Copy works only from status 1 with add rights. It switches to status 2 and then clears RowID
    ''' on every copied row. Each row is marked locked when its FrameID is PT2, PT3 or PT4, which
    ''' are the same codes that gate the PO, IS and PI loaders in the tools popup.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable OrElse iStatus <> 1 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2 : List.ListCopy()
        ' The flag is reset for each row, so a row from another frame gets 0 rather than the
        ' previous row's value.
        Dim iLocked As Byte = 0
        For i As Integer = 0 To List.ItemData.Rows.Count - 1
            iLocked = 0
            With List.ItemData.Rows(i)
                .Item("RowID") = "" : If {"PT2", "PT3", "PT4"}.Contains(.Item("FrameID")) Then iLocked = 1
                .Item("iLocked") = iLocked : .EndEdit()
            End With
        Next
    End Sub

    ''' <summary>
    ''' Header buttons on the common tab pass their Tag ("BC", "BS" or "SB") to SB_Form.
    ''' </summary>
    Private Sub tabCommon_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabCommon.CustomHeaderButtonClick
        SB_Form(e.Button.Tag)
    End Sub

    ''' <summary>
    ''' Only entries whose TransID1 is "IS" are accepted. The rows are reloaded from that entry and
    ''' their quantities are zeroed, so later item scans add up from 0.
    ''' </summary>
    Private Sub BarScan1_EntryLoad() Handles BarScan1.EntryLoad
        If Not BarScan1.TransID1.Equals("IS") Then Exit Sub
        List.SessionID = BarScan1.EntryID : txtISID.Text = BarScan1.EntryID
        List.ItemData.Rows.Clear() : Call IRS_Load() : EntryClear()
    End Sub

    ''' <summary>
    ''' Keeps the loaded rows but sets all three unit quantities to 0.
    ''' </summary>
    Private Sub EntryClear()
        For Each R As DataRow In List.ItemData.Rows
            With R
                .Item("QtyUM1") = 0 : .Item("QtyUM2") = 0 : .Item("QtyUM3") = 0
            End With
        Next
    End Sub

    ''' <summary>
    ''' When an entry is loaded, a scan updates the first row with the same ItemID. If the scan has
    ''' an IdentityID and that row already holds QtyUM1, a copy of the row is added with the scan's
    ''' values; otherwise the row's identity fields are overwritten and the quantities are added.
    ''' For example, QtyUM1 0 plus a scan of 2 gives 2, and a second scan with an identity adds a
    ''' new row. With no entry loaded, a blank row is added instead.
    ''' </summary>
    Private Sub BarScan1_Barcode() Handles BarScan1.ItemLoad
        If BarScan1.ItemID.Equals("") Then Exit Sub
        If Not BarScan1.EntryID.Equals("") Then
            ' Pending edits are committed before the rows are searched.
            List.ItemData.AcceptChanges()
            For Each R As DataRow In List.ItemData.Rows
                With BarScan1
                    If Not R!ItemID.Equals(.ItemID) Then Continue For
                    If Not .IdentityID.Equals("") AndAlso R!QtyUM1 <> 0 Then
                        Dim iRow As DataRow = List.ItemData.NewRow()
                        JS_CopyRow(R, iRow)
                        iRow.Item("IdentityID") = .IdentityID
                        iRow.Item("StoreID") = .StoreID : iRow.Item("LocalID") = .LocalID
                        iRow.Item("ItemID") = .ItemID()
                        iRow.Item("ColorID") = .ColorID : iRow.Item("SizeID") = .SizeID
                        iRow.Item("AbcID") = .AbcID : iRow.Item("QtyUM1") = .QtyUM1
                        iRow.Item("QtyUM2") = .QtyUM2 : iRow.Item("QtyUM3") = .QtyUM3
                        List.ItemData.Rows.Add(iRow)
                    Else
                        R("IdentityID") = .IdentityID : R!StoreID = .StoreID
                        R!LocalID = .LocalID : R!ItemID = .ItemID : R!ColorID = .ColorID
                        R!SizeID = .SizeID : R!AbcID = .AbcID
                        R!QtyUM1 += .QtyUM1 : R!QtyUM2 += .QtyUM2 : R!QtyUM3 += .QtyUM3
                    End If
                    ' Leaving right after a match avoids enumerating Rows after a row was added.
                    ' It also means that JS_DelRow at the end runs only on the no-match path and
                    ' the no-entry path.
                    JS_ActionBar1.MsgClear() : Exit Sub
                End With
            Next
            JS_ActionBar1.MsgSet = "Không tìm thấy Mã trong danh sách mặt hàng."
        Else
            Dim iRow As DataRow = ItemNew()
            With dgvItem
                ' The row just created is taken to be the last one in ItemData. ItemID and QtyUM1
                ' are set through the grid and the remaining fields straight on the row.
                Dim RH = .GetRowHandle(List.ItemData.Rows.Count - 1) : .FocusedRowHandle = RH
                .SetRowCellValue(RH, "ItemID", BarScan1.ItemID)
                .SetRowCellValue(RH, "QtyUM1", BarScan1.QtyUM1) : .IsEnterFocus = False
                .HideEditor()
            End With
            With BarScan1
                iRow.Item("IdentityID") = .IdentityID : iRow.Item("StoreID") = .StoreID
                iRow.Item("LocalID") = .LocalID : iRow.Item("ItemID") = .ItemID()
                iRow.Item("ColorID") = .ColorID : iRow.Item("SizeID") = .SizeID
                iRow.Item("AbcID") = .AbcID : iRow.Item("QtyUM1") = .QtyUM1
                iRow.Item("QtyUM2") = .QtyUM2 : iRow.Item("QtyUM3") = .QtyUM3
            End With : iRow.AcceptChanges()
        End If : JS_DelRow(List.ItemData, "ItemID", "", 4)
    End Sub

    ''' <summary>
    ''' Scanning tools run only while editing (iStatus above 1) and after BefSave(1) passes. Each
    ''' dialog gets a new session ID, and its items are loaded only if it reports at least one scan.
    ''' </summary>
    Private Sub SB_Form(ByVal menuid As String)
        If iStatus <= 1 Then Exit Sub
        If Not BefSave(1) Then Exit Sub
        Select Case menuid
            Case "BC"
                ' Outer clicks are ignored while the barcode popup toggles, and are then allowed
                ' again.
                flpBarcode.Options.CloseOnOuterClick = False
                If flpBarcode.IsPopupOpen Then
                    flpBarcode.HidePopup()
                Else
                    flpBarcode.ShowPopup()
                    With BarScan1
                        .EnableEntry = True : .BranchID = cmbBranchID.Text
                        .TransID2 = List.Trans.TransID : .Setfocus()
                    End With
                End If
                flpBarcode.Options.CloseOnOuterClick = True
            Case "BS"
                Dim frm As New SS.SS_frmScaleItem
                With frm
                    .SessionID = JS_NewID()
                    .TransIV = MenuAllow.MenuID : .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text : .ObjectID1 = slkObjectID.Text : .ObjectID2 = ""
                    .ShowDialog()
                    If .ScanCount > 0 Then List.SessionID = .SessionID : Call BS_Load()
                End With
            Case "SB"
                Dim frm As New SS.SS_frmIdentityRget
                With frm
                    .TransIV = MenuAllow.MenuID : .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text : .ObjectID1 = slkObjectID.Text : .ObjectID2 = ""
                    .StageID = "" : .SessionID = JS_NewID() : .ShowDialog()
                    If .ScanCount > 0 Then List.SessionID = .SessionID : Call SB_Load()
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Any error jumps to L0, which closes the wait form and shows the error text. The returned
    ''' header row, when present, fills the PO and IS numbers before ListInfo loads the items. Rows
    ''' with iItem of 0 or more are recalculated from CostUM, and the others from OrglAmt.
    ''' </summary>
    Private Sub SB_Load()
        On Error GoTo L0 : JS_WaitFormShow()
        Dim R As DataRow = List.ItemSS_Get()
        ' On this single line, both text boxes are set only when a header row was returned.
        If R IsNot Nothing Then txtPOID.Text = R!POID : txtISID.Text = R!RSID
        List.ListInfo(txtPOID.Text, txtISID.Text, "")
        With Calc
            .OrglCalc.OrglID = cmbOrglID.Text : .OrglCalc.OrglRate = nudOrglRate.Value
            For Each R1 As DataRow In List.ItemData.Rows
                .CalcAmt(R1, IIf(R1!iItem >= 0, "CostUM", "OrglAmt"))
            Next
        End With
        dgcItem.DataSource = List.ItemBind : dgcTax.DataSource = List.ItemBind
' L0 is also reached on success, when Err.Number is 0 and so no message is shown.
L0:     JS_WaitFormClose()
        If Err.Number <> 0 Then JS_ActionBar1.MsgSet = Err.Description
    End Sub

    ''' <summary>
    ''' Same flow as SB_Load, except that every row is recalculated by quantity from CostUM.
    ''' </summary>
    Private Sub BS_Load()
        On Error GoTo L0 : JS_WaitFormShow()
        Dim R As DataRow = List.ItemSS_Get()
        If R IsNot Nothing Then txtPOID.Text = R!POID : txtISID.Text = R!RSID
        List.ListInfo(txtPOID.Text, txtISID.Text, "")
        With Calc : .OrglCalc.OrglID = cmbOrglID.Text : .OrglCalc.OrglRate = nudOrglRate.Value
            For Each R1 As DataRow In List.ItemData.Rows
                .CalcQty(R1, "CostUM", True)
            Next
        End With
        dgcItem.DataSource = List.ItemBind : dgcTax.DataSource = List.ItemBind
L0:     JS_WaitFormClose()
        If Err.Number <> 0 Then JS_ActionBar1.MsgSet = Err.Description
    End Sub

    ''' <summary>
    ''' Opens or closes the tools popup over the current detail tab and then enables its buttons.
    ''' For example, at iStatus 1 the loaders are off, while the balance and sum buttons are on. The
    ''' e-invoice button needs print rights, an iInvVatE above 0 and VAT not switched off.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False : flpTools.Options.CloseOnOuterClick = True
        ' On this single line, both the hide and the exit happen only when the popup is already
        ' open.
        If flpTools.IsPopupOpen Then flpTools.HidePopup() : Exit Sub
        flpTools.ShowPopup()
        btnExcel.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("PT1")
        txtPOID.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("PT2")
        btnPOID.Enabled = txtPOID.Enabled : txtISID.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("PT3")
        btnISID.Enabled = txtISID.Enabled : txtPIID.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("PT4")
        btnPIID.Enabled = txtPIID.Enabled : btnPrice.Enabled = Not CanClose AndAlso SetupPM.IsUsePPM
        btnInvE.Enabled = iStatus = 1 AndAlso MenuAllow.IsPrt AndAlso JS_SetupAP.iInvVatE > 0 AndAlso Not chkIsNoneVat.Checked
        btnItemBal.Enabled = iStatus >= 1 : btnDebtBal.Enabled = iStatus >= 1 : btnSum.Enabled = btnItemBal.Enabled
        If txtPOID.Enabled Then txtPOID.Focus()
    End Sub

    ''' <summary>
    ''' Passes the item table and its column names to the sum dialog. After OK while editing, QtyUM
    ''' is taken from whichever unit matches UMID, checked in the order UM3, UM2, UM1. If UMID
    ''' equals both UMID1 and UMID2, QtyUM1 wins. The amounts are then recalculated from CostUM.
    ''' </summary>
    Private Sub btnSum_Click(sender As Object, e As EventArgs) Handles btnSum.Click
        flpTools.Options.CloseOnOuterClick = False : Dim frm As New AP.AP_frmItemSum3
        With frm
            .ItemData = List.ItemData : .FldItemID = "ItemID"
            .FldItemName = "ItemName1" : .FldColorID = "ColorID" : .FldSizeID = "SizeID"
            .FldUMID1 = "UMID1" : .FldUMID2 = "UMID2" : .FldUMID3 = "UMID3"
            .FldQtyUM1 = "QtyUM1" : .FldQtyUM2 = "QtyUM2" : .FldQtyUM3 = "QtyUM3" : .iStatus = iStatus
            If .ShowDialog(Me) = DialogResult.OK Then
                If iStatus >= 2 Then
                    With Calc : .OrglCalc.OrglID = cmbOrglID.Text : .OrglCalc.OrglRate = nudOrglRate.Value
                        For Each R1 As DataRow In List.ItemData.Rows
                            If R1("UMID").Equals(R1("UMID3")) Then R1("QtyUM") = R1("QtyUM3")
                            If R1("UMID").Equals(R1("UMID2")) Then R1("QtyUM") = R1("QtyUM2")
                            If R1("UMID").Equals(R1("UMID1")) Then R1("QtyUM") = R1("QtyUM1")
                            .CalcAmt(R1, "CostUM")
                        Next
                    End With
                End If
            End If
        End With : flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Repeats the button's enable conditions. A successful invoice print reloads the entry with
    ''' ListEdit.
    ''' </summary>
    Private Sub btnInvE_Click(sender As Object, e As EventArgs) Handles btnInvE.Click
        If iStatus <> 1 OrElse chkIsNoneVat.Checked OrElse JS_SetupAP.iInvVatE = 0 OrElse Not MenuAllow.IsPrt Then Exit Sub
        If EV_InvPrint(MenuAllow.Clone, txtMRowID.Text, cmbBranchID.Text) Then List.ListEdit()
    End Sub

    ''' <summary>
    ''' Saves the current items under a new session and then fetches prices for them. If the save
    ''' fails, the popup option is restored and nothing is recalculated.
    ''' </summary>
    Private Sub btnPrice_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnPrice.Click
        If Not BefSave(2) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        With List : .SessionID = JS_NewID()
            If Not .ItemSave() Then flpTools.Options.CloseOnOuterClick = True : Exit Sub
            .ItemPPM_Get() : With Calc : .OrglCalc.OrglID = cmbOrglID.Text : .OrglCalc.OrglRate = nudOrglRate.Value
                For Each R As DataRow In List.ItemData.Rows
                    Calc.CalcQty(R, "CostUM", True)
                Next
            End With
            dgcItem.DataSource = List.ItemBind : dgcTax.DataSource = List.ItemBind
        End With : flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' While editing, the unsaved lines are saved under a new session so the balance covers them.
    ''' When viewing, the entry's own txtMRowID is used as the session.
    ''' </summary>
    Private Sub btnItemBal_Click(sender As Object, e As EventArgs) Handles btnItemBal.Click
        If iStatus > 1 Then
            List.SessionID = JS_NewID() : If Not List.ItemSave() Then Exit Sub
        Else
            List.SessionID = txtMRowID.Text
        End If : flpTools.Options.CloseOnOuterClick = False
        AP_ShowItemBal(List.SessionID, MenuAllow.MenuID) : flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' BefSave is checked only while editing. The debt balance opens view-only for the debt object,
    ''' as at the document date.
    ''' </summary>
    Private Sub btnDebtBal_Click(sender As Object, e As EventArgs) Handles btnDebtBal.Click
        If iStatus > 1 AndAlso Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False : Dim frm As New AP.AP_frmDebtBal
        With frm : .TransID = MenuAllow.MenuID : .BranchID = cmbBranchID.Text
            .iData = cmbiData.Text : .DebtObjID = slkDebtObjID.Text : .DebtObjName = slkDebtObjID.GetColumnValue("ObjectName1", "")
            .DebtAcctID = "%" : .RefDate = cldDocumentDate.DateTime : .IsBal = True : .IsViewOnly = True
            If .ShowDialog() = DialogResult.OK Then

            End If
        End With : flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        ' Items come from the "PID.xlsx" import, and each row is recalculated by quantity from
        ' OrglAmt.
        Dim frm As New Libs.AP_ImportExcel : frm.Excel = "PID.xlsx"
        If frm.ShowDialog() = DialogResult.OK Then
            ' The error handler is set only after the dialog closes, so it covers the import and
            ' the recalculation but not the dialog.
            On Error GoTo L0 : JS_WaitFormShow()
            List.ItemExcel() : With Calc : .OrglCalc.OrglID = cmbOrglID.Text : .OrglCalc.OrglRate = nudOrglRate.Value
                For Each R As DataRow In List.ItemData.Rows
                    .CalcQty(R, "OrglAmt", True)
                Next
            End With : dgcItem.DataSource = List.ItemBind : dgcTax.DataSource = List.ItemBind
L0:         JS_WaitFormClose()
            If Err.Number <> 0 Then JS_ActionBar1.MsgSet = Err.Description
        End If : flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' The PO, IS and PI buttons each stop when JS_ErrorValidate flags their text box. Otherwise
    ''' they use the typed ID as the session and call the matching loader.
    ''' </summary>
    Private Sub btnPOID_Click(sender As Object, e As EventArgs) Handles btnPOID.Click
        If JS_ErrorValidate(txtPOID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False : List.SessionID = txtPOID.Text : Call PO_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnISID_Click(sender As Object, e As EventArgs) Handles btnISID.Click
        If JS_ErrorValidate(txtISID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False : List.SessionID = txtISID.Text : Call IRS_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnPIID_Click(sender As Object, e As EventArgs) Handles btnPIID.Click
        If JS_ErrorValidate(txtPIID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False : List.SessionID = txtPIID.Text : Call PI_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' The PO picker returns both the entry ID, shown in txtPOID, and a separate SessionID, which
    ''' is what PO_Load reads through List.SessionID.
    ''' </summary>
    Private Sub txtPOID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPOID.ButtonClick
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False : Dim frm As New PM_frmReceiveGPO
        With frm : .TransID2 = MenuAllow.MenuID : .ObjectID = slkObjectID.Text
            .OrglID = cmbOrglID.Text : .PODate = cldDocumentDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then txtPOID.Text = .MenuAllow.EntryID : List.SessionID = .SessionID : Call PO_Load()
        End With : flpTools.Options.CloseOnOuterClick = True
    End Sub

End Class
