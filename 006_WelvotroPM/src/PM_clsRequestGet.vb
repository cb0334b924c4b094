' Finds source documents for a purchase request and loads their items. TransID1 picks which family
' of stored procedures runs: sales orders, "MP" masters or "IP" masters. ListLoad fills ListData
' and binds it to ListBind. The item methods fill ItemData. All of them pass the SessionID
' generated once for each instance, so every call made from one object uses the same session.
Option Compare Text

Imports System.Windows.Forms
Imports Welvotro.AP
Imports Welvotro.Libs

Public Class PM_clsRequestGet
    Public Property SessionID As String = JS_Funs.JS_NewID()
    Public Property TransID1 As String
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Property ItemData As New DataTable

    Public Sub ListLoad(where As String)
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            ' Option Compare Text makes these Case matches case-insensitive, so "so" selects the
            ' same procedure as "SO".
            Select Case TransID1
                Case "SO"
                    .SqlText = "SM_spOrder_Find"
                Case "MP"
                    .SqlText = "MM_spMaster_Find"
                Case "IP"
                    .SqlText = "IM_spMaster_Find"
            End Select
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", "PR")
            .SqlParaAdd("@Where", where)

            Me.ListData = .ReturnDataTable
            Me.ListBind.DataSource = Me.ListData
        End With
    End Sub

    Public Sub Item_Get()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            Select Case TransID1
                Case "SO"
                    .SqlText = "PM_spRequestItem_GSO"
                Case "MP"
                    .SqlText = "PM_spRequestItem_GMP"
                Case "IP"
                    .SqlText = "PM_spRequestItem_GIP"
            End Select
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Me.SessionID)
            ' @IsLoad is always sent as 0 here, while ItemCSO_Get uses a separate procedure with
            ' @IsCalc = 1; both replace ItemData completely.
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub

    Public Sub ItemCSO_Get()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlText = "PM_spRequestItem_CSO"
            .SqlParaAdd("@SessionID", Me.SessionID)
            .SqlParaAdd("@IsCalc", 1)
            ItemData = .ReturnDataTable
        End With
    End Sub

End Class
