' Recalculates the amount columns of one DataRow after a single column is edited, passing the
' edited column's name down a fixed chain: CalcAmt, CalcDis, CalcTax, CalcEcs, CalcVat, then
' CalcTotal. Each step recalculates only for the names it handles, and every step up to CalcEcs
' always calls the next, so a quantity or price change flows through discount, VAT and totals. The
' shared OrglCalc converts between original and base amounts: Calc(1) fills BaseAmt from OrglAmt
' and Calc(0) does the reverse, so its input must be set right before each call. Option Compare
' Text makes the column-name cases case-insensitive.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.Libs

Public Class FN_Calc

#Region " Properties"

  Property IsCalculating As Boolean = False

  Property OrglCalc As New AP_clsOrglCalc()
  Property VatCalc As New AP_clsVatCalc()

#End Region


#Region " Methods"

  ''' <summary>
  ''' Derives CostUnit back from OrglAmt after an amount edit. OrglAmt 10 with InvQty 4 gives 2.5,
  ''' rounded to 4 places. A zero quantity gives 0 instead of dividing.
  ''' </summary>
  Private Sub CalcUnit(_DataRow As DataRow, _Column As String)
    Select Case _Column
      Case "CostUnit"
        With _DataRow
          If .Item("InvQty") = 0 Then
            .Item("CostUnit") = 0
          Else
            .Item("CostUnit") = JS_Round(CDec(.Item("OrglAmt") / .Item("InvQty")), 4)
          End If
        End With
    End Select
  End Sub

  Public Sub CalcAmt(_DataRow As DataRow, _Column As String)
    Select Case _Column
      Case "InvQty", "CostUnit"
        With _DataRow
          ' Quantity or price edits rebuild the amount at 0 decimal places, for example 4 × 2.5 =
          ' 10, and then convert it to the base amount.
          .Item("OrglAmt") = JS_Round(CDec(.Item("InvQty") * .Item("CostUnit")), 0)
          OrglCalc.OrglAmt = .Item("OrglAmt")
          OrglCalc.Calc(1)
          .Item("BaseAmt") = OrglCalc.BaseAmt
        End With
      Case "OrglAmt"
        With _DataRow
          OrglCalc.OrglAmt = .Item("OrglAmt")
          OrglCalc.Calc(1)
          .Item("BaseAmt") = OrglCalc.BaseAmt
        End With
        CalcUnit(_DataRow, "CostUnit")
      Case "BaseAmt"
        With _DataRow
          OrglCalc.BaseAmt = .Item("BaseAmt")
          OrglCalc.Calc(0)
          .Item("OrglAmt") = OrglCalc.OrglAmt
        End With
        CalcUnit(_DataRow, "CostUnit")
    End Select
    CalcDis(_DataRow, _Column)
  End Sub

  Private Sub CalcDis(_DataRow As DataRow, _Column As String)
    Select Case _Column
      Case "InvQty", "CostUnit", "OrglAmt", "BaseAmt", "PercentDis"
        With _DataRow
          ' The discount follows the percentage whenever an upstream amount or the percentage
          ' itself changes. OrglAmt 200 at 5 gives OrglAmtDis 10.
          .Item("OrglAmtDis") = JS_Round(CDec(.Item("OrglAmt") * .Item("PercentDis") / 100), 4)
          OrglCalc.OrglAmt = .Item("OrglAmtDis")
          OrglCalc.Calc(1)
          .Item("BaseAmtDis") = OrglCalc.BaseAmt
        End With
      Case "OrglAmtDis"
        With _DataRow
          ' Editing the discount amount recomputes the percentage instead, with 10 of 200 giving
          ' 5. A zero OrglAmt sets 0 rather than dividing by zero.
          If .Item("OrglAmt") <> 0 Then
            .Item("PercentDis") = .Item("OrglAmtDis") / .Item("OrglAmt") * 100
          Else
            .Item("PercentDis") = 0
          End If
          OrglCalc.OrglAmt = .Item("OrglAmtDis")
          OrglCalc.Calc(1)
          .Item("BaseAmtDis") = OrglCalc.BaseAmt
        End With
      Case "BaseAmtDis"
        With _DataRow
          OrglCalc.BaseAmt = .Item("BaseAmtDis")
          OrglCalc.Calc(0)
          .Item("OrglAmtDis") = OrglCalc.OrglAmt
        End With
    End Select
    CalcTax(_DataRow, _Column)
  End Sub


  Public Sub CalcTax(_DataRow As DataRow, _Column As String)
    Select Case _Column
      Case "OrglAmtTax"
        OrglCalc.OrglAmt = _DataRow.Item("OrglAmtTax")
        OrglCalc.Calc(1)
        _DataRow.Item("BaseAmtTax") = OrglCalc.BaseAmt
      Case "BaseAmtTax"
        OrglCalc.BaseAmt = _DataRow.Item("BaseAmtTax")
        OrglCalc.Calc(0)
        _DataRow.Item("OrglAmtTax") = OrglCalc.OrglAmt
    End Select
    CalcEcs(_DataRow, _Column)
  End Sub

  Public Sub CalcEcs(_DataRow As DataRow, _Column As String)
    Select Case _Column
      Case "OrglAmtEcs"
        OrglCalc.OrglAmt = _DataRow.Item("OrglAmtEcs")
        OrglCalc.Calc(1)
        _DataRow.Item("BaseAmtEcs") = OrglCalc.BaseAmt
      Case "BaseAmtEcs"
        OrglCalc.BaseAmt = _DataRow.Item("BaseAmtEcs")
        OrglCalc.Calc(0)
        _DataRow.Item("OrglAmtEcs") = OrglCalc.OrglAmt
    End Select
    CalcVat(_DataRow, _Column)
  End Sub

  Private Sub CalcVat(_DataRow As DataRow, _Column As String)
    With VatCalc
      ' The pre-VAT base is always built from the base columns, for example 1000 − 50 + 20 + 0 =
      ' 970, but it is only used when the edited column is in the first case below.
      .AmtBefVat = _DataRow.Item("BaseAmt") - _DataRow.Item("BaseAmtDis") + _DataRow.Item("BaseAmtTax") + _DataRow.Item("BaseAmtEcs")
      .AmtVat = _DataRow.Item("BaseAmtVat")
      .AmtAftVat = _DataRow.Item("BaseAmtAftVat")
      .VatID = _DataRow.Item("VatID")
    End With

    Select Case _Column
      ' For edits upstream of VAT, VatCalc recomputes the VAT from the pre-VAT base and VatID, and
      ' the original-currency figures are then converted back from the base results. Editing a VAT
      ' amount directly skips VatCalc and only syncs its counterpart, so the typed value is kept.
      Case "InvQty", "CostUnit", "OrglAmt", "BaseAmt", "PercentDis", "OrglAmtDis", "BaseAmtDis", "OrglAmtTax", "BaseAmtTax", "OrglAmtEcs", "BaseAmtEcs", "VatID"
        VatCalc.VatCalc(True)
        With _DataRow
          .Item("BaseAmtBefVat") = VatCalc.AmtBefVat
          .Item("BaseAmtVat") = VatCalc.AmtVat

          OrglCalc.BaseAmt = .Item("BaseAmtBefVat")
          OrglCalc.Calc(0)
          .Item("OrglAmtBefVat") = OrglCalc.OrglAmt
          OrglCalc.BaseAmt = .Item("BaseAmtVat")
          OrglCalc.Calc(0)
          .Item("OrglAmtVat") = OrglCalc.OrglAmt
          CalcTotal(_DataRow)
        End With
      Case "OrglAmtVat"
        OrglCalc.OrglAmt = _DataRow.Item("OrglAmtVat")
        OrglCalc.Calc(1)
        _DataRow.Item("BaseAmtVat") = OrglCalc.BaseAmt
        CalcTotal(_DataRow)
      Case "BaseAmtVat"
        OrglCalc.BaseAmt = _DataRow.Item("BaseAmtVat")
        OrglCalc.Calc(0)
        _DataRow.Item("OrglAmtVat") = OrglCalc.OrglAmt
        CalcTotal(_DataRow)
    End Select
  End Sub

  Private Sub CalcTotal(_DataRow As DataRow)
    With _DataRow
      .Item("OrglAmtAftVat") = .Item("OrglAmtBefVat") + .Item("OrglAmtVat")
      .Item("BaseAmtAftVat") = .Item("BaseAmtBefVat") + .Item("BaseAmtVat")
    End With
  End Sub

#End Region

End Class
