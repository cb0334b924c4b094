' Imports chosen worksheets of an Excel workbook into new SQL Server tables, one per sheet.
' ListSheetGet must run first, because it loads ExcelFile into the spreadsheet control that
' DataGet later reads, and it lists the sheet names the caller picks into Sheeted. For each picked
' sheet, Import exports the used range to a DataTable and records its column names on the server
' under a fresh session ID. It then reads back the column types the server returns, builds and
' runs a CREATE TABLE, and saves the rows into that table. Option Compare Text makes the type-name
' checks in ExcelField_Get case-insensitive.
Option Compare Text
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.Spreadsheet.Export
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports Welvotro.SVR.Libs

Public Class JS_Excel
    Property ExcelFile As String
    Property Sheeted As List(Of String)
    Private Property Spreadsheet As SpreadsheetControl
    Private Property SessionID As String
    ''' <summary>Return danh sách sheet (Table)</summary>
    Public Function ListSheetGet() As DataTable
        ' Frees the control from any earlier call before a new one loads ExcelFile.
        If Spreadsheet IsNot Nothing Then Spreadsheet.Dispose()
        Spreadsheet = New SpreadsheetControl
        Spreadsheet.LoadDocument(ExcelFile)
        Dim workbook As IWorkbook = Spreadsheet.Document
        Dim res As DataTable = JS_TableCreate({"TABLE_NAME"}, {4})
        For Each ws As Worksheet In workbook.Worksheets
            Dim dr As DataRow = res.NewRow
            dr(0) = ws.Name
            res.Rows.Add(dr)
        Next
        Return res
    End Function
    Public Function Import() As Boolean
        For Each sheet As String In Me.Sheeted
            ' The session ID is shared by ExcelField_Save and ExcelField_Get, so the columns read
            ' back are looked up under this sheet's session.
            SessionID = JS_NewID()
            Dim tblName As String = "z" & JS_OutputName & "_" & sheet
            Try
                Dim tbl As DataTable = DataGet(sheet)
                ' A sheet whose export failed is skipped. A False from any later step stops all
                ' remaining sheets, while an exception only shows its message and moves on to the
                ' next sheet.
                If tbl Is Nothing Then Continue For
                If Not ExcelField_Save(tbl, sheet) Then Return False
                If Not ExcelField_Get(tblName) Then Return False
                If Not JS_SVR.TableSave(tbl, tblName) Then Return False
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Next
        Return True
    End Function
    Private Function DataGet(sheet As String) As DataTable
        Dim book As IWorkbook = Spreadsheet.Document
        Dim ws As Worksheet = book.Worksheets(sheet)
        Dim range = ws.GetDataRange()
        ' True takes the range's first row as the column headers.
        Dim result = ws.CreateDataTable(range, True)
        Dim exporter As DataTableExporter = ws.CreateDataTableExporter(range, result, True)
        AddHandler exporter.CellValueConversionError, AddressOf Exporter_CellValueConversionError
        With exporter
            .Options.ConvertEmptyCells = True
            .Options.DefaultCellValueToColumnTypeConverter.SkipErrorValues = False
        End With
        Try
            exporter.Export()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try
        Return result
    End Function
    ''' <summary>
    ''' A cell that cannot convert to its column type becomes DBNull and is logged by its A1
    ''' address, and the export goes on.
    ''' </summary>
    Private Sub Exporter_CellValueConversionError(ByVal sender As Object, ByVal e As CellValueConversionErrorEventArgs)
        e.DataTableValue = DBNull.Value
        e.Action = DataTableExporterAction.Continue
        JS_LogText("Import have error in cell: " & e.Cell.GetReferenceA1())
    End Sub

    Private Function ExcelField_Save(dt As DataTable, sheet As String) As Boolean
        Dim ok As Boolean = True
        For Each col As DataColumn In dt.Columns
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "CZ_spExcelField_Save"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", SessionID)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@SheetName", sheet)
                .SqlParaAdd("@ColName", col.ColumnName)
                ' A failed column marks the result False, but the loop still saves the rest.
                If Not .ExecNonTrans Then ok = False
            End With
        Next
        Return ok
    End Function
    Private Function ExcelField_Get(tblName As String) As Boolean
        Dim sql As String = ""
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CZ_spExcelField_Get"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TempName", tblName)
            Dim dt As DataTable = .ReturnDataTable
            If dt.Rows.Count <= 0 Then Return False
            For Each dr As DataRow In dt.Rows
                Dim type = dr("ColType")
                ' For example, a row with ColName Price, ColType decimal, ColLength 18 and
                ' ColScale 2 takes the decimal branch and adds ", [Price] [decimal](18,2)".
                ' Doubling ] keeps a name such as a]b quoted as [a]]b].
                If type = "varchar" OrElse type = "nvarchar" Then
                    sql &= ", [" & Replace(CStr(dr("ColName")), "]", "]]") & "] [" & dr("ColType") & "]" & "(" & dr("ColLength") & ")"
                ElseIf type = "decimal" Then
                    sql &= ", [" & Replace(CStr(dr("ColName")), "]", "]]") & "] [" & dr("ColType") & "]" & "(" & dr("ColLength") & "," & dr("ColScale") & ")"
                Else
                    sql &= ", [" & Replace(CStr(dr("ColName")), "]", "]]") & "] [" & dr("ColType") & "]"
                End If
            Next
            ' Drops the comma the first column added.
            If Left(sql, 1) = "," Then sql = Right(sql, Len(sql) - 1)
            sql = "CREATE TABLE [" & Replace(tblName, "]", "]]") & "](" & " " & sql & " )"
        End With
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            Return .ExecNonTrans
        End With
    End Function
End Class
