' Feeds item rows into List.ItemData for a document entry form, which the dgcItem/dgvItem grid
' shows through List.ItemBind. The rows come from barcode scans, scale and identity dialogs, Excel
' import, multi-select, inheritance, the GII/IST/CLR dialogs and the IRS/SO lookups. Several
' importers follow one order: check iStatus and BefSave(1), open a modal dialog, copy its session
' or entry id into List.SessionID, then call a loader that reads that session. iStatus above 1
' enables the editing actions, while 1 still allows the balance and sum tools. Option Compare Text
' makes the = and <> string operators case-insensitive, but the .Equals calls here still compare
' case-sensitively.
Option Compare Text

Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraEditors.Controls
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.SS

Partial Public Class IM_frmInside
    Inherits Welvotro.Libs.JS_Form

    Friend WithEvents cldDocumentDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents cmbiData As Welvotro.Libs.JS_Combo
    Friend WithEvents cmbBranchID As Welvotro.Libs.JS_Combo
    Friend WithEvents tabDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents txtRefID As Welvotro.Libs.JS_TextButton
    Friend WithEvents txtDebtAcctID As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtDebtID As Welvotro.Libs.JS_TextBox
    Friend WithEvents slkObjectID As Welvotro.Libs.JS_Search
    ''' <summary>
    ''' The selected mode row supplies ProjID, CostID, JobID and OffAcctID, which the loaders and
    ''' the IST and CLR handlers copy onto item rows.
    ''' </summary>
    Friend WithEvents slkIEmodeID As Welvotro.Libs.JS_Search
    Friend WithEvents txtMemo2 As Welvotro.Libs.JS_MemoText
    Friend WithEvents txtMemo1 As Welvotro.Libs.JS_MemoText
    Friend WithEvents btnCLR As Welvotro.Libs.JS_Button
    Friend WithEvents cldEntryTime As Welvotro.Libs.JS_TimeEdit
    Friend WithEvents btnSum As Welvotro.Libs.JS_Button

    '12.Barcode dgcItem
    Private Sub BarScan1_Barcode() Handles BarScan1.ItemLoad
        ' A scan without an item id is ignored. With EntryID set, the scan updates rows already in
        ' the list; without it, a new row is appended.
        If BarScan1.ItemID.Equals("") Then Exit Sub
        If Not BarScan1.EntryID.Equals("") Then
            ' AcceptChanges commits every pending row edit first, so afterwards only rows touched
            ' by this scan are in Added or Modified state.
            List.ItemData.AcceptChanges()
            For Each nrow As DataRow In List.ItemData.Rows
                If nrow("ItemID").Equals(BarScan1.ItemID) Then
                    ' Only the first row with the scanned ItemID is used. If it has QtyUM1 0 and
                    ' the scan brings identity X with quantity 2, the row takes X and its QtyUM1
                    ' becomes 2. A second scan with identity Y then finds QtyUM1 2 and adds a
                    ' separate row.
                    If Not BarScan1.IdentityID.Equals("") AndAlso nrow("QtyUM1") <> 0 Then
                        Dim nrow2 As DataRow = List.ItemData.NewRow
                        ' The new row keeps every column of the matched row; the scanned identity,
                        ' location, variant and quantity fields then replace those values.
                        JS_Data.JS_CopyRow(nrow, nrow2)
                        nrow2("IdentityID") = BarScan1.IdentityID
                        nrow2("StoreID") = BarScan1.StoreID
                        nrow2("LocalID") = BarScan1.LocalID
                        nrow2("ItemID") = BarScan1.ItemID
                        nrow2("ColorID") = BarScan1.ColorID
                        nrow2("SizeID") = BarScan1.SizeID
                        nrow2("AbcID") = BarScan1.AbcID
                        nrow2("QtyUM1") = BarScan1.QtyUM1
                        nrow2("QtyUM2") = BarScan1.QtyUM2
                        nrow2("QtyUM3") = BarScan1.QtyUM3
                        ' Adding a row changes the collection being enumerated, so the Exit Sub
                        ' right after it matters: the For Each never advances over the altered row
                        ' set.
                        List.ItemData.Rows.Add(nrow2)
                    Else
                        With nrow
                            .Item("IdentityID") = BarScan1.IdentityID
                            .Item("StoreID") = BarScan1.StoreID
                            .Item("LocalID") = BarScan1.LocalID
                            .Item("ItemID") = BarScan1.ItemID
                            .Item("ColorID") = BarScan1.ColorID
                            .Item("SizeID") = BarScan1.SizeID
                            .Item("AbcID") = BarScan1.AbcID
                            ' Quantities accumulate instead of being replaced: scanning a row
                            ' holding 1 with a scan quantity of 1 leaves 2.
                            .Item("QtyUM1") += BarScan1.QtyUM1
                            .Item("QtyUM2") += BarScan1.QtyUM2
                            .Item("QtyUM3") += BarScan1.QtyUM3
                        End With
                    End If
                    JS_ActionBar1.MsgClear()
                    ' Returning here also skips the blank-row cleanup at the end of the handler.
                    Exit Sub
                End If
            Next
            ' No row matched the scanned ItemID; the list is left unchanged and only the status
            ' message is set.
            JS_ActionBar1.MsgSet = "Không tìm thấy Mã trong danh sách mặt hàng."
        Else
            ' ItemRow's returned row gets the direct column writes below. The grid focus and the
            ' two cell values go to the handle of the last table row, which is where the new row
            ' is expected to sit.
            Dim nrow As DataRow = ItemRow()
            With dgvItem
                Dim RowHandle As Integer = .GetRowHandle(List.ItemData.Rows.Count - 1)
                .FocusedRowHandle = RowHandle
                .SetRowCellValue(RowHandle, "ItemID", BarScan1.ItemID)
                .SetRowCellValue(RowHandle, "QtyUM1", BarScan1.QtyUM1)
                .IsEnterFocus = False :  .HideEditor()
            End With
            With BarScan1
                nrow("IdentityID") = .IdentityID
                nrow("StoreID") = .StoreID
                nrow("LocalID") = .LocalID
                nrow("ItemID") = .ItemID
                nrow("ColorID") = .ColorID
                nrow("SizeID") = .SizeID
                nrow("AbcID") = .AbcID
                nrow("QtyUM1") = .QtyUM1
                nrow("QtyUM2") = .QtyUM2
                nrow("QtyUM3") = .QtyUM3
            End With
            ' AcceptChanges takes the appended row out of the Added state, so it reads as
            ' unchanged until edited again.
            nrow.AcceptChanges()
        End If
        'Xóa end row trắng
        JS_Data.JS_DelRow(List.ItemData, "ItemID", "", 4)
    End Sub

    '15.SB_Form
    Private Sub SB_Form(ByVal menuid As String)
        ' An editable document (iStatus above 1) and a passing BefSave(1) are required; otherwise
        ' the menu does nothing.
        If iStatus <= 1 Then Exit Sub
        If Not BefSave(1) Then Exit Sub

        ' The menu id is the Tag of a tabEntry header button. BS reloads through BS_Load, and SS
        ' and SB through SB_Load; any other id matches no case.
        Select Case menuid
            Case "BC"
                ' The popup toggles. Outer-click closing is off while it opens and is restored
                ' afterwards.
                flpBarcode.Options.CloseOnOuterClick = False
                If flpBarcode.IsPopupOpen Then
                    flpBarcode.HidePopup()
                Else
                    flpBarcode.ShowPopup()
                    ' The scanner receives the current branch and transaction id, and focus,
                    ' before scanning starts.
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
                    ' Each dialog opens with a fresh session id. List.SessionID adopts it only
                    ' when ScanCount is above 0, so a dialog with no scans never replaces the
                    ' current session.
                    .SessionID = JS_Funs.JS_NewID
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
                    .SessionID = JS_Funs.JS_NewID
                    .ShowDialog()
                    If .ScanCount > 0 Then
                        List.SessionID = .SessionID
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
                    .SessionID = JS_Funs.JS_NewID
                    .ShowDialog()
                    If .ScanCount > 0 Then
                        List.SessionID = .SessionID
                        SB_Load()
                    End If
                End With
        End Select
    End Sub

    '17.Load
    Private Sub SB_Load()
        ' ErrorLoad is also reached on normal completion, so the wait form always closes. An error
        ' skips the remaining steps and shows its description.
        On Error GoTo ErrorLoad
        JS_Funs.JS_WaitFormShow()
        ' ItemSS_Get's result is shown in txtIRSID and is also the key ListInfo loads the items
        ' by, so the lookup box and the item list stay in step.
        txtIRSID.Text = List.ItemSS_Get()
        List.ListInfo("", txtIRSID.Text)
        ' ProjID and CostID are always overwritten, even with an empty value, while JobID and
        ' OffAcctID are written only when the mode has one. A mode with ProjID empty and JobID J1
        ' therefore clears ProjID, sets JobID to J1 and keeps each row's OffAcctID.
        If Not slkIEmodeID.Text.Equals("") Then
            For Each drow As DataRow In List.ItemData.Rows
                With drow
                    .Item("ProjID") = slkIEmodeID.GetColumnValue("ProjID", "")
                    .Item("CostID") = slkIEmodeID.GetColumnValue("CostID", "")
                    If Not slkIEmodeID.GetColumnValue("JobID", "").Equals("") Then .Item("JobID") = slkIEmodeID.GetColumnValue("JobID", "")
                    If Not slkIEmodeID.GetColumnValue("OffAcctID", "").Equals("") Then .Item("OffAcctID") = slkIEmodeID.GetColumnValue("OffAcctID", "")
                End With
            Next
        End If
        ' The grid is rebound because ListInfo may have replaced the data behind List.ItemBind.
        dgcItem.DataSource = List.ItemBind
        tabDetail.SelectedTabPage = pageDetail

