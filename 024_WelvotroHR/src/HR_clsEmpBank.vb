' Keeps one employee's bank account rows in a DataTable bound through a BindingSource, and loads,
' saves and deletes them with stored procedures run on JS_SVR. Save, delete and the duplicate
' check all act on the row that ListPosition takes from the binding's current position, so the
' caller positions ListBind first. ListWrite and ListRead move values between the bound controls
' and that row.
Imports System.Data
Imports System.Data.SqlClient
Imports Welvotro.Libs

Public Class HR_clsEmpBank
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
            .SqlText = "HR_spEmpBank_Get"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            ' ListData is replaced rather than filled, so the binding is re-pointed at the new
            ' table, and references to the old table stop following ListBind.
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub
    Function ListAdd() As DataRow
        Dim ar As DataRow = ListData.NewRow
        JS_FixNull(ar)
        ListData.Rows.Add(ar)
        ' AcceptChanges leaves the new row Unchanged instead of Added, so the table holds no
        ' pending insert and the row reaches the server through ListSave.
        ListData.AcceptChanges()
        ListBind.MoveLast()
        Return ar
    End Function
    Function ListCopy() As DataRow
        Dim ar As DataRow = JS_CopyRow(ListData, ListBind.Position)
        ' Clearing RowID means ListSave and ListExists send an empty key for the copy, not the
        ' source row's key; ListRead then shows the copy in the bound controls.
        ar.Item("RowID") = ""
        ListBind.MoveLast()
        ListRead()
        Return ar
    End Function
    Function ListDel() As Boolean
        Dim ar As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpBank_Del"
            .SqlParaClear()
            .SqlParaAdd("@RowID", ar.Item("RowID"))
            Return .ExecNonTrans()
        End With
    End Function
    Function ListSave() As Boolean
        Dim ar As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpBank_Save"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            .SqlParaAdd("@RowID", ar.Item("RowID"))
            .SqlParaAdd("@BankObjID", ar.Item("BankObjID"))
            .SqlParaAdd("@Owner", ar.Item("Owner"))
            .SqlParaAdd("@AcctNo", ar.Item("AcctNo"))
            .SqlParaAdd("@Date1", ar.Item("Date1"))
            .SqlParaAdd("@Date2", ar.Item("Date2"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans()
        End With
    End Function
    Function ListExists() As Boolean
        Dim ar As DataRow = ListPosition()
        ' RowID<>@RowID stops a row matching itself: if rows A and B share Date1, checking B
        ' returns True, while A alone returns False.
        Dim sql As String = "SELECT EmpRowID FROM HR_tblEmpBank WHERE ((EmpRowID=@EmpRowID) AND (Date1=@Date1) AND (RowID<>@RowID))"
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            .SqlParaAdd("@RowID", ar.Item("RowID"))
            .SqlParaAdd("@Date1", ar.Item("Date1"))
            Dim iAr As DataTable = .ReturnDataTable()
            If (Not iAr Is Nothing) AndAlso (iAr.Rows.Count > 0) Then
                Return True
            Else
                Return False
            End If
        End With
    End Function
    Function ListPosition() As DataRow
        ' With no current item, a blank detached row is returned; it is never added to ListData,
        ' so edits made to it are lost.
        If ListBind.Position < 0 Then
            Dim _ar As DataRow = ListData.NewRow()
            JS_FixNull(_ar)
            Return _ar
        End If
        Dim ar As DataRow = CType(ListBind.Current, DataRowView).Row
        ' AcceptChanges drops rows marked deleted, the binding moves on, and the method looks
        ' again.
        If ar.RowState = DataRowState.Deleted OrElse ar.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            ar = ListPosition()
        End If
        Return ar
    End Function
    Sub ListRead()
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
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function
End Class
