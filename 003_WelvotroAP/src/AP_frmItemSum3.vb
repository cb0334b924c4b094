' Shows the detail lines in ItemData summed per item key, lets the user edit the summed
' quantities, and writes those edits back onto the detail rows when the print bar's print button
' is clicked. On load, DataLoad groups the detail rows into a new table with fixed column names
' and keeps each sum twice: QtyUM1-3 for editing and QtyUM1S-3S as the untouched original. Grid
' edits to a quantity go through AP_QtyCalc. On confirm, Allo compares each edited sum with its
' original and rescales the matching detail rows through AlloSet, then the dialog closes with OK;
' Close returns Cancel without writing anything back.
Option Compare Text
Imports Welvotro.Libs

Public Class AP_frmItemSum3
    Inherits JS_Form
    ''' <summary>
    ''' Column names in ItemData for each value read; the caller can point them at other columns
    ''' before the form loads. DataLoad and Allo read ItemData through these names, while the
    ''' summary grid always uses the fixed names from ToTable.
    ''' </summary>
    Public Property FldItemID As String = "ItemID"
    Public Property FldItemName As String = "ItemName1"
    Public Property FldColorID As String = "ColorID"
    Public Property FldSizeID As String = "SizeID"
    Public Property FldAbcID As String = "AbcID"
    Public Property FldUMID1 As String = "UMID1"
    Public Property FldUMID2 As String = "UMID2"
    Public Property FldUMID3 As String = "UMID3"
    Public Property FldQtyUM1 As String = "QtyUM1"
    Public Property FldQtyUM2 As String = "QtyUM2"
    Public Property FldQtyUM3 As String = "QtyUM3"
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
    Public WriteOnly Property UMID3 As String
        Set(value As String)
            FldUMID3 = value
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
    Public WriteOnly Property QtyUM3 As String
        Set(value As String)
            FldQtyUM3 = value
        End Set
    End Property

    ''' <summary>
    ''' Detail rows the caller must supply before Load. Besides the Fld* columns, they are read by
    ''' the fixed names RowID, Factor1, Factor3 and iDecUM1-3, and Allo writes the redistributed
    ''' quantities into them in place.
    ''' </summary>
    Public Property ItemData As DataTable
    ''' <summary>
    ''' Quantity helper for grid edits; Me_Load points its column names at the summary table's QtyUM
    ''' columns.
    ''' </summary>
    Private Property CalcQty As New AP_QtyCalc
    Private Sub IniGrid()
        dgcItem.Dock = DockStyle.Fill
        Dim lo As New JS_GridLayout With
            {.GridID = "APIS3",
            .GridView = dgvItem}
        With lo
            .Layout()
        End With

        With dgvItem
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
            ' Editing is allowed only when iStatus is above 1; the same test enables the print
            ' button in Me_Load, so a read-only view can only be closed.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
        End With
    End Sub
    Private Sub DataLoad()
        ' AcceptChanges commits whatever JS_FixNull changed, so the detail rows start out
        ' unchanged.
        JS_FixNull(ItemData)
        ItemData.AcceptChanges()

        ' Rows with a zero UM1 quantity are dropped, and the rest are grouped on every descriptive
        ' column, including factors and decimal counts, so lines of one item with different
        ' factors stay separate. Each sum is selected twice: QtyUM1-3 are what the user edits, and
        ' QtyUM1S-3S keep the original totals that Allo later divides by. Example: details of 10
        ' and 20 in UM1 for one key give one row with QtyUM1 = QtyUM1S = 30.
        Dim data = From row In ItemData
                   Let ItemID = row.Field(Of String)(FldItemID),
                       ItemName = row.Field(Of String)(FldItemName),
                       ColorID = row.Field(Of String)(FldColorID),
                       SizeID = row.Field(Of String)(FldSizeID),
                       AbcID = row.Field(Of String)(FldAbcID),
                       UMID1 = row.Field(Of String)(FldUMID1),
                       UMID2 = row.Field(Of String)(FldUMID2),
                       UMID3 = row.Field(Of String)(FldUMID3),
                       iDecUM1 = row.Field(Of Byte?)("iDecUM1"),
                       iDecUM2 = row.Field(Of Byte?)("iDecUM2"),
                       iDecUM3 = row.Field(Of Byte?)("iDecUM3"),
                       QtyUM1 = row.Field(Of Decimal?)(FldQtyUM1),
                       QtyUM2 = row.Field(Of Decimal?)(FldQtyUM2),
                       QtyUM3 = row.Field(Of Decimal?)(FldQtyUM3),
                       Factor1 = row.Field(Of Decimal?)("Factor1"),
                       Factor3 = row.Field(Of Decimal?)("Factor3")
                   Where QtyUM1 <> 0
                   Group QtyUM1, QtyUM2, QtyUM3 By ItemID, ItemName, ColorID, SizeID, AbcID, UMID1, UMID2, UMID3, Factor1, Factor3,
                       iDecUM1, iDecUM2, iDecUM3 Into Grouped = Group
                   Select ItemID, ItemName, ColorID, SizeID, AbcID, UMID1, UMID2, UMID3, Factor1, Factor3,
                       iDecUM1, iDecUM2, iDecUM3,
                       QtyUM1 = Grouped.Sum(Function(x) x.QtyUM1),
                       QtyUM2 = Grouped.Sum(Function(x) x.QtyUM2),
                       QtyUM3 = Grouped.Sum(Function(x) x.QtyUM3),
                       QtyUM1S = Grouped.Sum(Function(x) x.QtyUM1),
                       QtyUM2S = Grouped.Sum(Function(x) x.QtyUM2),
                       QtyUM3S = Grouped.Sum(Function(x) x.QtyUM3)

        ' The summary table uses fixed column names, independent of the Fld* settings, which is
        ' why Allo and the CalcQty setup refer to them literally.
        Dim rs As DataTable = ToTable()

        For i As Int32 = 0 To data.Count - 1
            Dim row As DataRow = rs.NewRow
            With row
                .Item("ItemID") = data(i).ItemID
                .Item("ItemName") = data(i).ItemName
                .Item("ColorID") = data(i).ColorID
                .Item("SizeID") = data(i).SizeID
                .Item("AbcID") = data(i).AbcID
                .Item("UMID1") = data(i).UMID1
                .Item("UMID2") = data(i).UMID2
                .Item("UMID3") = data(i).UMID3
                .Item("Factor1") = data(i).Factor1
                .Item("Factor3") = data(i).Factor3

                .Item("QtyUM1") = data(i).QtyUM1
                .Item("QtyUM2") = data(i).QtyUM2
                .Item("QtyUM3") = data(i).QtyUM3

                .Item("QtyUM1S") = data(i).QtyUM1S
                .Item("QtyUM2S") = data(i).QtyUM2S
                .Item("QtyUM3S") = data(i).QtyUM3S

                .Item("iDecUM1") = data(i).iDecUM1
                .Item("iDecUM2") = data(i).iDecUM2
                .Item("iDecUM3") = data(i).iDecUM3
            End With
            rs.Rows.Add(row)
        Next
        ' The grid binds to this separate table, not to ItemData, so grid edits change only the
        ' summary until Allo runs.
        dgcItem.DataSource = rs
    End Sub
    ''' <summary>
    ''' Builds the empty summary schema and picks each column's type by name prefix: Factor* and
    ''' QtyUM* (including the S copies) are Decimal, iDecUM* are Byte, and everything else is
    ''' String.
    ''' </summary>
    Private Function ToTable() As DataTable
        Dim ss = {"ItemID", "ItemName", "ColorID", "SizeID", "AbcID", "UMID1", "UMID2", "UMID3",
                  "Factor1", "Factor3",
                  "QtyUM1", "QtyUM2", "QtyUM3",
                  "QtyUM1S", "QtyUM2S", "QtyUM3S",
                  "iDecUM1", "iDecUM2", "iDecUM3"}
        Dim rs As New DataTable
        For i As Int32 = 0 To ss.Count - 1
            If ss(i).StartsWith("Factor") OrElse ss(i).StartsWith("QtyUM") Then
                Dim col As New DataColumn(ss(i), GetType(Decimal))
                rs.Columns.Add(col)
            ElseIf ss(i).StartsWith("iDecUM") Then
                Dim col As New DataColumn(ss(i), GetType(Byte))
                rs.Columns.Add(col)
            Else
                Dim col As New DataColumn(ss(i), GetType(String))
                rs.Columns.Add(col)
            End If
        Next
        Return rs
    End Function
    ''' <summary>
    ''' Visits every summary row by row handle; each row is redistributed on its own.
    ''' </summary>
    Private Sub Allo()
        For i As Int32 = 0 To dgvItem.RowCount - 1
            Allo(dgvItem.GetDataRow(i))
        Next
    End Sub
    'Phan bo mot mat hang cu the ve cac Row kich thuoc tuong ung.
    Private Sub Allo(_Row As DataRow)
        ' Reads the group key and both the edited and the original sums from a summary row, using
        ' the fixed ToTable names.
        Dim oItemID As String = _Row("ItemID")
        Dim oColorID As String = _Row("ColorID")
        Dim oSizeID As String = _Row("SizeID")
        Dim oAbcID As String = _Row("AbcID")
        Dim oItemName As String = _Row("ItemName")
        Dim oUMID1 As String = _Row("UMID1")
        Dim oUMID2 As String = _Row("UMID2")
        Dim oUMID3 As String = _Row("UMID3")
        Dim oFactor1 As Decimal = _Row("Factor1")
        Dim oFactor3 As Decimal = _Row("Factor3")
        Dim oQtyUM1 As Decimal = _Row("QtyUM1")
        Dim oQtyUM2 As Decimal = _Row("QtyUM2")
        Dim oQtyUM3 As Decimal = _Row("QtyUM3")

        Dim oQtyUM1S As Decimal = _Row("QtyUM1S")
        Dim oQtyUM2S As Decimal = _Row("QtyUM2S")
        Dim oQtyUM3S As Decimal = _Row("QtyUM3S")

        Dim oiDecUM1 As Byte = _Row("iDecUM1")
        Dim oiDecUM2 As Byte = _Row("iDecUM2")
        Dim oiDecUM3 As Byte = _Row("iDecUM3")

        ' Nothing is redistributed for a non-positive UM1 sum or when UM1 still equals its
        ' original; in the second case, edits to UM2 or UM3 alone on that row are not written back
        ' either.
        If oQtyUM1 <= 0 Then Exit Sub
        If oQtyUM1 = oQtyUM1S Then Exit Sub

        Dim cf1 As Decimal = 0
        Dim cf2 As Decimal = 0
        Dim cf3 As Decimal = 0

        ' Each unit gets its own scale factor, edited sum over original sum; for example, an
        ' original 30 edited to 20 gives cf1 = 0.6666…. When an original sum is zero the factor
        ' stays 0, so every matching line but the last gets 0 and the last receives the whole
        ' edited amount.
        If oQtyUM1S <> 0 Then cf1 = oQtyUM1 / oQtyUM1S
        If oQtyUM2S <> 0 Then cf2 = oQtyUM2 / oQtyUM2S
        If oQtyUM3S <> 0 Then cf3 = oQtyUM3 / oQtyUM3S

        ' Running totals of the rounded shares already given to every line except the last.
        Dim sQtyUM1 As Decimal = 0
        Dim sQtyUM2 As Decimal = 0
        Dim sQtyUM3 As Decimal = 0

        ' Detail lines match when they have non-zero UM1 and the same group key as in DataLoad.
        ' They are taken in ItemData order, so the last one found absorbs the rounding
        ' remainder.
        Dim rs1 = From row In ItemData
                    Let RowID = JS_IsNull(row.Field(Of String)("RowID"), "")
                    Let ItemID = JS_IsNull(row.Field(Of String)(FldItemID), "")
                    Let ItemName = JS_IsNull(row.Field(Of String)(FldItemName), "")
                    Let ColorID = JS_IsNull(row.Field(Of String)(FldColorID), "")
                    Let SizeID = JS_IsNull(row.Field(Of String)(FldSizeID), "")
                    Let AbcID = JS_IsNull(row.Field(Of String)(FldAbcID), "")
                    Let UMID1 = JS_IsNull(row.Field(Of String)(FldUMID1), "")
                    Let UMID2 = JS_IsNull(row.Field(Of String)(FldUMID2), "")
                    Let UMID3 = JS_IsNull(row.Field(Of String)(FldUMID3), "")
                    Let Factor1 = row.Field(Of Decimal?)("Factor1").GetValueOrDefault()
                    Let Factor3 = row.Field(Of Decimal?)("Factor3").GetValueOrDefault()
                    Let iDecUM1 = row.Field(Of Byte?)("iDecUM1").GetValueOrDefault()
                    Let iDecUM2 = row.Field(Of Byte?)("iDecUM2").GetValueOrDefault()
                    Let iDecUM3 = row.Field(Of Byte?)("iDecUM3").GetValueOrDefault()
                    Let QtyUM1 = JS_IsNull(row.Field(Of Decimal?)(FldQtyUM1), 0)
                    Let QtyUM2 = JS_IsNull(row.Field(Of Decimal?)(FldQtyUM2), 0)
                    Let QtyUM3 = JS_IsNull(row.Field(Of Decimal?)(FldQtyUM3), 0)
                    Where QtyUM1 <> 0 _
                    AndAlso ItemID.Equals(oItemID) _
                    AndAlso ItemName.Equals(oItemName) _
                    AndAlso ColorID.Equals(oColorID) _
                    AndAlso SizeID.Equals(oSizeID) _
                    AndAlso AbcID.Equals(oAbcID) _
                    AndAlso UMID1.Equals(oUMID1) _
                    AndAlso UMID2.Equals(oUMID2) _
                    AndAlso UMID3.Equals(oUMID3) _
                    AndAlso Factor1 = oFactor1 _
                    AndAlso Factor3 = oFactor3 _
                    AndAlso iDecUM1 = oiDecUM1 _
                    AndAlso iDecUM2 = oiDecUM2 _
                    AndAlso iDecUM3 = oiDecUM3
                    Select RowID, QtyUM1, QtyUM2, QtyUM3

        ' The key match above uses String.Equals, which compares ordinally whatever Option Compare
        ' says. If no detail line matches, the summary edit is not applied.
        If rs1.Count < 1 Then Exit Sub

        For i As Int32 = 0 To rs1.Count - 1
            Dim RowID As String = rs1(i).RowID
            ' Each line's original quantity is scaled by its unit's factor and then rounded to
            ' that unit's decimal count from the summary row.
            Dim QtyUM1 As Decimal = rs1(i).QtyUM1 * cf1
            Dim QtyUM2 As Decimal = rs1(i).QtyUM2 * cf2
            Dim QtyUM3 As Decimal = rs1(i).QtyUM3 * cf3

            QtyUM1 = JS_Round(QtyUM1, oiDecUM1)
            QtyUM2 = JS_Round(QtyUM2, oiDecUM2)
            QtyUM3 = JS_Round(QtyUM3, oiDecUM3)

            ' The last line takes the edited total minus the shares already given, so the lines
            ' add up exactly to the summary despite rounding. Continuing the example with three
            ' lines of 10: if the first two round to 7 each, the last gets 20 - 14 = 6.
            If i = rs1.Count - 1 Then
                QtyUM1 = oQtyUM1 - sQtyUM1
                QtyUM2 = oQtyUM2 - sQtyUM2
                QtyUM3 = oQtyUM3 - sQtyUM3
            Else
                sQtyUM1 += QtyUM1
                sQtyUM2 += QtyUM2
                sQtyUM3 += QtyUM3
            End If
            ' Each share is written straight into ItemData, found by RowID.
            AlloSet(RowID, QtyUM1, QtyUM2, QtyUM3)
        Next
    End Sub
    'Phan bo so ve Row
    Private Sub AlloSet(_RowID As String, _QtyUM1 As Decimal, _QtyUM2 As Decimal, _QtyUM3 As Decimal)
        ' Linear search that stops at the first row with this RowID; if none matches, the values
        ' are discarded. Equals compares the stored object, so a row whose RowID is DBNull never
        ' matches.
        For Each row As DataRow In ItemData.Rows
            If row("RowID").Equals(_RowID) Then
                row(FldQtyUM1) = _QtyUM1
                row(FldQtyUM2) = _QtyUM2
                row(FldQtyUM3) = _QtyUM3
                Exit Sub
            End If
        Next
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Points CalcQty at the summary table's quantity columns before the grid is bound.
        CalcQty.QtyUM1 = "QtyUM1"
        CalcQty.QtyUM2 = "QtyUM2"
        CalcQty.QtyUM3 = "QtyUM3"
        ' Grid options and layout are set before DataLoad binds the summary table.
        IniGrid()
        DataLoad()
        JS_PrintBar1.PrintEnable = IIf(iStatus > 1, True, False)
    End Sub

    ''' <summary>
    ''' Handles edits of the three quantity columns; the string Select Case follows Option Compare
    ''' Text, so the column-name match ignores case.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        Dim dr As DataRow = dgvItem.GetDataRow(e.RowHandle)
        If dr Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case "QtyUM1", "QtyUM2", "QtyUM3"
                ' If this handler is entered again while CalcQty is running, the flag makes it
                ' return at once; UpdateSummary then refreshes the grid totals after the
                ' calculation.
                If CalcQty.IsCalculating Then Exit Sub
                CalcQty.IsCalculating = True
                CalcQty.CalcQty(dr, e.Column.Name)
                CalcQty.IsCalculating = False
                dgvItem.UpdateSummary()
        End Select
    End Sub

    ''' <summary>
    ''' Writes the edits back to ItemData and commits them with AcceptChanges, so the caller
    ''' receives the new quantities with no pending changes, then closes with OK.
    ''' </summary>
    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Allo()
        ItemData.AcceptChanges()
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Closes without calling Allo, so ItemData keeps the quantities it had after loading.
    ''' </summary>
    Private Sub JS_PrintBar1_ClickClose(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickClose
        DialogResult = DialogResult.Cancel
    End Sub
End Class
