Imports System.Text.RegularExpressions
Imports System.Xml.Linq
Imports MySqlConnector

''' <summary>
''' The program's data object (JS_Common.JS_SVR is one): runs a stored procedure by name, or SQL
''' text, on MariaDB through MySqlConnector. Set SqlCmdType and SqlText, SqlParaClear, SqlParaAdd,
''' then ReturnDataTable, ExecNonQuery, ExecNonTrans or TableSave.
''' The connection comes from the settings file Welvotro.SVR.dll.config next to this assembly (this
''' part's App.config): the connection string named as CustomerID ("Default" while CustomerID is ""),
''' or Svr.SQLServer2 for CustomerID "SQL".
''' Every session runs in sql_mode MSSQL, which reads [bracket] names and N'...' strings.
''' A failed call returns False (ReturnDataTable: Nothing), is logged, and its message is shown to
''' the user while Svr.IsShowEx is True.
''' </summary>
Public Class SqlSvr
    Public Property Svr As New clsServer
    Public Property SqlCmdType As CommandType = CommandType.StoredProcedure
    Public Property SqlText As String = ""

    Private _CustomerID As String = ""
    Public Property CustomerID As String
        Get
            Return _CustomerID
        End Get
        Set(value As String)
            _CustomerID = If(value, "")
            CnnString = Nothing
        End Set
    End Property

    ''' <summary>One parameter as the code gave it: a value, a column that TableSave reads from each
    ''' row, or the caller's own SqlParameter (whose Value gets an output back).</summary>
    Private Class Para
        Public Name As String
        Public Value As Object
        Public SourceColumn As String
        Public Outer As SqlClient.SqlParameter
    End Class
    Private ReadOnly Paras As New List(Of Para)
    Private CnnString As String

    Private Shared Settings As Dictionary(Of String, String)
    ''' <summary>Each procedure's parameters (name, IN/OUT/INOUT), by database and name.</summary>
    Private Shared ReadOnly ProcCache As New Dictionary(Of String, List(Of KeyValuePair(Of String, String)))(StringComparer.OrdinalIgnoreCase)
    ''' <summary>The databases whose procedures are all in ProcCache.</summary>
    Private Shared ReadOnly ProcLoaded As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

#Region "Parameters"
    Public Sub SqlParaClear()
        Paras.Clear()
    End Sub
    Public Sub SqlParaAdd(ByVal name As String, ByVal value As Object)
        Paras.Add(New Para With {.Name = Bare(name), .Value = value})
    End Sub
    ''' <summary>A parameter that TableSave fills from the column sourceColumn of each row. Type and
    ''' size are the procedure's business here.</summary>
    Public Sub SqlParaAdd(ByVal name As String, ByVal type As SqlDbType, ByVal size As Integer, ByVal sourceColumn As String)
        Paras.Add(New Para With {.Name = Bare(name), .SourceColumn = sourceColumn})
    End Sub
    ''' <summary>The caller's own parameter, typically an output: after the call its Value holds
    ''' what the procedure returned.</summary>
    Public Sub SqlParaAdd(ByVal para As SqlClient.SqlParameter)
        Paras.Add(New Para With {.Name = Bare(para.ParameterName), .Value = para.Value, .Outer = para})
    End Sub
    Private Shared Function Bare(ByVal name As String) As String
        Return If(name, "").Trim().TrimStart("@"c)
    End Function
#End Region

#Region "Connection"
    ''' <summary>Takes the connection for the current CustomerID and Svr settings now; a connection
    ''' that can't be had is logged here and fails the next call.</summary>
    Public Sub InstantCreated()
        CnnString = Nothing
        Try
            Resolve()
        Catch ex As Exception
            JS_LogText("Connect " & CustomerID & ": " & ex.Message)
        End Try
    End Sub

    Public Function IsConnected() As Boolean
        Try
            Using cnn As MySqlConnection = Connect()
                Return True
            End Using
        Catch ex As Exception
            JS_LogText("Connect " & CustomerID & ": " & ex.Message)
            Return False
        End Try
    End Function

    Public Sub ClearAllPools()
        MySqlConnection.ClearAllPools()
    End Sub

    Private Function Resolve() As String
        If CnnString IsNot Nothing Then Return CnnString
        Dim cs As String = Nothing
        If CustomerID = "SQL" Then
            cs = Svr.SQLServer2
        Else
            Dim name As String = If(CustomerID = "", "Default", CustomerID)
            If Not LoadSettings().TryGetValue(name, cs) Then
                Throw New InvalidOperationException("Welvotro.SVR.dll.config has no connection named '" & name & "'.")
            End If
        End If
        Dim b As New MySqlConnectionStringBuilder(cs)
        b.GuidFormat = MySqlGuidFormat.None
        b.ConvertZeroDateTime = True
        Svr.DataName = b.Database
        CnnString = b.ConnectionString
        Return CnnString
    End Function

    Private Shared Function LoadSettings() As Dictionary(Of String, String)
        If Settings Is Nothing Then
            Dim file As String = GetType(SqlSvr).Assembly.Location & ".config"
            Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each e As XElement In XDocument.Load(file).Root.Element("connectionStrings").Elements("add")
                d(CStr(e.Attribute("name"))) = CStr(e.Attribute("connectionString"))
            Next
            Settings = d
        End If
        Return Settings
    End Function

    Private Function Connect() As MySqlConnection
        Dim cnn As New MySqlConnection(Resolve())
        Try
            cnn.Open()
            Using cmd As New MySqlCommand("SET SESSION sql_mode='MSSQL'", cnn)
                cmd.ExecuteNonQuery()
            End Using
        Catch
            cnn.Dispose()
            Throw
        End Try
        Return cnn
    End Function
#End Region

#Region "Commands"
    ''' <summary>The first result set of the call, or Nothing when it fails.</summary>
    Public Function ReturnDataTable() As DataTable
        Dim dt As New DataTable
        If Run(Sub(cmd)
                   Using da As New MySqlDataAdapter(cmd)
                       da.Fill(dt)
                   End Using
               End Sub, False) Then Return dt
        Return Nothing
    End Function
    Public Function ExecNonQuery() As Boolean
        Return Run(Sub(cmd) cmd.ExecuteNonQuery(), False)
    End Function
    ''' <summary>Like ExecNonQuery, inside a transaction: a call that fails halfway leaves nothing.</summary>
    Public Function ExecNonTrans() As Boolean
        Return Run(Sub(cmd) cmd.ExecuteNonQuery(), True)
    End Function

    ''' <summary>
    ''' Runs the procedure once for each Added, Modified or Deleted row of table, in one transaction,
    ''' each column parameter taking that row's value (a deleted row's original value); plain value
    ''' parameters stay the same for every row. A procedure that declares a parameter RowState, which
    ''' the code doesn't pass, gets 'Added', 'Modified' or 'Deleted' in it; deleted rows go only to
    ''' such a procedure, because to any other they would look like rows to save. On success the table's
    ''' changes are accepted; on failure nothing is saved and the rows keep their states.
    ''' </summary>
    Public Function TableSave(ByVal table As DataTable) As Boolean
        Try
            Using cnn As MySqlConnection = Connect(), cmd As MySqlCommand = Build(cnn),
                  tr As MySqlTransaction = cnn.BeginTransaction()
                cmd.Transaction = tr
                Dim state As MySqlParameter = Nothing
                If SqlCmdType = CommandType.StoredProcedure AndAlso cmd.Parameters.Contains("RowState") AndAlso
                   Not Paras.Exists(Function(p) p.Name.Equals("RowState", StringComparison.OrdinalIgnoreCase)) Then
                    state = cmd.Parameters("RowState")
                End If
                For Each row As DataRow In table.Rows
                    Select Case row.RowState
                        Case DataRowState.Added, DataRowState.Modified
                        Case DataRowState.Deleted
                            If state Is Nothing Then Continue For
                        Case Else
                            Continue For
                    End Select
                    Dim version As DataRowVersion = If(row.RowState = DataRowState.Deleted, DataRowVersion.Original, DataRowVersion.Current)
                    For Each p As Para In Paras
                        If p.SourceColumn IsNot Nothing Then cmd.Parameters(ParaName(p.Name)).Value = DbValue(row(p.SourceColumn, version))
                    Next
                    If state IsNot Nothing Then state.Value = row.RowState.ToString
                    cmd.ExecuteNonQuery()
                Next
                tr.Commit()
            End Using
            table.AcceptChanges()
            Return True
        Catch ex As Exception
            Return Fail(ex)
        End Try
    End Function

    ''' <summary>Inserts the table's rows (all but deleted ones) into the database table tableName,
    ''' column by column name, in one transaction.</summary>
    Public Function TableSave(ByVal table As DataTable, ByVal tableName As String) As Boolean
        Try
            Using cnn As MySqlConnection = Connect(), tr As MySqlTransaction = cnn.BeginTransaction(),
                  cmd As New MySqlCommand("", cnn, tr)
                Dim cols As New List(Of String), vals As New List(Of String)
                For i As Integer = 0 To table.Columns.Count - 1
                    cols.Add("`" & table.Columns(i).ColumnName.Replace("`", "``") & "`")
                    vals.Add("@p" & i)
                    cmd.Parameters.Add(New MySqlParameter("@p" & i, Nothing))
                Next
                cmd.CommandText = "INSERT INTO `" & tableName.Replace("`", "``") & "` (" & String.Join(", ", cols) & ") VALUES (" & String.Join(", ", vals) & ")"
                For Each row As DataRow In table.Rows
                    If row.RowState = DataRowState.Deleted Then Continue For
                    For i As Integer = 0 To table.Columns.Count - 1
                        cmd.Parameters(i).Value = DbValue(row(i))
                    Next
                    cmd.ExecuteNonQuery()
                Next
                tr.Commit()
            End Using
            Return True
        Catch ex As Exception
            Return Fail(ex)
        End Try
    End Function

    Private Function Run(ByVal work As Action(Of MySqlCommand), ByVal inTransaction As Boolean) As Boolean
        Try
            Using cnn As MySqlConnection = Connect(), cmd As MySqlCommand = Build(cnn)
                If inTransaction Then
                    Using tr As MySqlTransaction = cnn.BeginTransaction()
                        cmd.Transaction = tr
                        work(cmd)
                        tr.Commit()
                    End Using
                Else
                    work(cmd)
                End If
                For Each p As Para In Paras
                    If p.Outer IsNot Nothing AndAlso p.Outer.Direction <> ParameterDirection.Input Then
                        p.Outer.Value = cmd.Parameters(ParaName(p.Name)).Value
                    End If
                Next
            End Using
            Return True
        Catch ex As Exception
            Return Fail(ex)
        End Try
    End Function

    Private Function Fail(ByVal ex As Exception) As Boolean
        JS_LogText(SqlText & ": " & ex.Message)
        If Svr.IsShowEx Then MessageBox.Show(ex.Message, SqlText, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function

    Private Function ParaName(ByVal name As String) As String
        Return If(SqlCmdType = CommandType.StoredProcedure, name, "@" & name)
    End Function

    ''' <summary>
    ''' A stored procedure gets each parameter it declares: the code's value by name, NULL where the
    ''' code passes none (as a T-SQL default would). A name that it doesn't declare is an error, as
    ''' on SQL Server. SQL text gets the code's parameters as @name.
    ''' </summary>
    Private Function Build(ByVal cnn As MySqlConnection) As MySqlCommand
        Dim cmd As New MySqlCommand With {.Connection = cnn}
        If SqlCmdType = CommandType.StoredProcedure Then
            Dim name As String = SqlText.Trim()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = name
            Dim declared = ProcParams(cnn, name)
            For Each p As Para In Paras
                If Not declared.Exists(Function(d) d.Key.Equals(p.Name, StringComparison.OrdinalIgnoreCase)) Then
                    Throw New ArgumentException("@" & p.Name & " is not a parameter for procedure " & name & ".")
                End If
            Next
            For Each d In declared
                Dim given As Para = Paras.Find(Function(p) p.Name.Equals(d.Key, StringComparison.OrdinalIgnoreCase))
                Dim mp As New MySqlParameter(d.Key, If(given Is Nothing, DBNull.Value, DbValue(given.Value)))
                Select Case d.Value
                    Case "OUT" : mp.Direction = ParameterDirection.Output
                    Case "INOUT" : mp.Direction = ParameterDirection.InputOutput
                End Select
                cmd.Parameters.Add(mp)
            Next
            ' With no output parameter the call goes as CALL text over the parameters declared above, so the connector doesn't ask
            ' information_schema for them again, a slow question on a server of many procedures.
            If declared.TrueForAll(Function(d) d.Value = "IN") Then
                cmd.CommandType = CommandType.Text
                cmd.CommandText = "CALL `" & name.Replace("`", "``") & "`(" & String.Join(", ", declared.Select(Function(d) "@" & d.Key)) & ")"
            End If
        Else
            cmd.CommandType = CommandType.Text
            cmd.CommandText = TSql(SqlText)
            For Each p As Para In Paras
                cmd.Parameters.Add(New MySqlParameter("@" & p.Name, DbValue(p.Value)))
            Next
        End If
        Return cmd
    End Function

    Private Function ProcParams(ByVal cnn As MySqlConnection, ByVal name As String) As List(Of KeyValuePair(Of String, String))
        Dim key As String = cnn.Database & "." & name
        SyncLock ProcCache
            Dim list As List(Of KeyValuePair(Of String, String)) = Nothing
            If ProcCache.TryGetValue(key, list) Then Return list
            ' information_schema reads the parameters of every procedure of the server at each question, so the first
            ' question of a database takes them all at once; a procedure made later is asked for by its name below.
            If ProcLoaded.Add(cnn.Database) Then
                For Each text As String In {"SELECT ROUTINE_NAME, NULL, NULL FROM information_schema.ROUTINES WHERE ROUTINE_SCHEMA=DATABASE() AND ROUTINE_TYPE='PROCEDURE'",
                                 "SELECT SPECIFIC_NAME, PARAMETER_NAME, PARAMETER_MODE FROM information_schema.PARAMETERS " &
                                 "WHERE SPECIFIC_SCHEMA=DATABASE() AND ROUTINE_TYPE='PROCEDURE' AND ORDINAL_POSITION>0 ORDER BY SPECIFIC_NAME, ORDINAL_POSITION"}
                    Using cmd As New MySqlCommand(text, cnn), rd As MySqlDataReader = cmd.ExecuteReader()
                        While rd.Read()
                            Dim proc As String = cnn.Database & "." & rd.GetString(0)
                            If rd.IsDBNull(1) Then
                                ProcCache(proc) = New List(Of KeyValuePair(Of String, String))
                            ElseIf ProcCache.ContainsKey(proc) Then
                                ProcCache(proc).Add(New KeyValuePair(Of String, String)(rd.GetString(1), rd.GetString(2)))
                            End If
                        End While
                    End Using
                Next
                If ProcCache.TryGetValue(key, list) Then Return list
            End If
            list = New List(Of KeyValuePair(Of String, String))
            Dim found As Boolean = False
            Using cmd As New MySqlCommand("SELECT p.PARAMETER_NAME, p.PARAMETER_MODE FROM information_schema.ROUTINES r " &
                    "LEFT JOIN information_schema.PARAMETERS p ON p.SPECIFIC_SCHEMA=r.ROUTINE_SCHEMA AND p.SPECIFIC_NAME=r.ROUTINE_NAME " &
                    "AND p.ROUTINE_TYPE='PROCEDURE' AND p.ORDINAL_POSITION>0 " &
                    "WHERE r.ROUTINE_SCHEMA=DATABASE() AND r.ROUTINE_NAME=@name AND r.ROUTINE_TYPE='PROCEDURE' " &
                    "ORDER BY p.ORDINAL_POSITION", cnn)
                cmd.Parameters.AddWithValue("@name", name)
                Using rd As MySqlDataReader = cmd.ExecuteReader()
                    While rd.Read()
                        found = True
                        If Not rd.IsDBNull(0) Then list.Add(New KeyValuePair(Of String, String)(rd.GetString(0), rd.GetString(1)))
                    End While
                End Using
            End Using
            If Not found Then Throw New InvalidOperationException("PROCEDURE " & cnn.Database & "." & name & " does not exist.")
            ProcCache(key) = list
            Return list
        End SyncLock
    End Function

    ''' <summary>Nothing and SQL nulls go as NULL; SQL types as their plain value.</summary>
    Private Shared Function DbValue(ByVal value As Object) As Object
        If value Is Nothing Then Return DBNull.Value
        If TypeOf value Is SqlTypes.INullable Then
            If DirectCast(value, SqlTypes.INullable).IsNull Then Return DBNull.Value
            If TypeOf value Is SqlTypes.SqlBinary Then Return DirectCast(value, SqlTypes.SqlBinary).Value
        End If
        Return value
    End Function

    ''' <summary>
    ''' The T-SQL forms that the given SQL text uses, in MariaDB's words: SELECT TOP(n) becomes LIMIT n,
    ''' [tempdb].. falls away (work tables live in the program's database), DELETE takes its FROM,
    ''' SYSDATETIME() is NOW(6), and CREATE TABLE's [type], (MAX) and bit become plain types
    ''' (bit as BOOLEAN, which reads back as Boolean).
    ''' </summary>
    Private Shared Function TSql(ByVal sql As String) As String
        Dim top As Match = Regex.Match(sql, "(\bSELECT\s+(?:DISTINCT\s+)?)TOP\s*(?:\(\s*(\d+)\s*\)|(\d+)\b)\s*", RegexOptions.IgnoreCase)
        If top.Success Then
            sql = sql.Substring(0, top.Index) & top.Groups(1).Value & sql.Substring(top.Index + top.Length)
            sql = sql.TrimEnd().TrimEnd(";"c) & " LIMIT " & top.Groups(2).Value & top.Groups(3).Value
        End If
        sql = Regex.Replace(sql, "\[tempdb\]\.\.", "", RegexOptions.IgnoreCase)
        sql = Regex.Replace(sql, "^(\s*DELETE)\s+(?!FROM\b)([\w\[\]]+\s+WHERE\b)", "$1 FROM $2", RegexOptions.IgnoreCase)
        sql = Regex.Replace(sql, "\bSYSDATETIME\(\)", "NOW(6)", RegexOptions.IgnoreCase)
        If Regex.IsMatch(sql, "^\s*CREATE\s+TABLE\b", RegexOptions.IgnoreCase) Then
            sql = Regex.Replace(sql, "\[?\b(N?VARCHAR)\b\]?\s*\(\s*MAX\s*\)", "LONGTEXT", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\[uniqueidentifier\]", "CHAR(36)", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "(\]\s+)\[(\w+)\]", "$1$2")
            sql = Regex.Replace(sql, "(\]\s+)bit\b", "$1BOOLEAN", RegexOptions.IgnoreCase)
        End If
        Return sql
    End Function
#End Region
End Class
