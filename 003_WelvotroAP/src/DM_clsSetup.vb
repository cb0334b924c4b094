' Loads and saves a setup header, held in the IsDenyTerm, iPrmDay, iDenySM1 and iDenySM2
' properties, together with a list of per-account rows in ListData. ListLoad fills ListData from
' DM_spSetup_Load and the header from the first DM_tblSetup row. ListSave sends the header through
' DM_spSetup_Save with IsSub 0, then the rows through the same procedure with IsSub 1, each row
' carrying the header values as well.
Imports Welvotro.DM
Imports Welvotro.Libs
Imports Welvotro.SVR
Public Class DM_clsSetup

#Region "Properties"
    Public Property ListData As DataTable = New DataTable
    Public Property IsDenyTerm As Boolean = False
    Public Property iPrmDay As Integer = 0
    Public Property iDenySM1 As Integer = 0
    Public Property iDenySM2 As Integer = 0
#End Region
    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spSetup_Load"
            .SqlParaClear()
            ListData = .ReturnDataTable()
        End With

        Dim dtTmp As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT TOP(1) * FROM DM_tblSetup"
            .SqlParaClear()
            dtTmp = .ReturnDataTable
        End With

        If Not dtTmp Is Nothing Then
            If dtTmp.Rows.Count > 0 Then
                ' With no row in DM_tblSetup the properties keep their current values; a NULL in
                ' these columns cannot convert to Boolean or Integer.
                IsDenyTerm = dtTmp.Rows(0)("IsDenyTerm")
                iPrmDay = dtTmp.Rows(0)("iPrmDay")
                iDenySM1 = dtTmp.Rows(0)("iDenySM1")
                iDenySM2 = dtTmp.Rows(0)("iDenySM2")
            End If
        End If

    End Sub
    Public Function ListSave() As Boolean
        ' The header save runs first, and a failure stops before any row is sent.
        If Not ListSave1() Then Return False
        If Not ListSave2() Then Return False
        Return True
    End Function
    Private Function ListSave1() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spSetup_Save"
            .SqlParaClear()
            ' The header call passes an empty account and a zero due figure in place of row
            ' values.
            .SqlParaAdd("@DebtAcctID", "")
            .SqlParaAdd("@iDueDebt", 0)
            .SqlParaAdd("@IsDenyTerm", IsDenyTerm)
            .SqlParaAdd("@iPrmDay", iPrmDay)
            .SqlParaAdd("@iDenySM1", iDenySM1)
            .SqlParaAdd("@iDenySM2", iDenySM2)
            .SqlParaAdd("@IsSub", 0)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function
    Private Function ListSave2() As Boolean
        Dim i As Integer
        For i = 0 To ListData.Rows.Count - 1
            If ListData.Rows(i).RowState() = DataRowState.Deleted Then
                Continue For
            End If
            ' Rows not marked Deleted that are still Unchanged, such as those just loaded, become
            ' Added so the whole list is resent; Added and Modified rows are left as they are.
            If ListData.Rows(i).RowState() = DataRowState.Unchanged Then
                ListData.Rows(i).SetAdded()
            End If
            ListData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spSetup_Save"
            .SqlParaClear()
            .SqlParaAdd("@DebtAcctID", SqlDbType.VarChar, 20, "AccountID")
            .SqlParaAdd("@iDueDebt", SqlDbType.Int, 10, "iDueDebt")
            .SqlParaAdd("@IsDenyTerm", IsDenyTerm)
            .SqlParaAdd("@iPrmDay", iPrmDay)
            .SqlParaAdd("@iDenySM1", iDenySM1)
            .SqlParaAdd("@iDenySM2", iDenySM2)
            .SqlParaAdd("@IsSub", 1)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .TableSave(ListData)
        End With
    End Function
End Class
