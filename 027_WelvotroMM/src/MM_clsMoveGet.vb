' Fetches rows for a move screen through the shared JS_SVR command object. ListLoad runs an order
' search and binds the result, and Item_Get loads the detail rows for one chosen row. Both read
' this object's properties when called, so set SessionID, TransID2 and MRowID first.
Imports Welvotro.AD
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class MM_clsMoveGet
    Public Property SessionID As String
    Public Property MRowID As String
    Public Property TransID1 As String
    Public Property TransID2 As String
    Public Property ListBind As New BindingSource
    Public Property ListData As New DataTable
    Public Property ItemData As New DataTable
    Public Sub ListLoad(_Where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlText = "MM_spOrder_Find"
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", TransID2)
            .SqlParaAdd("@Where", _Where)
            ' The table is replaced rather than refilled, so ListBind is pointed at the new table
            ' on the next line or the bound view would keep the old rows.
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Sub Item_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlText = "MM_spMoveM_GMO"
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", TransID2)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable()
        End With
    End Sub
End Class
