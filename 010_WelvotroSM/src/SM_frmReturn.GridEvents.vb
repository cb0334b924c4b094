' Wires the return form's grids to its calculation and lookup logic. It lays out the commission
' grid and checks commission rows against the item grid's before-VAT total. It opens the lot,
' identity and remark pickers, recalculates item and cost rows through the shared CalcSM
' calculator, and decides per row and column whether an editor may open. The handlers share
' CalcSM's IsCalculating flag and the form's iStatus, and nothing is edited or recalculated while
' iStatus is 1 or lower. Option Compare Text makes the = string tests case-insensitive, such as
' FrameID = "ST2"; the Equals and Contains calls are not affected.
Option Compare Text
Imports Welvotro.Libs.JS_Common
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports Welvotro.Libs
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid

Partial Public Class SM_frmReturn
    Inherits Libs.JS_Form

    ''' <summary>
    ''' One calculator instance is shared by both grids. Handlers exit early while its IsCalculating
    ''' flag is set, and they reset the flag to False when they finish.
    ''' </summary>
    Private WithEvents CalcSM As New SM_Calc
    ''' <summary>
    ''' Supplies the permission values read in dgvItem_ShowingEditor: tChangeQty, tChangeUnit and
    ''' fChangeUnit per frame code.
    ''' </summary>
    Private WithEvents Frw As New AP.AP_clsFramework
