' Splits a row's RQ quantity across the BA, PR, MR and OR columns, each held in two units, through
' one shared AP_QtyCalc helper. CalcRQ, CalcBA, CalcPR, CalcMR and CalcOR form a chain: each step
' points the helper's QtyUM1/QtyUM2 at its own pair and recalculates that pair when the edit
' concerns it. CalcBA, CalcPR and CalcMR then hand any unassigned UM1 quantity to the later
' stages, and each step calls the next one. Because those helper column names are shared state,
' every step sets them before using the helper. CalcQty2 recalculates all five pairs, treating
' each UM1 column as the edited one.
Option Compare Text

Imports Welvotro.CL
Imports Welvotro.SVR
Imports Welvotro.FR
Imports Welvotro.AP
Imports Welvotro.HR
Imports Welvotro.AD

''' <summary>
''' 数量计算
''' </summary>
Public Class MPP_Calc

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
    ''' 数量换算
    ''' </summary>
    Public Sub CalcQty2(ByVal _DataRow As DataRow)
        ' QtyUM3 is blanked only here, and no other method here sets it, so it stays blank for the
        ' later pairs and for later chain calls.
        Me.QtyCalc.QtyUM1 = "QtyRQUM1"
        Me.QtyCalc.QtyUM2 = "QtyRQUM2"
        Me.QtyCalc.QtyUM3 = ""
        Me.QtyCalc.CalcQty(_DataRow, "QtyRQUM1")
        Me.QtyCalc.QtyUM1 = "QtyBAUM1"
        Me.QtyCalc.QtyUM2 = "QtyBAUM2"
        Me.QtyCalc.CalcQty(_DataRow, "QtyBAUM1")
        Me.QtyCalc.QtyUM1 = "QtyPRUM1"
        Me.QtyCalc.QtyUM2 = "QtyPRUM2"
        Me.QtyCalc.CalcQty(_DataRow, "QtyPRUM1")
        Me.QtyCalc.QtyUM1 = "QtyMRUM1"
        Me.QtyCalc.QtyUM2 = "QtyMRUM2"
        Me.QtyCalc.CalcQty(_DataRow, "QtyMRUM1")
        Me.QtyCalc.QtyUM1 = "QtyORUM1"
        Me.QtyCalc.QtyUM2 = "QtyORUM2"
        Me.QtyCalc.CalcQty(_DataRow, "QtyORUM1")
    End Sub

    ''' <summary>
    ''' 数量计算
    ''' </summary>
    Public Sub CalcRQ(ByVal _DataRow As DataRow, ByVal _Column As String)
        Me.QtyCalc.QtyUM1 = "QtyRQUM1"
        Me.QtyCalc.QtyUM2 = "QtyRQUM2"
        Me.QtyCalc.CalcQty(_DataRow, _Column)
        ' Under Option Compare Text these matches ignore case. An RQ edit restarts BA as if
        ' QtyBAUM1 were edited, so the shortfall is redistributed.
        Select Case _Column
            Case "QtyRQUM1", "QtyRQUM2"
                'BA数量计算
                Call Me.CalcBA(_DataRow, "QtyBAUM1")
            Case Else
                'BA数量计算
                Call Me.CalcBA(_DataRow, _Column)
        End Select
    End Sub

    ''' <summary>
    ''' BA数量计算
    ''' </summary>
    Public Sub CalcBA(ByVal _DataRow As DataRow, ByVal _Column As String)
        Me.QtyCalc.QtyUM1 = "QtyBAUM1"
        Me.QtyCalc.QtyUM2 = "QtyBAUM2"
        If _Column = "QtyBAUM1" OrElse _Column = "QtyBAUM2" Then
            Me.QtyCalc.CalcQty(_DataRow, _Column)

            With _DataRow
                ' This is the shortfall after BA. For example, RQ 100 and BA 30 give 70, and with
                ' Purchase PR becomes 70 while MR and OR become 0. With no shortfall, all three
                ' are zeroed.
                Dim _Diff As Decimal = .Item("QtyRQUM1") - .Item("QtyBAUM1")
                If _Diff > 0 Then
                    Select Case .Item("iSplitMP")
                        Case enuSplitMP.Purchase
                            .Item("QtyPRUM1") = _Diff
                            .Item("QtyMRUM1") = 0
                            .Item("QtyORUM1") = 0
                        Case enuSplitMP.Machining
                            .Item("QtyPRUM1") = 0
                            .Item("QtyMRUM1") = _Diff
                            .Item("QtyORUM1") = 0
                        Case enuSplitMP.Outsourcing
                            .Item("QtyPRUM1") = 0
                            .Item("QtyMRUM1") = 0
                            .Item("QtyORUM1") = _Diff
                        Case Else
                            ' When no split mode matches, iItem 7 or 8 sends the shortfall to MR
                            ' and any other iItem sends it to PR.
                            If {7, 8}.Contains(CInt(.Item("iItem"))) Then
                                .Item("QtyPRUM1") = 0
                                .Item("QtyMRUM1") = _Diff
                            Else
                                .Item("QtyPRUM1") = _Diff
                                .Item("QtyMRUM1") = 0
                            End If
                            .Item("QtyORUM1") = 0
                    End Select
                Else
                    .Item("QtyPRUM1") = 0
                    .Item("QtyMRUM1") = 0
                    .Item("QtyORUM1") = 0
                End If
            End With
        End If
        ' Edits to RQ or BA continue as a QtyPRUM1 edit, so the PR step redistributes what
        ' remains.
        Select Case _Column
            Case "QtyRQUM1", "QtyRQUM2", "QtyBAUM1", "QtyBAUM2"
                Call Me.CalcPR(_DataRow, "QtyPRUM1")
            Case Else
                Call Me.CalcPR(_DataRow, _Column)
        End Select
    End Sub

    ''' <summary>
    ''' PR数量计算
    ''' </summary>
    Public Sub CalcPR(ByVal _DataRow As DataRow, ByVal _Column As String)
        Me.QtyCalc.QtyUM1 = "QtyPRUM1"
        Me.QtyCalc.QtyUM2 = "QtyPRUM2"
        If _Column = "QtyPRUM1" OrElse _Column = "QtyPRUM2" Then
            Me.QtyCalc.CalcQty(_DataRow, _Column)

            With _DataRow
                ' This is the shortfall after BA and PR. For example, 100 − 30 − 50 gives 20,
                ' which goes to OR for Outsourcing and to MR for every other mode, Purchase
                ' included.
                Dim _Diff As Decimal = .Item("QtyRQUM1") - .Item("QtyBAUM1") - .Item("QtyPRUM1")
                If _Diff > 0 Then
                    Select Case .Item("iSplitMP")
                        Case enuSplitMP.Outsourcing
                            .Item("QtyMRUM1") = 0
                            .Item("QtyORUM1") = _Diff
                        Case Else
                            .Item("QtyMRUM1") = _Diff
                            .Item("QtyORUM1") = 0
                    End Select
                Else
                    .Item("QtyMRUM1") = 0
                    .Item("QtyORUM1") = 0
                End If
            End With
        End If
        Select Case _Column
            Case "QtyRQUM1", "QtyRQUM2", "QtyBAUM1", "QtyBAUM2", "QtyPRUM1", "QtyPRUM2"
                Call Me.CalcMR(_DataRow, "QtyMRUM1")
            Case Else
                Call Me.CalcMR(_DataRow, _Column)
        End Select
    End Sub

    ''' <summary>
    ''' MR数量计算
    ''' </summary>
    Public Sub CalcMR(ByVal _DataRow As DataRow, ByVal _Column As String)
        Me.QtyCalc.QtyUM1 = "QtyMRUM1"
        Me.QtyCalc.QtyUM2 = "QtyMRUM2"
        If _Column = "QtyMRUM1" OrElse _Column = "QtyMRUM2" Then
            Me.QtyCalc.CalcQty(_DataRow, _Column)

            With _DataRow
                ' Whatever RQ leaves after BA, PR and MR goes to OR. For example, 100 − 30 − 50 −
                ' 15 leaves 5, and OR is 0 when nothing remains.
                Dim _Diff As Decimal = .Item("QtyRQUM1") - .Item("QtyBAUM1") - .Item("QtyPRUM1") - .Item("QtyMRUM1")
                If _Diff > 0 Then
                    .Item("QtyORUM1") = _Diff
                Else
                    .Item("QtyORUM1") = 0
                End If
            End With
        End If
        ' Every column from RQ through OR, the OR pair included, is forwarded as QtyORUM1. Other
        ' columns pass through unchanged.
        Select Case _Column
            Case "QtyRQUM1", "QtyRQUM2", "QtyBAUM1", "QtyBAUM2", "QtyPRUM1", "QtyPRUM2", "QtyMRUM1", "QtyMRUM2", "QtyORUM1", "QtyORUM2"
                Call Me.CalcOR(_DataRow, "QtyORUM1")
            Case Else
                Call Me.CalcOR(_DataRow, _Column)
        End Select
    End Sub

    ''' <summary>
    ''' OR数量计算
    ''' </summary>
    Public Sub CalcOR(ByVal _DataRow As DataRow, ByVal _Column As String)
        Me.QtyCalc.QtyUM1 = "QtyORUM1"
        Me.QtyCalc.QtyUM2 = "QtyORUM2"
        ' This is the last step, so no remainder is handed on and only the OR pair is
        ' recalculated.
        If _Column = "QtyORUM1" OrElse _Column = "QtyORUM2" Then
            Me.QtyCalc.CalcQty(_DataRow, _Column)
        End If
    End Sub

#End Region

End Class
