''' <summary>
''' Keeps a per-session list of selected entries in a DataTable that mirrors the rows stored for
''' SessionID. DataGet loads that table the first time DataAdd or DataDel needs it. DataAdd only
''' appends a row in memory; DataSave writes every row through the save procedure, and DataDel
''' clears both the in-memory rows and the stored rows for the session. SessionID must be set before
''' any call, and DataSave does not load the table itself, so DataList must already exist when it
''' runs.
''' </summary>
Public Class CZ_clsSelectedList

    Public Property SessionID As String
    Public Property MenuID As String = ""
    Public Property MRowID As String = ""
    Public Property EntryID As String = ""
    Public Property DataList As DataTable

    Private Sub DataGet()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT * FROM CZ_tblSelectedList WHERE (SessionID=@SessionID)"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            If DataList Is Nothing Then DataList = New DataTable
            DataList = .ReturnDataTable()
        End With
    End Sub

    Public Sub DataAdd()
        If DataList Is Nothing Then DataGet()
        Dim row As DataRow = DataList.NewRow
        With row
            .Item("SessionID") = SessionID
            .Item("UserID") = Libs.JS_Common.JS_LoginID
            .Item("MenuID") = MenuID
            .Item("MRowID") = MRowID
            .Item("EntryID") = EntryID
        End With
        DataList.Rows.Add(row)
        DataList.AcceptChanges()
    End Sub

    Public Function DataSave() As Boolean
        Dim i As Int32
        For i = 0 To DataList.Rows.Count - 1
            If DataList.Rows(i).RowState = DataRowState.Deleted Then Continue For
            ' AcceptChanges in DataAdd leaves rows Unchanged, so each is re-marked Added to be
            ' sent as new; loaded and newly added rows alike are sent again, and Modified rows
            ' keep their state.
            If DataList.Rows(i).RowState = DataRowState.Unchanged Then DataList.Rows(i).SetAdded()
            DataList.Rows(i).EndEdit()
        Next

        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CZ_spSelectedList_Save"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@UserID", Libs.JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            ' MRowID and EntryID are bound per row from the table's columns, while SessionID,
            ' UserID and MenuID are single values taken from the properties for the whole batch.
            .SqlParaAdd("@MRowID", SqlDbType.VarChar, 20, "MRowID")
            .SqlParaAdd("@EntryID", SqlDbType.VarChar, 50, "EntryID")
            Return .TableSave(DataList)
        End With
    End Function

    Public Function DataDel() As Boolean
        If DataList Is Nothing Then DataGet()
        ' Clearing and accepting leaves DataList empty but not Nothing, so a later DataAdd starts
        ' from an empty list instead of reloading from the database.
        DataList.Rows.Clear()
        DataList.AcceptChanges()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CZ_spSelectedList_Del"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            Return .ExecNonTrans()
        End With
    End Function
End Class
