' Loads and saves the items attached to one record, identified by MenuID and MRowID: audit log,
' messages, references and a task list, each through its own stored procedure on JS_SVR. Each Load
' method replaces its DataTable property with a new table, so the properties must be set first and
' callers holding the old table see no change. TaskLoad also rebinds TaskBind, which TaskPosition
' then reads.
Imports Welvotro.Libs

Public Class AP_clsTask
    ''===== Public =====
    Public Property LogData() As New DataTable
    Public Property MsgData() As New DataTable
    Public Property RefData() As New DataTable
    Public Property TaskData() As New DataTable
    Public Property TaskBind() As New BindingSource
    '===== Property =====
    Public Property MenuID() As String = "" 'MenuID
    Public Property MRowID() As String = "" 'MRowID
    Public Property EntryID() As String = "" 'EntryID
    Public Property IsTask() As Boolean = True 'IsTask
    Public Property IsMsg() As Boolean = True 'IsMsg
    Public Property IsRef() As Boolean = True 'IsRef

    '===== Data =====
    Public Sub LogLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure 'SqlCmdType
            .SqlText = "AP_spAuditLog_Get" 'SqlText
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@MRowID", MRowID)
            LogData = .ReturnDataTable
        End With
    End Sub
    Public Sub MsgLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure 'SqlCmdType
            .SqlText = "AP_spMsg_Load" 'SqlText
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@MRowID", MRowID)
            ' Messages are narrowed further by EntryID, which the audit log load does not send.
            .SqlParaAdd("@EntryID", EntryID)
            MsgData = .ReturnDataTable
        End With
    End Sub
    Public Sub RefLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure 'SqlCmdType
            .SqlText = "AP_spEntryID_Ref" 'SqlText
            .SqlParaClear()
            ' MenuID is sent as the @TransID parameter here.
            .SqlParaAdd("@TransID", MenuID)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@EntryID", EntryID)
            RefData = .ReturnDataTable
        End With
    End Sub

    '===== Task =====
    Public Sub TaskLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure 'SqlCmdType
            .SqlText = "AP_spTask_Get" 'SqlText
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@MRowID", MRowID)
            TaskData = .ReturnDataTable
            TaskBind.DataSource = TaskData
        End With
    End Sub
    Public Function TaskPosition() As DataRow
        ' Position is below zero when TaskBind has no current item, for example an empty list; a
        ' new detached row with TaskData's columns is returned then, not added to the table.
        If TaskBind.Position < 0 Then
            Return TaskData.NewRow
        Else
            Return CType(TaskBind.Current, DataRowView).Row
        End If
    End Function
    ''' <summary>
    ''' Sends only the two row IDs; MenuID and MRowID are not passed.
    ''' </summary>
    Public Function TaskTree(iRowID As Integer, pRowID As Integer) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure 'SqlCmdType
            .SqlText = "AP_spTask_Tree" 'SqlText
            .SqlParaClear()
            .SqlParaAdd("@iRowID", iRowID)
            .SqlParaAdd("@pRowID", pRowID)
            Return .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' Sends the given task values together with this object's MenuID and MRowID and the logged-in
    ''' JS_LoginID as creator; the Boolean comes straight from ExecNonQuery.
    ''' </summary>
    Public Function TaskSave(iRowID As Integer, pRowID As Integer, Tasks As String, IsAlert As Boolean, DeadLine As Date) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure 'SqlCmdType
            .SqlText = "AP_spTask_Save" 'SqlText
            .SqlParaClear()
            .SqlParaAdd("@iRowID", iRowID)
            .SqlParaAdd("@pRowID", pRowID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@Tasks", Tasks)
            .SqlParaAdd("@IsAlert", IsAlert)
            .SqlParaAdd("@DeadLine", DeadLine)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery
        End With
    End Function
End Class