#Region "ĐƯA GRID CHI PHÍ BÁN HÀNG VÀO MODULE"
    ''' <summary>
    ''' Fills the commission page with the grid and restores its saved layout under the menu ID with
    ''' "C" appended, so it is kept apart from the item grid's layout. It then allows in-place add,
    ''' delete and cell-range selection with sorting disabled.
    ''' </summary>
    Private Sub GridCom()
        dgcCom.Dock = DockStyle.Fill
        Dim i As New Welvotro.Libs.JS_GridLayout
        With i
            .GridID = MenuAllow.MenuID & "C"
            .GridView = dgvCom
            .Layout()
        End With
        With dgvCom
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            'MouseDown : Khi có Focused (Click vào là chọn được tất cả có màu giống Forcus)
            'MouseDownFocused : Khi click đầu tiên thì mới hiện Editor (Trên CellSelect thì không được)
            .OptionsCustomization.AllowSort = False

        End With
    End Sub
#End Region
#Region "KIỂM TRA DỮ LIỆU"
    ''' <summary>
    ''' Returns False when any commission row lacks a receiver, or when the commission base total no
    ''' longer matches the items' before-VAT total. On failure it switches to the commission page.
    ''' </summary>
    Private Function IsCheckCom() As Boolean 'Kiểm tra ở Bảng ComData
        Dim _return As Boolean = True
        Dim j As Integer
        dgvCom.ErrorReset()
        ' AcceptChanges runs before validation, so every ComData row becomes Unchanged. Only the
        ' errors set below are then attached to the rows.
        List.ComData.AcceptChanges()
        With List.ComData
            For j = 0 To .Rows.Count - 1
                .Rows(j).ClearErrors()
                ' Only an empty string is flagged here: a DBNull ReceiverID is not Equal to "" and
                ' passes this test.
                If .Rows(j).Item("ReceiverID").Equals("") Then
                    .Rows(j).SetColumnError("ReceiverID", "Ô (Cell) này bắt buộc nhập.")
                End If
                If .Rows(j).HasErrors Then .Rows(j).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next

            ' DataTable.HasErrors is True if any row carries a column or row error set in the
            ' loop.
            If .HasErrors Then _return = False 'Kiểm tra xem có Error nào không ?
        End With
        ' The two grid footer sums are compared. For example, items 1,000,000 before VAT against
        ' commission 900,000 fails with the recalculate message. A commission total of 0 skips the
        ' test, so a return with no commission passes.
        Dim _beforeVAT As Decimal = dgvItem.Columns("BaseAmtBefVat").SummaryItem.SummaryValue
        Dim _com As Decimal = dgvCom.Columns("BaseAmt").SummaryItem.SummaryValue
        If _com <> 0 AndAlso _beforeVAT <> _com Then
            With JS_Msg
                .Msg1 = "Doanh số Phiếu trả hàng đã thay đổi. Anh/Chị phải tính lại Chi phí bán hàng."
                .Msg2 = "The sales amount has changed. Please recalculate the commission."
            End With
            JS_ActionBar1.Msg = JS_Msg
            _return = False
        End If
        If Not _return Then tabDetail.SelectedTabPage = pageCom
        Return _return
    End Function
#End Region
#Region "CHỌN LOTNO VÀ IDENTITY TRÊN LƯỚI"
    ''' <summary>
    ''' Opens a picker for the focused item cell. LotNo opens the lot balance list, IdentityID the
    ''' identity finder, and any other column the remark editor.
    ''' </summary>
    Private Sub dgvItem_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvItem.ButtonEditClick
        Dim _row As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        ' A row with an empty ItemID has nothing to look up, so no picker opens.
        If _row Is Nothing OrElse _row("ItemID").Equals("") Then Exit Sub
        Select Case dgvItem.FocusedColumn.Name 'Bắt làm LotID và IdentityID
            Case "LotNo"
                Dim _form As New AP.AP_frmLotBal
                With _form
                    ' The lot list shows only balances for the form's branch, data set and this
                    ' row's item; the unit names are passed for display.
                    .List.IsBal = True
                    .List.BranchID = cmbBranchID.Text
                    .List.iData = cmbiData.Text
                    .List.ItemID = _row("ItemID")
                    .ItemName1 = _row("ItemName1")
                    .UMID1 = _row("UMID1")
                    .UMID2 = _row("UMID2")
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        Dim _dr As DataRow = .SelectedRow
                        If _dr Is Nothing Then Exit Sub
                        _row("LotID") = _dr("LotID")
                        _row("LotNo") = _dr("LotNo")
                        ' SetFocusedValue also updates the visible editor text, not just the bound
                        ' row.
                        dgvItem.SetFocusedValue(_dr("LotNo"))
                    End If
                End With
            Case "IdentityID"
                ' The button tagged "Delete" clears the identity instead of opening the finder.
                If e.Button.Tag.Equals("Delete") Then
                    _row("IdentityID") = ""
                Else
                    Dim _form As New SS.SS_frmIdentityBal_Find
                    With _form
                        .StoreID = _row("StoreID")
                        .ItemID = _row("ItemID")
                        .ColorID = _row("ColorID")
                        .SizeID = _row("SizeID")
                        If .ShowDialog = Windows.Forms.DialogResult.OK Then
                            Dim _dr As DataRow = .SelectedRow
                            If _dr Is Nothing Then Exit Sub
                            _row("IdentityID") = _dr("IdentityID")
                            _row("AbcID") = _dr("AbcID")
                            ' Store, location, sales-order link and the three unit quantities are
                            ' copied only when the chosen identity has a store; otherwise only
                            ' IdentityID and AbcID change.
                            If Not _dr("StoreID").Equals("") Then
                                _row("IvmAcctID") = _dr("IvmAcctID")
                                _row("StoreID") = _dr("StoreID")
                                _row("LocalID") = _dr("LocalID")
                                _row("SOmRowID") = _dr("SOmRowID")
                                _row("SOID") = _dr("SOID")
                                _row("QtyUM1") = _dr("QtyUM1")
                                _row("QtyUM2") = _dr("QtyUM2")
                                _row("QtyUM3") = _dr("QtyUM3")
                            End If
                            Call dgvItem.SetFocusedCell()
                        End If
                    End With
                End If
            Case Else
                Dim _form As New AP_Remark
                With _form
                    .Remark = _row(dgvItem.FocusedColumn.Name)
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        dgvItem.SetFocusedValue(.Remark)
                        _row(dgvItem.FocusedColumn.Name) = .Remark
                    End If
                End With
        End Select

    End Sub
#End Region
#Region "GIÁ TRỊ THAY ĐỔI TRÊN LƯỚI"
    ''' <summary>
    ''' Recalculates an item row after a cell edit. Item changes reload item data, and quantity,
    ''' price, discount and VAT changes go to CalcSM. Each recalculating branch then calls
    ''' DetailAddRow(0).
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim _row As DataRow = dgvItem.GetDataRow(e.RowHandle)
        If _row Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case "ItemID"
                ' The item record comes from the column's JS_SearchX editor. Nothing is copied if
                ' the editor is another type or the key is not in its list.
                Dim lookUpEdit As Libs.JS_SearchX = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, Libs.JS_SearchX)
                If lookUpEdit Is Nothing Then Exit Sub
                Dim _itemKey As String = dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim _itemRow As Object = lookUpEdit.GetRowByKeyValue(_itemKey)
                If _itemRow Is Nothing Then Exit Sub
                Select Case e.Column.Name
                    Case "ItemID"
                        With _row
                            .Item("ItemName1") = _itemRow.Item("ItemName1")
                            .Item("UMID") = _itemRow.Item("UMID")
                            .Item("UMID1") = _itemRow.Item("UMID1")
                            .Item("UMID2") = _itemRow.Item("UMID2")
                            .Item("UMID3") = _itemRow.Item("UMID3")
                            .Item("VatID") = _itemRow.Item("VatID2")
                            .Item("IvmAcctID") = _itemRow.Item("IvmAcctID")
                            .Item("iDecUM") = _itemRow.Item("iDecUM")
                            .Item("iDecUM1") = _itemRow.Item("iDecUM1")
                            .Item("iDecUM2") = _itemRow.Item("iDecUM2")
                            .Item("iDecUM3") = _itemRow.Item("iDecUM3")
                            .Item("Factor") = _itemRow.Item("Factor")
                            .Item("Factor1") = _itemRow.Item("Factor1")
                            .Item("Factor3") = _itemRow.Item("Factor3")
                            .Item("LotID") = ""
                            .Item("LotNo") = ""
                            ' A non-empty default SM store or account wins. The item's own store,
                            ' cost account or sales account is used only when that default is
                            ' empty.
                            If AP.AP_Shared.DefaultSM.StoreID.Equals("") Then .Item("StoreID") = _itemRow.Item("StoreID")
                            If AP.AP_Shared.DefaultSM.OffAcctID.Equals("") Then .Item("OffAcctID") = _itemRow.Item("CostAcctID")
                            If AP.AP_Shared.DefaultSM.RetnAcctID.Equals("") Then .Item("SaleAcctID") = _itemRow.Item("SaleAcctID")
                            ' The store is written back through the grid as well, so the grid's
                            ' cell value matches the row.
                            dgvItem.SetRowCellValue(e.RowHandle, "StoreID", .Item("StoreID"))
                        End With
                        ' With SPM in use, the price is set to 0 and CalcSM recomputes the row
                        ' from UnitUM, using the form's currency and rate.
                        If AP.AP_Shared.SetupSM.IsUseSPM Then
                            With _row
                                .Item("UnitUM") = 0
                                CalcSM.OrglCalc.OrglID = cmbOrglID.Text
                                CalcSM.OrglCalc.OrglRate = nudOrglRate.Value
                                CalcSM.CalcAmt(_row, "UnitUM")
                            End With
                        End If
                End Select
                Call DetailAddRow(0)
            Case "ColorID", "SizeID", "UMID"
                With _row
                    If AP.AP_Shared.SetupSM.IsUseSPM Then
                        With _row
                            .Item("UnitUM") = 0
                            CalcSM.OrglCalc.OrglID = cmbOrglID.Text
                            CalcSM.OrglCalc.OrglRate = nudOrglRate.Value
                            CalcSM.CalcAmt(_row, "UnitUM")
                        End With

                    End If
                End With
            ' On Error sends any failure to L, so the summary is refreshed and IsCalculating is
            ' cleared even when a calculation throws.
            Case "QtyUM1", "QtyUM2", "QtyUM3"
                On Error GoTo L
                With CalcSM
                    If .IsCalculating = True Then Exit Sub
                    .OrglCalc.OrglID = cmbOrglID.Text
                    .OrglCalc.OrglRate = nudOrglRate.Value
                    ' Scale rows are always recomputed from the unit price; other rows from the
                    ' column the user changed.
                    If _row("IsScale") Then
                        .CalcAmt(_row, "UnitUM")
                    Else
                        .CalcQty(_row, e.Column.Name)
                    End If
                End With
                Call DetailAddRow(0)
            Case "QtyUM", "UnitUM", "OrglAmt", "BaseAmt", "PercentDis", "OrglAmtDis", "BaseAmtDis", "VatID", "OrglAmtVat", "BaseAmtVat"
                On Error GoTo L
                With CalcSM
                    If .IsCalculating = True Then Exit Sub
                    ' When SPM is in use and QtyUM changes, the price is zeroed before
                    ' recalculation, except on ST2, ST3 and ST4 frame rows, which keep it.
                    If AP.AP_Shared.SetupSM.IsUseSPM AndAlso e.Column.Name.Equals("QtyUM") _
                    AndAlso Not {"ST2", "ST3", "ST4"}.Contains(_row("FrameID")) Then
                        _row("UnitUM") = 0
                    End If
                    .OrglCalc.OrglID = cmbOrglID.Text
                    .OrglCalc.OrglRate = nudOrglRate.Value
                    If _row("IsScale") Then
                        .CalcAmt(_row, "UnitUM")
                    Else
                        .CalcQty(_row, e.Column.Name)
                    End If
                End With
                Call DetailAddRow(0)
        End Select
' L is reached both by falling out of the Select and through On Error. The early Exit Sub on
' IsCalculating skips it and leaves the flag as it was.
L:      dgvItem.UpdateSummary()
        CalcSM.IsCalculating = False
    End Sub
    ''' <summary>
    ''' Clears RowID on the copied row and sets iLocked to 1 for ST2, ST3 and ST4 frame rows, or to
    ''' 0 otherwise. EndEdit then commits the change.
    ''' </summary>
    Private Sub dgvItem_RowCopied(sender As Object, e As EventArgs) Handles dgvItem.RowCopied
        Dim _drSource As DataRow = TryCast(sender, DataRow)
        Dim iLocked As Byte = 0
        With _drSource
            .Item("RowID") = ""
            If {"ST2", "ST3", "ST4"}.Contains(.Item("FrameID")) Then iLocked = 1
            .Item("iLocked") = iLocked
            .EndEdit()
        End With
    End Sub
#End Region
#Region "AUTO ADD ROW KHI CLICK TRONG GRID"
    ''' <summary>
    ''' A click in edit mode adds a row. When rows already exist, BefSave(1) must pass first.
    ''' </summary>
    Private Sub dgvItem_Click(sender As Object, e As EventArgs) Handles dgvItem.Click
        If iStatus <= 1 Then Exit Sub
        If dgvItem.RowCount > 0 AndAlso Not BefSave(1) Then Exit Sub
        Call DetailAddRow(0)
    End Sub
