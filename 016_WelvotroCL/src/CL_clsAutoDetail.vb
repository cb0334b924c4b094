''' <summary>
''' Loads, edits and saves the detail rows of one AutoID through stored procedures, keeping them in
''' DataList. DataLoad must run before DataNewRow or DataSave, because both read DataList's columns.
''' DataNewRow adds default rows, and DataSave sends every row that is not deleted back through
''' CL_spAutoDetail_Save. Unchanged rows are marked Added first, so the procedure receives all rows,
''' not just edited ones. In DataNewRow, iRow is the current row count plus one, and that count
''' includes rows marked deleted. For example, four rows give the new row iRow 5.
''' </summary>
Public Class CL_clsAutoDetail
    Property AutoID As String
    Property DataList As DataTable
    Property DataBind As BindingSource
    Sub DataLoad()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spAutoDetail_Load"

            .SqlParaClear()
            .SqlParaAdd("@AutoID", AutoID)

            DataList = .ReturnDataTable()
        End With
    End Sub
    Function DataSave() As Boolean
        For k = 0 To DataList.Rows.Count - 1
            If DataList.Rows(k).RowState = DataRowState.Deleted Then Continue For
            If DataList.Rows(k).RowState = DataRowState.Unchanged Then DataList.Rows(k).SetAdded()
            DataList.Rows(k).EndEdit()
        Next

        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spAutoDetail_Save"

            .SqlParaClear()
            .SqlParaAdd("@AutoID", AutoID)
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@AutoType", SqlDbType.TinyInt, 8, "AutoType")
            .SqlParaAdd("@iChar", SqlDbType.TinyInt, 10, "iChar")
            .SqlParaAdd("@AutoText", SqlDbType.VarChar, 10, "AutoText")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            .SqlParaAdd("@iRow", SqlDbType.TinyInt, 8, "iRow")

            Return .TableSave(DataList)
        End With
    End Function
    Sub DataNewRow()
        Dim dtRow As DataRow = DataList.NewRow

        With dtRow
            .Item("RowID") = ""
            .Item("AutoID") = AutoID
            .Item("AutoType") = 1
            .Item("iChar") = 3
            .Item("AutoText") = ""
            .Item("Remark") = ""
            .Item("iRow") = DataList.Rows.Count + 1
        End With

        DataList.Rows.Add(dtRow)
    End Sub
End Class
