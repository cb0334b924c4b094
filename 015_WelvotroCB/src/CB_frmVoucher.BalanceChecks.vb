' Validation checks for a cash/bank voucher form, each returning False and posting a bilingual
' message to JS_ActionBar1 when the voucher fails. IsBalance checks the detail grid's debit and
' credit totals, then checks each OffsetID group. IsCash compares the cash-account lines of
' List.DetailData with the header base and original amounts. IsInstatBal asks CB_clsInstantBal
' whether the cash account can cover the original amount. The checks share List.DetailData,
' List.Trans.TransID and the single JS_Common.JS_Msg object, which each failure overwrites.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AP

Partial Public Class CB_frmVoucher
    Inherits Welvotro.Libs.JS_Form

#Region "Action form"
    Private Function IsBalance() As Boolean
        Dim bOK As Boolean = True
        Dim deDebit, deCredit As Decimal
        With dgvDetail
            ' Totals come from the grid's column summaries, not from List.DetailData, so they are
            ' only correct if those summaries are up to date.
            deDebit = .Columns("Debit").SummaryItem.SummaryValue
            deCredit = .Columns("Credit").SummaryItem.SummaryValue
            If deDebit <> deCredit Then
                With JS_Common.JS_Msg
                    .Msg1 = "Chứng từ Không Cân (Tổng Nợ <> Tổng Có)"
                    .Msg2 = "Total Debit must equals Total Credit"
                End With
                JS_ActionBar1.Msg = JS_Common.JS_Msg
                bOK = False
            End If
        End With
        Dim I As Integer
        If bOK Then
            ' Lines with both Debit and Credit zero are dropped, so an OffsetID used only on zero
            ' lines is never checked; only the group keys are used below.
            Dim collect = (From row In List.DetailData
                           Let OffsetID = row.Field(Of String)("OffsetID")
                           Let Debit = row.Field(Of Decimal)("Debit")
                           Let Credit = row.Field(Of Decimal)("Credit")
                           Where Debit <> 0 OrElse Credit <> 0
                           Group Debit, Credit By OffsetID Into Grouped = Group
                           Select OffsetID, Debit = Grouped.Sum(Function(x) x.Debit), Credit = Grouped.Sum(Function(x) x.Credit))
            For I = 0 To collect.Count - 1
                Dim sOffsetID As String = collect.ElementAtOrDefault(I).OffsetID
                ' With Option Compare Text, the OffsetID = sOffsetID test ignores case, while
                ' Group By uses default string equality; one key gives at most one group, whose
                ' iCount is the number of non-zero debit lines.
                Dim iDR = (From row In List.DetailData
                           Let OffsetID = row.Field(Of String)("OffsetID")
                           Let Debit = row.Field(Of Decimal)("Debit")
                           Let Credit = row.Field(Of Decimal)("Credit")
                           Where OffsetID = sOffsetID And Debit <> 0
                           Group Debit, Credit By OffsetID Into Grouped = Group, iCount = Count()
                           Select OffsetID, iCount, Debit = Grouped.Sum(Function(x) x.Debit), Credit = Grouped.Sum(Function(x) x.Credit))
                Dim iCR = (From row In List.DetailData
                           Let OffsetID = row.Field(Of String)("OffsetID")
                           Let Debit = row.Field(Of Decimal)("Debit")
                           Let Credit = row.Field(Of Decimal)("Credit")
                           Where OffsetID = sOffsetID And Credit <> 0
                           Group Debit, Credit By OffsetID Into Grouped = Group, iCount = Count()
                           Select OffsetID, iCount, Debit = Grouped.Sum(Function(x) x.Debit), Credit = Grouped.Sum(Function(x) x.Credit))
                Dim iDR_Count As Integer = 0
                Dim iCR_Count As Integer = 0
                ' Reset per offset, so an offset with no debit lines compares 0 against its credit
                ' sum and fails.
                deDebit = 0
                deCredit = 0

                If iDR.Count > 0 Then
                    deDebit = iDR(0).Debit
                    iDR_Count = iDR(0).iCount
                End If

                If iCR.Count > 0 Then
                    deCredit = iCR(0).Credit
                    iCR_Count = iCR(0).iCount
                End If

                ' Example: a debit of 100 on one line against credits of 60 and 40 gives 100 =
                ' 100, with counts 1 and 2, and passes.
                If deDebit <> deCredit Then
                    With JS_Common.JS_Msg
                        .Msg1 = "Bút toán có Mã đối ứng = " & sOffsetID & " bị lỗi: Không cân."
                        .Msg2 = "The entry not balance"
                    End With
                    JS_ActionBar1.Msg = JS_Common.JS_Msg
                    Return False
                End If
                ' One debit against many credits, or the reverse, is allowed; an offset with two
                ' or more lines on each side is rejected even when it balances.
                If iDR_Count > 1 AndAlso iCR_Count > 1 Then
                    With JS_Common.JS_Msg
                        .Msg1 = "Bút toán có Mã đối ứng = " & sOffsetID & " bị lỗi: Nhiều Nợ - Nhiều Có."
                        .Msg2 = "The entry not balance"
                    End With
                    JS_ActionBar1.Msg = JS_Common.JS_Msg
                    Return False
                End If
            Next
        End If

        Return bOK
    End Function
    Private Function IsCash() As Boolean
        Dim bOK As Boolean = True
        Dim deDebit As Decimal
        deDebit = 0
        Dim deOrglDebit As Decimal
        deOrglDebit = 0

        For Each R As DataRow In List.DetailData.Rows
            ' Object.Equals on the cell value is ordinal and case-sensitive, not governed by
            ' Option Compare Text; a DBNull AccountID never matches.
            If R("AccountID").Equals(cmbCashAcctID.Text) Then
                ' For CR and BR the cash account sits on the debit side; for every other TransID
                ' it sits on the credit side. OrglAmt is added when the line is on that side and
                ' subtracted otherwise. Example (CR): Debit 500/OrglAmt 20 and Credit 100/OrglAmt
                ' 4 give 400 and 16.
                If {"CR", "BR"}.Contains(List.Trans.TransID) Then
                    deDebit = deDebit + R("Debit") - R("Credit")
                    If R("Debit") <> 0 Then
                        deOrglDebit = deOrglDebit + R("OrglAmt")
                    Else
                        deOrglDebit = deOrglDebit - R("OrglAmt")
                    End If
                Else
                    deDebit = deDebit + R("Credit") - R("Debit")
                    If R("Credit") <> 0 Then
                        deOrglDebit = deOrglDebit + R("OrglAmt")
                    Else
                        deOrglDebit = deOrglDebit - R("OrglAmt")
                    End If
                End If
            End If
        Next

        ' Both checks always run, so both amount controls can show errors at the same time.
        If deDebit <> nudBaseAmt.Value Then
            With JS_Common.JS_Msg
                .Msg1 = "Tổng tiền hạch toán của tài khoản " & cmbCashAcctID.Text & " phải bằng (=) Tổng tiền hạch toán của Phiếu."
                .Msg2 = "The currency amount must be equals Total of currentcy column"
            End With
            JS_Common.JS_ErrorPro.SetError(nudBaseAmt, JS_Common.JS_Msg.Msg)
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            bOK = False
        End If
        ' For VND the original amount is taken to be the base net, so nudOrglAmt must equal the
        ' base total.
        If cmbOrglID.Text.Equals("VND") Then
            deOrglDebit = deDebit
        End If
        If deOrglDebit <> nudOrglAmt.Value Then
            With JS_Common.JS_Msg
                .Msg1 = "Tổng tiền nguyên tệ của tài khoản " & cmbCashAcctID.Text & " phải bằng (=) Tổng tiền nguyên tệ của Phiếu."
                .Msg2 = "The currency amount must be equals Total of currentcy column"
            End With
            JS_Common.JS_ErrorPro.SetError(nudOrglAmt, JS_Common.JS_Msg.Msg)
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            bOK = False
        End If
        Return bOK
    End Function

    Private Function IsInstatBal() As Boolean
        ' CR and BR transactions skip this check.
        If {"CR", "BR"}.Contains(List.Trans.TransID) Then Return True
        ' SetupCB is shared state: CashAcctID must be set and PositionGet called before IsCredit
        ' is read.
        With AP_Shared.SetupCB
            .CashAcctID = cmbCashAcctID.Text
            .PositionGet()
        End With
        If AP_Shared.SetupCB.IsCredit Then Return True

        Dim oInstantBal = New CB_clsInstantBal
        With oInstantBal
            .BranchID = cmbBranchID.Text
            .iData = cmbiData.Text
            .MRowID = txtMRowID.Text
            .CashAcctID = cmbCashAcctID.Text
        End With
        ' A False result from BalCheck on the header original amount is reported as an
        ' insufficient cash balance.
        If Not oInstantBal.BalCheck(nudOrglAmt.Value) Then
            With JS_Common.JS_Msg
                .Msg1 = "Số dư tài khoản tiền không đủ để chi."
                .Msg2 = "The balance not enought"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If

        Return True
    End Function
#End Region
End Class
