' Loads document lists and their item lines through stored procedures on JS_SVR, choosing the
' procedure family from TransID1 (II/IE, IR/IS or SO) and passing TransID2 as the transaction
' filter. ListLoad fills ListData and rebinds ListBind to it, while Item_Get fills ItemData keyed
' by this instance's SessionID. Set TransID1 and TransID2 before either call, since the
' constructor defaults them to II and IE.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common

Public Class IM_clsInsideGet
    Sub New()
        ' Item_Get sends this per-instance ID as @SessionID.
        SessionID = JS_NewID()
        TransID1 = "II" : TransID2 = "IE"
        ListBind = New BindingSource()
        ListData = New DataTable() : ItemData = New DataTable()
    End Sub
    '-----------------------------------------------------------------------------------
    Property SessionID As String
    Property TransID1 As String
    Property TransID2 As String
    Property ListData As DataTable
    Property ListBind As BindingSource
    Sub ListLoad(where As String)
        '-----------------------------------------------------------------------------------
        With JS_SVR
            .SqlParaClear() : .SqlCmdType = CommandType.StoredProcedure
            ' A TransID1 outside the listed cases leaves SqlText as JS_SVR last held it.
            Select Case TransID1
                Case "II", "IE" : .SqlText = "IM_spInside_Find"
                Case "IR", "IS" : .SqlText = "IM_spRequire_Find"
                Case "SO" : .SqlText = "SM_spOrder_Find"
            End Select
            '-----------------------------------------------------------------------------------
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", TransID2)
            .SqlParaAdd("@Where", where)
            '-----------------------------------------------------------------------------------
            ListData = .ReturnDataTable()
            ' ListBind gets the new table on each load, so controls bound to ListBind follow the
            ' replaced DataTable.
            ListBind.DataSource = ListData
        End With
    End Sub
    '-----------------------------------------------------------------------------------------------------
    Property ItemData As DataTable
    Sub Item_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure : .SqlParaClear()
            Select Case TransID1
                Case "II", "IE" : .SqlText = "IM_spInsideItem_GII"
                Case "IR", "IS" : .SqlText = "IM_spInsideItem_GRS"
                    ' Only the IR/IS and SO procedures receive @TransIV, while the II/IE one gets
                    ' just the session parameters.
                    .SqlParaAdd("@TransIV", TransID2)
                Case "SO" : .SqlText = "IM_spInsideItem_GSO"
                    .SqlParaAdd("@TransIV", TransID2)
            End Select
            '-----------------------------------------------------------------------------------
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 0)
            '-----------------------------------------------------------------------------------
            ItemData = .ReturnDataTable()
        End With
    End Sub
End Class
