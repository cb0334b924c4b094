' Recalculates the money columns of one DataRow after a single column changes, running a chain of
' stages: quantity, amount, discount, tax, Ecs, VAT and totals. Each stage acts only when the
' column name belongs to it and then hands the same name to the next stage, so one entry call can
' update every later column. OrglCalc is shared mutable state: each step sets OrglAmt and calls
' Calc(1) to read BaseAmt, or sets BaseAmt and calls Calc(0) to read OrglAmt. Option Compare Text
' makes the Select Case matches on column names case-insensitive.
Option Compare Text

Imports Welvotro.Libs

Public Class PM_Calc
    Public Property IsCalculating As Boolean = False
    Public Property OrglCalc As New Welvotro.AP.AP_clsOrglCalc
    Public Property VatCalc As New Welvotro.AP.AP_clsVatCalc
    ''' <summary>
    ''' Holds the row's quantity column names; the UM3 name is set by the constructor.
    ''' </summary>
    Private Property QtyCalc As New Welvotro.AP.AP_QtyCalc
    ''' <summary>
    ''' When isUM3 is False, QtyUM3 is left as an empty name rather than "QtyUM3".
    ''' </summary>
    Sub New(isUM3 As Boolean)
        IsCalculating = False

        QtyCalc = New Welvotro.AP.AP_QtyCalc With {
            .QtyUM = "QtyUM",
            .QtyUM1 = "QtyUM1",
            .QtyUM2 = "QtyUM2"
        }

        If isUM3 Then
            QtyCalc.QtyUM3 = "QtyUM3"
        Else
            QtyCalc.QtyUM3 = ""
        End If

    End Sub
    ''' <summary>
    ''' Unit and quantity edits go to QtyCalc; with isCalcAmt, the amount is then rebuilt as if
    ''' CostUM had changed, giving OrglAmt = QtyUM × CostUM. Any other column enters the chain at
    ''' CalcAmt.
    ''' </summary>
    Public Sub CalcQty(ByVal row As DataRow, ByVal col As String, ByVal isCalcAmt As Boolean)
        Select Case col
            Case "UMID", "QtyUM", "QtyUM1", "QtyUM2", "QtyUM3"
                QtyCalc.CalcQty(row, col)

                If Not isCalcAmt Then Exit Sub
                CalcAmt(row, "CostUM")
            Case Else
                CalcAmt(row, col)
        End Select
    End Sub
    ''' <summary>
    ''' Derives the unit cost back from an edited amount, for example OrglAmt 150 with QtyUM 3 gives
    ''' CostUM 50. A zero quantity leaves CostUM unchanged instead of dividing by zero. The result
    ''' is not rounded.
    ''' </summary>
    Private Sub CalcUnit(ByVal row As DataRow, ByVal col As String)
        Select Case col
            Case "OrglAmt"
                With row
                    If .Item("QtyUM") = 0 Then Exit Sub
                    .Item("CostUM") = .Item("OrglAmt") / .Item("QtyUM")
                End With
        End Select
    End Sub
    Public Sub CalcAmt(ByVal row As DataRow, ByVal col As String)
        Select Case col
            ' VND amounts are rounded to whole units, other currencies to DecOrgl places; for
            ' example 3 × 12,500 VND gives OrglAmt 37,500, which is then converted to BaseAmt.
            Case "QtyUM", "CostUM"
                With row
                    ' String.Equals is ordinal and case-sensitive, so Option Compare Text does not
                    ' apply here. The call throws if OrglID is Nothing.
                    If OrglCalc.OrglID.Equals("VND") Then
                        .Item("OrglAmt") = JS_Funs.JS_Round(.Item("QtyUM") * .Item("CostUM"), 0)
                    Else
                        .Item("OrglAmt") = JS_Funs.JS_Round(.Item("QtyUM") * .Item("CostUM"), JS_Common.JS_SetupAP.DecOrgl)
                    End If
                    OrglCalc.OrglAmt = .Item("OrglAmt")
                    OrglCalc.Calc(1)
                    .Item("BaseAmt") = OrglCalc.BaseAmt
                End With
            ' An edited original amount is rounded and converted, then drives CostUM instead of
            ' being driven by it.
            Case "OrglAmt"
                With row
                    If OrglCalc.OrglID.Equals("VND") Then
                        .Item("OrglAmt") = JS_Funs.JS_Round(.Item("OrglAmt"), 0)
                    Else
                        .Item("OrglAmt") = JS_Funs.JS_Round(.Item("OrglAmt"), JS_Common.JS_SetupAP.DecOrgl)
                    End If
                    OrglCalc.OrglAmt = .Item("OrglAmt")
                    OrglCalc.Calc(1)
                    .Item("BaseAmt") = OrglCalc.BaseAmt
                End With
                CalcUnit(row, "OrglAmt")
            ' An edited base amount is converted to OrglAmt with no rounding step in this method.
            Case "BaseAmt"
                With row
                    OrglCalc.BaseAmt = .Item("BaseAmt")
                    OrglCalc.Calc(0)
                    .Item("OrglAmt") = OrglCalc.OrglAmt
                End With
                CalcUnit(row, "OrglAmt")
        End Select

        ' Runs for every column, including ones no case above matched, so the later stages still
        ' see the change.
        CalcDis(row, col)
    End Sub
    Private Sub CalcDis(ByVal row As DataRow, ByVal col As String)
        Select Case col
            ' When the amount side changes, the percentage drives the discount: OrglAmt 1,000,000
            ' VND at PercentDis 5 gives OrglAmtDis 50,000.
            Case "QtyUM", "CostUM", "OrglAmt", "BaseAmt", "PercentDis"
                With row
                    If OrglCalc.OrglID.Equals("VND") Then
                        .Item("OrglAmtDis") = JS_Funs.JS_Round(.Item("OrglAmt") * .Item("PercentDis") / 100, 0)
                    Else
                        .Item("OrglAmtDis") = JS_Funs.JS_Round(.Item("OrglAmt") * .Item("PercentDis") / 100, JS_Common.JS_SetupAP.DecOrgl)
                    End If
                    OrglCalc.OrglAmt = .Item("OrglAmtDis")
                    OrglCalc.Calc(1)
                    .Item("BaseAmtDis") = OrglCalc.BaseAmt
                End With
            Case "OrglAmtDis"
                With row
                    If OrglCalc.OrglID.Equals("VND") Then
                        .Item("OrglAmtDis") = JS_Funs.JS_Round(.Item("OrglAmtDis"), 0)
                    Else
                        .Item("OrglAmtDis") = JS_Funs.JS_Round(.Item("OrglAmtDis"), JS_Common.JS_SetupAP.DecOrgl)
                    End If

                    ' An edited discount amount drives the percentage instead; a zero OrglAmt sets
                    ' PercentDis to 0 to avoid dividing by zero.
                    If .Item("OrglAmt") <> 0 Then
                        .Item("PercentDis") = .Item("OrglAmtDis") / .Item("OrglAmt") * 100
                    Else
                        .Item("PercentDis") = 0
                    End If
                    OrglCalc.OrglAmt = .Item("OrglAmtDis")
                    OrglCalc.Calc(1)
                    .Item("BaseAmtDis") = OrglCalc.BaseAmt
                End With

            ' An edited base discount is converted back to original currency, and the percentage
            ' is then rederived from it.
            Case "BaseAmtDis"
                With row
                    OrglCalc.BaseAmt = .Item("BaseAmtDis")
                    OrglCalc.Calc(0)
                    .Item("OrglAmtDis") = OrglCalc.OrglAmt
                    If .Item("OrglAmt") <> 0 Then
                        .Item("PercentDis") = .Item("OrglAmtDis") / .Item("OrglAmt") * 100
                    Else
                        .Item("PercentDis") = 0
                    End If
                End With
        End Select

        CalcTax(row, col)
    End Sub
    ''' <summary>
    ''' Tax amounts are typed in directly with no rate; this stage only rounds them and converts
    ''' between currencies.
    ''' </summary>
    Public Sub CalcTax(ByVal row As DataRow, ByVal col As String)
        Select Case col
            Case "OrglAmtTax"
                If OrglCalc.OrglID.Equals("VND") Then
                    row.Item("OrglAmtTax") = JS_Funs.JS_Round(row.Item("OrglAmtTax"), 0)
                Else
                    row.Item("OrglAmtTax") = JS_Funs.JS_Round(row.Item("OrglAmtTax"), JS_Common.JS_SetupAP.DecOrgl)
                End If
                OrglCalc.OrglAmt = row.Item("OrglAmtTax")
                OrglCalc.Calc(1)
                row.Item("BaseAmtTax") = OrglCalc.BaseAmt
            Case "BaseAmtTax"
                OrglCalc.BaseAmt = row.Item("BaseAmtTax")
                OrglCalc.Calc(0)
                row.Item("OrglAmtTax") = OrglCalc.OrglAmt
        End Select

        CalcEcs(row, col)
    End Sub
    ''' <summary>
    ''' Follows the same rounding and conversion pattern as CalcTax, for the Ecs columns.
    ''' </summary>
    Public Sub CalcEcs(ByVal row As DataRow, ByVal col As String)
        Select Case col
            Case "OrglAmtEcs"
                If OrglCalc.OrglID.Equals("VND") Then
                    row.Item("OrglAmtEcs") = JS_Funs.JS_Round(row.Item("OrglAmtEcs"), 0)
                Else
                    row.Item("OrglAmtEcs") = JS_Funs.JS_Round(row.Item("OrglAmtEcs"), JS_Common.JS_SetupAP.DecOrgl)
                End If
                OrglCalc.OrglAmt = row.Item("OrglAmtEcs")
                OrglCalc.Calc(1)
                row.Item("BaseAmtEcs") = OrglCalc.BaseAmt
            Case "BaseAmtEcs"
                OrglCalc.BaseAmt = row.Item("BaseAmtEcs")
                OrglCalc.Calc(0)
                row.Item("OrglAmtEcs") = OrglCalc.OrglAmt
        End Select

        CalcVat(row, col)
    End Sub
    Private Sub CalcVat(ByVal row As DataRow, ByVal col As String)
        With VatCalc
            ' VatCalc is loaded from the base-currency columns on every call, even for columns the
            ' Select below ignores. For example, 1,000,000 − 50,000 + 20,000 + 0 gives 970,000.
            .AmtBefVat = row.Item("BaseAmt") - row.Item("BaseAmtDis") + row.Item("BaseAmtTax") + row.Item("BaseAmtEcs")
            .AmtVat = row.Item("BaseAmtVat")
            .AmtAftVat = row.Item("BaseAmtAftVat")
            .VatID = row.Item("VatID")
        End With

        Select Case col
            Case "QtyUM", "CostUM", "OrglAmt", "BaseAmt", "PercentDis", "OrglAmtDis", "BaseAmtDis", "OrglAmtTax", "BaseAmtTax", "OrglAmtEcs", "BaseAmtEcs", "VatID"
                ' VatCalc computes the before-VAT and VAT amounts, and both are written back to
                ' the base columns.
                VatCalc.VatCalc(True)
                row.Item("BaseAmtBefVat") = VatCalc.AmtBefVat
                row.Item("BaseAmtVat") = VatCalc.AmtVat
                ' With no VAT rate, or when IsAftVat is False, the original before-VAT amount is
                ' summed from the original columns. Otherwise it is converted from the
                ' BaseAmtBefVat that VatCalc returned.
                If VatCalc.VatPer = 0 OrElse Not VatCalc.IsAftVat Then
                    row.Item("OrglAmtBefVat") = row.Item("OrglAmt") - row.Item("OrglAmtDis") + row.Item("OrglAmtTax") + row.Item("OrglAmtEcs")
                Else
                    OrglCalc.BaseAmt = row.Item("BaseAmtBefVat")
                    OrglCalc.Calc(0)
                    row.Item("OrglAmtBefVat") = OrglCalc.OrglAmt
                End If
                ' The VAT in original currency is always converted from base here, never
                ' recomputed from a rate.
                OrglCalc.BaseAmt = row.Item("BaseAmtVat")
                OrglCalc.Calc(0)
                row.Item("OrglAmtVat") = OrglCalc.OrglAmt
                CalcTotal(row)
            ' A manually edited VAT amount updates only its base counterpart and the totals; the
            ' before-VAT columns are left alone.
            Case "OrglAmtVat"
                If OrglCalc.OrglID.Equals("VND") Then
                    row.Item("OrglAmtVat") = JS_Funs.JS_Round(row.Item("OrglAmtVat"), 0)
                Else
                    row.Item("OrglAmtVat") = JS_Funs.JS_Round(row.Item("OrglAmtVat"), JS_Common.JS_SetupAP.DecOrgl)
                End If
                OrglCalc.OrglAmt = row.Item("OrglAmtVat")
                OrglCalc.Calc(1)
                row.Item("BaseAmtVat") = OrglCalc.BaseAmt
                CalcTotal(row)
            Case "BaseAmtVat"
                OrglCalc.BaseAmt = row.Item("BaseAmtVat")
                OrglCalc.Calc(0)
                row.Item("OrglAmtVat") = OrglCalc.OrglAmt
                CalcTotal(row)
        End Select
    End Sub
    ''' <summary>
    ''' In each currency, the after-VAT total is before-VAT plus VAT: 970,000 + 97,000 gives
    ''' 1,067,000.
    ''' </summary>
    Private Sub CalcTotal(ByVal row As DataRow)
        With row
            .Item("OrglAmtAftVat") = .Item("OrglAmtBefVat") + .Item("OrglAmtVat")
            .Item("BaseAmtAftVat") = .Item("BaseAmtBefVat") + .Item("BaseAmtVat")
        End With
    End Sub
End Class
