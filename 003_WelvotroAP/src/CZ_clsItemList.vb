' Keeps one session's CZ_tblItemList rows in ListData and writes them back through stored
' procedures. DataAdd and DataDel first load ListData when it has no columns yet, so the table
' schema exists before rows are built or cleared. DataSave sends the whole table to
' CZ_spItemList_Save. SessionID must be set first, since every query and procedure call is keyed
' on it.
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports Welvotro.SVR
Public Class CZ_clsItemList

#Region "Properties - Collection"
    Public Property SessionID As String
    ' Master Data
    Public Property ListData As DataTable = New DataTable()
#End Region

    Private Sub DataGet()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT * FROM CZ_tblItemList WHERE (SessionID=@SessionID)"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ListData = .ReturnDataTable()
        End With
    End Sub
    ''' <summary>
    ''' Builds a new row with the loaded schema, stamps it with SessionID and commits it, so it is
    ''' Unchanged and DataSave later turns it into an insert like every other row.
    ''' </summary>
    Public Function DataAdd() As DataRow
        If ListData.Columns.Count = 0 Then
            Call DataGet()
        End If
        Dim drNew As DataRow = ListData.NewRow()
        JS_FixNull(drNew)
        With drNew
            .Item("SessionID") = SessionID
        End With
        ListData.Rows.Add(drNew)
        ListData.AcceptChanges()
        Return drNew
    End Function
    Public Function DataSave() As Boolean
        ' AcceptChanges drops rows marked Deleted and makes every remaining row Unchanged, so the
        ' loop below marks each row as Added and the save procedure receives the full list, not
        ' only edits.
        ListData.AcceptChanges()
        For Each drTmp As DataRow In ListData.Rows
            If drTmp.RowState = DataRowState.Deleted Then
                Continue For
            End If
            If drTmp.RowState = DataRowState.Unchanged Then
                drTmp.SetAdded()
            End If
            drTmp.EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CZ_spItemList_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter after @SessionID names the ListData column it is paired with, so
            ' per-row values come from that column; ItemID allows 25 characters, the other text
            ' keys 20.
            .SqlParaAdd("@IvmAcctID", SqlDbType.VarChar, 20, "IvmAcctID")
            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 20, "StoreID")
            .SqlParaAdd("@LocalID", SqlDbType.VarChar, 20, "LocalID")
            .SqlParaAdd("@ViewW3ID", SqlDbType.VarChar, 20, "ViewW3ID")
            .SqlParaAdd("@ViewF3ID", SqlDbType.VarChar, 20, "ViewF3ID")
            .SqlParaAdd("@ViewI3ID", SqlDbType.VarChar, 20, "ViewI3ID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 20, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 20, "SizeID")
            .SqlParaAdd("@AbcID", SqlDbType.VarChar, 20, "AbcID")
            .SqlParaAdd("@LotID", SqlDbType.VarChar, 20, "LotID")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
            .SqlParaAdd("@QtyUM3", SqlDbType.Decimal, 18, "QtyUM3")
            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 20, "SOMRowID")
            .SqlParaAdd("@MPMRowID", SqlDbType.VarChar, 20, "MPMRowID")
            .SqlParaAdd("@PRMRowID", SqlDbType.VarChar, 20, "PRMRowID")
            .SqlParaAdd("@POMRowID", SqlDbType.VarChar, 20, "POMRowID")
            .SqlParaAdd("@MRMRowID", SqlDbType.VarChar, 20, "MRMRowID")
            .SqlParaAdd("@MOMRowID", SqlDbType.VarChar, 20, "MOMRowID")
            .SqlParaAdd("@SODRowID", SqlDbType.VarChar, 20, "SODRowID")
            .SqlParaAdd("@mRowID", SqlDbType.VarChar, 20, "mRowID")
            .SqlParaAdd("@dRowID", SqlDbType.VarChar, 20, "dRowID")
            Return .TableSave(ListData)
        End With
    End Function
    Public Function DataDel() As Boolean
        If ListData.Columns.Count = 0 Then
            Call DataGet()
        End If
        ' Rows are dropped locally before the delete runs, so ListData keeps its columns but is
        ' empty whatever the procedure returns.
        ListData.Rows.Clear()
        ListData.AcceptChanges()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CZ_spItemList_Del"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            Return .ExecNonTrans
        End With
    End Function
End Class
