' Lists orders under the code "SM" and fetches their lines into ItemData, binding the list for
' display.
Imports Welvotro.Libs

Public Class SM_clsMasterGet
    Public Property SessionID As String
    Private Property TransID1 As String = "SO"
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New Windows.Forms.BindingSource
    Public Property ItemData As DataTable = New DataTable
    Public Sub ListLoad(where As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlText = "SM_spOrder_Find"
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", "SM")
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable
            ' Rebinding hands the new table to any control bound to ListBind.
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Sub Item_Get()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMasterItem_GSO"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub
End Class