ErrorLoad:
        JS_Funs.JS_WaitFormClose()
        If Err.Number <> 0 Then JS_ActionBar1.MsgSet = Err.Description
    End Sub

    '17.Load
    Private Sub BS_Load()
        ' Runs the same steps as SB_Load for sessions coming from the scale dialog. Its ErrorLoad
        ' label likewise runs on success and closes the wait form.
        On Error GoTo ErrorLoad
        JS_Funs.JS_WaitFormShow()
        txtIRSID.Text = List.ItemSS_Get()
        List.ListInfo("", txtIRSID.Text)
        If Not slkIEmodeID.Text.Equals("") Then
            For Each drow As DataRow In List.ItemData.Rows
                With drow
                    .Item("ProjID") = slkIEmodeID.GetColumnValue("ProjID", "")
                    .Item("CostID") = slkIEmodeID.GetColumnValue("CostID", "")
                    If Not slkIEmodeID.GetColumnValue("JobID", "").Equals("") Then .Item("JobID") = slkIEmodeID.GetColumnValue("JobID", "")
                    If Not slkIEmodeID.GetColumnValue("OffAcctID", "").Equals("") Then .Item("OffAcctID") = slkIEmodeID.GetColumnValue("OffAcctID", "")
                End With
            Next
        End If
        dgcItem.DataSource = List.ItemBind
        tabDetail.SelectedTabPage = pageDetail

