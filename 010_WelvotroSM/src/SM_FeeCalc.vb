' Keeps a row's per-kilogram fee and total fee consistent by recomputing one from the other and
' QtyKG. IsCalculating is True while this runs. Option Compare Text makes the column-name match
' ignore case.
Option Compare Text

Imports Welvotro.Libs

Public Class SM_FeeCalc
    Public Property IsCalculating As Boolean = False

    Public Sub CalcAmt(row As DataRow, colName As String)
        IsCalculating = True
        Select Case colName
            Case "FeeKG"
                With row
                    .Item("FeeAmt") = JS_Round(.Item("QtyKG") * .Item("FeeKG"), 0)
                End With
            Case "FeeAmt"
                With row
                    If .Item("QtyKG") = 0 Then
                        .Item("FeeKG") = 0
                    Else
                        ' Example: FeeAmt 100 and QtyKG 3 give FeeKG 33.3333.
                        .Item("FeeKG") = JS_Round(.Item("FeeAmt") / .Item("QtyKG"), 4)
                    End If
                End With
        End Select
        IsCalculating = False
    End Sub
End Class
