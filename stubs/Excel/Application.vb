' Stand-in for Excel's automation object, made by the program's CreateObject("Excel.Application"): workbooks whose sheets
' hold their cells, number formats, column widths and filter; Workbooks.Open reads an .xls/.xlsx file, SaveAs writes an .xlsx,
' and showing the application (Visible = True) writes the active workbook as an .xlsx in the temp folder's Excel folder and
' opens it as a file. Fonts, fills and window states are held only.
Imports System.Globalization
Imports System.IO
Imports System.IO.Compression
Imports System.Runtime.InteropServices
Imports System.Security
Imports System.Text

Namespace ExcelAutomation

    <ProgId("Excel.Application")>
    Public Class Application
        Private _Visible As Boolean

        Public ReadOnly Property Workbooks As New Workbooks(Me)
        Public Property ActiveWorkbook As Workbook
        Public Property Selection As Object
        Public Property WindowState As Integer
        ''' <summary>
        ''' Version is fixed at "16.0" here, whereas Excel reports the version that is actually
        ''' installed.
        ''' </summary>
        Public ReadOnly Property Version As String = "16.0"

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(value As Boolean)
                If value AndAlso Not _Visible AndAlso ActiveWorkbook IsNot Nothing Then
                    Dim folder = Path.Combine(Path.GetTempPath(), "Excel")
                    Directory.CreateDirectory(folder)
                    Dim file = Path.Combine(folder, Path.GetFileNameWithoutExtension(ActiveWorkbook.Name) & Now.ToString("-yyyyMMdd-HHmmss-fff") & ".xlsx")
                    ActiveWorkbook.Write(file)
                    Try
                        Process.Start(file)
                    Catch
                    End Try
                End If
                _Visible = value
            End Set
        End Property

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                Return ActiveWorkbook.ActiveSheet
            End Get
        End Property

        Public ReadOnly Property Sheets(Optional Index As Object = Nothing) As Object
            Get
                Return If(Index Is Nothing, CObj(ActiveWorkbook.Sheets), ActiveWorkbook.Sheets(Index))
            End Get
        End Property

        Public Property Cells(Optional RowIndex As Object = Nothing, Optional ColumnIndex As Object = Nothing) As Object
            Get
                Return ActiveSheet.Cells(RowIndex, ColumnIndex)
            End Get
            Set(value As Object)
                ActiveSheet.Cells(RowIndex, ColumnIndex) = value
            End Set
        End Property

        Public ReadOnly Property Columns(Optional Index As Object = Nothing) As Range
            Get
                Return ActiveSheet.Columns(Index)
            End Get
        End Property

        Public ReadOnly Property Rows(Optional Index As Object = Nothing) As Range
            Get
                Return ActiveSheet.Rows(Index)
            End Get
        End Property

        Public Function Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Return ActiveSheet.Range(Cell1, Cell2)
        End Function

        Public Sub Quit()
            Workbooks.Clear()
            ActiveWorkbook = Nothing
        End Sub
    End Class

    Public Class Workbooks
        Inherits List(Of Workbook)
        Private ReadOnly App As Application
        Private Added As Integer

        Friend Sub New(app As Application)
            Me.App = app
        End Sub

        Public Overloads Function Add() As Workbook
            Added += 1
            Dim book As New Workbook(App, "Book" & Added)
            book.Sheets.Add()
            Return Activate(book)
        End Function

        ''' <summary>
        ''' Only cell values are read from the file, not its number formats, column widths or
        ''' filter, so they are lost if the book is written again, unlike Excel, which keeps them.
        ''' </summary>
        Public Function Open(Filename As String) As Workbook
            Dim book As New Workbook(App, Path.GetFileName(Filename)) With {.FullName = Filename}
            Using stream = File.OpenRead(Filename), reader = ExcelDataReader.ExcelReaderFactory.CreateReader(stream)
                Do
                    Dim sheet = book.Sheets.Add(After:=If(book.Sheets.Count > 0, book.Sheets(book.Sheets.Count), Nothing))
                    sheet.Name = reader.Name
                    Dim r = 0
                    While reader.Read()
                        r += 1
                        For c = 0 To reader.FieldCount - 1
                            If reader.GetValue(c) IsNot Nothing Then sheet.SetValue(r, c + 1, reader.GetValue(c))
                        Next
                    End While
                Loop While reader.NextResult()
            End Using
            Return Activate(book)
        End Function

        Private Function Activate(book As Workbook) As Workbook
            MyBase.Add(book)
            App.ActiveWorkbook = book
            book.Sheets(1).Select()
            Return book
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly App As Application
        Public ReadOnly Property Sheets As Sheets
        Public Property Name As String
        Public Property FullName As String
        Public Property ActiveSheet As Worksheet

        Friend Sub New(app As Application, name As String)
            Me.App = app
            Me.Name = name
            Me.FullName = name
            Sheets = New Sheets(Me)
        End Sub

        Public Sub SaveAs(Filename As String)
            Write(Filename)
            FullName = Filename
            Name = Path.GetFileName(Filename)
        End Sub

        Private Shared Function Esc(s As String) As String
            Return SecurityElement.Escape(s)
        End Function

        ''' <summary>The workbook as an .xlsx file: each sheet's cells, with its number formats, column widths and filter.</summary>
        Friend Sub Write(fileName As String)
            Dim formats As New List(Of String)
            Dim sheetXml As New List(Of String)
            For Each sheet As Worksheet In Sheets
                Dim sb As New StringBuilder("<?xml version=""1.0"" encoding=""UTF-8""?><worksheet xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"">")
                If sheet.Widths.Count > 0 Then
                    sb.Append("<cols>")
                    For Each w In sheet.Widths.OrderBy(Function(x) x.Key)
                        sb.AppendFormat(CultureInfo.InvariantCulture, "<col min=""{0}"" max=""{0}"" width=""{1}"" customWidth=""1""/>", w.Key, w.Value)
                    Next
                    sb.Append("</cols>")
                End If
                sb.Append("<sheetData>")
                For Each row In sheet.Data.OrderBy(Function(x) x.Key)
                    sb.Append("<row r=""").Append(row.Key).Append(""">")
                    For Each cell In row.Value.OrderBy(Function(x) x.Key)
                        Dim ref = Worksheet.ColumnName(cell.Key) & row.Key
                        Dim fmt = sheet.FormatOf(row.Key, cell.Key)
                        Dim v = cell.Value
                        If fmt Is Nothing AndAlso TypeOf v Is Date Then fmt = "dd/mm/yyyy"
                        Dim style = ""
                        If fmt IsNot Nothing Then
                            If Not formats.Contains(fmt) Then formats.Add(fmt)
                            style = " s=""" & (formats.IndexOf(fmt) + 1) & """"
                        End If
                        sb.Append("<c r=""").Append(ref).Append("""").Append(style)
                        If TypeOf v Is Boolean Then
                            sb.Append(" t=""b""><v>").Append(If(CBool(v), 1, 0)).Append("</v></c>")
                        ElseIf TypeOf v Is Date Then
                            sb.Append("><v>").Append(CDate(v).ToOADate().ToString(CultureInfo.InvariantCulture)).Append("</v></c>")
                        ElseIf IsNumeric(v) AndAlso Not TypeOf v Is String Then
                            sb.Append("><v>").Append(Convert.ToString(v, CultureInfo.InvariantCulture)).Append("</v></c>")
                        Else
                            sb.Append(" t=""inlineStr""><is><t xml:space=""preserve"">").Append(Esc(Convert.ToString(v))).Append("</t></is></c>")
                        End If
                    Next
                    sb.Append("</row>")
                Next
                sb.Append("</sheetData>")
                If sheet.Filter IsNot Nothing Then sb.Append("<autoFilter ref=""").Append(sheet.Filter).Append("""/>")
                sheetXml.Add(sb.Append("</worksheet>").ToString())
            Next
            Dim styles As New StringBuilder("<?xml version=""1.0"" encoding=""UTF-8""?><styleSheet xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"">")
            styles.Append("<numFmts count=""").Append(formats.Count).Append(""">")
            For i = 0 To formats.Count - 1
                styles.Append("<numFmt numFmtId=""").Append(164 + i).Append(""" formatCode=""").Append(Esc(formats(i))).Append("""/>")
            Next
            styles.Append("</numFmts><fonts count=""1""><font><sz val=""10""/><name val=""Arial""/></font></fonts><fills count=""2""><fill><patternFill patternType=""none""/></fill><fill><patternFill patternType=""gray125""/></fill></fills><borders count=""1""><border/></borders><cellStyleXfs count=""1""><xf/></cellStyleXfs>")
            styles.Append("<cellXfs count=""").Append(formats.Count + 1).Append("""><xf/>")
            For i = 0 To formats.Count - 1
                styles.Append("<xf numFmtId=""").Append(164 + i).Append(""" applyNumberFormat=""1""/>")
            Next
            styles.Append("</cellXfs></styleSheet>")

            Dim types As New StringBuilder("<?xml version=""1.0"" encoding=""UTF-8""?><Types xmlns=""http://schemas.openxmlformats.org/package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/><Override PartName=""/xl/styles.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.styles+xml""/>")
            Dim book As New StringBuilder("<?xml version=""1.0"" encoding=""UTF-8""?><workbook xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"" xmlns:r=""http://schemas.openxmlformats.org/officeDocument/2006/relationships""><sheets>")
            Dim rels As New StringBuilder("<?xml version=""1.0"" encoding=""UTF-8""?><Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId0"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/styles"" Target=""styles.xml""/>")
            For i = 1 To sheetXml.Count
                types.Append("<Override PartName=""/xl/worksheets/sheet").Append(i).Append(".xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/>")
                book.Append("<sheet name=""").Append(Esc(Sheets(i).Name)).Append(""" sheetId=""").Append(i).Append(""" r:id=""rId").Append(i).Append("""/>")
                rels.Append("<Relationship Id=""rId").Append(i).Append(""" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/worksheet"" Target=""worksheets/sheet").Append(i).Append(".xml""/>")
            Next
            If File.Exists(fileName) Then File.Delete(fileName)
            Using fs As New FileStream(fileName, FileMode.CreateNew), zip As New ZipArchive(fs, ZipArchiveMode.Create)
                Dim add = Sub(name As String, content As String)
                              Using w As New StreamWriter(zip.CreateEntry(name).Open(), New UTF8Encoding(False))
                                  w.Write(content)
                              End Using
                          End Sub
                add("[Content_Types].xml", types.Append("</Types>").ToString())
                add("_rels/.rels", "<?xml version=""1.0"" encoding=""UTF-8""?><Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/officeDocument"" Target=""xl/workbook.xml""/></Relationships>")
                add("xl/workbook.xml", book.Append("</sheets></workbook>").ToString())
                add("xl/_rels/workbook.xml.rels", rels.Append("</Relationships>").ToString())
                add("xl/styles.xml", styles.ToString())
                For i = 1 To sheetXml.Count
                    add("xl/worksheets/sheet" & i & ".xml", sheetXml(i - 1))
                Next
            End Using
        End Sub
    End Class

    Public Class Sheets
        Implements IEnumerable
        Private ReadOnly Book As Workbook
        Private ReadOnly List As New List(Of Worksheet)

        Friend Sub New(book As Workbook)
            Me.Book = book
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then Return List.First(Function(s) s.Name = CStr(Index))
                Return List(CInt(Index) - 1)
            End Get
        End Property

        Public Function Add(Optional Before As Object = Nothing, Optional After As Object = Nothing) As Worksheet
            Dim sheet As New Worksheet(Book) With {.Name = "Sheet" & (List.Count + 1)}
            Dim at = If(Before IsNot Nothing, List.IndexOf(Before), If(After IsNot Nothing, List.IndexOf(After) + 1, Math.Max(0, List.IndexOf(Book.ActiveSheet))))
            List.Insert(at, sheet)
            sheet.Select()
            Return sheet
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class Worksheet
        Friend ReadOnly Book As Workbook
        Friend ReadOnly Data As New Dictionary(Of Integer, Dictionary(Of Integer, Object))
        Friend ReadOnly Formats As New Dictionary(Of String, String)
        Friend ReadOnly Widths As New Dictionary(Of Integer, Double)
        Friend Filter As String
        Public Property Name As String

        Friend Sub New(book As Workbook)
            Me.Book = book
        End Sub

        Public Sub [Select]()
            Book.ActiveSheet = Me
            Book.App.Selection = Range("A1")
        End Sub

        Public Property Cells(Optional RowIndex As Object = Nothing, Optional ColumnIndex As Object = Nothing) As Object
            Get
                If RowIndex Is Nothing Then Return New Range(Me, 1, 1, ExcelAutomation.Range.MaxRow, ExcelAutomation.Range.MaxColumn)
                Return New Range(Me, CInt(RowIndex), CInt(ColumnIndex), CInt(RowIndex), CInt(ColumnIndex))
            End Get
            Set(value As Object)
                CType(Cells(RowIndex, ColumnIndex), Range).Value = value
            End Set
        End Property

        Public ReadOnly Property Columns(Optional Index As Object = Nothing) As Range
            Get
                If Index Is Nothing Then Return Cells()
                Dim part = CStr(Index).Split(":"c)
                Dim c1 = If(IsNumeric(part(0)), CInt(part(0)), ColumnIndex(part(0)))
                Dim c2 = If(part.Length > 1, If(IsNumeric(part(1)), CInt(part(1)), ColumnIndex(part(1))), c1)
                Return New Range(Me, 1, c1, ExcelAutomation.Range.MaxRow, c2)
            End Get
        End Property

        Public ReadOnly Property Rows(Optional Index As Object = Nothing) As Range
            Get
                If Index Is Nothing Then Return Cells()
                Dim part = CStr(Index).Split(":"c)
                Return New Range(Me, CInt(part(0)), 1, CInt(part(part.Length - 1)), ExcelAutomation.Range.MaxColumn)
            End Get
        End Property

        ''' <summary>A range by its address ("A1", "B2:D5") or by its corner cells.</summary>
        Public Function Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            If TypeOf Cell1 Is Range Then
                Dim a = CType(Cell1, Range), b = If(TryCast(Cell2, Range), a)
                Return New Range(Me, Math.Min(a.Row1, b.Row1), Math.Min(a.Col1, b.Col1), Math.Max(a.Row2, b.Row2), Math.Max(a.Col2, b.Col2))
            End If
            Dim part = CStr(Cell1).Replace("$", "").Split(":"c)
            Dim first As New Range(Me, CellRow(part(0)), ColumnIndex(part(0)), CellRow(part(0)), ColumnIndex(part(0)))
            Dim last = If(part.Length > 1, Range(part(1)), If(Cell2 Is Nothing, first, Range(Cell2)))
            Return Range(first, last)
        End Function

        Private Shared Function CellRow(address As String) As Integer
            Return CInt(New String(address.Where(AddressOf Char.IsDigit).ToArray()))
        End Function

        Friend Shared Function ColumnIndex(address As String) As Integer
            Dim n = 0
            For Each ch In address.ToUpperInvariant().Where(AddressOf Char.IsLetter)
                n = n * 26 + (AscW(ch) - 64)
            Next
            Return n
        End Function

        Friend Shared Function ColumnName(col As Integer) As String
            Dim s = ""
            While col > 0
                s = ChrW(65 + (col - 1) Mod 26) & s
                col = (col - 1) \ 26
            End While
            Return s
        End Function

        Friend Function GetValue(row As Integer, col As Integer) As Object
            Dim cells As Dictionary(Of Integer, Object) = Nothing
            Dim v As Object = Nothing
            If Data.TryGetValue(row, cells) Then cells.TryGetValue(col, v)
            Return v
        End Function

        Friend Sub SetValue(row As Integer, col As Integer, value As Object)
            If Not Data.ContainsKey(row) Then Data(row) = New Dictionary(Of Integer, Object)
            If value Is Nothing OrElse IsDBNull(value) OrElse (TypeOf value Is String AndAlso CStr(value) = "") Then
                Data(row).Remove(col)
            Else
                Data(row)(col) = value
            End If
        End Sub

        Friend Function FormatOf(row As Integer, col As Integer) As String
            Dim f As String = Nothing
            If Formats.TryGetValue("R" & row & "C" & col, f) OrElse Formats.TryGetValue("C" & col, f) Then Return f
            Return Nothing
        End Function
    End Class

    Public Class Range
        Friend Const MaxRow As Integer = 1048576, MaxColumn As Integer = 16384
        Friend ReadOnly Sheet As Worksheet
        Friend ReadOnly Row1, Col1, Row2, Col2 As Integer
        ''' <summary>
        ''' Each Cells, Range, Rows or Columns call builds a new Range with its own Font and
        ''' Interior, so settings made on them are not kept on the sheet, unlike Excel, where they
        ''' apply to the cells.
        ''' </summary>
        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Interior As New Interior

        Friend Sub New(sheet As Worksheet, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
            Me.Sheet = sheet : Me.Row1 = row1 : Me.Col1 = col1 : Me.Row2 = row2 : Me.Col2 = col2
        End Sub

        Private ReadOnly Property WholeColumns As Boolean
            Get
                Return Row1 = 1 AndAlso Row2 = MaxRow
            End Get
        End Property

        Public Property Value As Object
            Get
                ' Only the top-left cell's value is returned, even for a multi-cell range, where
                ' Excel returns a two-dimensional array of all the values.
                Return Sheet.GetValue(Row1, Col1)
            End Get
            Set(value As Object)
                ' Writes stop after 65,536 rows and 1,024 columns of the range, so a whole-column
                ' or whole-sheet assignment fills only that corner, while Excel fills every cell
                ' of the range.
                For r = Row1 To Math.Min(Row2, Row1 + 65535)
                    For c = Col1 To Math.Min(Col2, Col1 + 1023)
                        Sheet.SetValue(r, c, value)
                    Next
                Next
            End Set
        End Property

        Public Property NumberFormat As Object
            Get
                ' Only the top-left cell's format is returned, and Nothing when none was set,
                ' where Excel returns "General" for an unformatted cell.
                Return Sheet.FormatOf(Row1, Col1)
            End Get
            Set(value As Object)
                ' Row-by-row formats stop at 65,536 rows and 1,024 columns, the same caps as
                ' Value, whereas Excel formats the whole range.
                For c = Col1 To Math.Min(Col2, Col1 + 1023)
                    If WholeColumns Then
                        Sheet.Formats("C" & c) = CStr(value)
                    Else
                        For r = Row1 To Math.Min(Row2, Row1 + 65535)
                            Sheet.Formats("R" & r & "C" & c) = CStr(value)
                        Next
                    End If
                Next
            End Set
        End Property

        Public Property ColumnWidth As Double
            Get
                Dim w As Double = 8.43
                Sheet.Widths.TryGetValue(Col1, w)
                Return w
            End Get
            Set(value As Double)
                ' Widths are set on at most 1,024 columns, whereas Excel sets every column in the
                ' range.
                For c = Col1 To Math.Min(Col2, Col1 + 1023)
                    Sheet.Widths(c) = value
                Next
            End Set
        End Property

        Public Sub [Select]()
            Sheet.Book.ActiveSheet = Sheet
            Sheet.Book.App.Selection = Me
        End Sub

        ''' <summary>A filter over the used block of rows and columns that starts at this range.</summary>
        Public Sub AutoFilter()
            ' The filter spans from this cell to the sheet's last used row and column anywhere on
            ' the sheet, not the contiguous current region Excel would pick, and a second call
            ' clears it, as Excel's call with no arguments toggles it.
            Dim lastRow = Sheet.Data.Where(Function(r) r.Value.Count > 0).Select(Function(r) r.Key).DefaultIfEmpty(Row1).Max()
            Dim lastCol = Sheet.Data.SelectMany(Function(r) r.Value.Keys).DefaultIfEmpty(Col1).Max()
            Sheet.Filter = If(Sheet.Filter Is Nothing, Worksheet.ColumnName(Col1) & Row1 & ":" & Worksheet.ColumnName(lastCol) & lastRow, Nothing)
        End Sub

        ''' <summary>Inserts empty rows in place of this range's rows (Shift -4121: down); the rows below move down.</summary>
        Public Sub Insert(Optional Shift As Object = Nothing)
            ' Shift is ignored and whole rows always move down, whatever the range's width, and
            ' only cell values move; per-cell number formats stay on their old row numbers, unlike
            ' Excel, which moves the formatting with the cells.
            Dim n = Row2 - Row1 + 1
            For Each r In Sheet.Data.Keys.Where(Function(k) k >= Row1).OrderByDescending(Function(k) k).ToList()
                Sheet.Data(r + n) = Sheet.Data(r)
                Sheet.Data.Remove(r)
            Next
        End Sub
    End Class

    Public Class Font
        Public Property Name As String = "Arial"
        Public Property Size As Double = 10
        Public Property Bold As Boolean
        Public Property Color As Object
        Public Property Strikethrough As Boolean
        Public Property Superscript As Boolean
        Public Property Subscript As Boolean
        Public Property OutlineFont As Boolean
        Public Property Shadow As Boolean
        Public Property Underline As Object
    End Class

    Public Class Interior
        Public Property Pattern As Object
        Public Property PatternColorIndex As Object
        Public Property Color As Object
    End Class

End Namespace
