' Drives the entry form's action bar, header buttons, barcode scanning and item-loading tools, all
' around the shared status iStatus (0 no rows, 1 browsing, 2 adding, 3 editing) that each handler
' sets or checks. Status changes reach JS_ActionBar1_StatusChanged, which relocks controls and
' decides what is editable. Most loaders pass their source identifier through List.SessionID
' before calling a List method, so SessionID must be assigned first. Saving runs a fixed chain:
' BefSave, List.ItemSave, IV's balance check, Dev.DevSave and finally List.ListSave, and any
' failing step leaves the form in its add or edit state. With Option Compare Text, = and Select
' Case string matches ignore case, but the String.Equals calls below do not.
Option Compare Text

Imports Welvotro.Libs

Partial Public Class IM_frmMoveIX
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' Dispatches the group box header buttons by their Tag. Task and the default entry panel act
    ''' only while browsing a saved entry (iStatus = 1). Setup and UDS open dialogs in any state.
    ''' </summary>
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Select Case e.Button.Properties.Tag
            Case "Task"
                If iStatus <> 1 Then Exit Sub
                Dim oTask As New AP.AP_clsTasks
                With oTask
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtDocumentID.Text
                End With
                AP.Func.AP_ShowTaskPanel(oTask)

            Case "Setup"
                Dim oForm As New IM_frmFrameworkIT
                With oForm
                    .MenuAllow = MenuAllow.Clone
                    .ShowDialog()
                    ' The framework data is reloaded only when the setup dialog reports a change.
                    If .IsChanged Then Frw.DataLoad()
                End With

            Case "UDS"
                Dim oForm As New AP.AP_frmDefaultStore
                With oForm
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .TransID = MenuAllow.MenuID
                    .ShowDialog()
                End With

            Case Else
                If iStatus <> 1 Then Exit Sub
                Dim oParaFR As New JS_ParaFR
                With oParaFR
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Me.Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    ' A multi-row print session is built only when the list tab is showing and
                    ' more than one grid row is selected. Otherwise SessionID is cleared so the
                    ' panel works on the current MRowID alone.
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.SelectedRowsCount > 1 Then
                        .SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If
                End With
                AP.Func.AP_ShowEntryPanel(oParaFR, tabList)
        End Select
    End Sub

    'Button
    Private Sub btnInv_Click(sender As Object, e As EventArgs) Handles btnInv.Click
        ' The branch is set before Data_Get, and then the series and number it returns are copied
        ' into the invoice fields. StatusChanged enables this button only while adding.
        AP.AP_Shared.SetupAD.BranchID = cmbBranchID.Text
        AP.AP_Shared.SetupAD.Data_Get()
        txtInvSeri.Text = AP.AP_Shared.SetupAD.IntSeri
        txtInvNo.Text = AP.AP_Shared.SetupAD.IntNo
    End Sub

    'List
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        ' The status is set to 2 before ListAdd and DetailLoad, so both run in the adding state
        ' before the action bar is refreshed.
        iStatus = 2
        List.ListAdd()
        DetailLoad(False)
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        ' The detail is reloaded only when the document tab is showing, so it reflects the current
        ' row before the delete is confirmed.
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A Tag of "Deny" means the action bar refused the delete. The check is late-bound because
        ' sender is an Object.
        If sender.Tag.Equals("Deny") Then Exit Sub
        ' The ID is captured before the removal moves the current position, so the alert names the
        ' deleted entry.
        Dim vDocumentID As String = txtDocumentID.Text
        ' After a successful delete, the row at the old position is removed and AcceptChanges
        ' drops the pending deletion. Example: with 5 rows and the last one (position 4) deleted,
        ' 4 < 4 fails and MoveLast lands on position 3. Deleting position 1 keeps position 1,
        ' which is now the following row.
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            ' The detail is cleared only when no rows remain. Otherwise the position change
            ' supplies the new current row.
            If iStatus = 0 Then DetailLoad(False)
            JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", vDocumentID), "Thông báo . . .")
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        ' ListEdit runs before the status becomes 3. When the transaction type is not IsApp, the
        ' current row's iApp is forced to 3.
        List.ListEdit()
        iStatus = 3
        With List.ListPosition
            If Not List.Trans.IsApp Then .Item("iApp") = 3
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        ' Uses the same print helper as the default header button, but passes the current MRowID
        ' instead of a prior SessionID.
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint(MenuAllow.Clone)
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Each step below exits on failure without changing iStatus, so the user stays in add or
        ' edit mode and can correct the entry.
        If Not BefSave(0) Then Exit Sub
        With List
            ' One fresh session ID is shared by the item save, the IV balance check and the Dev
            ' save, so all three refer to the same batch.
            .SessionID = JS_NewID()
            If Not .ItemSave Then Exit Sub
            ' The detail is reloaded after the items are saved, and the error and limit flags it
            ' exposes are checked before continuing.
            DetailLoad(True)
            If .ItemErrors Then Exit Sub
            If .ItemLimit Then Exit Sub
        End With
        With IV
            .SessionID = List.SessionID
            .TransID = MenuAllow.MenuID
            .MRowID = txtMRowID.Text
            ' An empty data-type combo defaults to 1.
            .iData = JS_IsNull(cmbiData.Text, 1)
            If .IsOverBal1 Then Exit Sub
        End With
        With Dev
            .SessionID = List.SessionID
            .TransID = MenuAllow.MenuID
            ' Dev receives the current status, 2 when adding or 3 when editing, so it can tell a
            ' new entry from an update.
            .iSave = iStatus
            .MRowID = txtMRowID.Text
            .DevTruckID = slkDevTruckID.Text
            .DevShipper = txtDevShipper.Text
            .DevReceiver = txtDevReceiver.Text
            .DevDriver = txtDevDriver.Text
            .DevAddr = txtDevAddr.Text
            .DevTel = txtDevTel.Text
            .DevWeigh = txtDevWeigh.Text
            .InvSeri = txtInvSeri.Text
            .InvNo = txtInvNo.Text
            .InvDate = cldDocumentDate.DateTime
            If Not .DevSave Then Exit Sub
        End With

        With List
            If .ListSave Then
                ' Only a successful ListSave returns the form to browsing. ListEdit is then re-run
                ' on the saved row.
                iStatus = 1
                .ListEdit()
                ' The message panel uses JS_BranchID rather than the branch combo used elsewhere
                ' in this file.
                If .Trans.iMsg Then AP.Func.AP_ShowEntryMsg(New JS_ParaFR With {.MenuID = MenuAllow.MenuID, .BranchID = JS_BranchID, .MRowID = txtMRowID.Text}, tabList)
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an add removes the unsaved row at the current position. Undoing an edit rolls
        ' back ListData's pending changes and re-runs ListEdit. Any other status only reloads the
        ' detail.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                ' The form returns to 0 when the removal empties the list, otherwise to 1.
                If List.ListCount < 1 Then iStatus = 0 Else iStatus = 1
            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        DetailLoad(False)
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        'Control Status Class
        JS_ErrorPro.Clear()
        flpTools.HidePopup()

        'Design Form
        LockControl()
        JS_FindBar1.Enabled = CanClose
        btnInv.Enabled = iStatus = 2
        dgcList.Enabled = CanClose
        btnCalc.Enabled = Not CanClose
        BarScan1.EntryID = ""

        ' These two checks run after LockControl, so the setup flags decide last and keep the
        ' controls disabled when their feature is off.
        If Not JS_SetupAP.IsDual Then cmbiData.Enabled = False
        If Not AP.AP_Shared.SetupIM.IsEntryTime Then cldEntryTime.Enabled = False

        With dgvItem
            ' The item grid is editable only in states 2 and 3. Its filter and sorting are reset
            ' on every status change.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        'List
        Select Case iStatus
            ' Browsing needs no extra setup beyond the common steps above.
            Case 1
            Case 2
                tabList.SelectedTabPage = pageDoc
                ' The document ID can be typed only when the transaction does not number entries
                ' automatically. Focus goes to the ID field or, if it is locked, to the date.
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                If txtDocumentID.Enabled Then txtDocumentID.Focus() Else cldDocumentDate.Focus()

            Case 3
                tabList.SelectedTabPage = pageDoc
                ' An existing entry's ID is never editable during an edit.
                txtDocumentID.Enabled = False
                cldDocumentDate.Focus()
        End Select

    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            ' The N key in the action bar's control shortcut event copies the entry, the same as
            ' the Copy menu item.
            Case Keys.N : Copy()
        End Select
    End Sub
    ''' <summary>
    ''' Copy needs adding to be permitted and at least one existing row. It switches to the adding
    ''' state and duplicates the current entry with ListCopy. Every item row has its RowID cleared
    ''' so it saves as new. Only rows with no IRSRowID and no SODRowID are unlocked and ended;
    ''' linked rows keep their lock.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus <= 0 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
        For i As Integer = 0 To List.ItemData.Rows.Count - 1
            With List.ItemData.Rows(i)
                .Item("RowID") = ""
                If Not JS_IsNull(.Item("IRSRowID"), "").Equals("") Then Continue For
                If Not JS_IsNull(.Item("SODRowID"), "").Equals("") Then Continue For
                .Item("iLocked") = 0
                .EndEdit()
            End With
        Next
    End Sub
    'Barcode
    Private Sub AP_ucBarcode1_EntryLoad() Handles BarScan1.EntryLoad
        ' Reacts only to entries of type "IS", compared case-sensitively because String.Equals is
        ' used.
        If Not BarScan1.TransID1.Equals("IS") Then Exit Sub
        List.SessionID = BarScan1.EntryID
        txtISID.Text = BarScan1.EntryID
        ' The items are rebuilt from the scanned entry and then all quantities are zeroed. Later
        ' item scans add to these quantities, so counting starts from zero.
        List.ItemData.Rows.Clear()
        RS_Load()
        EntryClear()
    End Sub
    Private Sub EntryClear()
        For Each nRow As DataRow In List.ItemData.Rows
            nRow.Item("QtyUM1") = 0
            nRow.Item("QtyUM2") = 0
            nRow.Item("QtyUM3") = 0
        Next
    End Sub
    ''' <summary>
    ''' An empty ItemID is ignored. With an entry loaded, the scan updates the first row whose
    ''' ItemID matches. If the scan carries an IdentityID and that row already has a QtyUM1, a copy
    ''' row is added instead. Example: a row at 0 scanned with 2 and identity X becomes X with 2. A
    ''' second scan of 3 with identity Y adds a new row holding 3. Without an identity, the first
    ''' row becomes 5.
    ''' </summary>
    Private Sub AP_ucBarcode1_Barcode() Handles BarScan1.ItemLoad
        If BarScan1.ItemID.Equals("") Then Exit Sub
        If Not BarScan1.EntryID.Equals("") Then
            List.ItemData.AcceptChanges()
            For Each nRow As DataRow In List.ItemData.Rows
                With BarScan1
                    If Not nRow.Item("ItemID").Equals(.ItemID) Then Continue For
                    If Not .IdentityID.Equals("") AndAlso nRow.Item("QtyUM1") <> 0 Then
                        Dim mRow As DataRow = List.ItemData.NewRow
                        Welvotro.Libs.JS_Data.JS_CopyRow(nRow, mRow)
                        mRow.Item("IdentityID") = .IdentityID
                        mRow.Item("StoreID1") = .StoreID
                        mRow.Item("LocalID1") = .LocalID
                        mRow.Item("ItemID") = .ItemID
                        mRow.Item("ColorID") = .ColorID
                        mRow.Item("SizeID") = .SizeID
                        mRow.Item("AbcID") = .AbcID
                        mRow.Item("QtyUM1") = .QtyUM1
                        mRow.Item("QtyUM2") = .QtyUM2
                        mRow.Item("QtyUM3") = .QtyUM3
                        List.ItemData.Rows.Add(mRow)
                    Else
                        nRow.Item("IdentityID") = .IdentityID
                        nRow.Item("StoreID1") = .StoreID
                        nRow.Item("LocalID1") = .LocalID
                        nRow.Item("ItemID") = .ItemID
                        nRow.Item("ColorID") = .ColorID
                        nRow.Item("SizeID") = .SizeID
                        nRow.Item("AbcID") = .AbcID
                        nRow.Item("QtyUM1") += .QtyUM1
                        nRow.Item("QtyUM2") += .QtyUM2
                        nRow.Item("QtyUM3") += .QtyUM3
                    End If
                    JS_ActionBar1.MsgClear()
                    ' A match exits here, so the blank-row cleanup at the end runs only on the
                    ' not-found and no-entry paths.
                    Exit Sub
                End With
            Next
            JS_ActionBar1.MsgSet = "Không tìm thấy Mã trong danh sách mặt hàng."
        Else
            ' Without an entry, each scan adds a new row. The grid row for the last ItemData row
            ' is focused and filled through the grid. The scan values are then written to the row
            ' and committed with AcceptChanges.
            Dim nRow As DataRow = ItemNew()
            With dgvItem
                Dim RowHandle As Integer = .GetRowHandle(List.ItemData.Rows.Count - 1)
                .FocusedRowHandle = RowHandle
                .SetRowCellValue(RowHandle, "ItemID", BarScan1.ItemID)
                .SetRowCellValue(RowHandle, "QtyUM1", BarScan1.QtyUM1)
                .IsEnterFocus = False
                .HideEditor()
            End With
            With BarScan1
                nRow.Item("IdentityID") = .IdentityID
                nRow.Item("StoreID1") = .StoreID
                nRow.Item("LocalID1") = .LocalID
                nRow.Item("ItemID") = .ItemID
                nRow.Item("ColorID") = .ColorID
                nRow.Item("SizeID") = .SizeID
                nRow.Item("AbcID") = .AbcID
                nRow.Item("QtyUM1") = .QtyUM1
                nRow.Item("QtyUM2") = .QtyUM2
                nRow.Item("QtyUM3") = .QtyUM3
            End With
            nRow.AcceptChanges()
        End If
        JS_DelRow(List.ItemData, "ItemID", "", 4)
    End Sub
    'Com
    Private Sub SB_Form(ByVal menuid As String)
        ' Scanner tools open only while adding or editing, and only after BefSave(1) passes.
        If iStatus <= 1 Then Exit Sub
        If Not BefSave(1) Then Exit Sub
        Select Case menuid
            Case "BC"
                ' Outer-click closing is switched off while the popup toggles and restored
                ' afterward. The same bracket wraps every dialog opened from the tools flyout
                ' below.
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
                Dim oForm As New SS.SS_frmScaleItem
                With oForm
                    .SessionID = JS_NewID()
                    .TransIV = MenuAllow.MenuID
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .ObjectID1 = slkObjectID.Text
                    .ObjectID2 = slkObjectID2.Text
                    .ShowDialog()
                    ' The scan session is loaded into the items only when the dialog recorded at
                    ' least one scan.
                    If .ScanCount > 0 Then
                        List.SessionID = .SessionID
                        BS_Load()
                    End If
                End With

            Case "SB"
                Dim oForm As New SS.SS_frmIdentityRget
                With oForm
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
        ' On any error, control jumps to L0 so the wait form still closes and the error text
        ' appears on the action bar. Normal completion also falls through L0 with Err.Number at 0.
        On Error GoTo L0
        JS_WaitFormShow()
        Dim nRow As DataRow = List.ItemSS_Get
        ' When the scan session yields a row, its RSID becomes the source ID that ListInfo reads.
        ' Every item row, not just the new ones, then gets the default destination store and an
        ' empty location.
        If Not nRow Is Nothing Then txtISID.Text = nRow.Item("RSID")
        List.ListInfo("", txtISID.Text)
        For Each mRow As DataRow In List.ItemData.Rows
            With mRow
                .Item("StoreID2") = AP.AP_Shared.DefaultIM.StoreID
                .Item("LocalID2") = ""
            End With
        Next
        dgcItem.DataSource = List.ItemBind
        tabDetail.SelectedTabPage = pageDetail
