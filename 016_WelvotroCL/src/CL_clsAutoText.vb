' Loads, adds, saves and deletes rows of an auto-text list through stored procedures on JS_SVR,
' with the AutoText property as the filter. DataLoad must run first because ListData and ListBind
' start as Nothing, and the other members use them without checks. DataSave sends the row at the
' binding's current position. DataDel uses the RowID property instead, so callers set RowID before
' deleting.
Imports System.Data
Imports System.Data.SqlClient

Imports Welvotro.Libs
Imports Welvotro.FR

Public Class CL_clsAutoText
    ''' <summary>
    ''' 表头内容
    ''' </summary>
    ''' <returns></returns>
    Property AutoText As String
    ''' <summary>
    ''' ID
    ''' </summary>
    ''' <returns></returns>
    Property RowID As String

    ''' <summary>
    ''' 列表数据
    ''' </summary>
    ''' <returns></returns>
    Property ListData As DataTable
    ''' <summary>
    ''' 列表绑定
    ''' </summary>
    ''' <returns></returns>
    Property ListBind As BindingSource

    ''' <summary>
    ''' Replaces ListData with the procedure result filtered by AutoText and rebinds it. The
    ''' BindingSource is created only once, so controls bound to it stay attached across reloads.
    ''' </summary>
    Public Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spAutoText_Get"
            .SqlParaClear()

            .SqlParaAdd("@AutoText", AutoText)

            If ListData Is Nothing Then ListData = New DataTable
            If ListBind Is Nothing Then ListBind = New BindingSource

            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    ''' <summary>
    ''' Appends a row that carries the current AutoText and empty RowID, ListID and ListName. The
    ''' binding position is not moved, so the new row is not necessarily current.
    ''' </summary>
    Public Function DataAdd() As DataRow
        Dim CR = ListData.NewRow
        With CR
            .Item("RowID") = ""
            .Item("AutoText") = AutoText
            .Item("ListID") = ""
            .Item("ListName") = ""
        End With
        ListData.Rows.Add(CR)

        Return CR
    End Function
    Public Function DataDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spAutoText_Del"
            .SqlParaClear()

            .SqlParaAdd("@RowID", RowID)
            Return .ExecNonQuery
        End With
    End Function

    ''' <summary>
    ''' Sends the row at ListBind.Position, which may not be the row DataAdd returned, together with
    ''' the AutoText property rather than the row's own AutoText.
    ''' </summary>
    Public Function DataSave() As Boolean
        Dim Pos = ListBind.Position
        Dim CR = DirectCast(ListBind(Pos), DataRowView).Row
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spAutoText_Save"
            .SqlParaClear()

            .SqlParaAdd("@AutoText", AutoText)
            .SqlParaAdd("@RowID", CR.Item("RowID"))
            .SqlParaAdd("@ListID", CR.Item("ListID"))
            .SqlParaAdd("@ListName", CR.Item("ListName"))

            Return .ExecNonQuery
        End With
    End Function

#Region "ListData"
    ''' <summary>
    ''' On an empty table this returns a new row that is never added to the table. If the current
    ''' row is deleted or detached, AcceptChanges purges rows marked deleted and the lookup repeats
    ''' on the row that becomes current.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListData.Rows.Count <= 0 Then
            Return ListData.NewRow
        Else
            Dim CR = CType(ListBind.Current, DataRowView).Row
            If CR.RowState = DataRowState.Deleted OrElse CR.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                CR = ListPosition()
            End If
            Return CR
        End If
    End Function

    Public Sub ListRead()
        ListBind.EndEdit()
        For Each CurrentBinding As Binding In ListBind.CurrencyManager.Bindings
            CurrentBinding.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()

        For Each CurrentBinding As Binding In ListBind.CurrencyManager.Bindings
            CurrentBinding.WriteValue()
        Next
    End Sub
    ''' <summary>
    ''' Returns 0 before DataLoad. Rows.Count also counts rows marked deleted until changes are
    ''' accepted.
    ''' </summary>
    Public Function ListCount() As Integer
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function
#End Region
End Class
