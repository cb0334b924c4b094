' Sets up, loads, adds and validates the item lines of a sales-order form. GridOther lays out the
' second banded grid and fills its store and signal combo editors. ItemLoad pulls lines through
' List and points the item grid and the other grid at the same List.ItemBind source, so both grids
' show and edit the same rows. A full load also loads the Com data and binds the unit and factor
' controls once. ItemAddRow decides whether a blank line may be added and hands off to ItemNew.
' IsCheckDetail checks the totals against the rate, then each row, with IsForce adding errors for
' the required columns of both grids.
Option Compare Text

Imports System.Data.DataTableExtensions
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid

Partial Public Class SM_frmOrder
    Inherits Libs.JS_Form

    Private Sub GridOther()
        dgcOther.Dock = DockStyle.Fill
        Dim BandLayout As New JS_BandLayout
        With BandLayout
            .GridID = MenuAllow.MenuID + "X"
            .BandGrid = dgbOther
            .Layout()
        End With
        ' These options are assigned after Layout() runs, so they are set after whatever the band
        ' layout has applied.
        With dgbOther
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        Dim cmStore As New CL_cmbStoreList
        With cmStore
            .IsAllow = False
            ' If the StoreID column editor is not a JS_ComboX, TryCast leaves ComboX as Nothing;
            ' the list is rebuilt from JS_dtStore, keeping only rows whose iStore byte is not 2, 3
            ' or 4.
            .ComboX = TryCast(dgbOther.Columns("StoreID").ColumnEdit, JS_ComboX)
            ' Dùng lọc lại chi lọc kho sản xuất.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_dtStore
                                            Where Not ({2, 3, 4}).Contains(row.Field(Of Byte)("iStore"))
                                            Select CType(row, DataRow)), JS_dtStore))
        End With

        Dim cmSignal As New CL_cmbSignal
        With cmSignal
            .ComboX = TryCast(dgbOther.Columns("SignalID").ColumnEdit, JS_ComboX)
            ' The filter is set before DataLoad, so the combo lists only signals whose IsLocked is
            ' 0.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    Private Sub ItemBind()
        With txtItemID
            ' Bindings are added only once; if txtItemID is already bound, the method returns for
            ' all controls, so repeated full loads do not bind the same property twice, which
            ' WinForms rejects with an exception.
            If .DataBindings.Count > 0 Then Exit Sub
            .DataBindings.Add(New Binding("Text", List.ItemBind, "ItemID", True))
        End With

        With txtUMID
            .DataBindings.Add(New Binding("Text", List.ItemBind, "UMID", True))
        End With

        With txtUMID1
            .DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        End With

        With txtUMID2
            .DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        End With

        With txtUMID3
            .DataBindings.Add(New Binding("Text", List.ItemBind, "UMID3", True))
        End With

        With nudFactor
            .DataBindings.Add(New Binding("Value", List.ItemBind, "Factor", True))
        End With

        With nudFactor1
            .DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))
        End With
    End Sub

    Private Sub ItemLoad(ByVal isTemp As Boolean)
        ' Nothing loads until the form has been shown.
        If Not IsShowed Then Exit Sub
        List.ItemLoad(isTemp)
        dgcItem.DataSource = List.ItemBind
        dgcOther.DataSource = List.ItemBind
        ' A temp load only refreshes the item rows; the Com data, the control bindings and the
        ' calculating flag stay as they are.
        If isTemp Then Exit Sub

        List.ComLoad()
        dgcCom.DataSource = List.ComData
        ItemBind()
        CalcSM.IsCalculating = False
    End Sub

    Private Sub ItemAddRow(Optional ByVal _Step As Byte = 0)
        ' New lines are allowed only while iStatus is above 1 and no filter is active on the item
        ' grid.
        If iStatus <= 1 Then Exit Sub
        If dgbItem.ActiveFilter.Count > 0 Then Exit Sub

        ' The add is also refused when Frw.IsDisable reports SO1, or when no item table is loaded
        ' yet.
        If Frw.IsDisable("SO1") Then Exit Sub
        If List.ItemData Is Nothing Then Exit Sub
        ' All current item rows are marked unchanged before the new row is appended.
        List.ItemData.AcceptChanges()
        ' Step 1 always adds a row. Otherwise a row is added only if the grid is empty, or the
        ' focused row is the last one and its ItemID is not empty. For example, with 3 rows the
        ' focus must be on handle 2.
        If _Step = 1 Then
        Else
            If dgbItem.RowCount > 0 Then
                If dgbItem.FocusedRowHandle < dgbItem.RowCount - 1 Then Exit Sub
                If dgbItem.GetRowCellValue(dgbItem.FocusedRowHandle, "ItemID").Equals("") Then Exit Sub
            End If
        End If
        ItemNew()
    End Sub

    Private Function ItemNew() As DataRow
        ' The row comes from List.ItemNew with StoreID defaulted from DefaultSM; ItemAddRow
        ' ignores the returned row.
        Dim row As DataRow = List.ItemNew
        With row
            .Item("StoreID") = DefaultSM.StoreID
        End With
        Return row
    End Function

    Private Function IsCheckDetail() As Boolean
        ' The result starts as True and changes only through an explicit Return False, so reaching
        ' the end without errors returns True.
        IsCheckDetail = True
        dgbItem.ErrorReset()
        dgbOther.ErrorReset()
        List.ItemData.AcceptChanges()
        If dgbItem.RowCount <= 0 Then
            JS_Common.JS_Msg.Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
            JS_Common.JS_Msg.Msg2 = "Please input detail"
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If

        ' Both totals come from the item grid's column summary values, not from List.ItemData
        ' directly.
        Dim OrglAmtBefVat1 As Decimal = dgbItem.Columns("OrglAmtBefVat").SummaryItem.SummaryValue
        Dim BaseAmtBefVat As Decimal = dgbItem.Columns("BaseAmtBefVat").SummaryItem.SummaryValue
        ' For VND the original and base totals must match exactly.
        If cmbOrglID.Text.Equals("VND") Then
            If OrglAmtBefVat1 <> BaseAmtBefVat Then
                JS_Common.JS_ErrorPro.SetError(nudOrglRate, "Anh/chị cần kiểm tra, và nhấn tính lại tiền HT.")
                Return False
            End If
        End If

        ' For any currency, the converted total may differ from the base total by at most 1000.
        ' For example, 500 at rate 24,000 gives 12,000,000, so a base of 12,000,800 passes and
        ' 12,001,500 fails.
        If Math.Abs(OrglAmtBefVat1 * nudOrglRate.Value - BaseAmtBefVat) > 1000 Then
            JS_Common.JS_ErrorPro.SetError(nudOrglRate, "Anh/chị cần kiểm tra, và nhấn tính lại tiền HT.")
            Return False
        End If

        'Xóa thông báo lỗi của từng Row
        For Each row As DataRow In List.ItemData.Rows
            With row
                .ClearErrors()

                ' A row with no item, zero quantity and zero amount counts as blank and is
                ' skipped, so a trailing empty line does not fail the check.
                If .Item("ItemID").Equals("") AndAlso .Item("QtyUM") = 0 AndAlso .Item("OrglAmt") = 0 Then Continue For

                If .Item("ItemID").Equals("") Then .SetColumnError("ItemID", "Ô (Cell) này bắt buộc nhập.")
                If .Item("StoreID").Equals("") Then .SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                If .Item("VatID").Equals("") Then .SetColumnError("VatID", "Ô (Cell) này bắt buộc nhập.")
                If .Item("UMID").Equals("") Then .SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")
                '--Nhóm kiểm tra Kho
                If .Item("iItem") > 0 Then
                    ' For rows with iItem above 0, the order unit must be one of the three stock
                    ' units. The column is made visible so its error can be seen.
                    If Not {row.Item("UMID1"), row.Item("UMID2"), row.Item("UMID3")}.Contains(row.Item("UMID")) Then
                        row.SetColumnError("UMID", "Đvt Mua phải là 1 trong 3 Đvt tồn kho.")
                        dgbItem.Columns("UMID").Visible = True
                    End If
                End If

                ' When the order unit equals UMID1, QtyUM must equal QtyUM1; the next block
                ' applies the same rule to UMID2 and QtyUM2.
                If .Item("UMID").Equals(.Item("UMID1")) Then
                    If .Item("QtyUM") <> .Item("QtyUM1") Then
                        .SetColumnError("QtyUM", "Số lượng ĐVT bán <> Số lượng ĐVT 1.")
                        .SetColumnError("QtyUM1", "Số lượng ĐVT bán <> Số lượng ĐVT 1.")
                        dgbItem.Columns("QtyUM").Visible = True
                        dgbItem.Columns("QtyUM1").Visible = True
                    End If
                End If

                If .Item("UMID").Equals(.Item("UMID2")) Then
                    If .Item("QtyUM") <> .Item("QtyUM2") Then
                        .SetColumnError("QtyUM", "Số lượng ĐVT bán <> Số lượng ĐVT 2.")
                        .SetColumnError("QtyUM2", "Số lượng ĐVT bán <> Số lượng ĐVT 2.")
                        dgbItem.Columns("QtyUM").Visible = True
                        dgbItem.Columns("QtyUM2").Visible = True
                    End If
                End If

                'Kiểm tra Qty quy đổi chuẩn không?
                If .Item("QtyUM1") * .Item("QtyUM2") < 0 Then
                    ' A negative product means the two converted quantities have opposite signs,
                    ' for example 5 and -2; a zero in either one passes.
                    .SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
                End If

                If .Item("QtyUM1") * .Item("QtyUM3") < 0 Then
                    .SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
                End If

                'Xử lý tab khác.
                If DateDiff(DateInterval.Day, cldOrderDate.DateTime, CDate(.Item("DevDate"))) < 0 Then
                    ' The day difference is negative only when DevDate falls before the order
                    ' date, so a same-day delivery gives 0 and passes.
                    .SetColumnError("DevDate", "Ngày giao hàng phải >= Ngày đơn hàng.")
                    dgbOther.Columns("DevDate").Visible = True
                End If

                ' Margin1 acts as the floor and must not exceed the ordered quantity.
                If row.Item("Margin1") > row.Item("QtyUM") Then
                    .SetColumnError("Margin1", "Biên độ mức sàn phải <= số lượng đơn hàng.")
                    dgbOther.Columns("Margin1").Visible = True
                End If

                ' A Margin2 of 0 or less is treated as no ceiling, so the ceiling rules apply only
                ' when it is positive. For example, QtyUM 100, Margin1 90 and Margin2 95 fails the
                ' ceiling-versus-quantity rule.
                If row.Item("Margin1") > row.Item("Margin2") AndAlso row.Item("Margin2") > 0 Then
                    .SetColumnError("Margin1", "Biên độ mức sàn phải <= Biên độ mức trần.")
                    .SetColumnError("Margin2", "Biên độ mức sàn phải <= Biên độ mức trần.")
                    dgbOther.Columns("Margin1").Visible = True
                    dgbOther.Columns("Margin2").Visible = True
                End If

                If row.Item("Margin2") < row.Item("QtyUM") AndAlso row.Item("Margin2") > 0 Then
                    .SetColumnError("Margin2", "Biên độ mức trần phải >= Số lượng đơn hàng.")
                    dgbOther.Columns("Margin2").Visible = True
                End If

                ' Only when CZID is "TDP" is a positive ceiling required on every line with a
                ' positive quantity.
                If SetupAD.CZID.Equals("TDP") Then
                    If row.Item("Margin2") <= 0 AndAlso row.Item("QtyUM") > 0 Then
                        .SetColumnError("Margin2", "Ô (Cell) này bắt buộc nhập.")
                        dgbOther.Columns("Margin2").Visible = True
                    End If
                End If

                ' Unlike the cell checks, these reserve rules return False at once and leave later
                ' rows unchecked. Reserving is refused when the SO type is 2 or more, or when the
                ' order is a parent order.
                If row.Item("IsReserve") Then
                    If CByte(cmbiSOType.Text) >= 2 Then
                        .SetColumnError("IsReserve", "Đơn sản xuất tồn kho, không được giữ hàng.")
                        JS_Common.JS_ErrorPro.SetError(cmbiSOType, "Đơn sản xuất tồn kho, không được giữ hàng.")
                        Return False
                    End If
                    If chkIsParent.Checked Then
                        .SetColumnError("IsReserve", "Đơn hàng tổng là không được giữ hàng.")
                        JS_Common.JS_ErrorPro.SetError(chkIsParent, "Đơn hàng tổng là không được giữ hàng.")
                        Return False
                    End If

                End If

                'Kiểm tra các ô bắt buộc nhập.
                IsForce(row)

                ' The row-level message lets the grid flag the whole line when any of its cells
                ' carries an error.
                If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End With
        Next

        ' An error in any column of any row fails the check; otherwise the initial True stands.
        If List.ItemData.HasErrors Then Return False
    End Function

    ''' <summary>
    ''' A column whose Tag is "1" is required, and a missing Tag counts as "0". An empty-string
    ''' value gets an error and the column is shown. Both grids are checked against the same row
    ''' because they share List.ItemBind.
    ''' </summary>
    Private Sub IsForce(ByVal row As DataRow)
        With row
            Dim Cols As GridColumn
            'Sản phẩm
            For Each Cols In dgbItem.Columns
                If JS_IsNull(Cols.Tag, "0").Equals("1") Then
                    If .Item(Cols.FieldName).Equals("") Then
                        .SetColumnError(Cols.FieldName, "Ô (cell) này bắt buộc nhập.")
                        dgbItem.Columns(Cols.FieldName).Visible = True
                    End If
                End If
            Next

            'Khác.
            For Each Cols1 As GridColumn In dgbOther.Columns
                If JS_IsNull(Cols1.Tag, "0").Equals("1") Then
                    If .Item(Cols1.FieldName).Equals("") Then
                        .SetColumnError(Cols1.FieldName, "Ô (cell) này bắt buộc nhập.")
                        dgbOther.Columns(Cols1.FieldName).Visible = True
                    End If
                End If
            Next
        End With
    End Sub
End Class
