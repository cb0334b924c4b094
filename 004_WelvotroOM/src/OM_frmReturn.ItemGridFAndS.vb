' Handles the item-detail grids of the return form. The F grid reacts to quantity, unit, cost and
' VAT edits by calling CalcF, and blocks editing on locked or scale-weighed rows. The S grid is
' set up by GridS, fills item defaults when an item is chosen, lets the user pick a lot from a
' dialog, and recalculates quantities through CalcMS. Both grids share the iStatus gate,
' List.IsChangeF and the LocalID and AbcID lookup filters. IsCheckItemS checks required cells on
' scrap rows before saving.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.MM
Partial Public Class OM_frmReturn
    Inherits JS_Form

#Region "Event Item F"
    Private Sub dgvItemF_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItemF.CellValueChanged
        ' Edits are handled only when iStatus is above 1; at 0 or 1 the handler returns before any
        ' calculation.
        If iStatus <= 1 Then Exit Sub
        Dim drF As DataRow = dgvItemF.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "QtyUM1", "QtyUM2", "QtyUM3"
                ' Any error jumps to Err_Line, so the summary refresh and the flag reset still
                ' run. The Exit Sub guards below skip Err_Line entirely.
                On Error GoTo Err_Line
                ' CalcQty writes back into the row, which raises this event again; the flag stops
                ' that nested call from recalculating.
                If CalcF.IsCalculating Then Exit Sub
                ' Unit quantities on scale rows are not recalculated. Unit, cost and VAT edits on
                ' the same row still go through CalcQty.
                If drF.Item("IsScale") Then Exit Sub
                CalcF.CalcQty(drF, e.Column.Name)
            Case "UMID", "QtyUM", "CostOM", "AmtBefVat", "VatID", "AmtOfVat"
                On Error GoTo Err_Line
                If CalcF.IsCalculating Then Exit Sub
                CalcF.CalcQty(drF, e.Column.Name)
        End Select
' The Select falls through to here on success too, so every column that does not exit early
' refreshes the summary and clears CalcF.IsCalculating.
Err_Line:
        dgvItemF.UpdateSummary()
        CalcF.IsCalculating = False
        ' StartsWith also matches the plain "QtyUM" column. For example, "QtyUM2" sets the change
        ' flag but "UMID" does not.
        If e.Column.Name.StartsWith("QtyUM") Then List.IsChangeF = True
    End Sub

    Private Sub dgvItemF_RowCopied(sender As Object, e As EventArgs) Handles dgvItemF.RowCopied
        ' The copied row comes in as sender. Clearing RowID keeps it from carrying the source
        ' row's identifier, and iLocked 0 keeps ShowingEditor from blocking it.
        With TryCast(sender, DataRow)
            .Item("RowID") = ""
            .Item("iLocked") = 0
        End With
        List.IsChangeF = True
    End Sub

    Private Sub dgvItemF_RowDeleted(sender As Object, e As DevExpress.Data.RowDeletedEventArgs) Handles dgvItemF.RowDeleted
        List.IsChangeF = True
    End Sub

    Private Sub dgvItemF_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgvItemF.ShowingEditor
        Dim drF As DataRow = dgvItemF.GetFocusedDataRow
        If drF Is Nothing Then Exit Sub
        ' An iLocked value of 2 or more blocks every cell in the row; 0 or 1 allows editing.
        If drF.Item("iLocked") > 1 Then
            e.Cancel = True
            Exit Sub
        End If
        Select Case dgvItemF.FocusedColumn.Name
            Case "QtyUM", "QtyUM1", "QtyUM2"
                ' Scale rows keep all four quantity cells read-only, which matches the skip in
                ' CellValueChanged.
                If drF("IsScale") Then e.Cancel = True
            Case "QtyUM3"
                If drF("IsScale") Then e.Cancel = True
            Case "LocalID"
                ' The location lookup is narrowed to the row's own store only. The S grid also
                ' allows a blank store.
                CType(dgvItemF.Columns("LocalID").ColumnEdit, JS_SearchX).Filter = New DevExpress.Data.Filtering.InOperator("StoreID", New String() {drF("StoreID")})
            Case "AbcID"
                CType(dgvItemF.Columns("AbcID").ColumnEdit, JS_SearchX).Filter = New DevExpress.Data.Filtering.InOperator("ItemID", New String() {drF.Item("FItemID")})

        End Select
    End Sub
