' Clock-machine scans are pulled from an external source, kept only for employees on a temporary
' list, and written into the main database. HT_clsMachineTime1 handles raw scans in the
' Date1–Date2 window. HT_clsMachineTime2 handles records by work date. Most calls go through the
' shared JS_Common.JS_SVR object, so each method sets the command type, text and parameters,
' clearing old parameters first, before it executes. ListImp and DataImp can load the date ranges
' from the server, ListGet fetches and stores scans for that range, and the Load methods fill the
' bound tables that the Save methods write back.
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs

Public Class HT_clsMachineTime1
    Public Property MenuID As String
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource
    Public Property Date1 As Date = JS_Common.JS_CurrentDate
    Public Property Date2 As Date = JS_Common.JS_CurrentDate
    ''' <summary>
    ''' On the SQL path this is assigned as a server name; on the MDB path it is the whole OLE DB
    ''' connection string.
    ''' </summary>
    Public Property SvrSQL As String
    Public Property SvrType As String
    Public Property SqlQuery As String
    ''' <summary>
    ''' Filled by EmpListGet and used only by the join in ScanSave.
    ''' </summary>
    Private Property EmpData As DataTable

    Private Function EmpListGet() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            ' The table name is built from the output name, e.g. output name X gives
            ' [zX_HR_tmpEmpList]; DISTINCT keeps the later join from doubling a scan when an ID is
            ' listed twice.
            .SqlText = "SELECT DISTINCT EmpID FROM [z" & JS_Common.JS_OutputName & "_HR_tmpEmpList]"
            .SqlParaClear()
            EmpData = .ReturnDataTable
        End With

        ' A null or empty list gives False, so ScanSave saves nothing.
        If EmpData Is Nothing Then
            Return False
        ElseIf EmpData.Rows.Count <= 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Sub ListLoad(ByVal where As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spMachineTime1_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    ''' <summary>
    ''' Runs the MachineTime2 find procedure but puts the result into ListData and ListBind,
    ''' replacing whatever ListLoad put there.
    ''' </summary>
    Public Sub ViewLoad(ByVal where As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spMachineTime2_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Function ListImp() As Boolean
        Dim isImp As Boolean = False
        Dim tb As DataTable = New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spMachineTime1_Imp"
            .SqlParaClear()
            .SqlParaAdd("@ScanTime1", Date1)
            .SqlParaAdd("@ScanTime2", Date2)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            tb = .ReturnDataTable
        End With

        ' Only the first returned row is read; a null ScanTime1 or ScanTime2 falls back to the
        ' current date, and an empty result leaves Date1 and Date2 unchanged.
        If Not tb Is Nothing Then
            If tb.Rows.Count > 0 Then
                Date1 = JS_IsNull(tb(0)("ScanTime1"), JS_Common.JS_CurrentDate)
                Date2 = JS_IsNull(tb(0)("ScanTime2"), JS_Common.JS_CurrentDate)
                isImp = True
            End If
        End If

        Return isImp
    End Function

    Public Function ListGet() As Boolean
        ' Any value other than "MDB" or "LNK", including Nothing, uses the SQL Server path.
        Select Case SvrType
            Case "MDB"
                Return MDB_Get()
            Case "LNK"
                Return Link_Get()
            Case Else
                Return SQL_Get()
        End Select
    End Function

    Private Function ListSave(ByVal data As DataTable) As Boolean
        Dim i As Integer
        For i = 0 To data.Rows.Count - 1
            ' Rows that are Unchanged are marked Added so TableSave passes them to the procedure;
            ' rows already Added or Modified keep their state.
            If data.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If data.Rows(i).RowState = DataRowState.Unchanged Then
                data.Rows(i).SetAdded()
            End If
            data.Rows(i).EndEdit()
        Next

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spMachineTime1_SQL"
            .SqlParaClear()
            ' Parameters are bound by source column name, so data must have EmpID and ScanTime
            ' columns.
            .SqlParaAdd("@EmpID", SqlDbType.VarChar, 20, "EmpID")
            .SqlParaAdd("@ScanTime", SqlDbType.DateTime, 20, "ScanTime")
        End With
        Return JS_Common.JS_SVR.TableSave(data)
    End Function

    Public Function ListDel(ByVal iRowID As Long) As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spMachineTime1_Del"
            .SqlParaClear()
            .SqlParaAdd("@iRowID", iRowID)
            ' The current date window and user are sent along with the row ID, so the procedure
            ' gets the same range the list was loaded with.
            .SqlParaAdd("@ScanTime1", Date1)
            .SqlParaAdd("@ScanTime2", Date2)
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim i As Integer
        ' EndEdit commits edits still pending from the bound grid; without it a row being edited
        ' would not be saved.
        For i = 0 To ListData.Rows.Count - 1
            If ListData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            ListData.Rows(i).EndEdit()
        Next

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spMachineTime1_Save"
            .SqlParaClear()
            ' Each parameter maps to a ListData column of the same name, so a load result lacking
            ' any of these columns cannot be saved.
            .SqlParaAdd("@iRowID", SqlDbType.BigInt, 32, "iRowID")
            .SqlParaAdd("@ScanTime", SqlDbType.DateTime, 20, "ScanTime")
            .SqlParaAdd("@ShiftID", SqlDbType.VarChar, 10, "ShiftID")
            .SqlParaAdd("@WorkDate", SqlDbType.DateTime, 15, "WorkDate")
            .SqlParaAdd("@OffsetID", SqlDbType.VarChar, 3, "OffsetID")
            .SqlParaAdd("@WorkHour", SqlDbType.Decimal, 18, "WorkHour")
            .SqlParaAdd("@IsFixed", SqlDbType.Bit, 15, "IsFixed")
            Return JS_Common.JS_SVR.TableSave(ListData)
        End With
    End Function

    Public Function ListCount() As Integer
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function

    ''' <summary>
    ''' An empty source counts as success, while a missing employee list or no matching employees
    ''' counts as failure. Example: scans for A, B and C with a list holding A and C save two rows.
    ''' </summary>
    Private Function ScanSave(ByVal dt As DataTable)
        If Not dt Is Nothing Then
            If dt.Rows.Count <= 0 Then Return True
            If Not EmpListGet() Then Return False
            ' This is an inner join on EmpID read as String, so scans from employees not on the
            ' list are dropped.
            Dim qem = From t1 In dt.AsEnumerable _
                    Join t2 In EmpData.AsEnumerable _
                    On t1.Field(Of String)("EmpID") Equals t2.Field(Of String)("EmpID") _
                    Select t1
            ' The check runs first because CopyToDataTable throws on an empty sequence.
            If qem.Count <= 0 Then Return False

            Return ListSave(qem.CopyToDataTable)
        Else
            Return False
        End If
    End Function

    Private Function SQL_Get() As Boolean
        ' A separate connection object is used here, so the shared JS_SVR is not repointed to the
        ' source server.
        Dim sc As JS_SqlSvr = New JS_SqlSvr
        With sc
            .Svr.SQLServer2 = SvrSQL
            .CustomerID = "SQL"
            .InstantCreated()
            .SqlCmdType = CommandType.Text
            .SqlText = SqlQuery
            .SqlParaClear()
            .SqlParaAdd("@Date1", Date1)
            ' The upper bound is moved two days past Date2; e.g. Date2 on the 10th queries up to
            ' the 12th.
            .SqlParaAdd("@Date2", Date2.AddDays(2))
            Dim data As DataTable = .ReturnDataTable
            Return ScanSave(data)
        End With
    End Function

    Private Function MDB_Get() As Boolean
        Dim conDb As OleDb.OleDbConnection = New OleDb.OleDbConnection(SvrSQL)
        Dim cmdDb As OleDb.OleDbCommand = New OleDb.OleDbCommand
        With cmdDb
            .Connection = conDb
            .CommandType = CommandType.Text
            .CommandText = SqlQuery
            ' OLE DB text commands bind parameters by position, so these two must match the order
            ' of the placeholders in SqlQuery.
            .Parameters.AddWithValue("@Date1", Date1)
            .Parameters.AddWithValue("@Date2", Date2.AddDays(2))
        End With

        Dim cmdSvr As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(cmdDb)
        Dim data As DataTable = New DataTable
        Try
            conDb.Open()
            cmdSvr.Fill(data)
        Finally
            cmdSvr.Dispose()
            cmdDb.Dispose()
            conDb.Dispose()
        End Try
        Return ScanSave(data)
    End Function

    ''' <summary>
    ''' The server procedure does the transfer itself, so the employee-list filter in ScanSave is
    ''' not applied on this path.
    ''' </summary>
    Private Function Link_Get() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spMachineTime1_Syn"
            .SqlParaClear()
            .SqlParaAdd("@Date1", Date1)
            .SqlParaAdd("@Date2", Date2.AddDays(2))
            Return .ExecNonTrans
        End With
    End Function

End Class

Public Class HT_clsMachineTime2
    Public Property MenuID As String
    Public Property DataList As DataTable = New DataTable
    Public Property DataBind As BindingSource = New BindingSource
    ''' <summary>
    ''' Unlike Date1 and Date2, these have no default and stay at Date's default until set or filled
    ''' by DataImp.
    ''' </summary>
    Public Property WorkDate1 As Date
    Public Property WorkDate2 As Date

    Public Sub DataLoad(ByVal where As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spMachineTime2_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", where)
            DataList = .ReturnDataTable
            DataBind.DataSource = DataList
        End With
    End Sub

    Public Function DataImp() As Boolean
        Dim isImp As Boolean = False
        Dim tb As DataTable = New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spMachineTime2_Imp"
            .SqlParaClear()
            .SqlParaAdd("@WorkDate1", WorkDate1)
            .SqlParaAdd("@WorkDate2", WorkDate2)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            tb = .ReturnDataTable
        End With

        ' The first row's WorkDate1 and WorkDate2 replace the range; nulls fall back to the
        ' current date.
        If tb.Rows.Count > 0 Then
            WorkDate1 = JS_IsNull(tb(0)("WorkDate1"), JS_Common.JS_CurrentDate)
            WorkDate2 = JS_IsNull(tb(0)("WorkDate2"), JS_Common.JS_CurrentDate)
            isImp = True
        End If

        Return isImp
    End Function

    ''' <summary>
    ''' Deletion is by row ID only, with no date range or user passed.
    ''' </summary>
    Public Function DataDel(ByVal _iRowID As Long) As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spMachineTime2_Del"
            .SqlParaClear()
            .SqlParaAdd("@iRowID", _iRowID)
            Return .ExecNonTrans
        End With
    End Function

    Public Function DataSave() As Boolean
        Dim i As Integer
        For i = 0 To DataList.Rows.Count - 1
            If DataList.Rows(i).RowState = DataRowState.Deleted Then Continue For
            DataList.Rows(i).EndEdit()
        Next

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spMachineTime2_Save"
            .SqlParaClear()
            .SqlParaAdd("@iRowID", SqlDbType.BigInt, 32, "iRowID")
            ' Both scan times are sent as VarChar(20), so the column values reach the procedure as
            ' text.
            .SqlParaAdd("@ScanTime1", SqlDbType.VarChar, 20, "ScanTime1")
            .SqlParaAdd("@ScanTime2", SqlDbType.VarChar, 20, "ScanTime2")
            Return JS_Common.JS_SVR.TableSave(DataList)
        End With
    End Function

    ''' <summary>
    ''' Returns 0 when DataList is Nothing; an empty table also gives 0.
    ''' </summary>
    Public Function DataCount() As Integer
        If DataList Is Nothing Then
            Return 0
        Else
            Return DataList.Rows.Count
        End If
    End Function

End Class
