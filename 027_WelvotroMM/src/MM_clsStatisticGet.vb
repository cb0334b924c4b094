' Loads statistics through the shared JS_SVR command object. ListLoad searches orders with the
' transaction code fixed to MW, and Item_Get fetches statistic rows for one date and one object.
' The detail lookup is keyed by WorkDate and ObjectID instead of a row ID, so set both before
' calling it.
Imports Welvotro.AD
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class MM_clsStatisticGet
    Public Property SessionID As String
    Private Property TransID1 As String = "MO"
    Public Property WorkDate As Date
    Public Property ObjectID As String
    Public Property ListBind As New BindingSource
    Public Property ListData As New DataTable
    Public Property ItemData As New DataTable
    Public Sub ListLoad(_Where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrder_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", "MW")
            .SqlParaAdd("@Where", _Where)
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Sub Item_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlText = "MM_spStatisticItem_GMO"
            .SqlParaAdd("@SessionID", SessionID)
            ' WorkDate is a Date value type, so if it is never set it is sent as Date.MinValue
            ' rather than as null.
            .SqlParaAdd("@Date", WorkDate)
            .SqlParaAdd("@ObjectID", ObjectID)
            .SqlParaAdd("@IsGroup", 0)
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable()
        End With
    End Sub
End Class
