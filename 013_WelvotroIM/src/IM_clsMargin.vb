' Loads margin factor rows for item groups into ListData through one stored procedure and writes
' the whole table back through another. ListSave sends whatever rows ListData holds, whether
' ListLoad filled them or the caller edited them. On an empty table it has nothing to send.
Imports Welvotro.Libs
Imports Welvotro.SVR
Public Class IM_clsMargin

#Region "Property"
    Public Property ListData As DataTable
#End Region

    Public Sub New()
        ListData = New DataTable
    End Sub

    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMargin_Load"
            .SqlParaClear()

            ListData = .ReturnDataTable
        End With
    End Sub

    Public Function ListSave() As Boolean
        For Each objRow As DataRow In ListData.Rows
            If objRow.RowState = DataRowState.Deleted Then
                Continue For
            ElseIf objRow.RowState = DataRowState.Unchanged Then
                ' Unchanged rows are marked as added, so every remaining row reaches TableSave in
                ' an added or modified state. Deleted rows keep their state and skip EndEdit.
                objRow.SetAdded()
            End If
            objRow.EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMargin_Save"
            .SqlParaClear()

            ' The last argument names the ListData column that feeds each parameter.
            .SqlParaAdd("@ItemGrpID", SqlDbType.VarChar, 10, "ItemGrpID")
            .SqlParaAdd("@Factor2", SqlDbType.Decimal, 18, "Factor2")
            .SqlParaAdd("@Factor3", SqlDbType.Decimal, 18, "Factor3")
            .SqlParaAdd("@FactorQ", SqlDbType.Decimal, 18, "FactorQ")
            .SqlParaAdd("@UserID", JS_LoginID)

            Return .TableSave(ListData)
        End With
    End Function

End Class
