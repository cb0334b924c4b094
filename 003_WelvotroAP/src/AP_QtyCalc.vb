' Keeps the quantity and cost columns of one DataRow consistent across a reference unit and up to
' three alternate units after one of those columns is edited. CalcQty rounds the edited quantity
' and derives the other quantities from the row's UMID, Factor and iDec columns, calling itself
' with the unit column it resolved to. CalcAmt recomputes CostAmt from a quantity and its unit
' cost, then hands off to CalcCost, which divides CostAmt by the other units' quantities to get
' their unit costs. CalcUnit converts a unit cost between units 1 and 2. The column-name
' properties tell every method which columns to touch, and Option Compare Text makes the Select
' Case matching on those names case-insensitive.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.SVR

''' <summary>
''' Besides the configurable columns, the row must carry UMID, UMID1, UMID2, UMID3, Factor, Factor1,
''' Factor3 and iDecUM through iDecUM3, read by name. From the code, Factor is reference units per
''' unit 1, Factor1 is unit 2 per unit 1, and Factor3 is unit 3 per unit 1.
''' </summary>
Public Class AP_QtyCalc
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Each Calc method sets this to True on entry and back to False in its Finally block, so it is
    ''' also cleared after an early Return or a logged exception.
    ''' </summary>
    Public Property IsCalculating As Boolean = False

    ''' <summary>
    ''' These properties hold column names, not values. An empty name marks the column as absent,
    ''' and every write to QtyUM or QtyUM3 is guarded by an Equals("") check.
    ''' </summary>
    Public Property QtyUM As String = ""
    Public Property QtyUM1 As String = "QtyUM1"
    Public Property QtyUM2 As String = "QtyUM2"
    Public Property QtyUM3 As String = ""

    Public Property CostUM1 As String = "CostUM1"
    Public Property CostUM2 As String = "CostUM2"
    Public Property CostUM3 As String = ""

    Public Property CostAmt As String = "CostAmt"

#Region "數量欄位"
    ''' <summary>
    ''' col names the column the user changed. Only quantity columns are handled here; any other
    ''' name falls through both Select blocks and nothing changes.
    ''' </summary>
    Public Sub CalcQty(row As DataRow, col As String)
        Me.IsCalculating = True
        Try
            Select Case col
                Case QtyUM, QtyUM1, QtyUM2, QtyUM3
                    With row
                        ' A zero in any quantity column clears all the quantity columns. Because
                        ' the Return sits inside Try, Finally still resets IsCalculating.
                        If .Item(col) = 0 Then
                            .Item(QtyUM1) = 0
                            .Item(QtyUM2) = 0
                            If Me.QtyUM.Equals("") = False Then .Item(Me.QtyUM) = 0
                            If Me.QtyUM3.Equals("") = False Then .Item(Me.QtyUM3) = 0
                            Return
                        End If
                    End With
            End Select

            Select Case col
                Case QtyUM
                    With row
                        ' If UMID matches one of the three units, the value is copied into that
                        ' unit's column and the recursive call fills in the rest. The recursion
                        ' goes only one level, because the QtyUM1/2/3 branches write QtyUM
                        ' directly instead of calling back.
                        .Item(QtyUM) = JS_Round(CDec(.Item(QtyUM)), .Item("iDecUM"))
                        If .Item("UMID1").Equals(.Item("UMID")) Then
                            .Item(QtyUM1) = .Item(QtyUM)
                            CalcQty(row, QtyUM1)
                        ElseIf .Item("UMID2").Equals(.Item("UMID")) Then
                            .Item(QtyUM2) = .Item(QtyUM)
                            ' Clearing QtyUM1 forces the QtyUM2 branch to rebuild it from QtyUM2 /
                            ' Factor1, because that branch only recomputes QtyUM1 when it is zero
                            ' or shares unit 2's UMID.
                            .Item(QtyUM1) = 0
                            CalcQty(row, QtyUM2)
                        ElseIf Me.QtyUM3.Equals("") = False AndAlso .Item("UMID3").Equals(.Item("UMID")) Then
                            .Item(QtyUM3) = .Item(QtyUM)
                            .Item(QtyUM1) = 0
                            .Item(QtyUM2) = 0
                            CalcQty(row, QtyUM3)
                        ' A non-zero QtyUM1 is left alone when the unit matches none of the
                        ' others. Example: QtyUM=12, Factor=12, iDecUM1=0 gives QtyUM1=1. If
                        ' Factor is 0 or less, QtyUM1 becomes 0, and the recursive call then takes
                        ' the zero branch and clears QtyUM too.
                        ElseIf .Item(QtyUM1) = 0 Then
                            If .Item("Factor") > 0 Then
                                .Item(QtyUM1) = JS_Round(CDec(.Item(QtyUM) / .Item("Factor")), .Item("iDecUM1"))
                            Else
                                .Item(QtyUM1) = 0
                            End If
                            CalcQty(row, QtyUM1)
                        End If
                    End With

                Case QtyUM1
                    With row
                        .Item(QtyUM1) = JS_Round(CDec(.Item(QtyUM1)), .Item("iDecUM1"))
                        ' Unit 2 is copied when it shares unit 1's UMID and is otherwise scaled.
                        ' Example: QtyUM1=2, Factor1=12, iDecUM2=0 gives QtyUM2=24.
                        If .Item("UMID2").Equals(.Item("UMID1")) Then
                            .Item(QtyUM2) = .Item(QtyUM1)
                        Else
                            .Item(QtyUM2) = JS_Round(CDec(.Item(QtyUM1) * .Item("Factor1")), .Item("iDecUM2"))
                        End If
                        If Me.QtyUM3.Equals("") = False Then
                            If .Item("UMID3").Equals(.Item("UMID1")) Then
                                .Item(QtyUM3) = .Item(QtyUM1)
                            Else
                                .Item(QtyUM3) = JS_Round(CDec(.Item(QtyUM1) * .Item("Factor3")), .Item("iDecUM3"))
                            End If
                        End If

                        ' QtyUM follows whichever unit column shares its UMID. Only when none does
                        ' and QtyUM is still zero is it computed as QtyUM1 * Factor; an existing
                        ' non-zero value is kept.
                        If QtyUM.Equals("") = False Then
                            If .Item("UMID").Equals(.Item("UMID1")) Then
                                .Item(QtyUM) = .Item(QtyUM1)
                            ElseIf .Item("UMID").Equals(.Item("UMID2")) Then
                                .Item(QtyUM) = .Item(QtyUM2)
                            ElseIf Me.QtyUM3.Equals("") = False AndAlso .Item("UMID").Equals(.Item("UMID3")) Then
                                .Item(QtyUM) = .Item(QtyUM3)
                            ElseIf .Item(QtyUM) = 0 Then
                                .Item(QtyUM) = JS_Round(CDec(.Item(QtyUM1) * .Item("Factor")), .Item("iDecUM"))
                            End If
                        End If
                    End With
                Case QtyUM2
                    With row
                        .Item(QtyUM2) = JS_Round(CDec(.Item(QtyUM2)), .Item("iDecUM2"))
                        ' QtyUM1 is only rebuilt when it is empty or the same unit as unit 2.
                        ' Otherwise the user's unit 1 figure stands and unit 2 changes
                        ' independently.
                        If .Item(QtyUM1) = 0 OrElse .Item("UMID1").Equals(.Item("UMID2")) Then
                            If .Item("Factor1") > 0 Then
                                .Item(QtyUM1) = JS_Round(CDec(.Item(QtyUM2) / .Item("Factor1")), .Item("iDecUM1"))
                            Else
                                .Item(QtyUM1) = 0
                            End If
                        End If

                        If Me.QtyUM3.Equals("") = False Then
                            If .Item("UMID3").Equals(.Item("UMID2")) Then
                                .Item(QtyUM3) = .Item(QtyUM2)
                            Else
                                ' When unit 3 differs from unit 2, it is scaled from QtyUM1, not
                                ' QtyUM2, so it reflects whatever QtyUM1 holds after the step
                                ' above.
                                .Item(QtyUM3) = JS_Round(CDec(.Item(QtyUM1) * .Item("Factor3")), .Item("iDecUM3"))
                            End If
                        End If

                        If QtyUM.Equals("") = False Then
                            If .Item("UMID").Equals(.Item("UMID1")) Then
                                .Item(QtyUM) = .Item(QtyUM1)
                            ElseIf .Item("UMID").Equals(.Item("UMID2")) Then
                                .Item(QtyUM) = .Item(QtyUM2)
                            ElseIf QtyUM3.Equals("") = False AndAlso .Item("UMID").Equals(.Item("UMID3")) Then
                                .Item(QtyUM) = .Item(QtyUM3)
                            ElseIf .Item(QtyUM) = 0 Then
                                .Item(QtyUM) = JS_Round(CDec(.Item(QtyUM1) * .Item("Factor")), .Item("iDecUM"))
                            End If
                        End If

                    End With
                Case QtyUM3
                    If Me.QtyUM3.Equals("") = False Then
                        With row
                            .Item(QtyUM3) = JS_Round(CDec(.Item(QtyUM3)), .Item("iDecUM3"))
                            ' With a non-zero QtyUM1, editing unit 3 does not rescale units 1 or
                            ' 2. Only the same-UMID copies below apply.
                            If .Item(QtyUM1) = 0 Then
                                If .Item("Factor3") > 0 Then
                                    .Item(QtyUM1) = JS_Round(CDec(.Item(QtyUM3) / .Item("Factor3")), .Item("iDecUM1"))
                                Else
                                    .Item(QtyUM1) = 0
                                End If
                                .Item(QtyUM2) = JS_Round(CDec(.Item(QtyUM1) * .Item("Factor1")), .Item("iDecUM2"))
                                If Me.QtyUM.Equals("") = False Then
                                    If .Item("UMID").Equals(.Item("UMID1")) Then
                                        .Item(QtyUM) = .Item(QtyUM1)
                                    ElseIf .Item(QtyUM) = 0 Then
                                        .Item(QtyUM) = JS_Round(CDec(.Item(QtyUM1) * .Item("Factor")), .Item("iDecUM"))
                                    End If
                                End If
                            End If
                            ' These copies run after the derivation above, so a column that shares
                            ' unit 3's UMID ends up holding QtyUM3 exactly.
                            If .Item("UMID2").Equals(.Item("UMID3")) Then
                                .Item(QtyUM2) = .Item(QtyUM3)
                            End If
                            If .Item("UMID1").Equals(.Item("UMID3")) Then
                                .Item(QtyUM1) = .Item(QtyUM3)
                            End If

                            If Me.QtyUM.Equals("") = False Then
                                If .Item("UMID").Equals(.Item("UMID1")) Then
                                    .Item(QtyUM) = .Item(QtyUM1)
                                ElseIf .Item("UMID").Equals(.Item("UMID2")) Then
                                    .Item(QtyUM) = .Item(QtyUM2)
                                ElseIf .Item("UMID").Equals(.Item("UMID3")) Then
                                    .Item(QtyUM) = .Item(QtyUM3)
                                ElseIf .Item(QtyUM) = 0 Then
                                    .Item(QtyUM) = JS_Round(CDec(.Item(QtyUM1) * .Item("Factor")), .Item("iDecUM"))
                                End If
                            End If

                        End With
                    End If
            End Select
        Catch ex As Exception
            ' Errors, for example a non-numeric cell in CDec or late-bound arithmetic, are only
            ' logged. Columns written before the failure keep their new values.
            JS_LogText(ex.Message)
        Finally
            Me.IsCalculating = False
        End Try
    End Sub
#End Region

#Region "金額欄位"

    ''' <summary>
    ''' CostAmt is the line total, rounded to whole units. Example: QtyUM1=2, CostUM1=150 gives
    ''' CostAmt=300. The follow-up CalcCost then gives CostUM2 = 300 / 24 = 12.5 when QtyUM2 is 24.
    ''' </summary>
    Public Sub CalcAmt(row As DataRow, col As String)
        Me.IsCalculating = True
        Try
            Select Case col
                Case QtyUM1, CostUM1
                    ' If the cost column for this unit is not configured, the method returns
                    ' without touching CostAmt or the other costs.
                    If Me.CostUM1.Equals("") = True Then Return
                    With row
                        .Item(CostAmt) = JS_Round(CDec(.Item(QtyUM1) * .Item(CostUM1)), 0)
                    End With
                    CalcCost(row, col)
                Case QtyUM2, CostUM2
                    If Me.CostUM2.Equals("") = True Then Return
                    With row
                        .Item(CostAmt) = JS_Round(CDec(.Item(QtyUM2) * .Item(CostUM2)), 0)
                    End With
                    CalcCost(row, col)
                Case QtyUM3, CostUM3
                    If Me.CostUM3.Equals("") = True Then Return
                    With row
                        .Item(CostAmt) = JS_Round(CDec(.Item(QtyUM3) * .Item(CostUM3)), 0)
                    End With
                    CalcCost(row, col)
                ' An edited total is spread back by calling CalcCost once per cost column. Each
                ' call fills the cost columns other than its own, so together they refresh all
                ' configured unit costs from the new CostAmt.
                Case CostAmt
                    CalcCost(row, CostUM1)
                    CalcCost(row, CostUM2)
                    CalcCost(row, CostUM3)
            End Select
        Catch ex As Exception
            JS_LogText(ex.Message)
        Finally
            Me.IsCalculating = False
        End Try
    End Sub
    Public Sub CalcCost(row As DataRow, col As String)
        Me.IsCalculating = True
        Try
            Select Case col
                Case QtyUM1, CostUM1
                    With row
                        ' Each zero-quantity guard prevents a division by zero. Because it
                        ' returns, it also skips the later unit in the same case: here a zero
                        ' QtyUM2 leaves CostUM3 unchanged even if QtyUM3 is non-zero.
                        If Me.CostUM2.Equals("") Then Return
                        If .Item(QtyUM2) = 0 Then Return
                        ' Unit costs are kept to 4 decimals, while CostAmt is rounded to 0
                        ' decimals in CalcAmt.
                        .Item(CostUM2) = JS_Round(CDec(.Item(CostAmt) / .Item(QtyUM2)), 4)

                        If Me.CostUM3.Equals("") Then Return
                        If .Item(QtyUM3) = 0 Then Return
                        .Item(CostUM3) = JS_Round(CDec(.Item(CostAmt) / .Item(QtyUM3)), 4)
                    End With
                Case QtyUM2, CostUM2
                    With row
                        If .Item(QtyUM1) = 0 Then Return
                        .Item(CostUM1) = JS_Round(CDec(.Item(CostAmt) / .Item(QtyUM1)), 4)

                        If Me.CostUM3.Equals("") Then Return
                        If .Item(QtyUM3) = 0 Then Return
                        .Item(CostUM3) = JS_Round(CDec(.Item(CostAmt) / .Item(QtyUM3)), 4)
                    End With
                Case QtyUM3, CostUM3
                    With row
                        If .Item(QtyUM1) = 0 Then Return
                        .Item(CostUM1) = JS_Round(CDec(.Item(CostAmt) / .Item(QtyUM1)), 4)

                        If Me.CostUM2.Equals("") Then Return
                        If .Item(QtyUM2) = 0 Then Return
                        .Item(CostUM2) = JS_Round(CDec(.Item(CostAmt) / .Item(QtyUM2)), 4)
                    End With
            End Select
        Catch ex As Exception
            JS_LogText(ex.Message)
        Finally
            Me.IsCalculating = False
        End Try
    End Sub
#End Region

#Region "單位成本"
    ''' <summary>
    ''' This method converts a unit cost between units 1 and 2 through Factor1 only. It leaves
    ''' CostAmt, unit 3 and the quantities unchanged, and ignores other column names.
    ''' </summary>
    Public Sub CalcUnit(row As DataRow, col As String)
        Me.IsCalculating = True
        Try
            Select Case col
                Case CostUM1
                    With row
                        ' The Factor1 = 0 check guards only the division. The CostUM2 branch
                        ' multiplies and needs no such check.
                        If .Item("Factor1") = 0 Then Return
                        If Me.CostUM1.Equals("") Then Return
                        If Me.CostUM2.Equals("") Then Return
                        ' Example: CostUM1=150 with Factor1=12 gives CostUM2=12.5. Going the other
                        ' way, CostUM2=12.5 gives CostUM1=150.
                        .Item(CostUM2) = JS_Round(CDec(.Item(CostUM1) / .Item("Factor1")), 4)
                    End With
                Case CostUM2
                    With row
                        If Me.CostUM1.Equals("") Then Return
                        If Me.CostUM2.Equals("") Then Return
                        .Item(CostUM1) = JS_Round(CDec(.Item(CostUM2) * .Item("Factor1")), 4)
                    End With
            End Select
        Catch ex As Exception
            JS_LogText(ex.Message)
        Finally
            Me.IsCalculating = False
        End Try
    End Sub

#End Region

End Class
