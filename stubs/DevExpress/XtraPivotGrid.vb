' Stand-in for DevExpress XtraPivotGrid: the pivot grid summarises its DataSource rows by its row, column and data
' fields (area, area index, summary type, format) and shows the result plainly in a DataGridView.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Data.PivotGrid
Imports DevExpress.Utils

Namespace DevExpress.Data.PivotGrid
    ''' <summary>
    ''' Only five summary types exist here; DevExpress also offers further kinds, such as standard
    ''' deviation and variance.
    ''' </summary>
    Public Enum PivotSummaryType
        Count = 0
        Sum = 1
        Min = 2
        Max = 3
        Average = 4
    End Enum
End Namespace

Namespace DevExpress.XtraPivotGrid
    Public Enum PivotArea
        RowArea = 0
        ColumnArea = 1
        FilterArea = 2
        DataArea = 3
    End Enum

    Public Enum PivotGridGroupInterval
        [Default] = 0
        [Date] = 1
        DateMonth = 2
        DateYear = 3
    End Enum

    Partial Public Class PivotGridField
        Inherits Component
        Private _caption As String
        Friend Owner As PivotGridControl
        Public Sub New()
        End Sub
        Public Sub New(fieldName As String, area As PivotArea)
            Me.FieldName = fieldName : Me.Area = area
        End Sub
        Public Property Name As String = ""
        Public Property FieldName As String = ""
        Public Property Area As PivotArea
        Public Property AreaIndex As Integer = -1
        Public Property Width As Integer = 100
        Public Property Visible As Boolean = True
        Public Property SummaryType As PivotSummaryType = PivotSummaryType.Sum
        ''' <summary>
        ''' GroupInterval is never read here, so rows are grouped by the raw field value and two
        ''' dates in the same month stay apart, whereas DevExpress groups them by the chosen date
        ''' interval.
        ''' </summary>
        Public Property GroupInterval As PivotGridGroupInterval
        Public Property Tag As Object
        Public ReadOnly Property CellFormat As New FormatInfo
        ''' <summary>
        ''' ValueFormat is never read here, because Display formats row and column field values with
        ''' CellFormat too; DevExpress uses ValueFormat for field values and CellFormat for data
        ''' cells.
        ''' </summary>
        Public ReadOnly Property ValueFormat As New FormatInfo
        Public Property Caption As String
            Get
                Return If(String.IsNullOrEmpty(_caption), FieldName, _caption)
            End Get
            Set(value As String)
                _caption = value
            End Set
        End Property
        Friend Function Display(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Dim f = TryCast(value, IFormattable)
            Dim fs = CellFormat.FormatString
            If f Is Nothing OrElse String.IsNullOrEmpty(fs) Then Return Convert.ToString(value)
            Try
                Return If(fs.Contains("{"), String.Format(fs, value), f.ToString(fs, Nothing))
            Catch ex As FormatException
                Return Convert.ToString(value)
            End Try
        End Function
    End Class

    Partial Public Class PivotGridFieldCollection
        Inherits ObjectModel.Collection(Of PivotGridField)
        Private ReadOnly _owner As PivotGridControl
        Friend Sub New(owner As PivotGridControl)
            _owner = owner
        End Sub
        Default Public Overloads ReadOnly Property Item(fieldName As String) As PivotGridField
            Get
                For Each f In Me
                    If String.Equals(f.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(f.Name, fieldName, StringComparison.OrdinalIgnoreCase) Then Return f
                Next
                Return Nothing
            End Get
        End Property
        Public Overloads Function Add(fieldName As String, area As PivotArea) As PivotGridField
            Dim f As New PivotGridField(fieldName, area)
            Add(f)
            Return f
        End Function
        Public Sub AddRange(fields As PivotGridField())
            For Each f In fields
                Add(f)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As PivotGridField)
            item.Owner = _owner
            MyBase.InsertItem(index, item)
            _owner.LayoutChanged()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _owner.LayoutChanged()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _owner.LayoutChanged()
        End Sub
    End Class

    Partial Public Class PivotGridOptionsView
        Private ReadOnly _owner As PivotGridControl
        Private _colTotals As Boolean = True, _rowTotals As Boolean = True
        Friend Sub New(owner As PivotGridControl)
            _owner = owner
        End Sub
        ''' The total column at the right of each row.
        Public Property ShowColumnGrandTotals As Boolean
            Get
                Return _colTotals
            End Get
            Set(value As Boolean)
                _colTotals = value : _owner.LayoutChanged()
            End Set
        End Property
        ''' The total row under the rows.
        Public Property ShowRowGrandTotals As Boolean
            Get
                Return _rowTotals
            End Get
            Set(value As Boolean)
                _rowTotals = value : _owner.LayoutChanged()
            End Set
        End Property
        ''' <summary>
        ''' These two are never read, because Summarise builds only grand totals with no subtotal
        ''' per outer field value, whereas DevExpress shows such subtotals when they are on; the
        ''' header options below also change nothing here.
        ''' </summary>
        Public Property ShowColumnTotals As Boolean = True
        Public Property ShowRowTotals As Boolean = True
        Public Property ShowColumnHeaders As Boolean = True
        Public Property ShowDataHeaders As Boolean = True
        Public Property ShowFilterHeaders As Boolean = True
        Public Property ShowRowHeaders As Boolean = True
    End Class

    Public Delegate Sub PivotCellEventHandler(sender As Object, e As PivotCellEventArgs)
    Public Delegate Sub PivotCustomDrawCellEventHandler(sender As Object, e As PivotCustomDrawCellEventArgs)

    ''' A data cell of the pivot: its value and the row and column field values it sums up.
    Partial Public Class PivotCellEventArgs
        Inherits EventArgs
        Private ReadOnly _values As Dictionary(Of PivotGridField, Object)
        Friend Sub New(value As Object, dataField As PivotGridField, values As Dictionary(Of PivotGridField, Object), rowIndex As Integer, columnIndex As Integer)
            Me.Value = value : Me.DataField = dataField : _values = values : Me.RowIndex = rowIndex : Me.ColumnIndex = columnIndex
        End Sub
        Public ReadOnly Property Value As Object
        Public ReadOnly Property DataField As PivotGridField
        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property ColumnIndex As Integer
        Public Function GetFieldValue(field As PivotGridField) As Object
            Dim v As Object = Nothing
            If field IsNot Nothing AndAlso _values.TryGetValue(field, v) Then Return v
            Return Nothing
        End Function
    End Class

    Partial Public Class PivotCustomDrawCellEventArgs
        Inherits PivotCellEventArgs
        Friend Sub New(c As PivotCellEventArgs, values As Dictionary(Of PivotGridField, Object))
            MyBase.New(c.Value, c.DataField, values, c.RowIndex, c.ColumnIndex)
        End Sub
        Public ReadOnly Property Appearance As New AppearanceObject
        ''' <summary>
        ''' Handled is never read, so only Appearance BackColor and ForeColor reach the cell and the
        ''' grid still paints it, whereas in DevExpress setting Handled stops the default painting.
        ''' </summary>
        Public Property Handled As Boolean
    End Class

    Partial Public Class PivotGridControl
        Inherits UserControl
        Implements ISupportInitialize

        ''' One column of the result: the column field values, the data field, and whether it is the total.
        Private Class ColumnKey
            Public Values As Object()
            Public DataField As PivotGridField
        End Class
        Private Class RowKey
            Public Values As Object()
        End Class

        Private ReadOnly _grid As New DataGridView
        Private _dataSource As Object
        Private _dirty As Boolean
        Private _rowFields As New List(Of PivotGridField), _colFields As New List(Of PivotGridField), _dataFields As New List(Of PivotGridField)
        Private _rowKeys As New List(Of RowKey), _colKeys As New List(Of ColumnKey)
        Private _result As DataTable
        Friend Event DataChanged As EventHandler

        Public Event CellClick As PivotCellEventHandler
        Public Event CellDoubleClick As PivotCellEventHandler
        Public Event CustomDrawCell As PivotCustomDrawCellEventHandler

        Public ReadOnly Property Fields As PivotGridFieldCollection
        Public ReadOnly Property OptionsView As PivotGridOptionsView

        Public Sub New()
            Fields = New PivotGridFieldCollection(Me)
            OptionsView = New PivotGridOptionsView(Me)
            With _grid
                .Dock = DockStyle.Fill
                .BackgroundColor = Color.White
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .RowHeadersVisible = False
                .SelectionMode = DataGridViewSelectionMode.CellSelect
            End With
            Controls.Add(_grid)
            AddHandler _grid.CellFormatting, AddressOf Grid_CellFormatting
            AddHandler _grid.CellClick, Sub(s, e) RaiseCell(e.RowIndex, e.ColumnIndex, False)
            AddHandler _grid.CellDoubleClick, Sub(s, e) RaiseCell(e.RowIndex, e.ColumnIndex, True)
        End Sub

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                Rebuild()
            End Set
        End Property

        Public Property DataMember As String = ""

        ''' <summary>
        ''' BeginInit and EndInit do nothing, so changes made during initialisation are deferred
        ''' only by the rebuild that LayoutChanged posts, whereas DevExpress holds them until
        ''' EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        ''' <summary>
        ''' BeginUpdate does nothing here, so field changes still post a rebuild through
        ''' LayoutChanged, and EndUpdate always rebuilds at once; DevExpress holds all updates from
        ''' BeginUpdate until EndUpdate.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub
        Public Sub EndUpdate()
            Rebuild()
        End Sub
        Public Sub RefreshData()
            Rebuild()
        End Sub

        Protected Overrides Sub OnContextMenuStripChanged(e As EventArgs)
            _grid.ContextMenuStrip = ContextMenuStrip
            MyBase.OnContextMenuStripChanged(e)
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            If _dirty Then Rebuild()
        End Sub

        ''' A field or option changed: the result is computed again once the changes of this turn are done.
        Friend Sub LayoutChanged()
            If _dirty Then Return
            _dirty = True
            If IsHandleCreated Then BeginInvoke(New MethodInvoker(Sub() If _dirty Then Rebuild()))
        End Sub

        ''' The source rows as a table: a DataTable, DataView, DataSet or BindingSource over one of them.
        Private Function SourceTable() As DataTable
            Dim src = _dataSource
            Dim bs = TryCast(src, BindingSource)
            If bs IsNot Nothing Then
                If TypeOf bs.List Is DataView Then Return DirectCast(bs.List, DataView).ToTable()
                src = bs.DataSource
            End If
            If TypeOf src Is DataView Then Return DirectCast(src, DataView).ToTable()
            If TypeOf src Is DataTable Then Return DirectCast(src, DataTable)
            Dim ds = TryCast(src, DataSet)
            If ds IsNot Nothing AndAlso ds.Tables.Count > 0 Then Return If(String.IsNullOrEmpty(DataMember), ds.Tables(0), ds.Tables(DataMember))
            ' Any other data source, such as a list of objects, gives Nothing and so an empty grid
            ' here, whereas DevExpress binds to lists of objects as well.
            Return Nothing
        End Function

        ''' <summary>
        ''' Rebuild gathers only row, column and data fields, so filter-area fields neither show
        ''' headers nor filter rows here, unlike DevExpress.
        ''' </summary>
        Private Function AreaFields(area As PivotArea, table As DataTable) As List(Of PivotGridField)
            Return Fields.Where(Function(f) f.Visible AndAlso f.Area = area AndAlso table.Columns.Contains(f.FieldName)) _
                .Select(Function(f, i) New With {f, i}).OrderBy(Function(x) If(x.f.AreaIndex < 0, Integer.MaxValue, x.f.AreaIndex)).ThenBy(Function(x) x.i) _
                .Select(Function(x) x.f).ToList()
        End Function

        Private Shared Function KeyText(values As Object()) As String
            Return String.Join(ChrW(31), values.Select(Function(v) If(v Is Nothing OrElse IsDBNull(v), ChrW(30), Convert.ToString(v))))
        End Function

        Private Shared Function CompareKeys(a As Object(), b As Object()) As Integer
            For i = 0 To a.Length - 1
                Dim x = If(IsDBNull(a(i)), Nothing, a(i)), y = If(IsDBNull(b(i)), Nothing, b(i))
                Dim c As Integer
                If x Is Nothing OrElse y Is Nothing Then
                    c = If(x Is Nothing, If(y Is Nothing, 0, -1), 1)
                ElseIf x.GetType() Is y.GetType() AndAlso TypeOf x Is IComparable Then
                    c = DirectCast(x, IComparable).CompareTo(y)
                Else
                    c = String.Compare(Convert.ToString(x), Convert.ToString(y), StringComparison.CurrentCulture)
                End If
                If c <> 0 Then Return c
            Next
            Return 0
        End Function

        ''' Sums, counts, averages or takes the least/greatest of the values of one cell.
        Private Class Accumulator
            Public Sum As Decimal, Count As Integer, Min As Object, Max As Object
            Public Sub Add(v As Object)
                If v Is Nothing OrElse IsDBNull(v) Then Return
                Count += 1
                Dim d As Decimal
                If TypeOf v IsNot String AndAlso TypeOf v IsNot Date AndAlso TypeOf v IsNot Boolean Then
                    Try
                        d = Convert.ToDecimal(v) : Sum += d
                    Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException OrElse TypeOf ex Is FormatException
                    End Try
                End If
                If Min Is Nothing OrElse CompareKeys({v}, {Min}) < 0 Then Min = v
                If Max Is Nothing OrElse CompareKeys({v}, {Max}) > 0 Then Max = v
            End Sub
            Public Function Result(type As PivotSummaryType) As Object
                If Count = 0 Then Return DBNull.Value
                Select Case type
                    Case PivotSummaryType.Count : Return Count
                    Case PivotSummaryType.Min : Return Min
                    Case PivotSummaryType.Max : Return Max
                    Case PivotSummaryType.Average : Return Sum / Count
                    Case Else : Return Sum
                End Select
            End Function
        End Class

        ''' Groups the source rows by the row fields and the column fields and sums each data field.
        Private Sub Rebuild()
            _dirty = False
            _grid.DataSource = Nothing
            _rowKeys.Clear() : _colKeys.Clear()
            _result = Nothing
            Dim src = SourceTable()
            If src IsNot Nothing Then
                _rowFields = AreaFields(PivotArea.RowArea, src)
                _colFields = AreaFields(PivotArea.ColumnArea, src)
                _dataFields = AreaFields(PivotArea.DataArea, src)
                If _rowFields.Count + _colFields.Count + _dataFields.Count = 0 Then
                    _result = src
                Else
                    _result = Summarise(src)
                End If
                _grid.DataSource = _result
                For Each c As DataGridViewColumn In _grid.Columns
                    c.SortMode = DataGridViewColumnSortMode.NotSortable
                    If c.Index < _rowFields.Count AndAlso _result IsNot src Then c.Width = _rowFields(c.Index).Width
                Next
            End If
            RaiseEvent DataChanged(Me, EventArgs.Empty)
        End Sub

        Private Function Summarise(src As DataTable) As DataTable
            Dim rows As New Dictionary(Of String, Object())
            Dim cols As New Dictionary(Of String, Object())
            Dim cells As New Dictionary(Of String, Accumulator)
            For Each r As DataRow In src.Rows
                If r.RowState = DataRowState.Deleted Then Continue For
                Dim rv = _rowFields.Select(Function(f) r(f.FieldName)).ToArray()
                Dim cv = _colFields.Select(Function(f) r(f.FieldName)).ToArray()
                Dim rk = KeyText(rv), ck = KeyText(cv)
                If Not rows.ContainsKey(rk) Then rows(rk) = rv
                If Not cols.ContainsKey(ck) Then cols(ck) = cv
                For Each d In _dataFields
                    For Each key In {rk & ChrW(29) & ck, rk & ChrW(29) & "*", "*" & ChrW(29) & ck, "*" & ChrW(29) & "*"}
                        Dim acc As Accumulator = Nothing
                        If Not cells.TryGetValue(key & ChrW(28) & d.FieldName, acc) Then
                            acc = New Accumulator : cells(key & ChrW(28) & d.FieldName) = acc
                        End If
                        acc.Add(r(d.FieldName))
                    Next
                Next
            Next
            Dim rowList = rows.Values.ToList() : rowList.Sort(AddressOf CompareKeys)
            Dim colList = cols.Values.ToList() : colList.Sort(AddressOf CompareKeys)
            Dim result As New DataTable
            Dim used As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim unique = Function(name As String) As String
                             Dim n = If(String.IsNullOrEmpty(name), "Column", name), i = 1
                             Do While used.Contains(n) : i += 1 : n = name & " (" & i & ")" : Loop
                             used.Add(n)
                             Return n
                         End Function
            For Each f In _rowFields
                result.Columns.Add(unique(f.Caption), GetType(Object))
            Next
            Dim dataCaption = Function(cv As Object(), d As PivotGridField) As String
                                  Dim head = If(cv Is Nothing, "Grand Total", String.Join(" | ", cv.Select(Function(v, i) _colFields(i).Display(v))))
                                  If _colFields.Count = 0 AndAlso cv IsNot Nothing Then Return d.Caption
                                  Return If(_dataFields.Count > 1, head & " | " & d.Caption, head)
                              End Function
            Dim colSets As New List(Of Object())(colList)
            If OptionsView.ShowColumnGrandTotals AndAlso _colFields.Count > 0 Then colSets.Add(Nothing)
            For Each cv In colSets
                For Each d In _dataFields
                    _colKeys.Add(New ColumnKey With {.Values = cv, .DataField = d})
                    result.Columns.Add(unique(dataCaption(cv, d)), GetType(Object))
                Next
            Next
            Dim rowSets As New List(Of Object())(rowList)
            If OptionsView.ShowRowGrandTotals AndAlso _rowFields.Count > 0 Then rowSets.Add(Nothing)
            For Each rv In rowSets
                _rowKeys.Add(New RowKey With {.Values = rv})
                Dim nr = result.NewRow()
                For i = 0 To _rowFields.Count - 1
                    nr(i) = If(rv Is Nothing, If(i = 0, CObj("Grand Total"), DBNull.Value), rv(i))
                Next
                For j = 0 To _colKeys.Count - 1
                    Dim ck = _colKeys(j)
                    Dim key = If(rv Is Nothing, "*", KeyText(rv)) & ChrW(29) & If(ck.Values Is Nothing, "*", KeyText(ck.Values)) & ChrW(28) & ck.DataField.FieldName
                    Dim acc As Accumulator = Nothing
                    nr(_rowFields.Count + j) = If(cells.TryGetValue(key, acc), acc.Result(ck.DataField.SummaryType), DBNull.Value)
                Next
                result.Rows.Add(nr)
            Next
            Return result
        End Function

        Private Function FieldValues(rowIndex As Integer, colIndex As Integer) As Dictionary(Of PivotGridField, Object)
            Dim map As New Dictionary(Of PivotGridField, Object)
            If rowIndex >= 0 AndAlso rowIndex < _rowKeys.Count AndAlso _rowKeys(rowIndex).Values IsNot Nothing Then
                For i = 0 To _rowFields.Count - 1
                    map(_rowFields(i)) = _rowKeys(rowIndex).Values(i)
                Next
            End If
            Dim j = colIndex - _rowFields.Count
            If j >= 0 AndAlso j < _colKeys.Count AndAlso _colKeys(j).Values IsNot Nothing Then
                For i = 0 To _colFields.Count - 1
                    map(_colFields(i)) = _colKeys(j).Values(i)
                Next
            End If
            Return map
        End Function

        Private Function CellArgs(rowIndex As Integer, colIndex As Integer) As PivotCellEventArgs
            If _result Is Nothing OrElse rowIndex < 0 OrElse rowIndex >= _result.Rows.Count OrElse colIndex < 0 Then Return Nothing
            Dim v = _result.Rows(rowIndex)(colIndex)
            Dim j = colIndex - _rowFields.Count
            Dim d = If(j >= 0 AndAlso j < _colKeys.Count, _colKeys(j).DataField, Nothing)
            Return New PivotCellEventArgs(If(IsDBNull(v), Nothing, v), d, FieldValues(rowIndex, colIndex), rowIndex, colIndex)
        End Function

        Private Sub RaiseCell(rowIndex As Integer, colIndex As Integer, twice As Boolean)
            Dim e = CellArgs(rowIndex, colIndex)
            If e Is Nothing Then Return
            If twice Then RaiseEvent CellDoubleClick(Me, e) Else RaiseEvent CellClick(Me, e)
        End Sub

        Private Sub Grid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If _result Is Nothing OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.RowIndex >= _result.Rows.Count Then Return
            Dim field As PivotGridField
            If e.ColumnIndex < _rowFields.Count Then
                field = _rowFields(e.ColumnIndex)
            ElseIf e.ColumnIndex - _rowFields.Count < _colKeys.Count Then
                field = _colKeys(e.ColumnIndex - _rowFields.Count).DataField
                Dim c = CellArgs(e.RowIndex, e.ColumnIndex)
                Dim draw As New PivotCustomDrawCellEventArgs(c, FieldValues(e.RowIndex, e.ColumnIndex))
                RaiseEvent CustomDrawCell(Me, draw)
                If Not draw.Appearance.BackColor.IsEmpty Then e.CellStyle.BackColor = draw.Appearance.BackColor
                If Not draw.Appearance.ForeColor.IsEmpty Then e.CellStyle.ForeColor = draw.Appearance.ForeColor
                e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Else
                Return
            End If
            If e.Value IsNot Nothing AndAlso Not IsDBNull(e.Value) Then
                e.Value = field.Display(e.Value) : e.FormattingApplied = True
            End If
        End Sub

        ''' The summarised cells as (Series, Arguments, Values) rows: one series a column, one argument a row.
        Friend Function ChartTable() As DataTable
            If _dirty Then Rebuild()
            Dim t As New DataTable
            t.Columns.Add("Series", GetType(String)) : t.Columns.Add("Arguments", GetType(String)) : t.Columns.Add("Values", GetType(Double))
            If _result Is Nothing OrElse _dataFields.Count = 0 Then Return t
            For i = 0 To _rowKeys.Count - 1
                If _rowKeys(i).Values Is Nothing Then Continue For
                Dim arg = String.Join(" | ", _rowKeys(i).Values.Select(Function(v, k) _rowFields(k).Display(v)))
                For j = 0 To _colKeys.Count - 1
                    Dim ck = _colKeys(j)
                    If ck.Values Is Nothing Then Continue For
                    Dim v = _result.Rows(i)(_rowFields.Count + j)
                    If IsDBNull(v) Then Continue For
                    Dim series = String.Join(" | ", ck.Values.Select(Function(x, k) _colFields(k).Display(x)))
                    If _dataFields.Count > 1 OrElse series = "" Then series = If(series = "", ck.DataField.Caption, series & " | " & ck.DataField.Caption)
                    Dim d As Double
                    Try
                        d = Convert.ToDouble(v)
                    Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is FormatException
                        Continue For
                    End Try
                    t.Rows.Add(series, arg, d)
                Next
            Next
            Return t
        End Function

        ''' Shows the summarised rows in a window of their own, with a button that prints them.
        Public Sub ShowPrintPreview()
            If _dirty Then Rebuild()
            Using f As New Form With {.Text = If(FindForm()?.Text, Name), .Width = 900, .Height = 600, .StartPosition = FormStartPosition.CenterScreen}
                Dim view As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False, .DataSource = _result}
                AddHandler view.CellFormatting, AddressOf Grid_CellFormatting
                Dim bar As New ToolStrip
                bar.Items.Add("Print", Nothing, Sub() PrintTable(_result, f.Text))
                f.Controls.Add(view) : f.Controls.Add(bar)
                f.ShowDialog(FindForm())
            End Using
        End Sub

        Private Shared Sub PrintTable(table As DataTable, title As String)
            If table Is Nothing Then Return
            Dim doc As New Printing.PrintDocument With {.DocumentName = title}
            Dim rowIndex = 0
            AddHandler doc.PrintPage, Sub(s, e)
                                          Using font As New Font("Tahoma", 8)
                                              Dim y As Single = e.MarginBounds.Top
                                              If rowIndex = 0 Then
                                                  e.Graphics.DrawString(title, font, Brushes.Black, e.MarginBounds.Left, y) : y += font.Height * 2
                                                  e.Graphics.DrawString(String.Join(vbTab, table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)), font, Brushes.Black, e.MarginBounds.Left, y) : y += font.Height
                                              End If
                                              Do While rowIndex < table.Rows.Count AndAlso y < e.MarginBounds.Bottom
                                                  e.Graphics.DrawString(String.Join(vbTab, table.Rows(rowIndex).ItemArray.Select(Function(v) Convert.ToString(v))), font, Brushes.Black, e.MarginBounds.Left, y)
                                                  y += font.Height : rowIndex += 1
                                              Loop
                                              e.HasMorePages = rowIndex < table.Rows.Count
                                          End Using
                                      End Sub
            Using dlg As New PrintDialog With {.Document = doc, .UseEXDialog = True}
                If dlg.ShowDialog() = DialogResult.OK Then doc.Print()
            End Using
        End Sub
    End Class
End Namespace
