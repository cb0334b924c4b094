' Stand-in for the FastReport exports: each writes the prepared report (its text lines and data tables) to a file
' in its format: PDF (plain Courier pages), HTML, CSV, RTF, text, and Excel 2003 XML.
Imports System.IO
Imports System.Net
Imports System.Text

Namespace FastReport.Export
    Public MustInherit Class ExportBase
        Public Property OpenAfterExport As Boolean
        ''' <summary>
        ''' ShowProgress is never read here, so no progress window appears, unlike FastReport, whose
        ''' exports show one while they run when it is set.
        ''' </summary>
        Public Property ShowProgress As Boolean
        Public Property AllowOpenAfter As Boolean

        Public Sub Export(report As Report, fileName As String)
            Using s = File.Create(fileName)
                Export(report, s)
            End Using
            If OpenAfterExport Then Process.Start(fileName)
        End Sub

        Public MustOverride Sub Export(report As Report, stream As Stream)

        ''' The export's options dialog: the stand-in has no options to ask.
        Public Function ShowDialog() As Boolean
            ' This always returns True without showing anything, unlike FastReport, which shows
            ' the export's options form and returns whether the user confirmed it.
            Return True
        End Function

        Protected Shared Sub WriteText(stream As Stream, text As String, encoding As Encoding)
            Dim bytes = encoding.GetBytes(text)
            stream.Write(bytes, 0, bytes.Length)
        End Sub
    End Class
End Namespace

Namespace FastReport.Export.Pdf
    ''' Pages of A4 with the prepared lines in Courier; letters outside Latin-1 lose their accents.
    Public Class PDFExport
        Inherits ExportBase
        ''' <summary>
        ''' EmbeddingFonts and Compressed are never read by this Export. The file names the standard
        ''' Courier font without embedding it and writes its page streams uncompressed, unlike
        ''' FastReport, where both settings take effect.
        ''' </summary>
        Public Property EmbeddingFonts As Boolean
        Public Property Compressed As Boolean

        Private Shared Function Latin(s As String) As String
            Dim sb As New StringBuilder
            For Each c In s
                If AscW(c) < 256 Then sb.Append(c) : Continue For
                If c = "đ"c Then sb.Append("d"c) : Continue For
                If c = "Đ"c Then sb.Append("D"c) : Continue For
                Dim plain = c.ToString().Normalize(NormalizationForm.FormD).FirstOrDefault(Function(x) AscW(x) < 256)
                sb.Append(If(plain = Nothing, "?"c, plain))
            Next
            Return sb.ToString().Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")
        End Function

        Public Overrides Sub Export(report As Report, stream As Stream)
            Const perPage = 68, width = 96
            Dim lines As New List(Of String)
            For Each l In report.PreparedLines()
                Dim rest = If(l, "")
                Do
                    lines.Add(If(rest.Length > width, rest.Substring(0, width), rest))
                    rest = If(rest.Length > width, rest.Substring(width), "")
                Loop While rest <> ""
            Next
            Dim pages = Enumerable.Range(0, Math.Max(1, (lines.Count + perPage - 1) \ perPage)).Select(Function(p) lines.Skip(p * perPage).Take(perPage).ToList()).ToList()
            Dim latin1 = Encoding.GetEncoding(28591)
            Dim body As New MemoryStream
            Dim offsets As New List(Of Long)
            Dim obj = Sub(text As String)
                          offsets.Add(body.Position)
                          WriteText(body, $"{offsets.Count} 0 obj" & vbLf & text & vbLf & "endobj" & vbLf, latin1)
                      End Sub
            WriteText(body, "%PDF-1.4" & vbLf, latin1)
            obj("<< /Type /Catalog /Pages 2 0 R >>")
            Dim kids = String.Join(" ", pages.Select(Function(p, i) $"{4 + i * 2} 0 R"))
            obj($"<< /Type /Pages /Kids [{kids}] /Count {pages.Count} >>")
            obj("<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>")
            For Each page In pages
                obj($"<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents {offsets.Count + 2} 0 R >>")
                Dim content As New StringBuilder("BT /F1 9 Tf 11 TL 36 806 Td" & vbLf)
                For Each l In page
                    content.Append("(" & Latin(l) & ") Tj T*" & vbLf)
                Next
                content.Append("ET")
                obj($"<< /Length {latin1.GetByteCount(content.ToString())} >>" & vbLf & "stream" & vbLf & content.ToString() & vbLf & "endstream")
            Next
            Dim xref = body.Position
            Dim sb As New StringBuilder($"xref" & vbLf & $"0 {offsets.Count + 1}" & vbLf & "0000000000 65535 f " & vbLf)
            For Each o In offsets
                sb.Append(o.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            sb.Append($"trailer" & vbLf & $"<< /Size {offsets.Count + 1} /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            WriteText(body, sb.ToString(), latin1)
            body.WriteTo(stream)
        End Sub
    End Class
End Namespace

Namespace FastReport.Export.Html
    Public Class HTMLExport
        Inherits ExportBase
        Public Overrides Sub Export(report As Report, stream As Stream)
            Dim sb As New StringBuilder("<!DOCTYPE html><html><head><meta charset=""utf-8""><title>" & WebUtility.HtmlEncode(report.ReportName) & "</title></head><body>" & vbLf)
            For Each b In report.Prepared
                If b.Table Is Nothing Then
                    sb.Append(If(b.Bold, "<h3>", "<p>") & WebUtility.HtmlEncode(b.Text) & If(b.Bold, "</h3>", "</p>") & vbLf)
                    Continue For
                End If
                sb.Append("<table border=""1"" cellspacing=""0""><tr>")
                For Each c As DataColumn In b.Table.Columns
                    sb.Append("<th>" & WebUtility.HtmlEncode(c.ColumnName) & "</th>")
                Next
                sb.Append("</tr>" & vbLf)
                For Each r As DataRow In b.Table.Rows
                    sb.Append("<tr>" & String.Concat(r.ItemArray.Select(Function(v) "<td>" & WebUtility.HtmlEncode(Report.Format(v)) & "</td>")) & "</tr>" & vbLf)
                Next
                sb.Append("</table>" & vbLf)
            Next
            sb.Append("</body></html>")
            WriteText(stream, sb.ToString(), New UTF8Encoding(False))
        End Sub
    End Class
End Namespace

Namespace FastReport.Export.Csv
    Public Class CSVExport
        Inherits ExportBase
        Public Property Separator As String = ","
        Public Overrides Sub Export(report As Report, stream As Stream)
            Dim q = Function(s As String) If(s.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 OrElse s.Contains(Separator), """" & s.Replace("""", """""") & """", s)
            Dim sb As New StringBuilder
            For Each b In report.Prepared
                If b.Table Is Nothing Then sb.AppendLine(q(b.Text)) : Continue For
                sb.AppendLine(String.Join(Separator, b.Table.Columns.Cast(Of DataColumn).Select(Function(c) q(c.ColumnName))))
                For Each r As DataRow In b.Table.Rows
                    sb.AppendLine(String.Join(Separator, r.ItemArray.Select(Function(v) q(Report.Format(v)))))
                Next
            Next
            WriteText(stream, sb.ToString(), New UTF8Encoding(True))
        End Sub
    End Class
End Namespace

Namespace FastReport.Export.Text
    Public Class TextExport
        Inherits ExportBase
        Public Overrides Sub Export(report As Report, stream As Stream)
            WriteText(stream, String.Join(Environment.NewLine, report.PreparedLines()), New UTF8Encoding(True))
        End Sub
    End Class
End Namespace

Namespace FastReport.Export.RichText
    Public Class RTFExport
        Inherits ExportBase
        Public Overrides Sub Export(report As Report, stream As Stream)
            Dim sb As New StringBuilder("{\rtf1\ansi\deff0{\fonttbl{\f0\fmodern Courier New;}}\f0\fs18" & vbLf)
            For Each l In report.PreparedLines()
                For Each c In l
                    If c = "\"c OrElse c = "{"c OrElse c = "}"c Then
                        sb.Append("\" & c)
                    ElseIf AscW(c) < 128 Then
                        sb.Append(c)
                    Else
                        sb.Append("\u" & CShort(AscW(c) - If(AscW(c) > 32767, 65536, 0)) & "?")
                    End If
                Next
                sb.Append("\par" & vbLf)
            Next
            sb.Append("}")
            WriteText(stream, sb.ToString(), Encoding.ASCII)
        End Sub
    End Class
End Namespace

Namespace FastReport.Export.Xml
    ''' An Excel 2003 XML workbook: one sheet, a row for each text line and for each table row.
    Public Class XMLExport
        Inherits ExportBase
        Public Overrides Sub Export(report As Report, stream As Stream)
            Dim ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
            Dim cell = Function(v As Object) New XElement(ss + "Cell", New XElement(ss + "Data", New XAttribute(ss + "Type", If(TypeOf v Is Decimal OrElse TypeOf v Is Double OrElse TypeOf v Is Integer, "Number", "String")),
                                                                       If(TypeOf v Is Decimal OrElse TypeOf v Is Double OrElse TypeOf v Is Integer, Convert.ToString(v, Globalization.CultureInfo.InvariantCulture), Report.Format(v))))
            Dim table As New XElement(ss + "Table")
            For Each b In report.Prepared
                If b.Table Is Nothing Then table.Add(New XElement(ss + "Row", cell(b.Text))) : Continue For
                table.Add(New XElement(ss + "Row", b.Table.Columns.Cast(Of DataColumn).Select(Function(c) cell(c.ColumnName))))
                For Each r As DataRow In b.Table.Rows
                    table.Add(New XElement(ss + "Row", r.ItemArray.Select(Function(v) cell(v))))
                Next
            Next
            Dim doc As New XDocument(New XDeclaration("1.0", "utf-8", Nothing), New XProcessingInstruction("mso-application", "progid=""Excel.Sheet"""),
                                     New XElement(ss + "Workbook", New XAttribute(XNamespace.Xmlns + "ss", ss.NamespaceName),
                                                  New XElement(ss + "Worksheet", New XAttribute(ss + "Name", "Sheet1"), table)))
            doc.Save(stream)
        End Sub
    End Class
End Namespace
