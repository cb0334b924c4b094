' Checks that a voucher's debit and credit amounts balance, first in total and then within each
' offset code of the detail rows. The total check reads the grid's column summaries, while the
' per-code checks query List.DetailData. On the first failure, a bilingual message is set in
' JS_Common.JS_Msg and passed to JS_ActionBar1, and the function returns False.
Imports Welvotro.Libs

Partial Public Class GA_frmEntry
    Inherits JS_Form

    Private Function IsBalance() As Boolean
        ' This default means the function returns True when every check below passes, or when
        ' there are no nonzero rows to group.
        IsBalance = True

        ' The totals come from the grid's summary items, not from a fresh sum over
        ' List.DetailData.
        Dim DebitSummary = CDec(dgvDetail.Columns("Debit").SummaryItem.SummaryValue)
        Dim CreditSummary = CDec(dgvDetail.Columns("Credit").SummaryItem.SummaryValue)

        If DebitSummary <> CreditSummary Then
            With JS_Common.JS_Msg
                .Msg1 = "Chứng từ Không Cân (Tổng Nợ <> Tổng Có)"
                .Msg2 = "Total Debit must equals Total Credit"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If

        ' This makes one group for each distinct OffsetID among rows with a nonzero amount; rows
        ' where both Debit and Credit are zero are skipped.
        Dim GroupByOffsetCode = From row In List.DetailData
                                Let OffsetID = row.Field(Of String)("OffsetID")
                                Let Debit = row.Field(Of Decimal)("Debit")
                                Let Credit = row.Field(Of Decimal)("Credit")
                                Where Debit <> 0 OrElse Credit <> 0
                                Group Debit, Credit By OffsetID Into Grouped = Group
                                Select OffsetID, Debit = Grouped.Sum(Function(x) x.Debit), Credit = Grouped.Sum(Function(x) x.Credit)

        For i = 0 To GroupByOffsetCode.Count - 1
            Dim CurrentOffsetID = GroupByOffsetCode(i).OffsetID

            ' This selects rows with a debit only for the current code; a row where both amounts
            ' are nonzero falls in neither this query nor the credit query.
            Dim GroupByDebitKey = From row In List.DetailData
                                  Let OffsetID = row.Field(Of String)("OffsetID")
                                  Let Debit = row.Field(Of Decimal)("Debit")
                                  Let Credit = row.Field(Of Decimal)("Credit")
                                  Where Debit <> 0 AndAlso Credit = 0 AndAlso OffsetID = CurrentOffsetID
                                  Group Debit, Credit By OffsetID Into Grouped = Group, iCount = Count()
                                  Select OffsetID, iCount, Debit = Grouped.Sum(Function(x) x.Debit), Credit = Grouped.Sum(Function(x) x.Credit)

            Dim GroupByCreditKey = From row In List.DetailData
                                   Let OffsetID = row.Field(Of String)("OffsetID")
                                   Let Debit = row.Field(Of Decimal)("Debit")
                                   Let Credit = row.Field(Of Decimal)("Credit")
                                   Where Debit = 0 AndAlso Credit <> 0 AndAlso OffsetID = CurrentOffsetID
                                   Group Debit, Credit By OffsetID Into Grouped = Group, iCount = Count()
                                   Select OffsetID, iCount, Debit = Grouped.Sum(Function(x) x.Debit), Credit = Grouped.Sum(Function(x) x.Credit)

            ' A code with no rows on one side keeps a sum of 0 and a count of 0 for that side.
            Dim DebitSummary_1_N = 0D, iDebitCount = 0
            Dim CreditSummary_N_1 = 0D, iCreditCount = 0

            If GroupByDebitKey.Count > 0 Then
                DebitSummary_1_N = GroupByDebitKey(0).Debit
                iDebitCount = GroupByDebitKey(0).iCount
            End If
            If GroupByCreditKey.Count > 0 Then
                CreditSummary_N_1 = GroupByCreditKey(0).Credit
                iCreditCount = GroupByCreditKey(0).iCount
            End If

            ' For example, code A with one debit of 100 and credits of 60 and 40 gives 100 = 100,
            ' so it passes.
            If DebitSummary_1_N <> CreditSummary_N_1 Then
                With JS_Common.JS_Msg
                    .Msg1 = "Bút toán có Mã đối ứng = " & CurrentOffsetID & " bị lỗi: Không cân."
                    .Msg2 = "The entry not balance"
                End With
                JS_ActionBar1.Msg = JS_Common.JS_Msg
                Return False
            End If

            ' One-to-many and many-to-one pairings are allowed, but two or more debits together
            ' with two or more credits under one code are rejected even when the sums match.
            If iDebitCount > 1 AndAlso iCreditCount > 1 Then
                With JS_Common.JS_Msg
                    .Msg1 = "Bút toán có Mã đối ứng = " & CurrentOffsetID & " bị lỗi: Nhiều Nợ - Nhiều Có."
                    .Msg2 = "The entry not balance"
                End With
                JS_ActionBar1.Msg = JS_Common.JS_Msg
                Return False
            End If

        Next
    End Function

End Class
