' Manages one employee's work-experience rows: ListLoad fetches them by EmpRowID into a DataTable
' bound through ListBind, and ListSave and ListDel send the current row to stored procedures on
' JS_SVR. The current row comes from ListPosition, which follows the binding's position, so the
' caller selects a row before acting. ListWrite pushes control values into that row before a save
' reads it.
Imports System.Data
Imports System.Data.SqlClient
Imports Welvotro.Libs

Public Class HR_clsEmpExp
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
            .SqlText = "HR_spEmpExp_Get"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            ' ListBind is re-pointed because ListData now refers to a new table.
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub
    Function ListAdd() As DataRow
        Dim ar As DataRow = ListData.NewRow
        JS_FixNull(ar)
        ListData.Rows.Add(ar)
        ListData.AcceptChanges()
        ' After AcceptChanges the row counts as Unchanged; MoveLast makes it the current row for
        ' ListPosition.
        ListBind.MoveLast()
        Return ar
    End Function
    Function ListCopy() As DataRow
        Dim ar As DataRow = JS_CopyRow(ListData, ListBind.Position)
        ' An empty RowID keeps the copy from carrying the source row's key into ListSave.
        ar.Item("RowID") = ""
        ListBind.MoveLast()
        ListRead()
        Return ar
    End Function
    Function ListDel() As Boolean
        Dim ar As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpExp_Del"
            .SqlParaClear()
            .SqlParaAdd("@RowID", ar.Item("RowID"))
            Return .ExecNonTrans()
        End With
    End Function
    Function ListSave() As Boolean
        ' Reads each column from the current row, so ListWrite should run first or control edits
        ' not yet written are missed.
        Dim ar As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpExp_Save"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            .SqlParaAdd("@RowID", ar.Item("RowID"))
            .SqlParaAdd("@Date1", ar.Item("Date1"))
            .SqlParaAdd("@Date2", ar.Item("Date2"))
            .SqlParaAdd("@Company", ar.Item("Company"))
            .SqlParaAdd("@Addr", ar.Item("Addr"))
            .SqlParaAdd("@Title", ar.Item("Title"))
            .SqlParaAdd("@Duty", ar.Item("Duty"))
            .SqlParaAdd("@Reason", ar.Item("Reason"))
            .SqlParaAdd("@Salary", ar.Item("Salary"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans()
        End With
    End Function

    Function ListPosition() As DataRow
        ' A negative position yields a blank row that belongs to no table, so saving it sends
        ' blank fields.
        If ListBind.Position < 0 Then
            Dim _ar As DataRow = ListData.NewRow()
            JS_FixNull(_ar)
            Return _ar
        End If
        Dim ar As DataRow = CType(ListBind.Current, DataRowView).Row
        ' Deleted rows are flushed by AcceptChanges before the position is read again.
        If ar.RowState = DataRowState.Deleted OrElse ar.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            ar = ListPosition()
        End If
        Return ar
    End Function
    Sub ListRead()
        ListBind.EndEdit()
        ' Pulls the current row's values back into each bound control.
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.ReadValue()
        Next
    End Sub
    Sub ListWrite()
        ListBind.EndEdit()
        ' Pushes each control's value into the current row.
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.WriteValue()
        Next
    End Sub
    Function ListCount() As Integer
        ' Returns zero instead of failing when the load gave back no table.
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function

End Class
