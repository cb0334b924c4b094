' Keeps the quantity, unit cost, pre-tax amount, tax and total of one purchase line row consistent
' after a single column is edited. CalcQty is the entry point: it either converts units through
' QtyCalc or goes straight to CalcAmt, which derives amount or cost, then CalcVat and CalcTotal.
' The shared VatCalc is reloaded from the row on each pass. Option Compare Text makes every
' column-name match in the Select Case blocks case-insensitive.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AP

Public Class OM_Calc
    Public Property IsCalculating As Boolean = False
    Public Property OrglCalc As AP_clsOrglCalc = New AP_clsOrglCalc
    Public Property VatCalc As AP_clsVatCalc = New AP_clsVatCalc
    Private Property QtyCalc As AP_QtyCalc = New AP_QtyCalc

    ''' <summary>
    ''' Sets the column names QtyCalc reads and writes; the third unit column is named only when
    ''' _IsUM3 is True and is otherwise left blank.
    ''' </summary>
    Public Sub New(ByVal _IsUM3 As Boolean)
        With QtyCalc
            .QtyUM = "QtyUM" : .QtyUM1 = "QtyUM1" : .QtyUM2 = "QtyUM2"
        End With

        If _IsUM3 Then
            QtyCalc.QtyUM3 = "QtyUM3"
        Else
            QtyCalc.QtyUM3 = ""
        End If
    End Sub

    ''' <summary>數量計算</summary>
    Public Sub CalcQty(ByVal _DataRow As DataRow, ByVal _Column As String)
        Select Case _Column
            Case "UMID", "QtyUM", "QtyUM1", "QtyUM2", "QtyUM3"
                QtyCalc.CalcQty(_DataRow, _Column)
                ' After unit conversion, passing "CostOM" makes CalcAmt rebuild AmtBefVat from
                ' QtyUM × CostOM and then redo tax and total.
                CalcAmt(_DataRow, "CostOM")
            Case Else
                CalcAmt(_DataRow, _Column)
        End Select
    End Sub

    ''' <summary>單價計算</summary>
    Private Sub CalcCost(ByVal _DataRow As DataRow, ByVal _Column As String)
        Select Case _Column
            Case "AmtBefVat"
                With _DataRow
                    ' A zero quantity leaves CostOM unchanged instead of dividing by zero.
                    If .Item("QtyUM") = 0 Then Exit Sub
                    .Item("CostOM") = JS_Funs.JS_Round(.Item("AmtBefVat") / .Item("QtyUM"), JS_Common.JS_SetupAP.DecUnit)
                End With
        End Select
    End Sub

    ''' <summary>金額計算</summary>
    Public Sub CalcAmt(ByVal _DataRow As DataRow, ByVal _Column As String)
        Select Case _Column
            Case "QtyUM", "CostOM"
                With _DataRow
                    ' Rounded to 0 decimals, e.g. 3 × 12.5 = 37.5 before rounding.
                    .Item("AmtBefVat") = JS_Funs.JS_Round(.Item("QtyUM") * .Item("CostOM"), 0)
                End With
            Case "AmtBefVat"
                CalcCost(_DataRow, _Column)
        End Select

        ' Runs for every column, but CalcVat only acts on the columns it lists.
        CalcVat(_DataRow, _Column)
    End Sub

    ''' <summary>稅額計算</summary>
    Private Sub CalcVat(ByVal _DataRow As DataRow, ByVal _Column As String)
        With VatCalc
            ' VatCalc is a shared instance, so it is refilled from this row before every
            ' calculation.
            .AmtBefVat = _DataRow("AmtBefVat")
            .AmtVat = _DataRow("AmtOfVat")
            .AmtAftVat = _DataRow("AmtAftVat")
            .VatID = _DataRow("VatID")
        End With
        Select Case _Column
            Case "QtyUM", "CostOM", "AmtBefVat", "VatID"
                VatCalc.VatCalc(True)
                ' AmtAftVat is not copied back here; CalcTotal rebuilds it from the two stored
                ' amounts.
                _DataRow("AmtBefVat") = VatCalc.AmtBefVat
                _DataRow("AmtOfVat") = VatCalc.AmtVat
                CalcTotal(_DataRow)
            ' A manually edited tax amount is kept and only the total is re-summed.
            Case "AmtOfVat"
                CalcTotal(_DataRow)
        End Select
    End Sub

    ''' <summary>總額計算</summary>
    Private Sub CalcTotal(ByVal _DataRow As DataRow)
        With _DataRow
            .Item("AmtAftVat") = .Item("AmtBefVat") + .Item("AmtOfVat")
        End With
    End Sub


End Class
