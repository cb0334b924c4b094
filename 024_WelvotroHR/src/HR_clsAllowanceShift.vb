' Loads, deletes and saves the shift rows tied to one allowance, sending AllowanceID as the key on
' every stored procedure call. ListLoad replaces ListData with the query result and points
' ListBind at it. ListDel removes rows on the server by AllowanceID alone, and ListSave sends back
' every row still held in ListData.
Imports System.Data
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports Welvotro.SVR


Public Class HR_clsAllowanceShift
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
            .SqlText = "HR_spAllowanceShift_Get"
            .SqlParaClear()
            .SqlParaAdd("@AllowanceID", AllowanceID)
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub

    Function ListDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spAllowanceShift_Del"
            .SqlParaClear()
            .SqlParaAdd("@AllowanceID", AllowanceID)
            Return .ExecNonTrans()
        End With
    End Function

    Function ListSave() As Boolean
        Dim i As Integer
        For i = 0 To ListData.Rows.Count - 1 Step 1
            ' Deleted rows are skipped. Unchanged rows are marked Added, so every remaining row
            ' counts as a pending change. Modified rows keep their state, because SetAdded only
            ' accepts Unchanged rows.
            If ListData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If ListData.Rows(i).RowState = DataRowState.Unchanged Then ListData.Rows(i).SetAdded()
            ListData.Rows(i).EndEdit()
        Next I
        '保存数据表
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spAllowanceShift_Save"
            .SqlParaClear()
            .SqlParaAdd("@AllowanceID", AllowanceID)
            ' From here on, each parameter's last argument names the ListData column it takes
            ' per-row values from. AllowanceID stays the same for every row.
            .SqlParaAdd("@ShiftID", SqlDbType.VarChar, 20, "ShiftID")
            .SqlParaAdd("@iWorkHour", SqlDbType.TinyInt, 8, "iWorkHour")
            .SqlParaAdd("@iDayMax", SqlDbType.Decimal, 18, "iDayMax")
            .SqlParaAdd("@Selected", SqlDbType.Bit, 8, "Selected")
            Return .TableSave(ListData)
        End With
    End Function

#End Region
End Class
