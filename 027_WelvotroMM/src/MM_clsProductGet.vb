' Works like the move getter, but the stored procedure is chosen from TransID1, so one class
' serves order codes MO and OO and require codes IR and IS. With Option Compare Text, the Select
' Case blocks match these codes in any letter case. For example, "mo" picks the order procedures
' just as "MO" does.
Option Compare Text

Imports Welvotro.AD
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class MM_clsProductGet
    Public Property SessionID As String
    Public Property MRowID As String
    Public Property IsWrap As Boolean
    Public Property TransID1 As String
    Public Property TransID2 As String
    Public Property ListBind As New BindingSource
    Public Property ListData As New DataTable
    Public Property ItemData As New DataTable
    Public Sub ListLoad(_Where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            ' IR and IS share one search procedure here, but Item_Get sends them to separate
            ' detail procedures.
            Select Case TransID1
                Case "MO", "OO"
                    .SqlText = "MM_spOrder_Find"
                Case "IR", "IS"
                    .SqlText = "IM_spRequire_Find"
            End Select
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", TransID2)
            .SqlParaAdd("@Where", _Where)
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Sub Item_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            Select Case TransID1
                Case "MO", "OO"
                    .SqlText = "MM_spProductF_GMO"
                Case "IR"
                    .SqlText = "MM_spProductF_GIR"
                Case "IS"
                    .SqlText = "MM_spProductF_GIS"
            End Select
            .SqlParaAdd("@SessionID", SessionID)
            ' TransID2 is sent under the name @TransIV here, while ListLoad sends the same value
            ' as @TransID.
            .SqlParaAdd("@TransIV", TransID2)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable()
        End With
    End Sub
End Class
