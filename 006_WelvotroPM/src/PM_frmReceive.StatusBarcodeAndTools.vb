' Drives the receiving form's tool features: enabling controls for each edit status, copying a
' document, loading item rows from barcode scans, scan sessions, price lists and payment entries,
' and opening summary and balance dialogs. Most loaders follow one order: assign a fresh or
' returned ID to List.SessionID, fill List.ItemData through a List method, rerun Calc on every row
' with the current currency and rate, then rebind both grids to List.ItemBind. iStatus (1 browse,
' 2 add, 3 edit) and CanClose gate almost every action. Option Compare Text makes the =
' comparisons on strings below case-insensitive, but the .Equals calls stay case-sensitive.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AP.SYS
Imports Welvotro.AP
Imports Welvotro.CL
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.SS
Imports Welvotro.FR
Imports Welvotro.PM.SYS
Imports Welvotro.EV
Imports DevExpress.XtraCharts

Partial Public Class PM_frmReceive
    Inherits JS_Form

    ''' <summary>
    ''' Runs on every status change and resets control state from scratch: shared locks first, then
    ''' status-specific overrides, then LockInvoiced last so invoice locks win over anything enabled
    ''' here.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        LockControl()

        ' Document list and find bar are usable only when CanClose is true; the editing buttons
        ' take the opposite value.
        dgcList.Enabled = CanClose
        btnCalc.Enabled = Not CanClose
        txtDevAddr.Enabled = Not CanClose

        JS_FindBar1.Enabled = CanClose
        btnRate.Enabled = Not CanClose
        btnPrice.Enabled = Not CanClose

        'Barcode
        BarScan1.EntryID = ""

        If Not JS_SetupAP.IsDual Then
            cmbiData.Enabled = False
        End If

        If Not AP_Shared.SetupIM.IsEntryTime Then
            cldEntryTime.Enabled = False
        End If

        ' Rate stays disabled whenever the currency is VND, in any status; for other currencies it
        ' follows the same rule as the editing buttons.
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)

        'Tab Hang Hoa
        With dgvItem
            ' Grids are read-only in browse (iStatus 1) and editable in add and edit.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsCustomization.AllowSort = CanClose

            ' Filters and sorting are cleared each time, so the item grid shows rows in ItemData
            ' order, which the barcode path relies on when it focuses the last data row.
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        'Tab Thue
        With dgvTax
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsCustomization.AllowSort = CanClose

            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        ' Both tool groups are re-enabled here because the edit branch may have disabled them on
        ' an earlier status change.
        grbTool.Enabled = True
        grbInherits.Enabled = True

        Select Case iStatus
            Case 1 'Browse
            Case 2 'Add
                tabList.SelectedTabPage = pageDoc

                ' When the document number is generated automatically the field is locked and
                ' focus moves to the date instead.
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                If (txtDocumentID.Enabled) Then
                    txtDocumentID.Focus()
                Else
                    cldDocumentDate.Focus()
                End If

            Case 3 'Edit
                tabList.SelectedTabPage = pageDoc

                ' An inherited document keeps its branch, objects, debt account, currency and data
                ' selector fixed.
                If JS_ActionBar1.Info.Inherited > 0 Then
                    cmbBranchID.Enabled = False

                    slkObjectID.Enabled = False
                    slkDebtObjID.Enabled = False
                    cmbDebtAcctID.Enabled = False
                    cmbOrglID.Enabled = False

                    cmbiData.Enabled = False
                End If

                ' Once chkiHadPV is checked, rate, recalculation, VAT option and both tool groups
                ' are locked in edit mode.
                If chkiHadPV.Checked Then
                    nudOrglRate.Enabled = False
                    btnRate.Enabled = False
                    btnCalc.Enabled = False
                    chkIsNoneVat.Enabled = False
                    grbTool.Enabled = False
                    grbInherits.Enabled = False
                End If

                txtDocumentID.Enabled = False
                cldDocumentDate.Focus()

        End Select

        LockInvoiced()
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        ' The clicked menu item's Tag selects the action; with Option Compare Text, "copy" would
        ' also match.
        Dim st As Object = Sender.Tag

        If st = "Copy" Then
            Copy()

        ElseIf st = "Info" Then
            tabList.SelectedTabPage = pageDoc

            Dim frm As New AP_frmItemCard
            With frm
                .TransID = List.Trans.TransID
                .MRowID = txtMRowID.Text
                .ShowDialog(Me)
            End With
        End If
    End Sub