#End Region
#Region "Event Item S"

    ''' <summary>
    ''' Layout is loaded first, so the behaviour and column settings below are applied after any
    ''' saved layout.
    ''' </summary>
    Private Sub GridS()
        dgcItemS.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID + "S"
            .GridView = dgvItemS
            .Layout()
        End With
        With dgvItemS
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
            .Columns("FItemID").MinWidth = 150
            .Columns("UMID3").Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
            .Columns("UMID2").Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
            .Columns("UMID1").Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
        End With
        ' The store list offers only stores whose iStore is 0 or 1.
        With New CL_cmbStoreList
            .IsAllow = True
            .ComboX = TryCast(dgvItemS.Columns("StoreID").ColumnEdit, JS_ComboX)
            .DataSet(JS_Linq2Table((From row As DataRow In JS_dtStore Where New Integer() {0, 1}.Contains(row.Field(Of Byte)("iStore")) Select row), JS_dtStore))
        End With
        With New CL_cmbAccountList
            .ComboX = TryCast(dgvItemS.Columns("IvmAcctID").ColumnEdit, JS_ComboX)
            ' The IvmAcctID list shows only accounts with iAccount 5, and the OffAcctID list shows
            ' only account numbers starting with "621".
            .DataSet(JS_Linq2Table((From row In JS_dtAcct Where row.Field(Of Byte)("iAccount") = 5 Select row), JS_dtAcct))
        End With
        With New CL_cmbAccountList
            .ComboX = TryCast(dgvItemS.Columns("OffAcctID").ColumnEdit, JS_ComboX)
            .DataSet(JS_Linq2Table((From row In JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("621") Select row), JS_dtAcct))
        End With
        With New CL_slkProjList
            .SearchX = TryCast(dgvItemS.Columns("ProjID").ColumnEdit, JS_SearchX)
            ' Project and cost lists get copies of the shared tables, so the editors do not bind
            ' to JS_dtProj or JS_dtCost directly.
            .DataSet(JS_dtProj.Copy)
        End With
        With New CL_slkJobList
            .SearchX = TryCast(dgvItemS.Columns("JobID").ColumnEdit, JS_SearchX)
            .DataSet(JS_Linq2Table((From row In JS_dtJob Where row.Field(Of Boolean)("IsProduct") Select row), JS_dtJob))
        End With
        With New CL_slkCostList
            .SearchX = TryCast(dgvItemS.Columns("CostID").ColumnEdit, JS_SearchX)
            .DataSet(JS_dtCost.Copy)
        End With
    End Sub

