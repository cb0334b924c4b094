' Loads, edits and saves the approval rows of one branch and transaction, keeping them in the
' DataList table and calling stored procedures through the shared JS_SVR object. BranchID and
' TransID must be set before any call, because every procedure receives them as parameters and
' DataNewRow copies them into new rows. DataLoad replaces DataList, DataNewRow appends rows with
' defaults, and DataSave passes the whole table to TableSave.
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs

Public Class AD_clsApproval
    Public Property BranchID As String
    Public Property TransID As String
    Public Property DataList As New DataTable

    Public Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spApproval_Load"

            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@BranchID", BranchID)
            DataList = .ReturnDataTable
        End With
    End Sub
    Public Function DataSave() As Boolean
        Dim i As Integer

        ' SetAdded only accepts a row whose state is Unchanged, so deleted rows are skipped and
        ' modified or new rows are left as they are; each remaining row ends up Added or Modified
        ' before TableSave.
        For i = 0 To DataList.Rows.Count - 1
            If DataList.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            End If

            If DataList.Rows(i).RowState = DataRowState.Unchanged Then
                DataList.Rows(i).SetAdded()
            End If
            DataList.Rows(i).EndEdit()
        Next i

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spApproval_Save"

            .SqlParaClear()
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@TransID", TransID)

            ' These parameters take a size and a column name matching the columns DataNewRow
            ' fills, unlike the fixed BranchID and TransID values above.
            .SqlParaAdd("@UserID", SqlDbType.VarChar, 20, "UserID")
            .SqlParaAdd("@AmtMax", SqlDbType.Decimal, 18, "AmtMax")
            .SqlParaAdd("@iLevel", SqlDbType.TinyInt, 20, "iLevel")
            .SqlParaAdd("@IsOver", SqlDbType.Bit, 2, "IsOver")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")

            Return .TableSave(DataList)
        End With
    End Function
    Public Function DataDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spApproval_Del"

            .SqlParaClear()
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@TransID", TransID)

            Return .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' Each new row gets a fresh MRowID and the current BranchID and TransID, with empty text and
    ''' zero for the editable columns.
    ''' </summary>
    Public Sub DataNewRow()
        Dim dr As DataRow = DataList.NewRow
        With dr
            !MRowID = JS_NewID()
            !BranchID = BranchID
            !TransID = TransID

            !UserID = ""
            !AmtMax = 0
            !iLevel = 0
            !IsOver = 0
            !Remark = ""
        End With
        DataList.Rows.Add(dr)
    End Sub
    Public Function DataCount() As Integer
        ' DataLoad replaces the initial table with whatever ReturnDataTable gives, so a missing
        ' table counts as zero rows.
        If DataList Is Nothing Then Return 0
        Return DataList.Rows.Count
    End Function

End Class
