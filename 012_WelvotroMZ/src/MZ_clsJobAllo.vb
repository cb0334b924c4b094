' Loads and edits allocation lines for one job through stored procedures on JS_SVR, keyed by JobID
' and the Date1 to Date2 range. JobLoad lists jobs in the range and binds them to JobBind.
' ItemLoad fetches the lines of JobID as of Date2 into ItemList, and ItemSave sends them back.
' ItemDel, ItemImp and ItemAuto each run one server procedure and return its success flag, so
' JobID and the dates must be set before any of them is called.
Imports System.Data.SqlClient
Imports Welvotro.SVR
Imports Welvotro.Libs

Public Class MZ_clsJobAllo
    Property Date1 As Date
    Property Date2 As Date
    Property JobID As String
    Property JobList As DataTable
    Property ItemList As DataTable
    Property JobBind As BindingSource = New BindingSource
    Sub JobLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spJobAllo_List"
            .SqlParaClear()
            .SqlParaAdd("@Date1", Date1)
            .SqlParaAdd("@Date2", Date2)
            JobList = .ReturnDataTable()
            JobBind.DataSource = JobList
        End With
    End Sub
    Sub ItemLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spJobAllo_Get"
            .SqlParaClear()
            .SqlParaAdd("@JobID", JobID)
            .SqlParaAdd("@Date2", Date2)
            ItemList = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' Kept defaults to an empty string and is passed as given, together with the job and Date2.
    ''' </summary>
    Function ItemDel(Optional ByVal Kept As String = "") As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spJobAllo_Del"
            .SqlParaClear()
            .SqlParaAdd("@JobID", JobID)
            .SqlParaAdd("@Date2", Date2)
            .SqlParaAdd("@Kept", Kept)
            Return .ExecNonTrans
        End With
    End Function
    Function ItemImp() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spJobAllo_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Unlike ItemLoad and ItemDel, this passes both ends of the date range.
    ''' </summary>
    Function ItemAuto() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spJobAllo_Set"
            .SqlParaClear()
            .SqlParaAdd("@JobID", JobID)
            .SqlParaAdd("@Date1", Date1)
            .SqlParaAdd("@Date2", Date2)
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Marks every row that is not deleted as Added so the whole list is resent, as in the
    ''' input-unit save. Date2 and CreatorID are fixed values for all rows, while the job, item and
    ''' three ratio parameters are given a column name and a type.
    ''' </summary>
    Function ItemSave() As Boolean
        For i = 0 To ItemList.Rows.Count - 1
            If ItemList.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            End If
            If ItemList.Rows(i).RowState = DataRowState.Unchanged Then
                ItemList.Rows(i).SetAdded()
            End If
            ItemList.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spJobAllo_Save"
            .SqlParaClear()
            .SqlParaAdd("@Date2", Date2)
            .SqlParaAdd("@JobID", SqlDbType.VarChar, 25, "JobID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@Ratio1", SqlDbType.Decimal, 18, "Ratio1")
            .SqlParaAdd("@Ratio2", SqlDbType.Decimal, 18, "Ratio2")
            .SqlParaAdd("@Ratio7", SqlDbType.Decimal, 18, "Ratio7")
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .TableSave(ItemList)
        End With
    End Function
End Class
