' Loads gate records for one barcode and direction and remembers the selected row's MRowID. It
' then loads that row's detail and inspection log, and ListSet saves an inspection result against
' the same MRowID. ListGet has to run first, because ItemGet, InspGet and ListSet all read MRowID.
' Every call reuses the shared JS_SVR and clears its parameters before adding its own.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.VT_Common
Imports DevExpress.Utils
Imports Welvotro.Libs.JS_Object
Imports Welvotro.Libs

Public Class SC_clsItem
    Public Property ListData As New DataTable()
    Public Property ListBind As New BindingSource()
    Public Property ItemData As New DataTable()
    Public Property InspData As DataTable
    Public Property IsOut As Boolean
    Public Property Barcode As String
    ''' <summary>
    ''' Holds the key of the selected list row, or "" when the list is empty; it is set only by
    ''' ListGet.
    ''' </summary>
    Private Property MRowID As String
   
    Public Sub ListGet()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SC_spItem_Get"
            .SqlParaClear()
            .SqlParaAdd("@Barcode", Barcode)
            .SqlParaAdd("@IsOut", IsOut)
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With

        ' Setting DataSource resets the binding position, so this is the first returned row. With
        ' no rows, ListPosition returns a detached blank row, and the Count test turns that into
        ' an empty MRowID.
        Dim _row As DataRow = ListPosition()
        If _row IsNot Nothing AndAlso ListData.Rows.Count > 0 Then
            MRowID = _row("MRowID")
        Else
            MRowID = ""
        End If

        ' These run even when MRowID is "", so ItemData and InspData are always refreshed along
        ' with the list.
        ItemGet()
        InspGet()

    End Sub

    ''' <summary>
    ''' Records the result for the row chosen by the last ListGet, with the current login as
    ''' creator, and returns ExecNonQuery's result.
    ''' </summary>
    Public Function ListSet(_iInspected As Boolean) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SC_spInspectedLog_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@iInspected", _iInspected)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery()
        End With
    End Function

    Public Function ListPosition() As DataRow
        If ListBind.Count > 0 Then
            Return CType(ListBind.Current, DataRowView).Row
        Else
            ' The new row is never added to ListData and only serves as an empty placeholder.
            Return ListData.NewRow
        End If
    End Function

    Private Sub ItemGet()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SC_spItemDetail"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            ItemData = .ReturnDataTable()
        End With
    End Sub

    Private Sub InspGet()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SC_spInspectedLog_Get"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            InspData = .ReturnDataTable()
        End With
    End Sub

End Class