#Region "Copy"

    ''' <summary>
    ''' Ctrl shortcut N starts the same copy as the Copy menu.
    ''' </summary>
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub

    ''' <summary>
    ''' Copy works only from browse with Add allowed; it switches to add mode, copies the list, then
    ''' makes each item row new by blanking RowID.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus <> 1 Then Exit Sub

        tabList.SelectedTabPage = pageDoc

        iStatus = 2
        List.ListCopy()

        ' iLocked is recomputed for every row: FrameID "PA", "PI2" or "PI3" gives 1, anything else
        ' gives 0, so a copied row with FrameID "PI2" stays locked.
        Dim LockID As Byte = 0
        For i As Integer = 0 To List.ItemData.Rows.Count - 1
            LockID = 0
            With List.ItemData.Rows(i)
                .Item("RowID") = ""
                If {"PA", "PI2", "PI3"}.Contains(.Item("FrameID")) Then
                    LockID = 1
                End If

                .Item("iLocked") = LockID
                .EndEdit()
            End With
        Next
    End Sub
#End Region

#Region "Barcode"
    ''' <summary>
    ''' Only entries whose TransID1 is exactly "IR" are handled; the entry ID becomes both the
    ''' session and the visible IR number before rows are reloaded.
    ''' </summary>
    Private Sub BarScan1_EntryLoad() Handles BarScan1.EntryLoad
        If Not BarScan1.TransID1.Equals("IR") Then Exit Sub

        List.SessionID = BarScan1.EntryID

        txtIRID.Text = BarScan1.EntryID
        List.ItemData.Rows.Clear()
        IRS_Load()
        ' Quantities are zeroed after loading so that later scans build the received quantities up
        ' from zero.
        EntryClear()
    End Sub

    ''' <summary>
    ''' Clears the three unit quantities on every row while keeping the other columns.
    ''' </summary>
    Private Sub EntryClear()
        For Each myRow As DataRow In List.ItemData.Rows
            myRow("QtyUM1") = 0
            myRow("QtyUM2") = 0
            myRow("QtyUM3") = 0
        Next
    End Sub

    ''' <summary>
    ''' Applies one scanned item: with an entry loaded it updates or splits the matching row,
    ''' otherwise it appends a new row.
    ''' </summary>
    Private Sub BarScan1_Barcode() Handles BarScan1.ItemLoad
        If BarScan1.ItemID.Equals("") Then Exit Sub

        Dim iRow As DataRow
        If Not BarScan1.EntryID.Equals("") Then
            ' Pending changes are accepted first, so the edits and additions below start from a
            ' clean row state.
            List.ItemData.AcceptChanges()

            For Each myRow As DataRow In List.ItemData.Rows
                With BarScan1
                    If myRow("ItemID").Equals(.ItemID) Then
                        ' A scan with an identity ID on a row that already has quantity goes to a
                        ' new row copied from it; otherwise the row itself is updated. Example: a
                        ' row at 0 scanned with identity "A", qty 1 becomes 1; a second scan with
                        ' identity "B" adds a new row instead.
                        If Not .IdentityID.Equals("") AndAlso myRow("QtyUM1") <> 0 Then
                            iRow = List.ItemData.NewRow
                            JS_CopyRow(myRow, iRow)

                            iRow("IdentityID") = .IdentityID
                            iRow("StoreID") = .StoreID
                            iRow("LocalID") = .LocalID
                            iRow("ItemID") = .ItemID
                            iRow("ColorID") = .ColorID
                            iRow("SizeID") = .SizeID
                            iRow("AbcID") = .AbcID

                            iRow("QtyUM1") = .QtyUM1
                            iRow("QtyUM2") = .QtyUM2
                            iRow("QtyUM3") = .QtyUM3

                            List.ItemData.Rows.Add(iRow)

                        Else
                            myRow("IdentityID") = .IdentityID
                            myRow("StoreID") = .StoreID
                            myRow("LocalID") = .LocalID
                            myRow("ItemID") = .ItemID
                            myRow("ColorID") = .ColorID
                            myRow("SizeID") = .SizeID
                            myRow("AbcID") = .AbcID

                            ' Without an identity ID, repeated scans accumulate: quantity 1
                            ' scanned twice gives 2 on the same row.
                            myRow("QtyUM1") += .QtyUM1
                            myRow("QtyUM2") += .QtyUM2
                            myRow("QtyUM3") += .QtyUM3
                        End If

                        JS_ActionBar1.MsgClear()

                        ' Only the first row with a matching ItemID is used, and returning here
                        ' also stops the For Each after a row was added to the collection it
                        ' enumerates. The trailing JS_DelRow call is skipped on this path.
                        Exit Sub
                    End If
                End With
            Next

            JS_ActionBar1.MsgSet = "Không tìm thấy Mã trong danh sách mặt hàng."

        Else 'New
            iRow = ItemNew()
            With dgvItem
                Dim iRowHandle As Integer
                ' The new row is taken to be the last data row; its data-source index is converted
                ' to a grid handle so the view can focus it and set cells through the grid.
                iRowHandle = .GetRowHandle(List.ItemData.Rows.Count - 1)

                .FocusedRowHandle = iRowHandle

                .SetRowCellValue(iRowHandle, "ItemID", BarScan1.ItemID)
                .SetRowCellValue(iRowHandle, "QtyUM1", BarScan1.QtyUM1)

                .IsEnterFocus = False
                .HideEditor()
            End With

            With BarScan1
                iRow("IdentityID") = .IdentityID
                iRow("StoreID") = .StoreID
                iRow("LocalID") = .LocalID
                iRow("ItemID") = .ItemID
                iRow("ColorID") = .ColorID
                iRow("SizeID") = .SizeID
                iRow("AbcID") = .AbcID

                iRow("QtyUM1") = .QtyUM1
                iRow("QtyUM2") = .QtyUM2
                iRow("QtyUM3") = .QtyUM3
            End With

            ' The values written straight to the row are accepted, so they do not stay pending.
            iRow.AcceptChanges()
        End If

        ' Runs only on the new-row path and when no row matched, since a match returns earlier.
        JS_DelRow(List.ItemData, "ItemID", "", 4)
    End Sub
#End Region

#Region "Bar"
    ''' <summary>
    ''' "Reload" refreshes item lookup data; every other header button Tag is passed to SB_Form as a
    ''' menu ID.
    ''' </summary>
    Private Sub tabEntry_CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabEntry.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Reload"
                Dim frmItem1 As New CL_slkItemList
                frmItem1.DataLoad()

                Item_DataLoad()

            Case Else
                SB_Form(e.Button.Tag)
        End Select
    End Sub

    Private Sub SB_Form(ByVal menuid As String)
        ' Scan tools open only in add or edit mode and only after BefSave(1) passes.
        If iStatus <= 1 OrElse Not BefSave(1) Then Exit Sub

        Select Case menuid
            Case "BC"
                ' Outer-click closing is turned off while the barcode popup is toggled and
                ' restored afterwards.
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

            Case "BS"
                ' Each dialog gets a new session ID; the form adopts that session and reloads
                ' items only when the dialog reports at least one scan.
                Dim frm As New SS_frmScaleItem
                With frm
                    .SessionID = JS_NewID()
                    .TransIV = MenuAllow.MenuID
                    .MenuAllow = MenuAllow.Clone

                    .BranchID = cmbBranchID.Text
                    .ObjectID1 = slkObjectID.Text
                    .ObjectID2 = ""

                    .ShowDialog()

                    If .ScanCount > 0 Then
                        List.SessionID = .SessionID

                        BS_Load()
                    End If
                End With

            Case "SS"
                Dim frm As New SS_frmIdentityWget
                With frm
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

                        ' "SS" and "SB" open different dialogs but both load their results through
                        ' SB_Load.
                        SB_Load()
                    End If
                End With

            Case "SB"
                Dim frm As New SS_frmIdentityRget
                With frm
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
    ''' Loads scanned items from the session, then recalculates each row: iItem of 0 or more is
    ''' priced from CostUM, negative rows from OrglAmt.
    ''' </summary>
    Private Sub SB_Load()
        ' Any error jumps to the label, which closes the wait form and shows the error. The
        ' remaining steps, including the grid rebind, are then skipped.
        Dim sErr As String = ""
        On Error GoTo 1
        JS_WaitFormShow()

        ' A returned row overrides the PO and IR numbers before ListInfo loads with them.
        Dim iRow As DataRow = List.ItemSS_Get()
        If Not iRow Is Nothing Then
            'Tu PO

            txtPOID.Text = iRow("POID")
            txtIRID.Text = iRow("RSID")
        End If

        ' ListInfo uses the text boxes, so values typed there apply when no row came back.
        List.ListInfo(txtPOID.Text, txtIRID.Text, "")
        With Calc
            .OrglCalc.OrglID = cmbOrglID.Text
            .OrglCalc.OrglRate = nudOrglRate.Value

            For Each myRow As DataRow In List.ItemData.Rows
                If myRow("iItem") >= 0 Then
                    .CalcAmt(myRow, "CostUM")
                Else
                    .CalcAmt(myRow, "OrglAmt")
                End If
            Next
        End With


        dgcItem.DataSource = List.ItemBind
        dgcTax.DataSource = List.ItemBind
