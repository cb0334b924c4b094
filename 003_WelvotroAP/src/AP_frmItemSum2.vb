' Shows the rows of ItemData summed into one grid line per item, name, color, size, unit pair,
' factor and decimal places, and lets the user change the summed quantities. On print, each
' changed total is spread back over the source rows. Load builds the grid, then DataLoad groups
' ItemData into a new table that keeps each original sum in QtyUM1S and QtyUM2S. Edits to a
' quantity cell go through AP_QtyCalc. The print button runs Allo over every grid line, which
' rescales the matching ItemData rows through AlloSet, then commits ItemData and closes with OK;
' close returns Cancel.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs

Public Class AP_frmItemSum2
    ''' <summary>
    ''' Column names used to read ItemData in DataLoad and Allo and to write it in AlloSet; RowID,
    ''' Factor1, iDecUM1 and iDecUM2 are always read under their fixed names.
    ''' </summary>
    Public Property FldItemID As String = "ItemID"
    Public Property FldItemName As String = "ItemName1"
    Public Property FldColorID As String = "ColorID"
    Public Property FldSizeID As String = "SizeID"
    Public Property FldUMID1 As String = "UMID1"
    Public Property FldUMID2 As String = "UMID2"
    Public Property FldQtyUM1 As String = "QtyUM1"
    Public Property FldQtyUM2 As String = "QtyUM2"
    ''' <summary>The Fld* column names under the names the MM screens set.</summary>
    Public WriteOnly Property ItemID As String
        Set(value As String)
            FldItemID = value
        End Set
    End Property
    Public WriteOnly Property ItemName As String
        Set(value As String)
            FldItemName = value
        End Set
    End Property
    Public WriteOnly Property ColorID As String
        Set(value As String)
            FldColorID = value
        End Set
    End Property
    Public WriteOnly Property SizeID As String
        Set(value As String)
            FldSizeID = value
        End Set
    End Property
    Public WriteOnly Property UMID1 As String
        Set(value As String)
            FldUMID1 = value
        End Set
    End Property
    Public WriteOnly Property UMID2 As String
        Set(value As String)
            FldUMID2 = value
        End Set
    End Property
    Public WriteOnly Property QtyUM1 As String
        Set(value As String)
            FldQtyUM1 = value
        End Set
    End Property
    Public WriteOnly Property QtyUM2 As String
        Set(value As String)
            FldQtyUM2 = value
        End Set
    End Property
    ''' <summary>
    ''' Source rows set by the caller before the form loads; Allo changes their quantities in place.
    ''' </summary>
    Public Property ItemData As DataTable
    Private Property CalcQty As New AP_QtyCalc


    Private Sub IniGrid()
        dgcItem.Dock = DockStyle.Fill
        Dim LayoutGrid = New Welvotro.Libs.JS_GridLayout
        With LayoutGrid
            ' Identifies this grid to JS_GridLayout.
            .GridID = "APIS2"
            .GridView = dgvItem
            .Layout()
        End With
        With dgvItem
            .OptionsBehavior.AllowAddRows = DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.False
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect

            .OptionsCustomization.AllowSort = False

            ' Cells can be edited only when iStatus is above 1; Me_Load enables the print button
            ' by the same rule.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)

        End With
    End Sub
    Private Sub DataLoad()
        JS_Data.JS_FixNull(ItemData)
        ' Marks the loaded values as the unchanged baseline, so later row states reflect only
        ' Allo's writes.
        ItemData.AcceptChanges()

        ' Rows with a zero first-unit quantity are left out, and each group becomes one line whose
        ' sums are stored twice: QtyUM1 and QtyUM2 for editing, QtyUM1S and QtyUM2S as the
        ' untouched originals that Allo divides by. For example, three rows of one item with 3, 3
        ' and 4 give one line with 10 in both QtyUM1 and QtyUM1S.
        Dim qr1 = From row As DataRow In ItemData
                  Let ItemID = row.Field(Of String)(FldItemID)
                  Let ItemName = row.Field(Of String)(FldItemName)
                  Let ColorID = row.Field(Of String)(FldColorID)
                  Let SizeID = row.Field(Of String)(FldSizeID)
                  Let UMID1 = row.Field(Of String)(FldUMID1)
                  Let UMID2 = row.Field(Of String)(FldUMID2)
                  Let iDecUM1 = row.Field(Of Byte?)("iDecUM1")
                  Let iDecUM2 = row.Field(Of Byte?)("iDecUM2")
                  Let QtyUM1 = row.Field(Of Decimal?)(FldQtyUM1)
                  Let QtyUM2 = row.Field(Of Decimal?)(FldQtyUM2)
                  Let Factor1 = row.Field(Of Decimal?)("Factor1")
                  Where QtyUM1 <> 0
                  Group QtyUM1, QtyUM2 By ItemID, ItemName, ColorID, SizeID, UMID1, UMID2, Factor1, iDecUM1, iDecUM2 Into Grouped = Group
                  Select ItemID, ItemName, ColorID, SizeID, UMID1, UMID2, Factor1, iDecUM1, iDecUM2,
                         QtyUM1 = Grouped.Sum(Function(z) z.QtyUM1),
                         QtyUM2 = Grouped.Sum(Function(z) z.QtyUM2),
                         QtyUM1S = Grouped.Sum(Function(z) z.QtyUM1),
                         QtyUM2S = Grouped.Sum(Function(z) z.QtyUM2)



        ' The grid table uses fixed column names whatever the Fld* properties hold, so CalcQty and
        ' Allo can address it directly.
        Dim tbl = ToTable()
        For i = 0 To qr1.Count - 1
            Dim row = tbl.NewRow()
            With row
                .Item("ItemID") = qr1(i).ItemID
                .Item("ItemName") = qr1(i).ItemName
                .Item("ColorID") = qr1(i).ColorID
                .Item("SizeID") = qr1(i).SizeID
                .Item("UMID1") = qr1(i).UMID1
                .Item("UMID2") = qr1(i).UMID2
                .Item("Factor1") = qr1(i).Factor1
                .Item("QtyUM1") = qr1(i).QtyUM1
                .Item("QtyUM2") = qr1(i).QtyUM2
                .Item("QtyUM1S") = qr1(i).QtyUM1S
                .Item("QtyUM2S") = qr1(i).QtyUM2S

                .Item("iDecUM1") = qr1(i).iDecUM1
                .Item("iDecUM2") = qr1(i).iDecUM2
            End With
            tbl.Rows.Add(row)
        Next
        dgcItem.DataSource = tbl
    End Sub
    Private Function ToTable() As DataTable
        Dim lstCol() As String = {"ItemID", "ItemName", "ColorID", "SizeID",
                                            "UMID1", "UMID2", "Factor1",
                                            "QtyUM1", "QtyUM2", "QtyUM1S", "QtyUM2S", "iDecUM1", "iDecUM2"}
        Dim tmpTbl As New Data.DataTable
        For i As Integer = 0 To lstCol.Count - 1
            ' Factor and quantity columns are Decimal, decimal-place counts Byte and the rest
            ' String, matching the types Allo reads back.
            If lstCol(i).StartsWith("Factor") OrElse lstCol(i).StartsWith("QtyUM") Then
                Dim cm1 As New DataColumn(lstCol(i), GetType(Decimal))
                tmpTbl.Columns.Add(cm1)
            ElseIf lstCol(i).StartsWith("iDecUM") Then
                Dim cm2 As New DataColumn(lstCol(i), GetType(Byte))
                tmpTbl.Columns.Add(cm2)
            Else
                Dim cm As New DataColumn(lstCol(i), GetType(String))
                tmpTbl.Columns.Add(cm)
            End If
        Next

        Return tmpTbl
    End Function
    Private Sub Allo()

        ' Takes each grid line's bound DataRow, so every summed line is checked, edited or not.
        For i As Integer = 0 To dgvItem.RowCount - 1
            Allo(dgvItem.GetDataRow(i))
        Next
    End Sub

    ''' <summary>
    ''' Spreads one summary line's edited totals back over its source rows in proportion to their
    ''' old quantities.
    ''' </summary>
    Private Sub Allo(_Row As DataRow)

        Dim sItemID = CType(_Row("ItemID"), String)
        Dim sColorID = CType(_Row("ColorID"), String)
        Dim sSizeID = CType(_Row("SizeID"), String)
        Dim sItemName = JS_Funs.JS_IsNull(_Row.Field(Of String)("ItemName"), "")
        Dim sUMID1 = JS_Funs.JS_IsNull(_Row.Field(Of String)("UMID1"), "")
        Dim sUMID2 = JS_Funs.JS_IsNull(_Row.Field(Of String)("UMID2"), "")
        Dim sFactor1 = _Row.Field(Of Decimal?)("Factor1")
        Dim Qty1 As Decimal = _Row("QtyUM1")
        Dim Qty2 As Decimal = _Row("QtyUM2")
        Dim Qty1S As Decimal = _Row("QtyUM1S")
        Dim Qty2S As Decimal = _Row("QtyUM2S")

        Dim iDec1 As Byte = _Row("iDecUM1")
        Dim iDec2 As Byte = _Row("iDecUM2")

        ' Nothing is redistributed for a non-positive total or an unchanged first-unit total, so a
        ' change to QtyUM2 alone is not written back.
        If Qty1 <= 0D Then Exit Sub
        If Qty1 = Qty1S Then Exit Sub
        Dim factor1 As Decimal = 0D
        Dim factor2 As Decimal = 0D

        ' Each factor is new total over original total; with a zero original sum it stays 0, so
        ' only the last row receives that unit's total.
        If Qty1S <> 0D Then factor1 = CType(Qty1 / Qty1S, Decimal)
        If Qty2S <> 0D Then factor2 = CType(Qty2 / Qty2S, Decimal)

        Dim QtySum1 As Decimal = 0D
        Dim QtySum2 As Decimal = 0D

        ' Finds this line's source rows by the same keys as the grouping, with null text read as
        ' empty, null decimal places as 0 and the factor compared as nullable, so a null factor
        ' matches only a null factor.
        Dim qr = From row As DataRow In ItemData
                 Let RowID = JS_Funs.JS_IsNull(row.Field(Of String)("RowID"), "")
                 Let ItemID = JS_Funs.JS_IsNull(row.Field(Of String)(FldItemID), "")
                 Let ItemName = JS_Funs.JS_IsNull(row.Field(Of String)(FldItemName), "")
                 Let ColorID = JS_Funs.JS_IsNull(row.Field(Of String)(FldColorID), "")
                 Let SizeID = JS_Funs.JS_IsNull(row.Field(Of String)(FldSizeID), "")
                 Let UMID1 = JS_Funs.JS_IsNull(row.Field(Of String)(FldUMID1), "")
                 Let UMID2 = JS_Funs.JS_IsNull(row.Field(Of String)(FldUMID2), "")
                 Let RowFactor1 = row.Field(Of Decimal?)("Factor1")
                 Let iDecUM1 = row.Field(Of Byte?)("iDecUM1").GetValueOrDefault()
                 Let iDecUM2 = row.Field(Of Byte?)("iDecUM2").GetValueOrDefault()
                 Let QtyUM1 = JS_Funs.JS_IsNull(row.Field(Of Decimal?)(FldQtyUM1), 0)
                 Let QtyUM2 = JS_Funs.JS_IsNull(row.Field(Of Decimal?)(FldQtyUM2), 0)
                 Where QtyUM1 <> 0 AndAlso ItemID.Equals(sItemID) AndAlso ItemName.Equals(sItemName) AndAlso
                       ColorID.Equals(JS_Funs.JS_IsNull(sColorID, "")) AndAlso
                       SizeID.Equals(JS_Funs.JS_IsNull(sSizeID, "")) AndAlso
                       UMID1.Equals(sUMID1) AndAlso UMID2.Equals(sUMID2) AndAlso
                       Nullable.Equals(RowFactor1, sFactor1) AndAlso
                       iDecUM1 = iDec1 AndAlso iDecUM2 = iDec2
                 Select RowID, QtyUM1, QtyUM2

        If qr.Count < 1 Then Exit Sub
        For i As Integer = 0 To qr.Count - 1

            Dim RowID = qr(i).RowID

            ' Example: rows 3, 3 and 4 summed to 10 and edited to 12 give factor1 1.2; the first
            ' two become 3.6, rounded with 0 decimals to 4 each, and the last gets 12 - 8 = 4.
            Dim NewQty1 As Decimal = qr(i).QtyUM1 * factor1
            Dim newQty2 As Decimal = qr(i).QtyUM2 * factor2

            NewQty1 = JS_Funs.JS_Round(NewQty1, iDec1)
            newQty2 = JS_Funs.JS_Round(newQty2, iDec2)

            ' The last row takes the remainder instead of its own scaled value, absorbing rounding
            ' so the rows total Qty1 and Qty2 exactly.
            If i = qr.Count - 1 Then
                NewQty1 = Qty1 - QtySum1
                newQty2 = Qty2 - QtySum2
            Else
                QtySum1 = QtySum1 + NewQty1
                QtySum2 = QtySum2 + newQty2
            End If
            AlloSet(RowID, NewQty1, newQty2)
        Next

    End Sub

    ''' <summary>
    ''' Writes both quantities to the first ItemData row whose RowID equals the given one; nothing
    ''' changes if none matches.
    ''' </summary>
    Private Sub AlloSet(_RowID As String, _QtyUM1 As Decimal, _QtyUM2 As Decimal)
        For Each row As DataRow In Me.ItemData.Rows
            If row("RowID").Equals(_RowID) Then
                row(FldQtyUM1) = _QtyUM1
                row(FldQtyUM2) = _QtyUM2
                Exit Sub
            End If
        Next
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Points the calculator at the grid table's fixed column names, not the Fld* names of
        ' ItemData.
        CalcQty.QtyUM1 = "QtyUM1"
        CalcQty.QtyUM2 = "QtyUM2"

        IniGrid()

        DataLoad()
        JS_PrintBar1.PrintEnable = IIf(iStatus > 1, True, False)
    End Sub
    Private Sub dgvItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        Dim r = dgvItem.GetDataRow(e.RowHandle)
        If r Is Nothing Then Exit Sub
        ' Option Compare Text makes these column-name cases match without regard to case.
        Select Case e.Column.Name
            Case "QtyUM1", "QtyUM2"
                ' The flag stops a nested run while a calculation is in progress; the summary is
                ' refreshed only after the values settle.
                If CalcQty.IsCalculating = True Then Exit Sub
                CalcQty.IsCalculating = True
                CalcQty.CalcQty(r, e.Column.Name)
                CalcQty.IsCalculating = False
                dgvItem.UpdateSummary()
        End Select
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        ' Redistribution happens only here; AcceptChanges then commits the new ItemData values
        ' before the OK result closes the dialog.
        Allo()
        ItemData.AcceptChanges()
        Me.DialogResult = DialogResult.OK

    End Sub
    Private Sub JS_PrintBar1_ClickClose(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickClose
        ' Grid edits live only in the summary table, so cancelling leaves ItemData's quantities as
        ' loaded.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
