' Holds one list of rows for a period and branch, and moves it between a grid and stored
' procedures on the shared JS_Common.JS_SVR command object. ListLoad fetches the rows into
' ListData and points ListBind at them. TmpSave writes every non-deleted row under SessionID.
' ListSave then sends only the session, period, branch and login IDs, so rows reach the server
' only through TmpSave. Each method clears and refills that shared object's parameters before
' running it.
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class FA_clsPreCostList

#Region "Properties"

  Public Property SessionID As String
  Public Property PeriodID As String
  Public Property BranchID As String
  Public Property ListData As New DataTable
  Public Property ListBind As New BindingSource

#End Region

#Region "Methods"

  ''' <summary>
  ''' Replaces ListData with a new table rather than refilling it, so ListBind's DataSource has to
  ''' be re-pointed for bound controls to see the new rows.
  ''' </summary>
  Public Sub ListLoad()
    With JS_Common.JS_SVR
      .SqlCmdType = CommandType.StoredProcedure
      .SqlText = "FA_spPreCostList_Get"
      .SqlParaClear()
      .SqlParaAdd("@PeriodID", PeriodID)
      .SqlParaAdd("@BranchID", BranchID)
      .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
      ListData = .ReturnDataTable
      ListBind.DataSource = ListData
    End With
  End Sub

  Public Function ListSave() As Boolean
    With JS_Common.JS_SVR
      .SqlCmdType = CommandType.StoredProcedure
      .SqlText = "FA_spPreCostList_Save"
      .SqlParaClear()
      .SqlParaAdd("@SessionID", SessionID)
      .SqlParaAdd("@PeriodID", PeriodID)
      .SqlParaAdd("@BranchID", BranchID)
      .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
      Return .ExecNonQuery
    End With
  End Function

#End Region


#Region " Methods"

  ''' <summary>
  ''' SetAdded is only allowed on Unchanged (or detached) rows, hence the check. Deleted rows are
  ''' skipped, and every other row is left Added or Modified, so none is still Unchanged when
  ''' ListData goes to TableSave.
  ''' </summary>
  Public Function TmpSave() As Boolean
    For I As Integer = 0 To ListData.Rows.Count - 1
      With ListData.Rows(I)
        If .RowState = DataRowState.Deleted Then Continue For
        If .RowState = DataRowState.Unchanged Then
          .SetAdded()
        End If
        .EndEdit()
      End With
    Next

    With JS_Common.JS_SVR
      .SqlCmdType = CommandType.StoredProcedure
      .SqlText = "FA_spPreCostLtmp_Save"
      .SqlParaClear()
      .SqlParaAdd("@SessionID", SessionID)
      ' The last argument names the ListData column each parameter is tied to, one parameter per
      ' saved column. SessionID is the only fixed value sent with every row.
      .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
      .SqlParaAdd("@MRowID", SqlDbType.VarChar, 15, "MRowID")
      .SqlParaAdd("@GJRowID", SqlDbType.VarChar, 15, "GJRowID")
      .SqlParaAdd("@IERowID", SqlDbType.VarChar, 15, "IERowID")
      .SqlParaAdd("@ITRowID", SqlDbType.VarChar, 15, "ITRowID")
      .SqlParaAdd("@FARowID", SqlDbType.VarChar, 15, "FARowID")
      .SqlParaAdd("@PIRowID", SqlDbType.VarChar, 15, "PIRowID")
      .SqlParaAdd("@PeriodID", SqlDbType.VarChar, 15, "PeriodID")
      .SqlParaAdd("@PreAcctID", SqlDbType.VarChar, 15, "PreAcctID")
      .SqlParaAdd("@AlloAcctID", SqlDbType.VarChar, 15, "AlloAcctID")
      .SqlParaAdd("@PreAmt", SqlDbType.Decimal, 18, "PreAmt")
      .SqlParaAdd("@PreLife", SqlDbType.Int, 18, "PreLife")
      .SqlParaAdd("@ProjID", SqlDbType.VarChar, 20, "ProjID")
      .SqlParaAdd("@JobID", SqlDbType.VarChar, 20, "JobID")
      .SqlParaAdd("@CostID", SqlDbType.VarChar, 20, "CostID")
      .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
      .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
      .SqlParaAdd("@iLocked", SqlDbType.TinyInt, 8, "iLocked")
      Return .TableSave(ListData)
    End With
  End Function

#End Region

End Class
