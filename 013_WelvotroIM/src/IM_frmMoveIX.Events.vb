' Event handlers for a stock-movement document form with a document list grid (dgvList), a
' document tab, and a detail item grid (dgvItem). iStatus sets the mode: 0 means an empty list, 1
' means browsing a listed document, and values above 1 mean editing. Most edit handlers return
' early unless iStatus is above 1. Me_Load builds the grids, caches, combos and bindings. After
' that, moving to a record or opening the document tab loads its details through DetailLoad and
' LockControl. Cell edits run through CalcIM and ItemAdd, and IsCheckDetail checks the detail rows
' by setting column errors on them.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.Libs
Imports System.ComponentModel
Imports DevExpress.Data.Filtering

Partial Public Class IM_frmMoveIX
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' Builds a new detail row from List.ItemNew. StoreID1 is taken from the StoreID column of
    ''' slkIEmodeID, and StoreID2 from the default IM store. Both are set only when slkIEmodeID does
    ''' not compare equal to an empty string; otherwise both stay as List.ItemNew left them.
    ''' </summary>
    Public Function ItemNew() As DataRow 'Gan gia tri khi Add Row tren luoi
        Dim R As DataRow = List.ItemNew
        'Ghi nhan gia tri cho R("..")
        If Not slkIEmodeID.Equals("") Then
            R.Item("StoreID1") = slkIEmodeID.GetColumnValue("StoreID", "")
            R.Item("StoreID2") = Welvotro.AP.AP_Shared.DefaultIM.StoreID
        End If
        Return R
    End Function
    ''' <summary>
    ''' Returns False with a bilingual message when the grid has no rows. Otherwise it rebuilds the
    ''' errors row by row and returns False if any row ends up with an error. For example, a row
    ''' with ItemID "A" and QtyUM1 0 gets a QtyUM1 error, and a row with ItemID "" and QtyUM1 5 gets
    ''' an ItemID error.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim isOK As Boolean = True
        dgvItem.ErrorReset()
        'Khai bao DataTable de kiem hang loat 1 luc
        If dgvItem.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        ' Accepts all pending row changes before checking. ClearErrors below then resets each
        ' row's old errors, so only the current pass is reported.
        List.ItemData.AcceptChanges()
        With List.ItemData
            Dim i As Integer
            For i = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()
                ' Rows with no item and a zero quantity count as blank filler rows and are
                ' skipped. A row is checked as soon as either value is filled.
                If .Rows(i).Item("ItemID").Equals("") AndAlso .Rows(i).Item("QtyUM1") = 0 Then Continue For
                If .Rows(i).Item("ItemID").Equals("") Then
                    .Rows(i).SetColumnError("ItemID", "Ô (Cell) này bắt buộc nhập.")
                End If
                If .Rows(i).Item("IvmAcctID").Equals("") Then
                    .Rows(i).SetColumnError("IvmAcctID", "Ô (Cell) này bắt buộc nhập.")
                    ' Makes the column visible so the user can see the error even if the layout
                    ' had hidden that column.
                    dgvItem.Columns("IvmAcctID").Visible = True
                End If
                If .Rows(i).Item("StoreID1").Equals("") Then
                    .Rows(i).SetColumnError("StoreID1", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("StoreID1").Visible = True
                End If
                If .Rows(i).Item("StoreID2").Equals("") Then
                    .Rows(i).SetColumnError("StoreID2", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("StoreID2").Visible = True
                End If
                ' QtyUM1 must be strictly positive. For QtyUM2 below, only negative values are
                ' flagged, so zero is accepted.
                If .Rows(i).Item("QtyUM1") <= 0 Then
                    .Rows(i).SetColumnError("QtyUM1", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("QtyUM1").Visible = True
                End If
                If .Rows(i).Item("QtyUM2") < 0 Then
                    .Rows(i).SetColumnError("QtyUM2", "Ô (Cell) này bắt buộc nhập.")
                    .Rows(i).SetColumnError("QtyUM2", "Ô (Cell) này bắt buộc nhập.")
                End If
                ' Sets a row-level error message on top of the cell errors so the whole row is
                ' marked.
                If .Rows(i).HasErrors Then
                    .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next
            ' The table's HasErrors is True if any row kept an error, which turns the result to
            ' False.
            If .HasErrors Then isOK = False
        End With
        Return isOK
    End Function
    ''' <summary>
    ''' Does nothing unless the focused row exists and has an ItemID. It then picks a dialog by the
    ''' focused column name: a lot picker, an identity search, or an SO list, with each one's
    ''' "Delete" button tag clearing the link it sets. Any other column opens a free-text remark
    ''' editor. Each dialog writes its selection back into the row.
    ''' </summary>
    Private Sub dgvItem_ButtonEditClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvItem.ButtonEditClick
        Dim R As DataRow
        R = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        If R Is Nothing Then Exit Sub
        If R.Item("ItemID").Equals("") Then Exit Sub
        Select Case dgvItem.FocusedColumn.Name
            Case "LotNo"
                ' The lot balance picker is limited to the current branch, the current data set
                ' and the row's item. The chosen lot's ID and number are copied into the row.
                Dim FR As New AP_frmLotBal
                With FR
                    .List.IsBal = True
                    .List.BranchID = Me.cmbBranchID.Text
                    .List.iData = Me.cmbiData.Text
                    .List.ItemID = R.Item("ItemID")
                    .ItemName1 = R.Item("ItemName1")
                    .UMID1 = R.Item("UMID1")
                    .UMID2 = R.Item("UMID2")
                    If .ShowDialog = DialogResult.OK Then
                        Dim o As DataRow
                        o = .SelectedRow()
                        If o Is Nothing Then Exit Sub
                        R("LotID") = o.Item("LotID")
                        R("LotNo") = o.Item("LotNo")
                        dgvItem.SetFocusedCell()
                    End If
                End With
            Case "IdentityID"
                If e.Button.Tag.Equals("Delete") Then
                    R.Item("IdentityID") = ""
                ElseIf e.Button.Tag.Equals("Search") Then
                    ' The identity search is filtered by the row's source store, item, color and
                    ' size.
                    Dim Form As New SS.SS_frmIdentityBal_Find
                    With Form
                        .StoreID = R.Item("StoreID1")
                        .ItemID = R.Item("ItemID")
                        .ColorID = R.Item("ColorID")
                        .SizeID = R.Item("SizeID")
                        If Form.ShowDialog = Windows.Forms.DialogResult.OK Then
                            Dim o As DataRow = .SelectedRow
                            If o Is Nothing Then Exit Sub
                            R.Item("IdentityID") = o.Item("IdentityID")
                            R.Item("AbcID") = o.Item("AbcID")
                            ' Only when the chosen identity has a store are the account, store,
                            ' location, SO link and all three quantities overwritten. Otherwise
                            ' only IdentityID and AbcID change.
                            If Not o.Item("StoreID").Equals("") Then
                                R("IvmAcctID") = o.Item("IvmAcctID")
                                R("StoreID1") = o.Item("StoreID")
                                R("LocalID1") = o.Item("LocalID")
                                R("SOmRowID") = o.Item("SOmRowID")
                                R("SOID") = o.Item("SOID")
                                R("QtyUM1") = o.Item("QtyUM1")
                                R("QtyUM2") = o.Item("QtyUM2")
                                R("QtyUM3") = o.Item("QtyUM3")
                            End If
                            dgvItem.SetFocusedCell()
                        End If
                    End With
                End If
            Case "SOID"
                If e.Button.Tag.Equals("Delete") Then
                    R.Item("SOmRowID") = ""
                    R.Item("SOID") = ""
                Else
                    Dim FR As New AP_frmPrintList
                    With FR
                        ' Each opening gets a new session ID. The list is single-select, so only
                        ' the first saved row is read below: its MRowID becomes SOmRowID and its
                        ' PrintID becomes SOID.
                        .Listed.SessionID = JS_NewID()
                        .Listed.MenuID = MenuAllow.MenuID
                        .Listed.ListID = "SO" 'Bang Luu Du Lieu Listed
                        .Listed.FilterID = "SO" 'Xac dinh DK Where
                        .Listed.Except = ""
                        .Listed.IsMultiSelect = False
                        If .ShowDialog = Windows.Forms.DialogResult.OK Then
                            Dim Tbl As DataTable
                            Tbl = .Listed.DataSaved
                            If Not Tbl Is Nothing Then
                                If Tbl.Rows.Count > 0 Then
                                    Dim o As DataRow
                                    o = Tbl.Rows(0)
                                    R.Item("SOmRowID") = o.Item("MRowID")
                                    R.Item("SOID") = o.Item("PrintID")
                                    dgvItem.SetFocusedCell()
                                End If
                            End If
                        End If
                    End With
                End If
            Case Else
                Dim Frm As New AP_Remark
                With Frm
                    .Remark = R.Item(dgvItem.FocusedColumn.Name)
                    If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' The edited remark is written both to the grid editor value and to the
                        ' underlying row.
                        dgvItem.SetFocusedValue(.Remark)
                        R.Item(dgvItem.FocusedColumn.Name) = .Remark
                    End If
                End With
        End Select
    End Sub
    ''' <summary>
    ''' Ignored unless editing (iStatus above 1). Every path, including runtime errors caught by On
    ''' Error, ends at L1, which clears CalcIM.IsCalculating so that later edits can recalculate.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim R As DataRow
        R = dgvItem.GetDataRow(e.RowHandle)
        If R Is Nothing Then Exit Sub

        Select Case e.Column.Name
            Case "ItemID"
                ' Looks up the typed key in the column's JS_SearchX editor. If the editor or the
                ' item is not found, nothing is copied.
                Dim rItem As JS_SearchX = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If rItem Is Nothing Then GoTo L1
                Dim strKey As String = CStr(JS_Funs.JS_IsNull(dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name), ""))
                Dim c As Object = rItem.GetRowByKeyValue(strKey)
                If c Is Nothing Then GoTo L1
                Select Case e.Column.Name
                    Case "ItemID"
                        With R
                            .Item("ItemName1") = c.Item("ItemName1")
                            .Item("IvmAcctID") = c.Item("IvmAcctID")
                            .Item("UMID1") = c.Item("UMID1")
                            .Item("UMID2") = c.Item("UMID2")
                            .Item("UMID3") = c.Item("UMID3")
                            .Item("iDecUM1") = c.Item("iDecUM1")
                            .Item("iDecUM2") = c.Item("iDecUM2")
                            .Item("iDecUM3") = c.Item("iDecUM3")
                            .Item("Factor1") = c.Item("Factor1")
                            .Item("Factor3") = c.Item("Factor3")
                            ' The lot is cleared because it belonged to the previously chosen
                            ' item.
                            .Item("LotID") = ""
                            .Item("LotNo") = ""
                            ' The item's own store is used as StoreID1 only when the mode selected
                            ' in slkIEmodeID has no StoreID.
                            If slkIEmodeID.GetColumnValue("StoreID", "").Equals("") Then
                                .Item("StoreID1") = c.Item("StoreID")
                            End If
                        End With
                        ItemAdd()
                End Select
            Case "Factor1", "QtyUM1", "QtyUM2", "QtyUM3"
                On Error GoTo L1
                ' Skips the work while a CalcIM calculation is already in progress, so a
                ' calculation is not restarted partway through.
                If CalcIM.IsCalculating Then GoTo L1
                ' Scale rows recalculate the amount from the edited column, and all other rows
                ' recalculate quantities. After either one the grid summary is refreshed.
                If R.Item("IsScale") Then
                    CalcIM.CalcAmt(R, e.Column.Name)
                Else
                    CalcIM.CalcQty(R, e.Column.Name)
                End If
                ItemAdd()
                dgvItem.UpdateSummary()
            Case "CostUM1", "CostUM2", "CostAmt"
                On Error GoTo L1
                If CalcIM.IsCalculating Then GoTo L1
                CalcIM.CalcQty(R, e.Column.Name)
                ItemAdd()
                dgvItem.UpdateSummary()
        End Select
' The shared exit point for normal fall-through, the GoTo jumps and trapped errors.
L1:
        CalcIM.IsCalculating = False
    End Sub
    ''' <summary>
    ''' The sender is the copied DataRow. RowID is blanked so the copy is stored as a new row. The
    ''' lock is reset, and the edit ended, only when the copy is linked to neither an IRS row nor an
    ''' SO detail row; a linked copy keeps its iLocked value.
    ''' </summary>
    Private Sub dgvItem_RowCopied(ByVal sender As Object, ByVal e As EventArgs) Handles dgvItem.RowCopied
        Dim R As DataRow
        R = TryCast(sender, DataRow)
        With R
            .Item("RowID") = "" ' tranh viec LastChange update khong duoc so khi xóa và thêm mới
            If JS_IsNull(.Item("IRSRowID"), "").Equals("") = False Then Exit Sub
            If JS_IsNull(.Item("SODRowID"), "").Equals("") = False Then Exit Sub
            .Item("iLocked") = 0
            .EndEdit()
        End With
    End Sub
    ''' <summary>
    ''' Clicking the grid or adding a row both go through ItemAdd.
    ''' </summary>
    Private Sub dgvItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvItem.Click
        ItemAdd()
    End Sub
    Private Sub dgcItem_SetAddRow() Handles dgcItem.SetAddRow
        ItemAdd()
    End Sub
    ''' <summary>
    ''' For locked rows (iLocked above 0), item, color and size can never be edited, and quantities
    ''' are blocked only on scale rows. LotID, StoreID2 and IvmAcctID are blocked only when iLocked
    ''' is 2 or more, and SOID is blocked once SODRowID is set. For example, at iLocked 1 LotID
    ''' stays editable, and at iLocked 2 it does not.
    ''' </summary>
    Private Sub dgvItem_ShowingEditor(ByVal sender As Object, ByVal e As CancelEventArgs) Handles dgvItem.ShowingEditor
        Dim R As DataRow
        R = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        If R.Item("iLocked") > 0 Then
            Select Case dgvItem.FocusedColumn.Name
                Case "ItemID", "ColorID", "SizeID"
                    e.Cancel = True
                Case "QtyUM1", "QtyUM2", "QtyUM3"
                    If R.Item("IsScale") Then e.Cancel = True
                Case "LotID", "StoreID2", "IvmAcctID"
                    If R.Item("iLocked") <= 1 Then Exit Sub
                    e.Cancel = True
                Case "SOID"
                    If Not R.Item("SODRowID").Equals("") Then e.Cancel = True
            End Select
            Exit Sub
        End If
        ' For unlocked rows, the location search is filtered to the row's source store and the
        ' AbcID search to the row's item, just before the editor opens.
        Select Case dgvItem.FocusedColumn.Name
            Case "LocalID1"
                Dim S As JS_SearchX = TryCast(dgvItem.Columns("LocalID1").ColumnEdit, JS_SearchX)
                S.Filter = New InOperator("StoreID", New String() {CStr(R.Item("StoreID1"))})
            Case "AbcID"
                Dim S As JS_SearchX = TryCast(dgvItem.Columns("AbcID").ColumnEdit, JS_SearchX)
                S.Filter = New InOperator("ItemID", New String() {CStr(R.Item("ItemID"))})
        End Select
    End Sub
    ''' <summary>
    ''' Runs Thrilldown every time the form is activated.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub
    ''' <summary>
    ''' Selects every tab page from last to first, with each inner tab control cycled for every
    ''' outer page. The form therefore ends with page index 0 selected in all three tab controls.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For j As Integer = tabEntry.TabPages.Count - 1 To 0 Step -1
                tabEntry.SelectedTabPageIndex = j
            Next
            For k As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = k
            Next
        Next
        'Trang thai mac dinh cua dual
        lbliData.Visible = JS_Common.JS_SetupAP.IsDual
        cmbiData.Visible = JS_Common.JS_SetupAP.IsDual
        txtiDataName.Visible = JS_Common.JS_SetupAP.IsDual
    End Sub
    ''' <summary>
    ''' The Ctrl combinations are only reached for keys other than F8, F11 and F12. F8 moves focus
    ''' into the detail grid only while editing.
    ''' </summary>
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F8
                If iStatus <= 1 Then Exit Sub
                dgcItem.SetFocus()
            Case Keys.F11
                SB_Form("SB")
            Case Keys.F12
                SB_Form("BS")
            Case Else
                If e.Control Then
                    Select Case e.KeyCode
                        ' Ctrl+B toggles the barcode popup, and only while editing. On opening,
                        ' the scanner is given the current branch and transaction, and it receives
                        ' focus.
                        Case Keys.B 'Ctrl + B: Qet
                            If iStatus <= 1 Then Exit Sub
                            flpBarcode.Options.CloseOnOuterClick = True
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
                        ' Ctrl+U toggles the tools popup in any mode.
                        Case Keys.U 'Ctrl + U: Mo Tu Do
                            flpTools.Options.CloseOnOuterClick = True
                            If flpTools.IsPopupOpen Then
                                flpTools.HidePopup()
                            Else
                                flpTools.ShowPopup()
                            End If
                    End Select
                End If
        End Select
    End Sub
    ''' <summary>
    ''' The transaction setup for this menu is fetched first and shared with List, since the grid,
    ''' cache and binding steps that follow run after it. DataBind comes last.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans

        GridList()
        GridItem()
        Cache_Load()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ' The ID textboxes get zero width, so they are hidden but stay live; txtMRowID's
        ' TextChanged event still drives the detail loading.
        txtMRowID.Width = 0 'Kiem trong moi dong Menu thi KT nay truoc khi the hien 
        txtSysID.Width = 0
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    ''' <summary>
    ''' Enter or Tab in the last memo field moves into the detail grid, with IsEnterFocus set.
    ''' </summary>
    Private Sub txtMemo2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            Case Keys.Return, Keys.Tab
                dgvItem.IsEnterFocus = True
                dgcItem.SetFocus()
        End Select
    End Sub
    ''' <summary>
    ''' When browsing moves to another record while the document tab is shown, that record's details
    ''' are reloaded and the controls are locked. While the list tab is shown, the load waits until
    ''' the tab switch.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        DetailLoad(False)
        LockControl()
    End Sub
    ''' <summary>
    ''' On the list tab, the grid filter is enabled only while browsing. On the document tab the
    ''' filter is turned off, and details are loaded unless an edit is in progress.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad(False)
                LockControl()
        End Select
    End Sub
    ''' <summary>
    ''' Any new data source puts the form back into browse mode: 1 if the list has rows, otherwise
    ''' 0.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    ''' <summary>
    ''' Colors the DocumentID cell of each list row from that row's iColor value.
    ''' </summary>
    Private Sub dgvList_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        With iColor
            .GridView = dgvList
            .Cell = e
            .ColorCol = "DocumentID"
            .ValueCol = "iColor"
            .DrawColor()
        End With
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    ''' <summary>
    ''' While editing, choosing a truck fills in its driver and writes the change back through
    ''' List.ListWrite.
    ''' </summary>
    Private Sub slkDevTruckID_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles slkDevTruckID.EditValueChanged
        If iStatus > 1 Then
            txtDevDriver.Text = slkDevTruckID.GetColumnValue("Driver", "")
            List.ListWrite()
        End If
    End Sub
    ''' <summary>
    ''' Each code combo mirrors its CodeName column into the matching read-only name textbox.
    ''' </summary>
    Private Sub cmbiData_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiData.TextChanged
        txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiApp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub
    ''' <summary>
    ''' While browsing a saved record (iStatus 1), opens the renumber dialog with the document's
    ''' details and shows the new ID on OK. In any other mode, BefSave(1) must pass before
    ''' SetAutoID(True) generates an ID.
    ''' </summary>
    Private Sub btnAutoID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoID.Click
        If iStatus = 1 Then
            Dim Frm As New AP_frmReID
            With Frm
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
                If Frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    txtDocumentID.Text = .EntryID2
                End If
                .Dispose()
            End With
        Else
            If BefSave(1) = False Then Exit Sub
            SetAutoID(True)
        End If
    End Sub
    ''' <summary>
    ''' Passes the document's MRowID and date to the weighing routine through MenuAllow.ParaFR. A
    ''' non-Nothing result puts the list into edit mode.
    ''' </summary>
    Private Sub btnWeigh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWeigh.Click
        MenuAllow.ParaFR.MRowID = txtMRowID.Text
        MenuAllow.ParaFR.Date1 = cldDocumentDate.DateTime
        Dim Frr As String = AP.Func.AP_Weigh(MenuAllow)
        If Not Frr Is Nothing Then
            List.ListEdit()
        End If
    End Sub
    ''' <summary>
    ''' While editing, recalculates every non-scale row from QtyUM1 and then refreshes the grid
    ''' summary; scale rows are left unchanged.
    ''' </summary>
    Private Sub btnCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        If iStatus <= 1 Then Exit Sub
        List.ItemData.AcceptChanges()
        For Each R As DataRow In List.ItemData.Rows
            If R("IsScale") Then
            Else
                CalcIM.CalcQty(R, "QtyUM1")
            End If
        Next
        dgvItem.UpdateSummary()
    End Sub
End Class
