' Validates and maintains a document's item detail grid. Cell edits in dgvItem fill item
' attributes from the lookup editors or pass quantity and amount edits to Calc with the header
' currency and rate, and a handled change then calls ItemAdd. ShowingEditor decides, from the
' row's iLocked level and the column, which cells may open. The button editors open lot, identity,
' sales-order and remark dialogs and copy the chosen values back into the DataRow. IsCheckDetail
' runs over List.ItemData, writes row and column errors, and fails when the totals disagree with
' the exchange rate. Option Compare Text makes = and <> string comparisons case-insensitive, but
' .Equals and array Contains are not affected.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.EV
Imports Welvotro.Libs
Imports Welvotro.SS

Partial Public Class PM_frmReturn
    Inherits Libs.JS_Form

#Region "Main Sub"  '-------------------------------------------------------------------
    ''' <summary>
    ''' Returns True only when no detail row carries an error after the checks. Column errors are
    ''' written to the DataRows so the grid can show them, and any column that gets an error is made
    ''' visible. The two totals checks return early with an error on the rate box, before any row is
    ''' checked.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim bResult As Boolean = True
        dgvItem.ErrorReset() : dgvTax.ErrorReset()
        ' AcceptChanges commits pending row edits and marks every row unchanged before validation.
        List.ItemData.AcceptChanges()

        ' An empty grid fails at once, and the message goes to the action bar.
        If dgvItem.RowCount <= 0 Then
            JS_Common.JS_Msg.Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ." : JS_Common.JS_Msg.Msg2 = "Please input detail"
            JS_ActionBar1.Msg = JS_Common.JS_Msg : Return False
        End If

        ' The totals come from the grid column summaries, so they reflect the rows as the grid
        ' currently sums them.
        Dim iTotal1 As Decimal = CDec(dgvItem.Columns("OrglAmtBefVat").SummaryItem.SummaryValue)
        Dim iTotal2 As Decimal = CDec(dgvItem.Columns("BaseAmtBefVat").SummaryItem.SummaryValue)
        ' For VND the two totals must match exactly. For any other currency, the original total
        ' times the rate may differ from the base total by at most 1000. Example: 100 at rate
        ' 23000 gives 2,300,000, so a base total of 2,300,800 passes and 2,301,200 fails.
        If cmbOrglID.Text.Equals("VND") AndAlso (iTotal1 <> iTotal2) Then
            JS_Common.JS_ErrorPro.SetError(nudOrglRate, "Anh/chị cần kiểm tra, và nhấn tính lại tiền HT.") : Return False
        ElseIf System.Math.Abs((iTotal1 * nudOrglRate.Value) - iTotal2) > 1000 Then
            JS_Common.JS_ErrorPro.SetError(nudOrglRate, "Anh/chị cần kiểm tra, và nhấn tính lại tiền HT.") : Return False
        End If

        For Each Row As DataRow In List.ItemData.Rows
            ' Errors from an earlier run are cleared for each row, so only current problems
            ' remain.
            Row.ClearErrors()

            ' A row with no item and a zero quantity is treated as blank and skipped entirely.
            If Not (Row.Item("ItemID").Equals("") AndAlso (Row.Item("QtyUM") = 0)) Then
                If Row.Item("ItemID").Equals("") Then Row.SetColumnError("ItemID", "Ô (Cell) này bắt buộc nhập.")
                If Row.Item("StoreID").Equals("") Then
                    Row.SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.") : dgvItem.Columns("StoreID").Visible = True
                End If
                If Row.Item("UMID").Equals("") Then
                    Row.SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.") : dgvItem.Columns("UMID").Visible = True
                End If

                ' When iItem is positive, the unit must be one of the item's three stock units.
                If Row.Item("iItem") > 0 Then
                    If Not {Row.Item("UMID1"), Row.Item("UMID2"), Row.Item("UMID3")}.Contains(Row.Item("UMID")) Then
                        Row.SetColumnError("UMID", "Đvt Mua phải là 1 trong 3 Đvt tồn kho.") : dgvItem.Columns("UMID").Visible = True
                    End If
                End If

                ' When the chosen unit equals stock unit 1 or 2, the entered quantity must equal
                ' the quantity in that unit.
                If Row.Item("UMID").Equals(Row.Item("UMID1")) AndAlso (Row.Item("QtyUM") <> Row.Item("QtyUM1")) Then
                    Row.SetColumnError("QtyUM", "Số lượng ĐVT bán <> Số lượng ĐVT 1.")
                    Row.SetColumnError("QtyUM1", "Số lượng ĐVT bán <> Số lượng ĐVT 1.")
                    dgvItem.Columns("QtyUM").Visible = True : dgvItem.Columns("QtyUM1").Visible = True
                End If
                If Row.Item("UMID").Equals(Row.Item("UMID2")) AndAlso (Row.Item("QtyUM") <> Row.Item("QtyUM2")) Then
                    Row.SetColumnError("QtyUM", "Số lượng ĐVT bán <> Số lượng ĐVT 2.")
                    Row.SetColumnError("QtyUM2", "Số lượng ĐVT bán <> Số lượng ĐVT 2.")
                    dgvItem.Columns("QtyUM").Visible = True : dgvItem.Columns("QtyUM2").Visible = True
                End If
                ' A non-zero quantity with a zero unit-1 quantity is rejected.
                If (Row.Item("QtyUM") <> 0) AndAlso (Row.Item("QtyUM1") = 0) Then
                    Row.SetColumnError("QtyUM", "Anh/Chị nhập số lượng không đúng.")
                    Row.SetColumnError("QtyUM1", "Anh/Chị nhập số lượng không đúng.")
                    dgvItem.Columns("QtyUM").Visible = True : dgvItem.Columns("QtyUM1").Visible = True
                End If
                ' A negative product means the two unit quantities have opposite signs: for
                ' example, 5 and -2 give -10. A zero in either quantity never triggers the error.
                If Row.Item("QtyUM1") * Row.Item("QtyUM2") < 0 Then
                    Row.SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    Row.SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
                End If
                If Row.Item("QtyUM1") * Row.Item("QtyUM3") < 0 Then
                    Row.SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    Row.SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
                End If
                If Row.Item("QtyUM2") * Row.Item("QtyUM3") < 0 Then
                    Row.SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
                    Row.SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
                End If
                If Row.Item("VatID").Equals("") Then
                    Row.SetColumnError("VatID", "Ô (Cell) này bắt buộc nhập.") : dgvItem.Columns("VatID").Visible = True
                End If
                If Row.Item("IvmAcctID").Equals("") Then
                    Row.SetColumnError("IvmAcctID", "Ô (Cell) này bắt buộc nhập.") : dgvItem.Columns("IvmAcctID").Visible = True
                End If

                ' The row-level error text marks each row that carries any column error.
                If Row.HasErrors Then Row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End If
        Next
        ' HasErrors covers every row in the table, including the errors set above.
        If List.ItemData.HasErrors Then bResult = False
        Return bResult
    End Function

#End Region '---------------------------------------------------------------------------

#Region "Support Sub"  '----------------------------------------------------------------

#End Region

#Region "Events"  '---------------------------------------------------------------------
    ''' <summary>
    ''' Skipped while iStatus is 1 or less. Each branch reads the edited DataRow and either copies
    ''' lookup data or recalculates, and ItemAdd runs after a handled change.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus <= 1 Then Return
        Dim PRow As DataRow = dgvItem.GetDataRow(e.RowHandle) : If PRow Is Nothing Then Return
        Dim bNested As Boolean = False

        Select Case e.Column.Name
            Case "ItemID", "AbcID"
                ' The lookup row is found through the column's own JS_SearchX editor. If the
                ' editor is not a JS_SearchX or the key has no match, nothing is copied.
                Dim LookUpEdit As JS_SearchX = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX) : If LookUpEdit Is Nothing Then Exit Select
                Dim sKey As String = CStr(dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name))
                Dim LRow As Object = LookUpEdit.GetRowByKeyValue(sKey) : If LRow Is Nothing Then Exit Select
                Select Case e.Column.Name
                    Case "ItemID"
                        ' Picking an item copies its name, units, decimals, factors, tax code and
                        ' inventory account, and clears the lot fields.
                        With PRow
                            .Item("ItemName1") = LRow.Item("ItemName1")
                            .Item("UMID") = LRow.Item("UMID")
                            .Item("UMID1") = LRow.Item("UMID1")
                            .Item("UMID2") = LRow.Item("UMID2")
                            .Item("UMID3") = LRow.Item("UMID3")
                            .Item("iDecUM") = LRow.Item("iDecUM")
                            .Item("iDecUM1") = LRow.Item("iDecUM1")
                            .Item("iDecUM2") = LRow.Item("iDecUM2")
                            .Item("iDecUM3") = LRow.Item("iDecUM3")
                            .Item("Factor") = LRow.Item("Factor")
                            .Item("Factor1") = LRow.Item("Factor1")
                            .Item("Factor3") = LRow.Item("Factor3")
                            ' The row's VatID is taken from the lookup's VatID1 column.
                            .Item("VatID") = LRow.Item("VatID1")
                            .Item("IvmAcctID") = LRow.Item("IvmAcctID")
                            .Item("LotID") = "" : .Item("LotNo") = ""
                            ' The store is taken from the item only when
                            ' AP_Shared.DefaultPM.StoreID is empty; otherwise the row keeps its
                            ' store.
                            If AP_Shared.DefaultPM.StoreID.Equals("") Then .Item("StoreID") = LRow.Item("StoreID")
                        End With
                        ItemAdd()
                    Case "AbcID"
                        PRow.Item("AbcName1") = LRow.Item("AbcName1")
                End Select

            Case "Factor", "Factor1", "QtyUM1", "QtyUM2", "QtyUM3"
                ' Any runtime error in the recalculation jumps to L1, so the summary still
                ' refreshes and the flag is still cleared.
                On Error GoTo L1
                ' A change that arrives while Calc is already running is not recalculated here. It
                ' only falls through to the summary refresh and leaves the flag to the running pass.
                If Calc.IsCalculating Then bNested = True : GoTo L1
                ' Calc gets the header currency and rate before each call, so a change to either
                ' header field applies from the next edit.
                Calc.OrglCalc.OrglID = cmbOrglID.Text : Calc.OrglCalc.OrglRate = nudOrglRate.Value
                ' Rows flagged IsScale are recalculated through CalcAmt from the edited column,
                ' and all other rows through CalcQty.
                If CBool(PRow.Item("IsScale")) Then
                    Calc.CalcAmt(PRow, e.Column.Name)
                Else
                    Calc.CalcQty(PRow, e.Column.Name, True)
                End If
                ItemAdd()

            ' Unit, quantity, cost, amount and tax edits always go through CalcQty, whatever
            ' IsScale is.
            Case "UMID", "QtyUM", "CostUM", "OrglAmt", "BaseAmt", "VatID", "OrglAmtVat", "BaseAmtVat"
                On Error GoTo L1
                If Calc.IsCalculating Then bNested = True : GoTo L1
                Calc.OrglCalc.OrglID = cmbOrglID.Text : Calc.OrglCalc.OrglRate = nudOrglRate.Value
                Calc.CalcQty(PRow, e.Column.Name, True)
                ItemAdd()
        End Select
