' Wraps one AP_QtyCalc instance, pointing it at the QtyUM1/QtyUM2/QtyUM3, CostUM1/CostUM2 and
' CostAmt columns of the row and forwarding row changes to it. Each entry point sets those column
' names again, passes in the current IsCalculating value, runs the calculation and then resets the
' flag on both objects.
Imports Welvotro.AP

Public Class IM_Calc
    Public Property IsCalculating As Boolean = False
    '----------------------------------------------------------------------------------------------
    Private Property QtyCalc As New AP_QtyCalc
    Public Sub New()
        With QtyCalc
            .QtyUM1 = "QtyUM1" : .QtyUM2 = "QtyUM2" : .QtyUM3 = "QtyUM3"
            .CostUM1 = "CostUM1" : .CostUM2 = "CostUM2" : .CostAmt = "CostAmt"
        End With
    End Sub
    ''' <summary>
    ''' Runs the quantity step and then the amount step on the same row. An error in either jumps
    ''' straight to L0, so the amount step is skipped but the flag is still cleared.
    ''' </summary>
    Sub CalcQty(row As DataRow, col As String)
        On Error GoTo L0
        With QtyCalc
            .QtyUM1 = "QtyUM1" : .QtyUM2 = "QtyUM2" : .QtyUM3 = "QtyUM3"
            .CostUM1 = "CostUM1" : .CostUM2 = "CostUM2" : .CostAmt = "CostAmt"
            '-----------------------------------------------------------------------------------
            .IsCalculating = IsCalculating
            .CalcQty(row, col)
            .CalcAmt(row, col)
        End With
        '-----------------------------------------------------------------------------------
L0:     IsCalculating = False : QtyCalc.IsCalculating = IsCalculating
    End Sub
    Sub CalcAmt(row As DataRow, col As String)
        On Error GoTo L0
        With QtyCalc
            .QtyUM1 = "QtyUM1" : .QtyUM2 = "QtyUM2" : .QtyUM3 = "QtyUM3"
            .CostUM1 = "CostUM1" : .CostUM2 = "CostUM2" : .CostAmt = "CostAmt"
            '-----------------------------------------------------------------------------------
            .IsCalculating = IsCalculating
            .CalcAmt(row, col)
        End With
        '-----------------------------------------------------------------------------------
L0:     IsCalculating = False : QtyCalc.IsCalculating = IsCalculating
    End Sub
End Class
