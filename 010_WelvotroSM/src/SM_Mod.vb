' Module-level helpers that call stored procedures through the shared JS_Common.JS_SVR object.
' They save an order item's dates, check that a table's rows share one VAT value, and look up a
' deny record for an object.
Imports System.Data.SqlClient
Imports Welvotro.Libs
Public Module SM_Mod
    ''' <summary>
    ''' Returns whatever ExecNonTrans gives back; with no declared type the result is Object.
    ''' </summary>
    Public Function SO_DevDate(ByVal RowID As String, ByVal DevDate As Date, ByVal LtdDate As Date)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrderItem_Date"
            .SqlParaClear()
            .SqlParaAdd("@RowID", RowID)
            .SqlParaAdd("@DevDate", DevDate)
            .SqlParaAdd("@LtdDate", LtdDate)
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function
    Public Function IsOneVatID(ByVal data As DataTable) As Boolean
        Dim countVatID = From row In data
                   Let VatID = row.Field(Of String)("VatID")
                   Where Not VatID.Equals("")
                   Group By VatID
                    Into Count
                 Select VatID, Count
        ' Blank VatID values are dropped before grouping, so rows "10","10","" make one group and
        ' pass, while "5","10" make two groups and fail; an empty table passes.
        If countVatID.Count > 1 Then
            JS_Funs.JS_MsgBox("Thuế suất thuế GTGT bị sai.", MsgBoxStyle.OkOnly, JS_MsgImage.Warming, JS_MsgButton.OK)
            Return False
        End If
        Return True
    End Function
    Public Function IsDenySelling(ByVal objID As String) As DataRow
        Dim data As New DataTable()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spDenySM_Get"
            .SqlParaClear()
            .SqlParaAdd("@ObjectID", objID)
            data = .ReturnDataTable
        End With
        ' Only the first row is used; Nothing means the procedure returned no rows.
        If data.Rows.Count > 0 Then Return data.Rows(0)
        Return Nothing
    End Function
End Module
