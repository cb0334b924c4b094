' Loads the log, messages, references and tasks attached to one record, identified by MenuID and
' MRowID and, for some loads, EntryID, and keeps the task list editable through TaskBind. Each
' load replaces its table with the result of a stored procedure run by the shared JS_SVR helper.
' TaskLoad must run before TaskAdd or TaskPosition, because before it TaskData has no columns and
' TaskBind no source; TaskSave then writes a single row back.
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class AP_clsTasks
    Public Property LogData As New DataTable
    Public Property MsgData As New DataTable
    Public Property RefData As New DataTable
    Public Property TaskData As New DataTable
    Public Property TaskBind As New BindingSource
    Public Property MenuID As String = ""
    Public Property MRowID As String = ""
    Public Property EntryID As String = ""
    Public Property IsTask As Boolean = True
    Public Property IsMsg As Boolean = True
    Public Property IsRef As Boolean = True

    Public Sub LogLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YY_svAction_Get"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@MRowID", MRowID)
            LogData = .ReturnDataTable
        End With
    End Sub

    Public Sub MsgLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spMsg_Load"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@EntryID", EntryID)
            MsgData = .ReturnDataTable
        End With
    End Sub

    Public Sub RefLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spEntryID_Ref"
            .SqlParaClear()
            ' MenuID is passed as the transaction id for this procedure.
            .SqlParaAdd("@TransID", MenuID)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@EntryID", EntryID)
            RefData = .ReturnDataTable
        End With
    End Sub


    Public Sub TaskLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spTask_Get"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@MRowID", MRowID)
            TaskData = .ReturnDataTable
            ' Rebound because TaskData is a new table after each load.
            TaskBind.DataSource = TaskData
        End With
    End Sub
    Public Function TaskAdd() As DataRow
        Dim _Row As DataRow = TaskData.NewRow
        With _Row
            ' The key columns are set after JS_FixNull so they end up holding this object's MenuID
            ' and MRowID.
            JS_FixNull(_Row)
            .Item("MenuID") = MenuID
            .Item("MRowID") = MRowID
        End With
        TaskData.Rows.Add(_Row)
        ' Moving to the added row makes it the current item, which TaskPosition reads afterwards.
        TaskBind.MoveLast()
        Return _Row
    End Function
    Public Function TaskSave(ByVal _Row As DataRow) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spTask_Save"
            .SqlParaClear()
            .SqlParaAdd("@RowID", _Row("RowID"))
            .SqlParaAdd("@MenuID", _Row("MenuID"))
            .SqlParaAdd("@MRowID", _Row("MRowID"))
            .SqlParaAdd("@AssignTo", _Row("AssignTo"))
            .SqlParaAdd("@TaskText", _Row("TaskText"))
            .SqlParaAdd("@TaskDate", _Row("TaskDate"))
            ' The creator is the logged-in user, not a value from the row.
            .SqlParaAdd("@CreatorID", JS_LoginID)
            TaskSave = .ExecNonTrans
        End With
    End Function
    Public Function TaskPosition() As DataRow
        ' A negative position means the binding has no current item, for example an empty task
        ' list, so a new row is created instead.
        If TaskBind.Position < 0 Then
            TaskPosition = TaskAdd()
        Else
            ' The binding's current item is used, so the row matches the selected one in the view.
            TaskPosition = CType(TaskBind.Current, DataRowView).Row
            If TaskPosition.RowState = DataRowState.Deleted OrElse TaskPosition.RowState = DataRowState.Detached Then
                ' AcceptChanges removes deleted rows from the table, and the recursive call then
                ' reads whatever the binding reports as current.
                TaskData.AcceptChanges()
                TaskPosition = TaskPosition()
            End If
        End If
    End Function

End Class
