' Lists products found under transaction "OV" and fetches the session's item lines into ItemData,
' which replaces what it held before.
Imports Welvotro.Libs
Public Class OM_clsInvoiceGet
    Public Property SessionID As String
    Public Property iData As Byte = 1
    Property ListData As New DataTable
    Property ListBind As New BindingSource
    Property ItemData As New DataTable
    Public Sub ListLoad(where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlText = "MM_spProduct_Find"
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", "OV")
            .SqlParaAdd("@Where", where)
            '------------------------------------------------------
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub
    ''' <summary>
    ''' Calls the same procedure as OM_clsInvoice.ItemOF_Get, but with IsLoad 0 and replacing
    ''' ItemData instead of merging.
    ''' </summary>
    Public Sub Item_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spInvoiceItem_GOF"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@iData", iData)
            .SqlParaAdd("@IsLoad", 0)
            '------------------------------------------------------
            ItemData = .ReturnDataTable()
        End With
    End Sub
End Class
