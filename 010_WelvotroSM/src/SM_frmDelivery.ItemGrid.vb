' Sets up, fills and checks the item detail grid of the delivery form. GridItem prepares columns
' and combo editors once. DetailLoad loads List's item rows into the item and account grids; on a
' full load it also loads commission data and binds the unit text boxes through ItemBind.
' ItemAddRow appends a prefilled blank row through ItemNew. IsCheckDetail reconciles the amount
' totals and marks errors on each cell before saving. Option Compare Text makes string "=" and
' "<>" comparisons here case-insensitive, but the .Equals calls stay ordinal.
Option Compare Text

Imports DevExpress
Imports DevExpress.XtraGrid
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.CL

Partial Public Class SM_frmDelivery
    Inherits JS_Form

    ''' <summary>
    ''' Applies the saved layout, then the editing options, then column locks and hiding from
    ''' DefaultSM, then the store, unit and VAT combo editors.
    ''' </summary>
    Private Sub GridItem()
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With

        ' The "I" suffix gives the item grid its own layout ID under the form's menu ID.
        Dim Lay As New JS_GridLayout With {
           .GridID = MenuAllow.MenuID & "I",
           .GridView = dgvItem
           }
        Lay.Layout()

        With dgvItem
            .DeliLocked = 1 'Cho phep xoa tren Grid, sua trong Code

            .OptionsBehavior.AllowAddRows = Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelectMode = Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsSelection.MultiSelect = True
            ' With sorting off, the visible row order stays the data order, so the last visible
            ' row is the last data row that ItemAddRow tests.
            .OptionsCustomization.AllowSort = False

            .Columns("IdentityID").Visible = SetupIM.IsStoredSS

            ' The lock flags keep price and discount columns visible but read-only, while
            ' IsOnlyQty below hides them and all VAT amounts.
            If DefaultSM.IsLockSPM Then
                .Columns("UnitUM").OptionsColumn.AllowEdit = False
                .Columns("OrglAmt").OptionsColumn.AllowEdit = False
                .Columns("BaseAmt").OptionsColumn.AllowEdit = False
            End If

            If DefaultSM.IsLockSPD Then
                .Columns("PercentDis").OptionsColumn.AllowEdit = False
                .Columns("OrglAmtDis").OptionsColumn.AllowEdit = False
                .Columns("BaseAmtDis").OptionsColumn.AllowEdit = False
            End If

            If DefaultSM.IsOnlyQty Then
                .Columns("UnitUM").Visible = False
                .Columns("OrglAmt").Visible = False
                .Columns("BaseAmt").Visible = False

                .Columns("PercentDis").Visible = False
                .Columns("OrglAmtDis").Visible = False
                .Columns("BaseAmtDis").Visible = False

                .Columns("OrglAmtBefVat").Visible = False
                .Columns("BaseAmtBefVat").Visible = False

                .Columns("OrglAmtVat").Visible = False
                .Columns("BaseAmtVat").Visible = False

                .Columns("OrglAmtAftVat").Visible = False
                .Columns("BaseAmtAftVat").Visible = False
            End If
        End With

        Dim BoxStore As New CL_cmbStoreList
        With BoxStore
            .IsAllow = True
            ' TryCast returns Nothing when the column editor is not a JS_ComboX.
            .ComboX = TryCast(dgvItem.Columns("StoreID").ColumnEdit, JS_ComboX)
            ' The store editor lists every store except those whose iStore is 2, 3 or 4; Field(Of
            ' Byte) requires that column to be Byte.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtStore
                                            Where Not {2, 3, 4}.Contains(row.Field(Of Byte)("iStore"))
                                            Select row), JS_Common.JS_dtStore))
        End With

        Dim BoxUM As New CL_cmbItemUM
        With BoxUM
            .ComboX = TryCast(dgvItem.Columns("UMID").ColumnEdit, JS_ComboX)
            ' DataTable.Copy gives this editor its own table, so changes to it do not reach the
            ' shared JS_dtUnit.
            .DataSet(JS_Common.JS_dtUnit.Copy)
        End With

        Dim BoxVat As New CL_cmbVatList
        With BoxVat
            .ComboX = TryCast(dgvItem.Columns("VatID").ColumnEdit, JS_ComboX)
            ' Only VAT rows flagged IsOutput are offered.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtVat
                                            Where row.Field(Of Boolean)("IsOutput") = True
                                            Select row), JS_Common.JS_dtVat))
        End With


    End Sub

    Private Sub ItemBind()
        ' DetailLoad can run many times, but bindings must be added once, because binding the same
        ' property twice throws; the first text box stands in for the whole set.
        If txtItemID.DataBindings.Count > 0 Then Exit Sub
        txtItemID.DataBindings.Add(New Binding("Text", List.ItemBind, "ItemID", True))
        txtUMID.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID", True))
        txtUMID1.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID3", True))

        nudFactor.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor", True))
        nudFactor1.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))
    End Sub

    Private Sub DetailLoad(ByVal IsTemp As Boolean)
        ' Nothing loads until the form has been shown. A temp load refreshes only the two grids
        ' and leaves commission data and bindings as they were.
        If IsShowed = False Then Exit Sub
        List.ItemLoad(IsTemp)

        dgcItem.DataSource = List.ItemBind
        ' Both grids share one source, so the account columns edited in dgvAcct belong to the same
        ' rows that IsCheckDetail reads from List.ItemData.
        dgcAcct.DataSource = List.ItemBind
        If IsTemp Then Exit Sub

        List.ComLoad()
        dgcCom.DataSource = List.ComData

        ItemBind()
    End Sub


    'Grid: Hien thi
    Private Sub ItemAddRow(Optional ByVal _Step As Byte = 0)
        ' No row is added when iStatus is 1 or less, or while a filter is active.
        If iStatus <= 1 Then Exit Sub
        If dgvItem.ActiveFilter.Count > 0 Then Exit Sub

        If Frw.IsDisable("SI1") Then Exit Sub
        If List.ItemData Is Nothing Then Exit Sub
        ' AcceptChanges marks every row Unchanged before the totals are refreshed.
        List.ItemData.AcceptChanges()

        dgvItem.UpdateTotalSummary()
        ' A _Step of 1 forces a new row. Otherwise a row is added only when focus is on the last
        ' row and its ItemID is filled. With 3 rows and focus on row 1, 1 < 2 exits. An empty grid
        ' always gets a row.
        If _Step = 1 Then
        Else
            If dgvItem.RowCount > 0 Then
                If dgvItem.FocusedRowHandle < dgvItem.RowCount - 1 Then Exit Sub
                If dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "ItemID").Equals("") Then Exit Sub
            End If
        End If

        ItemNew()
    End Sub

    Private Function ItemNew() As DataRow
        ' The row comes from List.ItemNew and gets default store, accounts and project. ItemAddRow
        ' ignores the returned row.
        Dim Row As DataRow = List.ItemNew

        With Row
            .Item("StoreID") = DefaultSM.StoreID
            .Item("OffAcctID") = DefaultSM.OffAcctID
            .Item("SaleAcctID") = DefaultSM.SaleAcctID
            .Item("DisAcctID") = DefaultSM.DisAcctID
            .Item("ProjID") = DefaultSM.ProjID
        End With
        Return Row
    End Function


    'Luu du lieu
    Private Function IsCheckDetail() As Boolean
        ' Starts as True, so passing every check returns True. Old error marks on both grids are
        ' cleared first.
        IsCheckDetail = True
        dgvItem.ErrorReset()
        dgvAcct.ErrorReset()

        '1. Lay data essentail
        List.ItemData.AcceptChanges()

        '2. can bang amt
        Dim OrglAmtBefVat As Decimal = CDec(dgvItem.Columns("OrglAmtBefVat").SummaryItem.SummaryValue)
        Dim BaseAmtBefVat As Decimal = CDec(dgvItem.Columns("BaseAmtBefVat").SummaryItem.SummaryValue)
        ' For VND the two totals must be equal, and the rate check below still runs. Otherwise
        ' original × rate may differ from base by up to 1000. For example, 100 × 24,000 =
        ' 2,400,000 against 2,400,800 passes, and against 2,401,500 fails.
        If cmbOrglID.Text.Equals("VND") AndAlso OrglAmtBefVat <> BaseAmtBefVat Then
            JS_Common.JS_ErrorPro.SetError(nudOrglRate, "Anh/chị cần kiểm tra, và nhấn tính lại tiền HT.")
            Return False
        ElseIf Math.Abs(OrglAmtBefVat * nudOrglRate.Value - BaseAmtBefVat) > 1000 Then
            JS_Common.JS_ErrorPro.SetError(nudOrglRate, "Anh/chị cần kiểm tra, và nhấn tính lại tiền HT.")
            Return False
        End If

        '3. Kiem tra tung dong du lieu
        For Each Row As DataRow In List.ItemData.Rows
            Row.ClearErrors()
            ' A row with empty ItemID and zero QtyUM counts as a blank trailing row, like those
            ' ItemAddRow adds, and is skipped.
            If Row("ItemID").Equals("") AndAlso Row("QtyUM") = 0 Then
                '2.1 Can bang Qty of UM and Qty of UM1
            Else
                '2.2 Cac trường bắt buộc phải nhập
                If Row("ItemID").Equals("") Then Row.SetColumnError("ItemID", "Ô (Cell) này bắt buộc nhập.")
                ' Each failed required cell also unhides its column, so the error mark can be seen
                ' even if the layout hid it.
                If Row("StoreID").Equals("") Then Row.SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.") : dgvItem.Columns("StoreID").Visible = True
                If Row("VatID").Equals("") Then Row.SetColumnError("VatID", "Ô (Cell) này bắt buộc nhập.") : dgvItem.Columns("VatID").Visible = True
                If Row("UMID").Equals("") Then Row.SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.") : dgvItem.Columns("UMID").Visible = True

                ' Only rows with iItem above 0 must use a purchase unit that is one of the three
                ' stock units.
                If Row("iItem") > 0 Then
                    '2.3 Kiểm tra UMID phải có trong UMID, UMID1, UMID2, UMID3
                    If Not {Row("UMID1"), Row("UMID2"), Row("UMID3")}.Contains(Row("UMID")) Then
                        Row.SetColumnError("UMID", "Đvt Mua phải là 1 trong 3 Đvt tồn kho.") : dgvItem.Columns("UMID").Visible = True
                    End If
                End If

                '2.4 Kiểm tra Qty giữa UM và UM1, UM2...
                If Row("UMID").Equals(Row("UMID1")) AndAlso Row("QtyUM") <> Row("QtyUM1") Then
                    Row.SetColumnError("QtyUM", "Số lượng ĐVT bán <> Số lượng ĐVT 1.") : Row.SetColumnError("QtyUM1", "Số lượng ĐVT bán <> Số lượng ĐVT 1.") : dgvItem.Columns("QtyUM").Visible = True : dgvItem.Columns("QtyUM1").Visible = True
                End If
                ' If the sale unit is unit 2, its quantity must equal QtyUM2, the same rule as for
                ' unit 1 above.
                If Row("UMID").Equals(Row("UMID2")) AndAlso Row("QtyUM") <> Row("QtyUM2") Then
                    Row.SetColumnError("QtyUM", "Số lượng ĐVT bán <> Số lượng ĐVT 2.") : Row.SetColumnError("QtyUM2", "Số lượng ĐVT bán <> Số lượng ĐVT 2.") : dgvItem.Columns("QtyUM").Visible = True : dgvItem.Columns("QtyUM2").Visible = True
                End If
                ' A nonzero sale quantity with zero QtyUM1 is rejected.
                If Row("QtyUM") <> 0 AndAlso Row("QtyUM1") = 0 Then
                    Row.SetColumnError("QtyUM", "Anh/Chị nhập số lượng không đúng.") : Row.SetColumnError("QtyUM1", "Anh/Chị nhập số lượng không đúng.") : dgvItem.Columns("QtyUM").Visible = True : dgvItem.Columns("QtyUM1").Visible = True
                End If
                ' A negative product means opposite signs. QtyUM1 = 5 and QtyUM2 = -2 give -10 and
                ' are flagged, while a zero on either side passes. These marks leave column
                ' visibility unchanged.
                If Row("QtyUM1") * Row("QtyUM2") < 0 Then
                    Row.SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.") : Row.SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
                End If
                If Row("QtyUM1") * Row("QtyUM3") < 0 Then
                    Row.SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.") : Row.SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
                End If

                '2.5 Kiểm tra TK bắt buộc phải nhập
                If Row("IvmAcctID").Equals("") Then Row.SetColumnError("IvmAcctID", "Ô (Cell) này bắt buộc nhập.") : dgvAcct.Columns("IvmAcctID").Visible = True
                ' Account cells are marked on the same row, but their columns are unhidden in
                ' dgvAcct.
                If Row("OffAcctID").Equals("") Then Row.SetColumnError("OffAcctID", "Ô (Cell) này bắt buộc nhập.") : dgvAcct.Columns("OffAcctID").Visible = True
                If Row("SaleAcctID").Equals("") Then Row.SetColumnError("SaleAcctID", "Ô (Cell) này bắt buộc nhập.") : dgvAcct.Columns("SaleAcctID").Visible = True
                If Row("DisAcctID").Equals("") Then Row.SetColumnError("DisAcctID", "Ô (Cell) này bắt buộc nhập.") : dgvAcct.Columns("DisAcctID").Visible = True

                '3.6 Dong quan trong, het viec thang nay bao loi roi
                If Row.HasErrors Then Row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End If
        Next

        ' Any single row error fails the whole check. Rows without errors keep the initial True.
        If List.ItemData.HasErrors Then Return False
    End Function

End Class
