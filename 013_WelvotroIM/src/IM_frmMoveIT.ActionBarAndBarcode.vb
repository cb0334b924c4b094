' Runs the toolbar actions of an inventory move document form (add, edit, delete, save, undo,
' print, copy) and loads item lines from barcode scans, scan dialogs and other entries. iStatus
' holds the mode: 0 with no records, 1 browsing, 2 adding, 3 editing; StatusChanged re-enables
' controls from it after each change. Each "Bef" handler runs before its matching action, and
' setting sender.Tag to "Deny" stops that action. Saving is a chain (BefSave, ItemSave, IV balance
' check, Dev delivery save, ListSave) that shares one new List.SessionID and stops at the first
' failure. Option Compare Text makes = and Select Case string tests case-insensitive, but the
' .Equals and Contains calls stay case-sensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports Welvotro.Libs
Imports Welvotro.SS
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.CL
Imports DevExpress.XtraTab.ViewInfo

Partial Public Class IM_frmMoveIT
    Inherits JS_Form

#Region "Action Bar"

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The grid filter is switched off so it cannot hide the row being added.
        dgvList.ActiveFilterEnabled = False
        iStatus = 2

        Dim objRow As DataRow = List.ListAdd
        objRow.Item("iOffset") = 0

        ' Clears the detail area for the new row before SetActionBar refreshes the buttons.
        DetailLoad(False)
        SetActionBar()

    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        ' On the document tab the detail is reloaded first, so the balance check below reads the
        ' current entry.
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()

        ' A Deny set earlier is kept; otherwise IV.IsOverBal2 runs for this menu, row and iData,
        ' and a True result denies the delete.
        If sender.Tag.Equals("Deny") Then Exit Sub
        With IV
            .TransID = MenuAllow.MenuID
            .MRowID = txtMRowID.Text
            .iData = cmbiData.Text
            If .IsOverBal2 Then
                sender.Tag = "Deny"
            End If
        End With

    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub

        ' The ID is read before deletion so the alert can still name the removed document once the
        ' position moves.
        Dim sDocID As String = txtDocumentID.Text
        If List.ListDel Then
            ' PositionOld is the position before the action. AcceptChanges keeps the removed row
            ' from staying in ListData as a pending delete.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            ' Mode drops to 0 only when the last record is gone; otherwise browsing resumes.
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' The same index now holds the next row. Example: the fifth of five rows is removed,
            ' PositionOld 4 is not below the new count 4, so the cursor moves to the last row.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            If iStatus = 0 Then DetailLoad(False)

            JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", sDocID), "Thông báo . . .")

        End If

    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()

    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub

        ' Mode 3 is set after ListEdit. iApp is forced to 3 only when the transaction type has
        ' IsApp False.
        List.ListEdit()
        iStatus = 3
        Dim drList As DataRow = List.ListPosition
        With drList
            If Not List.Trans.IsApp Then
                .Item("iApp") = 3
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        ' Func.ListPrt builds the print session from the grid and this MRowID, and ListPrint then
        ' uses that session.
        List.SessionID = Func.ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint(MenuAllow.Clone)

    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()

    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' BefSave(0) is the full validation. Any failure below exits without reaching ListSave, so
        ' the header is not saved.
        If BefSave(0) Then
            With List
                ' This one session ID ties together the item save, the balance check, the delivery
                ' save and the final ListSave.
                .SessionID = JS_NewID()
                If .ItemSave() Then
                    ' Detail is reloaded after ItemSave and before the error and limit checks, so
                    ' those results show in the grid even when the save stops.
                    DetailLoad(True)
                    If .ItemErrors Then Exit Sub
                    If .ItemLimit Then Exit Sub
                Else
                    Exit Sub
                End If
            End With

            With IV
                .SessionID = List.SessionID
                .TransID = MenuAllow.MenuID
                .MRowID = txtMRowID.Text
                ' JS_IsNull falls back to 1 for iData, whereas the delete check passes
                ' cmbiData.Text unchanged.
                .iData = JS_IsNull(cmbiData.Text, 1)
                If .IsOverBal1 Then Exit Sub
            End With

            With Dev
                .SessionID = List.SessionID
                .TransID = MenuAllow.MenuID
                ' iSave carries the current mode (2 add, 3 edit). Invoice name and tax code come
                ' from columns of the second object lookup.
                .iSave = iStatus
                .MRowID = txtMRowID.Text
                .DevTruckID = slkDevTruckID.Text
                .DevShipper = txtDevShipper.Text
                .DevReceiver = txtDevReceiver.Text
                .DevDriver = txtDevDriver.Text
                .DevAddr = txtDevAddr.Text
                .DevTel = txtDevTel.Text
                .DevWeigh = txtDevWeigh.Text
                .DevTruck = txtDevTruck.Text
                .InvName = slkObjectID2.GetColumnValue("ObjectName1", "")
                .InvCode = slkObjectID2.GetColumnValue("TaxCode", "")
                .InvSeri = txtInvSeri.Text
                .InvNo = txtInvNo.Text
                .InvDate = cldDocumentDate.DateTime
                If Not .DevSave Then Exit Sub
            End With

            With List
                .SessionID = List.SessionID
                If .ListSave Then
                    ' After a successful save the record re-enters edit binding, browsing resumes,
                    ' and the background worker starts. RunWorkerAsync throws if the worker is
                    ' still busy from an earlier save.
                    .ListEdit()
                    iStatus = 1

                    bgrWorker.RunWorkerAsync()

                    ' The entry message dialog is shown only when the transaction type sets iMsg.
                    If .Trans.iMsg Then
                        Dim para As New JS_ParaFR
                        With para
                            .MenuID = MenuAllow.MenuID
                            .BranchID = JS_BranchID
                            .MRowID = txtMRowID.Text
                        End With

                        Func.AP_ShowEntryMsg(para, tabList)
                    End If

                End If
            End With

        End If

    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an add drops the unsaved row at the current position. Undoing an edit rejects
        ' every pending change in ListData. Other modes just reload the detail.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

                iStatus = IIf(List.ListCount < 1, 0, 1)

            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()

                iStatus = 1

        End Select

        DetailLoad(False)

    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()

        LockControl()
        ' CanClose splits the controls into two sets: the grid, find bar and item sorting follow
        ' it, while the calc button and delivery fields take its opposite.
        dgcList.Enabled = CanClose
        btnCalc.Enabled = Not CanClose
        JS_FindBar1.Enabled = CanClose
        ' Clearing EntryID means the next barcode scan goes down the new-row path until an entry
        ' is loaded again.
        BarScan1.EntryID = ""
        btnInv.Enabled = iStatus = 2

        txtDevAddr.Enabled = Not CanClose
        txtDevReceiver.Enabled = Not CanClose
        ' These two run after LockControl, so setup flags keep the dual-data selector and entry
        ' time disabled whatever mode is set.
        If Not JS_SetupAP.IsDual Then cmbiData.Enabled = False
        If Not SetupIM.IsEntryTime Then cldEntryTime.Enabled = False

        With dgvItem
            ' Item lines are editable only while adding or editing. Filters and sorting are reset
            ' on every mode change.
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
                ' A new document ID can be typed only when the transaction is not auto-numbered;
                ' focus goes to the first editable field.
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                If txtDocumentID.Enabled Then
                    txtDocumentID.Focus()
                Else
                    cldDocumentDate.Focus()
                End If

            Case 3
                tabList.SelectedTabPage = pageDoc
                ' While editing, the document ID stays locked.
                txtDocumentID.Enabled = False
                cldDocumentDate.Focus()

        End Select

    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()

        End Select

    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' The N shortcut from the action bar runs the same copy as the Copy menu item.
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    Private Sub Copy()
        ' Copy needs Add permission and a loaded record (iStatus above 0).
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus <= 0 Then Exit Sub

        tabList.SelectedTabPage = pageDoc
        Me.iStatus = 2

        List.ListCopy()

        ' RowID is blanked on every copied line. Lines linked to an IRS or SOD source row skip the
        ' unlock, so they keep their iLocked value; all others are unlocked.
        For i As Integer = 0 To List.ItemData.Rows.Count - 1
            With List.ItemData.Rows(i)
                .Item("RowID") = ""
                If Not JS_IsNull(.Item("IRSRowID"), "").Equals("") Then
                    Continue For
                ElseIf Not JS_IsNull(.Item("SODRowID"), "").Equals("") Then
                    Continue For
                End If

                .Item("iLocked") = 0
                .EndEdit()
            End With
        Next

    End Sub
