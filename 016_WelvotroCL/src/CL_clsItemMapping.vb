''' <summary>
''' Loads item mapping rows into ListData using the filter held in Where, then writes them back in a
''' batch through one of two procedures. PlanSave sends each row's ItemID with ItemPlanID, and
''' SeriesSave sends ItemID with SeriesID. ListLoad must run first, since both save methods work on
''' the rows it filled and on any edits made to them.
''' </summary>
Public Class CL_clsItemMapping
    Property ListData As New DataTable

    Property Where() As String = ""
    Public Sub ListLoad()
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemMapping_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", Where)
            ListData = .ReturnDataTable()
        End With
    End Sub

    Public Function PlanSave() As Boolean
        ' Pending edits on each row not marked Deleted are committed first, so values still being
        ' edited in a bound grid are part of the save.
        For K = 0 To ListData.Rows.Count - 1
            If ListData.Rows(K).RowState = DataRowState.Deleted Then Continue For
            ListData.Rows(K).EndEdit()
        Next

        Dim _Save = False

        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemMapping_Plan"
            .SqlParaClear()
            ' These parameters name a type, a size and a ListData column instead of a value, so
            ' TableSave takes each value from that column of the rows it sends.
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ItemPlanID", SqlDbType.VarChar, 20, "ItemPlanID")
            _Save = .TableSave(ListData)
        End With

        Return _Save
    End Function
    Public Function SeriesSave() As Boolean
        For K = 0 To ListData.Rows.Count - 1
            If ListData.Rows(K).RowState = DataRowState.Deleted Then Continue For
            ListData.Rows(K).EndEdit()
        Next

        Dim _Save = False

        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            ' Same flow as PlanSave, with SeriesID in place of ItemPlanID.
            .SqlText = "CL_spItemMapping_Series"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@SeriesID", SqlDbType.VarChar, 20, "SeriesID")
            _Save = .TableSave(ListData)
        End With

        Return _Save
    End Function
End Class