#End Region
#Region "NHẬP REMARK CHO DÒNG"
    ''' <summary>
    ''' Every column of the account grid opens the remark editor on its current value, and on OK the
    ''' result goes to both the editor and the row.
    ''' </summary>
    Private Sub dgvAcct_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvAcct.ButtonEditClick
        Dim _row As DataRow = dgvAcct.GetDataRow(dgvAcct.FocusedRowHandle)
        If _row Is Nothing Then Exit Sub
        Select Case dgvAcct.FocusedColumn.Name
            Case Else
                Dim _form As New AP_Remark
                With _form
                    .Remark = _row(dgvAcct.FocusedColumn.Name)
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        dgvAcct.SetFocusedValue(.Remark)
                        _row(dgvAcct.FocusedColumn.Name) = .Remark
                    End If
                End With
        End Select
    End Sub
    ''' <summary>
    ''' iLocked decides editing. Above 2 the whole row is read-only, and 0 or below everything is
    ''' open. At 1 or 2 the column rules below apply. For example, at iLocked 2 a non-scale QtyUM
    ''' edit is blocked when tChangeQty is 0, while at iLocked 1 it is allowed.
    ''' </summary>
    Private Sub dgvItem_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgvItem.ShowingEditor
        Dim _row As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        If _row Is Nothing Then Exit Sub
        If _row("iLocked") > 2 Then
            'Khóa dòng
            e.Cancel = True
            Exit Sub
        ElseIf _row("iLocked") <= 0 Then
            'Giá thay đổi tự nhiên
        Else
            Select Case dgvItem.FocusedColumn.Name
                Case "ItemID", "ColorID", "SizeID", "AbcID", "UMID" 'Không cho đổi Item nếu Lock <=2
                    e.Cancel = True
                    Exit Sub
                Case "QtyUM", "QtyUM1", "QtyUM2", "QtyUM3"
                    ' Scale rows never allow quantity edits, whatever the lock level.
                    If Not _row("IsScale") Then
                        If _row("iLocked") = 1 Then Exit Sub 'Không cho đổi giá trị Số lượng nếu là dòng đổi đơn vị
                        If Frw.tChangeQty = 0 Then
                            'Không cho đổi số lượng
                            e.Cancel = True
                            Exit Sub
                        End If
                    Else
                        e.Cancel = True
                        Exit Sub
                    End If
                Case "IdentityID"
                    If _row("IsScale") Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case "UnitUM", "OrglAmt", "BaseAmt"
                    ' Price and amount edits on each frame type need that frame's own fChangeUnit
                    ' permission.
                    If _row("FrameID") = "ST2" AndAlso Frw.fChangeUnit("ST2") = 0 Then
                        e.Cancel = True
                        Exit Sub
                    End If
                    If _row("FrameID") = "ST3" AndAlso Frw.fChangeUnit("ST3") = 0 Then
                        e.Cancel = True
                        Exit Sub
                    End If
                    If _row("FrameID") = "ST4" AndAlso Frw.fChangeUnit("ST4") = 0 Then
                        e.Cancel = True
                        Exit Sub
                    End If
                    ' At lock level 2, tChangeUnit must also be non-zero.
                    If _row("iLocked") > 1 Then
                        If Frw.tChangeUnit = 0 Then
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
            End Select
        End If
        ' Unlocked and partly locked rows reach this point. The location list is then limited to
        ' the row's store, and the AbcID list to the row's item.
        Select Case dgvItem.FocusedColumn.Name
            Case "LocalID"
                TryCast(dgvItem.Columns("LocalID").ColumnEdit, Libs.JS_SearchX).Filter = New InOperator("StoreID", New String() {_row("StoreID")})
            Case "AbcID"
                TryCast(dgvItem.Columns("AbcID").ColumnEdit, Libs.JS_SearchX).Filter = New InOperator("ItemID", New String() {_row("ItemID")})
        End Select
    End Sub
    Private Sub dgcItem_SetAddRow() Handles dgcItem.SetAddRow
        Call DetailAddRow(0)
    End Sub
    ''' <summary>
    ''' Enter or Tab in the memo box moves focus into the item grid, flagged as an entered focus.
    ''' </summary>
    Private Sub txtMemo2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            Case Keys.Return, Keys.Tab
                dgvItem.IsEnterFocus = True  'Return => SetFocus and False
                dgcItem.SetFocus()
        End Select
    End Sub
