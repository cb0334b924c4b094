' Sets up the item grid of this form and keeps its rows consistent while the user edits. GridItem
' binds the layout, column visibility and lookup editors. The edit handlers then fill a row from
' the chosen item, code, lot or sales order, and rerun the quantity or cost calculation whenever a
' quantity or cost cell changes. ItemNew is called from several handlers to keep one blank entry
' row at the end of the grid. All of these share the iStatus gate and the CalcIM.IsCalculating
' flag, and the ShowingEditor handler decides which cells may be edited at all.
Option Compare Text

Imports Welvotro.Libs.JS_Enumerate
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs
Imports DevExpress.XtraGrid

Partial Public Class IM_frmInside
    Inherits Libs.JS_Form

    ''' <summary>
    ''' Column options are set after Layout() runs, so for the columns touched here these later
    ''' values are the ones that remain.
    ''' </summary>
    Private Sub GridItem()
        dgcItem.Dock = DockStyle.Fill
        dgcItem.CellHintCol1 = "CellHint"
        dgcItem.CellHintCol2 = "ItemName1"

        Dim Lyt As New JS_GridLayout
        With Lyt
            .GridID = "IIED"
            .GridView = dgvItem
            .Layout()
        End With

        With dgvItem
            .DeliLocked = 1 ' Xoa tu chung tu con
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False

            ' Securitty
            .Columns("IdentityID").Visible = AP.AP_Shared.SetupIM.IsStoredSS

            ' In quantity-only mode the three cost columns are hidden, so only quantity columns
            ' stay visible for entry.
            If AP.AP_Shared.DefaultIM.IsOnlyQty Then
                .Columns("CostUM1").Visible = False
                .Columns("CostUM2").Visible = False
                .Columns("CostAmt").Visible = False

            End If

        End With

        ' Inventory account choices are limited to accounts whose iAccount byte is 0 or 5; the
        ' filtered rows are turned back into a table, with JS_dtAcct passed alongside.
        Dim IvmAcctList As New CL.CL_cmbAccountList
        With IvmAcctList
            .ComboX = TryCast(dgvItem.Columns("IvmAcctID").ColumnEdit, JS_ComboX)
            .DataSet(JS_Data.JS_Linq2Table(JS_Common.JS_dtAcct.AsEnumerable() _
                                                                                        .Where(Function(row) {0, 5}.Contains(row.Field(Of Byte)("iAccount"))) _
                                                                                        .Select(Function(row) row),
                                                                                    JS_Common.JS_dtAcct))
        End With

        ' Offset accounts allow iAccount 0, 2, 3, 6, 7, 8 or 9, but any AccountID starting with
        ' "622" is dropped; for example, account "6221" with type 2 is still excluded.
        Dim OffAcctList As New CL.CL_cmbAccountList
        With OffAcctList
            .ComboX = TryCast(dgvItem.Columns("OffAcctID").ColumnEdit, JS_ComboX)
            .DataSet(JS_Data.JS_Linq2Table(JS_Common.JS_dtAcct.AsEnumerable() _
                                                                                        .Where(Function(row) {0, 2, 3, 6, 7, 8, 9}.Contains(row.Field(Of Byte)("iAccount")) AndAlso
                                                                                                    Not row.Field(Of String)("AccountID").StartsWith("622")) _  ' Tam thoi
                                                                                        .Select(Function(row) row),
                                                                                    JS_Common.JS_dtAcct))
        End With

        ' Stores whose iStore is 4 or 9 are left out of the store choices; IsAllow is set before
        ' the editor and data are bound.
        Dim StoreList As New CL.CL_cmbStoreList
        With StoreList
            .IsAllow = True
            .ComboX = TryCast(dgvItem.Columns("StoreID").ColumnEdit, JS_ComboX)
            .DataSet(JS_Data.JS_Linq2Table(JS_Common.JS_dtStore.AsEnumerable() _
                                                                                        .Where(Function(row) Not {4, 9}.Contains(row.Field(Of Byte)("iStore"))) _
                                                                                        .Select(Function(row) row),
                                                                                    JS_Common.JS_dtStore))
        End With

        ' Where is assigned before DataLoad() so the load reads it; only machines with IsLocked=0
        ' are offered.
        Dim MachineList As New CL.EM_slkMachine
        With MachineList
            .SearchX = TryCast(dgvItem.Columns("MachineID").ColumnEdit, JS_SearchX)
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' Like the machine list, only spots with IsLocked=0 are loaded.
        Dim SpotList As New CL.EM_cmbSpot
        With SpotList
            .ComboX = TryCast(dgvItem.Columns("SpotID").ColumnEdit, JS_ComboX)
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

    End Sub

    ''' <summary>
    ''' A blank row is appended only if editing is on (iStatus above 1), no grid filter is active,
    ''' ItemData exists, and either the grid is empty or focus is on the last row and that row
    ''' already has an ItemID.
    ''' </summary>
    Private Sub ItemNew()
        If iStatus <= 1 Then Exit Sub

        If dgvItem.ActiveFilter.Count > 0 Then
            Exit Sub
        End If

        If List.ItemData Is Nothing Then Exit Sub

        ' Pending changes are committed and totals refreshed before RowCount and the focused row
        ' are read.
        List.ItemData.AcceptChanges()
        dgvItem.UpdateTotalSummary()

        ' An empty grid always gets a row. Example: with 3 rows, focus on handle 2 (RowCount-1)
        ' and ItemID "A01", a row is added; with focus on handle 1, nothing is added.
        If dgvItem.RowCount <= 0 Then
        Else
            If dgvItem.FocusedRowHandle < dgvItem.RowCount - 1 Then Exit Sub
            If dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "ItemID").Equals("") Then Exit Sub
        End If

        ItemRow()
    End Sub

    ' Them mot dong de nhap
    Function ItemRow() As DataRow
        ' Creates the row through List.ItemNew(False) and, when a mode is selected in slkIEmodeID,
        ' fills store, offset account, project, job and cost from that mode; with no mode text the
        ' row is returned as List.ItemNew built it.
        Dim das As DataRow = List.ItemNew(False)

        If slkIEmodeID.Text.Equals("") Then Return das

        With das
            .Item("StoreID") = slkIEmodeID.GetColumnValue("StoreID", "")
            .Item("OffAcctID") = slkIEmodeID.GetColumnValue("OffAcctID", "")
            .Item("ProjID") = slkIEmodeID.GetColumnValue("ProjID", "")
            .Item("JobID") = slkIEmodeID.GetColumnValue("JobID", "")
            .Item("CostID") = slkIEmodeID.GetColumnValue("CostID", "")
        End With

        Return das
    End Function

    ''' <summary>
    ''' Routes a cell-button press by the focused column; nothing happens unless the focused row
    ''' exists and has an ItemID.
    ''' </summary>
    Private Sub dgvItem_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvItem.ButtonEditClick
        With dgvItem
            Dim da As DataRow
            da = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
            If da Is Nothing Then Exit Sub
            If da("ItemID").Equals("") Then Exit Sub

            Select Case .FocusedColumn.Name
                ' Opens the lot balance picker filtered by branch, data type and item, then copies
                ' the chosen LotID and LotNo into the row.
                Case "LotNo"
                    Dim frm As New AP.AP_frmLotBal
                    With frm
                        .List.IsBal = True
                        .List.BranchID = cmbBranchID.Text
                        .List.iData = cmbiData.Text
                        .List.ItemID = da("ItemID")
                        .ItemName1 = da("ItemName1")
                        .UMID1 = da("UMID1")
                        .UMID2 = da("UMID2")

                        If .ShowDialog = DialogResult.OK Then
                            Dim dr As DataRow
                            dr = .SelectedRow
                            If dr Is Nothing Then Exit Sub

                            da("LotID") = dr("LotID")
                            da("LotNo") = dr("LotNo")
                            dgvItem.SetFocusedCell()
                        End If
                    End With
                ' A button tagged "Delete" clears the code. "Search" opens the finder filtered by
                ' the row's store, item, color and size. If the chosen record carries a store, its
                ' account, store, location, sales-order link and three quantities overwrite the
                ' row; otherwise only IdentityID and AbcID change.
                Case "IdentityID"
                    If e.Button.Tag.Equals("Delete") Then
                        da("IdentityID") = ""
                    ElseIf e.Button.Tag.Equals("Search") Then
                        Dim frm As New SS.SS_frmIdentityBal_Find
                        With frm
                            .StoreID = da("StoreID")
                            .ItemID = da("ItemID")
                            .ColorID = da("ColorID")
                            .SizeID = da("SizeID")

                            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                                Dim dr As DataRow
                                dr = .SelectedRow
                                If dr Is Nothing Then Exit Sub

                                da("IdentityID") = dr("IdentityID")
                                da("AbcID") = dr("AbcID")
                                If Not dr("StoreID").Equals("") Then
                                    da("IvmAcctID") = dr("IvmAcctID")
                                    da("StoreID") = dr("StoreID")

                                    da("LocalID") = dr("LocalID")
                                    da("SOmRowID") = dr("SOmRowID")
                                    da("SOID") = dr("SOID")

                                    da("QtyUM1") = dr("QtyUM1")
                                    da("QtyUM2") = dr("QtyUM2")
                                    da("QtyUM3") = dr("QtyUM3")
                                End If
                                dgvItem.SetFocusedCell()
                            End If
                        End With
                    End If
                ' Delete clears both sales-order fields together; any other tag opens a
                ' single-select "SO" list under a new session ID, and the first returned row's
                ' MRowID and PrintID are stored.
                Case "SOID"
                    If e.Button.Tag.Equals("Delete") Then
                        da("SOmRowID") = ""
                        da("SOID") = ""
                    Else
                        Dim frm As New AP.AP_frmPrintList
                        With frm
                            .Listed.SessionID = JS_NewID()
                            .Listed.MenuID = MenuAllow.MenuID
                            .Listed.ListID = "SO"
                            .Listed.FilterID = "SO"
                            .Listed.Except = ""
                            .Listed.IsMultiSelect = False

                            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                                Dim dt As DataTable
                                dt = .Listed.DataSaved
                                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                                    Dim dr As DataRow
                                    dr = dt.Rows(0)

                                    da("SOmRowID") = dr("MRowID")
                                    da("SOID") = dr("PrintID")
                                    dgvItem.SetFocusedCell()
                                End If
                            End If
                        End With
                    End If
                ' Any other column with a button gets a free-text editor. The result is written to
                ' the open editor and to the data row, so closing the editor does not restore the
                ' old text.
                Case Else
                    Dim frm As New AP_Remark
                    With frm
                        .Remark = da(dgvItem.FocusedColumn.Name)
                        If .ShowDialog = Windows.Forms.DialogResult.OK Then
                            dgvItem.SetFocusedValue(.Remark)
                            da(dgvItem.FocusedColumn.Name) = .Remark
                        End If
                    End With
            End Select
        End With
    End Sub

    Private Sub dgvItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        ' No recalculation or row filling takes place while iStatus is 1 or less.
        If iStatus <= 1 Then Exit Sub
        Dim da As DataRow
        da = dgvItem.GetDataRow(e.RowHandle) ' Thu tu trong ComboX xem search ItemID
        If da Is Nothing Then Exit Sub

        Select Case e.Column.Name
            ' The new ItemID is looked up through the column's search editor; if no matching row
            ' is found, the row is left unchanged.
            Case "ItemID"
                ' Them dong cho Row trong
                Dim Slk As Libs.JS_SearchX
                Slk = dgvItem.Columns(e.Column.Name).ColumnEdit
                If Slk Is Nothing Then Exit Sub

                Dim s As String
                s = JS_Funs.JS_IsNull(dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name), "")
                Dim dr = Slk.GetRowByKeyValue(s)
                If dr Is Nothing Then Exit Sub

                Select Case e.Column.Name
                    Case "ItemID" ' Nhan dong ma mat hang
                        ' Name, account, units, decimals and factors come from the item; lot and
                        ' identity are cleared because they belonged to the previous item.
                        With da
                            .Item("ItemName1") = dr.Item("ItemName1")
                            .Item("IvmAcctID") = dr.Item("IvmAcctID")
                            .Item("UMID1") = dr.Item("UMID1")
                            .Item("UMID2") = dr.Item("UMID2")
                            .Item("UMID3") = dr.Item("UMID3")
                            .Item("iDecUM1") = dr.Item("iDecUM1")
                            .Item("iDecUM2") = dr.Item("iDecUM2")
                            .Item("iDecUM3") = dr.Item("iDecUM3")
                            .Item("Factor1") = dr.Item("Factor1")
                            .Item("Factor3") = dr.Item("Factor3")
                            .Item("LotID") = ""
                            .Item("LotNo") = ""
                            .Item("IdentityID") = ""

                            ' Store, job and offset account come from the item only when the
                            ' selected mode leaves them empty, so mode defaults set by ItemRow
                            ' take priority.
                            If slkIEmodeID.GetColumnValue("StoreID", "").Equals("") Then
                                .Item("StoreID") = dr.Item("StoreID")
                            End If
                            If slkIEmodeID.GetColumnValue("JobID", "").Equals("") Then
                                .Item("JobID") = dr.Item("JobID")
                            End If
                            If slkIEmodeID.GetColumnValue("OffAcctID", "").Equals("") Then
                                .Item("OffAcctID") = dr.Item("OffAcctID")
                            End If
                        End With
                        ' After an item is chosen, a new blank row is added if this is the last
                        ' row.
                        ItemNew()
                End Select

            ' Rows flagged IsScale are recalculated with CalcAmt and others with CalcQty, passing
            ' the changed column name. The IsCalculating check stops re-entry when the
            ' calculation's own cell writes raise this event again, and any error jumps to L1.
            Case "Factor1", "QtyUM1", "QtyUM2", "QtyUM3"
                On Error GoTo L1
                If CalcIM.IsCalculating Then Exit Sub

                If da("IsScale") Then
                    CalcIM.CalcAmt(da, e.Column.Name)
                Else
                    CalcIM.CalcQty(da, e.Column.Name)
                End If
                ItemNew()
                dgvItem.UpdateSummary()

            ' Cost edits always go through CalcQty, with the same re-entry guard and error jump.
            Case "CostUM1", "CostUM2", "CostAmt"
                On Error GoTo L1:
                If CalcIM.IsCalculating Then Exit Sub

                CalcIM.CalcQty(da, e.Column.Name)
                ItemNew()
                dgvItem.UpdateSummary()

        End Select

' Reached both after an error and by normal fall-through from the calculation branches, so
' IsCalculating is cleared on those paths.
L1:
        CalcIM.IsCalculating = False
    End Sub

    ''' <summary>
    ''' The copied row loses its RowID, so it does not carry the source row's key.
    ''' </summary>
    Private Sub dgvItem_RowCopied(sender As Object, e As EventArgs) Handles dgvItem.RowCopied
        Dim dr As DataRow = TryCast(sender, DataRow)
        With dr
            .Item("RowID") = ""

            ' If the copy is linked through MOMRowID or IRSRowID, it keeps the source row's
            ' iLocked value and EndEdit is not called; otherwise iLocked is reset to 0.
            If JS_IsNull(.Item("MOMRowID"), "").Equals("") = False Then Exit Sub
            If JS_IsNull(.Item("IRSRowID"), "").Equals("") = False Then Exit Sub

            .Item("iLocked") = 0
            .EndEdit()
        End With
    End Sub

    Private Sub dgvItem_Click(sender As Object, e As EventArgs) Handles dgvItem.Click
        ' A click adds a blank row only when editing is on and BefSave(1) returns true.
        If iStatus <= 1 Then Exit Sub
        If BefSave(1) = False Then Exit Sub

        ItemNew()
    End Sub

    ''' <summary>
    ''' The grid's own add-row request goes through the same checks in ItemNew.
    ''' </summary>
    Private Sub dgcItem_SetAddRow() Handles dgcItem.SetAddRow
        ItemNew()
    End Sub

    Private Sub txtMemo2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            ' Tab or Enter in the memo moves focus into the grid, with IsEnterFocus set before
            ' focusing.
            Case Keys.Tab, Keys.Enter
                dgvItem.IsEnterFocus = True
                dgcItem.SetFocus()
        End Select
    End Sub

    Private Sub dgvItem_ShowingEditor(sender As Object, e As ComponentModel.CancelEventArgs) Handles dgvItem.ShowingEditor
        Dim dr As DataRow
        dr = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        ' Rows with iLocked above 1 cannot be edited at all; values 0 and 1 stay editable.
        If dr("iLocked") > 1 Then
            e.Cancel = True
            Exit Sub
        Else
            Select Case dgvItem.FocusedColumn.Name
                ' Item, color and size are frozen once an IdentityID is set, and SOID is frozen
                ' once SODRowID is set.
                Case "ItemID", "ColorID", "SizeID"
                    If Not dr("IdentityID").Equals("") Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case "SOID"
                    If Not dr("SODRowID").Equals("") Then
                        e.Cancel = True
                        Exit Sub
                    End If
            End Select
        End If

        ' The editor filter is reset each time an editor opens, so it follows the focused row. For
        ' example, a row with store "K01" shows only locations whose StoreID is "K01", and AbcID
        ' choices are limited to the row's item.
        Select Case dgvItem.FocusedColumn.Name
            Case "LocalID" ' Vi tri
                Dim Slk As Libs.JS_SearchX
                Slk = TryCast(dgvItem.Columns("LocalID").ColumnEdit, Libs.JS_SearchX)
                Slk.Filter = New DevExpress.Data.Filtering.InOperator("StoreID", {CStr(dr("StoreID"))})
            Case "AbcID"
                Dim Slk As Libs.JS_SearchX
                Slk = TryCast(dgvItem.Columns("AbcID").ColumnEdit, Libs.JS_SearchX)
                Slk.Filter = New DevExpress.Data.Filtering.InOperator("ItemID", {CStr(dr("ItemID"))})
        End Select
    End Sub

    ''' <summary>
    ''' Thrilldown runs every time the form is activated, not only when it is first shown.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub

End Class
