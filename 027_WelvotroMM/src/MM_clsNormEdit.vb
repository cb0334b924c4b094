' Loads, trial-runs and saves a table of item norm lines held in ListData. ListLoad and ListTrial
' each replace the whole table using the Where filter, and ListSave sends the edited table back
' with the current login as creator.
Imports Welvotro.Libs

Public Class MM_clsNormEdit
#Region "Variables Control"
    Property Where As String
    Property ListData As New DataTable
#End Region

#Region "Code Zone"

#Region "Methods"

    ''' <summary>
    ''' Replaces ListData with the rows matching Where, so unsaved edits in the previous table are
    ''' lost.
    ''' </summary>
    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNormEdit_Find"

            .SqlParaClear()
            .SqlParaAdd("@Where", Where)

            ListData = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' Unlike the other save methods in this document, this one does not force rows to Added. Only
    ''' rows the user added, changed or deleted carry a state other than Unchanged when the table
    ''' reaches TableSave.
    ''' </summary>
    Public Function ListSave() As Boolean

        'Chap nhan thay doi
        For i As Integer = 0 To ListData.Rows.Count - 1
            If ListData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            ListData.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNormEdit_Save"

            .SqlParaClear()
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@MItemID", SqlDbType.VarChar, 25, "MItemID")
            .SqlParaAdd("@MColorID", SqlDbType.VarChar, 25, "MColorID")
            .SqlParaAdd("@MSizeID", SqlDbType.VarChar, 25, "MSizeID")
            .SqlParaAdd("@MVerID", SqlDbType.VarChar, 10, "MVerID")
            .SqlParaAdd("@LossPer", SqlDbType.Decimal, 18, "LossPer")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
            .SqlParaAdd("@CostUM1", SqlDbType.Decimal, 18, "CostUM1")
            .SqlParaAdd("@CostUM2", SqlDbType.Decimal, 18, "CostUM2")
            .SqlParaAdd("@CostAmt", SqlDbType.Decimal, 18, "CostAmt")
            .SqlParaAdd("@IsFixCost", SqlDbType.Bit, 2, "IsFixCost")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@CreatorID", JS_LoginID)

            Return .TableSave(ListData)
        End With
    End Function
    ''' <summary>
    ''' Fills ListData from the trial procedure for the same Where filter, passing JS_OutputName.
    ''' Like ListLoad, it discards the current table.
    ''' </summary>
    Public Sub ListTrial()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNormEdit_Trial"

            .SqlParaClear()
            .SqlParaAdd("@Where", Where)
            .SqlParaAdd("@OutputName", JS_OutputName)

            ListData = .ReturnDataTable
        End With
    End Sub

#End Region

#End Region


End Class
