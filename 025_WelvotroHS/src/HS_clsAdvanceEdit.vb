' Loads advance rows through a stored procedure filtered by the login user, MenuID, Date2 and a
' caller-built Where string, and sends edited advance amounts back through a save procedure.
' ListLoad must run before ListSave, because ListSave pushes the ListData table that ListLoad
' filled, mapping each row's RowID and AdvanceAmt columns to the save parameters.
Imports Welvotro.SVR
Imports Welvotro.Libs
Public Class HS_clsAdvanceEdit

    Public Property MenuID As String
    Public Property Date2 As Date
    Public Property Where As String
    Public Property ListData As DataTable = New DataTable

    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spAdvanceEdit_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Date2", Date2)
            .SqlParaAdd("@Where", Where)
            ListData = .ReturnDataTable()
        End With
    End Sub
    Public Function ListExcel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spAdvanceEdit_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery()
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim I As Integer
        For I = 0 To ListData.Rows.Count - 1
            ' Deleted rows are skipped, and every other row has its pending edit committed, so
            ' TableSave reads the values last typed into the grid.
            If ListData.Rows(I).RowState = DataRowState.Deleted Then Continue For
            ListData.Rows(I).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spAdvanceEdit_Save"
            .SqlParaClear()
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@AdvanceAmt", SqlDbType.Decimal, 18, "AdvanceAmt")
            Return .TableSave(ListData)
        End With
    End Function
End Class
