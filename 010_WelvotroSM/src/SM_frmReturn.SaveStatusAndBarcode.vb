' Handles the return form's save, undo, copy and status-change actions, barcode and identity-scan
' input, and the tools popup buttons. Most actions read and change the shared List object (the
' document header and its ItemData rows) and the iStatus mode: the Undo cases mark 2 as new and 3
' as edit, 1 leaves the grids read-only, and 0 is set once the last row is undone. Saving runs in
' a fixed order: BefSave, the item save under a fresh session ID, detail reload and checks, the
' delivery save, ComSave, and finally ListSave. Scans and price loads fill ItemData, recalculate
' amounts through CalcSM and rebind both grids.
Option Compare Text

Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports Welvotro.AP
Imports Welvotro.Libs

Partial Public Class SM_frmReturn
    Inherits JS_Form

    ''' <summary>
    ''' Every step returns early on failure, so later saves never run after an earlier one fails.
    ''' ItemSave, ItemSPR_Get, DevSave, ComSave and ListSave signal failure with False. ListErrors,
    ''' ItemErrors and ItemLimitRS signal it with True.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave(0) = False Then Exit Sub

        ' SM points at the form's List object, so setting SM to Nothing later only drops this
        ' local reference.
        Dim SM As SM_clsDelivery = List
        ' The items are saved under a new session ID so the checks below read exactly the lines
        ' just saved.
        SM.SessionID = JS_NewID()
        If SM.ItemSave = False Then Exit Sub
        'Dev
        DetailLoad(True)
        If SM.ListErrors Then Exit Sub
        If SM.ItemErrors Then Exit Sub
        If SM.ItemLimitRS Then Exit Sub
        If SM.ItemSPR_Get = False Then Exit Sub

        SM = Nothing
        'GA
        With Dev
            ' Dev takes the same session ID as List, which ties the delivery record to this save's
            ' item lines.
            .SessionID = List.SessionID
            .MRowID = txtMRowID.Text
            .TransID = MenuAllow.MenuID
            ' iSave passes the current mode on to the delivery save, so it knows whether the
            ' document is new or edited.
            .iSave = iStatus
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
            ' If the delivery save fails, the method returns before ComSave and ListSave, and
            ' iStatus keeps its edit value.
            If .DevSave = False Then Return
        End With

        'Com
        Dim mySM As SM_clsDelivery = List
        If mySM.ComSave = False Then Exit Sub

        If mySM.ListSave Then

            ' The form drops back to mode 1 only after ListSave succeeds, and ListEdit then
            ' rebinds the saved record.
            iStatus = 1
            mySM.ListEdit()

            ' RunWorkerAsync throws if bgrWorker is still busy from a previous run.
            bgrWorker.RunWorkerAsync()

            ' Only message mode 1 shows the entry message for the saved MRowID. Mode 2 does
            ' nothing here.
            Select Case List.Trans.iMsg
                Case 1
                    Dim Para As New JS_ParaFR
                    With Para
                        .MenuID = MenuAllow.MenuID
                        .BranchID = JS_BranchID
                        .MRowID = txtMRowID.Text
                    End With
                    Func.AP_ShowEntryMsg(Para, tabList)

                Case 2
            End Select
        End If


        mySM = Nothing
    End Sub

    ''' <summary>
    ''' Undo is acted on only in modes 2 and 3. DetailLoad(False) runs in every mode, including 0
    ''' and 1.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2 'New
                ' The new record at the action bar's position is removed. AcceptChanges then
                ' commits every pending change in ListData, not just this removal.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                ' Mode 0 follows when no record is left. Otherwise the form returns to viewing the
                ' remaining ones.
                If List.ListCount() < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3 'Edit
                ' RejectChanges restores the values last accepted for each row, and ListEdit
                ' rebinds the form to them.
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        'Dev
        DetailLoad(False)
    End Sub

    ''' <summary>
    ''' Grids are editable only in modes above 1. Sorting is allowed only while CanClose is true,
    ''' and filters and sorting are reset on every change of mode.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()

        'Lock and Reset to ActionBar
        flpTools.HidePopup()

        ControlLock()
        'DM
        With dgvItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        'GA
        With dgvAcct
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
                tabCommon.SelectedTabPage = pageGeneral
                tabDetail.SelectedTabPage = pageItem
                ' A new document's ID can be typed only when the transaction does not number
                ' documents automatically. Otherwise focus goes to the date field.
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                cmbPaymentID.Enabled = Not AP_Shared.SetupDM.IsDenyTerm
                If txtDocumentID.Enabled Then
                    txtDocumentID.Focus()
                Else
                    cldDocumentDate.Focus()
                End If

            Case 3
                tabList.SelectedTabPage = pageDoc
                cmbPaymentID.Enabled = Not AP_Shared.SetupDM.IsDenyTerm
                ' An edited document keeps its existing ID, so that field stays locked in mode 3.
                txtDocumentID.Enabled = False
                cldDocumentDate.Focus()
        End Select

        'Link
        LockInvoiced()
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        ' Under Option Compare Text, the "Copy" tag matches regardless of letter case.
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            Case Keys.N : Copy()
        End Select
    End Sub

    ''' <summary>
    ''' The document tab is selected before the mode check, so the tab switches even when no copy
    ''' follows. Copying works only from mode 1 and moves the form to mode 2.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        If iStatus <> 1 Then Exit Sub

        iStatus = 2
        List.ListCopy()

        Dim bytLock As Byte = 0
        ' Each copied item row loses its RowID, so it is stored as a new line. bytLock is reset on
        ' every pass, so a FrameID of "ST3" gives iLocked 1 and "ST1" gives 0.
        For I = 0 To List.ItemData.Rows.Count - 1
            bytLock = 0
            With List.ItemData.Rows(I)
                .Item("RowID") = ""
                ' Enumerable.Contains compares with the default string comparer, so this match is
                ' case-sensitive despite Option Compare Text.
                If {"ST2", "ST3", "ST4"}.Contains(.Item("FrameID")) Then bytLock = 1
                .Item("iLocked") = bytLock
                .EndEdit()
            End With
        Next

    End Sub

    Private Sub tabCommon_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabCommon.CustomHeaderButtonClick
        ' The header button's tag is the menu code that SB_Form switches on: "BC", "SS" or "SB".
        SB_Form(CType(e.Button, DevExpress.XtraEditors.Controls.EditorButton).Tag)
    End Sub

    Private Sub BarScan1_EntryLoad() Handles BarScan1.EntryLoad
        ' Only an entry scanned with transaction ID "IR" is loaded. The item rows are cleared
        ' before IR_Load and their quantities zeroed afterwards, so later item scans fill them in.
        If Not BarScan1.TransID1.Equals("IR") Then Exit Sub
        List.SessionID = BarScan1.EntryID
        txtIRID.Text = BarScan1.EntryID
        List.ItemData.Rows.Clear()
        IR_Load()
        EntryClear()

    End Sub
    ''' <summary>
    ''' Only the three quantity columns are reset. Every other column loaded from the entry keeps
    ''' its value.
    ''' </summary>
    Private Sub EntryClear()
        Dim mRowFetch As DataRow
        For Each mRowFetch In List.ItemData.Rows
            mRowFetch.Item("QtyUM1") = 0
            mRowFetch.Item("QtyUM2") = 0
            mRowFetch.Item("QtyUM3") = 0
        Next


    End Sub
    ''' <summary>
    ''' With an entry loaded, the scan must match an existing row by ItemID. Without an entry, each
    ''' scan adds a new row.
    ''' </summary>
    Private Sub BarScan1_Barcode() Handles BarScan1.ItemLoad
        If BarScan1.ItemID.Equals("") Then Exit Sub
        If Not BarScan1.EntryID.Equals("") Then
            Dim mRowFetch As DataRow
            List.ItemData.AcceptChanges()

            For Each mRowFetch In List.ItemData.Rows
                With BarScan1
                    ' Only the first row with the scanned ItemID is used.
                    If Not mRowFetch.Item("ItemID").Equals(.ItemID) Then Continue For

                    ' A scan that has an IdentityID on a row whose QtyUM1 is already non-zero adds
                    ' a copy of that row for the new identity. For example, a row at 0 after
                    ' EntryClear takes the first scan of 1 into that row, and a second identity
                    ' scan adds a new row with QtyUM1 1. Scans without an identity keep adding to
                    ' the first matching row.
                    If Not .IdentityID.Equals("") AndAlso mRowFetch.Item("QtyUM1") <> 0 Then
                        Dim mRow As DataRow = List.ItemData.NewRow
                        JS_CopyRow(mRowFetch, mRow)
                        mRow.Item("IdentityID") = .IdentityID
                        mRow.Item("StoreID") = .StoreID
                        mRow.Item("LocalID") = .LocalID
                        mRow.Item("ItemID") = .ItemID
                        mRow.Item("ColorID") = .ColorID
                        mRow.Item("SizeID") = .SizeID
                        mRow.Item("AbcID") = .AbcID
                        mRow.Item("QtyUM1") = .QtyUM1
                        mRow.Item("QtyUM2") = .QtyUM2
                        mRow.Item("QtyUM3") = .QtyUM3
                        List.ItemData.Rows.Add(mRow)


                    Else
                        With mRowFetch
                            .Item("IdentityID") = BarScan1.IdentityID
                            .Item("StoreID") = BarScan1.StoreID
                            .Item("LocalID") = BarScan1.LocalID
                            .Item("ItemID") = BarScan1.ItemID
                            .Item("ColorID") = BarScan1.ColorID
                            .Item("SizeID") = BarScan1.SizeID
                            .Item("AbcID") = BarScan1.AbcID
                            .Item("QtyUM1") += BarScan1.QtyUM1
                            .Item("QtyUM2") += BarScan1.QtyUM2
                            .Item("QtyUM3") += BarScan1.QtyUM3
                        End With

                    End If
                    JS_ActionBar1.MsgClear()
                    ' The method exits right after changing one row. This is also needed because
                    ' the loop is enumerating ItemData.Rows, which the Add above changes.
                    Exit Sub
                End With
            Next
            JS_ActionBar1.MsgSet = "Không tìm thấy Mã trong danh sách mặt hàng."

        Else
            ' Rows with an empty ItemID are removed before a new row is added, and again at the
            ' end.
            JS_DelRow(List.ItemData, "ItemID", "", 4)

            Dim mRow As DataRow = ItemNew()
            With dgvItem
                ' The grid focuses the handle of the last data row and sets ItemID and QtyUM1
                ' through the grid. The row object itself is then filled from the scan.
                Dim RowHandle As Integer = .GetRowHandle(List.ItemData.Rows.Count - 1)
                .FocusedRowHandle = RowHandle

                .SetRowCellValue(RowHandle, "ItemID", BarScan1.ItemID)
                .SetRowCellValue(RowHandle, "QtyUM1", BarScan1.QtyUM1)


                .IsEnterFocus = False
                .HideEditor()
            End With

            With BarScan1
                mRow.Item("IdentityID") = .IdentityID
                mRow.Item("StoreID") = .StoreID
                mRow.Item("LocalID") = .LocalID
                mRow.Item("ItemID") = .ItemID
                mRow.Item("ColorID") = .ColorID
                mRow.Item("SizeID") = .SizeID
                mRow.Item("AbcID") = .AbcID
                mRow.Item("QtyUM1") = .QtyUM1
                mRow.Item("QtyUM2") = .QtyUM2
                mRow.Item("QtyUM3") = .QtyUM3

            End With

            ' AcceptChanges marks the new row as unchanged, so it carries no pending edits.
            mRow.AcceptChanges()

        End If
        JS_DelRow(List.ItemData, "ItemID", "", 4)

    End Sub

    Private Sub SB_Form(menuid As String)
        ' The tools here act only while a document is being added or edited, and only after
        ' BefSave(1) passes.
        If iStatus <= 1 Then Exit Sub
        If Not BefSave(1) Then Exit Sub

        Select Case menuid
            Case "BC"
                ' Outer-click closing is turned off while the barcode popup is toggled, then
                ' turned back on.
                flpBarcode.Options.CloseOnOuterClick = False
                If flpBarcode.IsPopupOpen Then
                    flpBarcode.HidePopup()
                Else
                    flpBarcode.ShowPopup()
                    With BarScan1
                        .EnableEntry = True
                        .BranchID = cmbBranchID.Text
                        .TransID2 = List.Trans.TransID
                        .SetFocus()
                    End With
                End If
                flpBarcode.Options.CloseOnOuterClick = True
            Case "SS"
                Dim Frm As New SS.SS_frmIdentityWget
                With Frm
                    .TransIV = MenuAllow.MenuID
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .ObjectID1 = slkObjectID.Text
                    .ObjectID2 = ""
                    .StageID = ""
                    .SessionID = JS_NewID()
                    .ShowDialog()
                    ' Scanned identities are loaded only if the dialog recorded at least one scan.
                    ' The form's List then takes over the dialog's session ID so SB_Load can read
                    ' those scans.
                    If .ScanCount > 0 Then
                        List.SessionID = .SessionID
                        SB_Load()
                    End If
                End With
                Frm.Dispose()
            Case "SB"
                Dim Frm As New SS.SS_frmIdentityRget
                With Frm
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
                Frm.Dispose()
        End Select
    End Sub

    Private Sub SB_Load()
        ' Any error in this procedure jumps to ErrorTrap, which closes the wait form before
        ' showing the message.
        On Error GoTo ErrorTrap
        JS_WaitFormShow()

        ' When the scanned session returns a row, its SOID and RSID fill the reference boxes,
        ' which ListInfo then uses together with SIID.
        Dim Rw As DataRow = List.ItemSS_Get
        If Rw IsNot Nothing Then
            txtSOID.Text = Rw.Item("SOID")
            txtIRID.Text = Rw.Item("RSID")
        End If

        List.ListInfo(txtSOID.Text, txtIRID.Text, txtSIID.Text)

        With CalcSM
            .OrglCalc.OrglID = cmbOrglID.Text
            .OrglCalc.OrglRate = nudOrglRate.Value
            For Each mRowFetch As DataRow In List.ItemData.Rows
                With mRowFetch
                    ' A default account or project ID replaces the row's value only when the
                    ' default is not empty.
                    If Not AP_Shared.DefaultSM.OffAcctID.Equals("") Then .Item("OffAcctID") = AP_Shared.DefaultSM.OffAcctID
                    If Not AP_Shared.DefaultSM.RetnAcctID.Equals("") Then .Item("SaleAcctID") = AP_Shared.DefaultSM.RetnAcctID
                    If Not AP_Shared.DefaultSM.DisAcctID.Equals("") Then .Item("DisAcctID") = AP_Shared.DefaultSM.DisAcctID

                    If Not AP_Shared.DefaultSM.ProjID.Equals("") Then .Item("ProjID") = AP_Shared.DefaultSM.ProjID
                End With
                ' Rows with iItem above 0 are recalculated from the unit price. All other rows are
                ' recalculated from the original amount.
                If mRowFetch.Item("iItem") > 0 Then
                    .CalcAmt(mRowFetch, "UnitUM")
                Else
                    .CalcAmt(mRowFetch, "OrglAmt")
                End If
            Next
        End With

        ' Both grids are bound to the same ItemBind, so the item and accounting tabs show the same
        ' rows.
        dgcItem.DataSource = List.ItemBind
        dgcAcct.DataSource = List.ItemBind
        JS_WaitFormClose()
        Exit Sub


ErrorTrap:
        JS_WaitFormClose()
        MsgBox(Err.Description)
    End Sub


    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True

        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            ' The electronic invoice button needs mode 1, print rights, a positive iInvVatE
            ' setting and a document not flagged as non-VAT.
            btnInvE.Enabled = iStatus = 1 AndAlso MenuAllow.IsPrt AndAlso
                                    JS_Common.JS_SetupAP.iInvVatE > 0 AndAlso Not chkIsNoneVat.Checked

            txtSIID.Enabled = iStatus >= 2 AndAlso JS_ActionBar1.Info.Inherited = 0 'Neu tu sinh thi khong Update
            btnSIID.Enabled = txtSIID.Enabled
            txtSOID.Enabled = txtSIID.Enabled
            btnSOID.Enabled = txtSIID.Enabled
            txtIRID.Enabled = txtSIID.Enabled
            btnIRID.Enabled = txtSIID.Enabled
            btnExcel.Enabled = txtSIID.Enabled
            ' The work order button is usable only while viewing a saved document, while the
            ' balance buttons are usable from mode 1 up.
            btnWO.Enabled = iStatus = 1
            btnItemBal.Enabled = iStatus >= 1
            btnDebtBal.Enabled = iStatus >= 1

            btnPrice.Enabled = Not CanClose AndAlso AP_Shared.SetupSM.IsUseSPM
            btnDis.Enabled = Not CanClose AndAlso AP_Shared.SetupSM.IsUseSPD
        End If
    End Sub

    Private Sub btnItemBal_Click(sender As Object, e As EventArgs) Handles btnItemBal.Click
        ' In modes 2 and 3, the unsaved lines are first saved under a new session so the balance
        ' window sees them. In mode 1, the document's MRowID is used as the session.
        If iStatus > 1 Then
            List.SessionID = JS_NewID()
            If Not List.ItemSave() Then Exit Sub
        Else
            List.SessionID = txtMRowID.Text
        End If
        flpTools.Options.CloseOnOuterClick = False
        Func.AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnDebtBal_Click(sender As Object, e As EventArgs) Handles btnDebtBal.Click
        ' BefSave(1) is checked only while editing. A saved document opens the read-only debt
        ' balance view directly.
        If iStatus > 1 AndAlso Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        Dim Frm As New AP_frmDebtBal
        With Frm
            .TransID = MenuAllow.MenuID
            .BranchID = cmbBranchID.Text
            .iData = cmbiData.Text
            .DebtObjID = slkDebtObjID.Text
            .DebtObjName = slkDebtObjID.GetColumnValue("ObjectName1", "")
            .DebtAcctID = "%"
            .RefDate = cldDocumentDate.DateTime
            .IsBal = True
            .IsViewOnly = True
            If .ShowDialog = DialogResult.OK Then
            End If
        End With
        Frm.Dispose()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' The window opens only for a saved document in mode 1 and receives its ID, date and debt
    ''' fields. Its menu ID is set to "WI".
    ''' </summary>
    Private Sub btnWO_Click(sender As Object, e As EventArgs) Handles btnWO.Click
        If iStatus <> 1 Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        Dim Frm As New WM.WM_frmNormSI
        With Frm
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.MenuID = "WI"
            .BranchID = cmbBranchID.Text

            .iData = cmbiData.Text
            .SIMRowID = txtMRowID.Text
            .SIID = txtDocumentID.Text
            .SIDate = cldDocumentDate.DateTime

            .DebtObjID = slkDebtObjID.Text 'CustomerID
            .ObjectName = txtObjectName.Text
            .DebtID = txtDebtID.Text
            .RefID = txtRefID.Text
            .DebtAcctID = txtDebtAcctID.Text
            .ShowDialog(Me)
        End With
        Frm.Dispose()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnPrice_Click(sender As Object, e As EventArgs) Handles btnPrice.Click
        ' If BefSave(2) fails, the method leaves before outer-click closing is turned off.
        If BefSave(2) = False Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        ' myClass is bracketed because MyClass is a Visual Basic keyword.
        Dim [myClass] As SM_clsDelivery = List
        [myClass].SessionID = JS_NewID()
        ' If ItemSave fails, nothing is reloaded and the popup stays open. After SPM_Load, every
        ' row is recalculated from its unit price and the grids are rebound.
        If [myClass].ItemSave = False Then
        Else
            [myClass].SPM_Load()
            [myClass] = Nothing

            With CalcSM
                .OrglCalc.OrglID = cmbOrglID.Text
                .OrglCalc.OrglRate = nudOrglRate.Value
                For Each mRowFetch As DataRow In List.ItemData.Rows
                    .CalcAmt(mRowFetch, "UnitUM")
                Next
            End With

            dgcItem.DataSource = List.ItemBind
            dgcAcct.DataSource = List.ItemBind
            flpTools.HidePopup()
        End If

        flpTools.Options.CloseOnOuterClick = True
    End Sub

End Class
