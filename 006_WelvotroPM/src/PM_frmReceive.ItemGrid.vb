' Runs the item grid of the receiving form: it checks detail rows before saving, recalculates
' quantities and amounts when cells change, fills item defaults from lookups, opens pickers for
' lot, identity and sales order, and blocks edits on locked rows. A cell edit goes through
' CellValueChanged into the shared Calc object, which IsCalculating guards against re-entry, and
' then into ItemAdd(0). IsCheckDetail checks List.ItemData against the grid's summary totals and
' the header rate. While iStatus is 1 or below, the edit handlers do nothing. Option Compare Text
' makes = and <> string comparisons here case-insensitive, but .Equals and Contains stay
' case-sensitive.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.SS
Imports Welvotro.PM.PM_Shared

Partial Public Class PM_frmReceive
    Inherits Libs.JS_Form

#Region "DgvItem"

    ''' <summary>
    ''' Returns False when the totals disagree with the rate or when any row gets a column error.
    ''' Errors are set on the DataRow itself so the grid shows them, and a hidden column that holds
    ''' an error is made visible. The final result comes from List.ItemData.HasErrors.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True

        Call dgvItem.ErrorReset()
        Call dgvTax.ErrorReset()
        ' AcceptChanges ends any pending row edit and marks the rows unchanged before their values
        ' are read below.
        Call List.ItemData.AcceptChanges()

        Dim OrglAmtTotal As Decimal = dgvItem.Columns("OrglAmtBefVat").SummaryItem.SummaryValue
        Dim BaseAmtTotal As Decimal = dgvItem.Columns("BaseAmtBefVat").SummaryItem.SummaryValue
        ' In VND the original and base totals must match exactly, so original 1,500,000 against
        ' base 1,499,999 fails.
        If cmbOrglID.Text.Equals("VND") AndAlso OrglAmtTotal <> BaseAmtTotal Then
            JS_ErrorPro.SetError(nudOrglRate, "Anh/chị cần kiểm tra, và nhấn tính lại tiền HT.")
            Return False
        End If
        ' Allows a rounding gap of up to 1000: original 100 at rate 23,000 gives 2,300,000, so a
        ' base total of 2,300,800 passes and 2,301,200 fails. The error sits on the rate box to
        ' prompt a recalculation.
        If Math.Abs(OrglAmtTotal * nudOrglRate.Value - BaseAmtTotal) > 1000 Then
            JS_ErrorPro.SetError(nudOrglRate, "Anh/chị cần kiểm tra, và nhấn tính lại tiền HT.")
            Return False
        End If
        For Each R As DataRow In List.ItemData.Rows
            R.ClearErrors()
            ' A row with no item and a zero QtyUM counts as a blank grid line and is skipped, so
            ' it cannot block saving.
            If R.Item("ItemID").Equals("") AndAlso R.Item("QtyUM") = 0 Then Continue For
            If R.Item("ItemID").Equals("") Then _
                R.SetColumnError("ItemID", "Ô (Cell) này bắt buộc nhập.")
            If R.Item("StoreID").Equals("") Then
                R.SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                dgvItem.Columns("StoreID").Visible = True
            End If
            If R.Item("UMID").Equals("") Then
                R.SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")
                dgvItem.Columns("UMID").Visible = True
            End If
            ' When iItem > 0, the purchase unit must be one of the three stock units. For example,
            ' UMID "BOX" passes against UMID1..3 of "PCS", "BOX", "". Contains compares
            ' case-sensitively.
            If R.Item("iItem") > 0 _
            AndAlso Not New Object() {R.Item("UMID1"), R.Item("UMID2"), R.Item("UMID3")}.Contains(R.Item("UMID")) Then
                R.SetColumnError("UMID", "Đvt Mua phải là 1 trong 3 Đvt tồn kho.")
                dgvItem.Columns("UMID").Visible = True
            End If
            ' When the chosen unit is unit 1, QtyUM must equal QtyUM1. The next check applies the
            ' same rule to unit 2.
            If R.Item("UMID").Equals(R.Item("UMID1")) _
            AndAlso R.Item("QtyUM") <> R.Item("QtyUM1") Then
                R.SetColumnError("QtyUM", "Số lượng ĐVT bán <> Số lượng ĐVT 1.")
                R.SetColumnError("QtyUM1", "Số lượng ĐVT bán <> Số lượng ĐVT 1.")
                dgvItem.Columns("QtyUM").Visible = True
                dgvItem.Columns("QtyUM1").Visible = True
            End If
            If R.Item("UMID").Equals(R.Item("UMID2")) _
            AndAlso R.Item("QtyUM") <> R.Item("QtyUM2") Then
                R.SetColumnError("QtyUM", "Số lượng ĐVT bán <> Số lượng ĐVT 2.")
                R.SetColumnError("QtyUM2", "Số lượng ĐVT bán <> Số lượng ĐVT 2.")
                dgvItem.Columns("QtyUM").Visible = True
                dgvItem.Columns("QtyUM2").Visible = True
            End If

            ' A non-zero quantity with a zero QtyUM1 is rejected.
            If R.Item("QtyUM") <> 0 AndAlso R.Item("QtyUM1") = 0 Then
                R.SetColumnError("QtyUM", "Anh/Chị nhập số lượng không đúng.")
                R.SetColumnError("QtyUM1", "Anh/Chị nhập số lượng không đúng.")
                dgvItem.Columns("QtyUM").Visible = True
                dgvItem.Columns("QtyUM1").Visible = True
            End If
            ' A negative product means the two quantities have opposite signs: QtyUM1 = 5 and
            ' QtyUM2 = -2 give -10 and fail. A zero in either quantity always passes.
            If R.Item("QtyUM1") * R.Item("QtyUM2") < 0 Then
                R.SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.") : R.SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
            End If
            If R.Item("QtyUM1") * R.Item("QtyUM3") < 0 Then
                R.SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.") : R.SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
            End If
            If R.Item("QtyUM2") * R.Item("QtyUM3") < 0 Then
                R.SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.") : R.SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
            End If
            If R.Item("VatID").Equals("") Then
                R.SetColumnError("VatID", "Ô (Cell) này bắt buộc nhập.")
                dgvItem.Columns("VatID").Visible = True
            End If
            If R.Item("IvmAcctID").Equals("") Then
                R.SetColumnError("IvmAcctID", "Ô (Cell) này bắt buộc nhập.")
                dgvItem.Columns("IvmAcctID").Visible = True
            End If
            ' RowError marks the whole row, so the grid flags it even when the column in error is
            ' scrolled out of view.
            If R.HasErrors Then R.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        If List.ItemData.HasErrors Then IsCheckDetail = False
    End Function

    ''' <summary>
    ''' Updates the edited row according to the column that changed. Every path ends at LineError,
    ''' which refreshes the summaries that IsCheckDetail later reads.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim aRow As DataRow = dgvItem.GetDataRow(e.RowHandle) : If aRow Is Nothing Then Exit Sub
        ' aNested is True only when Calc was already calculating on entry. In that case the flag
        ' is left alone at the end, so the call that is already running keeps it.
        Dim aNested As Boolean = False
        Select Case e.Column.Name
            Case "ItemID", "AbcID"
                ' ItemID and AbcID depend on the column's lookup editor. A missing editor or an
                ' unknown key skips all copying and only refreshes the summaries.
                Dim aLkupEdit As JS_SearchX = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If aLkupEdit Is Nothing Then GoTo LineError
                Dim aEditValue As String = dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim aEditRow As Object = aLkupEdit.GetRowByKeyValue(aEditValue)
                If aEditRow Is Nothing Then GoTo LineError
                Select Case e.Column.Name
                    Case "ItemID"
                        ' Copies the item's defaults into the row. VatID is taken from the item's
                        ' VatID1.
                        With aRow
                            .Item("ItemName1") = aEditRow.Item("ItemName1")
                            .Item("UMID") = aEditRow.Item("UMID")
                            .Item("UMID1") = aEditRow.Item("UMID1")
                            .Item("UMID2") = aEditRow.Item("UMID2")
                            .Item("UMID3") = aEditRow.Item("UMID3")
                            .Item("iDecUM") = aEditRow.Item("iDecUM")
                            .Item("iDecUM1") = aEditRow.Item("iDecUM1")
                            .Item("iDecUM2") = aEditRow.Item("iDecUM2")
                            .Item("iDecUM3") = aEditRow.Item("iDecUM3")
                            .Item("Factor") = aEditRow.Item("Factor")
                            .Item("Factor1") = aEditRow.Item("Factor1")
                            .Item("Factor3") = aEditRow.Item("Factor3")
                            .Item("VatID") = aEditRow.Item("VatID1")
                            .Item("IvmAcctID") = aEditRow.Item("IvmAcctID")

                            ' Lot fields are cleared because any lot chosen earlier belonged to
                            ' the previous item.
                            .Item("LotID") = "" : .Item("LotNo") = ""
                            ' The item's own store is used only when no default PM store is set.
                            If AP_Shared.DefaultPM.StoreID.Equals("") Then .Item("StoreID") = aEditRow.Item("StoreID")
                        End With
                        Call ItemAdd(0)
                    Case "AbcID" : aRow.Item("AbcName1") = aEditRow.Item("AbcName1")
                End Select

            Case "Factor", "Factor1", "QtyUM1", "QtyUM2", "QtyUM3"
                ' Any runtime error in the calculation jumps to LineError, so the summary refresh
                ' and the flag reset still run.
                On Error GoTo LineError
                ' If Calc is already calculating, this change is not processed and goes straight
                ' to the exit.
                With Calc : If .IsCalculating Then aNested = True : GoTo LineError
                    ' Currency and rate are copied from the header on every change, so the
                    ' calculation uses the values currently on screen.
                    .OrglCalc.OrglID = cmbOrglID.Text : .OrglCalc.OrglRate = nudOrglRate.Value
                    ' Rows with IsScale go through CalcAmt. All other rows go through CalcQty.
                    If aRow!IsScale Then .CalcAmt(aRow, e.Column.Name)
                    If Not aRow!IsScale Then .CalcQty(aRow, e.Column.Name, True)
                End With
                Call ItemAdd(0)
            ' Unit, quantity, price, amount and VAT changes always go through CalcQty, whatever
            ' IsScale holds.
            Case "UMID", "QtyUM", "CostUM", "OrglAmt", "BaseAmt", "VatID", "OrglAmtVat", "BaseAmtVat"
                On Error GoTo LineError
                With Calc : If .IsCalculating Then aNested = True : GoTo LineError
                    .OrglCalc.OrglID = cmbOrglID.Text : .OrglCalc.OrglRate = nudOrglRate.Value
                    .CalcQty(aRow, e.Column.Name, True)
                End With
                Call ItemAdd(0)
        End Select
LineError:
        dgvItem.UpdateSummary()
        If Not aNested Then Calc.IsCalculating = False
    End Sub

    ''' <summary>
    ''' Shared by the item and tax grids, with sender used as the copied DataRow. The copy gets a
    ''' blank RowID. iLocked becomes 1 for frames PA, PI2 and PI3 and 0 for all others, and EndEdit
    ''' commits the result.
    ''' </summary>
    Private Sub dgvItem_RowCopied(sender As Object, e As EventArgs) Handles dgvItem.RowCopied, dgvTax.RowCopied
        Dim aRow As DataRow = TryCast(sender, DataRow) : Dim aTemp As Byte = 0
        With aRow
            .Item("RowID") = ""

            If New String() {"PA", "PI2", "PI3"}.Contains(CStr(.Item("FrameID"))) Then aTemp = 1
            .Item("iLocked") = aTemp
            .EndEdit()
        End With
    End Sub

    Private Sub dgvItem_Click(sender As Object, e As EventArgs) Handles dgvItem.Click
        If iStatus <= 1 Then Exit Sub
        ' When the grid is empty, BefSave(1) must succeed before ItemAdd runs.
        If dgvItem.RowCount <= 0 AndAlso Not BefSave(1) Then Exit Sub
        Call ItemAdd(0)
    End Sub

    Private Sub dgvItem_ButtonEditClick(sender As Object, e As ButtonPressedEventArgs) Handles dgvItem.ButtonEditClick
        ' Every button does nothing on a row that has no item. The focused column decides which
        ' dialog opens.
        Dim aRow As DataRow : aRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle) : If aRow Is Nothing Then Exit Sub
        If aRow!ItemID.Equals("") Then Exit Sub
        Select Case dgvItem.FocusedColumn.Name
            Case "LotNo"
                Dim f As New AP_frmLotBal
                With f
                    .List.IsBal = True
                    .List.BranchID = cmbBranchID.Text : .List.iData = cmbiData.Text
                    .List.ItemID = aRow.Item("ItemID") : .ItemName1 = aRow.Item("ItemName1")
                    .UMID1 = aRow.Item("UMID1") : .UMID2 = aRow.Item("UMID2")

                    ' Any dialog result other than None is taken as a choice. A Nothing
                    ' SelectedRow leaves the row unchanged.
                    If .ShowDialog <> DialogResult.None Then
                        Dim r As DataRow = .SelectedRow : If r Is Nothing Then Exit Sub
                        aRow.Item("LotID") = r.Item("LotID")
                        aRow.Item("LotNo") = r.Item("LotNo")
                        dgvItem.SetFocusedValue(r.Item("LotNo"))
                    End If
                End With

            Case "IdentityID"
                ' The Delete button clears the identity without opening the finder.
                If e.Button.Tag.Equals("Delete") Then
                    aRow.Item("IdentityID") = ""
                    Exit Sub
                End If

                Dim f As New SS_frmIdentityBal_Find
                With f
                    .StoreID = aRow.Item("StoreID")
                    .ItemID = aRow.Item("ItemID") : .ColorID = aRow.Item("ColorID") : .SizeID = aRow.Item("SizeID")
                    If .ShowDialog = DialogResult.OK Then
                        Dim r As DataRow = .SelectedRow : If r Is Nothing Then Exit Sub
                        aRow.Item("IdentityID") = r.Item("IdentityID")
                        aRow.Item("AbcID") = r.Item("AbcID")
                        ' Store, account, location and the three quantities are copied only when
                        ' the chosen identity has a store.
                        If Not r.Item("StoreID").Equals("") Then
                            aRow.Item("IvmAcctID") = r.Item("IvmAcctID")
                            aRow.Item("StoreID") = r.Item("StoreID")
                            aRow.Item("LocalID") = r.Item("LocalID")
                            ' The identity's sales order is taken only when the row is not tied to
                            ' a sales order detail line through SODRowID.
                            If aRow.Item("SODRowID").Equals("") Then
                                aRow.Item("SOmRowID") = r.Item("SOmRowID") : aRow.Item("SOID") = r.Item("SOID")
                            End If

                            aRow.Item("QtyUM1") = r.Item("QtyUM1")
                            aRow.Item("QtyUM2") = r.Item("QtyUM2")
                            aRow.Item("QtyUM3") = r.Item("QtyUM3")

                        End If
                        dgvItem.SetFocusedCell()
                    End If
                End With

            Case "SOID"
                ' A row linked by SODRowID keeps its sales order, so it can be neither cleared nor
                ' replaced here.
                If Not aRow.Item("SODRowID").Equals("") Then Exit Sub
                If e.Button.Tag.Equals("Delete") Then
                    aRow.Item("SOMRowID") = "" : aRow.Item("SOID") = ""
                    Exit Sub
                End If

                Dim f As New AP_frmPrintList
                With f
                    ' Each opening uses a new session ID and single selection. Only the first row
                    ' of DataSaved is used.
                    .Listed.SessionID = JS_NewID() : .Listed.MenuID = MenuAllow.MenuID
                    .Listed.ListID = "SO" : .Listed.FilterID = "SO" : .Listed.Except = ""
                    .Listed.IsMultiSelect = False
                    If .ShowDialog = DialogResult.OK Then
                        Dim B As DataTable = .Listed.DataSaved
                        If B IsNot Nothing AndAlso B.Rows.Count > 0 Then
                            With B.Rows(0)
                                aRow.Item("SOMRowID") = .Item("MRowID")
                                aRow.Item("SOID") = .Item("PrintID")
                            End With
                            dgvItem.SetFocusedCell()
                        End If
                    End If
                End With
            ' Any other button column opens the remark editor. An accepted text is written to both
            ' the editor and the row.
            Case Else
                Dim f As New AP_Remark
                With f
                    .Remark = aRow.Item(dgvItem.FocusedColumn.Name)
                    If .ShowDialog = DialogResult.OK Then
                        dgvItem.SetFocusedValue(.Remark)
                        aRow.Item(dgvItem.FocusedColumn.Name) = .Remark
                    End If
                End With
        End Select
    End Sub

    Private Sub dgcItem_SetAddRow() Handles dgcItem.SetAddRow
        Call ItemAdd(0)
    End Sub

    ''' <summary>
    ''' Line100 cancels the edit. Line200 allows it and narrows the lookup filters. An iLocked above
    ''' 2 blocks every column, and an iLocked of 0 or below allows every column.
    ''' </summary>
    Private Sub dgvItem_ShowingEditor(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgvItem.ShowingEditor
        Dim r As DataRow
        r = dgvItem.GetDataRow(dgvItem.FocusedRowHandle) : If r Is Nothing Then Exit Sub
        ' Nếu : Bảng kê đã Duyệt đơn giá mua thì Return(Nothing)
        If r.Item("iLocked") > 2 Then GoTo Line100
        If r.Item("iLocked") <= 0 Then GoTo Line200
        Select Case dgvItem.FocusedColumn.Name
            Case "SOID" : If Not r.Item("SODRowID").Equals("") Then GoTo Line100
            Case "ItemID", "ColorID", "SizeID", "UMID" : GoTo Line100
            ' Quantities are blocked on scale rows and on PA rows. An iLocked of exactly 1 allows
            ' the edit. Any higher lock allows it only when tChangeQty returns a non-zero value.
            Case "QtyUM", "QtyUM1", "QtyUM2", "QtyUM3" ' Trường hợp đã Nhập Kho
                If r.Item("IsScale") Then GoTo Line100
                If r.Item("FrameID").Equals("PA") Then GoTo Line100
                If r.Item("iLocked") = 1 Then Exit Sub
                If Frw.tChangeQty() = 0 Then GoTo Line100
            Case "IdentityID"
                If r.Item("IsScale") Then GoTo Line100
            ' Price and amounts are always editable on PA rows and blocked when PCMRowID is set.
            ' For example, with iLocked 2, FrameID "PI2", fChangeUnit("PI2") = 1 and tChangeUnit =
            ' 0, the last check blocks the edit.
            Case "CostUM", "OrglAmt", "BaseAmt" ' Trường hợp đã Nhập Thuế(Chi phí)
                If r.Item("FrameID").Equals("PA") Then Exit Sub
                If Not r.Item("PCMRowID").Equals("") Then GoTo Line100 ' Ví dụ: Điều chỉnh chi phí
                ' These frame checks use =, so under Option Compare Text they ignore case, unlike
                ' .Equals("PA").
                If r.Item("FrameID") = "PI2" AndAlso Frw.fChangeUnit("PI2") = 0 Then GoTo Line100
                If r.Item("FrameID") = "PI3" AndAlso Frw.fChangeUnit("PI3") = 0 Then GoTo Line100
                If r.Item("iLocked") > 1 AndAlso Frw.tChangeUnit() = 0 Then GoTo Line100
        End Select
        ' Columns not listed above, and listed columns that pass their checks, are allowed.
        GoTo Line200
Line100:
        e.Cancel = True
        Exit Sub
Line200:
        ' LocalID is limited to the row's store and AbcID to the row's item. An iLocked of 1 on a
        ' quantity column returns earlier and never reaches this step.
        Select Case dgvItem.FocusedColumn.Name
            Case "LocalID" : With TryCast(dgvItem.Columns("LocalID").ColumnEdit, JS_SearchX)
                    .Filter = New DevExpress.Data.Filtering.InOperator("StoreID", New String() {r.Item("StoreID")})
                End With
            Case "AbcID" : With TryCast(dgvItem.Columns("AbcID").ColumnEdit, JS_SearchX)
                    .Filter = New DevExpress.Data.Filtering.InOperator("ItemID", New String() {r.Item("ItemID")})
                End With
        End Select
    End Sub
#End Region
#Region "Tax"
    ''' <summary>
    ''' Locks are applied again every time the tax grid is given a new data source.
    ''' </summary>
    Private Sub dgcTax_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgcTax.DataSourceChanged
        Call LockInherit()
    End Sub
#End Region
End Class
