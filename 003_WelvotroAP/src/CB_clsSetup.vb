' Keeps a cash-account setup list, each row pairing an AccountID with an IsCredit flag, in
' ListData and round-trips it through the server object JS_SVR. ListLoad fills ListData, and
' PositionGet then searches that loaded table for CashAcctID, so it needs ListLoad first. ListDel
' empties the whole database table, and ListSave writes ListData row by row through a stored
' procedure.
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class CB_clsSetup
    Public Property CashAcctID As String
    Public Property IsCredit As Boolean
    Public Property ListData As New DataTable
    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CB_spSetup_Load"
            .SqlParaClear()
            .SqlParaAdd("@CashAcctID", "")
            ListData = .ReturnDataTable
        End With
    End Sub
    Public Sub PositionGet()
        ' A row whose AccountID is null throws here, because Equals is called on that value.
        Dim Qdata = From row In ListData
                    Let AccountID = row.Field(Of String)("AccountID")
                    Let IsCredit = row.Field(Of Boolean)("IsCredit")
                    Where AccountID.Equals(CashAcctID)
                    Select New With {IsCredit}
        If Qdata.Count > 0 Then
            IsCredit = Qdata(0).IsCredit
        Else
            ' Nothing assigned to a Boolean gives False, so an unknown account reads as not
            ' credit.
            IsCredit = Nothing
        End If
    End Sub
    Function ListDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "TRUNCATE TABLE CB_tblSetup"
            .SqlParaClear()
            Return .ExecNonTrans
        End With
    End Function
    Function ListSave() As Boolean
        Dim i As Integer

        For i = 0 To ListData.Rows.Count - 1
            If ListData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            ' Setting unchanged rows to Added makes the save send every row that is not deleted,
            ' and modified rows keep their Modified state.
            If ListData.Rows(i).RowState = DataRowState.Unchanged Then ListData.Rows(i).SetAdded()
            ListData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CB_spSetup_Save"
            .SqlParaClear()
            ' The AccountID column of each row fills @CashAcctID.
            .SqlParaAdd("@CashAcctID", SqlDbType.VarChar, 20, "AccountID")
            .SqlParaAdd("@IsCredit", SqlDbType.Bit, 10, "IsCredit")
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .TableSave(ListData)
        End With
    End Function
End Class
