' Fetches, through JS_SVR, the document list and item rows for a material issue or receive.
' TransID1 picks the stored procedures and TransID2 is passed as the transaction code, so both
' must be set before ListLoad or Item_Get. SessionID is fixed at construction and sent with the
' item calls. Option Compare Text makes the TransID1 matches case-insensitive.
Option Compare Text
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common
Imports System.Data.SqlClient
Imports Welvotro.Libs

Imports Welvotro.Libs.JS_FunSql

''' <summary> Model for Material Issue/Receive Goods </summary>
Public Class IM_clsMoveGet
    Property SessionID As String
    Property TransID1 As String
    Property TransID2 As String
    Property ListData As New DataTable
    Property ListBind As New BindingSource
    Property ItemData As New DataTable
    ''' <summary> Create new object with SessionID </summary>
    Sub New()
        SessionID = JS_NewID()
    End Sub
    Sub ListLoad(where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            Select Case TransID1
                Case "IX"
                    .SqlText = "IM_spMove_Find"
                Case "IS", "IR"
                    .SqlText = "IM_spRequire_Find"
            End Select
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", TransID2)
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Sub Item_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            Select Case TransID1
                Case "IX"
                    .SqlText = "IM_spMoveItem_GIX"
                Case "IS", "IR"
                    .SqlText = "IM_spMoveItem_GRS"
                    ' Only IS and IR send @TransIV; for IX the procedure gets just the session
                    ' parameters. These parameters are added after SqlParaClear, so the clear must
                    ' stay first.
                    .SqlParaAdd("@TransIV", TransID2)
            End Select
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub

End Class
