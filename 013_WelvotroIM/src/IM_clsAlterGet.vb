Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common
Imports System.Data.SqlClient
Imports Welvotro.Libs

Imports Welvotro.Libs.JS_FunSql

''' <summary> Product or material receive goods from factory </summary>
Public Class IM_clsAlterGet
    Property SessionID As String
    Property TransID1 As String
    Property ListData As New DataTable
    Property ListBind As New BindingSource
    Property ItemData As New DataTable
    ''' <summary> Create new object with SessionID </summary>
    Sub New()
        ' Set once here, so every Item_Get call on this object uses the same session.
        SessionID = JS_NewID()
    End Sub
    ''' <summary> Load DataListBind </summary>
    Sub ListLoad(where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlText = "IM_spRequire_Find"
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", TransID1)
            .SqlParaAdd("@Where", where)
            ' ListData is replaced with a new table, but ListBind stays the same object, so
            ' controls bound to it stay attached.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    ''' <summary> Create New and Read Receive item </summary>
    Sub Item_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlText = "IM_spAlterItem_GRS"
            ' TransID1 filters the list and also keys the item call, so set it before either
            ' method.
            .SqlParaAdd("@TransRQ", TransID1)
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub
End Class
