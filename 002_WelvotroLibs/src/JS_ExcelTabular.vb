' Exports a SQL query result to a new, late-bound Excel workbook and then shows that workbook to
' the user. Export calls DataLoad, which fills DataExp from SQL and, when GridID is set, fills
' DataHd with caption rows from a stored procedure. Header then writes the captions and per-column
' formats into row 1, and Row writes each data row below it. HeaderCap maps column names to
' captions through DataHd. Errors are shown in a message box and close the Excel instance.
Option Compare Text

Imports System
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports Welvotro.SVR

Public Class JS_ExcelTabular

    Sub New()
        SQL = "" : GridID = ""
    End Sub

    Property GridID As String

    Property SQL As String

    Property DataExp As DataTable

    Private Property DataHd As DataTable

    Sub Export()

        DataLoad()
        ' When SQL is empty, DataLoad leaves DataExp untouched, so a table the caller assigned is
        ' still exported; if neither was supplied, Export stops here.
        If DataExp Is Nothing Then Return

        Dim oExcel As Object = Nothing
        Try
            oExcel = CreateExcel()
            With oExcel
                .Visible = False
                .WindowState = -4137
                .Sheets(1).Select()
            End With

            Dim _Row As Integer
            Header(oExcel)
            For _Row = 0 To DataExp.Rows.Count - 1
                Row(oExcel, _Row)
            Next

            oExcel.Range("A1").Select()
            oExcel.Selection.AutoFilter()

            oExcel.WindowState = -4140      '還原"正常"
            oExcel.WindowState = -4137      '還原"最大化"
            oExcel.Visible = True                  '将Excel見面展示给用户
            ' Clearing the reference before Finally keeps the finished workbook open for the user;
            ' Finally only quits and releases Excel when an exception left oExcel set.
            oExcel = Nothing
        Catch ex As Exception
            JS_Funs.JS_MsgBox(ex.Message, MsgBoxStyle.Exclamation, JS_MsgImage.Warning, JS_MsgButton.OKOnly)
        Finally
            If oExcel IsNot Nothing Then
                oExcel.DisplayAlerts = False
                oExcel.Quit()
                Marshal.ReleaseComObject(oExcel)
                oExcel = Nothing
            End If
        End Try
    End Sub

    Private Sub DataLoad()
        If SQL.Equals("") Then Exit Sub
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = SQL
            .SqlParaClear()
            DataExp = .ReturnDataTable()
        End With

        ' Without GridID, DataHd is not loaded, and HeaderCap falls back to the raw column names.
        If GridID.Equals("") Then Exit Sub
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastDist_Get"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", GridID)
            DataHd = .ReturnDataTable()
        End With
    End Sub

    Private Function HeaderCap(colName As String) As String
        If DataHd Is Nothing Then Return colName

        ' ColName is matched ignoring case, and the first matching row's ColText is used; for
        ' example, column "qty" matches a row whose ColName is "QTY".
        Dim rows = From row As DataRow In DataHd Where row.Field(Of String)("ColName").Equals(colName, StringComparison.CurrentCultureIgnoreCase) Select row

        If rows.Count > 0 Then
            Return rows(0).Item("ColText")
        Else
            Return colName
        End If
    End Function

    Private Sub Header(oExcel)
        Dim ci As Integer
        With oExcel
            For ci = 0 To DataExp.Columns.Count - 1
                .Cells(1, ci + 1) = HeaderCap(DataExp.Columns(ci).ColumnName) '抬头
                .Columns(ci + 1).ColumnWidth = 20
                .Columns(ci + 1).Select()
                ' The number format is chosen by the .NET type name of the column, and any type
                ' not listed here is formatted as text ("@"), applied to the whole column before
                ' data is written.
                Select Case DataExp.Columns(ci).DataType.Name
                    Case "Boolean" : .Selection.NumberFormat = "0"
                    Case "Double", "Decimal" : .Selection.NumberFormat = "#,##0.00;(#,##0.00)"
                    Case "Integer", "Int16", "Int32", "Int64", "SByte", "Single" : .Selection.NumberFormat = "#,##0;(#,##0)"
                    Case "DateTime" : .Selection.NumberFormat = "dd/MM/yyyy"
                    Case Else : .Selection.NumberFormat = "@"
                End Select
            Next

            ' Styles the header row, from cell A1 across one cell per DataExp column, with a fill
            ' and a bold font.
            .Range(.Cells(1, 1), .Cells(1, DataExp.Columns.Count)).Select()
            With .Selection.Interior
                .Pattern = 1
                .PatternColorIndex = 33
                .Color = 12611584
            End With

            With .Selection.Font
                .Bold = True
                .Color = 16777215
            End With
        End With
    End Sub

    Private Sub Row(oExcel As Object, ByVal _Row As Integer)
        Dim ci As Integer

        With oExcel
            For ci = 0 To DataExp.Columns.Count - 1
                If DataExp.Columns(ci).DataType.Name.Equals("Boolean") Then
                    ' Row 1 holds the captions, so data row 0 lands on sheet row 2. Booleans are
                    ' written as 1 or 0 to suit the "0" format, and DBNull values are written
                    ' unchanged.
                    .Cells(_Row + 2, ci + 1) = If(IsDBNull(DataExp.Rows(_Row)(ci)), DataExp.Rows(_Row)(ci), IIf(DataExp.Rows(_Row)(ci), 1, 0))
                Else
                    .Cells(_Row + 2, ci + 1) = DataExp.Rows(_Row)(ci)
                End If
            Next
        End With
    End Sub

    Private Function CreateExcel()
        Dim pExcelApp As Object

        pExcelApp = CreateObject("Excel.Application")   '启动Excel 紙
        With pExcelApp
            .Workbooks.Add()
            ' Ensures sheet 1 exists, since Export and Header both select it.
            If .Sheets.Count <= 0 Then .Sheets.Add()    ' 添加新工作表
            .Sheets(1).Select()
            ' Selects every cell so the font settings below become the default look for the whole
            ' sheet.
            .Cells.Select()
            With .Selection.Font
                .Name = "Arial"
                .Size = 10
                .Strikethrough = False
                .Superscript = False
                .Subscript = False
                .OutlineFont = False
                .Shadow = False
                .Underline = -4142
            End With
        End With
        Return pExcelApp
    End Function
End Class
