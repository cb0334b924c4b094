' Keeps a journal row's original-currency, base-amount and VAT columns consistent after one column
' is edited. CalcAmt copies the row into OrglCalc, converts in the direction that fits the edited
' column, and writes results back only when they differ beyond a tolerance. It then calls CalcVat,
' which fills the three base VAT columns through VatCalc.
Option Compare Text
Public Class GJ_Calc
    Public Property IsCalculating As Boolean = False
    Public Property OrglCalc As AP_clsOrglCalc = New AP_clsOrglCalc
    Private Property VatCalc As AP_clsVatCalc = New AP_clsVatCalc
    Public Property OrglID As String
    Public Property OrglRate As Decimal
    Public Property OrglAmt As Decimal
    Public Property BaseAmt As Decimal
    Public Sub CalcAmt(_Row As DataRow, _Column As String)
        With OrglCalc
            .OrglID = _Row("OrglID") : .OrglRate = _Row("OrglRate") : .OrglAmt = _Row("OrglAmt")
            .BaseAmt = _Row("Debit") + _Row("Credit")
        End With
        ' A row in VND is forced to rate 1 with no original amount, and conversion is skipped.
        If OrglCalc.OrglID.Equals("VND") Then
            _Row("OrglRate") = 1 : _Row("OrglAmt") = 0
        ElseIf Not OrglCalc.OrglID.Equals("VND") AndAlso _Row("OrglRate") = 1 Then
            '- Do nothing
        Else
            Select Case _Column
                Case "OrglRate", "OrglAmt" '- Update BaseAmt
                    With OrglCalc
                        .Calc(1)
                        ' The base amount is overwritten only when it differs by more than 1000.
                        ' For example, a typed 1,000,000 against a computed 1,000,500 is left as
                        ' typed.
                        If Math.Abs(_Row("Debit") + _Row("Credit") - .BaseAmt) > 1000 Then
                            If _Row("Debit") <> 0 Then
                                _Row("Debit") = .BaseAmt : _Row("Credit") = 0
                            ElseIf _Row("Credit") <> 0 Then
                                _Row("Debit") = 0 : _Row("Credit") = .BaseAmt
                            Else
                                ' When both sides are zero, the first character of the account
                                ' picks the side. Accounts starting with 1 or 2 go to Debit, and
                                ' higher ones go to Credit.
                                If _Row("AccountID").Substring(0, 1) <= 2 Then
                                    _Row("Debit") = .BaseAmt : _Row("Credit") = 0
                                Else
                                    _Row("Debit") = 0 : _Row("Credit") = .BaseAmt
                                End If
                            End If
                        End If
                    End With
                Case "Debit", "Credit" '- Upd OrglAmt
                    With OrglCalc
                        .Calc(0)
                        ' A difference of 0.1 or less keeps the typed original amount.
                        If Math.Abs(_Row("OrglAmt") - .OrglAmt) > 0.1 Then _Row("OrglAmt") = .OrglAmt
                    End With
            End Select
        End If
        CalcVat(_Row, _Column)
    End Sub

    Public Sub CalcVat(_Row As DataRow, _Column As String)
        With VatCalc
            ' Debit and Credit are summed because only one side is expected to be nonzero.
            .AmtBefVat = _Row("Debit") + _Row("Credit") : .AmtVat = 0 : .AmtAftVat = 0 : .VatID = _Row("VatID")
            ' With no VAT code, the base before VAT is zeroed, so the VAT columns come out from a
            ' zero base.
            If .VatID.Equals("") Then .AmtBefVat = 0
        End With
        ' Only Debit, Credit and VatID recompute all three columns. An edit to BaseAmtVat keeps
        ' the typed VAT and recomputes the after-VAT amount only. Other columns leave the VAT
        ' columns unchanged.
        Select Case _Column
            Case "Debit", "Credit", "VatID"
                VatCalc.VatCalc(True)
                _Row("BaseAmtBefVat") = VatCalc.AmtBefVat : _Row("BaseAmtVat") = VatCalc.AmtVat : _Row("BaseAmtAftVat") = VatCalc.AmtAftVat
            Case "BaseAmtVat"
                VatCalc.AmtVat = _Row("BaseAmtVat")
                VatCalc.VatCalc(False)
                _Row("BaseAmtAftVat") = VatCalc.AmtAftVat
        End Select
    End Sub
End Class