L0:
        JS_WaitFormClose()
        If Err.Number <> 0 Then JS_ActionBar1.MsgSet = Err.Description
    End Sub
    Private Sub BS_Load()
        ' Matches SB_Load step for step, including the error handling through L0.
        On Error GoTo L0
        JS_WaitFormShow()
        Dim nRow As DataRow = List.ItemSS_Get
        If Not nRow Is Nothing Then txtISID.Text = nRow.Item("RSID")
        List.ListInfo("", txtISID.Text)
        For Each mRow As DataRow In List.ItemData.Rows
            With mRow
                .Item("StoreID2") = AP.AP_Shared.DefaultIM.StoreID
                .Item("LocalID2") = ""
            End With
        Next
        dgcItem.DataSource = List.ItemBind
        tabDetail.SelectedTabPage = pageDetail
L0:
        JS_WaitFormClose()
        If Err.Number <> 0 Then JS_ActionBar1.MsgSet = Err.Description
    End Sub
    Private Sub tabEntry_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabEntry.CustomHeaderButtonClick
        Select Case e.Button.Tag
            ' Reload refreshes the item lookup data. Any other header button tag (BC, BS or SB) is
            ' passed to SB_Form as its menu ID.
            Case "Reload"
                Dim oList As New CL.CL_slkItemList
                oList.DataLoad()
                Item_DataLoad()
            Case Else
                SB_Form(e.Button.Tag)
        End Select
    End Sub
    'Tool
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        ' The flyout is anchored to whichever detail page is selected, so it opens beside that
        ' page.
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
        End If
    End Sub
    Private Sub flpTools_Showing(sender As Object, e As DevExpress.Utils.FlyoutPanelEventArgs) Handles flpTools.Showing
        ' Item balance is available from browsing onward. Loading and import tools are enabled
        ' only in states 2 and 3.
        btnItemBal.Enabled = iStatus >= 1
        btnExcel.Enabled = iStatus > 1
        btnMulti.Enabled = iStatus > 1
        btnGet.Enabled = iStatus > 1
        txtISID.Enabled = iStatus > 1
        btnISID.Enabled = iStatus > 1
        txtISID.Focus()
    End Sub
    Private Sub btnGet_Click(sender As Object, e As EventArgs) Handles btnGet.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim oForm As New AP.AP_frmItemInherit
        With oForm
            If .ShowDialog(Me) = DialogResult.OK Then
                List.SessionID = .EntryID
                txtMemo2.Text = .EntryID
                ' On OK, the chosen entry ID becomes both the session and the memo, and its DataID
                ' selects the rows to inherit.
                Inherit_Load(oForm.DataID)
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnItemBal_Click(sender As Object, e As EventArgs) Handles btnItemBal.Click
        ' While editing, the unsaved items are first saved under a new session so the balance
        ' reflects them, and the action is abandoned if that save fails. While browsing, the saved
        ' entry's MRowID serves as the session.
        If iStatus > 1 Then
            List.SessionID = JS_NewID()
            If Not List.ItemSave() Then Exit Sub
        Else
            List.SessionID = txtMRowID.Text
        End If
        flpTools.Options.CloseOnOuterClick = False
        AP.Func.AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnISID_Click(sender As Object, e As EventArgs) Handles btnISID.Click
        ' The load is skipped when validation of the source ID field fails. Otherwise the typed ID
        ' becomes the session for RS_Load.
        If JS_ErrorValidate(txtISID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtISID.Text
        RS_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub txtISID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtISID.ButtonClick
        flpTools.Options.CloseOnOuterClick = False
        Dim oForm As New IM_frmMoveGIS
        With oForm
            .TransID2 = List.Trans.TransID
            .ObjectID = slkObjectID.Text
            .ISDate = cldDocumentDate.DateTime
            ' On OK, the picked entry's ID fills the source field and its session drives RS_Load.
            If .ShowDialog(Me) = DialogResult.OK Then
                txtISID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                RS_Load()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub Inherit_Load(ByVal _DataID As String)
        JS_WaitFormShow()
        ' The row count is recorded before the fetch so that only appended rows get default stores
        ' and AcceptChanges. Example: 3 existing rows plus 2 fetched gives i = 3 to 4. If nothing
        ' is fetched, the loop runs from 3 to 2 and does nothing.
        Dim nRow As Integer = List.ItemData.Rows.Count
        List.Inherit_Get(_DataID)
        For i As Integer = nRow To List.ItemData.Rows.Count - 1
            With List.ItemData.Rows(i)
                .Item("StoreID2") = AP.AP_Shared.DefaultIM.StoreID
                .Item("LocalID2") = ""
                .AcceptChanges()
            End With
        Next
        dgcItem.DataSource = List.ItemBind
        JS_WaitFormClose()
    End Sub
    Private Sub RS_Load()
        JS_WaitFormShow()
        ' Like Inherit_Load, only rows appended by ItemRS_Get are defaulted and committed.
        ' ListInfo runs first with the current source ID.
        Dim nRow As Integer = List.ItemData.Rows.Count
        List.ListInfo("", txtISID.Text)
        List.ItemRS_Get()
        For i As Integer = nRow To List.ItemData.Rows.Count - 1
            With List.ItemData.Rows(i)
                .Item("StoreID2") = AP.AP_Shared.DefaultIM.StoreID
                .Item("LocalID2") = ""
                .AcceptChanges()
            End With
        Next
        dgcItem.DataSource = List.ItemBind
        JS_WaitFormClose()
    End Sub
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        flpTools.Options.CloseOnOuterClick = False
        ' The import dialog is given the ITD.xlsx template name. Items are read only when it
        ' returns OK, under the wait form.
        Dim oForm As New AP_ImportExcel With {.Excel = "ITD.xlsx"}
        If oForm.ShowDialog() = DialogResult.OK Then
            JS_WaitFormShow()
            List.ItemExcel()
            JS_WaitFormClose()
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub
End Class
