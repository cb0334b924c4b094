' Lists deliveries for invoicing and fetches their lines. It follows the same pattern as the other
' Get classes, but the find procedure and the code "SV" are fixed. Item_Get passes iData along
' with the SessionID generated per instance.
Imports Welvotro.Libs

Public Class SM_clsInvoiceGet
    Public Property SessionID As String = JS_Funs.JS_NewID()
    Public Property iData As Byte = 1
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New Windows.Forms.BindingSource
    Public Property ItemData As DataTable = New DataTable
    Public Sub ListLoad(where As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlText = "SM_spDelivery_Find"
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", "SV")
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Sub Item_Get()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spInvoiceItem_GSI"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@iData", iData)
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub
End Class
