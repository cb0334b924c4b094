' Stand-in for DevExpress XtraGrid printing and export: the shown columns and rows written as a plain xlsx, csv, html or pdf file,
' and a preview window with the rows and a print button.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports System.IO.Compression
Imports System.Security
Imports System.Text
Imports System.Windows.Forms

Namespace DevExpress.XtraGrid

    Friend Module GridExport

        Private Function Esc(s As String) As String
            Return SecurityElement.Escape(If(s, ""))
        End Function

        Private Sub AddEntry(zip As ZipArchive, name As String, content As String)
            Using w As New StreamWriter(zip.CreateEntry(name).Open(), New UTF8Encoding(False))
                w.Write(content)
            End Using
        End Sub

        Private Function ColName(i As Integer) As String
            Dim s As String = ""
            i += 1
            While i > 0
                Dim m As Integer = (i - 1) Mod 26
                s = Chr(65 + m) & s
                i = (i - 1) \ 26
            End While
            Return s
        End Function

        ' Text that reads as a number; codes with leading zeros stay text.
        Private Function IsNumberText(v As String, ByRef d As Decimal) As Boolean
            If v = "" OrElse (v.Length > 1 AndAlso v.StartsWith("0") AndAlso Not v.StartsWith("0.") AndAlso Not v.StartsWith("0,")) Then Return False
            Return Decimal.TryParse(v, Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture, d)
        End Function

        ' One sheet: a header row, then the rows; numbers as numbers, the rest as inline text.
        Public Sub WriteXlsx(t As DataTable, path As String)
            If File.Exists(path) Then File.Delete(path)
            Using fs As New FileStream(path, FileMode.CreateNew), zip As New ZipArchive(fs, ZipArchiveMode.Create)
                AddEntry(zip, "[Content_Types].xml", "<?xml version=""1.0"" encoding=""UTF-8""?><Types xmlns=""http://schemas.openxmlformats.org/package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/><Override PartName=""/xl/worksheets/sheet1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/></Types>")
                AddEntry(zip, "_rels/.rels", "<?xml version=""1.0"" encoding=""UTF-8""?><Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/officeDocument"" Target=""xl/workbook.xml""/></Relationships>")
                AddEntry(zip, "xl/workbook.xml", "<?xml version=""1.0"" encoding=""UTF-8""?><workbook xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"" xmlns:r=""http://schemas.openxmlformats.org/officeDocument/2006/relationships""><sheets><sheet name=""Sheet1"" sheetId=""1"" r:id=""rId1""/></sheets></workbook>")
                AddEntry(zip, "xl/_rels/workbook.xml.rels", "<?xml version=""1.0"" encoding=""UTF-8""?><Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>")
                Dim sb As New StringBuilder("<?xml version=""1.0"" encoding=""UTF-8""?><worksheet xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main""><sheetData>")
                Dim rowNo As Integer = 1
                Dim addRow = Sub(values As IEnumerable(Of String))
                                 sb.Append("<row r=""").Append(rowNo).Append(""">")
                                 Dim c As Integer = 0
                                 For Each v As String In values
                                     Dim d As Decimal
                                     Dim refName As String = ColName(c) & rowNo
                                     If rowNo > 1 AndAlso IsNumberText(v, d) Then
                                         sb.Append("<c r=""").Append(refName).Append("""><v>").Append(d.ToString(Globalization.CultureInfo.InvariantCulture)).Append("</v></c>")
                                     Else
                                         sb.Append("<c r=""").Append(refName).Append(""" t=""inlineStr""><is><t>").Append(Esc(v)).Append("</t></is></c>")
                                     End If
                                     c += 1
                                 Next
                                 sb.Append("</row>")
                                 rowNo += 1
                             End Sub
                addRow(t.Columns.Cast(Of DataColumn)().Select(Function(x) x.ColumnName))
                For Each r As DataRow In t.Rows
                    addRow(r.ItemArray.Select(Function(x) Convert.ToString(x)))
                Next
                sb.Append("</sheetData></worksheet>")
                AddEntry(zip, "xl/worksheets/sheet1.xml", sb.ToString())
            End Using
        End Sub

        ' Text lines laid out in fixed columns, one page per 50 lines, in the PDF base font.
        Public Sub WritePdf(t As DataTable, path As String)
            Dim widths As Integer() = t.Columns.Cast(Of DataColumn)().Select(Function(c) Math.Min(30, Math.Max(c.ColumnName.Length, t.Rows.Cast(Of DataRow)().Select(Function(r) Convert.ToString(r(c)).Length).DefaultIfEmpty(0).Max()))).ToArray()
            Dim line = Function(values As IEnumerable(Of String)) String.Join(" ", values.Select(Function(v, i) Left(If(v, ""), widths(i)).PadRight(widths(i))))
            Dim lines As New List(Of String) From {line(t.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName))}
            For Each r As DataRow In t.Rows
                lines.Add(line(r.ItemArray.Select(Function(x) Convert.ToString(x))))
            Next
            Dim pages As New List(Of List(Of String))
            For i As Integer = 0 To lines.Count - 1 Step 50
                pages.Add(lines.Skip(i).Take(50).ToList())
            Next
            If pages.Count = 0 Then pages.Add(New List(Of String))
            Dim maxLen As Integer = Math.Max(1, lines.Select(Function(l) l.Length).DefaultIfEmpty(1).Max())
            Dim fontSize As Double = Math.Max(4, Math.Min(10, 800 / (maxLen * 0.6)))
            Dim enc As Encoding = Encoding.GetEncoding(1252)
            Dim objs As New List(Of String)
            objs.Add("<< /Type /Catalog /Pages 2 0 R >>")
            objs.Add("")
            objs.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>")
            Dim kids As New List(Of String)
            For Each p As List(Of String) In pages
                Dim content As New StringBuilder()
                content.Append("BT /F1 ").Append(fontSize.ToString("0.##", Globalization.CultureInfo.InvariantCulture)).Append(" Tf 20 560 Td ").Append((fontSize * 1.2).ToString("0.##", Globalization.CultureInfo.InvariantCulture)).Append(" TL ")
                For Each l As String In p
                    content.Append("(").Append(l.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")).Append(") ' ")
                Next
                content.Append("ET")
                Dim s As String = content.ToString()
                objs.Add("<< /Length " & enc.GetByteCount(s) & " >>" & vbLf & "stream" & vbLf & s & vbLf & "endstream")
                objs.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 842 595] /Resources << /Font << /F1 3 0 R >> >> /Contents " & objs.Count & " 0 R >>")
                kids.Add(objs.Count & " 0 R")
            Next
            objs(1) = "<< /Type /Pages /Kids [" & String.Join(" ", kids) & "] /Count " & kids.Count & " >>"
            Using fs As New FileStream(path, FileMode.Create)
                Dim offsets As New List(Of Long)
                Dim write = Sub(s As String)
                                Dim b As Byte() = enc.GetBytes(s)
                                fs.Write(b, 0, b.Length)
                            End Sub
                write("%PDF-1.4" & vbLf)
                For i As Integer = 0 To objs.Count - 1
                    offsets.Add(fs.Position)
                    write((i + 1) & " 0 obj" & vbLf & objs(i) & vbLf & "endobj" & vbLf)
                Next
                Dim xref As Long = fs.Position
                write("xref" & vbLf & "0 " & (objs.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
                For Each o As Long In offsets
                    write(o.ToString("0000000000") & " 00000 n " & vbLf)
                Next
                write("trailer" & vbLf & "<< /Size " & (objs.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF")
            End Using
        End Sub

        ' A window with the rows as the grid shows them, and a button that prints them.
        Public Sub ShowPreview(t As DataTable, caption As String)
            Dim f As New Form() With {.Text = If(String.IsNullOrEmpty(caption), "Print Preview", caption), .Width = 900, .Height = 600, .StartPosition = FormStartPosition.CenterScreen}
            Dim g As New DataGridView() With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .DataSource = t}
            Dim bar As New ToolStrip()
            Dim print As New ToolStripButton("Print")
            ' The printout is plain text, with a header line and then one line per row, each cell
            ' joined by a vertical bar and drawn in Courier New; the grid's layout and page setup
            ' are not used, unlike a DevExpress preview.
            AddHandler print.Click, Sub()
                                        Dim doc As New PrintDocument()
                                        Dim row As Integer = 0
                                        AddHandler doc.PrintPage, Sub(s, e)
                                                                      Dim y As Single = e.MarginBounds.Top
                                                                      Using fnt As New Font("Courier New", 8)
                                                                          If row = 0 Then
                                                                              e.Graphics.DrawString(String.Join(" | ", t.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName)), fnt, Brushes.Black, e.MarginBounds.Left, y)
                                                                              y += fnt.GetHeight(e.Graphics)
                                                                          End If
                                                                          While row < t.Rows.Count AndAlso y < e.MarginBounds.Bottom
                                                                              e.Graphics.DrawString(String.Join(" | ", t.Rows(row).ItemArray.Select(Function(x) Convert.ToString(x))), fnt, Brushes.Black, e.MarginBounds.Left, y)
                                                                              y += fnt.GetHeight(e.Graphics)
                                                                              row += 1
                                                                          End While
                                                                      End Using
                                                                      e.HasMorePages = row < t.Rows.Count
                                                                  End Sub
                                        Using dlg As New PrintDialog() With {.Document = doc}
                                            If dlg.ShowDialog() = DialogResult.OK Then doc.Print()
                                        End Using
                                    End Sub
            bar.Items.Add(print)
            f.Controls.Add(g)
            f.Controls.Add(bar)
            f.Show()
        End Sub

    End Module

End Namespace
