Option Compare Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.SVR
Public Class MM_clsMaterialGet
    Public Property SessionID As String
    Public Property MRowID As String
    Public Property IsDebt As Boolean
    Public Property TransID1 As String
    Public Property TransID2 As String
    Public Property ListData() As New DataTable
    Public Property ListBind As New BindingSource
    Public Property ItemData() As New DataTable
    Public Property ProductData() As New DataTable
    Public Sub ListLoad(_Where As String) 'MM_spOrder_Find
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            ' "MO"/"OO" read orders and "IR"/"IS" read requirements; the filter goes to the
            ' procedure through @Where, and TransID2, not TransID1, is sent as @TransID.
            Select Case TransID1
                Case "MO", "OO" : .SqlText = "MM_spOrder_Find"
                Case "IR", "IS" : .SqlText = "IM_spRequire_Find"
            End Select
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", TransID2)
            .SqlParaAdd("@Where", _Where)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Sub Item_Get()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            ' TransID2 picks the direction and TransID1 the source; for example TransID2 "ME" with
            ' TransID1 "MO" and IsDebt True gives MM_spMaterialME_GMF, while pairs with no case,
            ' such as "ME" with "IR", leave SqlText as it was from the previous call.
            Select Case TransID2
                Case "ME", "OE"
                    Select Case TransID1
                        Case "MO", "OO"
                            If IsDebt Then
                                .SqlText = "MM_spMaterialME_GMF"
                            Else
                                .SqlText = "MM_spMaterialME_GMO"
                            End If
                        Case "IS" : .SqlText = "MM_spMaterialME_GIS"
                    End Select
                Case "MI", "OI"
                    Select Case TransID1
                        Case "MO", "OO" : .SqlText = "MM_spMaterialMI_GMO"
                        Case "IR" : .SqlText = "MM_spMaterialMI_GIR"
                    End Select
            End Select
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransIV", TransID2)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub
    Public Sub Product_Get()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlText = "MM_spOrderM_CM1"
            .SqlParaAdd("@SessionID", SessionID)
            ' Unlike the other methods, this one passes TransID1 (as @TransRQ) and uses neither
            ' TransID2 nor MRowID.
            .SqlParaAdd("@TransRQ", TransID1)
            ProductData = .ReturnDataTable
        End With
    End Sub
    Public Sub Material_Get()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure : .SqlParaClear()
            .SqlText = "MM_spOrderM_CM2"
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransIV", TransID2)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub
End Class
