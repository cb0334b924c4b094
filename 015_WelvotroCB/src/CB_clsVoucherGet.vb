''' <summary>
''' Fetches voucher data through the shared server object. Each instance gets its own session ID
''' when it is created, and ListBind is created once and then pointed at each new ListData table.
''' ListLoad uses TransID2 and a caller-supplied filter to fill the bound list. Detail_Get uses
''' SessionID and TransID1 to fill ItemData. Set the matching transaction ID before calling either
''' method.
''' </summary>
Public Class CB_clsVoucherGet
    Public Property SessionID As String
    Public Property TransID1 As String
    Public Property TransID2 As String
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource
    Public Property ItemData As DataTable
    Public Sub New()
        SessionID = Libs.JS_Funs.JS_NewID
        ListBind = New BindingSource
        ListData = New DataTable
        ItemData = New DataTable
    End Sub

    Public Sub ListLoad(ByVal _Where As String)
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CB_spRequire_Find"
            ' JS_SVR is shared, so clearing it first drops parameters left over from an earlier
            ' command.
            .SqlParaClear()
            .SqlParaAdd("@UserID", Libs.JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", TransID2)
            .SqlParaAdd("@Where", _Where)
            ' ListData is replaced, not refilled, so the binding is pointed at the new table right
            ' away. Otherwise bound controls would keep showing the old rows.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Sub Detail_Get()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlText = "CB_spVoucher_GPR"
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", TransID1)
            ' These values are fixed: no cash account, currency VND at rate 1 and IsLoad 0. Only
            ' the session and transaction vary between calls.
            .SqlParaAdd("@CashAcctID", "")
            .SqlParaAdd("@OrglID", "VND")
            .SqlParaAdd("@OrglRate", 1)
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub
End Class
