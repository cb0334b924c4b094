' Loads, edits and saves a scale table for a bound grid, lists branches, and builds the next
' document number. It also runs the averaging, scale and delete procedures on the server. Every
' procedure call except the load and save takes its arguments from the shared ParaFR settings, so
' the caller must fill ParaFR before calling them. DataLoad should run before DataSave so that
' ScaleList holds rows to send.
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.SVR
Public Class IM_clsViewAvg

#Region "Properties"
    Public Property ParaFR As JS_ParaFR
    Public Property ScaleList As DataTable
    Public Property ScaleBind As BindingSource
#End Region

    Public Sub New()
        ParaFR = New JS_ParaFR
        ScaleList = New DataTable
        ScaleBind = New BindingSource
    End Sub

    Public Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spViewScale_Load"
            .SqlParaClear()

            ' ReturnDataTable supplies a new table, so ScaleBind must be pointed at it again.
            ' Otherwise bound controls would keep showing the earlier table.
            ScaleList = .ReturnDataTable
            ScaleBind.DataSource = ScaleList
        End With
    End Sub

    Public Function DataSave() As Boolean
        For I As Integer = 0 To ScaleList.Rows.Count - 1 Step 1
            If ScaleList.Rows(I).RowState = DataRowState.Deleted Then
                Continue For
            ElseIf ScaleList.Rows(I).RowState = DataRowState.Unchanged Then
                ' Unchanged rows are flagged as added, so the save procedure receives every
                ' remaining row, not only the edited ones.
                ScaleList.Rows(I).SetAdded()
            End If
            ScaleList.Rows(I).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spViewScale_Save"
            .SqlParaClear()

            ' Each last argument names a ScaleList column. Renaming a column in the load procedure
            ' breaks this mapping.
            .SqlParaAdd("@ItemGrpID", SqlDbType.VarChar, 20, "ItemGrpID")
            .SqlParaAdd("@CostAcctID", SqlDbType.VarChar, 20, "CostAcctID")
            .SqlParaAdd("@ProjID", SqlDbType.VarChar, 20, "ProjID")
            .SqlParaAdd("@JobID", SqlDbType.VarChar, 20, "JobID")
            Return .TableSave(ScaleList)
        End With
    End Function

    ''' <summary>
    ''' Returns every branch ID with a plain text query and does not depend on ParaFR.
    ''' </summary>
    Public Function BranchList() As DataTable
        Dim lsResult As New DataTable
        With JS_SVR
            .SqlCmdType = System.Data.CommandType.Text
            .SqlText = "SELECT BranchID FROM AD_tblBranchList"
            .SqlParaClear()

            lsResult = .ReturnDataTable
        End With
        Return lsResult
    End Function

    ''' <summary>
    ''' The number comes from transaction code "IE", the ParaFR end date, the data set and the
    ''' branch, with no bank account or object. Changing any of these ParaFR values changes the
    ''' sequence it draws from.
    ''' </summary>
    Public Function GetAutoID() As String
        Dim objAutoID As New AD_clsTransCode
        With objAutoID
            .TransID = "IE"
            .EntryDate = ParaFR.Date2
            .DataID = ParaFR.iData
            .BranchID = ParaFR.BranchID
            .BankAcnoID = ""
            .ObjectID = ""
            .GetNextID()
        End With
        Return objAutoID.NextID
    End Function

    Public Function RunAVG() As Boolean
        With JS_SVR
            .SqlCmdType = System.Data.CommandType.StoredProcedure
            .SqlText = "IM_spViewAvg_Run"
            .SqlParaClear()

            .SqlParaAdd("@MenuID", ParaFR.MenuID)
            .SqlParaAdd("@BranchID", ParaFR.BranchID)
            .SqlParaAdd("@Date1", ParaFR.Date1)
            .SqlParaAdd("@Date2", ParaFR.Date2)
            .SqlParaAdd("@iData", ParaFR.iData)
            .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
            .SqlParaAdd("@IsAcct", ParaFR.IsChecked)
            .SqlParaAdd("@IsLot", ParaFR.IsThrilldown)
            .SqlParaAdd("@IsExpII", ParaFR.IsFooterPrt)
            .SqlParaAdd("@IsNoneSet", ParaFR.IsReturn)
            .SqlParaAdd("@OutputName", JS_OutputName)

            Return .ExecNonTrans
        End With
    End Function

    Public Function RunScale() As Boolean
        ' A fresh ID is created on each call, so repeated runs each submit a distinct @MRowID.
        Dim lsID As String = JS_NewID()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spViewAvg_Scale"
            .SqlParaClear()

            .SqlParaAdd("@MRowID", lsID)
            ' The document number comes from ParaFR.EntryID and its date is Date2, the same date
            ' GetAutoID uses.
            .SqlParaAdd("@DocumentID", ParaFR.EntryID)
            .SqlParaAdd("@DocumentDate", ParaFR.Date2)
            .SqlParaAdd("@Memo1", "Phiếu xử lý cân/vét kho")
            .SqlParaAdd("@BranchID", ParaFR.BranchID)
            .SqlParaAdd("@iData", ParaFR.iData)
            .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
            .SqlParaAdd("@IsAcct", ParaFR.IsChecked)
            .SqlParaAdd("@IsLot", ParaFR.IsThrilldown)
            .SqlParaAdd("@CreatorID", JS_LoginID)

            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Deletion is scoped by the period IDs and branch settings rather than by the Date1 and Date2
    ''' range used by RunAVG.
    ''' </summary>
    Public Function DelScale() As Boolean
        With JS_SVR
            .SqlCmdType = System.Data.CommandType.StoredProcedure
            .SqlText = "IM_spViewAvg_Del"
            .SqlParaClear()

            .SqlParaAdd("@PeriodID1", ParaFR.PeriodID1)
            .SqlParaAdd("@PeriodID2", ParaFR.PeriodID2)
            .SqlParaAdd("@BranchID", ParaFR.BranchID)
            .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
            .SqlParaAdd("@iData", ParaFR.iData)
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", ParaFR.MenuID)

            Return .ExecNonTrans
        End With
    End Function
End Class
