' Handles the order form's detail grids: the F grid, the S grid and the M grid (dgvItemF,
' dgvItemS, dgvItemM). Choosing an item in FItemID copies its attributes from the lookup combo's
' data source row. A quantity edit goes to QtyCalc.CalcQty, and QtyCalc.IsCalculating keeps it
' from running twice at once. GridS and GridM set up layout, editing options and filtered lookup
' combos, and IsCheckItemS and IsCheckItemM mark missing required cells before a save. The
' handlers share iStatus as an edit gate and List.IsChangeF as the changed flag. Option Compare
' Text makes the Select Case column-name matches case-insensitive; the .Equals("") checks are not
' affected.
Option Compare Text

Imports Welvotro.Libs
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Export

Partial Public Class MM_frmOrder
    Inherits Welvotro.Libs.JS_Form

#Region "FItemF"
    Private Sub dgvItemF_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItemF.CellValueChanged
        ' Nothing is copied or recalculated while iStatus is 1 or less. The same gate guards the S
        ' grid handler and the Click handler.
        If iStatus <= 1 Then Exit Sub
        Dim drF As DataRow = dgvItemF.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "FItemID"
                ' The lookup is the column's own editor. If that editor is not a JS_ComboX, or the
                ' key is not in its data source, the row is left unchanged.
                Dim fk As JS_ComboX = TryCast(dgvItemF.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If fk Is Nothing Then Exit Sub
                Dim key As String = dgvItemF.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim row As Object = fk.GetDataSourceRowByKeyValue(key)
                If row Is Nothing Then Exit Sub
                ' UMID starts as the item's first unit UMID1, and VatID is filled from the
                ' lookup's VatID1 column.
                With drF
                    .Item("ItemName1") = row.Item("ItemName1")
                    .Item("StoreID") = row.Item("StoreID")
                    .Item("StageID") = row.Item("StageID")
                    .Item("VatID") = row.Item("VatID1")
                    .Item("UMID") = row.Item("UMID1")
                    .Item("UMID1") = row.Item("UMID1")
                    .Item("UMID2") = row.Item("UMID2")
                    .Item("iItem") = row.Item("iItem")
                    .Item("iDecUM1") = row.Item("iDecUM1")
                    .Item("iDecUM2") = row.Item("iDecUM2")
                    .Item("Factor1") = row.Item("Factor1")

                End With
                ' FItemAddRow runs after an item is chosen, after a quantity recalculation and
                ' from the grid Click handler.
                FItemAddRow()
                List.IsChangeF = True
            Case "QtyUM1", "QtyUM2"
                On Error GoTo ErrLine
                If QtyCalc.IsCalculating Then Exit Sub
                QtyCalc.IsCalculating = True
                ' The flag is cleared both after a normal calculation and after an error, but only
                ' a completed calculation marks the row changed; an error is reported. The early exit
                ' above leaves the flag alone because a calculation already in progress still owns
                ' it.
                QtyCalc.CalcQty(drF, e.Column.Name)
                ' Refreshes the grid totals, because CalcQty has changed values in drF.
                dgvItemF.UpdateSummary()
                FItemAddRow()
                QtyCalc.IsCalculating = False
                List.IsChangeF = True
                ' Leaving here keeps the normal path from running into ErrLine, which would show a
                ' message box.
                Exit Sub
ErrLine:
                QtyCalc.IsCalculating = False
                ' After an error the row is not marked changed. Only the error text is shown.
                XtraMessageBox.Show(Err.Description)
        End Select
    End Sub
    Private Sub dgvItemF_ButtonEditClick() Handles dgvItemF.ButtonEditClick
        ' Works on the focused row rather than on event arguments. If no data row is focused,
        ' nothing happens.
        Dim drF As DataRow = dgvItemF.GetDataRow(dgvItemF.FocusedRowHandle)
        If drF Is Nothing Then
            Exit Sub
        End If
        ' The LotNo column opens the lot-balance picker. Any other column with a button opens a
        ' remark editor on that column's own text.
        If dgvItemF.FocusedColumn.Name.Equals("LotNo") Then
            Dim ItemID As String = drF.Item("FItemID")
            ' A lot can only be picked once an item is chosen, so an empty FItemID skips the
            ' dialog.
            If ItemID.Equals("") Then Exit Sub
            Using f As New Welvotro.AP.AP_frmLotBal
            With f
                .List.BranchID = cmbBranchID.Text
                .List.iData = 1
                .List.ItemID = ItemID
                .List.IsBal = True
                .IvmAcctID = ""
                .StoreID = drF.Item("StoreID")
                .ItemName = drF.Item("ItemName1")
                .ColorID = drF.Item("FColorID")
                .SizeID = drF.Item("FSizeID")
                .UMID1 = drF.Item("UMID1")
                .UMID2 = drF.Item("UMID2")
                ' Any dialog result except None is accepted. Whether a lot is applied then depends
                ' only on SelectedRow being set.
                If .ShowDialog() <> Windows.Forms.DialogResult.None Then
                    Dim dr As DataRow = .SelectedRow
                    If dr Is Nothing Then Exit Sub
                    drF.Item("LotID") = dr.Item("LotID")
                    drF.Item("LotNo") = dr.Item("LotNo")

                    ' LotID is written only to the data row. LotNo is also pushed into the focused
                    ' cell so the grid shows it at once.
                    dgvItemF.SetFocusedValue(dr.Item("LotNo"))
                End If
            End With
            End Using
        Else
            Using f As New Welvotro.AP.AP_frmRemark
            With f
                .Remark = drF.Item(dgvItemF.FocusedColumn.Name)
                ' If the dialog is closed without OK, the cell keeps its old text.
                If Not .ShowDialog = Windows.Forms.DialogResult.OK Then Exit Sub
                dgvItemF.SetFocusedValue(.Remark)
                drF.Item(dgvItemF.FocusedColumn.Name) = .Remark
            End With
            End Using
        End If
    End Sub

    Private Sub dgvItemF_RowCopied(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvItemF.RowCopied
        List.IsChangeF = True
        ' Expects sender to be the new copied DataRow. RowID is always blanked so the copy does
        ' not carry the source row's identifier.
        Dim drF As DataRow = TryCast(sender, DataRow)
        With drF
            .Item("RowID") = ""

            ' A copy linked through MPMRowID or MRMRowID keeps the iLocked value of its source.
            ' Only an unlinked copy is unlocked. List.IsChangeF and the blank RowID apply in both
            ' cases.
            If Not JS_IsNull(drF.Item("MPMRowID"), "").Equals("") Then Exit Sub
            If Not JS_IsNull(drF.Item("MRMRowID"), "").Equals("") Then Exit Sub
            .Item("iLocked") = 0


        End With
    End Sub

    Private Sub dgvItemF_RowDeleted(ByVal sender As Object, ByVal e As DevExpress.Data.RowDeletedEventArgs) Handles dgvItemF.RowDeleted
        List.IsChangeF = True
    End Sub
    Private Sub dgvItemF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvItemF.Click
        If iStatus <= 1 Then Exit Sub
        ' An empty grid needs BefSave(1) to succeed before a row is added. If it fails, the click
        ' does nothing.
        If dgvItemF.RowCount <= 0 Then
            If Not BefSave(1) Then Exit Sub
        End If
        FItemAddRow()
    End Sub

    Private Sub dgvItemF_ShowingEditor(sender As Object, e As CancelEventArgs) Handles dgvItemF.ShowingEditor

        Dim drF As DataRow = dgvItemF.GetDataRow(dgvItemF.FocusedRowHandle)
        If drF Is Nothing Then Exit Sub
        ' Rows with iLocked 0 or below stay fully editable. For example, with iLocked = 1,
        ' focusing FColorID cancels the editor, while QtyUM1 still opens.
        If drF.Item("iLocked") <= 0 Then Exit Sub
        Select Case dgvItemF.FocusedColumn.Name
            Case "FItemID", "FColorID", "FSizeID", "AbcID", "VerID"
                e.Cancel = True
        End Select

    End Sub

#End Region
#Region "FItemS"
    Private Sub GridS()
        dgcItemS.Dock = DockStyle.Fill
        Dim gl As New JS_GridLayout()
        With gl
            ' The layout key is the menu ID plus "S", so this grid's saved layout stays apart from
            ' the M grid's, which uses "M".
            .GridID = Me.MenuAllow.MenuID & "S"
            .GridView = dgvItemS
            .GridLayout()
        End With
        With dgvItemS
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = (True)
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        ' The store list is limited to unlocked stores with iStore 0, and the item list further
        ' down to unlocked items with iItem 9.
        Dim fStoreID As JS_ComboX = TryCast(dgvItemS.Columns("StoreID").ColumnEdit, JS_ComboX)
        Dim StoreID As New CL.CL_cmbStoreList
        With StoreID
            .ComboX = fStoreID
            .IsAllow = False
            .Where = "((IsLocked=0) AND (iStore IN (0)))"
            .DataGet()
        End With

        Dim fFItemID As JS_ComboX = TryCast(dgvItemS.Columns("FItemID").ColumnEdit, JS_ComboX)
        Dim FItemID As New CL.CL_cmbItemList
        With FItemID
            .ComboX = fFItemID
            .Where = " WHERE (IsLocked=0) AND (iItem =9)"
            .DataLoad()
        End With

        Dim fFColorID As JS_ComboX = TryCast(dgvItemS.Columns("FColorID").ColumnEdit, JS_ComboX)
        Dim FColorID As New CL.CL_cmbItemColor
        With FColorID
            .ComboX = fFColorID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim fFSizeID As JS_ComboX = TryCast(dgvItemS.Columns("FSizeID").ColumnEdit, JS_ComboX)
        Dim FSizeID As New CL.CL_cmbItemSize
        With FSizeID
            .ComboX = fFSizeID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim fAbcID As JS_ComboX = TryCast(dgvItemS.Columns("AbcID").ColumnEdit, JS_ComboX)
        Dim AbcID As New CL.CL_cmbItemAbc
        With AbcID
            .ComboX = fAbcID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Checks only rows of List.ItemFData whose IsScrap is true. Every row's errors are cleared
    ''' first, so the table's HasErrors at the end reflects scrap rows alone.
    ''' </summary>
    Private Function IsCheckItemS() As Boolean
        IsCheckItemS = True
        dgvItemS.ErrorReset()
        With List.ItemFData
            For I = 0 To .Rows.Count - 1
                .Rows(I).ClearErrors()
                If Not .Rows(I).Item("IsScrap") Then Continue For
                ' A blank FItemID is allowed only on the last row. For example, with three scrap
                ' rows, a blank row 2 is skipped, but a blank row 1 gets a cell error.
                If .Rows(I).Item("FItemID").Equals("") AndAlso I = .Rows.Count - 1 Then Continue For
                If .Rows(I).Item("FItemID").Equals("") Then
                    .Rows(I).SetColumnError("FItemID", "Ô (Cell) này bắt buộc nhập.")
                End If
                If .Rows(I).Item("StoreID").Equals("") Then
                    .Rows(I).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    ' A hidden StoreID column is made visible so the user can see the error mark.
                    dgvItemS.Columns("StoreID").Visible = True
                End If

                If .Rows(I).HasErrors Then .Rows(I).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            ' On failure the S tab page is selected so the marked rows are in view.
            If .HasErrors Then
                IsCheckItemS = False
                tabDetail.SelectedTabPage = pageS
            End If
        End With

    End Function

    ''' <summary>
    ''' Copies the same item attributes as the F grid, but it does not call FItemAddRow and does not
    ''' set List.IsChangeF.
    ''' </summary>
    Private Sub dgvItemS_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItemS.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim drF As DataRow = dgvItemS.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "FItemID"
                Dim fk As JS_ComboX = TryCast(dgvItemS.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If fk Is Nothing Then Exit Sub
                Dim key As String = dgvItemS.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim row As Object = fk.GetDataSourceRowByKeyValue(key)
                If row Is Nothing Then Exit Sub
                With drF
                    .Item("ItemName1") = row.Item("ItemName1")
                    .Item("StoreID") = row.Item("StoreID")
                    .Item("StageID") = row.Item("StageID")
                    .Item("VatID") = row.Item("VatID1")
                    .Item("UMID") = row.Item("UMID1")
                    .Item("UMID1") = row.Item("UMID1")
                    .Item("UMID2") = row.Item("UMID2")
                    .Item("iItem") = row.Item("iItem")
                    .Item("iDecUM1") = row.Item("iDecUM1")
                    .Item("iDecUM2") = row.Item("iDecUM2")
                    .Item("Factor1") = row.Item("Factor1")

                End With
            Case "QtyUM1", "QtyUM2"
                On Error GoTo ErrLine
                If QtyCalc.IsCalculating Then Exit Sub
                QtyCalc.IsCalculating = True
                QtyCalc.CalcQty(drF, e.Column.Name)
                dgvItemS.UpdateSummary()
' ErrLine is reached both after UpdateSummary and after an error. The flag is cleared either way,
' and no message is shown.
ErrLine:
                QtyCalc.IsCalculating = False
        End Select
    End Sub
    Private Sub dgvItemS_ShowingEditor(sender As Object, e As CancelEventArgs) Handles dgvItemS.ShowingEditor

        Dim drF As DataRow = dgvItemS.GetDataRow(dgvItemS.FocusedRowHandle)
        If drF Is Nothing Then Exit Sub
        ' Locked rows here block the same identity columns as the F grid, except VerID.
        If drF.Item("iLocked") <= 0 Then Exit Sub
        Select Case dgvItemS.FocusedColumn.Name
            Case "FItemID", "FColorID", "FSizeID", "AbcID"
                e.Cancel = True
        End Select

    End Sub

    ''' <summary>
    ''' Unlike the F grid, every copy is unlocked whatever its links are, and List.IsChangeF is not
    ''' set.
    ''' </summary>
    Private Sub dgvItemS_RowCopied(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvItemS.RowCopied
        Dim drF As DataRow = TryCast(sender, DataRow)
        With drF
            .Item("RowID") = ""
            .Item("iLocked") = 0

        End With
    End Sub

#End Region
#Region "ItemM"
    Private Sub GridM()
        dgcItemM.Dock = DockStyle.Fill
        Dim gl As New JS_GridLayout()
        With gl
            ' The layout key ends in "M". Stores are limited to iStore 0, 6 and 7, and items to
            ' iItem 2, 7 and 9, all unlocked.
            .GridID = Me.MenuAllow.MenuID & "M"
            .GridView = dgvItemM
            .GridLayout()
        End With
        With dgvItemM
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = (True)
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
        Dim fStoreID As JS_ComboX = TryCast(dgvItemM.Columns("StoreID").ColumnEdit, JS_ComboX)
        Dim StoreID As New CL.CL_cmbStoreList

        With StoreID
            .ComboX = fStoreID
            .IsAllow = False
            .Where = "((IsLocked=0) AND (iStore IN (0,6,7)))"
            .DataGet()
        End With

        Dim fMItemID As JS_ComboX = TryCast(dgvItemM.Columns("MItemID").ColumnEdit, JS_ComboX)
        Dim MItemID As New CL.CL_cmbItemList
        With MItemID
            .ComboX = fMItemID
            .Where = " WHERE (IsLocked=0) AND (iItem  IN (2,7,9))"
            .DataLoad()
        End With

        Dim fMColorID As JS_ComboX = TryCast(dgvItemM.Columns("MColorID").ColumnEdit, JS_ComboX)
        Dim MColorID As New CL.CL_cmbItemColor
        With MColorID
            .ComboX = fMColorID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim fMSizeID As JS_ComboX = TryCast(dgvItemM.Columns("MSizeID").ColumnEdit, JS_ComboX)
        Dim MSizeID As New CL.CL_cmbItemSize
        With MSizeID
            .ComboX = fMSizeID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' The local is named fAbcID, but it holds the editor of the MAbcID column.
        Dim fAbcID As JS_ComboX = TryCast(dgvItemM.Columns("MAbcID").ColumnEdit, JS_ComboX)
        Dim MAbcID As New CL.CL_cmbItemAbc
        With MAbcID
            .ComboX = fAbcID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

    End Sub
    Private Function IsCheckItemM() As Boolean
        IsCheckItemM = True
        dgvItemM.ErrorReset()
        ' AcceptChanges commits every pending edit in ItemMData before the scan. Row states become
        ' Unchanged and rows marked deleted are removed, so they are not checked.
        List.ItemMData.AcceptChanges()
        With List.ItemMData
            For I = 0 To .Rows.Count - 1
                .Rows(I).ClearErrors()

                ' Unlike the S check, every row is checked, so a blank trailing row also gets a
                ' MItemID error.
                If .Rows(I).Item("MItemID").Equals("") Then
                    .Rows(I).SetColumnError("MItemID", "Ô (Cell) này bắt buộc nhập.")
                End If
                If .Rows(I).Item("StoreID").Equals("") Then
                    .Rows(I).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemM.Columns("StoreID").Visible = True
                End If

                If .Rows(I).HasErrors Then .Rows(I).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            ' If any row was marked, the check fails and the M tab page is brought forward.
            If .HasErrors Then
                IsCheckItemM = False
                tabDetail.SelectedTabPage = pageM
            End If
        End With

    End Function

#End Region
End Class
