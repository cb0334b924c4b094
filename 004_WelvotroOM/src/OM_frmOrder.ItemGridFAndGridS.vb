' Validates and edits the finished-item detail grid (dgbItemF) of an order form, and sets up the S
' item grid (dgvItemS). IsCheckItemF walks List.ItemFData, marks bad cells and rows, reveals the
' offending columns and returns False so the caller can stop. The grid handlers fill item
' attributes from the lookup editor when FItemID changes, pass quantity and amount edits to CalcF
' under its IsCalculating flag, and open the date, lot and remark dialogs. They set List.IsChangeF
' on FItemID and quantity edits, on row copies and on deletions. ShowingEditor blocks edits on
' locked rows according to iLocked and FrameID. Option Compare Text makes the = and <> string
' tests here case-insensitive, such as the FrameID checks, but it does not affect the .Equals
' calls.
Option Compare Text

Imports Welvotro.Libs
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Data.Filtering
Imports Welvotro.MM
Imports Welvotro.AP
Imports Welvotro.FR

Partial Public Class OM_frmOrder
    Inherits Libs.JS_Form

    ''' <summary>
    ''' Starts as True and is set to False on an empty grid or when any row ends up with an error,
    ''' switching to pageF so the user sees the problem.
    ''' </summary>
    Private Function IsCheckItemF() As Boolean
        IsCheckItemF = True

        ' Earlier grid errors are reset and row states committed; each row's own errors are
        ' cleared again in the loop, so HasErrors reflects only this pass.
        dgbItemF.ErrorReset()
        List.ItemFData.AcceptChanges()

        ' With no rows, a two-language message goes to the action bar and the check fails at once.
        If dgbItemF.RowCount <= 0 Then
            JS_Common.JS_Msg.Msg1 = "Anh/Chị chưa nhập Sản phẩm cần sản xuất."
            JS_Common.JS_Msg.Msg2 = "Please input detail data"
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            tabDetail.SelectedTabPage = pageF
            Return False
        End If

        With List.ItemFData
            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()

                ' Scrap rows are exempt from every check below.
                If CBool(.Rows(i).Item("IsScrap")) = True Then Continue For
                ' An empty FItemID is tolerated only on the last row, so a trailing blank entry
                ' row does not fail; an empty FItemID on any earlier row is flagged just below.
                If .Rows(i).Item("FItemID").Equals("") AndAlso i = .Rows.Count - 1 Then
                    Continue For
                End If

                If .Rows(i).Item("FItemID").Equals("") Then .Rows(i).SetColumnError("FItemID", "Ô (Cell) này bắt buộc nhập.")

                If .Rows(i).Item("UMID").Equals("") Then
                    .Rows(i).SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")
                    CType(Me.dgbItemF.Columns("UMID"), DevExpress.XtraGrid.Columns.GridColumn).Visible = True
                End If

                If .Rows(i).Item("StoreID").Equals("") Then
                    .Rows(i).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    CType(Me.dgbItemF.Columns("StoreID"), DevExpress.XtraGrid.Columns.GridColumn).Visible = True
                End If
                If .Rows(i).Item("VatID").Equals("") Then
                    .Rows(i).SetColumnError("VatID", "Ô (Cell) này bắt buộc nhập.")
                    CType(Me.dgbItemF.Columns("VatID"), DevExpress.XtraGrid.Columns.GridColumn).Visible = True
                End If

                ' Zero or a negative unit-1 quantity is an error, and the column is made visible
                ' so the marked cell can be seen.
                If .Rows(i).Item("QtyUM1") <= 0 Then
                    .Rows(i).SetColumnError("QtyUM1", "Ô (Cell) này bắt buộc nhập.")
                    CType(Me.dgbItemF.Columns("QtyUM1"), DevExpress.XtraGrid.Columns.GridColumn).Visible = True
                End If
                ' A negative product means the two quantities have opposite signs, e.g. QtyUM1 = 5
                ' and QtyUM2 = -2 gives -10, so both cells are flagged; a zero in either passes.
                If .Rows(i).Item("QtyUM1") * .Rows(i).Item("QtyUM2") < 0 Then
                    .Rows(i).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .Rows(i).SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
                End If
                If .Rows(i).Item("QtyUM1") * .Rows(i).Item("QtyUM3") < 0 Then
                    .Rows(i).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .Rows(i).SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
                End If
                ' When the processing unit is the same as unit 1, the quantities must match
                ' exactly, e.g. QtyUM 10 against QtyUM1 9.5 flags both cells.
                If .Rows(i).Item("UMID").Equals(.Rows(i).Item("UMID1")) Then
                    If .Rows(i).Item("QtyUM") <> .Rows(i).Item("QtyUM1") Then
                        .Rows(i).SetColumnError("QtyUM", "Số lượng ĐVT gia công <> Số lượng ĐVT 1.")
                        .Rows(i).SetColumnError("QtyUM1", "Số lượng ĐVT gia công <> Số lượng ĐVT 1.")

                        CType(Me.dgbItemF.Columns("QtyUM"), DevExpress.XtraGrid.Columns.GridColumn).Visible = True
                        CType(Me.dgbItemF.Columns("QtyUM1"), DevExpress.XtraGrid.Columns.GridColumn).Visible = True
                    End If
                End If
                If .Rows(i).Item("UMID").Equals(.Rows(i).Item("UMID2")) Then
                    If .Rows(i).Item("QtyUM") <> .Rows(i).Item("QtyUM2") Then
                        .Rows(i).SetColumnError("QtyUM", "Số lượng ĐVT gia công <> Số lượng ĐVT 2.")
                        .Rows(i).SetColumnError("QtyUM2", "Số lượng ĐVT gia công <> Số lượng ĐVT 2.")

                        CType(Me.dgbItemF.Columns("QtyUM"), DevExpress.XtraGrid.Columns.GridColumn).Visible = True
                        CType(Me.dgbItemF.Columns("QtyUM2"), DevExpress.XtraGrid.Columns.GridColumn).Visible = True
                    End If
                End If

                ' Counted in whole days, a DateTime2 one day before the order date gives -1 and
                ' fails; the same day gives 0 and passes.
                If DateDiff(DateInterval.Day, cldOrderDate.DateTime, .Rows(i).Item("DateTime2")) < 0 Then
                    .Rows(i).SetColumnError("DateTime2", "Thời hạn sản xuất phải >= Ngày lập ĐĐGC.")
                    CType(Me.dgbItemF.Columns("DateTime2"), DevExpress.XtraGrid.Columns.GridColumn).Visible = True
                End If

                ' The row-level text makes the grid mark the whole row, not just the cells.
                If .Rows(i).HasErrors Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next

            ' The table reports errors if any row has one.
            If .HasErrors Then
                IsCheckItemF = False
                tabDetail.SelectedTabPage = pageF
            End If
        End With

    End Function

