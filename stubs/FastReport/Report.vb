' Stand-in for the FastReport engine: a report is read from its .frx file (XML) as pages, bands and text objects; it
' takes the data and parameters the code registers, and Prepare lays the report out plainly: the texts of its
' bands as lines, each data band's rows as a table (under a group header band, a table for each group below the header's
' texts). Show previews it, Design edits and saves its texts, Print and
' Export write files.
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports FastReport.Data

Namespace FastReport
    <Flags>
    Public Enum PreviewButtons
        None = 0
        Print = 1
        Open = 2
        Save = 4
        Email = 8
        Find = 16
        Zoom = 32
        Outline = 64
        PageSetup = 128
        Edit = 256
        Watermark = 512
        Navigator = 1024
        Close = 2048
        Design = 4096
        CopyPage = 8192
        DeletePage = 16384
        All = 32767
    End Enum

    ''' An object of the report file: the XML element it was read from holds its properties.
    Partial Public Class Base
        Friend ReadOnly Element As XElement
        Friend Sub New(element As XElement)
            Me.Element = element
        End Sub
        Friend Function Attr(name As String) As String
            Return If(Element.Attribute(name)?.Value, "")
        End Function
        Friend Function Number(name As String) As Single
            Dim v As Single
            Single.TryParse(Attr(name), NumberStyles.Float, CultureInfo.InvariantCulture, v)
            Return v
        End Function
        Public Property Name As String
            Get
                Return Attr("Name")
            End Get
            Set(value As String)
                Element.SetAttributeValue("Name", value)
            End Set
        End Property
        ''' The prefix of the object's kind: "Text" for a text, "Cell" for a table cell, "Data" for a data band...
        Public Overridable ReadOnly Property BaseName As String
            Get
                Return Regex.Replace(Element.Name.LocalName, "(Object|Band)$", "")
            End Get
        End Property
        Public ReadOnly Property ClassName As String
            Get
                Return Element.Name.LocalName
            End Get
        End Property
        Public Property Parent As Base
        Public Property Tag As Object
        Public Property Visible As Boolean
            Get
                Return Not Attr("Visible").Equals("false", StringComparison.OrdinalIgnoreCase)
            End Get
            Set(value As Boolean)
                Element.SetAttributeValue("Visible", If(value, Nothing, "false"))
            End Set
        End Property
        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    Partial Public Class ComponentBase
        Inherits Base
        Friend Sub New(element As XElement)
            MyBase.New(element)
        End Sub
        ''' A table cell has no position of its own: it stands after the columns and rows before it.
        Public ReadOnly Property Left As Single
            Get
                If Element.Name.LocalName <> "TableCell" Then Return Number("Left")
                Dim table = Element.Parent?.Parent
                If table Is Nothing Then Return 0
                Dim widths = table.Elements("TableColumn").Select(Function(c) New Base(c).Number("Width")).ToList()
                Dim index = Element.ElementsBeforeSelf("TableCell").Count()
                Return New Base(table).Number("Left") + widths.Take(index).Sum()
            End Get
        End Property
        Public ReadOnly Property Top As Single
            Get
                If Element.Name.LocalName <> "TableCell" Then Return Number("Top")
                Dim row = Element.Parent
                Dim table = row?.Parent
                If table Is Nothing Then Return 0
                Return New Base(table).Number("Top") + row.ElementsBeforeSelf("TableRow").Sum(Function(r) New Base(r).Number("Height"))
            End Get
        End Property
        Public Property Width As Single
            Get
                If Element.Name.LocalName <> "TableCell" OrElse Element.Attribute("Width") IsNot Nothing Then Return Number("Width")
                Dim column = Element.Parent?.Parent?.Elements("TableColumn").ElementAtOrDefault(Element.ElementsBeforeSelf("TableCell").Count())
                Return If(column Is Nothing, 0, New Base(column).Number("Width"))
            End Get
            Set(value As Single)
                Element.SetAttributeValue("Width", value.ToString(CultureInfo.InvariantCulture))
            End Set
        End Property
        Public Property Height As Single
            Get
                Return Number("Height")
            End Get
            Set(value As Single)
                Element.SetAttributeValue("Height", value.ToString(CultureInfo.InvariantCulture))
            End Set
        End Property
    End Class

    Partial Public Class ReportComponentBase
        Inherits ComponentBase
        Friend Sub New(element As XElement)
            MyBase.New(element)
        End Sub
    End Class

    Partial Public Class TextObject
        Inherits ReportComponentBase
        Friend Sub New(element As XElement)
            MyBase.New(element)
        End Sub
        Public Overrides ReadOnly Property BaseName As String
            Get
                Return If(Element.Name.LocalName = "TableCell", "Cell", If(Element.Name.LocalName = "RichObject", "Rich", "Text"))
            End Get
        End Property
        Public Property Text As String
            Get
                Return Attr("Text")
            End Get
            Set(value As String)
                Element.SetAttributeValue("Text", value)
            End Set
        End Property
        ''' The text shown for an empty value.
        Public Property NullValue As Object
    End Class

    Partial Public Class PictureObject
        Inherits ReportComponentBase
        Friend Sub New(element As XElement)
            MyBase.New(element)
        End Sub
        Public Property Image As Drawing.Image
        Public Property ImageLocation As String
            Get
                Return Attr("ImageLocation")
            End Get
            Set(value As String)
                Element.SetAttributeValue("ImageLocation", value)
            End Set
        End Property
    End Class

    Partial Public Class BandBase
        Inherits ComponentBase
        Friend Sub New(element As XElement)
            MyBase.New(element)
        End Sub
    End Class

    Partial Public Class DataBand
        Inherits BandBase
        Friend Sub New(element As XElement)
            MyBase.New(element)
        End Sub
        ''' The name of the data source whose rows the band prints.
        Public ReadOnly Property DataSourceName As String
            Get
                Return Attr("DataSource")
            End Get
        End Property
    End Class

    Partial Public Class ReportPage
        Inherits Base
        Friend Sub New(element As XElement)
            MyBase.New(element)
        End Sub
    End Class

    ''' The report's objects; enumerated as plain objects, as the callers read them late-bound.
    Partial Public Class ObjectCollection
        Inherits CollectionBase
        Default Public ReadOnly Property Item(index As Integer) As Base
            Get
                Return DirectCast(List(index), Base)
            End Get
        End Property
        Public Sub Add(o As Base)
            List.Add(o)
        End Sub
        Public Function Contains(o As Base) As Boolean
            Return List.Contains(o)
        End Function
    End Class

    Partial Public Class PrintSettings
        Public Property ShowDialog As Boolean = True
        Public Property Printer As String = ""
        Public Property Copies As Integer = 1
        Public Property PrintToFile As Boolean
        ''' Where the last print went; set it to choose the file.
        Public Property PrintToFileName As String = ""
        Public Property SavePrinterWithReport As Boolean
    End Class

    ''' One piece of the prepared report: a line of text, or the rows of a data band.
    Friend Class PreparedBlock
        Public Text As String
        Public Table As DataTable
        Public Bold As Boolean
    End Class

    Partial Public Class Report
        Inherits Component
        Private _doc As XDocument = New XDocument(New XElement("Report", New XElement("Dictionary")))
        Private ReadOnly _objects As New ObjectCollection
        Private ReadOnly _sources As New List(Of DataSourceBase)
        Private ReadOnly _parameters As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _totals As New Dictionary(Of String, XElement)(StringComparer.OrdinalIgnoreCase)
        Friend ReadOnly Prepared As New List(Of PreparedBlock)
        Friend IsPrepared As Boolean

        Public Property FileName As String = ""
        Public Property Preview As Preview.PreviewControl
        Public ReadOnly Property PrintSettings As New PrintSettings
        Public ReadOnly Property AllObjects As ObjectCollection
            Get
                Return _objects
            End Get
        End Property

        ''' The report's name: the file's name without folder and extension.
        Public ReadOnly Property ReportName As String
            Get
                Return If(FileName = "", "Report", Path.GetFileNameWithoutExtension(FileName))
            End Get
        End Property

        Public Sub Load(fileName As String)
            Using s = File.OpenRead(fileName)
                Load(s)
            End Using
            Me.FileName = fileName
        End Sub

        Public Sub Load(stream As Stream)
            _doc = XDocument.Load(stream)
            _objects.Clear()
            _totals.Clear()
            IsPrepared = False
            ReadObjects(_doc.Root, Nothing)
            Dim registered = _sources.Where(Function(s) s.Table IsNot Nothing).ToList()
            _sources.Clear()
            Dim dict = _doc.Root.Element("Dictionary")
            If dict IsNot Nothing Then
                For Each e In dict.Descendants().Where(Function(x) x.Name.LocalName.EndsWith("DataSource"))
                    _sources.Add(New DataSourceBase(e.Attribute("Name")?.Value, If(e.Attribute("Alias")?.Value, e.Attribute("Name")?.Value), e.Attribute("ReferenceName")?.Value) With {
                        .Enabled = Not String.Equals(e.Attribute("Enabled")?.Value, "false", StringComparison.OrdinalIgnoreCase)})
                Next
                For Each e In dict.Elements().Where(Function(x) x.Name.LocalName = "Total")
                    _totals(If(e.Attribute("Name")?.Value, "")) = e
                Next
                For Each e In dict.Elements().Where(Function(x) x.Name.LocalName = "Parameter")
                    Dim n = e.Attribute("Name")?.Value
                    If n IsNot Nothing AndAlso Not _parameters.ContainsKey(n) Then _parameters(n) = e.Attribute("Expression")?.Value
                Next
            End If
            For Each s In registered
                RegisterData(s.Table, s.Name)
            Next
        End Sub

        Public Sub LoadFromString(text As String)
            Using s As New MemoryStream(System.Text.Encoding.UTF8.GetBytes(text))
                Load(s)
            End Using
        End Sub

        Public Sub Save(fileName As String)
            _doc.Save(fileName)
            Me.FileName = fileName
        End Sub

        Public Sub Save(stream As Stream)
            _doc.Save(stream)
        End Sub

        Private Sub ReadObjects(e As XElement, parent As Base)
            For Each child In e.Elements()
                Dim kind = child.Name.LocalName
                If kind = "Dictionary" OrElse kind = "Formats" OrElse kind = "Highlight" OrElse kind = "Border" OrElse kind = "Fill" OrElse kind = "Columns" Then Continue For
                Dim o As Base
                Select Case True
                    Case kind = "TextObject" OrElse kind = "TableCell" OrElse kind = "RichObject" : o = New TextObject(child)
                    Case kind = "PictureObject" : o = New PictureObject(child)
                    Case kind = "DataBand" : o = New DataBand(child)
                    Case kind.EndsWith("Band") : o = New BandBase(child)
                    Case kind = "ReportPage" OrElse kind = "DialogPage" : o = New ReportPage(child)
                    Case child.Attribute("Left") IsNot Nothing OrElse child.Attribute("Width") IsNot Nothing : o = New ReportComponentBase(child)
                    Case Else : o = New Base(child)
                End Select
                o.Parent = parent
                _objects.Add(o)
                ReadObjects(child, o)
            Next
        End Sub

        Public Function FindObject(name As String) As Base
            Return _objects.Cast(Of Base)().FirstOrDefault(Function(o) String.Equals(o.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Sub RegisterData(data As DataTable, name As String)
            IsPrepared = False
            Dim s = _sources.FirstOrDefault(Function(x) x.Matches(name))
            If s Is Nothing Then
                s = New DataSourceBase(name, name, "Data." & name) With {.Enabled = False}
                _sources.Add(s)
            End If
            s.Table = data
        End Sub

        Public Sub RegisterData(data As DataTable)
            RegisterData(data, data.TableName)
        End Sub

        Public Sub RegisterData(data As DataView, name As String)
            RegisterData(data.ToTable(name), name)
        End Sub

        Public Sub RegisterData(data As DataSet)
            For Each t As DataTable In data.Tables
                RegisterData(t, t.TableName)
            Next
        End Sub

        Public Sub RegisterData(data As DataSet, name As String)
            RegisterData(data)
        End Sub

        Public Function GetDataSource(aliasName As String) As DataSourceBase
            Return _sources.FirstOrDefault(Function(x) x.Matches(aliasName))
        End Function

        Public Sub SetParameterValue(name As String, value As Object)
            _parameters(name) = value
            IsPrepared = False
        End Sub

        Public Function GetParameterValue(name As String) As Object
            Dim v As Object = Nothing
            _parameters.TryGetValue(name, v)
            Return v
        End Function

        ''' Lays the report out: each page's bands in order, texts as lines and data bands as tables of their rows; the bands
        ''' within a group header band are laid out by it.
        Public Function Prepare() As Boolean
            Prepared.Clear()
            Dim pages = _objects.OfType(Of ReportPage)().Where(Function(p) p.Element.Name.LocalName = "ReportPage").ToList()
            If pages.Count = 0 Then
                For Each s In _sources.Where(Function(x) x.Table IsNot Nothing)
                    Prepared.Add(New PreparedBlock With {.Text = s.Alias, .Bold = True})
                    Prepared.Add(New PreparedBlock With {.Table = s.Table})
                Next
            End If
            For Each page In pages
                Dim headers As New List(Of TextObject)
                For Each band In _objects.OfType(Of BandBase)().Where(Function(b) IsWithin(b, page) AndAlso b.Visible)
                    If band.Element.Ancestors("GroupHeaderBand").Any() Then Continue For
                    Dim texts = TextsOf(band)
                    Dim kind = band.Element.Name.LocalName
                    If TypeOf band Is DataBand Then
                        PrepareData(DirectCast(band, DataBand), texts, headers)
                        headers.Clear()
                    ElseIf kind = "GroupHeaderBand" Then
                        PrepareGroup(band, texts, headers)
                        headers.Clear()
                    ElseIf kind = "ColumnHeaderBand" OrElse kind = "DataHeaderBand" Then
                        FlushLines(headers, Nothing)
                        headers.AddRange(texts)
                    Else
                        FlushLines(headers, Nothing) : headers.Clear()
                        FlushLines(texts, Nothing, kind = "ReportTitleBand")
                    End If
                Next
                FlushLines(headers, Nothing)
            Next
            IsPrepared = True
            Return True
        End Function

        ''' <summary>
        ''' The append argument is ignored in this stub, and the report is laid out again from
        ''' scratch, unlike FastReport, where true adds the newly prepared pages after those already
        ''' prepared.
        ''' </summary>
        Public Function Prepare(append As Boolean) As Boolean
            Return Prepare()
        End Function

        Private Shared Function IsWithin(o As Base, ancestor As Base) As Boolean
            Dim p = o.Parent
            Do While p IsNot Nothing
                If p Is ancestor Then Return True
                p = p.Parent
            Loop
            Return False
        End Function

        Private Shared Function NearestBand(o As Base) As BandBase
            Dim p = o.Parent
            Do While p IsNot Nothing AndAlso TypeOf p IsNot BandBase
                p = p.Parent
            Loop
            Return DirectCast(p, BandBase)
        End Function

        ''' The visible texts whose nearest band is band.
        Private Function TextsOf(band As BandBase) As List(Of TextObject)
            Return _objects.OfType(Of TextObject)().Where(Function(t) t.Visible AndAlso NearestBand(t) Is band).ToList()
        End Function

        ''' The texts as lines: those at about the same height make one line, left to right.
        Private Sub FlushLines(texts As List(Of TextObject), row As DataRow, Optional bold As Boolean = False)
            For Each line In texts.GroupBy(Function(t) CInt(Math.Round(t.Top / 5))).OrderBy(Function(g) g.Key)
                Dim s = String.Join("   ", line.OrderBy(Function(t) t.Left).Select(Function(t) Evaluate(t, row)).Where(Function(x) x <> ""))
                If s.Trim() <> "" Then Prepared.Add(New PreparedBlock With {.Text = s, .Bold = bold})
            Next
        End Sub

        ''' A group header band: for each value of its Condition, in the order the rows come, the header's texts over the group's
        ''' first row, then its data band's rows of that group.
        Private Sub PrepareGroup(group As BandBase, texts As List(Of TextObject), headers As List(Of TextObject))
            Dim band = _objects.OfType(Of DataBand)().FirstOrDefault(Function(b) IsWithin(b, group) AndAlso b.Visible)
            Dim source = If(band Is Nothing, Nothing, GetDataSource(band.DataSourceName))
            If source?.Table Is Nothing OrElse Not source.Enabled Then
                FlushLines(headers, Nothing) : FlushLines(texts, Nothing)
                Return
            End If
            Dim condition As New TextObject(New XElement("TextObject", New XAttribute("Text", group.Attr("Condition"))))
            Dim lines = TextsOf(band)
            For Each rows In source.Table.Rows.Cast(Of DataRow).Where(Function(r) r.RowState <> DataRowState.Deleted).GroupBy(Function(r) Evaluate(condition, r))
                FlushLines(texts, rows.First())
                PrepareData(band, lines, headers, rows)
            Next
        End Sub

        Private Sub PrepareData(band As DataBand, texts As List(Of TextObject), headers As List(Of TextObject), Optional rows As IEnumerable(Of DataRow) = Nothing)
            Dim source = GetDataSource(band.DataSourceName)
            If source Is Nothing OrElse source.Table Is Nothing OrElse Not source.Enabled Then
                FlushLines(headers, Nothing)
                Return
            End If
            If texts.Count = 0 Then
                FlushLines(headers, Nothing)
                Prepared.Add(New PreparedBlock With {.Table = source.Table})
                Return
            End If
            Dim cols = texts.OrderBy(Function(t) t.Left).ThenBy(Function(t) t.Top).ToList()
            Dim table As New DataTable(source.Alias)
            Dim used As New List(Of TextObject)
            For Each t In cols
                Dim head = headers.Where(Function(h) Math.Abs(h.Left - t.Left) < 2).Select(Function(h) Evaluate(h, Nothing)).FirstOrDefault()
                If head IsNot Nothing Then used.Add(headers.First(Function(h) Math.Abs(h.Left - t.Left) < 2))
                If String.IsNullOrWhiteSpace(head) Then
                    Dim m = Regex.Match(t.Text, "^\[[^\]]*\.([^\].]+)\]$")
                    head = If(m.Success, m.Groups(1).Value, t.Name)
                End If
                Dim n = head, k = 1
                Do While table.Columns.Contains(n) : k += 1 : n = head & " " & k : Loop
                table.Columns.Add(n, GetType(String))
            Next
            FlushLines(headers.Except(used).ToList(), Nothing)
            Dim number = 0
            For Each r As DataRow In If(rows, source.Table.Rows.Cast(Of DataRow)())
                If r.RowState = DataRowState.Deleted Then Continue For
                number += 1
                table.Rows.Add(cols.Select(Function(t) CObj(Evaluate(t, r, number))).ToArray())
            Next
            Prepared.Add(New PreparedBlock With {.Table = table})
        End Sub

        ''' The object's text with each [expression] replaced: a parameter, a [Source.Column] of the row (or of the
        ''' source's first row outside a data band), [Date], [Page#], [Row#]; others stay as written.
        Friend Function Evaluate(t As TextObject, row As DataRow, Optional number As Integer = 0) As String
            Dim text = t.Text
            ' Only bracketed names that are parameters, totals, the listed system names or
            ' Source.Column references are replaced in this stub, and any other expression stays
            ' as written, unlike FastReport, which compiles and evaluates the expressions in
            ' brackets.
            Dim result = Regex.Replace(text, "\[([^\[\]]+)\]", Function(m) ValueText(m.Groups(1).Value.Trim(), row, number, m.Value, t))
            If result = "" AndAlso t.NullValue IsNot Nothing AndAlso text.StartsWith("[") Then Return Convert.ToString(t.NullValue)
            Return result
        End Function

        Private Function ValueText(expr As String, row As DataRow, number As Integer, original As String, t As TextObject) As String
            Dim v As Object = Nothing
            If _parameters.TryGetValue(expr, v) Then Return Format(v, t)
            Dim total As XElement = Nothing
            If _totals.TryGetValue(expr, total) Then Return Format(TotalValue(total), t)
            Select Case expr
                Case "Date" : Return Today.ToShortDateString()
                ' Page numbers and total page counts are always "1" in this stub, unlike
                ' FastReport, which gives the real page number and page count of the prepared
                ' report.
                Case "Page#", "Page", "TotalPages#", "TotalPages" : Return "1"
                Case "Row#", "AbsRow#" : Return number.ToString()
            End Select
            Dim dot = expr.LastIndexOf("."c)
            If dot > 0 Then
                Dim source = GetDataSource(expr.Substring(0, dot))
                Dim column = expr.Substring(dot + 1)
                If source IsNot Nothing AndAlso source.Table IsNot Nothing AndAlso source.Table.Columns.Contains(column) Then
                    Dim r = If(row IsNot Nothing AndAlso row.Table Is source.Table, row, If(source.Table.Rows.Count > 0, source.Table.Rows(0), Nothing))
                    Return If(r Is Nothing, "", Format(r(column), t))
                End If
                If source IsNot Nothing Then Return ""
            End If
            Return original
        End Function

        ''' A total of the report file: the sum (or count, average, least, greatest) of its [Source.Column] over the source's rows.
        Private Function TotalValue(total As XElement) As Object
            Dim m = Regex.Match(If(total.Attribute("Expression")?.Value, ""), "^\[([^\]]+)\.([^\].]+)\]$")
            Dim kind = If(total.Attribute("TotalType")?.Value, "Sum")
            If Not m.Success Then Return If(kind = "Count", CObj(0), Nothing)
            Dim source = GetDataSource(m.Groups(1).Value)
            If source?.Table Is Nothing OrElse Not source.Table.Columns.Contains(m.Groups(2).Value) Then Return Nothing
            Dim values = source.Table.Rows.Cast(Of DataRow).Where(Function(r) r.RowState <> DataRowState.Deleted).Select(Function(r) r(m.Groups(2).Value)).Where(Function(x) Not IsDBNull(x)).ToList()
            If kind = "Count" Then Return values.Count
            Dim numbers = values.Select(Function(x) Convert.ToDecimal(x)).ToList()
            If numbers.Count = 0 Then Return Nothing
            Select Case kind
                Case "Avg" : Return numbers.Average()
                Case "Min" : Return numbers.Min()
                Case "Max" : Return numbers.Max()
                Case Else : Return numbers.Sum()
            End Select
        End Function

        ''' A number as its text object's Format="Number" gives it: grouped, with Format.DecimalDigits places (2 if not given).
        Private Shared Function Format(v As Object, t As TextObject) As String
            Select Case If(t?.Attr("Format") = "Number", Type.GetTypeCode(v?.GetType()), TypeCode.Empty)
                Case TypeCode.SByte To TypeCode.Decimal : Return Convert.ToDecimal(v).ToString("N" & If(t.Attr("Format.DecimalDigits") = "", "2", t.Attr("Format.DecimalDigits")))
            End Select
            Return Format(v)
        End Function

        ''' A value where the template gives no format: as itself (a number with no separators and no trailing zeros).
        Friend Shared Function Format(v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            If TypeOf v Is Date Then
                Dim d = CDate(v)
                Return If(d.TimeOfDay = TimeSpan.Zero, d.ToShortDateString(), d.ToString("g"))
            End If
            If TypeOf v Is Decimal OrElse TypeOf v Is Double OrElse TypeOf v Is Single Then Return Convert.ToDecimal(v).ToString("0.############################")
            Return Convert.ToString(v)
        End Function

        ''' The prepared report as plain lines: texts, and the rows of each table with its columns aligned.
        Friend Function PreparedLines() As List(Of String)
            If Not IsPrepared Then Prepare()
            Dim lines As New List(Of String)
            For Each b In Prepared
                If b.Table Is Nothing Then lines.Add(b.Text) : Continue For
                Dim cells = b.Table.Rows.Cast(Of DataRow).Where(Function(r) r.RowState <> DataRowState.Deleted).Select(Function(r) r.ItemArray.Select(Function(x) Format(x)).ToArray()).ToList()
                Dim heads = b.Table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray()
                Dim widths = heads.Select(Function(h, i) Math.Min(40, Math.Max(h.Length, If(cells.Count = 0, 0, cells.Max(Function(c) c(i).Length))))).ToArray()
                Dim row = Function(values As String()) String.Join(" | ", values.Select(Function(x, i) If(x.Length > widths(i), x.Substring(0, widths(i)), x.PadRight(widths(i)))))
                lines.Add(row(heads))
                lines.Add(String.Join("-+-", widths.Select(Function(w) New String("-"c, w))))
                lines.AddRange(cells.Select(row))
                lines.Add("")
            Next
            Return lines
        End Function

        ''' Prepares and shows the report: in the Preview control when one is set, else in a preview window.
        Public Sub Show()
            Show(True)
        End Sub

        Public Sub Show(modal As Boolean)
            Prepare()
            ShowPrepared(modal)
        End Sub

        Public Sub ShowPrepared()
            ShowPrepared(True)
        End Sub

        Public Sub ShowPrepared(modal As Boolean)
            If Not IsPrepared Then Prepare()
            If Preview IsNot Nothing Then
                Preview.ShowReport(Me)
                Return
            End If
            Dim f As New Form With {.Text = ReportName, .Width = 900, .Height = 700, .StartPosition = FormStartPosition.CenterScreen}
            Dim p As New Preview.PreviewControl With {.Dock = DockStyle.Fill}
            f.Controls.Add(p)
            p.ShowReport(Me)
            If modal Then
                f.ShowDialog()
                f.Dispose()
            Else
                f.Show()
            End If
        End Sub

        ''' Prints to a PDF file: PrintSettings.PrintToFileName, or one asked for when ShowDialog is set, else one
        ''' named after the report in the temp folder. The file written is left in PrintToFileName.
        Public Function PrintPrepared() As Boolean
            If Not IsPrepared Then Prepare()
            ' Nothing goes to a printer in this stub: the prepared report is exported to a PDF
            ' file, and ShowDialog opens a file-save dialog, unlike FastReport, which prints on
            ' the chosen printer and shows a print dialog.
            Dim target = PrintSettings.PrintToFileName
            If PrintSettings.ShowDialog Then
                Using dlg As New SaveFileDialog With {.Title = "Print", .Filter = "PDF (*.pdf)|*.pdf", .FileName = ReportName & ".pdf"}
                    If dlg.ShowDialog() <> DialogResult.OK Then Return False
                    target = dlg.FileName
                End Using
            End If
            If target = "" Then target = Path.Combine(Path.GetTempPath(), ReportName & "_print.pdf")
            ' Each copy is exported to the same path, so more than one copy only writes that one
            ' file again, unlike FastReport, which prints the number of copies given.
            For i = 1 To Math.Max(1, PrintSettings.Copies)
                Export(New Export.Pdf.PDFExport, target)
            Next
            PrintSettings.PrintToFileName = target
            Return True
        End Function

        Public Function Print() As Boolean
            Prepare()
            Return PrintPrepared()
        End Function

        Public Sub Export(export As Export.ExportBase, fileName As String)
            If Not IsPrepared Then Prepare()
            export.Export(Me, fileName)
        End Sub

        Public Sub Export(export As Export.ExportBase, stream As Stream)
            If Not IsPrepared Then Prepare()
            export.Export(Me, stream)
        End Sub

        ''' Opens the plain designer: the report's texts, editable, and saving the file. True when it was saved.
        Public Function Design() As Boolean
            Return Design(True)
        End Function

        ''' <summary>
        ''' The modal argument is ignored in this stub, and the designer always opens as a modal
        ''' dialog, unlike FastReport, where false opens it without blocking the caller.
        ''' </summary>
        Public Function Design(modal As Boolean) As Boolean
            Using f As New DesignerForm(Me)
                f.ShowDialog()
                Return f.Saved
            End Using
        End Function
    End Class
End Namespace

Namespace FastReport.Data
    ''' A data source of the report: its name and alias in the report file, and the table registered for it.
    Partial Public Class DataSourceBase
        Friend Sub New(name As String, aliasName As String, referenceName As String)
            Me.Name = If(name, "") : Me.Alias = If(aliasName, Me.Name) : Me.ReferenceName = If(referenceName, "Data." & Me.Name)
        End Sub
        Public Property Name As String
        Public Property [Alias] As String
        Public Property ReferenceName As String
        Public Property Enabled As Boolean
        Public Property Table As DataTable
        Public ReadOnly Property RowCount As Integer
            Get
                Return If(Table Is Nothing, 0, Table.Rows.Count)
            End Get
        End Property
        Friend Function Matches(key As String) As Boolean
            If String.IsNullOrEmpty(key) Then Return False
            Return String.Equals(Name, key, StringComparison.OrdinalIgnoreCase) OrElse String.Equals([Alias], key, StringComparison.OrdinalIgnoreCase) OrElse
                String.Equals(ReferenceName, "Data." & key, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Partial Public Class TableDataSource
        Inherits DataSourceBase
        Friend Sub New(name As String)
            MyBase.New(name, name, Nothing)
        End Sub
    End Class
End Namespace
