' Event handlers for an order entry form: header lookups, the item and tax detail grids, and
' moving between the list and document tabs. The handlers share iStatus: it is 1 when the list has
' rows and 0 when it is empty, and a value above 1 means the order is being edited, so most change
' handlers exit at 1 or below. Grid edits to quantities and amounts go through Calc, whose
' IsCalculating flag blocks re-entry. Under Option Compare Text, FrameID = "PO3" also matches
' "po3", but String.Equals calls still compare case-sensitively.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Text
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Data

Partial Public Class PM_frmOrder
    Inherits JS_Form

    ''' <summary>
    ''' Fills an item line from its lookups and recalculates amounts after the user changes a cell
    ''' in the item grid.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgbItem.CellValueChanged
        ' With iStatus at 1 or below the form is only viewing, so changes raised while rows are
        ' loaded are ignored.
        If iStatus <= 1 Then Exit Sub

        Dim drDetail As DataRow = dgbItem.GetDataRow(e.RowHandle)
        If drDetail Is Nothing Then Exit Sub

        Select Case e.Column.Name
            Case "ItemID", "AbcID"
                Dim slkData As JS_SearchX
                ' The lookup row is found through the column's own JS_SearchX editor; nothing is
                ' copied if that editor is absent or the entered key has no row.
                slkData = TryCast(dgbItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If slkData Is Nothing Then Exit Sub

                Dim saveCode As String = CStr(dgbItem.GetRowCellValue(e.RowHandle, e.Column.Name))
                Dim drV = slkData.GetRowByKeyValue(saveCode)
                If drV Is Nothing Then Exit Sub

                Select Case e.Column.Name
                    Case "ItemID"
                        With drDetail
                            .Item("ItemName1") = drV.Item("ItemName1")
                            .Item("UMID") = drV.Item("UMID")
                            .Item("UMID1") = drV.Item("UMID1")
                            .Item("UMID2") = drV.Item("UMID2")
                            .Item("UMID3") = drV.Item("UMID3")
                            ' The line's VatID is taken from the item's VatID1 column, not from a
                            ' column named VatID.
                            .Item("VatID") = drV.Item("VatID1")
                            .Item("iDecUM") = drV.Item("iDecUM")
                            .Item("iDecUM1") = drV.Item("iDecUM1")
                            .Item("iDecUM2") = drV.Item("iDecUM2")
                            .Item("iDecUM3") = drV.Item("iDecUM3")
                            .Item("Factor") = drV.Item("Factor")
                            .Item("Factor1") = drV.Item("Factor1")
                            .Item("Factor3") = drV.Item("Factor3")
                            ' The item's StoreID is copied only when no default store is
                            ' configured; otherwise the line keeps its current store.
                            If AP_Shared.DefaultPM.StoreID.Equals("") Then
                                .Item("StoreID") = drV.Item("StoreID")
                            End If
                        End With
                        ' Runs after all item fields are copied, so the new line is complete when
                        ' DetailAdd(0) looks at it.
                        DetailAdd(0)

                    Case "AbcID"
                        drDetail.Item("AbcName1") = drV.Item("AbcName1")
                End Select

            ' For every quantity, price, amount and VAT column, CalcQty receives the name of the
            ' changed column so it knows which value to derive the others from.
            Case "UMID", "QtyUM", "QtyUM1", "QtyUM2", "QtyUM3", "CostUM", "OrglAmt", "BaseAmt", "VatID", "OrglAmtVat", "BaseAmtVat"
                ' Any error jumps to Exit0, so IsCalculating is cleared; otherwise one failed
                ' calculation would leave the flag set and block all later recalculations.
                On Error GoTo Exit0

                With Calc
                    ' A nested change event exits here without touching the flag, so only the
                    ' outermost call resets it.
                    If .IsCalculating Then Exit Sub
                    .IsCalculating = True

                    ' The header currency and rate are copied into Calc before each calculation,
                    ' so converted amounts use the values on screen.
                    .OrglCalc.OrglID = cmbOrglID.Text
                    .OrglCalc.OrglRate = nudOrglRate.Value
                    .CalcQty(drDetail, e.Column.Name, True)
                End With

                DetailAdd(0) ' Add dòng chi tiết + Thêm mới nếu đã dữ liệu đã đủ
                dgbItem.UpdateSummary()
Exit0:
                ' Reached both after a normal finish and after an error.
                Calc.IsCalculating = False
        End Select

    End Sub

    ''' <summary>
    ''' Runs for copied rows in both grids, using the sender as the copied DataRow. RowID is
    ''' blanked, and iLocked is rebuilt as 0 or 1 from FrameID alone, so any higher lock on the
    ''' source is dropped. Example: FrameID "PO5" gives 1 when Frw.fChangeItem("PO5") returns 0 and
    ''' gives 0 otherwise. "PO3" always gives 1.
    ''' </summary>
    Private Sub dgvItem_RowCopied(sender As Object, e As EventArgs) Handles dgbItem.RowCopied, dgbTax.RowCopied
        With TryCast(sender, DataRow)
            Dim iLocked As Byte = 0
            .Item("RowID") = ""
            If .Item("FrameID") = "PO3" Then iLocked = 1  ' Đã Giao hàng
            If .Item("FrameID") = "PO2" AndAlso Frw.fChangeItem("PO2") = 0 Then iLocked = 1  ' Đã LC
            If .Item("FrameID") = "PO4" AndAlso Frw.fChangeItem("PO4") = 0 Then iLocked = 1  ' Khóa Sửa Mã
            If .Item("FrameID") = "PO5" AndAlso Frw.fChangeItem("PO5") = 0 Then iLocked = 1  ' Khóa Sửa Số Lượng
            If .Item("FrameID") = "PO6" AndAlso Frw.fChangeItem("PO6") = 0 Then iLocked = 1  ' Khóa Sửa Đơn Giá 
            If .Item("FrameID") = "PO7" AndAlso Frw.fChangeItem("PO7") = 0 Then iLocked = 1  ' Khóa Sửa Đơn Giá Khác
            .Item("iLocked") = iLocked

        End With
    End Sub

    ''' <summary>
    ''' In edit mode a click on the item grid adds a detail line; when the grid has no rows,
    ''' BefSave(1) must return True first.
    ''' </summary>
    Private Sub dgvItem_Click(sender As Object, e As EventArgs) Handles dgbItem.Click
        If iStatus <= 1 Then Exit Sub
        If dgbItem.RowCount = 0 AndAlso Not BefSave(1) Then Exit Sub
        DetailAdd(0) ' Add dòng chi tiết + Thêm mới nếu đã dữ liệu đã đủ
    End Sub

    ''' <summary>
    ''' Handles cell editor buttons, but only on a row that already has an ItemID. On SOID, a button
    ''' tagged "Delete" clears the link, and any other button picks one SO document. Every other
    ''' column opens a remark editor on the cell text.
    ''' </summary>
    Private Sub dgbItem_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgbItem.ButtonEditClick
        Dim drData As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If drData Is Nothing Then Exit Sub
        If drData.Item("ItemID").Equals("") Then Exit Sub

        Select Case dgbItem.FocusedColumn.Name
            Case "SOID"
                ' The SO link can be changed only while SODRowID is blank.
                If Not drData.Item("SODRowID").Equals("") Then Exit Sub

                If e.Button.Tag.Equals("Delete") Then
                    drData.Item("SOMRowID") = ""
                    drData.Item("SOID") = ""

                Else
                    With New AP_frmPrintList
                        With .Listed
                            ' Each time the picker opens it gets a new session ID.
                            .SessionID = JS_NewID()
                            .MenuID = MenuAllow.MenuID
                            .ListID = "SO"
                            .FilterID = "SO"
                            .Except = ""
                            .IsMultiSelect = False
                        End With
                        If .ShowDialog = DialogResult.OK Then
                            Dim dt As DataTable = .Listed.DataSaved
                            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                                ' Only the first selected row is used; multi-select is off anyway.
                                With dt.Rows(0)
                                    drData.Item("SOMRowID") = .Item("MRowID")
                                    drData.Item("SOID") = .Item("PrintID")
                                    dgbItem.SetFocusedCell()
                                End With
                            End If
                        End If
                    End With
                End If


            Case Else
                With New AP_Remark
                    .Remark = CStr(drData.Item(dgbItem.FocusedColumn.Name))
                    If .ShowDialog = DialogResult.OK Then
                        ' Both the active editor value and the DataRow are set, so the two stay in
                        ' agreement when the editor closes.
                        dgbItem.SetFocusedValue(.Remark)
                        drData.Item(dgbItem.FocusedColumn.Name) = .Remark
                    End If
                End With
        End Select
    End Sub

    Private Sub dgcItem_SetAddRow() Handles dgcItem.SetAddRow
        DetailAdd(0)
    End Sub

    ''' <summary>
    ''' Same guarded recalculation as the item grid, for discount, tax and Ecs columns on a tax row;
    ''' afterwards the footers of both grids are refreshed.
    ''' </summary>
    Private Sub dgvTax_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgbTax.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim drDetail As DataRow = dgbTax.GetDataRow(e.RowHandle)

        Select Case e.Column.Name
            Case "PercentDis", "OrglAmtDis", "BaseAmtDis", "OrglAmtTax", "BaseAmtTax", "OrglAmtEcs", "BaseAmtEcs"
                On Error GoTo Exit0

                With Calc
                    If .IsCalculating Then Exit Sub
                    .IsCalculating = True

                    .OrglCalc.OrglID = cmbOrglID.Text
                    .OrglCalc.OrglRate = nudOrglRate.Value
                    .CalcQty(drDetail, e.Column.Name, True)
                End With

                dgbTax.UpdateSummary()
                dgbItem.UpdateSummary()
