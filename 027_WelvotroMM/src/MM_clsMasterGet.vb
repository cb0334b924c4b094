' Fetches a filtered list and a per-session item table through the shared JS_Common.JS_SVR command
' object, picking the stored procedure for each call from TransID1 ("SO" or "SM") while TransID2
' stays fixed at "MP".
Option Compare Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.SVR
Public Class MM_clsMasterGet
    Public Property SessionID As String
    Public Property TransID1 As String = "SO"
    Private Property TransID2 As String = "MP"
    Public Property ListData() As New DataTable
    Public Property ListBind As New BindingSource
    Public Property ItemData() As New DataTable
    Public Sub ListLoad(_Where As String) 'SM_spMaster_Find
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            ' Only "SO" and "SM" set SqlText; any other TransID1 keeps whatever SqlText the shared
            ' object already held.
            Select Case TransID1
                Case "SO" : .SqlText = "SM_spOrder_Find"
                Case "SM" : .SqlText = "SM_spMaster_Find"
            End Select
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", TransID2)
            .SqlParaAdd("@Where", _Where)
            ListData = .ReturnDataTable
            ' Rebinding ListBind to the new table lets controls bound to it show the fresh rows
            ' without being rebound themselves.
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Sub Item_Get()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            Select Case TransID1
                Case "SO" : .SqlText = "MM_spMasterR_GSO"
                Case "SM" : .SqlText = "MM_spMasterR_GSM"
            End Select
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub
End Class