#Region "Form Item F: Grid Events"
    Private Sub dgbItemF_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) _
    Handles dgbItemF.CellValueChanged
        ' Edits are processed only while iStatus is above 1; cleared cells (DBNull) are ignored.
        If iStatus <= 1 Then Exit Sub
        Dim dRow As DataRow = dgbItemF.GetDataRow(e.RowHandle)
        If dRow(e.Column.Name) Is DBNull.Value Then Exit Sub

        Select Case e.Column.Name
            Case "FItemID"
                ' The chosen FItemID key is resolved through the column's JS_SearchX editor, and
                ' that source row supplies name, stage, store, VAT (from VatID1), units, decimal
                ' counts and factors. If there is no editor or no match, nothing is copied.
                Dim SearchF As Libs.JS_SearchX = TryCast(Me.dgbItemF.Columns(e.Column.Name).ColumnEdit, Libs.JS_SearchX)
                If SearchF Is Nothing Then Exit Sub
                Dim KeyID As String = dgbItemF.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim DataRow As Object = SearchF.GetRowByKeyValue(KeyID)
                If DataRow Is Nothing Then Exit Sub
                With dRow
                    .Item("ItemName1") = DataRow.Item("ItemName1")
                    .Item("StageID") = DataRow.Item("StageID")
                    .Item("StoreID") = DataRow.Item("StoreID")
                    .Item("VatID") = DataRow.Item("VatID1")
                    .Item("UMID") = DataRow.Item("UMID")
                    .Item("UMID1") = DataRow.Item("UMID1")
                    .Item("UMID2") = DataRow.Item("UMID2")
                    .Item("UMID3") = DataRow.Item("UMID3")

                    .Item("iItem") = DataRow.Item("iItem")
                    .Item("iDecUM") = DataRow.Item("iDecUM")
                    .Item("iDecUM1") = DataRow.Item("iDecUM1")
                    .Item("iDecUM2") = DataRow.Item("iDecUM2")
                    .Item("iDecUM3") = DataRow.Item("iDecUM3")

                    .Item("Factor") = DataRow.Item("Factor")
                    .Item("Factor1") = DataRow.Item("Factor1")
                    .Item("Factor3") = DataRow.Item("Factor3")
                End With
                FItemAddRow()
                List.IsChangeF = True

            Case "UMID", "QtyUM", "QtyUM1", "QtyUM2", "QtyUM3", "CostOM", "AmtBefVat", "VatID", "AmtOfVat"
                ' Any error in the calculation jumps to ErrorHandle. The normal path also falls
                ' through to it, so IsCalculating is reset either way.
                On Error GoTo ErrorHandle
                ' A call arriving while a calculation is already running returns without touching
                ' the flag, which stays owned by the running call.
                If CalcF.IsCalculating Then Exit Sub
                CalcF.IsCalculating = True
                CalcF.CalcQty(dRow, e.Column.Name)
                dgbItemF.UpdateSummary()
                FItemAddRow()
