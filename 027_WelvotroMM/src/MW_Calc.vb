' Maps a quantity entered in a chosen unit onto three unit columns through a shared AP_QtyCalc
' helper bound to QtyUM1–QtyUM3. A UMID or QtyUM edit copies QtyUM into the column whose UMIDn
' equals UMID and then calls the helper for that column. Edits to a unit column go straight to the
' helper.
Option Compare Text

#Region " 引用 "

Imports Welvotro.CL
Imports Welvotro.SVR
Imports Welvotro.FR
Imports Welvotro.AP

#End Region

''' <summary>
''' 数量计算
''' </summary>
Public Class MW_Calc

#Region " 字段和属性 "

    ''' <summary>
    ''' 正在处理中
    ''' </summary>
    Public Property IsCalculating As Boolean = False

    ''' <summary>
    ''' 数量换算
    ''' </summary>
    Private Property QtyCalc As New Welvotro.AP.AP_QtyCalc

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
        End With
    End Sub

    ''' <summary>
    ''' 数量计算
    ''' </summary>
    Public Sub CalcQty(ByVal _DataRow As DataRow, ByVal _Column As String)
        Select Case _Column
            Case "UMID", "QtyUM"
                With _DataRow
                    ' Zeroing first clears values left from a previous unit. If UMID matches none
                    ' of UMID1–UMID3, all three stay 0 and the helper is not called.
                    .Item("QtyUM1") = 0
                    .Item("QtyUM2") = 0
                    .Item("QtyUM3") = 0
                    'QtyUM1
                    If .Item("UMID").Equals(.Item("UMID1")) Then
                        .Item("QtyUM1") = .Item("QtyUM")
                        Call Me.QtyCalc.CalcQty(_DataRow, "QtyUM1")
                    ElseIf .Item("UMID").Equals(.Item("UMID2")) Then
                        .Item("QtyUM2") = .Item("QtyUM")
                        Call Me.QtyCalc.CalcQty(_DataRow, "QtyUM2")
                    ElseIf .Item("UMID").Equals(.Item("UMID3")) Then
                        .Item("QtyUM3") = .Item("QtyUM")
                        Call Me.QtyCalc.CalcQty(_DataRow, "QtyUM3")
                    End If
                End With
            Case "QtyUM1", "QtyUM2", "QtyUM3"
                Call Me.QtyCalc.CalcQty(_DataRow, _Column)
        End Select
    End Sub

#End Region

End Class
