' Pulls master, requirement and order rows from stored procedures into DataTables. Both classes
' drive the one shared JS_Common.JS_SVR object. Each method sets the command type and procedure
' name, clears and refills the parameters, then takes ReturnDataTable. ListLoad fills ListData and
' points ListBind at it, while Item_Get and Item_GSO fill ItemData. Because the server object is
' shared, every call resets each setting rather than relying on an earlier call.
Option Compare Text

Imports Welvotro.Libs

Public Class MM_clsRequireGet
    Public Property SessionID As String
    Private Property TransID1 As String = "MP"
    Public Property TransID2 As String
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource
    Public Property ItemData As DataTable = New DataTable
    Public Sub ListLoad(_Where As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlText = "MM_spMaster_Find"
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", TransID2)
            .SqlParaAdd("@Where", _Where)
            ' ReturnDataTable hands back a new table on each call, so ListBind's DataSource is
            ' reassigned to keep the grid bound to current rows.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Sub Item_Get()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spRequireItem_GMP"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", TransID2)
            .SqlParaAdd("@StageID", "")
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub
    Public Sub Item_GSO()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlText = "MM_spRequireItem_SO1"
            ' SessionID is sent here as the @SOID key.
            .SqlParaAdd("@SOID", SessionID)
            ItemData = .ReturnDataTable
        End With
    End Sub
End Class

Public Class MM_clsOrderGet
    Public Property SessionID As String = JS_Funs.JS_NewID()
    Public Property TransID1 As String
    Public Property TransID2 As String
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource
    Public Property ItemData As DataTable = New DataTable
    Public Sub ListLoad(_Where As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            ' With Option Compare Text the match ignores case, so "or" picks MM_spRequire_Find
            ' just like "OR".
            Select Case TransID1
                Case "MP" : .SqlText = "MM_spMaster_Find"
                Case "MR", "OR" : .SqlText = "MM_spRequire_Find"
            End Select
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", TransID2)
            .SqlParaAdd("@Where", _Where)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Sub Item_Get()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            Select Case TransID1
                Case "MP" : .SqlText = "MM_spOrderF_GMP"
                Case "MR", "OR" : .SqlText = "MM_spOrderF_GMR"
            End Select
            .SqlParaAdd("@SessionID", SessionID)
            ' Unlike MM_clsRequireGet.Item_Get, the type sent here is TransID1, not TransID2.
            .SqlParaAdd("@TransID", TransID1)
            .SqlParaAdd("@StageID", "")
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub
    Public Sub Item_GSO()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlText = "MM_spOrderF_SO1"
            .SqlParaAdd("@SOID", SessionID)
            ItemData = .ReturnDataTable
        End With
    End Sub
End Class
