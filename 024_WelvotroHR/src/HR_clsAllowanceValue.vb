' Holds the value rows of one allowance in a bound DataTable and moves them between the server and
' the form. ListLoad fills ListData by AllowanceID. ListAdd, ListPosition, ListRead and ListWrite
' keep the current ListBind row and its bound controls in step. ListSave1 writes the rows back,
' while ListDel and ListSave2 each make one call keyed only by AllowanceID. The position and
' binding helpers work on whatever table ListLoad last bound to ListBind.
Imports System.Data
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports Welvotro.SVR


Public Class HR_clsAllowanceValue
    Public Property AllowanceID As String
#Region "ListData"
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource
#End Region
    Public Sub New()
        ListData = New DataTable
        ListBind = New BindingSource
    End Sub

#Region "Function"
    Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spAllowanceValue_Get"
            .SqlParaClear()
            .SqlParaAdd("@AllowanceID", AllowanceID)
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub

    Function ListAdd() As DataRow
        Dim dr As DataRow
        dr = ListData.NewRow
        JS_FixNull(dr)
        ' New rows start with iFormula set to 1 after JS_FixNull has run on the row.
        dr("iFormula") = 1
        ListData.Rows.Add(dr)
        ' AcceptChanges leaves the new row Unchanged and drops any rows marked Deleted. ListSave1
        ' later turns Unchanged rows into Added, so this row is still saved.
        ListData.AcceptChanges()
        ' Moving to the appended row and reading the bindings shows it in the controls straight
        ' away.
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function

    Function ListDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spAllowanceValue_Del"
            .SqlParaClear()
            .SqlParaAdd("@AllowanceID", AllowanceID)
            Return .ExecNonTrans()
        End With
    End Function

    Function ListSave1() As Boolean
        Dim i As Integer
        For i = 0 To ListData.Rows.Count - 1 Step 1
            If ListData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            ' As in the shift list, every non-deleted row becomes a pending change. Rows already
            ' Modified stay Modified.
            If ListData.Rows(i).RowState = DataRowState.Unchanged Then ListData.Rows(i).SetAdded()
            ListData.Rows(i).EndEdit()
        Next I
        '保存数据表
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spAllowanceValue_Save1"
            .SqlParaClear()
            .SqlParaAdd("@AllowanceID", AllowanceID)
            .SqlParaAdd("@CalcValue", SqlDbType.Decimal, 18, "CalcValue")
            .SqlParaAdd("@WorkValue", SqlDbType.Decimal, 18, "WorkValue")
            .SqlParaAdd("@Amount", SqlDbType.Decimal, 18, "Amount")
            .SqlParaAdd("@iFormula", SqlDbType.TinyInt, 8, "iFormula")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            Return .TableSave(ListData)
        End With
    End Function

    Function ListSave2() As Boolean
        ''修改插入语句
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spAllowanceValue_Save2"
            .SqlParaClear()
            .SqlParaAdd("@AllowanceID", AllowanceID)
            Return .ExecNonTrans()
        End With
    End Function

    Function ListPosition() As DataRow
        '获取当前的数据行
        Dim dr As DataRow
        ' With no current row, a fresh row that is not added to ListData is returned, so callers
        ' still get a row to read.
        If ListBind.Position < 0 Then
            dr = ListData.NewRow
            JS_FixNull(dr)
        Else
            dr = CType(ListBind.Current, DataRowView).Row
            ' A deleted or detached current row cannot be used. AcceptChanges removes deleted
            ' rows, and the call repeats until it reaches a live row or falls back to the fresh
            ' row above.
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
        End If
        Return dr
    End Function

    Sub ListRead()
        '当前数据行ListData->Control
        ListBind.EndEdit()
        Dim b As Binding
        For Each b In ListBind.CurrencyManager.Bindings
            b.ReadValue()
        Next
    End Sub

    Sub ListWrite()
        '当前Control数据->ListData
        ListBind.EndEdit()
        Dim b As Binding
        For Each b In ListBind.CurrencyManager.Bindings
            b.WriteValue()
        Next
    End Sub

    Function ListCount() As Integer
        ' ListLoad assigns whatever ReturnDataTable gives, so ListData may be Nothing; the count
        ' is then 0.
        If ListData Is Nothing Then Return 0
        Return ListData.Rows.Count
    End Function

#End Region
End Class
