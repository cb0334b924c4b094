' Binds a shared quantity-conversion helper to this row layout's column names in the constructor,
' then forwards quantity, amount and unit recalculation for a row to it.
#Region " 引用 "

Imports Welvotro.CL
Imports Welvotro.AP

#End Region

''' <summary>
''' 数量计算
''' </summary>
Public Class IM_Calc

#Region " 属性 "

    ''' <summary>
    ''' 数量换算
    ''' </summary>
    Public Property QtyCalc As New Welvotro.AP.AP_QtyCalc

#End Region

#Region " 方法 "

    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New()
        With Me.QtyCalc
            .QtyUM1 = "QtyUM1"
            .QtyUM2 = "QtyUM2"
            .QtyUM3 = "QtyUM3"

            .CostUM1 = "CostUM1"
            .CostUM2 = "CostUM2"

            .CostAmt = "CostAmt"
        End With
    End Sub

    ''' <summary>
    ''' 计算数量
    ''' </summary>
    Public Sub CalcQty(ByVal _DataRow As DataRow, ByVal _Column As String)
        ' An error skips the remaining steps and lands on L0, so IsCalculating is cleared on
        ' success and failure alike, and the error never reaches the caller.
        On Error GoTo L0
        '数量
        Me.QtyCalc.CalcQty(_DataRow, _Column)
        '金额
        Me.QtyCalc.CalcAmt(_DataRow, _Column)
L0:     Me.QtyCalc.IsCalculating = False
    End Sub

    ''' <summary>
    ''' 换算
    ''' </summary>
    Public Sub CalcUnit(ByVal _DataRow As DataRow, ByVal _Column As String)
        Me.QtyCalc.CalcUnit(_DataRow, _Column)
    End Sub

#End Region

End Class
