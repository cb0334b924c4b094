' Finds source documents of several kinds and fetches their lines for a delivery, with TransID1
' choosing which stored procedures run. Option Compare Text makes the Select Case codes match
' regardless of case, so "so" selects the same procedure as "SO". ListLoad fills ListData and
' rebinds ListBind for display. Item_Get fills ItemData using a SessionID generated once per
' instance.
Option Compare Text
Imports Welvotro.Libs

Public Class SM_clsDeliveryGet
    Public Property SessionID As String = JS_Funs.JS_NewID()
    Public Property TransID1 As String
    Public Property TransID2 As String
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New Windows.Forms.BindingSource
    Public Property ItemData As DataTable = New DataTable
    Public Sub ListLoad(where As String)
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            ' TransID1 selects the procedure, and TransID2 is what goes as @TransID; "IS" and "IR"
            ' share one find procedure.
            Select Case TransID1
                Case "SO"
                    .SqlText = "SM_spOrder_Find"
                Case "SI"
                    .SqlText = "SM_spDelivery_Find"
                Case "IS", "IR"
                    .SqlText = "IM_spRequire_Find"
            End Select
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
            .SqlParaClear()
            Select Case TransID1
                Case "SO"
                    .SqlText = "SM_spDeliveryItem_GSO"
                    ' Only order lines get @TransID, and the other cases rely on SessionID alone.
                    .SqlParaAdd("@TransID", TransID2)
                Case "SI"
                    .SqlText = "SM_spDeliveryItem_GSI"
                Case "IS"
                    .SqlText = "SM_spDeliveryItem_GIS"
                Case "IR"
                    .SqlText = "SM_spDeliveryItem_GIR"
            End Select
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub
End Class