Exit0:
                Calc.IsCalculating = False
        End Select
    End Sub

    ''' <summary>
    ''' Lets the user move a delivery date by double-clicking with the left button on DevDate. This
    ''' works only while viewing (iStatus = 1), on an order whose cmbiClosed text is "0", and for
    ''' users with edit rights. The dialog allows dates from today up to the row's Deadline, with
    ''' the start date locked.
    ''' </summary>
    Private Sub dgbTax_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbTax.RowCellClick
        If Not e.Clicks = 2 Then Exit Sub
        If Not iStatus = 1 Then Exit Sub
        If Not cmbiClosed.Text.Equals("0") Then Exit Sub
        If Not e.RowHandle >= 0 Then Exit Sub
        If e.Column Is Nothing Then Exit Sub
        If MenuAllow.IsEdit = False Then Exit Sub
        If Not e.Button = MouseButtons.Left Then Exit Sub
        If Not e.Column.Name.Equals("DevDate") Then Exit Sub

        Dim drData As DataRow = dgbTax.GetDataRow(e.RowHandle)
        With New AP_frmDevDate
            .LtdDate1 = Today()
            .LtdDate2 = drData.Item("Deadline")
            .DevDate1 = drData.Item("DevDate")
            .DevDate2 = drData.Item("DevDate")
            .Date1Enable = False
            If .ShowDialog = DialogResult.OK Then
                drData.Item("DevDate") = .DevDate2
                List.DevDate(drData) ' Tìm ngày giao hàng tự động trước
            End If

        End With
    End Sub

    ''' <summary>
    ''' Enter or Tab in the last memo box moves focus into the item grid instead of the next header
    ''' control.
    ''' </summary>
    Private Sub txtMemo2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Tab
                dgbItem.IsEnterFocus = True
                dgcItem.SetFocus()
        End Select
    End Sub

    ''' <summary>
    ''' Decides, from iLocked and FrameID, whether a cell editor may open; lines with iLocked 0 or
    ''' less are never restricted. Example: iLocked 2 on a QtyUM cell is cancelled when
    ''' Frw.tChangeQty() returns 0, while iLocked 1 always allows quantity edits. UMID closes only
    ''' at iLocked 3 or more. Columns not listed stay editable.
    ''' </summary>
    Private Sub dgvItem_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgbItem.ShowingEditor
        Dim drData As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If drData Is Nothing Then Exit Sub

        If drData.Item("iLocked") <= 0 Then
        Else
            Select Case dgbItem.FocusedColumn.Name
                Case "ItemID", "ColorID", "SizeID"
                    If drData.Item("iLocked") > 1 OrElse drData.Item("FrameID") = "PO3" OrElse
                       (drData.Item("FrameID") = "PO2" AndAlso Frw.fChangeItem("PO2") = 0) OrElse
                       (drData.Item("FrameID") = "PO4" AndAlso Frw.fChangeItem("PO4") = 0) OrElse
                       (drData.Item("FrameID") = "PO5" AndAlso Frw.fChangeItem("PO5") = 0) OrElse
                       (drData.Item("FrameID") = "PO6" AndAlso Frw.fChangeItem("PO6") = 0) OrElse
                       (drData.Item("FrameID") = "PO7" AndAlso Frw.fChangeItem("PO7") = 0) Then GoTo Cancel
                Case "UMID"
                    If drData.Item("iLocked") >= 3 Then GoTo Cancel
                Case "QtyUM", "QtyUM1", "QtyUM2", "QtyUM3"
                    If drData.Item("iLocked") = 1 Then
                    Else
                        If Frw.tChangeQty() = 0 Then
                            GoTo Cancel
                        End If
                    End If
                Case "CostUM", "OrglAmt", "BaseAmt"
                    ' Price and amount cells close for delivered (PO3) lines, for PO4 lines when
                    ' fChangeUnit("PO4") is 0, and for any iLocked above 1 when tChangeUnit() is
                    ' 0.
                    If drData.Item("FrameID") = "PO3" OrElse
                       (drData.Item("FrameID") = "PO4" AndAlso Frw.fChangeUnit("PO4") = 0) OrElse
                       (drData.Item("iLocked") > 1 AndAlso Frw.tChangeUnit() = 0) Then GoTo Cancel
            End Select

            ' Allowed editors skip the Cancel block and still reach the AbcID filter below.
            GoTo Exit0
