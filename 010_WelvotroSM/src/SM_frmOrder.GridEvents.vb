' Event handlers for an order form's item, other and commission grids. Edits in the item grid copy
' fields from the chosen lookup row and send the row through the shared CalcSM calculator. Its
' IsCalculating flag keeps a second calculation from starting while one is running. ShowingEditor
' decides per column whether a cell can be edited, using the row's iLocked level and Frw
' permissions. IsCheckCom validates the commission rows before saving. With Option Compare Text,
' comparisons made with = (such as FrameID = "SO2") ignore case, but calls to .Equals do not.
Option Compare Text

Imports Welvotro.AP.AP_Shared
Imports Welvotro.Libs

Partial Public Class SM_frmOrder
    Inherits Welvotro.Libs.JS_Form

#Region "==[GRID ITEM]=="

    Private Sub dgbItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgbItem.CellValueChanged
        ' Edits are handled only when iStatus is above 1; at 0 or 1 the row is left as typed.
        If iStatus <= 1 Then Exit Sub
        '--> Lấy thông tin ở dòng chứa cell đang edit
        Dim xRow As DataRow = dgbItem.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "ItemID"
                ' The ItemID editor is a search lookup, so the typed key is resolved to its source
                ' row there; if the key has no match, nothing is copied.
                Dim grlkit As Welvotro.Libs.JS_SearchX = TryCast(dgbItem.Columns(e.Column.Name).ColumnEdit, Welvotro.Libs.JS_SearchX)
                If grlkit Is Nothing Then Exit Sub
                Dim colVal As String = dgbItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim selRow As Object = grlkit.GetRowByKeyValue(colVal)
                If selRow Is Nothing Then Exit Sub
                With xRow
                    .Item("ItemName1") = selRow.Item("ItemName1")
                    .Item("CellHint") = selRow.Item("CellHint")
                    .Item("UMID") = selRow.Item("UMID")
                    .Item("UMID1") = selRow.Item("UMID1")
                    .Item("UMID2") = selRow.Item("UMID2")
                    .Item("UMID3") = selRow.Item("UMID3")
                    ' The row's VatID comes from the lookup's VatID2 column, not from a VatID
                    ' column.
                    .Item("VatID") = selRow.Item("VatID2")
                    .Item("iDecUM") = selRow.Item("iDecUM")
                    .Item("iDecUM1") = selRow.Item("iDecUM1")
                    .Item("iDecUM2") = selRow.Item("iDecUM2")
                    .Item("iDecUM3") = selRow.Item("iDecUM3")
                    .Item("Factor") = selRow.Item("Factor")
                    .Item("Factor1") = selRow.Item("Factor1")
                    .Item("Factor3") = selRow.Item("Factor3")
                    ' The item's own StoreID is copied only when no default store is configured;
                    ' otherwise the existing store is kept.
                    If DefaultSM.StoreID.Equals("") Then
                        .Item("StoreID") = selRow.Item("StoreID")
                    End If
                    '
                    If SetupSM.IsUseSPM AndAlso .Item("SQDRowID").Equals("") Then
                        With CalcSM
                            ' If a calculation is already in progress the handler returns at once,
                            ' so the flag stays set for that caller to clear.
                            If (.IsCalculating) Then Exit Sub
                            .IsCalculating = True
                            ' Any error from here jumps to ExitSub, which clears IsCalculating so
                            ' later edits are not blocked.
                            On Error GoTo ExitSub
                            ' For frames other than SO2, UnitUM is zeroed before CalcAmt is called
                            ' with "UnitUM".
                            If SetupSM.IsUseSPM AndAlso {"SO2"}.Contains(xRow("FrameID")) = False Then
                                xRow("UnitUM") = 0
                            End If
                            ' The currency ID and rate are taken from the header controls before
                            ' each calculation, so the calculator uses the current values.
                            .OrglCalc.OrglID = cmbOrglID.Text
                            .OrglCalc.OrglRate = nudOrglRate.Value
                            .CalcAmt(xRow, "UnitUM")
                            .IsCalculating = False
                            On Error GoTo 0
                        End With
                    End If
                End With
                ' ItemAddRow(0) runs after each item change, whether or not repricing happened.
                ItemAddRow(0)
            ' Changing colour, size or unit reprices the row in the same way as ItemID, but
            ' without the error jump.
            Case "ColorID", "SizeID", "UMID"
                If SetupSM.IsUseSPM AndAlso xRow("SQDRowID").Equals("") Then
                    With CalcSM
                        If (.IsCalculating) Then Exit Sub
                        .IsCalculating = True
                        If SetupSM.IsUseSPM AndAlso {"SO2"}.Contains(xRow("FrameID")) = False Then
                            xRow("UnitUM") = 0
                        End If
                        .OrglCalc.OrglID = cmbOrglID.Text
                        .OrglCalc.OrglRate = nudOrglRate.Value
                        .CalcAmt(xRow, "UnitUM")
                        .IsCalculating = False
                    End With
                End If
            ' Quantity, price, discount and VAT edits all go through CalcQty, which is given the
            ' edited column name.
            Case "QtyUM", "QtyUM1", "QtyUM2", "QtyUM3", "UnitUM", "OrglAmt", "BaseAmt", "PercentDis", "OrglAmtDis", "BaseAmtDis", "VatID", "OrglAmtVat", "BaseAmtVat"
                On Error GoTo ExitSub
                With CalcSM
                    If (.IsCalculating) Then Exit Sub
                    .IsCalculating = True
                    ' Here only a QtyUM edit zeroes UnitUM. Editing UnitUM itself, for example,
                    ' keeps the typed price.
                    If SetupSM.IsUseSPM AndAlso e.Column.Name.Equals("QtyUM") AndAlso {"SO2"}.Contains(xRow("FrameID")) = False Then
                        xRow("UnitUM") = 0
                    End If
                    .OrglCalc.OrglID = cmbOrglID.Text
                    .OrglCalc.OrglRate = nudOrglRate.Value
                    .CalcQty(xRow, e.Column.Name)
                End With
                ' Totals are refreshed after the row is recalculated, so footer sums match the new
                ' amounts.
                dgbItem.UpdateSummary()
                ItemAddRow(0)