' Normal completion also runs through L1, so every handled edit refreshes the grid summary and
' clears the calculating flag, unless a running pass owns it.
L1:
        dgvItem.UpdateSummary() : If Not bNested Then Calc.IsCalculating = False
    End Sub
    ''' <summary>
    ''' Shared by both grids. A copied row gets an empty RowID, and its iLocked becomes 1 for frames
    ''' PT2, PT3 and PT4 and 0 otherwise; EndEdit commits these values. The frame match uses array
    ''' Contains, which is case-sensitive.
    ''' </summary>
    Private Sub dgvItem_RowCopied(sender As Object, e As EventArgs) Handles dgvItem.RowCopied, dgvTax.RowCopied
        With TryCast(sender, DataRow)
            Dim iLocked As Byte = 0 : .Item("RowID") = "" : If {"PT2", "PT3", "PT4"}.Contains(CStr(.Item("FrameID"))) Then iLocked = 1
            .Item("iLocked") = iLocked : .EndEdit()
        End With
    End Sub
    ''' <summary>
    ''' On an empty grid, BefSave(1) must succeed before the first row is added; if it fails, the
    ''' grid stays empty.
    ''' </summary>
    Private Sub dgvItem_Click(sender As Object, e As EventArgs) Handles dgvItem.Click
        If iStatus <= 1 Then Return
        If dgvItem.RowCount <= 0 Then
            If Not BefSave(1) Then Exit Sub
        End If

        ItemAdd()
    End Sub
    ''' <summary>
    ''' Works on the focused row and needs an item to be chosen; the focused column picks the
    ''' dialog.
    ''' </summary>
    Private Sub dgvItem_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvItem.ButtonEditClick
        Dim PRow As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle) : If PRow Is Nothing Then Exit Sub
        If PRow.Item("ItemID").Equals("") Then Exit Sub
        Select Case dgvItem.FocusedColumn.Name
            Case "LotNo"
                Dim Form As New AP_frmLotBal
                With Form
                    .List.IsBal = True : .List.BranchID = cmbBranchID.Text : .List.iData = CByte(cmbiData.Text) : .List.ItemID = CStr(PRow.Item("ItemID"))
                    .ItemName1 = CStr(PRow.Item("ItemName1")) : .UMID1 = CStr(PRow.Item("UMID1")) : .UMID2 = CStr(PRow.Item("UMID2"))
                    ' Any result other than None is accepted, and the dialog's selected row
                    ' decides whether the lot is copied.
                    If .ShowDialog() <> DialogResult.None Then
                        Dim CRow As DataRow = .SelectedRow() : If CRow Is Nothing Then Exit Sub
                        PRow.Item("LotID") = CRow.Item("LotID") : PRow.Item("LotNo") = CRow.Item("LotNo")
                        dgvItem.SetFocusedCell()
                    End If
                End With
            Case "IdentityID"
                ' The button tagged "Delete" clears the value instead of opening the finder.
                If e.Button.Tag.Equals("Delete") Then
                    PRow.Item("IdentityID") = ""
                Else
                    Dim Form As New SS_frmIdentityBal_Find
                    With Form
                        .StoreID = CStr(PRow.Item("StoreID")) : .ItemID = CStr(PRow.Item("ItemID")) : .ColorID = CStr(PRow.Item("ColorID")) : .SizeID = CStr(PRow.Item("SizeID"))
                        If .ShowDialog = DialogResult.OK Then
                            Dim CRow As DataRow = .SelectedRow : If CRow Is Nothing Then Exit Sub
                            PRow.Item("IdentityID") = CRow.Item("IdentityID") : PRow.Item("AbcID") = CRow.Item("AbcID")
                            ' Account, store, location and quantities are copied only when the
                            ' chosen identity has a store.
                            If Not CRow.Item("StoreID").Equals("") Then
                                PRow.Item("IvmAcctID") = CRow.Item("IvmAcctID")
                                PRow.Item("StoreID") = CRow.Item("StoreID") : PRow.Item("LocalID") = CRow.Item("LocalID")
                                ' In this single-line If, both the SOmRowID and the SOID
                                ' assignments depend on the row having no SODRowID.
                                If PRow.Item("SODRowID").Equals("") Then PRow.Item("SOmRowID") = CRow.Item("SOmRowID") : PRow.Item("SOID") = CRow.Item("SOID")
                                PRow.Item("QtyUM1") = CRow.Item("QtyUM1") : PRow.Item("QtyUM2") = CRow.Item("QtyUM2") : PRow.Item("QtyUM3") = CRow.Item("QtyUM3")
                            End If
                            dgvItem.SetFocusedCell()
                        End If
                    End With
                End If

            Case "SOID"
                ' Rows tied to a sales-order detail keep their sales order, and the button does
                ' nothing.
                If Not PRow.Item("SODRowID").Equals("") Then Exit Sub
                If e.Button.Tag.Equals("Delete") Then
                    PRow.Item("SOMRowID") = "" : PRow.Item("SOID") = ""
                Else
                    Dim Form As New AP_frmPrintList
                    With Form
                        ' Each opening uses a new session id. Because single selection is set,
                        ' only the first saved row is read, and its MRowID and PrintID become the
                        ' sales-order link.
                        .Listed.SessionID = JS_Funs.JS_NewID() : .Listed.MenuID = MenuAllow.MenuID : .Listed.ListID = "SO" : .Listed.FilterID = "SO"
                        .Listed.Except = "" : .Listed.IsMultiSelect = False : If .ShowDialog() = DialogResult.OK Then
                            Dim Dt As DataTable = .Listed.DataSaved
                            If Dt IsNot Nothing AndAlso Dt.Rows.Count > 0 Then
                                Dim CRow As DataRow = Dt.Rows(0)
                                PRow.Item("SOmRowID") = CRow.Item("MRowID") : PRow.Item("SOID") = CRow.Item("PrintID")
                                dgvItem.SetFocusedCell()
                            End If
                        End If
                    End With
                End If
            Case Else
                ' Any other button column is edited as free text in a remark dialog, and the text
                ' is written to both the editor and the DataRow.
                Dim Form As New Libs.AP_Remark
                With Form
                    .Remark = CStr(PRow(dgvItem.FocusedColumn.Name))
                    If .ShowDialog() = DialogResult.OK Then
                        dgvItem.SetFocusedValue(.Remark) : PRow(dgvItem.FocusedColumn.Name) = .Remark
                    End If
                End With
        End Select
    End Sub
    Private Sub dgcItem_SetAddRow() Handles dgcItem.SetAddRow
        ItemAdd()
    End Sub
    ''' <summary>
    ''' Either cancels editing (L0) or allows it (L1). An iLocked above 2 blocks every cell, 0 or
    ''' less allows every cell, and 1 and 2 go through the column rules below.
    ''' </summary>
    Private Sub dgvItem_ShowingEditor(sender As Object, e As CancelEventArgs) Handles dgvItem.ShowingEditor
        Dim PRow As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle) : If PRow Is Nothing Then Return
        Select Case PRow.Item("iLocked")
            Case Is > 2
                GoTo L0
            Case Is <= 0
                GoTo L1
        End Select

        Select Case dgvItem.FocusedColumn.Name
            ' Item, colour, size and unit are never editable on a row with iLocked 1 or 2.
            Case "ItemID", "ColorID", "SizeID", "UMID"
                GoTo L0
            Case "SOID"
                If Not PRow.Item("SODRowID").Equals("") Then GoTo L0
            Case "QtyUM", "QtyUM1", "QtyUM2", "QtyUM3"
                If CBool(PRow.Item("IsScale")) Then GoTo L0
                ' With iLocked 1, quantities stay editable without the tChangeQty check. Otherwise
                ' they are editable only when Frw.tChangeQty() is not 0.
                If PRow.Item("iLocked") = 1 Then Exit Sub
                If Frw.tChangeQty() = 0 Then GoTo L0
            Case "IdentityID"
                If CBool(PRow.Item("IsScale")) Then GoTo L0
            Case "CostUM", "OrglAmt", "BaseAmt"
                ' Costs and amounts are blocked for rows with a PCMRowID, for frames PT2 to PT4
                ' whose fChangeUnit returns 0, and for iLocked above 1 when tChangeUnit returns 0.
                ' Example: iLocked 2, frame PT3 and fChangeUnit("PT3") = 0 give a cancel.
                If Not PRow.Item("PCMRowID").Equals("") Then GoTo L0
                If PRow.Item("FrameID") = "PT2" AndAlso (Frw.fChangeUnit("PT2") = 0) Then GoTo L0
                If PRow.Item("FrameID") = "PT3" AndAlso (Frw.fChangeUnit("PT3") = 0) Then GoTo L0
                If PRow.Item("FrameID") = "PT4" AndAlso (Frw.fChangeUnit("PT4") = 0) Then GoTo L0
                If PRow.Item("iLocked") > 1 AndAlso (Frw.tChangeUnit() = 0) Then GoTo L0
        End Select
        GoTo L1

L0:     e.Cancel = True : Exit Sub
' Before an allowed edit opens, the LocalID lookup is filtered to the row's StoreID and the AbcID
' lookup to the row's ItemID.
L1:     Select Case dgvItem.FocusedColumn.Name
            Case "LocalID"
                Dim slkLocal As Libs.JS_SearchX = TryCast(dgvItem.Columns("LocalID").ColumnEdit, Libs.JS_SearchX)
                slkLocal.Filter = New InOperator("StoreID", {CStr(PRow.Item("StoreID"))})
            Case "AbcID"
                Dim slkAbc As Libs.JS_SearchX = TryCast(dgvItem.Columns("AbcID").ColumnEdit, Libs.JS_SearchX)
                slkAbc.Filter = New InOperator("ItemID", {CStr(PRow.Item("ItemID"))})
        End Select
    End Sub
    ''' <summary>
    ''' LockInherit runs whenever the tax grid gets a new data source.
    ''' </summary>
    Private Sub dgcTax_DataSourceChanged(sender As Object, e As EventArgs) Handles dgcTax.DataSourceChanged
        LockInherit()
    End Sub
#End Region '--------------------------------------------------------------------------
End Class