#End Region

#Region "Barcode"
    Private Sub BarScan1_EntryLoad() Handles BarScan1.EntryLoad
        ' Only IR and IS entries are accepted. Contains compares case-sensitively here.
        If Not {"IR", "IS"}.Contains(BarScan1.TransID1) Then Exit Sub

        List.SessionID = BarScan1.EntryID
        ' Existing lines are cleared before the entry's lines load under SessionID = EntryID.
        List.ItemData.Rows.Clear()

        If BarScan1.TransID1.Equals("IR") Then
            txtIRID.Text = BarScan1.EntryID
            IR_Load()
        ElseIf BarScan1.TransID1.Equals("IS") Then
            txtISID.Text = BarScan1.EntryID
            IS_Load()
        End If

        ' Quantities are zeroed after loading, so scans of this entry add up from 0 rather than
        ' the entry's own amounts.
        EntryClear()
    End Sub

    Private Sub EntryClear()
        For Each row As DataRow In List.ItemData.Rows
            row.Item("QtyUM1") = 0
            row.Item("QtyUM2") = 0
            row.Item("QtyUM3") = 0
        Next
    End Sub

    ''' <summary>
    ''' With an entry loaded, a scan updates the first line with a matching ItemID; with no entry,
    ''' it appends a new line.
    ''' </summary>
    Private Sub BarScan1_Barcode() Handles BarScan1.ItemLoad
        If BarScan1.ItemID.Equals("") Then Exit Sub

        If Not BarScan1.EntryID.Equals("") Then
            List.ItemData.AcceptChanges()

            For Each row As DataRow In List.ItemData.Rows
                With BarScan1
                    If Not row.Item("ItemID").Equals(.ItemID) Then Continue For

                    ' A scan carrying an IdentityID adds a separate line once the matched line
                    ' already has quantity. Example: the line holds QtyUM1 0, so the first scan
                    ' fills it; the second scan adds a copy with its own identity.
                    If Not .IdentityID.Equals("") AndAlso row.Item("QtyUM1") <> 0 Then
                        Dim newRow As DataRow = List.ItemData.NewRow
                        JS_CopyRow(row, newRow)

                        newRow.Item("IdentityID") = .IdentityID
                        ' IS scans set the source store and location (StoreID1/LocalID1); IR scans
                        ' set the destination (StoreID2/LocalID2).
                        If BarScan1.TransID1.Equals("IS") Then
                            newRow.Item("StoreID1") = .StoreID
                            newRow.Item("LocalID1") = .LocalID
                        Else
                            newRow.Item("StoreID2") = .StoreID
                            newRow.Item("LocalID2") = .LocalID
                        End If
                        newRow.Item("ItemID") = .ItemID
                        newRow.Item("ColorID") = .ColorID
                        newRow.Item("SizeID") = .SizeID
                        newRow.Item("AbcID") = .AbcID

                        newRow.Item("QtyUM1") = .QtyUM1
                        newRow.Item("QtyUM2") = .QtyUM2
                        newRow.Item("QtyUM3") = .QtyUM3
                        List.ItemData.Rows.Add(newRow)
                    Else
                        row.Item("IdentityID") = .IdentityID
                        If BarScan1.TransID1.Equals("IS") Then
                            row.Item("StoreID1") = .StoreID
                            row.Item("LocalID1") = .LocalID
                        Else
                            row.Item("StoreID2") = .StoreID
                            row.Item("LocalID2") = .LocalID
                        End If
                        row.Item("ItemID") = .ItemID
                        row.Item("ColorID") = .ColorID
                        row.Item("SizeID") = .SizeID
                        row.Item("AbcID") = .AbcID

                        ' Without an identity, quantities add up. Example: QtyUM1 0, then a scan
                        ' of 2 gives 2, then a scan of 3 gives 5.
                        row.Item("QtyUM1") += .QtyUM1
                        row.Item("QtyUM2") += .QtyUM2
                        row.Item("QtyUM3") += .QtyUM3
                    End If

                    JS_ActionBar1.MsgClear()
                    ' Leaving here also skips the JS_DelRow call at the end.
                    Exit Sub
                End With
            Next

            ' Reached only when no line has the scanned ItemID; the lines are left unchanged.
            JS_ActionBar1.MsgSet = "Không tìm thấy Mã trong danh sách mặt hàng."
        Else
            Dim newRow As DataRow = ItemNew()
            With dgvItem
                ' ItemNew appends the line, so the last row index gives its grid handle. ItemID
                ' and QtyUM1 are set through the grid before the row fields are written directly.
                Dim rHandle As Integer = .GetRowHandle(List.ItemData.Rows.Count - 1)
                .FocusedRowHandle = rHandle
                .SetRowCellValue(rHandle, "ItemID", BarScan1.ItemID)
                .SetRowCellValue(rHandle, "QtyUM1", BarScan1.QtyUM1)
                .IsEnterFocus = False
                .HideEditor()
            End With

            With BarScan1
                newRow.Item("IdentityID") = .IdentityID
                newRow.Item("StoreID1") = .StoreID
                newRow.Item("LocalID1") = .LocalID
                newRow.Item("ItemID") = .ItemID
                newRow.Item("ColorID") = .ColorID
                newRow.Item("SizeID") = .SizeID
                newRow.Item("AbcID") = .AbcID

                newRow.Item("QtyUM1") = .QtyUM1
                newRow.Item("QtyUM2") = .QtyUM2
                newRow.Item("QtyUM3") = .QtyUM3
            End With
            ' AcceptChanges marks the new row as unchanged.
            newRow.AcceptChanges()
        End If

        ' Runs after the new-line path and after a failed match, but never after a matched update.
        JS_DelRow(List.ItemData, "ItemID", "", 4)

    End Sub