' Reached both after a normal run and from an error jump; in both cases it releases the calculator
' flag.
ExitSub:
                CalcSM.IsCalculating = False
        End Select
    End Sub

    ''' <summary>
    ''' Shared by both grids; the sender is the copied DataRow. RowID is cleared so the copy has no
    ''' id of its own. iLocked becomes 1 only for SO2 or SO3 rows whose frame forbids item changes,
    ''' and 0 otherwise.
    ''' </summary>
    Private Sub dgbItem_RowCopied(sender As Object, e As EventArgs) Handles dgbItem.RowCopied, dgbOther.RowCopied
        Dim xSrcRow As DataRow = TryCast(sender, DataRow)
        Dim iLocked As Byte = 0
        With xSrcRow
            .Item("RowID") = ""
            If .Item("FrameID") = "SO2" Then
                If Frw.fChangeItem("SO2") = 0 Then iLocked = 1
            End If
            If .Item("FrameID") = "SO3" Then
                If Frw.fChangeItem("SO3") = 0 Then iLocked = 1
            End If
            .Item("iLocked") = iLocked
            ' EndEdit commits the reset fields to the row.
            .EndEdit()
        End With
    End Sub

    Private Sub dgbItem_Click(sender As Object, e As EventArgs) Handles dgbItem.Click
        If iStatus <= 1 Then Exit Sub
        ' BefSave(1) is called only when the grid is empty, and its failure stops the add. With
        ' rows present it is skipped.
        If dgbItem.RowCount <= 0 AndAlso Not BefSave(1) Then Exit Sub
        ItemAddRow(0)
    End Sub

    ''' <summary>
    ''' Opens a remark dialog on the focused cell's text. On OK the text is written both to the
    ''' active editor and to the data row.
    ''' </summary>
    Private Sub dgbOther_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgbOther.ButtonEditClick
        Dim rowData As System.Data.DataRow = dgbOther.GetDataRow(dgbOther.FocusedRowHandle)
        If rowData Is Nothing Then Exit Sub
        Dim msg As New Welvotro.Libs.AP_Remark() With {
            .Remark = rowData.Item(dgbOther.FocusedColumn.Name)
        }
        If msg.ShowDialog() = DialogResult.OK Then
            dgbOther.SetFocusedValue(msg.Remark)
            rowData.Item(dgbOther.FocusedColumn.Name) = msg.Remark
        End If
    End Sub

    ''' <summary>
    ''' Acts only on a left double-click on DevDate or LtdDate, with iStatus exactly 1, cmbiClosed
    ''' "0" and edit rights.
    ''' </summary>
    Private Sub dgbOther_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbOther.RowCellClick
        If e.Clicks <> 2 Then Exit Sub
        If Not iStatus = 1 Then Exit Sub
        If Not cmbiClosed.Text.Equals("0") Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        If e.Column Is Nothing Then Exit Sub
        If Not MenuAllow.IsEdit Then Exit Sub
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        If Not {"DevDate", "LtdDate"}.Contains(e.Column.Name) Then Exit Sub
        Dim xRow As DataRow = dgbOther.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "DevDate"
                ' The new DevDate is picked with Today and the row's current LtdDate passed as
                ' LtdDate1 and LtdDate2.
                Dim msg As New AP.AP_frmDevDate With {
                    .LtdDate1 = Today,
                    .LtdDate2 = xRow.Item("LtdDate"),
                    .DevDate1 = xRow.Item("DevDate"),
                    .DevDate2 = xRow.Item("DevDate"),
                    .Date1Enable = False
                }
                If msg.ShowDialog() = DialogResult.OK Then
                    ' SO_DevDate gets the row id and both dates; the grid row changes only if it
                    ' returns True.
                    If SO_DevDate(xRow.Item("RowID"), msg.DevDate2, xRow.Item("LtdDate")) Then
                        xRow.Item("DevDate") = msg.DevDate2
                    End If
                End If
            Case "LtdDate"
                ' LtdDate1 is the later of today and DevDate. For example, with DevDate five days
                ' ahead, DateDiff gives 5 > 0 and DevDate is used; with DevDate in the past, Today
                ' is used.
                Dim msg As New AP.AP_frmDevDate With {
                    .LtdDate1 = If(DateDiff(DateInterval.Day, Today, xRow.Item("DevDate")) > 0, xRow.Item("DevDate"), Today),
                    .LtdDate2 = New Date(2030, 12, 31),
                    .DevDate1 = xRow.Item("LtdDate"),
                    .DevDate2 = xRow.Item("LtdDate"),
                    .Date1Enable = False
                }
                If msg.ShowDialog() = DialogResult.OK Then
                    ' The existing DevDate is sent unchanged along with the chosen LtdDate.
                    If SO_DevDate(xRow.Item("RowID"), xRow.Item("DevDate"), msg.DevDate2) Then
                        xRow.Item("LtdDate") = msg.DevDate2
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' When the item grid control asks for a new row, the same ItemAddRow(0) path is used.
    ''' </summary>
    Private Sub dgcItem_SetAddRow() Handles dgcItem.SetAddRow
        ItemAddRow(0)
    End Sub

    ''' <summary>
    ''' Enter or Tab in the memo box moves focus into the item grid, with IsEnterFocus set first.
    ''' </summary>
    Private Sub txtMemo2_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Tab
                dgbItem.IsEnterFocus = True
                dgcItem.SetFocus()
        End Select
    End Sub

    Private Sub dgbItem_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgbItem.ShowingEditor
        Dim xRow As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If xRow Is Nothing Then Exit Sub
        ' Rows with iLocked 0 or less skip all checks. Otherwise each column has its own rule, and
        ' any failed rule jumps to skipThrough to cancel the editor.
        If xRow.Item("iLocked") <= 0 Then
        Else
            Select Case dgbItem.FocusedColumn.Name
                Case "ItemID", "ColorID", "SizeID", "AbcID"
                    ' Item, colour, size and ABC cells are locked when iLocked is above 1, or when
                    ' the row's frame forbids item changes.
                    If xRow.Item("iLocked") > 1 Then GoTo skipThrough
                    If xRow.Item("FrameID") = "SO2" AndAlso Frw.fChangeItem("SO2") = 0 Then GoTo skipThrough
                    If xRow.Item("FrameID") = "SO3" AndAlso Frw.fChangeItem("SO3") = 0 Then GoTo skipThrough
                Case "UMID"
                    ' The unit can still be changed at iLocked 1 or 2, but not at 3 or above.
                    If xRow.Item("iLocked") >= 3 Then GoTo skipThrough
                Case "QtyUM", "QtyUM1", "QtyUM2", "QtyUM3"
                    ' At iLocked 1 quantities stay editable without asking Frw. Other lock levels
                    ' need tChangeQty to be non-zero.
                    If xRow.Item("iLocked") = 1 Then GoTo checkFrw
                    If Frw.tChangeQty() = 0 Then GoTo skipThrough
                ' Price cells first obey the frame's unit permission. Above iLocked 1 they also
                ' need tChangeUnit to be non-zero.
                Case "UnitUM", "OrglAmt", "BaseAmt"
                    If xRow.Item("FrameID") = "SO2" AndAlso Frw.fChangeUnit("SO2") = 0 Then GoTo skipThrough
                    If xRow.Item("FrameID") = "SO3" AndAlso Frw.fChangeUnit("SO3") = 0 Then GoTo skipThrough
                    If xRow.Item("iLocked") > 1 Then
                        If Frw.tChangeUnit() = 0 Then GoTo skipThrough
                    End If
            End Select
checkFrw:
        End If
        GoTo mainThrough
skipThrough:
        e.Cancel = True
        Exit Sub
mainThrough:
        ' Runs after the checks pass. The ABC lookup is limited to entries with an empty ItemID or
        ' the row's own ItemID.
        Select Case dgbItem.FocusedColumn.Name
            Case "AbcID"
                Dim colABC As Welvotro.Libs.JS_SearchX = TryCast(dgbItem.Columns("AbcID").ColumnEdit, Welvotro.Libs.JS_SearchX)
                colABC.Filter = New DevExpress.Data.Filtering.InOperator("ItemID", New String() {"", xRow.Item("ItemID")})
        End Select
    End Sub

#End Region

#Region "=== GRID COM ==="

    ''' <summary>
    ''' Loads the saved commission-grid layout under the menu ID plus "C", then sets in-place
    ''' editing, add/delete and cell multi-select, with sorting turned off.
    ''' </summary>
    Private Sub GridCom()
        dgcCom.Dock = DockStyle.Fill
        With New Welvotro.Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID & "C"
            .GridView = dgvCom
            .Layout()
        End With
        With dgvCom
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub

    ''' <summary>
    ''' Returns False if any commission row lacks ReceiverID or the totals disagree. AcceptChanges
    ''' commits pending edits before the rows are checked.
    ''' </summary>
    Private Function IsCheckCom() As Boolean
        Dim xChk As Boolean = True
        dgvCom.ErrorReset()
        Dim BaseAmtItem As Decimal
        Dim BaseAmtCom As Decimal
        With List.ComData
            .AcceptChanges()
            For r As Integer = 0 To .Rows.Count - 1
                With .Rows(r)
                    .ClearErrors()
                    If .Item("ReceiverID").Equals("") Then
                        .SetColumnError("ReceiverID", "Ô (Cell) này bắt buộc nhập.")
                    End If
                    If .HasErrors() Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End With
            Next
            If .HasErrors() Then xChk = False
        End With
        BaseAmtItem = dgbItem.Columns("BaseAmtBefVat").SummaryItem.SummaryValue
        BaseAmtCom = dgvCom.Columns("BaseAmt").SummaryItem.SummaryValue
        ' A commission total of 0 skips this check. Otherwise it must equal the item total; for
        ' example, items 1000 against commission 900 fails and asks for a recalculation.
        If BaseAmtCom <> 0 AndAlso BaseAmtItem <> BaseAmtCom Then
            JS_Common.JS_Msg.Msg1 = "Doanh số Đơn hàng đã thay đổi. Anh/Chị phải tính lại Chi phí bán hàng."
            JS_Common.JS_Msg.Msg2 = "The sales amount has changed. Please recalculate the commission."
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            xChk = False
        End If
        ' On failure the commission tab is brought forward so the errors are visible.
        If xChk = False Then tabDetail.SelectedTabPage = pageCom
        Return xChk
    End Function

    Private Sub dgvCom_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvCom.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim xRow As DataRow = dgvCom.GetDataRow(e.RowHandle)
        If xRow Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case "ReceiverID"
                Dim grlkit As Welvotro.Libs.JS_SearchX = TryCast(dgvCom.Columns(e.Column.Name).ColumnEdit, Welvotro.Libs.JS_SearchX)
                If grlkit Is Nothing Then Exit Sub
                Dim colVal As String = dgvCom.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim selRow As Object = grlkit.GetRowByKeyValue(colVal)
                If selRow Is Nothing Then Exit Sub
                With xRow
                    ' The receiver's display name comes from the lookup's ObjectName1 column.
                    .Item("ReceiverName") = selRow.Item("ObjectName1")
                End With
            Case "UnitCom1", "UnitCom2", "PerCom", "ComAmt"
                ' Each commission edit uses a new SM_ComCalc instance, then the summaries are
                ' refreshed.
                With New SM_ComCalc()
                    If (.IsCalculating) Then Exit Sub
                    .IsCalculating = True
                    .CalcCom(xRow, e.Column.Name)
                    dgvCom.UpdateSummary()
                    .IsCalculating = False
                End With
        End Select
    End Sub

#End Region

    Private Sub Me_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Selects every tab page once, nested tabs included, from last to first, so each tab
        ' control ends on page 0.
        For t As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = t
            For n As Integer = tabEntry.TabPages.Count - 1 To 0 Step -1
                tabEntry.SelectedTabPageIndex = n
            Next
            For d As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = d
            Next
        Next
        ' The first header button is shown only when CZID equals "TDP".
        tabList.CustomHeaderButtons(0).Visible = IIf(SetupAD.CZID.Equals("TDP"), True, False)
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F8 Then
            dgcItem.SetFocus()
        End If
    End Sub

End Class
