Imports Welvotro.Libs

Public Class MM_clsOrderLabel
    Public Property LabelData As DataTable
    Public Property MRowID As String

    Public Sub LabelLoad()
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrderLabel_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            LabelData = .ReturnDataTable
        End With
    End Sub

    ' 儲存製令資料
    Public Function ItemFSave() As Boolean
        ' The loop marks every unchanged row Added, so TableSave sends the whole table, not only the
        ' edited rows; deleted rows stay Deleted and are sent so the procedure removes them.
        ' 設定所有資料列為新增
        For i As Integer = 0 To LabelData.Rows.Count - 1
            If LabelData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If LabelData.Rows(i).RowState = DataRowState.Unchanged Then LabelData.Rows(i).SetAdded()
            LabelData.Rows(i).EndEdit()
        Next

        ' 儲存資料
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrderLabel_Save"
            .SqlParaClear()
            ' Each of these takes its value from the named column of every saved row.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MRowID", SqlDbType.VarChar, 20, "MRowID")
            .SqlParaAdd("@ViewI3ID", SqlDbType.VarChar, 20, "ViewI3ID")
            .SqlParaAdd("@LabelNo", SqlDbType.VarChar, 20, "LabelNo")
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            Return .TableSave(LabelData)
        End With
    End Function
End Class
