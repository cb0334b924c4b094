' Reads sheets of an Excel workbook through OLE DB and copies each one into a new SQL table
' through the shared JS_Common.JS_SVR command object. Import walks SheetName in order: for each
' sheet DataGet reads the rows, TableDel runs a stored procedure, TableCreate builds and runs a
' CREATE TABLE from the column names and types, and TableSave writes the rows. ExcelFile must be
' set before Import or SheetGet, since every connection is built from it, and the provider is
' picked by OfficeVersion. SheetGet lists the workbook's sheets for a caller. Under Option Compare
' Text, the = and Select Case string tests here ignore case, but StartsWith and Contains do not.
Option Compare Text

Imports System.Data.OleDb

Public Class JS_ImportExcel

    Public Property ExcelFile As String

    Public Property SheetName As List(Of String)

    Public Function Import() As Boolean
        ' The first failing step returns False at once, so sheets handled earlier stay imported.
        ' An empty list returns True without doing anything.
        For Each SName In SheetName
            Dim dt As DataTable = DataGet(SName)
            If dt Is Nothing Then
                Return False
            End If
            ' For example, with JS_OutputName "Out" and sheet "Items", TName is "zOut_Items".
            Dim TName As String = "z" & JS_Common.JS_OutputName & "_" & SName
            '删除已经存在的临时表
            If Not TableDel(SName) Then
                Return False
            End If
            '生成创建表语句
            If Not TableCreate(dt, TName) Then
                Return False
            End If
            '将数据表保存到对应的表
            If Not JS_Common.JS_SVR.TableSave(dt, TName) Then
                Return False
            End If
        Next

        Return True
    End Function


    '删除已经存在的临时表
    Private Function TableDel(_TableName As String) As Boolean
        ' JS_SVR is shared, so the command type, text and parameters are all reset before this
        ' call.
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spTemp_Del"
            .SqlParaClear()
            .SqlParaAdd("@TempName", _TableName)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function

    '创建临时表
    Private Function TableCreate(_Data As DataTable, _TableName As String) As Boolean
        Dim sSql As String = ""
        ' The first matching rule wins. "IsNameSet" becomes bit, not NVARCHAR, and "CusID" becomes
        ' NVARCHAR(250), not VARCHAR(50). These prefix and substring tests are case-sensitive.
        For Each col As DataColumn In _Data.Columns
            ' Doubling "]" keeps a name such as "a]b" inside its bracketed identifier.
            Dim colName As String = col.ColumnName.Replace("]", "]]")
            If col.ColumnName.StartsWith("Is") Then
                sSql = sSql & ", [" & colName & "] [bit]  NULL DEFAULT (0)"
            ElseIf col.ColumnName.Contains("Name") OrElse col.ColumnName.Contains("Text") OrElse col.ColumnName.Contains("Remark") OrElse col.ColumnName.Contains("Memo") Then
                sSql = sSql & ", [" & colName & "] [NVARCHAR](MAX)"
            ElseIf col.ColumnName.Contains("Note") Then
                sSql = sSql & ", [" & colName & "] [NVARCHAR](MAX)"
            ElseIf col.ColumnName.Contains("Date") Then
                    sSql = sSql & ", [" & colName & "] [datetime]"
            ElseIf col.ColumnName.StartsWith("Inv") OrElse col.ColumnName.StartsWith("Dev") _
            OrElse col.ColumnName.StartsWith("Cus") Then
                sSql = sSql & ", [" & colName & "] [NVARCHAR](" & 250 & ")"
            ElseIf col.ColumnName.EndsWith("ID") OrElse col.ColumnName.EndsWith("ID1") OrElse col.ColumnName.EndsWith("ID2") Then
                sSql = sSql & ", [" & colName & "] [VARCHAR](" & 50 & ")"
            Else
                ' Under Option Compare Text these names match in any case. "PercentDis" is in two
                ' lists, so the first one, DECIMAL(28,4), applies.
                Select Case col.ColumnName
                    Case "QtyUM", "QtyUM1", "QtyUM2", "QtyUM3", "QtyKG", "UnitUM1", "UnitUM2", "OrglAmt",
                       "PercentDis", "OrglAmtDis", "OrglAmtBefVat", "OrglAmtVat", "OrglAmtCom", "CostUM1", "CostUM2",
                         "iDecUM", "iDecUM1", "iDecUM2", "iDecUM3", "iItem"
                        sSql = sSql & ", [" & colName & "] [DECIMAL](28,4)  NULL DEFAULT (0)"
                    Case "Factor", "Factor1", "Factor2", "Factor3"
                        sSql = sSql & ", [" & colName & "] [DECIMAL](18,10)  NULL DEFAULT (0)"
                    Case "BaseAmt", "PercentDis", "BaseAmtDis", "BaseAmtBefVat", "BaseAmtVat", "BaseAmtCom", "CostAmt", "Debit", "Credit"
                        sSql = sSql & ", [" & colName & "] [DECIMAL](28,2)  NULL DEFAULT (0)"
                    Case Else
                        ' Columns that no name rule matched get their SQL type from the .NET type
                        ' that OLE DB gave the column.
                        Dim dtName As String = col.DataType.Name.ToUpper
                        If dtName = "GUID" Then
                            sSql = sSql & ", [" & colName & "] [uniqueidentifier]"
                        ElseIf dtName = "STRING" Then
                            sSql = sSql & ", [" & colName & "] [NVARCHAR](MAX)"
                        ElseIf dtName = "DATETIME" Then
                            sSql = sSql & ", [" & colName & "] [datetime]"
                        ElseIf dtName = "BOOLEAN" Then
                            sSql = sSql & ", [" & colName & "] [bit]"
                        ElseIf dtName = "DOUBLE" OrElse dtName = "DECIMAL" Then
                            sSql = sSql & ", [" & colName & "] [DECIMAL](28,4)"
                        ElseIf dtName = "INTEGER" OrElse dtName = "BYTE" Then
                            sSql = sSql & ", [" & colName & "] [INT]"
                        Else
                            sSql = sSql & ", [" & colName & "] [NVARCHAR](MAX)"
                        End If
                End Select

            End If

        Next
        ' Every column adds a leading ", ", so one comma is cut from the front before the list is
        ' wrapped.
        If Left(sSql, 1) = "," Then
            sSql = Right(sSql, Len(sSql) - 1)
        End If
        sSql = "CREATE TABLE [" & _TableName.Replace("]", "]]") & "]( " & sSql & " ) ON [PRIMARY]"
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.Text
            .SqlText = sSql
            Return .ExecNonTrans()
        End With
    End Function

    Private Function DataGet(_SheetName As String) As DataTable
        Dim cm As New OleDbCommand
        Dim dt As New DataTable
        ' OLE DB exposes each Excel sheet as a table named with a trailing "$", e.g. "Items$".
        If Not _SheetName.EndsWith("$") Then _SheetName = _SheetName & "$"
        With cm
            .Connection = ExcelConnection()
            ' A timeout of 0 lets the read wait with no limit.
            .CommandTimeout = 0
            .CommandType = CommandType.Text
            .CommandText = "SELECT * FROM [" & _SheetName & "]"
        End With
        ' If ExcelConnection returned Nothing, Fill throws and the Catch below handles it.
        Dim da As New OleDbDataAdapter(cm)
        ' On a read error the message is shown and Nothing is returned.
        Try
            da.Fill(dt)
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        Finally
            If cm.Connection IsNot Nothing Then cm.Connection.Close()
        End Try

        Return dt
    End Function

    Public Function SheetGet() As DataTable
        Dim OleC As OleDbConnection = ExcelConnection()
        If OleC Is Nothing Then
            Return Nothing
        End If
        Try
            ' The fourth restriction limits the schema rows to the TABLE type.
            Dim dt As DataTable = OleC.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
            If dt Is Nothing Then
                Return Nothing
            End If
            RemoveRow(dt)
            Return dt
        Catch ex As Exception
            JS_Funs.JS_MsgBox(ex.Message, MsgBoxStyle.Critical, JS_MsgImage.Warning, JS_MsgButton.OKOnly)
            Return Nothing
        Finally
            ' OleC is non-null here, so the connection is closed on every path, including the
            ' returns inside Try.
            OleC.Close()
        End Try

    End Function

    Private Sub RemoveRow(dt As DataTable)
        ' Removing a row breaks the running For Each, so after each removal the scan restarts
        ' through recursion and this loop exits. This repeats until no TABLE_NAME contains
        ' "_FilterDatabase".
        For Each row As DataRow In dt.Rows
            If row("TABLE_NAME").ToString.Contains("_FilterDatabase") Then
                dt.Rows.Remove(row)
                dt.AcceptChanges()
                RemoveRow(dt)
                Exit For
            End If
        Next
    End Sub

    Private Function ExcelConnection() As OleDbConnection
        Dim strConn As String
        ' OfficeVersion runs on every connection, so each DataGet and SheetGet call starts Excel
        ' through COM again.
        If OfficeVersion() >= 12 Then '2007及以上版本
            strConn = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source=" + Me.ExcelFile + ";Extended Properties=Excel 12.0;"
        Else                          '2003版本
            strConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Me.ExcelFile + ";Extended Properties=Excel 8.0;"
        End If
        Dim OleC As OleDbConnection = New OleDbConnection(strConn)
        ' A new connection is never open yet, so Open is always tried. If it fails, the error is
        ' shown and Nothing is returned.
        If OleC.State <> ConnectionState.Open Then
            Try
                OleC.Open()
            Catch ex As Exception
                JS_Funs.JS_MsgBox(ex.Message, MsgBoxStyle.Critical, JS_MsgImage.Warning, JS_MsgButton.OKOnly)
                Return Nothing
            End Try
        End If
        Return OleC
    End Function

    Private Function OfficeVersion() As Integer
        Dim Version As Integer
        Try
            Dim xlApp = CreateObject("Excel.Application")          '调用Excel相关组件
            ' The first two characters of the version are converted implicitly, e.g. "16.0" gives
            ' 16, which picks the ACE provider.
            Version = xlApp.Version.ToString.Substring(0, 2)
            xlApp.Application.Quit()                               '退出Applcation
            xlApp = Nothing
        Catch ex As Exception
            ' If Excel cannot be created, 11 makes ExcelConnection use the Jet 4.0 provider.
            Version = 11  '默认返回2003版
        End Try
        GC.Collect()
        Return Version
    End Function


End Class
