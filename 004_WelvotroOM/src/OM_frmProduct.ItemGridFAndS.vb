' Handles editing of two detail grids on the product form: the F grid (dgvItemF) and the S grid
' (dgvItemS). Lot cells open the AP_frmLotBal picker and write the chosen LotID and LotNo back
' into the focused row, and quantity edits go through CalcF or CalcMS, which are guarded by an
' IsCalculating flag that each handler clears afterwards. Changes to the F grid set
' List.IsChangeF. GridS sets up the S grid's layout and lookup lists, and IsCheckItemS checks the
' scrap rows of List.ItemFData, then switches to pageS when any row fails. Option Compare Text
' makes = comparisons case-insensitive, but the .Equals calls below compare exactly.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.AP

Partial Public Class OM_frmProduct
    Inherits JS_Form

    Private Sub dgvItemF_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvItemF.ButtonEditClick
        ' GetDataRow returns Nothing when the focus is not on a data row, such as a group row, so
        ' the handler stops there.
        Dim iFocusRow As DataRow = dgvItemF.GetDataRow(dgvItemF.FocusedRowHandle)
        If iFocusRow Is Nothing Then Exit Sub

        ' The LotNo button opens the lot balance picker; a button in any other column opens a
        ' remark editor for that cell's own text.
        If dgvItemF.FocusedColumn.Name.Equals("LotNo") Then
            ' With no item there is no balance to list, so the picker is not opened.
            If iFocusRow("FItemID").Equals("") Then Exit Sub

            With New AP_frmLotBal
                With .List
                    .IsBal = True
                    .BranchID = cmbBranchID.Text
                    .iData = cmbiData.Text
                    .ItemID = iFocusRow("FItemID")
                End With
                .ItemName1 = iFocusRow("ItemName1")
                .UMID1 = iFocusRow("UMID1")
                .UMID2 = iFocusRow("UMID2")
                ' Any result other than DialogResult.None (0) goes on, and a missing SelectedRow
                ' then stops the write-back instead.
                If .ShowDialog <> 0 Then
                    Dim _iRow As DataRow = .SelectedRow
                    If _iRow Is Nothing Then Exit Sub

                    ' LotID is kept next to the shown LotNo, and SetFocusedValue pushes the text
                    ' into the open editor so the visible cell matches the row.
                    iFocusRow("LotID") = _iRow("LotID")
                    iFocusRow("LotNo") = _iRow("LotNo")
                    dgvItemF.SetFocusedValue(_iRow("LotNo"))
                End If
            End With
        Else
            With New AP_Remark
                .Remark = iFocusRow(dgvItemF.FocusedColumn.Name)
                If .ShowDialog = DialogResult.OK Then
                    dgvItemF.SetFocusedValue(.Remark)
                    iFocusRow(dgvItemF.FocusedColumn.Name) = .Remark
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' A double-click on IdentityID opens the packing list, but only when iStatus is exactly 1,
    ''' adding is allowed, cmbiClosed is 0, and the row is its own R item with IdentityID and
    ''' SOMRowID filled.
    ''' </summary>
    Private Sub dgvItemF_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvItemF.RowCellClick
        If e.Clicks <> 2 Then Exit Sub
        If iStatus <> 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        If Not MenuAllow.IsAdd Then Exit Sub
        If Not e.Column.Name.Equals("IdentityID") Then Exit Sub
        If CByte(cmbiClosed.Text) > 0 Then Exit Sub

        Dim iRow As DataRow = dgvItemF.GetDataRow(e.RowHandle)
        If Not iRow("RItemID").Equals(iRow("FItemID")) Then Exit Sub
        If iRow("IdentityID").Equals("") Then Exit Sub
        If iRow("SOMRowID").Equals("") Then Exit Sub

        With New SS.SS_frmPackingList
            ' The packing list gets this form's permissions, with its EntryID set to the row's
            ' IdentityID.
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.EntryID = iRow("IdentityID")
            .ShowDialog()
        End With

    End Sub

    ''' <summary>
    ''' Recalculates an F row after a quantity, unit, cost or VAT cell changes; this is skipped
    ''' entirely while iStatus is 1 or lower.
    ''' </summary>
    Private Sub dgvItemF_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItemF.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim iRow As DataRow = dgvItemF.GetDataRow(e.RowHandle)

        Select Case e.Column.Name
            Case "QtyUM1", "QtyUM2", "QtyUM3"
                ' Any error in the calculation jumps to Thoat, which still refreshes summaries and
                ' clears IsCalculating, so the flag is not left set.
                On Error GoTo Thoat
                ' When a calculation is already running, values written back by it return here
                ' without reaching Thoat. They neither clear the flag nor mark the grid changed.
                If CalcF.IsCalculating Then Exit Sub
                ' Scale rows skip recalculation from the three unit quantities, but still
                ' recalculate on UMID, QtyUM, cost and VAT changes.
                If CBool(iRow("IsScale")) Then Exit Sub
                CalcF.CalcQty(iRow, e.Column.Name)
            Case "UMID", "QtyUM", "CostOM", "AmtBefVat", "VatID", "AmtOfVat"
                On Error GoTo Thoat
                If CalcF.IsCalculating Then Exit Sub
                CalcF.CalcQty(iRow, e.Column.Name)
        End Select

' Reached by falling out of the Select or by an error raised after an On Error line.
Thoat:
        dgvItemF.UpdateSummary()
        CalcF.IsCalculating = False

        ' Only the three unit-quantity columns mark F as changed. For example, a QtyUM1 edit on a
        ' scale row exits at the IsScale check, so it never gets here.
        If {"QtyUM1", "QtyUM2", "QtyUM3"}.Contains(e.Column.Name) Then List.IsChangeF = True

    End Sub

    ''' <summary>
    ''' The sender is the copied DataRow. RowID is cleared so the copy is a new row, and iLocked is
    ''' reset to 0 so ShowingEditor lets it be edited.
    ''' </summary>
    Private Sub dgvItemF_RowCopied(sender As Object, e As EventArgs) Handles dgvItemF.RowCopied
        With TryCast(sender, DataRow)
            .Item("RowID") = ""
            .Item("iLocked") = 0
        End With
        List.IsChangeF = True
    End Sub

    Private Sub dgvItemF_RowDeleted(sender As Object, e As DevExpress.Data.RowDeletedEventArgs) Handles dgvItemF.RowDeleted
        List.IsChangeF = True
    End Sub

    ''' <summary>
    ''' Blocks the editor for rows with iLocked above 1, and for quantities on scale rows.
    ''' </summary>
    Private Sub dgvItemF_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgvItemF.ShowingEditor
        Dim iFocusRow As DataRow = dgvItemF.GetDataRow(dgvItemF.FocusedRowHandle)
        If iFocusRow Is Nothing Then Exit Sub

        If iFocusRow("iLocked") > 1 Then
            e.Cancel = True
        Else
            Select Case dgvItemF.FocusedColumn.Name
                Case "QtyUM", "QtyUM1", "QtyUM2", "QtyUM3"
                    If CBool(iFocusRow("IsScale")) Then e.Cancel = True
                Case "LocalID"
                    ' The column editor is one shared repository item for all rows, so its filter
                    ' is reset to the focused row's StoreID each time an editor opens.
                    Dim iSearch As JS_SearchX = TryCast(dgvItemF.Columns("LocalID").ColumnEdit, JS_SearchX)
                    iSearch.Filter = New DevExpress.Data.Filtering.InOperator("StoreID", {CStr(iFocusRow("StoreID"))})
                Case "AbcID"
                    Dim iSearch As JS_SearchX = TryCast(dgvItemF.Columns("AbcID").ColumnEdit, JS_SearchX)
                    ' AbcID choices are limited to those of the row's FItemID.
                    iSearch.Filter = New DevExpress.Data.Filtering.InOperator("ItemID", {CStr(iFocusRow("FItemID"))})
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Docks the S grid, restores its saved layout under the MenuID plus "S", and fills the lookup
    ''' editors of its columns.
    ''' </summary>
    Private Sub GridS()
        dgcItemS.Dock = DockStyle.Fill

        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "S"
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
        End With

        '- Kho
        With New CL.CL_cmbStoreList
            .IsAllow = True
            .ComboX = TryCast(dgvItemS.Columns("StoreID").ColumnEdit, JS_ComboX)
            ' Only stores whose iStore is 0, 1, 6 or 7 are offered.
            .DataSet(JS_dtStore.AsEnumerable.Where(Function(row) {0, 1, 6, 7}.Contains(row.Field(Of Byte)("iStore"))).Select(Function(row) row).JS_Linq2Table(JS_dtStore))
        End With

        '- TK tồn kho
        With New CL.CL_cmbAccountList
            .ComboX = TryCast(dgvItemS.Columns("IvmAcctID").ColumnEdit, JS_ComboX)
            ' Inventory accounts are those with iAccount equal to 5.
            .DataSet(JS_dtAcct.AsEnumerable.Where(Function(row) row.Field(Of Byte)("iAccount") = 5).Select(Function(row) row).JS_Linq2Table(JS_dtAcct))
        End With

        '- TK đối ứng
        With New CL.CL_cmbAccountList
            .ComboX = TryCast(dgvItemS.Columns("OffAcctID").ColumnEdit, JS_ComboX)
            ' Offset accounts are limited to AccountID values beginning with "621".
            .DataSet(JS_dtAcct.AsEnumerable.Where(Function(row) row.Field(Of String)("AccountID").StartsWith("621")).Select(Function(row) row).JS_Linq2Table(JS_dtAcct))
        End With

        '- Dự án
        With New CL.CL_slkProjList
            .SearchX = TryCast(dgvItemS.Columns("ProjID").ColumnEdit, JS_SearchX)
            ' Copy gives the editor its own DataTable, separate from the shared JS_dtProj.
            .DataSet(JS_dtProj.Copy)
        End With

        '- Cong trinh
        With New CL.CL_slkJobList
            .SearchX = TryCast(dgvItemS.Columns("JobID").ColumnEdit, JS_SearchX)
            ' Only jobs flagged IsProduct can be chosen.
            .DataSet(JS_dtJob.AsEnumerable.Where(Function(row) row.Field(Of Boolean)("IsProduct")).Select(Function(row) row).JS_Linq2Table(JS_dtJob))
        End With

        '- Cost
        With New CL.CL_slkCostList
            .SearchX = TryCast(dgvItemS.Columns("CostID").ColumnEdit, JS_SearchX)
            .DataSet(JS_dtCost.Copy)
        End With

    End Sub

    ''' <summary>
    ''' Returns False when a scrap row in List.ItemFData lacks an item, store, inventory account or
    ''' offset account. Each missing cell gets a column error and the column is made visible so the
    ''' user can see it.
    ''' </summary>
    Private Function IsCheckItemS() As Boolean
        dgvItemS.ErrorReset()

        Dim iData As DataTable = List.ItemFData
        Dim _rtn As Boolean = True

        For r As Integer = 0 To iData.Rows.Count - 1
            ' Errors from an earlier run are cleared on every row first, including rows skipped
            ' below, so HasErrors reflects only this pass.
            iData.Rows(r).ClearErrors()

            If Not iData.Rows(r)("IsScrap") Then Continue For
            If iData.Rows(r)("iItem") = 0 Then Continue For
            ' An empty FItemID is ignored only on the last row, the blank entry row. In a
            ' three-row table, an empty item on row 1 is flagged, but on row 2 it is not.
            If iData.Rows(r)("FItemID").Equals("") AndAlso r = iData.Rows.Count - 1 Then Continue For

            If iData.Rows(r)("FItemID").Equals("") Then iData.Rows(r).SetColumnError("FItemID", "Ô (Cell) này bắt buộc nhập.")

            If iData.Rows(r)("StoreID").Equals("") Then
                iData.Rows(r).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                dgvItemS.Columns("StoreID").Visible = True
            End If
            If iData.Rows(r)("IvmAcctID").Equals("") Then
                iData.Rows(r).SetColumnError("IvmAcctID", "Ô (Cell) này bắt buộc nhập.")
                dgvItemS.Columns("IvmAcctID").Visible = True
            End If
            If iData.Rows(r)("OffAcctID").Equals("") Then
                iData.Rows(r).SetColumnError("OffAcctID", "Ô (Cell) này bắt buộc nhập.")
                dgvItemS.Columns("OffAcctID").Visible = True
            End If

            ' The row-level message makes the row show as faulty even when its failing column is
            ' scrolled out of view.
            If iData.Rows(r).HasErrors Then iData.Rows(r).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next

        If iData.HasErrors Then
            ' Brings the S page forward so the flagged rows are on screen when the save is
            ' refused.
            tabDetail.SelectedTabPage = pageS
            _rtn = False
        End If

        Return _rtn
    End Function

    ''' <summary>
    ''' Any button editor in the S grid opens the lot picker for the focused row's item. The result
    ''' is written back the same way as on the F grid.
    ''' </summary>
    Private Sub dgvItemS_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvItemS.ButtonEditClick
        Dim iFocusRow As DataRow = dgvItemS.GetDataRow(dgvItemS.FocusedRowHandle)
        If iFocusRow("FItemID").Equals("") Then Exit Sub

        With New AP_frmLotBal
            With .List
                .IsBal = True
                .BranchID = cmbBranchID.Text
                .iData = cmbiData.Text
                .ItemID = iFocusRow("FItemID")
            End With
            .ItemName1 = iFocusRow("ItemName1")
            .UMID1 = iFocusRow("UMID1")
            .UMID2 = iFocusRow("UMID2")
            If .ShowDialog <> 0 Then
                Dim _iRow As DataRow = .SelectedRow
                If _iRow Is Nothing Then Exit Sub

                iFocusRow("LotID") = _iRow("LotID")
                iFocusRow("LotNo") = _iRow("LotNo")
                dgvItemS.SetFocusedValue(_iRow("LotNo"))
            End If
        End With

    End Sub

    Private Sub dgvItemS_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItemS.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim iRow As DataRow = dgvItemS.GetDataRow(e.RowHandle)

        Select Case e.Column.Name
            ' A new item copies its defaults from the lookup row: name, store, both accounts, VAT
            ' from VatID1, and UMID1 as the working unit, along with the decimals and factors.
            Case "FItemID"
                Dim iSearch As JS_SearchX = TryCast(dgvItemS.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If iSearch Is Nothing Then Exit Sub
                Dim iValue As String = dgvItemS.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim iBackRow As Object = iSearch.GetRowByKeyValue(iValue)
                If iBackRow Is Nothing Then Exit Sub

                With iRow
                    .Item("ItemName1") = iBackRow.Item("ItemName1")
                    .Item("StoreID") = iBackRow.Item("StoreID")
                    .Item("IvmAcctID") = iBackRow.Item("IvmAcctID")
                    .Item("OffAcctID") = iBackRow.Item("OffAcctID")

                    .Item("VatID") = iBackRow.Item("VatID1")
                    .Item("UMID") = iBackRow.Item("UMID1")
                    .Item("UMID1") = iBackRow.Item("UMID1")
                    .Item("UMID2") = iBackRow.Item("UMID2")
                    .Item("UMID3") = iBackRow.Item("UMID3")

                    .Item("iItem") = iBackRow.Item("iItem")
                    .Item("iDecUM1") = iBackRow.Item("iDecUM1")
                    .Item("iDecUM2") = iBackRow.Item("iDecUM2")
                    .Item("iDecUM3") = iBackRow.Item("iDecUM3")
                    .Item("Factor1") = iBackRow.Item("Factor1")
                    .Item("Factor3") = iBackRow.Item("Factor3")

                    ' Lot fields are cleared because a lot chosen earlier belongs to the previous
                    ' item.
                    .Item("LotID") = ""
                    .Item("LotNo") = ""
                End With
            Case "QtyUM1", "QtyUM2", "QtyUM3"
                On Error GoTo Thoat
                If CalcMS.IsCalculating Then Exit Sub
                ' This handler sets the flag itself before CalcMS runs, so cell changes raised by
                ' the calculation return at the check above.
                CalcMS.IsCalculating = True
                CalcMS.CalcQty(iRow, e.Column.Name)
                dgvItemS.UpdateSummary()
' Both normal completion and errors pass this label, so IsCalculating is always reset after a
' calculation that started here.
Thoat:
                CalcMS.IsCalculating = False
        End Select

    End Sub

End Class
