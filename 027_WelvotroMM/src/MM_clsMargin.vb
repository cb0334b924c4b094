' Reads margin rows from the MM_spMargin_Load procedure into ListData and writes them back through
' MM_spMargin_Save. ListLoad replaces the whole table and fills its nulls. ListSave sends whatever
' ListData holds at that moment, normally the table ListLoad filled and a grid then edited.
Imports Welvotro.Libs
Public Class MM_clsMargin

    Public Property ListData As New DataTable

    Public Sub ListLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMargin_Load"
            .SqlParaClear()
            ListData = .ReturnDataTable()
        End With

        JS_Data.JS_FixNull(ListData)
    End Sub

    Public Function ListSave() As Boolean
        For r As Integer = 0 To ListData.Rows.Count - 1
            If ListData.Rows(r).RowState = DataRowState.Deleted Then Continue For
            ' Commits any pending edit so the proposed values become current before TableSave
            ' reads the rows. Deleted rows are skipped in this loop.
            ListData.Rows(r).EndEdit()
        Next

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMargin_Save"
            .SqlParaClear()

            ' The last argument ties each parameter to the ListData column of the same name.
            .SqlParaAdd("@ItemGrpID", SqlDbType.VarChar, 10, "ItemGrpID")
            .SqlParaAdd("@OverMF", SqlDbType.Decimal, 18, "OverMF")
            .SqlParaAdd("@OverME1", SqlDbType.Decimal, 18, "OverME1")
            .SqlParaAdd("@OverME2", SqlDbType.Decimal, 18, "OverME2")
            .SqlParaAdd("@OverOF", SqlDbType.Decimal, 18, "OverOF")
            .SqlParaAdd("@OverOE1", SqlDbType.Decimal, 18, "OverOE1")
            .SqlParaAdd("@OverOE2", SqlDbType.Decimal, 18, "OverOE2")

            Return .TableSave(ListData)
        End With
    End Function
End Class
