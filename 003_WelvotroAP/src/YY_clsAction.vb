' Saves one action entry through the YY_svAction_Save stored procedure, sending this object's
' properties together with the current JS_LoginID.
Imports Welvotro.Libs.JS_Common

Public Class YY_clsAction
    ''' <summary>
    ''' MenuID has no default, unlike the other properties, so it is passed as Nothing unless it is
    ''' set.
    ''' </summary>
    Public Property MenuID As String

    Public Property Action As String = ""
    Public Property LogsID As String = ""
    Public Property MRowID As String = ""
    Public Property EntryID As String = ""
    Public Property Notes As String = ""
    Public Function DataSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YY_svAction_Save"
            .SqlParaClear()
            .SqlParaAdd("@LogsID", LogsID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@LoginID", JS_LoginID)
            .SqlParaAdd("@Action", Action)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@EntryID", EntryID)
            .SqlParaAdd("@Notes", Notes)
            .SqlParaAdd("@Return", 1)
            Return .ExecNonTrans
        End With
    End Function
End Class
