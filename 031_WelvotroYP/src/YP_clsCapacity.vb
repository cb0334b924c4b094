' Loads, exports, saves and deletes capacity rows for one TransID through stored procedures on the
' shared JS_SVR object, and shows them on a form through ListBind. TransID must be set before any
' call. ListLoad or ListExcel must run before ListSave, ListPosition, ListRead or ListWrite,
' because those work on the ListData table that the loads fill.
Imports Welvotro.Libs

Public Class YP_clsCapacity
    Public Property TransID As String
    Public Property ListData As DataTable
    ''' <summary>
    ''' Kept for the object's whole life and only its DataSource changes, so controls bound to it
    ''' stay attached across reloads.
    ''' </summary>
    Public Property ListBind As BindingSource = New BindingSource
    ''' <summary>
    ''' On failure the exception is rethrown and ListData and ListBind keep the previous table.
    ''' </summary>
    Public Sub ListLoad()
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spCapacity_Load"
                .SqlParaClear()
                .SqlParaAdd("@TransID", TransID)
                ListData = .ReturnDataTable
            End With
            ListBind.DataSource = ListData
        Catch Ex As Exception
            Throw
        End Try
    End Sub

    Public Sub ListExcel()
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spCapacity_Excel"
                .SqlParaClear()
                .SqlParaAdd("@TransID", TransID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                ListData = .ReturnDataTable
            End With
            ListBind.DataSource = ListData
        Catch Ex As Exception
            Throw
        End Try
    End Sub
    Public Function ListDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spCapacity_Del"
            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)
            Return .ExecNonTrans()
        End With
    End Function
    Public Function ListSave() As Boolean
        ' SetAdded accepts only Unchanged rows, hence the check. Each unchanged row becomes Added,
        ' while added or modified rows keep their state and deleted rows are skipped, so every row
        ' still present is sent to the save procedure.
        For Each aRow As DataRow In ListData.Rows
            With aRow
                If .RowState = DataRowState.Deleted Then
                Else
                    If .RowState = DataRowState.Unchanged Then
                        .SetAdded()
                    End If
                    .EndEdit()
                End If
            End With
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spCapacity_Save"
            .SqlParaClear()
            ' TransID and UserID are the same for every row, and each typed parameter names the
            ' ListData column that supplies its per-row value.
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@CodeID", SqlDbType.VarChar, 10, "CodeID")
            .SqlParaAdd("@DepartID", SqlDbType.VarChar, 20, "DepartID")
            .SqlParaAdd("@Pattern", SqlDbType.VarChar, 25, "Pattern")
            .SqlParaAdd("@UMID1", SqlDbType.VarChar, 10, "UMID1")
            .SqlParaAdd("@UMID2", SqlDbType.VarChar, 10, "UMID2")
            .SqlParaAdd("@DailyQty1", SqlDbType.Decimal, 18, "DailyQty1")
            .SqlParaAdd("@DailyQty2", SqlDbType.Decimal, 18, "DailyQty2")
            .SqlParaAdd("@WorkDay", SqlDbType.Decimal, 18, "WorkDay")
            .SqlParaAdd("@WorkEmp", SqlDbType.Decimal, 18, "WorkEmp")
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            Return .TableSave(ListData)
        End With
    End Function

    ''' <summary>
    ''' With no current row, a new row is returned that is not added to ListData. A deleted or
    ''' detached current row makes AcceptChanges drop deleted rows and accept all pending changes,
    ''' and then the lookup repeats.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim aRow As DataRow
        If ListBind.Position < 0 Then
            aRow = ListData.NewRow()
            JS_FixNull(aRow)
        Else
            aRow = CType(ListBind.Current, DataRowView).Row
            If aRow.RowState = DataRowState.Deleted Or aRow.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                aRow = ListPosition()
            End If
        End If
        Return aRow
    End Function

    Public Sub ListRead()
        ' EndEdit first commits the pending edit. ReadValue then refreshes the controls from the
        ' data, and ListWrite's WriteValue does the reverse.
        ListBind.EndEdit()
        For Each aBind As Binding In ListBind.CurrencyManager.Bindings
            aBind.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each aBind As Binding In ListBind.CurrencyManager.Bindings
            aBind.WriteValue()
        Next
    End Sub


End Class
