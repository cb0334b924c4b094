' Computes the before-VAT, VAT and after-VAT amounts of one line. Callers set the amounts and
' VatID, then call VatCalc. With _IsCalc, VatCalc has DataGet look up the rate and mode, then
' derives the other two amounts from AmtBefVat. Without it, VatCalc only totals the given amounts.
Imports Welvotro.Libs

Public Class AP_clsVatCalc
    Public Property AmtBefVat As Decimal = 0
    Public Property AmtVat As Decimal = 0
    Public Property AmtAftVat As Decimal = 0
    Public Property VatID As String = ""
    Public Property VatPer As Decimal = 0
    Public Property IsAftVat As Boolean = False

    ''' <summary>
    ''' Sets VatPer and IsAftVat from the first JS_dtVat row whose VatID matches. With no match they
    ''' fall back to 0 and False, so the line is then taxed at zero.
    ''' </summary>
    Private Sub DataGet()
        ' CL_cmbVatList is constructed only while JS_dtVat is still Nothing, before the query
        ' reads it.
        If JS_dtVat Is Nothing Then
            Dim cmb As New CL.CL_cmbVatList
        End If
        Dim tmp = From row In JS_dtVat
                  Let VatID = row.Field(Of String)("VatID")
                  Let VatPer = row.Field(Of Decimal)("VatPer")
                  Let IsAftVat = row.Field(Of Boolean)("IsAftVat")
                  Where VatID.Equals(Me.VatID)
                  Select VatID = row.Field(Of String)("VatID"), VatPer = row.Field(Of Decimal)("VatPer"), IsAftVat = row.Field(Of Boolean)("IsAftVat")
        If tmp.Count > 0 Then
            VatPer = tmp(0).VatPer
            IsAftVat = tmp(0).IsAftVat
        Else
            VatPer = 0
            IsAftVat = False
        End If
    End Sub

    Public Sub VatCalc(ByVal _IsCalc As Boolean)
        '金额四舍五入
        AmtBefVat = JS_Round(AmtBefVat, 0)
        AmtVat = JS_Round(AmtVat, 0)
        AmtAftVat = JS_Round(AmtAftVat, 0)

        If _IsCalc Then
            DataGet()
            ' In after-VAT mode, AmtBefVat holds the gross input. For example, 110 at 10% gives
            ' AmtAftVat 110, AmtBefVat 110/110*100 = 100 and AmtVat 10.
            If IsAftVat Then
                AmtAftVat = AmtBefVat
                AmtBefVat = AmtAftVat / (100 + VatPer) * 100
                AmtBefVat = JS_Round(AmtBefVat, 0)
                AmtVat = AmtAftVat - AmtBefVat
                AmtVat = JS_Round(AmtVat, 0)
            Else
                ' For example, 100 at 10% gives AmtVat 10 and AmtAftVat 110.
                AmtVat = AmtBefVat * VatPer / 100
                AmtVat = JS_Round(AmtVat, 0)
                AmtAftVat = AmtBefVat + AmtVat
            End If

            'is merge vat
            If JS_SetupAP.IsMergeVat Then
                ' The VAT is folded into the base, so 100 + 10 becomes AmtBefVat 110, AmtVat 0 and
                ' AmtAftVat 110.
                AmtBefVat = AmtBefVat + AmtVat
                AmtBefVat = JS_Round(AmtBefVat, 0)
                AmtVat = 0
                AmtAftVat = AmtBefVat + AmtVat
            End If
        Else
            ' When _IsCalc is false, the rate lookup is skipped and the caller's rounded AmtVat is
            ' kept.
            AmtAftVat = AmtBefVat + AmtVat
        End If
    End Sub


End Class
