' Keeps a list of server-definition rows in a DataTable behind a BindingSource. Stored procedures
' load the list, save the current row and delete it. ListRead and ListWrite move values between
' bound controls and the table. ListLoad must run first so the table has the columns that ListAdd
' fills by name. Save and delete both act on the row that ListPosition reports as current.
Imports System.Data.SqlClient
Imports Welvotro.Libs

Public Class HT_clsMachineTimeSvr
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource
    Public Sub New()
        ListData = New DataTable
        ListBind = New BindingSource
    End Sub
    ''' <summary>
    ''' ListLoad replaces ListData with a new table, so code holding the old table no longer sees
    ''' the bound data.
    ''' </summary>
    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spMachineTimeSvr_Load"
            .SqlParaClear()
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Function ListAdd() As DataRow
        Dim NewRow = ListData.NewRow
        With NewRow
            ' A zero iRowID is passed to the save procedure unchanged, the same value ListCopy
            ' gives to copies.
            .Item("iRowID") = 0
            .Item("SvrName") = ""
            .Item("SvrSQL") = ""
            .Item("SvrType") = ""
            .Item("SqlQuery") = ""
            .Item("Remark") = ""
        End With
        ListData.Rows.Add(NewRow)
        ' MoveLast makes the appended row current, so ListRead shows it and ListPosition returns
        ' it later.
        ListBind.MoveLast()
        ListRead()
        Return NewRow
    End Function
    Public Function ListCopy() As DataRow
        Dim NewRow = JS_CopyRow(ListData, ListBind.Position)
        With NewRow
            ' Only iRowID is reset, so every other column keeps the value of the source row.
            .Item("iRowID") = 0
        End With
        ListBind.MoveLast()
        ListRead()
        Return NewRow

    End Function

    Public Function ListDel() As Boolean
        ' The row to delete comes from ListPosition, and it is not removed from ListData here.
        Dim Row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spMachineTimeSvr_Del"
            .SqlParaClear()
            .SqlParaAdd("@iRowID", Row.Item("iRowID"))
            Return .ExecNonTrans
        End With
    End Function

    Public Function ListSave() As Boolean

        Dim Row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spMachineTimeSvr_Save"
            .SqlParaClear()
            .SqlParaAdd("@iRowID", Row.Item("iRowID"))
            .SqlParaAdd("@SvrName", Row.Item("SvrName"))
            .SqlParaAdd("@SvrSQL", Row.Item("SvrSQL"))
            .SqlParaAdd("@SvrType", Row.Item("SvrType"))
            .SqlParaAdd("@SqlQuery", Row.Item("SqlQuery"))
            .SqlParaAdd("@Remark", Row.Item("Remark"))

            Return .ExecNonTrans
        End With
    End Function

    Public Sub ListRead()
        ' EndEdit commits pending edits on the current item before each binding reads values back
        ' into its control.
        ListBind.EndEdit()
        For Each Bind As Binding In ListBind.CurrencyManager.Bindings
            Bind.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ' WriteValue pushes each bound control's value into the data source.
        ListBind.EndEdit()
        For Each Bind As Binding In ListBind.CurrencyManager.Bindings
            Bind.WriteValue()
        Next
    End Sub

    Public Function ListPosition() As DataRow
        If ListBind.Count > 0 Then
            Dim Row As DataRow = CType(ListBind.Current, DataRowView).Row
            With Row
                ' AcceptChanges drops rows marked Deleted, and then the current item is checked
                ' again; once no rows are left, the Else branch stops the recursion.
                If .RowState = DataRowState.Deleted OrElse .RowState = DataRowState.Detached Then
                    ListData.AcceptChanges()
                    Return ListPosition()
                Else
                    Return Row
                End If
            End With
        Else
            ' With an empty list, a new detached row with the table's columns is returned, so
            ' callers always get a row, but that row is not in ListData.
            Return ListData.NewRow
        End If
    End Function

    Public Function ListCount() As Integer
        If ListData Is Nothing Then Return 0
        Return ListData.Rows.Count
    End Function

End Class
