' Loads delivery fee rows for a date range, object and truck into ItemData, then writes the edited
' rows back through a save procedure. ItemLoad must run first, since ItemSave sends whatever
' ItemData holds. Both calls go through the same JS_Common.JS_SVR object, resetting its command
' text and parameters each time.
Imports Welvotro.Libs

Public Class SM_clsDeliveryFee
    Private Property MenuID As String = "SRT"
    Public Property ObjectID As String
    Public Property TruckID As String
    Private Property UMID As String = "KG"
    Public Property Date1 As Date
    Public Property Date2 As Date
    Public Property ItemData As DataTable = New DataTable
    Public Sub ItemLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDeliveryFee_Load"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@Date1", Date1)
            .SqlParaAdd("@Date2", Date2)
            .SqlParaAdd("@ObjectID", ObjectID)
            .SqlParaAdd("@TruckID", TruckID)
            .SqlParaAdd("@UMID", UMID)
            ' ItemData is replaced by the returned table, so edits made to the earlier table are
            ' lost if this runs again before ItemSave.
            ItemData = .ReturnDataTable
        End With
    End Sub
    Public Function ItemSave() As Boolean
        For i As Integer = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            ' Unchanged rows are marked Added so that every row not deleted is sent to the save
            ' procedure, not just the edited ones.
            If ItemData.Rows(i).RowState = DataRowState.Unchanged Then ItemData.Rows(i).SetAdded()
            ItemData.Rows(i).EndEdit()
        Next
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDeliveryFee_Save"
            .SqlParaClear()
            ' The last argument names the ItemData column that feeds each parameter, while
            ' CreatorID below takes one value for all rows.
            .SqlParaAdd("@MRowID", SqlDbType.VarChar, 20, "MRowID")
            .SqlParaAdd("@Content", SqlDbType.NVarChar, 250, "Content")
            .SqlParaAdd("@QtyKG", SqlDbType.Decimal, 18, "QtyKG")
            .SqlParaAdd("@FeeKG", SqlDbType.Decimal, 18, "FeeKG")
            .SqlParaAdd("@FeeAmt", SqlDbType.Decimal, 18, "FeeAmt")
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            Return .TableSave(ItemData)
        End With
    End Function
End Class