''' <summary>
''' Returns True unless a required cell is blank on a scrap row of List.ItemFData. On failure it
''' switches to pageS.
''' </summary>
Private Function IsCheckItemS() As Boolean
        dgvItemS.ErrorReset()
        IsCheckItemS = True
        With List.ItemFData
            For i As Integer = 0 To .Rows.Count - 1
                ' Errors are cleared on every row before any skip, so the table's HasErrors
                ' reflects only this pass.
                .Rows(i).ClearErrors()
                If Not .Rows(i).Item("IsScrap") Then Continue For
                If .Rows(i).Item("iItem") = 0 Then Continue For
                ' A blank trailing row counts as the grid's empty new row and is ignored. With
                ' three rows, a blank FItemID is flagged on row 2 but not on row 3.
                If .Rows(i).Item("FItemID").Equals("") AndAlso i = .Rows.Count - 1 Then Continue For
                If .Rows(i).Item("FItemID").Equals("") Then .Rows(i).SetColumnError("FItemID", "Ô (Cell) này bắt buộc nhập.")
                ' Columns with a missing value are made visible so the error marker can be seen.
                If .Rows(i).Item("StoreID").Equals("") Then .Rows(i).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.") : dgvItemS.Columns("StoreID").Visible = True
                If .Rows(i).Item("IvmAcctID").Equals("") Then .Rows(i).SetColumnError("IvmAcctID", "Ô (Cell) này bắt buộc nhập.") : dgvItemS.Columns("IvmAcctID").Visible = True
                If .Rows(i).Item("OffAcctID").Equals("") Then .Rows(i).SetColumnError("OffAcctID", "Ô (Cell) này bắt buộc nhập.") : dgvItemS.Columns("OffAcctID").Visible = True
                If .Rows(i).HasErrors Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            If .HasErrors Then tabDetail.SelectedTabPage = pageS : Return False
        End With
    End Function

    ''' <summary>
    ''' Opens the lot-balance dialog for the focused row's item, using the branch and data type from
    ''' the form's combos. CByte fails if cmbiData.Text is not a number from 0 to 255.
    ''' </summary>
    Private Sub dgvItemS_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvItemS.ButtonEditClick
        Dim drS As DataRow = dgvItemS.GetFocusedDataRow
        If drS.Item("FItemID").Equals("") Then Exit Sub
        With New AP_frmLotBal
            With .List
                .IsBal = True
                .BranchID = cmbBranchID.Text
                .iData = CByte(cmbiData.Text)
                .ItemID = drS.Item("FItemID")
            End With
            .ItemName1 = drS.Item("ItemName1")
            .UMID1 = drS.Item("UMID1")
            .UMID2 = drS.Item("UMID2")
            ' A None result or no selected row leaves the row unchanged.
            If .ShowDialog = DialogResult.None Then Exit Sub
            Dim dr As DataRow = .SelectedRow
            If dr Is Nothing Then Exit Sub
            drS.Item("LotID") = dr.Item("LotID")
            drS.Item("LotNo") = dr.Item("LotNo")
            ' Setting the focused cell value puts the chosen LotNo into the active editor as well
            ' as into the DataRow.
            dgvItemS.SetFocusedValue(dr.Item("LotNo"))
        End With
    End Sub

    Private Sub dgvItemS_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItemS.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim drS As DataRow = dgvItemS.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "FItemID"
                ' The key the user chose is looked up in the column's own search editor, and
                ' defaults are copied from that item record. If the editor or the record is
                ' missing, the row is left as it was.
                Dim slk As JS_SearchX = TryCast(dgvItemS.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If slk Is Nothing Then Exit Sub
                Dim rowValues As String = dgvItemS.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim rowResult As Object = slk.GetRowByKeyValue(rowValues)
                If rowResult Is Nothing Then Exit Sub
                With drS
                    .Item("ItemName1") = rowResult("ItemName1")
                    .Item("StoreID") = rowResult("StoreID")
                    .Item("IvmAcctID") = rowResult("IvmAcctID")
                    .Item("OffAcctID") = rowResult("OffAcctID")
                    ' VAT comes from the item's VatID1, and the working unit UMID starts as UMID1.
                    .Item("VatID") = rowResult("VatID1")
                    .Item("UMID") = rowResult("UMID1")
                    .Item("UMID1") = rowResult("UMID1")
                    .Item("UMID2") = rowResult("UMID2")
                    .Item("UMID3") = rowResult("UMID3")
                    .Item("iItem") = rowResult("iItem")
                    .Item("iDecUM1") = rowResult("iDecUM1")
                    .Item("iDecUM2") = rowResult("iDecUM2")
                    .Item("iDecUM3") = rowResult("iDecUM3")
                    .Item("Factor1") = rowResult("Factor1")
                    .Item("Factor3") = rowResult("Factor3")
                    'NOTE: Trong Ds_ItemS.IGLot_Item mà ko bỏ LotNo = NULL thì ko thấy grid
                    .Item("LotID") = ""
                    ' A lot picked for the previous item no longer applies, so LotID and LotNo are
                    ' blanked.
                    .Item("LotNo") = ""
                End With
            Case "QtyUM1", "QtyUM2", "QtyUM3"
                On Error GoTo Err_Line
                If CalcMS.IsCalculating Then Exit Sub
                ' Unlike the F grid, this handler sets the flag itself so CalcMS's own writes do
                ' not re-enter.
                CalcMS.IsCalculating = True
                CalcMS.CalcQty(drS, e.Column.Name)
                dgvItemS.UpdateSummary()
Err_Line:
                ' Reached on success and on error, so the flag is always released. After an error,
                ' the summary refresh is skipped.
                CalcMS.IsCalculating = False
        End Select
    End Sub

    Private Sub dgvItemS_RowCopied(sender As Object, e As EventArgs) Handles dgvItemS.RowCopied
        ' As in the F grid, the copy loses RowID and its lock. This grid does not set the change
        ' flag here.
        With TryCast(sender, DataRow)
            .Item("RowID") = ""
            .Item("iLocked") = 0
        End With
    End Sub

    Private Sub dgvItemS_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgvItemS.ShowingEditor
        Dim drS As DataRow = dgvItemS.GetFocusedDataRow
        If drS Is Nothing Then Exit Sub
        Select Case dgvItemS.FocusedColumn.Name
            Case "LocalID"
                ' The blank entry keeps unassigned locations in the list. For example, StoreID
                ' "K01" gives the values {"", "K01"}.
                CType(dgvItemS.Columns("LocalID").ColumnEdit, JS_SearchX).Filter = New DevExpress.Data.Filtering.InOperator("StoreID", New String() {"", drS.Item("StoreID")})
            Case "AbcID"
                ' The ABC lookup shows entries for this item plus those with a blank ItemID.
                CType(dgvItemS.Columns("AbcID").ColumnEdit, JS_SearchX).Filter = New DevExpress.Data.Filtering.InOperator("ItemID", New String() {"", drS.Item("FItemID")})
        End Select
    End Sub
#End Region
End Class
