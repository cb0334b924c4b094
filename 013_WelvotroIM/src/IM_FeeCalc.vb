' Keeps FeeQty, FeeUnit and FeeAmt of a row consistent after one of them changes, with
' IsCalculating raised while the row is written.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs

Public Class IM_FeeCalc
    Public Property IsCalculating As Boolean = False
    '----------------------------------------------------------------------------------------------
    Sub CalcAmt(_DataRow As DataRow, _Column As String)
        IsCalculating = True
        Try
        With _DataRow
            Select Case _Column
                Case "FeeQty", "FeeUnit"
                    !FeeAmt = JS_Round(!FeeQty * !FeeUnit, 0)
                Case "FeeAmt"
                    ' A zero quantity gives a unit of 0 instead of dividing. Otherwise FeeAmt 10
                    ' over FeeQty 3 gives 3.3333 at 4 decimals.
                    If !FeeQty = 0 Then
                        !FeeUnit = 0
                    Else
                        !FeeUnit = JS_Round(!FeeAmt / !FeeQty, 4)
                    End If
            End Select
        End With
        Finally
        IsCalculating = False
        End Try
    End Sub
End Class