#End Region
#Region "TÍNH TOÁN GIÁ TRỊ VÀ GIÁ PHÍ VẬN CHUYỂN CHO BẢNG HẠCH TOÁN TÀI KHOẢN"
    ''' <summary>
    ''' Recalculates a cost row through CalcCost when quantity, cost or amount changes. Unlike the
    ''' item handler, it sets IsCalculating itself before the call.
    ''' </summary>
    Private Sub dgvAcct_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvAcct.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim _row As DataRow = dgvAcct.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "QtyUM1", "QtyUM2", "CostUM1", "CostUM2", "CostAmt"
                On Error GoTo L
                If CalcSM.IsCalculating = True Then Exit Sub
                CalcSM.IsCalculating = True
                Call CalcSM.CalcCost(_row, e.Column.Name)
' L sits inside the Case, so the flag reset and summary refresh run after both success and error.
L:              CalcSM.IsCalculating = False
                dgvAcct.UpdateSummary()
        End Select
    End Sub
    ''' <summary>
    ''' Re-applies LockInherit each time the account grid receives a new data source.
    ''' </summary>
    Private Sub dgcAcct_DataSourceChanged(sender As Object, e As EventArgs) Handles dgcAcct.DataSourceChanged
        Call LockInherit()
    End Sub
#End Region
End Class
