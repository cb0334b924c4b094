' Stand-in for DevExpress Spreadsheet: a workbook read from .xls/.xlsx files by the ExcelDataReader package, its
' sheets' cells turned into DataTables, and a control that shows the cells in a grid.
Imports System.ComponentModel
Imports System.IO
Imports System.Windows.Forms
Imports DevExpress.Spreadsheet
Imports DevExpress.Spreadsheet.Export

Namespace DevExpress.Spreadsheet
    Public Interface IWorkbook
        ReadOnly Property Worksheets As WorksheetCollection
    End Interface

    Partial Public Class Workbook
        Implements IWorkbook
        Public ReadOnly Property Worksheets As New WorksheetCollection Implements IWorkbook.Worksheets

        ''' Reads every sheet of an .xls, .xlsx or .csv file, cell by cell.
        Public Sub LoadDocument(fileName As String)
            Worksheets.Clear()
            Using stream = File.Open(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Using reader = If(Path.GetExtension(fileName).Equals(".csv", StringComparison.OrdinalIgnoreCase),
                                  ExcelDataReader.ExcelReaderFactory.CreateCsvReader(stream), ExcelDataReader.ExcelReaderFactory.CreateReader(stream))
                    ' Only the cell values the reader returns are kept, and formulas, formatting
                    ' and merged cells are dropped, whereas the DevExpress workbook loads the
                    ' whole document.
                    Do
                        Dim ws As New Worksheet(If(reader.Name, "Sheet" & (Worksheets.Count + 1)))
                        While reader.Read()
                            Dim row(reader.FieldCount - 1) As Object
                            For i = 0 To reader.FieldCount - 1
                                row(i) = reader.GetValue(i)
                            Next
                            ws.Rows.Add(row)
                        End While
                        Worksheets.Add(ws)
                    Loop While reader.NextResult()
                End Using
            End Using
        End Sub
    End Class

    Partial Public Class WorksheetCollection
        Inherits ObjectModel.Collection(Of Worksheet)
        Default Public Overloads ReadOnly Property Item(name As String) As Worksheet
            Get
                Dim ws = Me.FirstOrDefault(Function(w) String.Equals(w.Name, name, StringComparison.OrdinalIgnoreCase))
                If ws Is Nothing Then Throw New ArgumentException("No worksheet named " & name)
                Return ws
            End Get
        End Property
    End Class

    ''' A rectangle of cells: first and last row and column, zero-based.
    Partial Public Class CellRange
        Friend Sub New(sheet As Worksheet, top As Integer, left As Integer, bottom As Integer, right As Integer)
            Worksheet = sheet : TopRowIndex = top : LeftColumnIndex = left : BottomRowIndex = bottom : RightColumnIndex = right
        End Sub
        Public ReadOnly Property Worksheet As Worksheet
        Public ReadOnly Property TopRowIndex As Integer
        Public ReadOnly Property LeftColumnIndex As Integer
        Public ReadOnly Property BottomRowIndex As Integer
        Public ReadOnly Property RightColumnIndex As Integer
        Public ReadOnly Property RowCount As Integer
            Get
                Return BottomRowIndex - TopRowIndex + 1
            End Get
        End Property
        Public ReadOnly Property ColumnCount As Integer
            Get
                Return RightColumnIndex - LeftColumnIndex + 1
            End Get
        End Property
        Public Function GetReferenceA1() As String
            Return Cell.ColumnName(LeftColumnIndex) & (TopRowIndex + 1) & ":" & Cell.ColumnName(RightColumnIndex) & (BottomRowIndex + 1)
        End Function
    End Class

    Partial Public Class Cell
        Friend Sub New(sheet As Worksheet, row As Integer, column As Integer)
            Worksheet = sheet : RowIndex = row : ColumnIndex = column
        End Sub
        Public ReadOnly Property Worksheet As Worksheet
        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property ColumnIndex As Integer
        Public ReadOnly Property Value As Object
            Get
                Return Worksheet.GetValue(RowIndex, ColumnIndex)
            End Get
        End Property
        Public Function GetReferenceA1() As String
            Return ColumnName(ColumnIndex) & (RowIndex + 1)
        End Function
        Friend Shared Function ColumnName(index As Integer) As String
            Dim s = ""
            index += 1
            Do While index > 0
                Dim m = (index - 1) Mod 26
                s = ChrW(65 + m) & s
                index = (index - m - 1) \ 26
            Loop
            Return s
        End Function
    End Class

    Partial Public Class Worksheet
        Friend ReadOnly Rows As New List(Of Object())
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public Property Name As String

        Friend Function GetValue(row As Integer, column As Integer) As Object
            If row < 0 OrElse row >= Rows.Count OrElse column < 0 OrElse column >= Rows(row).Length Then Return Nothing
            Dim v = Rows(row)(column)
            Return If(IsDBNull(v), Nothing, v)
        End Function

        Private Shared Function IsEmptyValue(v As Object) As Boolean
            Return v Is Nothing OrElse IsDBNull(v) OrElse (TypeOf v Is String AndAlso CStr(v).Trim() = "")
        End Function

        ''' The smallest range that holds every non-empty cell.
        Public Function GetDataRange() As CellRange
            Dim top = -1, bottom = -1, left = Integer.MaxValue, right = -1
            For r = 0 To Rows.Count - 1
                For c = 0 To Rows(r).Length - 1
                    If IsEmptyValue(Rows(r)(c)) Then Continue For
                    If top < 0 Then top = r
                    bottom = r : left = Math.Min(left, c) : right = Math.Max(right, c)
                Next
            Next
            If top < 0 Then Return New CellRange(Me, 0, 0, 0, 0)
            Return New CellRange(Me, top, left, bottom, right)
        End Function

        ''' A table with a column for each column of the range, named by its first row when asked; each column's
        ''' type is that of its first value (number, date, true/false or text); other values are converted on export.
        Public Function CreateDataTable(range As CellRange, rangeHasHeaders As Boolean) As DataTable
            Dim t As New DataTable(Name)
            Dim first = range.TopRowIndex + If(rangeHasHeaders, 1, 0)
            For c = range.LeftColumnIndex To range.RightColumnIndex
                Dim head = If(rangeHasHeaders, Convert.ToString(GetValue(range.TopRowIndex, c)).Trim(), "")
                If head = "" Then head = "Column" & (c - range.LeftColumnIndex + 1)
                Dim n = head, k = 1
                Do While t.Columns.Contains(n) : k += 1 : n = head & k : Loop
                Dim sample = Enumerable.Range(first, Math.Max(0, range.BottomRowIndex - first + 1)).Select(Function(r) GetValue(r, c)).FirstOrDefault(Function(v) Not IsEmptyValue(v))
                t.Columns.Add(n, If(sample Is Nothing, GetType(String), KindOf(sample)))
            Next
            Return t
        End Function

        Private Shared Function KindOf(v As Object) As Type
            If TypeOf v Is Date Then Return GetType(Date)
            If TypeOf v Is Boolean Then Return GetType(Boolean)
            If TypeOf v Is Double OrElse TypeOf v Is Integer OrElse TypeOf v Is Decimal OrElse TypeOf v Is Long OrElse TypeOf v Is Single Then Return GetType(Double)
            Return GetType(String)
        End Function

        Public Function CreateDataTableExporter(range As CellRange, dataTable As DataTable, rangeHasHeaders As Boolean) As DataTableExporter
            Return New DataTableExporter(Me, range, dataTable, rangeHasHeaders)
        End Function
    End Class
End Namespace

Namespace DevExpress.Spreadsheet.Export
    Public Enum DataTableExporterAction
        [Continue] = 0
        [Stop] = 1
        SkipRow = 2
    End Enum

    Partial Public Class CellValueToColumnTypeConverter
        Public Property SkipErrorValues As Boolean = True
        Public Property EmptyCellValue As Object = DBNull.Value
    End Class

    Partial Public Class DataTableExporterOptions
        Public Property ConvertEmptyCells As Boolean
        Public Property SkipEmptyRows As Boolean = True
        Public ReadOnly Property DefaultCellValueToColumnTypeConverter As New CellValueToColumnTypeConverter
    End Class

    Partial Public Class CellValueConversionErrorEventArgs
        Inherits EventArgs
        Friend Sub New(cell As Cell, column As DataColumn)
            Me.Cell = cell : Me.DataColumn = column
        End Sub
        Public ReadOnly Property Cell As Cell
        Public ReadOnly Property DataColumn As DataColumn
        Public Property DataTableValue As Object = DBNull.Value
        Public Property Action As DataTableExporterAction = DataTableExporterAction.Stop
    End Class
    Public Delegate Sub CellValueConversionErrorEventHandler(sender As Object, e As CellValueConversionErrorEventArgs)

    ''' Copies the cells of a range into the rows of a table, converting each to its column's type.
    Partial Public Class DataTableExporter
        Private ReadOnly _sheet As Worksheet, _range As CellRange, _table As DataTable, _headers As Boolean
        Public Event CellValueConversionError As CellValueConversionErrorEventHandler
        Public ReadOnly Property Options As New DataTableExporterOptions
        Friend Sub New(sheet As Worksheet, range As CellRange, table As DataTable, headers As Boolean)
            _sheet = sheet : _range = range : _table = table : _headers = headers
        End Sub

        Public Sub Export()
            For r = _range.TopRowIndex + If(_headers, 1, 0) To _range.BottomRowIndex
                Dim values(_table.Columns.Count - 1) As Object
                Dim empty = True, skip = False
                For c = 0 To Math.Min(_table.Columns.Count, _range.ColumnCount) - 1
                    Dim column = _table.Columns(c)
                    Dim v = _sheet.GetValue(r, _range.LeftColumnIndex + c)
                    If v Is Nothing OrElse (TypeOf v Is String AndAlso CStr(v) = "" AndAlso column.DataType IsNot GetType(String)) Then
                        values(c) = If(Options.ConvertEmptyCells, Options.DefaultCellValueToColumnTypeConverter.EmptyCellValue, DBNull.Value)
                        Continue For
                    End If
                    empty = False
                    Try
                        values(c) = ConvertTo(v, column.DataType)
                    Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                        Dim e As New CellValueConversionErrorEventArgs(New Cell(_sheet, r, _range.LeftColumnIndex + c), column)
                        RaiseEvent CellValueConversionError(Me, e)
                        Select Case e.Action
                            Case DataTableExporterAction.Continue : values(c) = If(e.DataTableValue, DBNull.Value)
                            Case DataTableExporterAction.SkipRow : skip = True : Exit For
                            Case Else : Return
                        End Select
                    End Try
                Next
                If skip OrElse (empty AndAlso Options.SkipEmptyRows) Then Continue For
                _table.Rows.Add(values)
            Next
        End Sub

        Private Shared Function ConvertTo(v As Object, type As Type) As Object
            If type Is GetType(String) Then Return If(TypeOf v Is Date, CDate(v).ToString("yyyy-MM-dd HH:mm:ss"), Convert.ToString(v))
            If type Is GetType(Date) AndAlso TypeOf v Is Double Then Return Date.FromOADate(CDbl(v))
            Return Convert.ChangeType(v, type, Globalization.CultureInfo.CurrentCulture)
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraSpreadsheet
    ''' Shows the sheets of the loaded workbook, one tab a sheet, each sheet's cells in a grid.
    Partial Public Class SpreadsheetControl
        Inherits UserControl
        Implements ISupportInitialize
        Private ReadOnly _tabs As New TabControl With {.Dock = DockStyle.Fill}
        Public Sub New()
            Controls.Add(_tabs)
        End Sub
        Public ReadOnly Property Document As IWorkbook = New Workbook

        Public Sub LoadDocument(fileName As String)
            DirectCast(Document, Workbook).LoadDocument(fileName)
            _tabs.TabPages.Clear()
            For Each ws In Document.Worksheets
                Dim range = ws.GetDataRange()
                Dim t As New DataTable
                For c = 0 To range.RightColumnIndex
                    t.Columns.Add(Cell.ColumnName(c), GetType(Object))
                Next
                For r = 0 To range.BottomRowIndex
                    t.Rows.Add(Enumerable.Range(0, t.Columns.Count).Select(Function(c) ws.GetValue(r, c)).ToArray())
                Next
                Dim page As New TabPage(ws.Name)
                ' The grid here is read-only and holds bare values only, whereas the DevExpress
                ' control is an editable spreadsheet with formulas and formatting.
                page.Controls.Add(New DataGridView With {.Dock = DockStyle.Fill, .DataSource = t, .ReadOnly = True, .AllowUserToAddRows = False})
                _tabs.TabPages.Add(page)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