#End Region

#Region "Form Button"
    Private Sub SB_Form(ByVal menuid As String)
        ' Scan tools open only while adding or editing, and only after BefSave(1) passes.
        If iStatus <= 1 Then Exit Sub
        If Not BefSave(1) Then Exit Sub

        Select Case menuid
            Case "BC"
                ' Outer-click closing is turned off during the toggle and restored afterwards.
                ' Opening the panel also points the scanner at this branch and transaction.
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
                Dim frm As New SS_frmScaleItem
                With frm
                    .SessionID = JS_NewID()
                    .TransIV = MenuAllow.MenuID
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .ObjectID1 = slkObjectID.Text
                    .ObjectID2 = slkObjectID2.Text
                    .ShowDialog()
                    ' Lines are loaded only when the dialog reports at least one scan, using the
                    ' dialog's session.
                    If .ScanCount > 0 Then
                        List.SessionID = .SessionID
                        BS_Load()
                    End If
                End With

            Case "SB"
                Dim frm As New SS_frmIdentityRget
                With frm
                    .TransIV = MenuAllow.MenuID
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .ObjectID1 = slkObjectID.Text
                    .ObjectID2 = slkObjectID2.Text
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

    Private Sub SB_Load()
        ' On any error, execution jumps to err_ex, skipping the remaining steps and showing its
        ' description. The wait form is closed on both paths.
        On Error GoTo err_ex
        JS_WaitFormShow()

        ' When ItemSS_Get returns a row, its RSID becomes the IS reference before ListInfo loads
        ' the lines.
        Dim dr As DataRow = List.ItemSS_Get
        If Not dr Is Nothing Then
            txtISID.Text = dr.Item("RSID")
        End If

        List.ListInfo("", txtISID.Text)

        ' Destination store and location are blanked on every loaded line.
        For Each r As DataRow In List.ItemData.Rows
            With r
                .Item("StoreID2") = ""
                .Item("LocalID2") = ""
            End With
        Next

        dgcItem.DataSource = List.ItemBind
        tabDetail.SelectedTabPage = pageDetail

