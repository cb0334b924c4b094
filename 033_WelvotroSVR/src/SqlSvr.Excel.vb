' Writes pivot workbooks by hand as zipped Open XML parts. ExcelPivotAdd builds a new workbook
' from scratch, and ExcelPivotOpen patches a temp copy of a template. Both take their rows from
' PivotData, name the fields with FieldNames and turn the rows into a sheetData element with
' SheetData, so header cells and pivot fields come from one list of names. The caches hold no
' records and are marked refreshOnLoad, so the spreadsheet program fills each pivot from the sheet
' range (built by CellRef) when it opens the file. PivotData uses this object's own command state,
' so it replaces whatever command the caller had set.
Imports System.Globalization
Imports System.IO
Imports System.IO.Compression
Imports System.Security

''' <summary>
''' Excel pivot files of a report's data (FR_clsPivot, FR_frmMaster), written as plain .xlsx with no
''' spreadsheet program: sheet "Data" holds the query's rows under their captions, and a pivot table
''' over them is rebuilt by the spreadsheet program when the file is opened (refreshOnLoad).
''' </summary>
Partial Public Class SqlSvr
    ''' <summary>
    ''' The SpreadsheetML main and relationship namespaces, used both to write parts and to find
    ''' elements in a template.
    ''' </summary>
    Private Const NsMain As String = "http://schemas.openxmlformats.org/spreadsheetml/2006/main"
    Private Const NsRel As String = "http://schemas.openxmlformats.org/officeDocument/2006/relationships"

    ''' <summary>
    ''' A new pivot file of sql's rows: title and subTitle head sheet "Pivot", columns take the
    ''' captions of grid gridID (FR_spFastDist_Get). A bare file name goes to the temp folder as .xlsx.
    ''' open shows the file in the program the system opens .xlsx with.
    ''' </summary>
    Public Function ExcelPivotAdd(ByVal sql As String, ByVal title As String, ByVal subTitle As String, ByVal file As String,
                                  ByVal open As Boolean, ByVal gridID As String) As Boolean
        ' Nothing means an empty sql or a failed query; no file is written then.
        Dim data As DataTable = PivotData(sql, gridID)
        If data Is Nothing Then Return False
        ' With no file name, the grid ID (or "Pivot") names the file; for example, gridID "R1"
        ' with file "" becomes R1.xlsx in the temp folder.
        If String.IsNullOrEmpty(file) Then file = If(String.IsNullOrEmpty(gridID), "Pivot", gridID)
        If Path.GetExtension(file) = "" Then file &= ".xlsx"
        If Not Path.IsPathRooted(file) Then file = Path.Combine(Path.GetTempPath(), file)
        Dim names As List(Of String) = FieldNames(data)
        ' The range covers the header row plus one row per record: 3 columns and 10 rows give
        ' A1:C11, because CellRef(2, 10) is C11.
        Dim ref As String = "A1:" & CellRef(names.Count - 1, data.Rows.Count)
        ' Each name becomes one empty cache field; with saveData 0 and recordCount 0 the cache
        ' keeps no items and is rebuilt from the sheet.
        Dim fields As String = String.Concat(names.Select(Function(n) "<cacheField name=""" & Xml(n) & """ numFmtId=""0""><sharedItems/></cacheField>"))
        Try
            ' FileMode.Create overwrites an existing file of that name; the archive owns the
            ' stream and closes it at the end of the Using.
            Using zip As New ZipArchive(New FileStream(file, FileMode.Create), ZipArchiveMode.Create)
                ' Every part written below is listed here with its content type; adding a part
                ' means adding its Override too.
                Part(zip, "[Content_Types].xml", "<Types xmlns=""http://schemas.openxmlformats.org/package/2006/content-types"">" &
                     "<Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/>" &
                     "<Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/>" &
                     "<Override PartName=""/xl/styles.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.styles+xml""/>" &
                     "<Override PartName=""/xl/worksheets/sheet1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/>" &
                     "<Override PartName=""/xl/worksheets/sheet2.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/>" &
                     "<Override PartName=""/xl/pivotTables/pivotTable1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.pivotTable+xml""/>" &
                     "<Override PartName=""/xl/pivotCache/pivotCacheDefinition1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.pivotCacheDefinition+xml""/></Types>")
                Part(zip, "_rels/.rels", Rels("rId1", "http://schemas.openxmlformats.org/officeDocument/2006/relationships/officeDocument", "xl/workbook.xml"))
                ' Pivot is listed first and points through rId2 to sheet2.xml, while Data (rId1)
                ' is sheet1.xml; these rIds must match the workbook relationships written next.
                Part(zip, "xl/workbook.xml", "<workbook xmlns=""" & NsMain & """ xmlns:r=""" & NsRel & """><sheets>" &
                     "<sheet name=""Pivot"" sheetId=""1"" r:id=""rId2""/><sheet name=""Data"" sheetId=""2"" r:id=""rId1""/></sheets>" &
                     "<pivotCaches><pivotCache cacheId=""1"" r:id=""rId4""/></pivotCaches></workbook>")
                ' Rels reads its arguments as Id, Type, Target triples; rId4 is the cache that the
                ' workbook's pivotCache element names.
                Part(zip, "xl/_rels/workbook.xml.rels", Rels("rId1", NsRel & "/worksheet", "worksheets/sheet1.xml", "rId2", NsRel & "/worksheet", "worksheets/sheet2.xml",
                     "rId3", NsRel & "/styles", "styles.xml", "rId4", NsRel & "/pivotCacheDefinition", "pivotCache/pivotCacheDefinition1.xml"))
                ' Style index 1 is the built-in date format 14, used for DateTime cells, and index
                ' 2 is the bold font, used for headers and the title; SheetData depends on these
                ' indexes.
                Part(zip, "xl/styles.xml", "<styleSheet xmlns=""" & NsMain & """><fonts count=""2""><font><sz val=""10""/><name val=""Arial""/></font><font><b/><sz val=""10""/><name val=""Arial""/></font></fonts>" &
                     "<fills count=""1""><fill><patternFill patternType=""none""/></fill></fills><borders count=""1""><border/></borders><cellStyleXfs count=""1""><xf/></cellStyleXfs>" &
                     "<cellXfs count=""3""><xf/><xf numFmtId=""14"" applyNumberFormat=""1""/><xf fontId=""1"" applyFont=""1""/></cellXfs></styleSheet>")
                ' sheet1.xml is the Data sheet, and the cache definition reads its range ref.
                Part(zip, "xl/worksheets/sheet1.xml", "<worksheet xmlns=""" & NsMain & """><dimension ref=""" & ref & """/>" & SheetData(data, names) & "</worksheet>")
                ' sheet2.xml, shown as Pivot, holds only the bold title in A1 and the subtitle in
                ' A2; the pivot table is placed below them at A4.
                Part(zip, "xl/worksheets/sheet2.xml", "<worksheet xmlns=""" & NsMain & """><sheetData>" &
                     "<row r=""1""><c r=""A1"" t=""inlineStr"" s=""2""><is><t>" & Xml(title) & "</t></is></c></row>" &
                     "<row r=""2""><c r=""A2"" t=""inlineStr""><is><t>" & Xml(subTitle) & "</t></is></c></row></sheetData></worksheet>")
                Part(zip, "xl/worksheets/_rels/sheet2.xml.rels", Rels("rId1", NsRel & "/pivotTable", "../pivotTables/pivotTable1.xml"))
                ' Every pivot field is written with no axis, so the user places rows, columns and
                ' values after the refresh; the count here must equal the cache field count.
                Part(zip, "xl/pivotTables/pivotTable1.xml", "<pivotTableDefinition xmlns=""" & NsMain & """ name=""Pivot"" cacheId=""1"" dataCaption=""Values"" " &
                     "updatedVersion=""6"" minRefreshableVersion=""3"" createdVersion=""6"" useAutoFormatting=""1"" outline=""1"" outlineData=""1"">" &
                     "<location ref=""A4:C20"" firstHeaderRow=""1"" firstDataRow=""1"" firstDataCol=""0""/><pivotFields count=""" & names.Count & """>" &
                     String.Concat(names.Select(Function(n) "<pivotField showAll=""0""/>")) & "</pivotFields></pivotTableDefinition>")
                Part(zip, "xl/pivotTables/_rels/pivotTable1.xml.rels", Rels("rId1", NsRel & "/pivotCacheDefinition", "../pivotCache/pivotCacheDefinition1.xml"))
                ' refreshOnLoad makes the cache rebuild from Data at ref when the file opens.
                Part(zip, "xl/pivotCache/pivotCacheDefinition1.xml", "<pivotCacheDefinition xmlns=""" & NsMain & """ xmlns:r=""" & NsRel & """ refreshOnLoad=""1"" saveData=""0"" " &
                     "createdVersion=""6"" refreshedVersion=""6"" minRefreshableVersion=""3"" recordCount=""0""><cacheSource type=""worksheet""><worksheetSource ref=""" & ref &
                     """ sheet=""Data""/></cacheSource><cacheFields count=""" & names.Count & """>" & fields & "</cacheFields></pivotCacheDefinition>")
            End Using
        Catch ex As Exception
            ' Fail logs the error and shows it while Svr.IsShowEx is set; the file is not opened.
            Return Fail(ex)
        End Try
        ' The file is opened only after the Using has closed the archive, so the program sees the
        ' finished file.
        If open Then OpenFile(file)
        Return True
    End Function

    ''' <summary>
    ''' Fills a pivot template (an .xlsx whose pivot tables read a sheet) with sql's rows: a copy of
    ''' file in the temp folder gets the rows in that sheet (or "Data"), its pivot caches read the new
    ''' range and refresh on opening, and the copy is opened. The template keeps its own headings, so
    ''' subTitle goes only into the copy's properties as its subject.
    ''' </summary>
    Public Function ExcelPivotOpen(ByVal file As String, ByVal sql As String, ByVal subTitle As String) As Boolean
        ' A missing template returns False without a log entry or a message.
        If Not System.IO.File.Exists(file) Then Return False
        ' No grid ID is passed, so the header row carries the query's own column names; the
        ' template's cache fields are left as they are.
        Dim data As DataTable = PivotData(sql, "")
        If data Is Nothing Then Return False
        ' The copy goes to the temp folder under the template's file name and overwrites any
        ' earlier copy; a template already at that path is patched in place without copying.
        Dim target As String = Path.Combine(Path.GetTempPath(), Path.GetFileName(file))
        Try
            If Not String.Equals(Path.GetFullPath(target), Path.GetFullPath(file), StringComparison.OrdinalIgnoreCase) Then System.IO.File.Copy(file, target, True)
            Dim names As List(Of String) = FieldNames(data)
            Dim ref As String = "A1:" & CellRef(names.Count - 1, data.Rows.Count)
            ' Update mode lets WritePart delete and re-create each changed part.
            Using zip As New ZipArchive(New FileStream(target, FileMode.Open), ZipArchiveMode.Update)
                ' Data is the sheet used when no cache names one; if several caches name sheets,
                ' the last one read wins.
                Dim sheet As String = "Data"
                ' ToList takes a snapshot of the entries first, because WritePart deletes and
                ' re-adds entries inside the loop.
                For Each entry In zip.Entries.Where(Function(en) en.FullName.StartsWith("xl/pivotCache/pivotCacheDefinition", StringComparison.OrdinalIgnoreCase) AndAlso en.FullName.EndsWith(".xml")).ToList()
                    Dim doc As XDocument = ReadPart(entry)
                    Dim src As XElement = doc.Descendants(XName.Get("worksheetSource", NsMain)).FirstOrDefault()
                    If src Is Nothing Then Continue For
                    If src.Attribute("sheet") IsNot Nothing Then sheet = src.Attribute("sheet").Value
                    ' Every cache is pointed at the same new range, and the name attribute is
                    ' removed so that ref is what the cache reads.
                    src.SetAttributeValue("ref", ref)
                    src.SetAttributeValue("name", Nothing)
                    doc.Root.SetAttributeValue("refreshOnLoad", "1")
                    WritePart(zip, entry.FullName, doc.ToString(SaveOptions.DisableFormatting))
                Next
                Dim book As XDocument = ReadPart(zip.GetEntry("xl/workbook.xml"))
                ' The sheet name is matched ignoring case; an unmatched name aborts the update
                ' through the Catch.
                Dim sheetEl As XElement = book.Descendants(XName.Get("sheet", NsMain)).FirstOrDefault(Function(s) String.Equals(s.Attribute("name").Value, sheet, StringComparison.OrdinalIgnoreCase))
                If sheetEl Is Nothing Then Throw New InvalidDataException("The template has no sheet '" & sheet & "' for the pivot data.")
                Dim rid As String = sheetEl.Attribute(XName.Get("id", NsRel)).Value
                Dim rel As XElement = ReadPart(zip.GetEntry("xl/_rels/workbook.xml.rels")).Root.Elements().First(Function(r) r.Attribute("Id").Value = rid)
                ' A Target may be absolute (/xl/...) or relative to xl/; both end up as an entry
                ' name such as xl/worksheets/sheet1.xml.
                Dim sheetPart As String = rel.Attribute("Target").Value.TrimStart("/"c)
                If Not sheetPart.StartsWith("xl/") Then sheetPart = "xl/" & sheetPart
                Dim ws As XDocument = ReadPart(zip.GetEntry(sheetPart))
                ' Only sheetData is replaced, so the sheet's other settings stay. SheetData
                ' declares the main namespace on its root, so the parsed element sits in the
                ' sheet's namespace. Its style indexes 1 and 2 refer to the template's own styles.
                ws.Root.Element(XName.Get("sheetData", NsMain)).ReplaceWith(XElement.Parse(SheetData(data, names)))
                Dim dimension As XElement = ws.Root.Element(XName.Get("dimension", NsMain))
                ' A template sheet without a dimension element is left without one.
                If dimension IsNot Nothing Then dimension.SetAttributeValue("ref", ref)
                WritePart(zip, sheetPart, ws.ToString(SaveOptions.DisableFormatting))
                Dim core As ZipArchiveEntry = zip.GetEntry("docProps/core.xml")
                ' The subject is set only when the template has core properties and a subtitle is
                ' given.
                If core IsNot Nothing AndAlso Not String.IsNullOrEmpty(subTitle) Then
                    Dim props As XDocument = ReadPart(core)
                    ' Removing by local name drops an old subject whatever namespace it used, so
                    ' exactly one remains.
                    props.Root.Elements().Where(Function(e) e.Name.LocalName = "subject").Remove()
                    props.Root.Add(New XElement(XName.Get("subject", "http://purl.org/dc/elements/1.1/"), subTitle))
                    WritePart(zip, core.FullName, props.ToString(SaveOptions.DisableFormatting))
                End If
            End Using
        Catch ex As Exception
            Return Fail(ex)
        End Try
        ' The copy is always opened; ExcelPivotAdd instead takes an open flag.
        OpenFile(target)
        Return True
    End Function

    ''' <summary>The rows of sql; with a gridID the columns are renamed to that grid's captions.</summary>
    Private Function PivotData(ByVal sql As String, ByVal gridID As String) As DataTable
        ' Sets this object's SqlCmdType, SqlText and parameters, replacing whatever the caller had
        ' set.
        If String.IsNullOrEmpty(sql) Then Return Nothing
        SqlCmdType = CommandType.Text : SqlText = sql : SqlParaClear()
        Dim data As DataTable = ReturnDataTable()
        ' Without a grid ID, or when the query failed, the rows (or Nothing) are returned with
        ' captions untouched.
        If data Is Nothing OrElse String.IsNullOrEmpty(gridID) Then Return data
        SqlCmdType = CommandType.StoredProcedure : SqlText = "FR_spFastDist_Get" : SqlParaClear() : SqlParaAdd("@MenuID", gridID)
        Dim caps As DataTable = ReturnDataTable()
        ' If the caption lookup fails, the columns keep their names as captions.
        If caps Is Nothing Then Return data
        For Each col As DataColumn In data.Columns
            ' Matching ignores case; a column with no matching row, or with a null or empty
            ' ColText, keeps its default caption, which is its column name.
            Dim cap As DataRow = caps.Rows.Cast(Of DataRow)().FirstOrDefault(Function(r) String.Equals(CStr(r("ColName")), col.ColumnName, StringComparison.OrdinalIgnoreCase))
            If cap IsNot Nothing AndAlso Not IsDBNull(cap("ColText")) AndAlso CStr(cap("ColText")) <> "" Then col.Caption = CStr(cap("ColText"))
        Next
        Return data
    End Function

    ''' <summary>Each column's caption, made unique, as the pivot's field names.</summary>
    Private Shared Function FieldNames(ByVal data As DataTable) As List(Of String)
        ' Duplicate names get a number starting at 2, compared ignoring case, so each pivot field
        ' has its own name: Qty, Qty, qty become Qty, Qty2, qty3.
        Dim names As New List(Of String)
        For Each col As DataColumn In data.Columns
            Dim name As String = If(col.Caption = "", col.ColumnName, col.Caption), n As String = name, i As Integer = 1
            While names.Contains(n, StringComparer.OrdinalIgnoreCase)
                i += 1 : n = name & i
            End While
            names.Add(n)
        Next
        Return names
    End Function

    Private Shared Function SheetData(ByVal data As DataTable, ByVal names As List(Of String)) As String
        ' Row 1 holds bold inline-string headers; record r goes to row r + 2.
        Dim sb As New Text.StringBuilder("<sheetData xmlns=""" & NsMain & """><row r=""1"">")
        For c As Integer = 0 To names.Count - 1
            sb.Append("<c r=""").Append(CellRef(c, 0)).Append(""" t=""inlineStr"" s=""2""><is><t>").Append(Xml(names(c))).Append("</t></is></c>")
        Next
        sb.Append("</row>")
        For r As Integer = 0 To data.Rows.Count - 1
            sb.Append("<row r=""").Append(r + 2).Append(""">")
            ' Columns are taken by position, matching names index for index, because FieldNames
            ' gives one name per column in order.
            For c As Integer = 0 To data.Columns.Count - 1
                Dim v As Object = data.Rows(r)(c), at As String = CellRef(c, r + 1)
                ' A DBNull value writes no cell at all.
                If IsDBNull(v) Then Continue For
                ' The cell type follows the .NET type. Booleans are written as 0/1, dates as OLE
                ' serial numbers in style 1, and numbers as invariant-culture text, so 1234.5 is
                ' never written as 1234,5. Anything else becomes escaped inline text.
                Select Case Type.GetTypeCode(v.GetType())
                    Case TypeCode.Boolean
                        sb.Append("<c r=""").Append(at).Append(""" t=""b""><v>").Append(If(CBool(v), 1, 0)).Append("</v></c>")
                    Case TypeCode.DateTime
                        sb.Append("<c r=""").Append(at).Append(""" s=""1""><v>").Append(CDate(v).ToOADate().ToString(CultureInfo.InvariantCulture)).Append("</v></c>")
                    Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32, TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                        sb.Append("<c r=""").Append(at).Append("""><v>").Append(Convert.ToString(v, CultureInfo.InvariantCulture)).Append("</v></c>")
                    Case Else
                        sb.Append("<c r=""").Append(at).Append(""" t=""inlineStr""><is><t>").Append(Xml(Convert.ToString(v, CultureInfo.InvariantCulture))).Append("</t></is></c>")
                End Select
            Next
            sb.Append("</row>")
        Next
        Return sb.Append("</sheetData>").ToString()
    End Function

    ''' <summary>The A1 name of column col (from 0) and row (from 0).</summary>
    Private Shared Function CellRef(ByVal col As Integer, ByVal row As Integer) As String
        ' Column letters are bijective base 26. For col 27 and row 9: col becomes 28, (28 - 1) Mod
        ' 26 = 1 gives B, col becomes 1, which gives A, so the result is AB10.
        Dim name As String = ""
        col += 1
        While col > 0
            name = ChrW(65 + (col - 1) Mod 26) & name
            col = (col - 1) \ 26
        End While
        Return name & (row + 1)
    End Function

    Private Shared Function Xml(ByVal text As String) As String
        ' Null becomes empty text, and Escape replaces the characters that would break an element
        ' or attribute value.
        Return SecurityElement.Escape(If(text, ""))
    End Function

    Private Shared Function Rels(ParamArray items() As String) As String
        Dim sb As New Text.StringBuilder("<Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships"">")
        ' The item count must be a multiple of three: Id, Type and Target for each relationship.
        For i As Integer = 0 To items.Length - 1 Step 3
            sb.Append("<Relationship Id=""").Append(items(i)).Append(""" Type=""").Append(items(i + 1)).Append(""" Target=""").Append(items(i + 2)).Append("""/>")
        Next
        Return sb.Append("</Relationships>").ToString()
    End Function

    Private Shared Sub Part(ByVal zip As ZipArchive, ByVal name As String, ByVal xmlText As String)
        ' UTF8Encoding(False) writes no byte-order mark before the XML declaration.
        Using w As New StreamWriter(zip.CreateEntry(name).Open(), New Text.UTF8Encoding(False))
            w.Write("<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?>" & vbCrLf & xmlText)
        End Using
    End Sub

    Private Shared Function ReadPart(ByVal entry As ZipArchiveEntry) As XDocument
        ' The entry's stream is closed on return, which ZipArchive requires before WritePart can
        ' delete that entry.
        Using s As Stream = entry.Open()
            Return XDocument.Load(s)
        End Using
    End Function

    Private Shared Sub WritePart(ByVal zip As ZipArchive, ByVal name As String, ByVal xmlText As String)
        ' The entry must already exist; GetEntry returns Nothing for an unknown name.
        zip.GetEntry(name).Delete()
        Part(zip, name, xmlText)
    End Sub

    ''' <summary>Shows the file in the program the system opens it with; where there is none, the
    ''' file stays written and the failure is logged.</summary>
    Private Shared Sub OpenFile(ByVal file As String)
        Try
            ' With UseShellExecute the system chooses the program by file extension; any failure
            ' is only logged, so the caller still reports success.
            Process.Start(New ProcessStartInfo(file) With {.UseShellExecute = True})
        Catch ex As Exception
            JS_LogText("Open " & file & ": " & ex.Message)
        End Try
    End Sub
End Class
