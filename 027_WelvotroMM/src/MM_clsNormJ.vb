' Edits the step lines of the norm identified by MRowID, held in DataList. DataLoad or Excel_Load
' fills the table, DataNewRow appends blank lines, and DataSave numbers and sends the lines under
' SessionID. DataList starts with no table, so one of the loaders must run before DataNewRow or
' DataSave.
Imports Welvotro.Libs

Public Class MM_clsNormJ

#Region "Variables Control"

    Property MRowID As String
    Property SessionID As String
#End Region

#Region "Decalre Variables"
    Property DataList As DataTable

#End Region
#Region "Methods"
    Public Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNormJ_Get"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@IsTemp", 0)

            DataList = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' Forces unchanged lines to Added so the whole list is sent again, and renumbers iRow from the
    ''' loop index. The index also counts deleted rows, so rows A, deleted B and C get iRow 1 and 3.
    ''' </summary>
    Public Function DataSave() As Boolean

        For r As Integer = 0 To DataList.Rows.Count - 1
            If DataList.Rows(r).RowState = DataRowState.Deleted Then Continue For
            If DataList.Rows(r).RowState = DataRowState.Unchanged Then DataList.Rows(r).SetAdded()
            DataList.Rows(r)("iRow") = r + 1
            DataList.Rows(r).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNormJ_Save"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@StepID", SqlDbType.VarChar, 25, "StepID")
            .SqlParaAdd("@AcctID", SqlDbType.VarChar, 25, "AcctID")
            .SqlParaAdd("@CostID", SqlDbType.VarChar, 25, "CostID")
            .SqlParaAdd("@StepAmt", SqlDbType.Decimal, 18, "StepAmt")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@IsHRM", SqlDbType.Bit, 250, "IsHRM")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")

            Return .TableSave(DataList)
        End With
    End Function
    ''' <summary>
    ''' Adds a line with empty codes, a zero amount and IsHRM 0. Its iRow is the row count plus one
    ''' before the add, and that count includes deleted rows.
    ''' </summary>
    Public Function DataNewRow() As DataRow
        Dim nRow As DataRow = DataList.NewRow
        With nRow
            .Item("RowID") = ""
            .Item("StepID") = ""
            .Item("AcctID") = ""
            .Item("CostID") = ""
            .Item("StepAmt") = 0
            .Item("Remark1") = ""
            .Item("Remark2") = ""
            .Item("IsHRM") = 0
            .Item("iRow") = DataList.Rows.Count + 1

        End With
        DataList.Rows.Add(nRow)

        Return nRow
    End Function
    ''' <summary>
    ''' Replaces DataList with the rows produced by the import procedure for JS_OutputName, dropping
    ''' any lines not yet saved.
    ''' </summary>
    Public Sub Excel_Load()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNormJ_Imp"

            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)

            DataList = .ReturnDataTable
        End With

    End Sub
#End Region

End Class
