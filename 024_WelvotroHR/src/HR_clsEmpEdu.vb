' Holds one employee's education rows in a DataTable behind a BindingSource and sends reads, saves
' and deletes to stored procedures through JS_SVR, keyed by EmpRowID. Every row action uses the
' row that ListPosition takes from the binding's current position. ListRead and ListWrite sync
' bound controls with that row.
Imports System.Data
Imports System.Data.SqlClient
Imports Welvotro.Libs

Public Class HR_clsEmpEdu
    Public Property EmpRowID As String
    Public Property EmpID As String
    Public Property EmpName As String
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    Sub New()
        ListData = New DataTable
        ListBind = New BindingSource
    End Sub
    Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpEdu_Get"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            ' The whole table object is swapped, so the binding source must be reassigned to
            ' follow it.
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub
    Function ListAdd() As DataRow
        Dim ar As DataRow = ListData.NewRow
        JS_FixNull(ar)
        ListData.Rows.Add(ar)
        ' The added row is marked Unchanged, so nothing in the table tracks it as a pending
        ' insert.
        ListData.AcceptChanges()
        ListBind.MoveLast()
        Return ar
    End Function
    Function ListCopy() As DataRow
        Dim ar As DataRow = JS_CopyRow(ListData, ListBind.Position)
        ' The copy must not keep the source key, or ListSave would send the original row's RowID.
        ar.Item("RowID") = ""
        ListBind.MoveLast()
        ListRead()
        Return ar
    End Function
    Function ListDel() As Boolean
        Dim ar As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpEdu_Del"
            .SqlParaClear()
            ' Only the server row is deleted here; ListData keeps the row.
            .SqlParaAdd("@RowID", ar.Item("RowID"))
            Return .ExecNonTrans()
        End With
    End Function
    Function ListSave() As Boolean
        Dim ar As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpEdu_Save"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            .SqlParaAdd("@RowID", ar.Item("RowID"))
            .SqlParaAdd("@School", ar.Item("School"))
            .SqlParaAdd("@Duration", ar.Item("Duration"))
            .SqlParaAdd("@Skill", ar.Item("Skill"))
            .SqlParaAdd("@Degree", ar.Item("Degree"))
            .SqlParaAdd("@Grade", ar.Item("Grade"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans()
        End With
    End Function

    Function ListPosition() As DataRow
        ' Position is below zero when the list is empty, and then a detached blank row is returned
        ' that the table never holds.
        If ListBind.Position < 0 Then
            Dim _ar As DataRow = ListData.NewRow()
            JS_FixNull(_ar)
            Return _ar
        End If
        Dim ar As DataRow = CType(ListBind.Current, DataRowView).Row
        ' A current row that was deleted is cleared by AcceptChanges, and the call repeats against
        ' the new current row.
        If ar.RowState = DataRowState.Deleted OrElse ar.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            ar = ListPosition()
        End If
        Return ar
    End Function
    Sub ListRead()
        ' EndEdit first commits pending edits, so ReadValue refreshes controls from committed row
        ' values.
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.ReadValue()
        Next
    End Sub
    Sub ListWrite()
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.WriteValue()
        Next
    End Sub
    Function ListCount() As Integer
        ' ListData is whatever ReturnDataTable gave, so Nothing is counted as zero rows.
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function

End Class