1:      sErr = Err.Description
        JS_WaitFormClose()
        If sErr <> "" Then XtraMessageBox.Show(sErr)
    End Sub

    ''' <summary>
    ''' Same flow as SB_Load, except every row goes through CalcQty from CostUM whatever its iItem.
    ''' </summary>
    Private Sub BS_Load()
        Dim sErr As String = ""
        On Error GoTo 1
        JS_WaitFormShow()

        Dim iRow As DataRow = List.ItemSS_Get()
        If Not iRow Is Nothing Then
            'Tu PO

            txtPOID.Text = iRow("POID")
            txtIRID.Text = iRow("RSID")
        End If

        List.ListInfo(txtPOID.Text, txtIRID.Text, "")
        With Calc
            .OrglCalc.OrglID = cmbOrglID.Text
            .OrglCalc.OrglRate = nudOrglRate.Value

            For Each myRow As DataRow In List.ItemData.Rows
                .CalcQty(myRow, "CostUM", True)
            Next
        End With


        dgcItem.DataSource = List.ItemBind
        dgcTax.DataSource = List.ItemBind
1:      sErr = Err.Description
        JS_WaitFormClose()
        If sErr <> "" Then XtraMessageBox.Show(sErr)
    End Sub

    ''' <summary>
    ''' The tools popup is attached to the selected detail tab, and its buttons are re-evaluated
    ''' each time it opens.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True

        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()

            ' Excel, multi and get need add or edit mode and PI1 not disabled in Frw; the PO and
            ' IR fields follow the same rule with PI2 and PI3. Example: iStatus 2 with PI1 enabled
            ' turns all three buttons on.
            btnExcel.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("PI1")
            btnMulti.Enabled = btnExcel.Enabled
            btnGet.Enabled = btnExcel.Enabled

            txtPOID.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("PI2")
            btnPOID.Enabled = txtPOID.Enabled

            txtIRID.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("PI3")
            btnIRID.Enabled = txtIRID.Enabled

            btnPA.Enabled = iStatus = 2

            btnItemBal.Enabled = iStatus >= 1
            btnDebtBal.Enabled = iStatus >= 1

            btnSum.Enabled = btnItemBal.Enabled
            ' Reassigns btnPrice each time the popup opens, additionally requiring the IsUsePPM
            ' setup flag.
            btnPrice.Enabled = Not CanClose AndAlso AP_Shared.SetupPM.IsUsePPM

            ' Cash buttons are available only in browse mode with VND currency.
            btnCP.Enabled = iStatus = 1 AndAlso cmbOrglID.Text.Equals("VND")
            btnBP.Enabled = btnCP.Enabled

            If txtPOID.Enabled Then txtPOID.Focus()
        End If
    End Sub
