' Keeps a fee row's quantity, unit price and amount in step after one of them is edited, with
' IsCalculating set to True while the row is being written.
Option Compare Text

Imports Welvotro.Libs

Public Class OM_FeeCalc
    Public Property IsCalculating As Boolean = False

    ''' <summary>總額計算</summary>
    Public Sub CalcAmt(ByVal _DataRow As DataRow, ByVal _Column As String)
        IsCalculating = True

        Select Case _Column
            Case "FeeQty", "FeeUnit"
                With _DataRow
                    .Item("FeeAmt") = JS_Funs.JS_Round(.Item("FeeQty") * .Item("FeeUnit"), 0)
                End With
            Case "FeeAmt"
                With _DataRow
                    ' A zero quantity sets FeeUnit to 0 rather than dividing.
                    If .Item("FeeQty") = 0 Then
                        .Item("FeeUnit") = 0
                    Else
                        ' Rounded to 4 decimals, e.g. 100 / 3 gives 33.3333.
                        .Item("FeeUnit") = JS_Funs.JS_Round(.Item("FeeAmt") / .Item("FeeQty"), 4)
                    End If
                End With
        End Select

        IsCalculating = False
    End Sub

End Class
