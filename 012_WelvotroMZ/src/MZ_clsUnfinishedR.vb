' Loads, exports and saves one flat table of item rows with fifteen decimal Track columns, using
' stored procedures through the shared JS_SVR object. ListLoad and ListExcel each replace ListData
' with the result of their procedure. ListSave sends every row that is not deleted back through a
' parameter list built against the table's columns.
Imports Welvotro.Libs

Public Class MZ_clsUnfinishedR
    Public Property ListData As New DataTable

    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spUnfinishedR_Load"
            .SqlParaClear()
            ListData = .ReturnDataTable
        End With
    End Sub
    Public Sub ListExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spUnfinishedR_Excel"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' The export procedure's result set replaces the loaded table, so a later ListSave
            ' saves whatever rows this call returned.
            ListData = .ReturnDataTable
        End With
    End Sub
    Public Function ListSave() As Boolean
        For Each dr As DataRow In ListData.Rows
            If dr.RowState = DataRowState.Deleted Then Continue For
            ' Unchanged rows are marked Added so that TableSave receives all rows that are not
            ' deleted, not only the edited ones.
            If dr.RowState = DataRowState.Unchanged Then dr.SetAdded()

            dr.EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spUnfinishedR_Save"
            .SqlParaClear()

            ' The parameter name differs from its source column: @FItemID takes its value from the
            ' ItemID column, limited to 20 characters.
            .SqlParaAdd("@FItemID", SqlDbType.VarChar, 20, "ItemID")
            .SqlParaAdd("@Track01", SqlDbType.Decimal, 18, "Track01")
            .SqlParaAdd("@Track02", SqlDbType.Decimal, 18, "Track02")
            .SqlParaAdd("@Track03", SqlDbType.Decimal, 18, "Track03")
            .SqlParaAdd("@Track04", SqlDbType.Decimal, 18, "Track04")
            .SqlParaAdd("@Track05", SqlDbType.Decimal, 18, "Track05")
            .SqlParaAdd("@Track06", SqlDbType.Decimal, 18, "Track06")
            .SqlParaAdd("@Track07", SqlDbType.Decimal, 18, "Track07")
            .SqlParaAdd("@Track08", SqlDbType.Decimal, 18, "Track08")
            .SqlParaAdd("@Track09", SqlDbType.Decimal, 18, "Track09")
            .SqlParaAdd("@Track10", SqlDbType.Decimal, 18, "Track10")
            .SqlParaAdd("@Track11", SqlDbType.Decimal, 18, "Track11")
            .SqlParaAdd("@Track12", SqlDbType.Decimal, 18, "Track12")
            .SqlParaAdd("@Track13", SqlDbType.Decimal, 18, "Track13")
            .SqlParaAdd("@Track14", SqlDbType.Decimal, 18, "Track14")
            .SqlParaAdd("@Track15", SqlDbType.Decimal, 18, "Track15")
            Return .TableSave(ListData)
        End With
    End Function
End Class