#End Region


#Region "Form"
    ''' <summary>
    ''' Opens a quantity summary over ItemData, naming the columns it should read.
    ''' </summary>
    Private Sub btnSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSum.Click
        flpTools.Options.CloseOnOuterClick = False

        Dim frm As New AP_frmItemSum3
        With frm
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

            ' Only an OK result in add or edit mode copies quantities back into the rows.
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK AndAlso iStatus >= 2 Then
                With Calc
                    .OrglCalc.OrglID = cmbOrglID.Text
                    .OrglCalc.OrglRate = nudOrglRate.Value

                    For Each myRow As DataRow In List.ItemData.Rows
                        ' QtyUM takes the quantity of whichever unit matches UMID; the checks run
                        ' from UMID3 to UMID1, so when several match UMID1 wins. Example: UMID,
                        ' UMID1 and UMID2 all "KG" gives QtyUM1.
                        If myRow("UMID").Equals(myRow("UMID3")) Then
                            myRow("QtyUM") = myRow("QtyUM3")
                        End If
                        If myRow("UMID").Equals(myRow("UMID2")) Then
                            myRow("QtyUM") = myRow("QtyUM2")
                        End If
                        If myRow("UMID").Equals(myRow("UMID1")) Then
                            myRow("QtyUM") = myRow("QtyUM1")
                        End If

                        .CalcAmt(myRow, "CostUM")
                    Next
                End With
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Inheritance runs only after BefSave(1) passes and the dialog returns OK; its entry ID
    ''' becomes the session and is shown in txtMemo2.
    ''' </summary>
    Private Sub btnGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGet.Click
        If Not BefSave(1) Then Exit Sub

        Dim blnExist As Boolean = False
        flpTools.Options.CloseOnOuterClick = False

        Dim frm As New AP_frmItemInherit
        With frm
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                List.SessionID = .EntryID
                txtMemo2.Text = .EntryID
                blnExist = True
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
        ' Loading starts after the popup option is restored, using the data ID from the closed
        ' dialog.
        If blnExist Then Inherit_Load(frm.DataID)
    End Sub
#End Region

#Region "Price"
    ''' <summary>
    ''' Needs BefSave(2); the current items are saved under a new session so the price lookup can
    ''' read them.
    ''' </summary>
    Private Sub btnPrice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrice.Click
        If Not BefSave(2) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        With List
            .SessionID = JS_NewID()
            ' If saving fails the popup option is restored before leaving, since it was already
            ' switched off.
            If Not .ItemSave() Then
                flpTools.Options.CloseOnOuterClick = True
                Exit Sub
            End If

            .ItemPPM_Get()
        End With

        With Calc
            .OrglCalc.OrglID = cmbOrglID.Text
            .OrglCalc.OrglRate = nudOrglRate.Value

            For Each myRow As DataRow In List.ItemData.Rows
                .CalcQty(myRow, "CostUM", True)
            Next
        End With

        dgcItem.DataSource = List.ItemBind
        dgcTax.DataSource = List.ItemBind

        flpTools.Options.CloseOnOuterClick = True
    End Sub
#End Region

#Region "PA"
    ''' <summary>
    ''' Both cash buttons go through Cash, differing only in the code passed.
    ''' </summary>
    Private Sub btnBP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBP.Click
        Cash("BP")
    End Sub
    Private Sub btnCP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCP.Click
        Cash("CP")
    End Sub

    Private Sub btnItemBal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemBal.Click
        ' In add or edit the unsaved rows are stored under a new session first; in browse the
        ' saved document's MRowID serves as the session.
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

    ''' <summary>
    ''' The debt balance dialog is view-only, and its result is not used.
    ''' </summary>
    Private Sub btnDebtBal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDebtBal.Click
        If iStatus > 1 AndAlso Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        Dim frm As New AP_frmDebtBal
        With frm
            .TransID = MenuAllow.MenuID

            .BranchID = cmbBranchID.Text
            .iData = cmbiData.Text
            .DebtObjID = slkDebtObjID.Text
            .DebtObjName = slkDebtObjID.GetColumnValue("ObjectName1", "")
            .DebtAcctID = "%"

            .RefDate = cldDocumentDate.DateTime
            .IsBal = True
            .IsViewOnly = True

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Builds item rows from the PA dialog: on OK the session is adopted, SysID is set to "PA",
    ''' rows are fetched and each is recalculated from OrglAmt.
    ''' </summary>
    Private Sub btnPA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPA.Click
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        Dim frm As New PM_frmReceivePA
        With frm
            .SessionID = JS_NewID()
            .MenuAllow = MenuAllow.Clone

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                JS_WaitFormShow()

                List.SessionID = .SessionID
                List.ListSet("SysID", "PA")

                '.Amount --> Số dư
                '.VatID --> Thuế
                '.iAllo --> Chiết khấu (Tỷ lệ tiền thuế)
                List.ItemPA_Get(.Amount, .VatID, .iAllo, IIf(cmbOrglID.Text.Equals("VND"), 0, 2))

                With Calc
                    .OrglCalc.OrglID = cmbOrglID.Text
                    .OrglCalc.OrglRate = nudOrglRate.Value

                    For Each myRow As DataRow In List.ItemData.Rows
                        .CalcQty(myRow, "OrglAmt", True)
                    Next
                End With


                dgcItem.DataSource = List.ItemBind
                dgcTax.DataSource = List.ItemBind

                JS_WaitFormClose()
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

#End Region

End Class
