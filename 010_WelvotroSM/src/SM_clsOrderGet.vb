' Finds quotes or orders and fetches their lines, with TransID1 ("SQ" or "SO", matched
' case-insensitively under Option Compare Text) choosing the procedures. ListLoad fills and binds
' ListData, and Item_Get fills ItemData for the instance's SessionID.
Option Compare Text
Imports Welvotro.Libs

Public Class SM_clsOrderGet
    Public Property SessionID As String = JS_Funs.JS_NewID()
    Public Property TransID1 As String
    Private Property TransID2 As String = "SO"
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New Windows.Forms.BindingSource
    Public Property ItemData As DataTable = New DataTable
    Sub New()
        TransID2 = "SO"
    End Sub
    Public Sub ListLoad(where As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            Select Case TransID1
                Case "SQ"
                    .SqlText = "SM_spQuote_Find"
                Case "SO"
                    .SqlText = "SM_spOrder_Find"
            End Select
            ' Clearing the parameters after SqlText is chosen works, since both are set before
            ' ReturnDataTable runs.
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", TransID2)
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Sub Item_Get()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            Select Case TransID1
                Case "SQ"
                    .SqlText = "SM_spOrderItem_GSQ"
                Case "SO"
                    .SqlText = "SM_spOrderItem_GSO"
            End Select
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub
End Class
