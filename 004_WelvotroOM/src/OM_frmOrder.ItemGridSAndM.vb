' Handles the two detail grids of an order form: dgvItemS, whose rows flagged IsScrap are
' validated, and the required materials grid dgvItemM. The validation functions clear and set
' DataRow column errors, make a hidden column visible when it holds an error, and switch to the
' grid's tab page. The CellValueChanged handlers copy item master fields from the row returned by
' the column's search editor, and pass quantity edits to CalcMS under an IsCalculating flag. The
' ShowingEditor handlers block edits to key columns on rows whose iLocked is above 1, and narrow
' the Abc lookups to the row's item.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.MM

Partial Public Class OM_frmOrder
    Inherits Welvotro.Libs.JS_Form

#Region "Khai bao bien-Cac ham chung"
#End Region

#Region "Kiem tra truvc khi yt"

#End Region

#Region "Grid DetailS"

    ''' <summary>
    ''' Walks List.ItemFData and checks only rows with IsScrap set. It returns False and selects
    ''' pageS when the table still has errors after the loop, so errors stay on the rows for the
    ''' grid to show.
    ''' </summary>
    Private Function IsCheckItemS() As Boolean
        Dim sRes As Boolean = True
        dgvItemS.ErrorReset()
        With List.ItemFData
            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()
                If Not .Rows(i)("IsScrap") Then Continue For
                ' Only the final row may have an empty FItemID, since it is the blank entry row.
                ' For example, with three rows, an empty FItemID at index 2 is skipped, but one at
                ' index 1 is flagged.
                If .Rows(i)("FItemID").Equals("") AndAlso i = .Rows.Count - 1 Then Continue For
                If .Rows(i)("FItemID").Equals("") Then .Rows(i).SetColumnError("FItemID", "Ô (Cell) này bắt buộc nhập.")
                If .Rows(i)("StoreID").Equals("") Then
                    .Rows(i).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    ' The column may be hidden, so it is shown here or the error would not be
                    ' visible.
                    dgvItemS.Columns("StoreID").Visible = True
                End If
                ' A negative product means the two quantities have opposite signs. For example,
                ' QtyUM1 = 5 and QtyUM2 = -2 give -10, so both cells are flagged, while a zero in
                ' either one passes.
                If .Rows(i)("QtyUM1") * .Rows(i)("QtyUM2") < 0 Then
                    .Rows(i).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .Rows(i).SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
                End If
                If .Rows(i)("QtyUM1") * .Rows(i)("QtyUM3") < 0 Then
                    .Rows(i).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .Rows(i).SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
                End If
                If .Rows(i).HasErrors Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"

            Next
            If .HasErrors() Then
                sRes = False
                tabDetail.SelectedTabPage = pageS
            End If
        End With
        Return sRes
    End Function

    ''' <summary>
    ''' Does nothing when iStatus is 1 or less, or when the new value is DBNull.
    ''' </summary>
    Private Sub dgvItemS_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItemS.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim drS As DataRow = dgvItemS.GetDataRow(e.RowHandle)
        If (drS(e.Column.Name) Is DBNull.Value) Then Exit Sub
        Select Case e.Column.Name
            Case "FItemID"
                Dim FItemID As JS_SearchX = TryCast(dgvItemS.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If (FItemID Is Nothing) Then Exit Sub
                Dim ItemID As String = CStr(dgvItemS.GetRowCellValue(e.RowHandle, e.Column.Name))
                Dim drBra As Object = FItemID.GetRowByKeyValue(ItemID)
                ' If the key is not found in the editor's data, the row is left unchanged.
                If (drBra Is Nothing) Then Exit Sub
                With drS
                    .Item("ItemName1") = drBra.Item("ItemName1")
                    .Item("StageID") = drBra.Item("StageID")
                    .Item("StoreID") = drBra.Item("StoreID")
                    ' The row's VatID, UMID, iDecUM and Factor take the first unit's values
                    ' (VatID1, UMID1, iDecUM1, Factor1), as do their numbered copies.
                    .Item("VatID") = drBra.Item("VatID1")

                    .Item("UMID") = drBra.Item("UMID1")
                    .Item("UMID1") = drBra.Item("UMID1")
                    .Item("UMID2") = drBra.Item("UMID2")
                    .Item("UMID3") = drBra.Item("UMID3")

                    .Item("iItem") = drBra.Item("iItem")
                    .Item("iDecUM") = drBra.Item("iDecUM1")
                    .Item("iDecUM1") = drBra.Item("iDecUM1")
                    .Item("iDecUM2") = drBra.Item("iDecUM2")
                    .Item("iDecUM3") = drBra.Item("iDecUM3")
                    .Item("Factor") = drBra.Item("Factor1")
                    .Item("Factor1") = drBra.Item("Factor1")
                    .Item("Factor3") = drBra.Item("Factor3")

                End With
                Exit Sub
            Case "ScrapPer", "QtyUM1", "QtyUM2", "QtyUM3"
                ' Any runtime error in the recalculation jumps to JS_ERRORS, so the flag below is
                ' still cleared.
                On Error GoTo JS_ERRORS
                ' This flag blocks nested recalculation if the writes made by CalcQty raise this
                ' event again.
                If CalcMS.IsCalculating Then Exit Sub
                CalcMS.IsCalculating = True
                CalcMS.CalcQty(drS, e.Column.Name)
                dgvItemS.UpdateSummary()
' This is reached both by falling through after a normal run and by an error, so IsCalculating is
' always reset.
JS_ERRORS:
                CalcMS.IsCalculating = False
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' A copied row gets an empty RowID and iLocked 0, so it is handled as a new, unlocked row.
    ''' </summary>
    Private Sub dgvItemS_RowCopied(ByVal sender As Object, ByVal e As EventArgs) Handles dgvItemS.RowCopied
        Dim drS As DataRow = TryCast(sender, DataRow)
        With drS
            .Item("RowID") = ""
            .Item("iLocked") = 0
        End With
    End Sub

    Private Sub dgvItemS_ShowingEditor(ByVal sender As Object, ByVal e As CancelEventArgs) Handles dgvItemS.ShowingEditor
        Dim drS As DataRow = dgvItemS.GetDataRow(dgvItemS.FocusedRowHandle)
        If drS Is Nothing Then Exit Sub
        ' On rows with iLocked above 1, the item and variant columns are never editable, and the
        ' quantity columns are editable only when Frw.tChangeQty() is non-zero.
        If Not (drS("iLocked") <= 1) Then
            Select Case dgvItemS.FocusedColumn.Name
                Case "FItemID", "FColorID", "FSizeID", "AbcID"
                    GoTo JS_CANCELLLIED
                Case "QtyUM1", "QtyUM2", "QtyUM3"
                    If (Frw.tChangeQty() = 0) Then GoTo JS_CANCELLLIED
            End Select
        End If

        Select Case dgvItemS.FocusedColumn.Name
            Case "AbcID"
                Dim lueTmp As JS_SearchX = TryCast(dgvItemS.Columns("AbcID").ColumnEdit, JS_SearchX)
                ' Limits the AbcID choices to entries whose ItemID is empty or equals this row's
                ' FItemID.
                lueTmp.Filter = New InOperator("ItemID", New String() {"", drS("FItemID")})
        End Select

        Exit Sub
JS_CANCELLLIED:
        e.Cancel = True
    End Sub
#End Region

#Region "Grid DetailM"

    ''' <summary>
    ''' Sets up dgvItemM's layout, editing options and store combo. The band layout is keyed by the
    ''' menu ID plus "M".
    ''' </summary>
    Private Sub GridM()
        With dgcItemM
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "MItemID"
        End With

        Dim BandScr As New JS_BandLayout
        With BandScr
            .GridID = MenuAllow.MenuID & "M"
            .BandGrid = dgvItemM
            .Layout()
        End With

        With dgvItemM
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
            .Columns("MItemID").MinWidth = 150
        End With

        'Load hết kho
        Dim clsStore As New CL_cmbStoreList
        Dim lueStore As JS_ComboX = TryCast(dgvItemM.Columns("StoreID").ColumnEdit, JS_ComboX)
        ' Only stores whose iStore is 0, 1, 6 or 7 go into the StoreID combo.
        Dim dr = From row In JS_dtStore
          Where {0, 1, 6, 7}.Contains(row.Field(Of Byte)("iStore"))
          Select row
        With clsStore
            .IsAllow = False
            .ComboX = lueStore
            .DataSet(JS_Linq2Table(dr, JS_dtStore))
        End With
    End Sub
    Private Function IsCheckItemM() As Boolean
        Dim sRes As Boolean = True
        dgvItemM.ErrorReset()
        Dim dtM As DataTable = List.ItemMData
        ' AcceptChanges removes rows marked deleted from Rows, so the loop below never reads field
        ' values from a deleted row, which would throw.
        List.ItemMData.AcceptChanges()

        ' An empty grid fails at once, with a two-language message in the action bar.
        If Not (dgvItemM.RowCount > 0) Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập Nguyên liệu cần sử dụng."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = JS_Msg
            tabDetail.SelectedTabPage = pageM
            Return False
        End If
        'Code and Name
        With dtM
            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()

                If .Rows(i)("MItemID").Equals("") Then .Rows(i).SetColumnError("MItemID", "Ô (Cell) này bắt buộc nhập.")
                If .Rows(i)("StoreID").Equals("") Then
                    .Rows(i).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemM.Columns("StoreID").Visible = True
                End If
                ' Unlike the scrap grid, every material row needs a QtyUM1 greater than zero, so
                ' zero is flagged here too.
                If .Rows(i)("QtyUM1") <= 0 Then .Rows(i).SetColumnError("QtyUM1", "Ô (Cell) này bắt buộc nhập.")

                If .Rows(i)("QtyUM1") * .Rows(i)("QtyUM2") < 0 Then
                    .Rows(i).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .Rows(i).SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
                End If
                If .Rows(i)("QtyUM1") * .Rows(i)("QtyUM3") < 0 Then
                    .Rows(i).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .Rows(i).SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
                End If

                ' The difference is counted in whole days. For example, order date on the 10th and
                ' DevDate on the 8th give -2, which is an error, while the same day gives 0 and
                ' passes.
                If DateDiff(DateInterval.Day, cldOrderDate.DateTime, CDate(.Rows(i)("DevDate"))) < 0 Then
                    .Rows(i).SetColumnError("DevDate", "Thời hạn sản xuất phải >= Ngày lập ĐGC.")
                    dgvItemM.Columns("DevDate").Visible = True
                End If

                If .Rows(i).HasErrors Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            If (.HasErrors) Then
                sRes = False
                tabDetail.SelectedTabPage = pageM
            End If
        End With

        Return sRes
    End Function

    ''' <summary>
    ''' Works like the scrap grid handler but copies fewer fields. Quantity edits also set
    ''' List.IsChangeF to False.
    ''' </summary>
    Private Sub dgvItemM_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItemM.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim drS As DataRow = dgvItemM.GetDataRow(e.RowHandle)
        If (drS(e.Column.Name) Is DBNull.Value) Then Exit Sub
        Select Case e.Column.Name
            Case "MItemID"
                Dim MItemID As JS_SearchX = TryCast(dgvItemM.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If (MItemID Is Nothing) Then Exit Sub
                Dim ItemID As String = CStr(dgvItemM.GetRowCellValue(e.RowHandle, e.Column.Name))
                Dim drBra As Object = MItemID.GetRowByKeyValue(ItemID)
                If (drBra Is Nothing) Then Exit Sub
                With drS
                    .Item("ItemName1") = drBra.Item("ItemName1")
                    .Item("StoreID") = drBra.Item("StoreID")

                    .Item("UMID1") = drBra.Item("UMID1")
                    .Item("UMID2") = drBra.Item("UMID2")
                    .Item("UMID3") = drBra.Item("UMID3")

                    .Item("iDecUM1") = drBra.Item("iDecUM1")
                    .Item("iDecUM2") = drBra.Item("iDecUM2")
                    .Item("iDecUM3") = drBra.Item("iDecUM3")
                    .Item("Factor1") = drBra.Item("Factor1")
                    .Item("Factor3") = drBra.Item("Factor3")
                End With
                Exit Sub
            Case "QtyUM1", "QtyUM2", "QtyUM3"
                On Error GoTo JS_ERRORS
                If CalcMS.IsCalculating Then Exit Sub
                CalcMS.IsCalculating = True
                CalcMS.CalcQty(drS, e.Column.Name)
                dgvItemM.UpdateSummary()
JS_ERRORS:
                CalcMS.IsCalculating = False
                List.IsChangeF = False
                Exit Sub
        End Select
    End Sub


    ''' <summary>
    ''' Opens the lot balance dialog for the focused material and writes the chosen LotID and LotNo
    ''' back into the row. It does nothing when MItemID is empty, when the dialog returns None, or
    ''' when nothing is selected.
    ''' </summary>
    Private Sub dgvItemM_ButtonEditClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvItemM.ButtonEditClick
        Dim drData As DataRow = dgvItemM.GetDataRow(dgvItemM.FocusedRowHandle)
        If (drData("MItemID").Equals("")) Then Exit Sub

        Dim obj As New AP_frmLotBal
        With obj
            .List.iData = 1
            .List.IsBal = True
            .List.BranchID = cmbBranchID.Text
            .List.ItemID = drData("MItemID")
            .ItemName1 = drData("ItemName1")
            .UMID1 = drData("UMID1")
            .UMID2 = drData("UMID2")
            If .ShowDialog() = DialogResult.None Then Exit Sub
            Dim dr As DataRow = .SelectedRow()
            If (dr Is Nothing) Then Exit Sub
            drData.Item("LotID") = dr.Item("LotID")
            drData.Item("LotNo") = dr.Item("LotNo")
            ' Puts LotNo into the focused cell so the editor shows the chosen lot.
            dgvItemM.SetFocusedValue(dr.Item("LotNo"))
        End With
    End Sub

    Private Sub dgvItemM_RowCopied(ByVal sender As Object, ByVal e As EventArgs) Handles dgvItemM.RowCopied
        Dim drM As DataRow = TryCast(sender, DataRow)
        With drM
            .Item("RowID") = ""
            .Item("iLocked") = 0
        End With
        List.IsChangeF = False
    End Sub

    ''' <summary>
    ''' Deleting a material row sets List.IsChangeF to False, as copying and quantity edits do.
    ''' </summary>
    Private Sub dgvItemM_RowDeleted(ByVal sender As Object, ByVal e As DevExpress.Data.RowDeletedEventArgs) Handles dgvItemM.RowDeleted
        List.IsChangeF = False
    End Sub
    Private Sub dgvItemM_ShowingEditor(ByVal sender As Object, ByVal e As CancelEventArgs) Handles dgvItemM.ShowingEditor
        Dim drM As DataRow = dgvItemM.GetDataRow(dgvItemM.FocusedRowHandle)
        If (drM Is Nothing) Then Exit Sub
        ' Here the locked-row check covers only the item and variant columns; quantities are not
        ' restricted.
        If Not (drM("iLocked") <= 1) Then
            Select Case dgvItemM.FocusedColumn.Name
                Case "MItemID", "MColorID", "MSizeID", "MAbcID"
                    GoTo JS_CANCELLLIED
            End Select
        End If

        Dim colM As String = dgvItemM.FocusedColumn.Name
        Select Case colM
            Case "MAbcID"
                Dim lueTmp As JS_SearchX = TryCast(dgvItemM.Columns("MAbcID").ColumnEdit, JS_SearchX)
                ' Limits the MAbcID choices to entries whose ItemID is empty or equals the row's
                ' MItemID.
                lueTmp.Filter = New InOperator("ItemID", New String() {"", drM("MItemID")})
        End Select
        Exit Sub
JS_CANCELLLIED:
        e.Cancel = True
    End Sub

#End Region

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' Runs on every activation of the form, not just the first.
        Thrilldown()
    End Sub
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' For each tabList page, from the last to the first, every tabEntry and tabDetail page is
        ' selected in reverse order. Each tab control therefore ends on index 0; for example, with
        ' two tabDetail pages, 1 is selected and then 0.
        For j As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = j
            For i As Integer = tabEntry.TabPages.Count - 1 To 0 Step -1
                tabEntry.SelectedTabPageIndex = i
            Next
            For i As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = i
            Next
        Next
    End Sub
End Class