Cancel:
            e.Cancel = True
            Exit Sub
        End If

Exit0:
        ' Limits the AbcID lookup to codes with a blank ItemID or the line's own ItemID; for an
        ' item "A1" it lists general codes plus those of A1.
        Select Case dgbItem.FocusedColumn.Name
            Case "AbcID"
                Dim slkData As JS_SearchX = TryCast(dgbItem.Columns("AbcID").ColumnEdit, JS_SearchX)
                slkData.Filter = New DevExpress.Data.Filtering.InOperator("ItemID", New String() {"", CStr(drData.Item("ItemID"))})
        End Select
    End Sub

    ''' <summary>
    ''' Runs Thrilldown on every activation, not only the first.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub

    ''' <summary>
    ''' Selects every page of tabList, and within each every page of tabEntry and tabDetail, so each
    ''' page is shown once. Because the loops count backward, index 0 of each tab control is
    ''' selected at the end.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For j As Integer = tabEntry.TabPages.Count - 1 To 0 Step -1
                tabEntry.SelectedTabPageIndex = j
            Next
            For j As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = j
            Next
        Next

    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F8 Then
            dgcItem.SetFocus() ' Chuyển đến gridControl
        End If
    End Sub

    ''' <summary>
    ''' Setup runs in order: first transaction info for the menu, which List then shares; next the
    ''' three grid layouts, cache and combos; then the find bar before DataBind.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans ' Để có thể đổi GOV
        GridList()
        GridItem()
        GridTax()

        IniCached()
        ComboLoad()

        FindBarLoad() ' Load form Tìm kiếm nâng cao
        DataBind()

        ' The record-ID box stays bound but has zero width; its TextChanged drives reloading when
        ' the list position moves.
        txtMRowID.Width = 0

        ' Adds a Copy entry under the Add button and an item info card under the Print button.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        JS_ActionBar1.MenuItemAdd("btnPrint", "mnuInfo", "Thẻ thông tin mặt hàng", "Info", My.Resources.Notes2)
    End Sub

    ''' <summary>
    ''' Fires when the bound record ID changes; it acts only while viewing and when the document
    ''' page is showing.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub

        ' Automatic numbering is available only while viewing an existing order of a branch whose
        ' IsEdit is set.
        ' The branch combo is bound after txtMRowID and still shows the previous row here, so the
        ' current row's branch is looked up.
        Dim drBranch As DataRow = cmbBranchID(List.ListPosition()("BranchID").ToString)
        ' A branch code with no row in cmbBranchID yields Nothing, which keeps automatic numbering
        ' disabled.
        btnAutoID.Enabled = (iStatus = 1 AndAlso drBranch IsNot Nothing AndAlso CBool(drBranch("IsEdit")))
        List.ListEdit()
        ' The detail lines of the newly positioned order are then loaded.
        ItemLoad(False)

    End Sub

    ''' <summary>
    ''' The list filter is active only on the list page while not editing; opening the document page
    ''' outside edit mode reloads its detail lines.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = (iStatus <= 1)

            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub

                ItemLoad(False)

        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Replacing the list data always resets iStatus to viewing: 1 if rows exist, else 0.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    ''' <summary>
    ''' Colors each list row's OrderID cell according to that row's iColor value.
    ''' </summary>
    Private Sub dgvList_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        With iColor
            .GridView = dgvList
            .Cell = e
            .ColorCol = "OrderID"
            .ValueCol = "iColor"
            .DrawColor()
        End With
    End Sub

    ''' <summary>
    ''' Runs a search with the WHERE text built by the find bar.
    ''' </summary>
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    ''' <summary>
    ''' The delivery address follows the branch only while editing, so browsing never overwrites
    ''' stored addresses.
    ''' </summary>
    Private Sub cmbBranchID_EditValueChanged(sender As Object, e As EventArgs) Handles cmbBranchID.EditValueChanged
        If iStatus <= 1 Then Exit Sub

        txtDevAddr.Text = cmbBranchID.GetColumnValue("BranchAddr1")
    End Sub

    ''' <summary>
    ''' The object name is refreshed even while viewing, because it is display text only. The debt
    ''' object, payment terms and currency follow the object only when the user is typing in the
    ''' lookup and the debt object is enabled. Payment and currency are read from slkDebtObjID after
    ''' its text is set, so they come from the new debt object.
    ''' </summary>
    Private Sub slkObjectID_EditValueChanged(sender As Object, e As EventArgs) Handles slkObjectID.EditValueChanged
        txtObjectName1.Text = slkObjectID.GetColumnValue("ObjectName1", "")

        If iStatus <= 1 Then Exit Sub ' Mới Edit

        If slkObjectID.IsEditorActive AndAlso slkDebtObjID.Enabled Then
            slkDebtObjID.Text = slkObjectID.GetColumnValue("ObjectID", "")
            cmbPaymentID.Text = slkDebtObjID.GetColumnValue("PaymentID", "")
            cmbOrglID.Text = slkDebtObjID.GetColumnValue("OrglID", "")
        End If

        txtDevTel.Text = slkObjectID.GetColumnValue("Tel", "")
        ' The staff comes from the object only when no default staff is configured.
        If AP_Shared.DefaultPM.StaffID.Equals("") Then slkStaffID.Text = JS_IsNull(slkObjectID.GetColumnValue("StaffID", ""), "")
    End Sub

    Private Sub slkDebtObjID_EditValueChanged(sender As Object, e As EventArgs) Handles slkDebtObjID.EditValueChanged
        txtObjectName2.Text = slkDebtObjID.GetColumnValue("ObjectName1", "")

        If iStatus <= 1 Then Exit Sub

        ' Payment terms and currency follow a debt object only when it is edited directly and the
        ' currency combo is enabled.
        If slkDebtObjID.IsEditorActive AndAlso cmbOrglID.Enabled Then
            cmbPaymentID.Text = slkDebtObjID.GetColumnValue("PaymentID", "")
            cmbOrglID.Text = slkDebtObjID.GetColumnValue("OrglID", "")
        End If
    End Sub

    Private Sub cmbOrglID_TextChanged(sender As Object, e As EventArgs) Handles cmbOrglID.TextChanged
        ' The rate can be edited only for currencies other than "VND", and only while CanClose is
        ' False; Equals here is case-sensitive, so "vnd" would not match.
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not Me.CanClose)

        If iStatus <= 1 Then Exit Sub
        ' In edit mode the rate resets to the currency's FixedRate, or to 1 when none is found.
        nudOrglRate.Value = cmbOrglID.GetColumnValue("FixedRate", 1)
    End Sub

    Private Sub slkStaffID_EditValueChanged(sender As Object, e As EventArgs) Handles slkStaffID.EditValueChanged
        txtStaffName.Text = slkStaffID.GetColumnValue("ObjectName1", "")
    End Sub

    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        ' Shows the readable name for the approval code.
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        ' Shows the readable name for the closed code.
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

End Class