ErrorHandle:
                CalcF.IsCalculating = False
                ' Only quantity edits mark the detail as changed; price, amount and VAT edits do
                ' not set the flag here.
                If e.Column.Name.StartsWith("QtyUM") Then List.IsChangeF = True

            ' Changing DateTime2 carries the same value into DateTime1.
            Case "DateTime2" 'Xử lý lùi ngày cho ngày giao hàng.
                dRow.Item("DateTime1") = dRow.Item("DateTime2")

        End Select

    End Sub

    ''' <summary>
    ''' Only a left double-click on a DateTime column of a real row opens the date dialog. The order
    ''' must be at iStatus 1 with cmbiClosed showing "0", and the user needs edit rights.
    ''' </summary>
    Private Sub dgbItemF_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) _
    Handles dgbItemF.RowCellClick
        If e.Clicks <> 2 Then Exit Sub
        If iStatus <> 1 Then Exit Sub
        If cmbiClosed.Text.Equals("0") = False Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        If e.Column Is Nothing Then Exit Sub
        If MenuAllow.IsEdit = False Then Exit Sub
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        If e.Column.Name.StartsWith("DateTime") = False Then Exit Sub

        Dim dRow As DataRow = dgbItemF.GetDataRow(e.RowHandle)
        Dim frmDev As New AP_frmDevDate
        With frmDev
            ' The dialog's allowed range runs from today to the row's Deadline.
            .LtdDate1 = Today
            .LtdDate2 = dRow.Item("Deadline")

            .DevDate1 = dRow.Item("DateTime1")
            .DevDate2 = dRow.Item("DateTime2")

            .Date1Enable = True

            If .ShowDialog = DialogResult.OK Then
                dRow.Item("DateTime1") = .DevDate1
                dRow.Item("DateTime2") = .DevDate2
                ' After OK, both dates are written back before List.DevDateF processes the row.
                List.DevDateF(dRow)
            End If

        End With

    End Sub

    Private Sub dgbItemF_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) _
    Handles dgbItemF.ButtonEditClick
        Dim dRow As DataRow = dgbItemF.GetDataRow(dgbItemF.FocusedRowHandle)
        If dRow Is Nothing Then Exit Sub

        ' The LotNo button opens a lot-balance picker for this branch and item; rows without an
        ' FItemID are skipped.
        If dgbItemF.FocusedColumn.Name.Equals("LotNo") Then
            If dRow.Item("FItemID").Equals("") Then Exit Sub
            Dim frmBal As New AP_frmLotBal
            With frmBal
                .List.iData = 1
                .List.IsBal = True
                .List.BranchID = Me.cmbBranchID.Text

                .List.ItemID = dRow.Item("FItemID")
                .ItemName1 = dRow.Item("ItemName1")
                .UMID1 = dRow.Item("UMID1")
                .UMID2 = dRow.Item("UMID2")

                ' Any dialog result other than None is accepted, provided a lot row was selected.
                If .ShowDialog <> DialogResult.None Then
                    Dim dRowLot As DataRow = .SelectedRow
                    If dRowLot Is Nothing Then Exit Sub

                    dRow.Item("LotID") = dRowLot.Item("LotID")
                    dRow.Item("LotNo") = dRowLot.Item("LotNo")
                    dgbItemF.SetFocusedValue(dRowLot.Item("LotNo"))
                End If

            End With
        Else
            ' Any other button column opens a remark editor. On OK the text goes to both the grid
            ' editor and the underlying row.
            Dim frmRM As New Libs.AP_Remark
            With frmRM
                .Remark = dRow.Item(dgbItemF.FocusedColumn.Name)
                If .ShowDialog = DialogResult.OK Then
                    dgbItemF.SetFocusedValue(.Remark)
                    dRow.Item(dgbItemF.FocusedColumn.Name) = .Remark
                End If
            End With

        End If
    End Sub

    ''' <summary>
    ''' The sender is taken as the copied DataRow. Its RowID is blanked, and iLocked is recomputed
    ''' from FrameID. It becomes 1 for OO3, and also for OO2 or OO4 when Frw.fChangeItem returns 0
    ''' for that frame. Otherwise it is 0.
    ''' </summary>
    Private Sub dgbItemF_RowCopied(ByVal sender As Object, ByVal e As EventArgs) Handles dgbItemF.RowCopied
        List.IsChangeF = True
        Dim dr As DataRow = TryCast(sender, DataRow)
        Dim iLocked As Byte = 0
        With dr
            .Item("RowID") = ""
            If .Item("FrameID") = "OO3" Then iLocked = 1

            If .Item("FrameID") = "OO2" AndAlso Frw.fChangeItem("OO2") = 0 Then iLocked = 1
            If .Item("FrameID") = "OO4" AndAlso Frw.fChangeItem("OO4") = 0 Then iLocked = 1
            .Item("iLocked") = iLocked
        End With
    End Sub

    Private Sub dgbItemF_RowDeleted(ByVal sender As Object, ByVal e As DevExpress.Data.RowDeletedEventArgs) Handles dgbItemF.RowDeleted
        List.IsChangeF = True
    End Sub

    Private Sub dgbItemF_Click(sender As Object, e As EventArgs) Handles dgbItemF.Click
        If iStatus <= 1 Then Exit Sub

        ' With iStatus above 1 and an empty grid, BefSave(1) must succeed before a row is added.
        If dgbItemF.RowCount <= 0 Then If BefSave(1) = False Then Exit Sub

        FItemAddRow()
    End Sub

    ''' <summary>
    ''' Rows with iLocked of 0 or less are freely editable. For locked rows the rule depends on the
    ''' focused column.
    ''' </summary>
    Private Sub dgbItemF_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgbItemF.ShowingEditor
        Dim dR As DataRow = dgbItemF.GetDataRow(dgbItemF.FocusedRowHandle)
        If dR Is Nothing Then Exit Sub

        If dR.Item("iLocked") <= 0 Then
        Else
            Select Case dgbItemF.FocusedColumn.Name
                ' Item-identity columns are blocked when iLocked is above 1, for frame OO3, and
                ' for OO2 or OO4 when Frw.fChangeItem gives 0 for that frame.
                Case "FItemID", "FColorID", "FSizeID", "AbcID"
                    If dR.Item("iLocked") > 1 Then e.Cancel = True : Exit Sub
                    If dR.Item("FrameID") = "OO3" Then e.Cancel = True : Exit Sub

                    If dR.Item("FrameID") = "OO2" AndAlso Frw.fChangeItem("OO2") = 0 Then e.Cancel = True : Exit Sub
                    If dR.Item("FrameID") = "OO4" AndAlso Frw.fChangeItem("OO4") = 0 Then e.Cancel = True : Exit Sub
                ' Select Case takes the first matching case, so for UMID only the iLocked >= 3
                ' rule applies.
                Case "UMID"
                    If dR.Item("iLocked") >= 3 Then e.Cancel = True : Exit Sub

                Case "UMID", "QtyUM", "QtyUM1", "QtyUM2", "QtyUM3"
                    ' Quantity columns are blocked when iLocked is above 1 and Frw.tChangeQty
                    ' returns 0.
                    If dR.Item("iLocked") > 1 AndAlso Frw.tChangeQty() = 0 Then e.Cancel = True : Exit Sub
            End Select
        End If

        ' This runs for locked and unlocked rows alike. The AbcID lookup lists entries whose
        ' ItemID is empty or equals this row's FItemID, so both general and item-specific codes
        ' appear.
        Select Case dgbItemF.FocusedColumn.Name
            Case "AbcID"
                Dim fItem As Libs.JS_SearchX = TryCast(Me.dgbItemF.Columns("AbcID").ColumnEdit, Libs.JS_SearchX)
                fItem.Filter = New InOperator("ItemID", New String() {"", dR.Item("FItemID")})

        End Select
    End Sub

#End Region

#Region "Form Grid: Item S"
    Private Sub GridS()
        dgcItemS.Dock = DockStyle.Fill

        ' The band layout is keyed by the menu ID plus "S", separate from the F grid's layout.
        With New Libs.JS_BandLayout
            .GridID = MenuAllow.MenuID & "S"
            .BandGrid = dgvItemS
            .Layout()
        End With

        With dgvItemS
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            ' Cells can be multi-selected, rows can be added and deleted in place, and sorting is
            ' disabled so the user cannot reorder rows by sorting.
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
            .Columns("FItemID").MinWidth = 150
        End With

        With New CL.CL_cmbStoreList
            Dim cmb As JS_ComboX = TryCast(Me.dgvItemS.Columns("StoreID").ColumnEdit, JS_ComboX)
            .IsAllow = False
            .ComboX = cmb
            ' The store combo lists only stores whose iStore is 0, 1 or 7. The filtered rows are
            ' turned back into a table using JS_dtStore's structure.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtStore Where {0, 1, 7}.Contains(row.Field(Of Byte)("iStore")) Select row), JS_Common.JS_dtStore))
        End With
    End Sub


#End Region

End Class
