' Keeps a row's two amount pairs (OrglAmt1/BaseAmt1 and OrglAmt2/BaseAmt2) and their totals
' consistent when one field is edited, handing each conversion to the shared OrglCalc object and
' the VAT split to VatCalc. CalcAmt1 and CalcAmt2 convert the edited side of their pair, then both
' end in CalcAmt, which sums the base amounts and derives the total OrglAmt. CalcVat rewrites the
' split from the VAT calculator and passes the VAT part through CalcAmt2. Callers must set the
' class-level currency and rate properties before any call. Option Compare Text makes the Select
' Case column matches case-insensitive.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.Libs.JS_Funs

Public Class CB_Calc
    Public Property IsCalculating As Boolean = False
    Public Property OrglCalc As New AP_clsOrglCalc
    Public Property VatCalc As New AP_clsVatCalc
    ''' <summary>
    ''' OrglID and OrglRate are the class-level currency and rate used for the second pair and the
    ''' total, while the first pair is converted with the row's own OrglID and OrglRate.
    ''' </summary>
    Public Property OrglID As String
    Public Property OrglRate As Decimal
    Public Property OrglAmt As Decimal
    Public Property BaseAmt As Decimal

    Public Sub CalcAmt1(_DataRow As DataRow, _Column As String)
        With OrglCalc
            .OrglID = _DataRow("OrglID")
            .OrglRate = _DataRow("OrglRate")
            .OrglAmt = _DataRow("OrglAmt1")
            .BaseAmt = _DataRow("BaseAmt1")
        End With

        ' Any other column name skips conversion, and the call only refreshes the totals.
        Select Case _Column
            Case "OrglAmt1"
                With OrglCalc
                    .Calc(1)
                    _DataRow("BaseAmt1") = .BaseAmt

                    ' Only when the row currency is not VND and matches the class currency is the
                    ' base recomputed at the class rate, with the difference pushed into BaseAmt2.
                    ' For example, 110 against a BaseAmt1 of 100 gives 10. .Equals stays
                    ' case-sensitive despite Option Compare Text.
                    If Not .OrglID.Equals("VND") AndAlso .OrglID.Equals(OrglID) Then
                        With OrglCalc
                            .OrglID = OrglID
                            .OrglRate = OrglRate
                            .OrglAmt = _DataRow("OrglAmt1")
                            .BaseAmt = _DataRow("BaseAmt1")
                            .Calc(1)
                        End With

                        _DataRow("BaseAmt2") = (.BaseAmt - _DataRow("BaseAmt1"))

                        CalcAmt2(_DataRow, "BaseAmt2")
                    End If
                End With

            Case "BaseAmt1"
                With OrglCalc
                    .Calc(0)
                    _DataRow("OrglAmt1") = .OrglAmt
                End With
        End Select


        CalcAmt(_DataRow)
    End Sub

    Public Sub CalcAmt2(_DataRow As DataRow, _Column As String)
        With OrglCalc
            .OrglID = OrglID
            .OrglRate = OrglRate
            .OrglAmt = _DataRow("OrglAmt2")
            .BaseAmt = _DataRow("BaseAmt2")
        End With

        Select Case _Column
            Case "OrglAmt2"
                With OrglCalc
                    .Calc(1)
                    _DataRow("BaseAmt2") = .BaseAmt
                End With

            Case "BaseAmt2"
                With OrglCalc
                    .Calc(0)
                    _DataRow("OrglAmt2") = .OrglAmt
                End With
        End Select

        CalcAmt(_DataRow)
    End Sub

    Public Sub CalcAmt(_DataRow As DataRow)
        _DataRow("BaseAmt") = (_DataRow("BaseAmt1") + _DataRow("BaseAmt2"))

        ' The test reads the class properties, not the row, so its outcome depends on what the
        ' caller set before the call.
        If OrglAmt = 0 AndAlso OrglRate = 1 AndAlso BaseAmt <> 0 Then
            _DataRow("OrglAmt") = 0
        Else
            With OrglCalc
                .OrglID = OrglID
                .OrglRate = OrglRate
                .OrglAmt = _DataRow("OrglAmt")
                .BaseAmt = _DataRow("BaseAmt")
                .Calc(0)
                _DataRow("OrglAmt") = .OrglAmt
            End With
        End If
    End Sub

    Public Sub CalcVat(_Row As DataRow, _ColName As String)
        If JS_IsNull(_Row("VatID"), "").Equals("") Then Return

        ' _VatCalc is the backing field of the VatCalc property.
        With _VatCalc
            .AmtBefVat = _Row("BaseAmt1")
            .AmtVat = _Row("BaseAmt2")
            .AmtAftVat = _Row("BaseAmt")
            .VatID = _Row("VatID")
        End With

        Select Case _ColName
            Case "VatID", "OrglAmt1", "BaseAmt1"
                'Action_Type VatID, OrglAmt1, BaseAmt1
                _VatCalc.VatCalc(True)
                _Row("BaseAmt1") = _VatCalc.AmtBefVat
                ' The VAT amount goes into BaseAmt2, and CalcAmt2 converts it into OrglAmt2.
                _Row("OrglAmt2") = _VatCalc.AmtVat
                _Row("BaseAmt2") = _VatCalc.AmtVat
                _Row("BaseAmt") = _VatCalc.AmtAftVat
                CalcAmt2(_Row, "BaseAmt2")
            Case "OrglAmt2", "BaseAmt2"
                '    Neu go vat truc tiep lai, ma OrglID khac VND thi no khong tu dong tinh duoc,
                '    ma chi dien OrglAmt roi tu dong tra ket qua VatAmt la 0 mat roi. vi vay o buoi nay ko can kiem tra VATID phai = "" nua
                'Action_Type OrglAmt2, BaseAmt2
                _VatCalc.VatCalc(0)
                ' OrglAmt2 is seeded from BaseAmt2, and CalcAmt2 then recomputes it from BaseAmt2.
                _Row("OrglAmt2") = _Row("BaseAmt2")
                _Row("BaseAmt") = _VatCalc.AmtAftVat
                CalcAmt2(_Row, "BaseAmt2")
        End Select


        CalcAmt(_Row)
    End Sub

End Class
