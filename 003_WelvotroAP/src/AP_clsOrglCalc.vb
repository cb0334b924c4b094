' Keeps OrglAmt, BaseAmt and OrglRate consistent: the caller sets OrglID and two of the values,
' then Calc derives the third according to iCalc. For any OrglID other than "VND", Calc first
' calls DataGet to read IsMultiply from CL_tblForgList. IsMultiply decides whether BaseAmt =
' OrglAmt * OrglRate or OrglAmt = BaseAmt * OrglRate. Rounding places come from JS_SetupAP
' (DecOrgl for OrglAmt, DecRate for OrglRate), and BaseAmt is rounded to whole units.
Imports Welvotro.Libs

Public Class AP_clsOrglCalc
    Public Property OrglID As String
    Public Property OrglRate As Decimal
    Public Property OrglAmt As Decimal
    Public Property BaseAmt As Decimal
    ''' <summary>
    ''' True means BaseAmt is OrglAmt times OrglRate, and False inverts the relation; only DataGet
    ''' sets it.
    ''' </summary>
    Private Property IsMultiply As Boolean
    Private Property DecOrgl As Byte

    Private Sub DataGet()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT IsMultiply FROM CL_tblForgList WHERE (ForgID=@ForgID)"
            .SqlParaClear()
            .SqlParaAdd("@ForgID", OrglID)
            Dim Table As DataTable = .ReturnDataTable
            If Not Table Is Nothing AndAlso Table.Rows.Count > 0 Then
                IsMultiply = Table.Rows(0)("IsMultiply")
            Else
                ' A missing row or a null table falls back to multiply mode.
                IsMultiply = True
            End If
        End With
    End Sub

    Public Sub Calc(ByVal iCalc As Byte) 'iCalc : 0->Calc OrglAmt, 1->Calc BaseAmt, 2->Calc OrglRate
        DecOrgl = JS_Common.JS_SetupAP.DecOrgl
        ' VND is fixed at rate 1 with zero decimals, so the amounts are copied across and rounded
        ' to whole units; any iCalc other than 1 recomputes OrglAmt here.
        If OrglID.Equals("VND") Then
            OrglRate = 1
            DecOrgl = 0
            If iCalc = 1 Then
                BaseAmt = Math.Round(OrglAmt, 0)
            Else
                OrglAmt = Math.Round(BaseAmt, 0)
            End If
        Else
            Call DataGet()
            ' Keeps the divisions below off zero or negative rates. Example: multiply mode,
            ' BaseAmt 230000, OrglRate 23000 and DecOrgl 2 give OrglAmt 10.00.
            If OrglRate <= 0 Then OrglRate = 1
            If iCalc = 0 Then
                If IsMultiply = True Then
                    OrglAmt = JS_Round(BaseAmt / OrglRate, DecOrgl)
                Else
                    OrglAmt = JS_Round(BaseAmt * OrglRate, DecOrgl)
                End If
            ElseIf iCalc = 1 Then
                If IsMultiply = True Then
                    BaseAmt = JS_Round(OrglAmt * OrglRate, 0)
                Else
                    BaseAmt = JS_Round(OrglAmt / OrglRate, 0)
                End If
            ElseIf iCalc = 2 Then
                If IsMultiply = True Then
                    ' A zero divisor leaves no rate to derive, so the rate resets to 1 rather than
                    ' dividing by zero.
                    If OrglAmt <> 0 Then
                        OrglRate = JS_Round(BaseAmt / OrglAmt, JS_Common.JS_SetupAP.DecRate)
                    Else
                        OrglRate = 1
                    End If
                Else
                    If BaseAmt <> 0 Then
                        OrglRate = JS_Round(OrglAmt / BaseAmt, JS_Common.JS_SetupAP.DecRate)
                    Else
                        OrglRate = 1
                    End If
                End If
            End If
        End If
    End Sub

End Class
