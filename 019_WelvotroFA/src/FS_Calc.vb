' Recalculates the dependent amount columns of a DataRow after one column has been edited. The
' name of the edited column is passed through a fixed chain: CalcAmt, then CalcDis, then CalcVat,
' then CalcTotal. Each step picks its formula from that name. OrglCalc converts between
' original-currency and base amounts: Calc(1) turns OrglAmt into BaseAmt and Calc(0) does the
' reverse. OrglCalc and VatCalc are single shared instances that are loaded again before each use,
' so the class holds one row's state at a time.
Option Compare Text
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.AP
Public Class FS_Calc
    Property IsCalculating As Boolean = False
    Property OrglCalc As New AP_clsOrglCalc
    Property VatCalc As New AP_clsVatCalc

    ''' <summary>
    ''' Derives the unit price back from the amount, rounded to 4 decimals, and a zero quantity
    ''' gives 0 instead of dividing. For example, OrglAmt 1000 and InvQty 3 give 333.3333.
    ''' </summary>
    Private Sub CalcUnit(_DataRow As DataRow, _Column As String)
        Select Case _Column
            Case "SellUnit"
                With _DataRow
                    If !InvQty = 0 Then
                        !SellUnit = 0
                    Else
                        !SellUnit = JS_Round(!OrglAmt / !InvQty, 4)
                    End If
                End With
        End Select
    End Sub
    ''' <summary>
    ''' Entry point for a row edit. For example, InvQty 3 and SellUnit 333.3333 give 999.9999, which
    ''' rounds to an OrglAmt of 1000.
    ''' </summary>
    Sub CalcAmt(_DataRow As DataRow, _Column As String)
        Select Case _Column
            Case "InvQty", "SellUnit"
                With _DataRow
                    !OrglAmt = JS_Round(!InvQty * !SellUnit, 0)

                    OrglCalc.OrglAmt = !OrglAmt
                    OrglCalc.Calc(1)
                    !BaseAmt = OrglCalc.BaseAmt
                End With
            Case "OrglAmt"
                With _DataRow
                    OrglCalc.OrglAmt = !OrglAmt
                    OrglCalc.Calc(1)
                    !BaseAmt = OrglCalc.BaseAmt
                End With
                ' Editing an amount keeps the quantity as it is and recomputes the unit price.
                CalcUnit(_DataRow, "SellUnit")
            Case "BaseAmt"
                With _DataRow
                    OrglCalc.BaseAmt = !BaseAmt
                    OrglCalc.Calc(0)
                    !OrglAmt = OrglCalc.OrglAmt
                End With
                CalcUnit(_DataRow, "SellUnit")
        End Select
        ' The chain always moves on to the discount step, so columns that CalcAmt ignores, such as
        ' PercentDis or VatID, still reach later steps.
        CalcDis(_DataRow, _Column)
    End Sub
    Private Sub CalcDis(_DataRow As DataRow, _Column As String)
        Select Case _Column
            ' For example, OrglAmt 1000 and PercentDis 5 give an OrglAmtDis of 50, which is then
            ' converted to base currency.
            Case "InvQty", "SellUnit", "OrglAmt", "BaseAmt", "PercentDis"
                With _DataRow
                    !OrglAmtDis = JS_Round(!OrglAmt * !PercentDis / 100, 4)

                    OrglCalc.OrglAmt = !OrglAmtDis
                    OrglCalc.Calc(1)
                    !BaseAmtDis = OrglCalc.BaseAmt
                End With
            Case "OrglAmtDis"
                With _DataRow
                    ' A zero OrglAmt gives a 0 percent to avoid dividing by zero. The percent is
                    ' not rounded.
                    If !OrglAmt <> 0 Then
                        !PercentDis = !OrglAmtDis / !OrglAmt * 100
                    Else
                        !PercentDis = 0
                    End If

                    OrglCalc.OrglAmt = !OrglAmtDis
                    OrglCalc.Calc(1)
                    !BaseAmtDis = OrglCalc.BaseAmt
                End With
            Case "BaseAmtDis"
                With _DataRow
                    OrglCalc.BaseAmt = !BaseAmtDis
                    OrglCalc.Calc(0)
                    !OrglAmtDis = OrglCalc.OrglAmt
                End With
        End Select
        CalcVat(_DataRow, _Column)
    End Sub
    ''' <summary>
    ''' VatCalc is loaded from the row after the earlier steps have written to it. For example,
    ''' BaseAmt 1000 minus BaseAmtDis 50 gives an AmtBefVat of 950.
    ''' </summary>
    Private Sub CalcVat(_DataRow As DataRow, _Column As String)
        With VatCalc
            .AmtBefVat = _DataRow!BaseAmt - _DataRow!BaseAmtDis
            .AmtVat = _DataRow!BaseAmtVat
            .AmtAftVat = _DataRow!BaseAmtAftVat
            .VatID = _DataRow!VatID
        End With
        Select Case _Column
            Case "InvQty", "SellUnit", "OrglAmt", "BaseAmt", "PercentDis", "OrglAmtDis", "BaseAmtDis", "VatID"
                ' The base before-VAT and VAT results are written back, then each is converted to
                ' original currency through Calc(0).
                VatCalc.VatCalc(True)
                With _DataRow
                    !BaseAmtBefVat = VatCalc.AmtBefVat
                    !BaseAmtVat = VatCalc.AmtVat

                    OrglCalc.BaseAmt = !BaseAmtBefVat
                    OrglCalc.Calc(0)
                    !OrglAmtBefVat = OrglCalc.OrglAmt

                    OrglCalc.BaseAmt = !BaseAmtVat
                    OrglCalc.Calc(0)
                    !OrglAmtVat = OrglCalc.OrglAmt
                End With
                CalcTotal(_DataRow)
            ' A direct VAT edit converts only the VAT pair. The before-VAT amounts stay unchanged
            ' before the totals are worked out.
            Case "OrglAmtVat"
                With _DataRow
                    OrglCalc.OrglAmt = !OrglAmtVat
                    OrglCalc.Calc(1)
                    !BaseAmtVat = OrglCalc.BaseAmt
                End With
                CalcTotal(_DataRow)
            Case "BaseAmtVat"
                With _DataRow
                    OrglCalc.BaseAmt = !BaseAmtVat
                    OrglCalc.Calc(0)
                    !OrglAmtVat = OrglCalc.OrglAmt
                End With
                CalcTotal(_DataRow)
        End Select
    End Sub
    ''' <summary>
    ''' After-VAT totals are plain sums in each currency. For example, BefVat 950 and Vat 95 give an
    ''' AftVat of 1045. This step is reached only through the CalcVat cases.
    ''' </summary>
    Private Sub CalcTotal(_DataRow As DataRow)
        With _DataRow
            !OrglAmtAftVat = !OrglAmtBefVat + !OrglAmtVat
            !BaseAmtAftVat = !BaseAmtBefVat + !BaseAmtVat
        End With
    End Sub
End Class