ErrorLoad:
        JS_Funs.JS_WaitFormClose()
        If Err.Number <> 0 Then JS_ActionBar1.MsgSet = Err.Description
    End Sub

    '0.ActionBar1_ButtonClick
    Private Sub tabEntry_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabEntry.CustomHeaderButtonClick
        ' Header buttons are told apart by Tag. Reload refreshes the item lookup source and
        ' reloads items; every other tag goes to SB_Form as a menu id.
        Select Case CType(e.Button, EditorButton).Tag
            Case "Reload"
                Dim slk As New CL_slkItemList
                slk.DataLoad() : Item_Load()
            Case Else
                SB_Form(CType(e.Button, EditorButton).Tag)
        End Select
    End Sub

    '10.Detail_ButtonClick
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        ' The tools flyout is anchored to whichever detail page is selected when clicked. Hiding
        ' that page does not close it.
        With flpTools
            .OwnerControl = tabDetail.SelectedTabPage
            .Options.CloseOnHidingOwner = False
            .Options.CloseOnOuterClick = True

            If .IsPopupOpen Then
                .HidePopup()
            Else
                .ShowPopup()
                ' Balance and sum only read data, so they need iStatus 1 or more. The importers
                ' and lookups change the list and need iStatus above 1.
                btnItemBal.Enabled = iStatus >= 1
                btnSum.Enabled = iStatus >= 1
                btnExcel.Enabled = iStatus > 1
                btnMulti.Enabled = iStatus > 1
                btnGet.Enabled = iStatus > 1
                btnBOM.Enabled = iStatus > 1
                txtIRSID.Enabled = iStatus > 1
                btnIRSID.Enabled = iStatus > 1
                txtSOID.Enabled = iStatus > 1
                btnSOID.Enabled = iStatus > 1
                btnBOM.Enabled = iStatus > 1
                ' BOM and CLR appear only when the menu id is exactly IE (Equals compares
                ' case-sensitively); IST is always hidden here.
                btnBOM.Visible = MenuAllow.MenuID.Equals("IE")
                btnCLR.Visible = btnBOM.Visible
                btnIST.Visible = False

                txtIRSID.Focus()
            End If
        End With
    End Sub

    Private Sub btnSumM_Click(sender As Object, e As EventArgs) Handles btnSum.Click
        ' Outer-click closing is off during the modal dialog, so clicks inside it do not close the
        ' tools flyout.
        flpTools.Options.CloseOnOuterClick = False
        ' The summary dialog gets the live ItemData table plus the names of its item, variant,
        ' unit and quantity columns. Its OK result triggers nothing extra here.
        Dim frm As New AP_frmItemSum3 With {
            .ItemData = List.ItemData,
            .FldItemID = "ItemID",
            .FldItemName = "ItemName1",
            .FldColorID = "ColorID",
            .FldSizeID = "SizeID",
            .FldAbcID = "AbcID",
            .FldUMID1 = "UMID1",
            .FldUMID2 = "UMID2",
            .FldUMID3 = "UMID3",
            .FldQtyUM1 = "QtyUM1",
            .FldQtyUM2 = "QtyUM2",
            .FldQtyUM3 = "QtyUM3",
            .iStatus = iStatus
        }
        If frm.ShowDialog(Me) = DialogResult.OK Then

        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnItemBal_Click(sender As Object, e As EventArgs) Handles btnItemBal.Click
        ' When editing, items are saved under a new session id before the balance is shown, and a
        ' failed save stops it. Otherwise the document's stored row id (txtMRowID) serves as the
        ' session.
        If iStatus > 1 Then
            List.SessionID = JS_Funs.JS_NewID
            If Not List.ItemSave() Then Exit Sub
        Else
            List.SessionID = txtMRowID.Text
        End If
        flpTools.Options.CloseOnOuterClick = False
        AP.Func.AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        ' The import dialog is given the workbook name IIE.xlsx; only an OK result runs
        ' List.ItemExcel.
        Dim frm As New AP_ImportExcel With {
           .Excel = "IIE.xlsx"
       }
        If frm.ShowDialog = DialogResult.OK Then
            JS_Funs.JS_WaitFormShow()
            List.ItemExcel()
            dgcItem.DataSource = List.ItemBind
            ' Each imported row is ended out of edit mode after rebinding, so the grid and the
            ' table share committed values.
            For I = 0 To List.ItemData.Rows.Count - 1
                List.ItemData.Rows(I).EndEdit()
            Next
            JS_Funs.JS_WaitFormClose()
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnMulti_Click(sender As Object, e As EventArgs) Handles btnMulti.Click
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP_frmItemMulti
        With frm
            .List.ListID = "CLI"
            .List.FilterID = "CLI"
            .List.MenuID = "CLI"
            ' The filter expression passed to the item picker as Except is (IsLocked=0) AND
            ' (iItem>0).
            .List.Except = "((IsLocked=0) AND (iItem>0))"
            If .ShowDialog = DialogResult.OK Then
                Dim slk As List(Of String) = .SelectedList
                For I = 0 To slk.Count - 1
                    ' Each selected id gets a fresh row, and its ItemID is set through the grid on
                    ' the last row's handle rather than directly on the DataRow. Blank ItemID rows
                    ' are cleared afterwards.
                    ItemRow()
                    dgvItem.SetRowCellValue(dgvItem.GetRowHandle(List.ItemData.Rows.Count - 1), "ItemID", slk.Item(I))
                Next
                JS_Data.JS_DelRow(List.ItemData, "ItemID", "", 4)
            End If
            .Dispose()
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnGet_Click(sender As Object, e As EventArgs) Handles btnGet.Click
        If Not BefSave(1) Then Exit Sub
        Dim kq As Boolean = False
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP_frmItemInherit()
        With frm
            ' On OK, the dialog's EntryID becomes both the session and the Memo2 text. The load
            ' runs only after the flyout option is restored.
            If .ShowDialog(Me) = DialogResult.OK Then
                List.SessionID = .EntryID
                txtMemo2.Text = .EntryID
                kq = True
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
        ' Inherit_Load receives the dialog's DataID, while the session set above is its EntryID.
        If kq Then Inherit_Load(frm.DataID)
    End Sub

    Private Sub btnBOM_Click(sender As Object, e As EventArgs) Handles btnBOM.Click
        If Not BefSave(1) Then Exit Sub
        Dim kq As Boolean = False

        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New IM_frmInsideGII
        With frm
            .ObjectID = slkObjectID.Text
            ' The dialog is scoped by the current object and document date. On OK its session and
            ' entry id are taken, and II_Load runs once the flyout option is back on.
            .IIDate = cldDocumentDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then
                List.SessionID = .SessionID
                txtMemo2.Text = .MenuAllow.EntryID
                kq = True
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True

        If kq Then II_Load()
    End Sub

    Private Sub btnIST_Click(sender As Object, e As EventArgs) Handles btnIST.Click
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New IM_frmInsideIST
        With frm
            .BranchID = cmbBranchID.Text
            ' Date2 joins the document date with the entry time's hour and minute, and seconds are
            ' dropped. A document day D with entry time 14:35:50 gives D at 14:35:00.
            .Date2 = New Date(cldDocumentDate.DateTime.Year,
                                    cldDocumentDate.DateTime.Month,
                                    cldDocumentDate.DateTime.Day,
                                    cldEntryTime.Time.Hour,
                                    cldEntryTime.Time.Minute, 0)
            .iData = cmbiData.Text
            .Data = List.ItemData
            If .ShowDialog = DialogResult.OK Then
                ' On OK, SysID is marked IST and ListWrite runs before ItemData is replaced by the
                ' dialog's table, which is then rebound to both ItemBind and the grid.
                txtSysID.Text = "IST"
                List.ListWrite()
                List.ItemData = .Data
                List.ItemBind.DataSource = List.ItemData
                dgcItem.DataSource = List.ItemBind
                For I = 0 To dgvItem.RowCount - 1
                    ' All four mode columns are written to every grid row, even when the mode
                    ' value is empty. SB_Load, by contrast, skips an empty JobID or OffAcctID.
                    dgvItem.SetRowCellValue(I, "OffAcctID", slkIEmodeID.GetColumnValue("OffAcctID", ""))
                    dgvItem.SetRowCellValue(I, "ProjID", slkIEmodeID.GetColumnValue("ProjID", ""))
                    dgvItem.SetRowCellValue(I, "JobID", slkIEmodeID.GetColumnValue("JobID", ""))
                    dgvItem.SetRowCellValue(I, "CostID", slkIEmodeID.GetColumnValue("CostID", ""))
                Next

            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnCLR_Click(sender As Object, e As EventArgs) Handles btnCLR.Click
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New IM_frmInsideCLR
        With frm
            .BranchID = cmbBranchID.Text
            ' Unlike the IST handler, Date2 here is the document date value as is, with no
            ' entry-time hour and minute joined in. SysID is also set to IST on OK.
            .Date2 = cldDocumentDate.DateTime
            .iData = cmbiData.Text
            .Data = List.ItemData
            If .ShowDialog = DialogResult.OK Then
                txtSysID.Text = "IST"
                List.ListWrite()
                List.ItemData = .Data
                List.ItemBind.DataSource = List.ItemData
                dgcItem.DataSource = List.ItemBind
                ' The mode values are written to every row once the dialog is accepted.
                For I = 0 To dgvItem.RowCount - 1
                    dgvItem.SetRowCellValue(I, "OffAcctID", slkIEmodeID.GetColumnValue("OffAcctID", ""))
                    dgvItem.SetRowCellValue(I, "ProjID", slkIEmodeID.GetColumnValue("ProjID", ""))
                    dgvItem.SetRowCellValue(I, "JobID", slkIEmodeID.GetColumnValue("JobID", ""))
                    dgvItem.SetRowCellValue(I, "CostID", slkIEmodeID.GetColumnValue("CostID", ""))
                Next
            End If

        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnIRSID_Click(sender As Object, e As EventArgs) Handles btnIRSID.Click
        ' The handler stops when JS_ErrorValidate reports txtIRSID invalid; otherwise the typed id
        ' becomes the session that RS_Load reads.
        If JS_Funs.JS_ErrorValidate(txtIRSID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        List.SessionID = txtIRSID.Text
        RS_Load()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnSOID_Click(sender As Object, e As EventArgs) Handles btnSOID.Click
        ' The typed SO id must pass JS_ErrorValidate; it then becomes the session SO_Load reads.
        If JS_Funs.JS_ErrorValidate(txtSOID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        List.SessionID = txtSOID.Text
        SO_Load()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtRefID_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtRefID.ButtonClick
        ' Picks a debt line for the current branch, object and document date. Only a non-Nothing
        ' selected row fills DebtID, RefID and DebtAcctID.
        If Not BefSave(1) Then Exit Sub
        Dim frm As New AP_frmDebtBal
        With frm
            .MenuAllow = MenuAllow.Clone
            .TransID = MenuAllow.MenuID
            .BranchID = cmbBranchID.Text
            .iData = cmbiData.Text
            .DebtObjID = slkObjectID.Text
            .DebtObjName = txtObjectName.Text
            .DebtAcctID = "%"
            .RefDate = cldDocumentDate.DateTime
            .Memo1 = txtMemo1.Text
            .IsBal = False
            If .ShowDialog Then
                Dim nRow As DataRow = .SelectedRow
                If nRow Is Nothing Then Exit Sub
                With nRow
                    txtDebtID.Text = .Item("DebtID")
                    txtRefID.Text = .Item("RefID")
                    txtDebtAcctID.Text = .Item("DebtAcctID")
                End With
            End If
        End With
    End Sub

    Private Sub txtIRSID_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtIRSID.ButtonClick
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New IM_frmInsideGRS
        With frm
            ' The dialog title is the IRS label text with every colon removed.
            .Text = Replace(lblIRSID.Text, ":", "")
            .TransID2 = List.Trans.TransID
            .ObjectID = slkObjectID.Text
            .RSDate = cldDocumentDate.DateTime
            ' On OK, the dialog's entry id fills txtIRSID and its session id drives RS_Load.
            ' Unlike the button beside it, no validation of the typed id runs here.
            If .ShowDialog(Me) = DialogResult.OK Then
                txtIRSID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                RS_Load()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtSOID_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSOID.ButtonClick
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New IM_frmInsideGSO
        With frm
            ' The order dialog is scoped by transaction, object and document date; OK copies its
            ' entry id and session, then runs SO_Load.
            .TransID2 = List.Trans.TransID
            .ObjectID = slkObjectID.Text
            .SODate = cldDocumentDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then
                txtSOID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                SO_Load()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtIRSID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIRSID.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Pressing Enter in the box behaves like clicking its load button, validation
            ' included.
            btnIRSID_Click(btnIRSID, New EventArgs)
        End If
    End Sub

    Private Sub txtSOID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSOID.KeyDown
        ' Enter in the SO box runs the same validated load as btnSOID.
        If e.KeyCode = Keys.Enter Then
            btnSOID_Click(btnSOID, New EventArgs)
        End If
    End Sub
End Class
