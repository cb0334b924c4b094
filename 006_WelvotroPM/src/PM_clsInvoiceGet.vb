' Loads invoice search results and invoice item rows through the shared JS_Common.JS_SVR command
' object. ListLoad fills ListData and rebinds ListBind, while Item_Get fills ItemData using this
' instance's session ID.
Imports Welvotro.Libs

Public Class PM_clsInvoiceGet
    Public Property SessionID As String = JS_Funs.JS_NewID
    Public Property iData As Byte = 1

    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Property ItemData As New DataTable

    Public Sub New()

    End Sub

#Region "Invoice"

    Public Sub ListLoad(where As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure

            .SqlParaClear()
            .SqlText = "PM_spReceive_Find"
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", "PV")
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable
            ' The existing ListBind is pointed at the new table, so controls bound to ListBind
            ' show the fresh rows without being rebound.
            Me.ListBind.DataSource = ListData
        End With
    End Sub

    Public Sub Item_Get()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spInvoiceItem_GPI"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Defaults to 1 and is passed through unchanged unless the caller sets it first.
            .SqlParaAdd("@iData", iData)
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub

#End Region

End Class
