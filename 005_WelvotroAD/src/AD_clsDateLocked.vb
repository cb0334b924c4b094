' Loads and saves the date-lock rows for one user through the shared JS_Common.JS_SVR connection
' and exposes them to forms via DataBind. Saving is a full replace: all of the user's server rows
' are deleted, then the local table is passed to TableSave.
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class AD_clsDateLocked
    Public Property UserID As String
    Public Property DataList As New DataTable
    Public Property DataBind As New BindingSource


    Public Sub DataLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spDateLocked_Load"
            .SqlParaClear()
            .SqlParaAdd("@UserID", UserID)
            DataList = .ReturnDataTable()
            DataBind.DataSource = DataList
        End With
    End Sub
    Public Function DataDel() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spDateLocked_Del"
            .SqlParaClear()
            .SqlParaAdd("@UserID", UserID)
            Return .ExecNonTrans()
        End With
    End Function
    ''' <summary>
    ''' Returns False before touching any row if the delete fails. Deleted rows are skipped, and
    ''' unchanged rows are marked Added, so after the server copy is wiped they carry the same state
    ''' as new rows.
    ''' </summary>
    Public Function DataSave() As Boolean
        If DataDel() = False Then
            Return False
        End If
        Dim iRow As Integer
        Dim rowView As DataRow
        For iRow = 0 To DataList.Rows.Count - 1
            If DataList.Rows(iRow).RowState = DataRowState.Deleted Then
                Continue For
            End If
            If DataList.Rows(iRow).RowState = DataRowState.Unchanged Then
                DataList.Rows(iRow).SetAdded()
            End If
            rowView = DataList.Rows(iRow)
            rowView.EndEdit()
        Next iRow
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spDateLocked_Save"
            .SqlParaClear()
            ' Parameters with a type, size and column name take their value from that column of
            ' each row, while @UserID is one fixed value for every row.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@UserID", UserID)
            .SqlParaAdd("@TransID", SqlDbType.VarChar, 10, "TransID")
            .SqlParaAdd("@iLocked", SqlDbType.TinyInt, 8, "iLocked")
            .SqlParaAdd("@iDate1", SqlDbType.TinyInt, 8, "iDate1")
            .SqlParaAdd("@iDate2", SqlDbType.TinyInt, 8, "iDate2")
            Return .TableSave(DataList)
        End With
    End Function
End Class
