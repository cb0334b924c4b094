' Recalculates a DataRow's dependent quantity columns after the column named by _Column has
' changed. CalcQty starts a fixed chain: CalcER, then CalcOK, then CalcPS, then CalcDM, each step
' passing the same column name on to the next. A step rewrites its target column only when the
' changed column is one of its inputs, so a later step reads values already set by earlier ones.
Imports Welvotro.Libs
Public Class QC_Calc
    ''' <summary>
    ''' True only while CalcQty runs the chain; the Finally block resets it even if a step throws.
    ''' </summary>
    Public Property IsCalculating As Boolean = False

    Public Sub CalcQty(_Row As DataRow, _Column As String) ' Qty
        IsCalculating = True
        Try
            CalcER(_Row, _Column)
        Finally
            IsCalculating = False
        End Try
    End Sub

    Private Sub CalcER(_Row As DataRow, _Column As String) ' QtyUM1ER 
        Select Case _Column
            Case "QtyUM1RS", "QtyUM1CK"
                With _Row
                    ' Changing RS or CK resets ER to 0, so OK below becomes equal to CK.
                    .Item("QtyUM1ER") = 0
                End With
        End Select

        CalcOK(_Row, _Column)
    End Sub

    Private Sub CalcOK(_Row As DataRow, _Column As String) ' QtyUM1OK
        Select Case _Column
            Case "QtyUM1RS", "QtyUM1CK", "QtyUM1ER"
                With _Row
                    .Item("QtyUM1OK") = .Item("QtyUM1CK") - .Item("QtyUM1ER")
                End With
        End Select

        CalcPS(_Row, _Column)
    End Sub

    Private Sub CalcPS(_Row As DataRow, _Column As String) ' QtyUM1PS
        Select Case _Column
            Case "QtyUM1RS", "QtyUM1CK", "QtyUM1ER", "QtyUM1OK"
                With _Row
                    ' Example: CK=10, ER=2 gives OK=8; with RS=50, PS = 8/10*50 = 40. When CK is 0
                    ' or negative, PS copies RS, which avoids dividing by zero.
                    If .Item("QtyUM1CK") > 0 Then
                        .Item("QtyUM1PS") = .Item("QtyUM1OK") / .Item("QtyUM1CK") * .Item("QtyUM1RS")
                    Else
                        .Item("QtyUM1PS") = .Item("QtyUM1RS")
                    End If
                End With
        End Select

        CalcDM(_Row, _Column)
    End Sub

    Private Sub CalcDM(_Row As DataRow, _Column As String) ' QtyUM1DM
        Select Case _Column
            Case "QtyUM1RS", "QtyUM1CK", "QtyUM1ER", "QtyUM1OK", "QtyUM1PS"
            ' Any other column leaves DM untouched.
            Case Else
                Exit Sub
        End Select

        With _Row
            .Item("QtyUM1DM") = .Item("QtyUM1PS")
        End With
    End Sub
End Class
