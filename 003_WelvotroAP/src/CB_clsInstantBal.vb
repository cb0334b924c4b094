' Reads cash balances for a branch. DataLoad fills a bindable list for the branch and the
' logged-in user. DataGet fetches one account's original and base balances and derives a rate, and
' BalCheck refreshes those balances before testing a payment against them.
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs

Public Class CB_clsInstantBal
    Public Property MRowID As String
    Public Property BranchID As String
    Public Property iData As Byte
    Public Property CashAcctID As String
    Public Property OrglBal As Decimal
    Public Property BaseBal As Decimal
    Public Property OrglRate As Decimal
    Public Property DataList As DataTable = New DataTable
    Public Property DataBind As BindingSource = New BindingSource
    Public Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CB_spInstantBal_Load"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@UserID", JS_LoginID)
            DataList = .ReturnDataTable
            DataBind.DataSource = DataList
        End With
    End Sub
    Public Sub DataGet()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CB_spInstantBal_Get"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@iData", iData)
            .SqlParaAdd("@CashAcctID", CashAcctID)
            Dim tbl As DataTable = .ReturnDataTable()
            If Not tbl Is Nothing AndAlso tbl.Rows.Count > 0 Then
                OrglBal = tbl.Rows(0).Item("OrglBal")
                BaseBal = tbl.Rows(0).Item("BaseBal")
            Else
                OrglBal = 0
                BaseBal = 0
            End If
            ' A zero in either balance gives a rate of 1, which avoids dividing by zero.
            ' Otherwise, BaseBal 2300 over OrglBal 100 gives 23.
            If OrglBal = 0 OrElse BaseBal = 0 Then
                OrglRate = 1
            Else
                OrglRate = JS_Round(BaseBal / OrglBal, 2)
            End If
        End With
    End Sub
    Public Function BalCheck(payAmt As Decimal) As Boolean
        ' Reloads the balances first, so MRowID, BranchID, iData and CashAcctID must already be
        ' set. A payment equal to OrglBal passes, while 100.01 against 100 fails.
        DataGet()
        If payAmt > OrglBal Then Return False
        Return True
    End Function
End Class
