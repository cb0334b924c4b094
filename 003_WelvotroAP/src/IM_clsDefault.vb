' Reads and saves per-user defaults, a store ID and an IsOnlyQty flag, through the IM_spDefault
' procedures. DataLoad fills DataList for editing, DataGet loads only the current user's row into
' the properties, and DataSave writes DataList back, so DataLoad must run before DataSave.
Imports Welvotro.Libs

Public Class IM_clsDefault
    Public Property IsOnlyQty As Boolean = False
    Public Property StoreID As String = ""
    Public Property DataRow As DataRow = Nothing
    Public Property DataList As DataTable
    Public Property DataBind As BindingSource

    Public Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spDefault_Load"
            .SqlParaClear()
            .SqlParaAdd("@UserID", "%")
            DataList = .ReturnDataTable()
        End With
    End Sub

    ''' <summary>
    ''' If the procedure returns no rows, the properties keep their previous values.
    ''' </summary>
    Public Sub DataGet()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spDefault_Load"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            Dim DT = .ReturnDataTable()

            If (DT IsNot Nothing AndAlso DT.Rows.Count > 0) Then
                DataRow = DT.Rows(0)
                IsOnlyQty = CBool(DataRow("IsOnlyQty"))
                StoreID = CStr(DataRow("StoreID"))
            End If
        End With

    End Sub

    Public Function DataSave() As Boolean
        ' Unchanged rows are marked Added so that TableSave passes every row that is not deleted
        ' to the save procedure, not just the edited ones.
        For i = 0 To DataList.Rows.Count - 1
            If DataList.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If DataList.Rows(i).RowState = DataRowState.Unchanged Then DataList.Rows(i).SetAdded()
            DataList.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spDefault_Save"
            .SqlParaClear()
            ' For each row, these parameters take their values from the named DataList columns.
            .SqlParaAdd("@UserID", SqlDbType.VarChar, 20, "UserID")
            .SqlParaAdd("@IsOnlyQty", SqlDbType.Bit, 2, "IsOnlyQty")
            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 20, "StoreID")
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .TableSave(DataList)
        End With
    End Function

End Class