err_ex:
        JS_WaitFormClose()
        If Err.Number <> 0 Then JS_ActionBar1.MsgSet = Err.Description

    End Sub

    Private Sub BS_Load()
        ' On any error, execution jumps to err_ex, skipping the remaining steps and showing its
        ' description. The wait form is closed on both paths.
        On Error GoTo err_ex
        JS_WaitFormShow()

        ' Same steps as SB_Load, with the same RSID lookup and blanking of the destination fields.
        Dim dr As DataRow = List.ItemSS_Get
        If Not dr Is Nothing Then
            txtISID.Text = dr.Item("RSID")
        End If

        List.ListInfo("", txtISID.Text)

        For Each r As DataRow In List.ItemData.Rows
            With r
                .Item("StoreID2") = ""
                .Item("LocalID2") = ""
            End With
        Next

        dgcItem.DataSource = List.ItemBind
        tabDetail.SelectedTabPage = pageDetail

err_ex:
        JS_WaitFormClose()
        If Err.Number <> 0 Then JS_ActionBar1.MsgSet = Err.Description

    End Sub
#End Region

#Region "Form Events"
    Private Sub tabEntry_CustomHeaderButtonClick(ByVal sender As Object, ByVal e As CustomHeaderButtonEventArgs) Handles tabEntry.CustomHeaderButtonClick
        ' Reload refreshes the item list lookup and then the item data; any other tag goes to
        ' SB_Form as its menu ID ("BC", "BS" or "SB").
        Select Case e.Button.Tag
            Case "Reload"
                Dim itemList As New CL_slkItemList
                itemList.DataLoad()
                Item_DataLoad()
            Case Else : SB_Form(e.Button.Tag)
        End Select
    End Sub
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        ' The tools panel is attached to the current detail page and opens or closes with each
        ' header click.
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
        End If
    End Sub

    Private Sub flpTools_Showing(ByVal sender As Object, ByVal e As DevExpress.Utils.FlyoutPanelEventArgs) Handles flpTools.Showing
        ' Item balance needs a record; the import tools and entry fields need add or edit mode.
        btnItemBal.Enabled = iStatus >= 1
        btnExcel.Enabled = iStatus > 1
        btnMulti.Enabled = iStatus > 1
        btnIHR.Enabled = iStatus > 1

        txtISID.Enabled = iStatus > 1
        txtIRID.Enabled = iStatus > 1
        btnIS.Enabled = iStatus > 1
        btnIR.Enabled = iStatus > 1
        txtISID.Focus()
    End Sub

    Private Sub txtRefID_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtRefID.ButtonClick
        If Not BefSave(1) Then Exit Sub
        ' No lookup runs when iOffset is "0". For "1" the debtor is the second object; for any
        ' other value it is the first.
        If cmbiOffset.Text.Equals("0") Then Exit Sub

        Dim frm As New AP_frmDebtBal
        With frm
            .MenuAllow = MenuAllow.Clone
            .TransID = MenuAllow.MenuID
            .BranchID = cmbBranchID.Text
            .iData = cmbiData.Text
            If cmbiOffset.Text.Equals("1") Then
                .DebtObjID = slkObjectID2.Text
                .DebtObjName = slkObjectID2.GetColumnValue("ObjectName1", "")
            Else
                .DebtObjID = slkObjectID.Text
                .DebtObjName = slkObjectID.GetColumnValue("ObjectName1", "")
            End If

            .DebtAcctID = "%"
            .RefDate = cldDocumentDate.DateTime
            .Memo1 = txtMemo1.Text
            .IsBal = False
            If .ShowDialog = DialogResult.OK Then
                Dim dr As DataRow = .SelectedRow
                ' A selected row fills the debt ID, reference and debt account.
                If dr Is Nothing Then : Exit Sub : End If
                txtDebtID.Text = dr.Item("DebtID")
                txtRefID.Text = dr.Item("RefID")
                txtDebtAcctID.Text = dr.Item("DebtAcctID")
            End If
        End With

    End Sub

    Private Sub btnGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIHR.Click
        If Not BefSave(1) Then Exit Sub

        Dim tImport As Boolean = False
        ' Outer-click closing is off so the tools panel stays open while the modal dialog runs.
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP_frmItemInherit
        With frm
            If .ShowDialog(Me) = DialogResult.OK Then
                List.SessionID = .EntryID
                txtMemo2.Text = .EntryID
                tImport = True
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True

        ' The inherit load runs only after an OK result, using the dialog's DataID; the entry ID
        ' is also kept in Memo2.
        If tImport Then Inherit_Load(frm.DataID)
    End Sub
    Private Sub btnItemBal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemBal.Click
        ' In add or edit mode, unsaved lines are saved under a new session so the balance view
        ' includes them. Otherwise the record's MRowID serves as the session.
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
    Private Sub btnISID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIS.Click
        ' Loading stops when JS_ErrorValidate flags the IS field.
        If JS_ErrorValidate(txtISID, "") Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        List.SessionID = txtISID.Text
        IS_Load()

        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnIRID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIR.Click
        ' Loading stops when JS_ErrorValidate flags the IR field; otherwise the IR ID becomes the
        ' session for IR_Load.
        If JS_ErrorValidate(txtIRID, "") Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        List.SessionID = txtIRID.Text
        IR_Load()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtISID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtISID.ButtonClick
        flpTools.Options.CloseOnOuterClick = False

        Dim frm As New IM_frmMoveGIS
        With frm
            .TransID2 = List.Trans.TransID
            .ObjectID = slkObjectID.Text
            .ISDate = cldDocumentDate.DateTime
            ' After OK, the picked entry ID fills txtISID and the dialog's session is used to load
            ' its lines.
            If .ShowDialog(Me) = DialogResult.OK Then
                txtISID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                IS_Load()
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

#End Region

End Class
