' Sets up the quote form's item grid and "other" grid, binds both and the commission grid to
' List's data, appends blank item rows on demand and validates item rows before saving. GridItem
' and GridOther run once to set layouts, editing options and combo sources. DetailLoad points both
' item grids at the same List.ItemBind, so they show one set of rows. On a full load it also loads
' commission data and binds the text boxes. ItemNew adds rows through ItemAdd, and IsCheckItem
' checks totals and each row, leaving error marks for the grid to show.
Option Compare Text
Imports Welvotro.Libs
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports Welvotro.AP
Partial Public Class SM_frmQuote
    Inherits Welvotro.Libs.JS_Form

#Region "LIST"
    Private Sub GridItem()
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With
        Dim JS_BandLayout1 As New JS_BandLayout()
        With JS_BandLayout1
            ' The "I" suffix, against "X" in GridOther, gives the item grid its own saved layout
            ' under the same menu.
            .GridID = MenuAllow.MenuID & "I"
            .BandGrid = dgbItem
            .Layout()
        End With
        '
        With dgbItem
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
            '
            .Columns("ItemID").MinWidth = 150
            ' The IsLockSPM columns stay visible but read-only, so prices come only from loaded or
            ' computed values.
            If AP_Shared.DefaultSM.IsLockSPM Then
                .Columns("UnitUM").OptionsColumn.AllowEdit = False
                .Columns("OrglAmt").OptionsColumn.AllowEdit = False
                .Columns("BaseAmt").OptionsColumn.AllowEdit = False
            End If

            If AP_Shared.DefaultSM.IsLockSPD Then
                .Columns("PercentDis").OptionsColumn.AllowEdit = False
                .Columns("OrglAmtDis").OptionsColumn.AllowEdit = False
                .Columns("BaseAmtDis").OptionsColumn.AllowEdit = False
            End If

            ' IsOnlyQty hides every price, discount and VAT column, leaving quantities, units,
            ' store and item.
            If AP_Shared.DefaultSM.IsOnlyQty Then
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
        '
        Dim JS_cmbStoreList1 As New CL.CL_cmbStoreList()
        With JS_cmbStoreList1
            .IsAllow = False
            .ComboX = TryCast(dgbItem.Columns("StoreID").ColumnEdit, JS_ComboX)
            ' Stores whose iStore is 2, 3 or 4 are left out, and JS_Linq2Table turns the filtered
            ' rows back into a table shaped like JS_dtStore.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtStore Where {2, 3, 4}.Contains(row.Field(Of Byte)("iStore")) = False Select row), JS_Common.JS_dtStore))
        End With
        '
        Dim JS_cmbItemUM1 As New CL.CL_cmbItemUM()
        With JS_cmbItemUM1
            .ComboX = TryCast(dgbItem.Columns("UMID").ColumnEdit, JS_ComboX)
            ' The combo gets a copy of the shared unit table, not the table itself.
            .DataSet(JS_Common.JS_dtUnit.Copy())
        End With

        Dim JS_cmbVat1 As New CL.CL_cmbVatList()
        With JS_cmbVat1
            .ComboX = TryCast(dgbItem.Columns("VatID").ColumnEdit, JS_ComboX)
            ' Only VAT rows flagged IsOutput are offered.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtVat Where row.Field(Of Boolean)("IsOutput") Select row), JS_Common.JS_dtVat))
        End With

    End Sub
    Private Sub GridOther()
        dgcOther.Dock = DockStyle.Fill
        Dim JS_BandLayout1 As New JS_BandLayout()
        With JS_BandLayout1
            .GridID = MenuAllow.MenuID & "X"
            .BandGrid = dgbOther
            .Layout()
        End With
        '
        With dgbOther
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        '
        Dim JS_cmbSignal1 As New CL.CL_cmbSignal()
        With JS_cmbSignal1
            .ComboX = TryCast(dgbOther.Columns("SignalID").ColumnEdit, JS_ComboX)
            ' The Where text is set before DataLoad, so only signals with IsLocked=0 are loaded.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    Private Sub ItemBind()
        ' Bindings already present means this ran before; adding a second binding for the same
        ' property would throw, so it exits.
        If txtItemID.DataBindings.Count > 0 Then Exit Sub
        ' These controls follow the row that is current in List.ItemBind, the source both grids
        ' use, so they change as the focused row changes.
        txtItemID.DataBindings.Add(New Binding("Text", List.ItemBind, "ItemID", True))
        txtUMID.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID", True))
        txtUMID1.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID3", True))
        nudFactor.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor", True))
        nudFactor1.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))
    End Sub

    Private Sub DetailLoad(ByVal isTemp As Boolean)
        ' Nothing loads until the form has been shown.
        If IsShowed = False Then Exit Sub
        List.ItemLoad(isTemp)
        dgcItem.DataSource = List.ItemBind
        dgcOther.DataSource = List.ItemBind
        ' A temp load refreshes only the item rows and leaves commission data and text-box
        ' bindings as they were.
        If isTemp Then Exit Sub
        List.ComLoad()
        dgcCom.DataSource = List.ComData
        ItemBind()
    End Sub

    Private Sub ItemNew(ByVal _Step As Byte)
        ' Rows are only added when iStatus is above 1 and the grid has no filter, since a filtered
        ' view's last row need not be the table's last row.
        If iStatus <= 1 Then Exit Sub
        If dgbItem.ActiveFilter.Count > 0 Then Exit Sub
        If List.ItemData Is Nothing Then Exit Sub
        ' AcceptChanges marks pending edits as unchanged before deciding whether to append.
        List.ItemData.AcceptChanges()
        ' Step 1 always adds a row. Otherwise a row is added only if the grid is empty, or the
        ' focus is on the last row and its ItemID is filled. With 3 rows and focus on handle 1, 1
        ' < 2 exits.
        If _Step = 1 Then '  nhan nut them
        ElseIf dgbItem.RowCount > 0 Then
            If dgbItem.FocusedRowHandle < dgbItem.RowCount - 1 Then Exit Sub
            If dgbItem.GetRowCellValue(dgbItem.FocusedRowHandle, "ItemID").Equals("") Then Exit Sub
        End If
        ItemAdd()
    End Sub

    Private Function ItemAdd() As DataRow
        ' List.ItemNew supplies the row, and only StoreID is defaulted here, from the default
        ' store.
        Dim _Row As DataRow = List.ItemNew
        _Row.Item("StoreID") = AP_Shared.DefaultSM.StoreID
        Return _Row
    End Function


    Private Function IsCheckItem() As Boolean
        Dim IsFlag As Boolean = True
        ' Earlier error marks are cleared first, so only the current problems show.
        dgbItem.ErrorReset()
        List.ItemData.AcceptChanges()
        If dgbItem.RowCount <= 0 Then
            JS_Common.JS_Msg.Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
            JS_Common.JS_Msg.Msg2 = "Please input detail"
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        '
        Dim OrglAmtBefVat As Decimal = dgbItem.Columns("OrglAmtBefVat").SummaryItem.SummaryValue
        Dim BaseAmtBefVat As Decimal = dgbItem.Columns("BaseAmtBefVat").SummaryItem.SummaryValue
        If cmbOrglID.Text.Equals("VND") AndAlso (OrglAmtBefVat <> BaseAmtBefVat) Then
            JS_Common.JS_ErrorPro.SetError(nudOrglRate, "Anh/chị cần kiểm tra, và nhấn tính lại tiền HT.")
            Return False
        ElseIf cmbOrglID.Text.Equals("VND") = False AndAlso (Math.Abs(OrglAmtBefVat * nudOrglRate.Value - BaseAmtBefVat) > 1000) Then
            JS_Common.JS_ErrorPro.SetError(nudOrglRate, "Anh/chị cần kiểm tra, và nhấn tính lại tiền HT.")
            Return False
        End If
        ' Every row of ItemData is checked, not just the rows the grid shows.
        For Each _Row As DataRow In List.ItemData.Rows
            _Row.ClearErrors()
            ' A row with empty ItemID and zero QtyUM counts as a blank line and is skipped without
            ' errors.
            If _Row("ItemID").Equals("") AndAlso _Row("QtyUM") = 0 Then ' con khong thi thoat
                ' Dong khong nhap, non
            Else
                If _Row("ItemID").Equals("") Then _Row.SetColumnError("ItemID", "Ô (Cell) này bắt buộc nhập.")
                If _Row("StoreID").Equals("") Then _Row.SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                If _Row("VatID").Equals("") Then _Row.SetColumnError("VatID", "Ô (Cell) này bắt buộc nhập.")
                If _Row("UMID").Equals("") Then _Row.SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")
                ' When iItem is above 0, the selling unit must be one of the item's three stock
                ' units.
                If _Row("iItem") > 0 Then ' kiem tra dv tinh mua phai trong 3 dv tinh ton kho
                    If {_Row("UMID1"), _Row("UMID2"), _Row("UMID3")}.Contains(_Row("UMID")) = False Then
                        _Row.SetColumnError("UMID", "Đvt Mua phải là 1 trong 3 Đvt tồn kho.")
                        dgbItem.Columns("UMID").Visible = True
                    End If
                End If
                '  mat hang dong goi (?) so luong dvt ban = so luong dvt 1, neu chon dvt 1 lam dvt ban
                If _Row("UMID").Equals(_Row("UMID1")) AndAlso _Row("QtyUM") <> _Row("QtyUM1") Then
                    _Row.SetColumnError("QtyUM", "Số lượng ĐVT bán <> Số lượng ĐVT 1.")
                    _Row.SetColumnError("QtyUM1", "Số lượng ĐVT bán <> Số lượng ĐVT 1.")
                    dgbItem.Columns("QtyUM").Visible = True
                    dgbItem.Columns("QtyUM1").Visible = True
                End If
                ' 
                If _Row("UMID").Equals(_Row("UMID2")) AndAlso _Row("QtyUM") <> _Row("QtyUM2") Then
                    _Row.SetColumnError("QtyUM", "Số lượng ĐVT bán <> Số lượng ĐVT 2.")
                    _Row.SetColumnError("QtyUM2", "Số lượng ĐVT bán <> Số lượng ĐVT 2.")
                    dgbItem.Columns("QtyUM").Visible = True
                    dgbItem.Columns("QtyUM2").Visible = True
                End If
                ' kiem tra DVT quy doi
                If _Row("QtyUM1") * _Row("QtyUM2") < 0 Then
                    _Row.SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    _Row.SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
                End If

                If _Row("QtyUM1") * _Row("QtyUM3") < 0 Then
                    _Row.SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    _Row.SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
                End If
                ' ngay giao hang >= ngay bao gia
                If DateDiff(DateInterval.Day, CDate(cldQuoteDate.EditValue), CDate(_Row("DevDate"))) < 0 Then
                    _Row.SetColumnError("DevDate", "Ngày giao hàng phải >= Ngày báo giá.")
                    dgbOther.Columns("DevDate").Visible = True
                End If
                ' RowError gives the grid a row-level mark in addition to the cell errors.
                If _Row.HasErrors Then _Row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End If
        Next
        ' The table reports errors if any row has one, including rows whose RowError was set
        ' above.
        If List.ItemData.HasErrors Then
            IsFlag = False
        End If
        Return IsFlag
    End Function

#End Region
End Class
