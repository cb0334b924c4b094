' Keeps per-user default stores, keyed by item group prefix, for a transaction and branch.
' ListLoad fills ListData from a stored procedure, ListSave writes its changes back, and
' DefaultSet uses it to fill the store column of another table, so ListLoad must run before either
' of the others.
Imports Welvotro.Libs

Public Class AP_clsDefaultStore
    Public Property UserID As String
    Public Property BranchID As String
    Public Property TransID As String
    Public Property IsFull As Boolean
    Public Property ListData As DataTable

    Public Sub New()
        UserID = JS_LoginID
        IsFull = True
    End Sub
    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spDefaultStore_Load"

            .SqlParaClear()
            .SqlParaAdd("@UserID", UserID)
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@IsFull", IsFull)

            ListData = .ReturnDataTable
        End With

    End Sub
    Public Function ListSave() As Boolean

        Dim j As Integer

        '————————————————————————————————————————————————————
        '   DataRowState
        '     - Added
        '     - Deleted
        '     - Detached
        '     - Modified
        '     - Unchanged
        '________________________________________________________________
        For j = 0 To ListData.Rows.Count - 1
            ' Deleted rows are skipped; the others end any pending edit so the save sees current
            ' values.
            If ListData.Rows(j).RowState = DataRowState.Deleted Then Continue For
            ListData.Rows(j).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spDefaultStore_Save"

            .SqlParaClear()
            .SqlParaAdd("@UserID", UserID)
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@BranchID", BranchID)

            ' These bind to ListData columns by name, so each saved row supplies its own RowID,
            ' item group and store.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@ItemGrpID", SqlDbType.VarChar, 10, "ItemGrpID")
            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 10, "StoreID")

            ListSave = .TableSave(ListData)
        End With

    End Function

    Public Sub DefaultSet(itemData As DataTable, colItem As String, colStore As String)
        If ListData.Rows.Count <= 0 Then Exit Sub

        ' An item takes the store of the first group whose ID starts its item code, in ListData
        ' order: with groups "A" and "AB", item "AB1" gets the store of whichever comes first.
        For Each ItmRw As DataRow In itemData.Rows
            Dim _result = ListData.AsEnumerable.Where(Function(grp) ItmRw.Item(colItem).StartsWith(grp.Field(Of String)("ItemGrpID"))) _
                                  .Select(Function(grp) grp)
            If _result.Count < 1 Then Continue For
            ItmRw.Item(colStore) = _result(0).Item("StoreID")
        Next
    End Sub

End Class
