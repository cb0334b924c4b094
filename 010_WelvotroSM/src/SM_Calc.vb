' Works out one document line held in a DataRow: quantities, amounts in the original currency and
' in base currency, discount, VAT and totals, plus a separate commission calculation. CalcQty or
' CalcAmt is the entry point; each stage chooses its case by the name of the edited column, writes
' the columns derived from it, then passes the same name on, in the order CalcAmt, CalcDis,
' CalcVat, CalcTotal. All stages share one OrglCalc: a step sets OrglAmt and calls Calc(1) to read
' BaseAmt, or sets BaseAmt and calls Calc(0) to read OrglAmt. OrglCalc and VatCalc must be set up
' before any call. SM_ComCalc derives commission amount, unit rates and percent from whichever one
' was edited.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs

Public Class SM_Calc

#Region "Properties"
    Private _TransID As String
    ''' <summary>
    ''' Setting TransID also decides whether CalcCost does anything: blank cost column names turn
    ''' cost tracking off.
    ''' </summary>
    Public Property TransID As String
        Get
            Return _TransID
        End Get
        Set(value As String)
            _TransID = value
            With QtyCalc
                ' Array Contains uses the default string equality, so this match is exact and
                ' case-sensitive despite Option Compare Text; Nothing falls to the Else branch.
                If {"SQ", "SO", "SV"}.Contains(value) Then
                    .CostUM1 = ""
                    .CostUM2 = ""
                    .CostAmt = ""
                Else
                    .CostUM1 = "CostUM1"
                    .CostUM2 = "CostUM2"
                    .CostAmt = "CostAmt"
                End If
            End With
        End Set
    End Property
    Public Property IsCalculating As Boolean
    Public Property OrglCalc As New AP_clsOrglCalc
    Public Property VatCalc As New AP_clsVatCalc
#End Region

#Region "Fields"
    ''' <summary>
    ''' Holds the row's column names: the quantity names are fixed in New, and the cost names are
    ''' set by TransID.
    ''' </summary>
    Private Property QtyCalc As New AP_QtyCalc
#End Region

#Region "Constructer"
    Public Sub New()
        _IsCalculating = False
        With QtyCalc
            .QtyUM = "QtyUM"
            .QtyUM1 = "QtyUM1"
            .QtyUM2 = "QtyUM2"
            .QtyUM3 = "QtyUM3"
        End With
        ' TransID's setter sets the cost columns; with no TransID yet, cost is tracked.
        TransID = Nothing
    End Sub
#End Region

#Region "Method"
    ''' <summary>
    ''' Tính tiền hàng nguyên tệ, quy đổi gốc, theo dõi giá vốn theo số lượng tồn kho
    ''' </summary>
    Public Sub CalcQty(ByVal row As DataRow, ByVal colName As String)
        Select Case colName
            ' A change to a unit or quantity first updates the other quantity columns, then
            ' reprices as if QtyUM had been edited, then updates cost using the original column
            ' name.
            Case "UMID", "QtyUM", "QtyUM1", "QtyUM2", "QtyUM3"
                QtyCalc.CalcQty(row, colName)
                Me.CalcAmt(row, "QtyUM")
                Me.CalcCost(row, colName)
            ' Any other column, such as UnitUM or a discount, enters the amount chain directly.
            Case Else
                CalcAmt(row, colName)
        End Select
    End Sub

    ''' <summary>
    ''' Tính đơn giá nhập xuất
    ''' </summary>
    Private Sub CalcUnit(ByVal row As DataRow, ByVal colName As String)
        ' Derives UnitUM back from an amount that was edited. When QtyUM is zero, UnitUM is left
        ' unchanged. Example: OrglAmt 150 and QtyUM 3 give UnitUM 50.
        Select Case colName
            Case "OrglAmt"
                With row
                    If .Item("QtyUM") = 0 Then Return
                    .Item("UnitUM") = .Item("OrglAmt") / .Item("QtyUM")
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Tính tiền hàng trước Vat
    ''' </summary>
    Public Sub CalcAmt(ByVal row As DataRow, ByVal colName As String)
        Select Case colName

            Case "QtyUM", "UnitUM"
                With row
                    ' VND amounts round to whole units and other currencies round to DecOrgl
                    ' decimals. The same rule repeats in each stage below.
                    If Me.OrglCalc.OrglID.Equals("VND") Then .Item("OrglAmt") = JS_Round(.Item("QtyUM") * .Item("UnitUM"), 0)
                    If Not Me.OrglCalc.OrglID.Equals("VND") Then .Item("OrglAmt") = JS_Round(.Item("QtyUM") * .Item("UnitUM"), JS_Common.JS_SetupAP.DecOrgl)
                    ' OrglAmt is passed through OrglCalc so that BaseAmt is always recomputed from
                    ' the rounded original amount.
                    Me.OrglCalc.OrglAmt = .Item("OrglAmt")
                    Me.OrglCalc.Calc(1)
                    .Item("BaseAmt") = Me.OrglCalc.BaseAmt
                End With

            Case "OrglAmt"
                With row
                    If Me.OrglCalc.OrglID.Equals("VND") Then .Item("OrglAmt") = JS_Round(.Item("OrglAmt"), 0)
                    If Not Me.OrglCalc.OrglID.Equals("VND") Then .Item("OrglAmt") = JS_Round(.Item("OrglAmt"), JS_Common.JS_SetupAP.DecOrgl)
                    Me.OrglCalc.OrglAmt = CType(.Item("OrglAmt"), Decimal)
                    Me.OrglCalc.Calc(1)
                    .Item("BaseAmt") = Me.OrglCalc.BaseAmt
                End With
                CalcUnit(row, "OrglAmt")
            ' A typed BaseAmt is kept as entered, not rounded, and the original amount is
            ' converted back from it.
            Case "BaseAmt"
                With row
                    Me.OrglCalc.BaseAmt = CType(.Item("BaseAmt"), Decimal)
                    Me.OrglCalc.Calc(0)
                    .Item("OrglAmt") = Me.OrglCalc.OrglAmt
                End With
                CalcUnit(row, "OrglAmt")
        End Select
        ' Every call reaches the discount stage, even for columns matched by no case above, so the
        ' later stages still run.
        CalcDis(row, colName)
    End Sub

    ''' <summary>
    ''' Tính tiền hàng trước thuế, chiết khấu của tiền hàng
    ''' </summary>
    Private Sub CalcDis(ByVal row As DataRow, ByVal colName As String)
        Select Case colName
            Case "QtyUM", "UnitUM", "OrglAmt", "BaseAmt", "PercentDis"
                With row
                    ' The discount follows the amount. Example: OrglAmt 1,000,000 VND at
                    ' PercentDis 5 gives OrglAmtDis 50,000, which is then converted to BaseAmtDis.
                    If Me.OrglCalc.OrglID.Equals("VND") Then .Item("OrglAmtDis") = JS_Round(.Item("OrglAmt") * .Item("PercentDis") / 100, 0)
                    If Not Me.OrglCalc.OrglID.Equals("VND") Then .Item("OrglAmtDis") = JS_Round(.Item("OrglAmt") * .Item("PercentDis") / 100, JS_Common.JS_SetupAP.DecOrgl)
                    Me.OrglCalc.OrglAmt = CType(.Item("OrglAmtDis"), Decimal)
                    Me.OrglCalc.Calc(1)
                    .Item("BaseAmtDis") = Me.OrglCalc.BaseAmt
                End With

            Case "OrglAmtDis"
                With row
                    If Me.OrglCalc.OrglID.Equals("VND") Then .Item("OrglAmtDis") = JS_Round(.Item("OrglAmtDis"), 0)
                    If Not Me.OrglCalc.OrglID.Equals("VND") Then .Item("OrglAmtDis") = JS_Round(.Item("OrglAmtDis"), JS_Common.JS_SetupAP.DecOrgl)
                    ' An edited discount amount rewrites the percent; a zero OrglAmt gives 0%
                    ' instead of dividing by zero.
                    If .Item("OrglAmt") <> 0 Then
                        .Item("PercentDis") = .Item("OrglAmtDis") / .Item("OrglAmt") * 100
                    Else
                        .Item("PercentDis") = 0
                    End If
                    Me.OrglCalc.OrglAmt = CType(.Item("OrglAmtDis"), Decimal)
                    Me.OrglCalc.Calc(1)
                    .Item("BaseAmtDis") = Me.OrglCalc.BaseAmt
                End With

            Case "BaseAmtDis"
                With row
                    ' The percent here comes from the base-currency ratio, while OrglAmtDis is
                    ' converted back through OrglCalc.
                    Me.OrglCalc.BaseAmt = CType(.Item("BaseAmtDis"), Decimal)
                    Me.OrglCalc.Calc(0)
                    If .Item("BaseAmt") <> 0 Then
                        .Item("PercentDis") = .Item("BaseAmtDis") / .Item("BaseAmt") * 100
                    Else
                        .Item("PercentDis") = 0
                    End If
                    .Item("OrglAmtDis") = Me.OrglCalc.OrglAmt
                End With
        End Select
        CalcVat(row, colName)
    End Sub

    ''' <summary>
    ''' Tính tiền thuế
    ''' </summary>
    Private Sub CalcVat(ByVal row As DataRow, ByVal colName As String)
        ' VatCalc is reloaded from the row on every call, so amount before VAT is always base
        ' amount minus base discount.
        With Me.VatCalc
            .AmtBefVat = row.Item("BaseAmt") - row.Item("BaseAmtDis")
            .AmtVat = row.Item("BaseAmtVat")
            .AmtAftVat = row.Item("BaseAmtAftVat")
            .VatID = row.Item("VatID")
        End With

        Select Case colName
            ' Each edit upstream of VAT, and a change of VatID, reruns the full VAT calculation.
            Case "QtyUM", "UnitUM", "OrglAmt", "BaseAmt", "PercentDis", "OrglAmtDis", "BaseAmtDis", "VatID"
                Me.VatCalc.VatCalc(True)
                row.Item("BaseAmtBefVat") = Me.VatCalc.AmtBefVat
                row.Item("BaseAmtVat") = Me.VatCalc.AmtVat
                ' Without VAT, or when IsAftVat is False, the original amount before VAT is plain
                ' amount minus discount. Otherwise it is converted from the base amount that
                ' VatCalc produced.
                If Me.VatCalc.VatPer = 0 OrElse Me.VatCalc.IsAftVat = False Then
                    row.Item("OrglAmtBefVat") = row.Item("OrglAmt") - row.Item("OrglAmtDis")
                Else
                    Me.OrglCalc.BaseAmt = row.Item("BaseAmtBefVat")
                    Me.OrglCalc.Calc(0)
                    row.Item("OrglAmtBefVat") = Me.OrglCalc.OrglAmt
                End If
                ' The VAT amount in the original currency is always converted from the base VAT
                ' amount, not computed on its own.
                Me.OrglCalc.BaseAmt = row.Item("BaseAmtVat")
                Me.OrglCalc.Calc(0)
                row.Item("OrglAmtVat") = Me.OrglCalc.OrglAmt
                CalcTotal(row)

            ' A typed VAT amount is rounded and converted to base. The amounts before VAT stay as
            ' they are, and only the totals change.
            Case "OrglAmtVat"
                If Me.OrglCalc.OrglID.Equals("VND") Then row.Item("OrglAmtVat") = JS_Round(row.Item("OrglAmtVat"), 0)
                If Not Me.OrglCalc.OrglID.Equals("VND") Then row.Item("OrglAmtVat") = JS_Round(row.Item("OrglAmtVat"), JS_Common.JS_SetupAP.DecOrgl)
                Me.OrglCalc.OrglAmt = row.Item("OrglAmtVat")
                Me.OrglCalc.Calc(1)
                row.Item("BaseAmtVat") = Me.OrglCalc.BaseAmt
                CalcTotal(row)

            Case "BaseAmtVat"
                Me.OrglCalc.BaseAmt = row.Item("BaseAmtVat")
                Me.OrglCalc.Calc(0)
                row.Item("OrglAmtVat") = Me.OrglCalc.OrglAmt
                CalcTotal(row)

        End Select
    End Sub

    ''' <summary>
    ''' Totals are sums of the before-VAT and VAT columns in each currency, so those columns must be
    ''' final before this runs.
    ''' </summary>
    Private Sub CalcTotal(ByVal row As DataRow)
        With row
            .Item("OrglAmtAftVat") = .Item("OrglAmtBefVat") + .Item("OrglAmtVat")
            .Item("BaseAmtAftVat") = .Item("BaseAmtBefVat") + .Item("BaseAmtVat")
        End With
    End Sub

    ''' <summary>
    ''' Tính theo số lượng tồn kho
    ''' </summary>
    Public Sub CalcCost(ByVal row As DataRow, ByVal colName As String)
        ' Cost is skipped when TransID blanked the cost column names; Equals here is an exact
        ' comparison.
        If Me.QtyCalc.CostAmt.Equals("") Then Exit Sub
        Me.QtyCalc.CalcAmt(row, colName)
    End Sub

#End Region

End Class

#Region "Hoa hồng"

''' <summary>
''' Commission for a line, kept consistent across ComAmt, the rates per QtyUM1 and QtyUM2, and
''' PerCom as a share of BaseAmt.
''' </summary>
Public Class SM_ComCalc

#Region "Properties"
    Public Property IsCalculating As Boolean
#End Region

#Region "Constructor"
    Sub New()
        _IsCalculating = False
    End Sub
#End Region

#Region "Method"
    ''' <summary>
    ''' Tính đơn giá Hoa hồng
    ''' </summary>
    Private Sub CalcUnit(ByVal row As DataRow, ByVal colName As String)
        ' Editing one unit rate recomputes the other one from ComAmt. Example: ComAmt 5,000 with
        ' QtyUM2 4 gives UnitCom2 1,250; a zero quantity sets the rate to 0.
        Select Case colName
            Case "UnitCom1"
                With row
                    If .Item("QtyUM2") = 0 Then .Item("UnitCom2") = 0 : Return
                    .Item("UnitCom2") = .Item("ComAmt") / .Item("QtyUM2")
                End With
            Case "UnitCom2"
                With row
                    If .Item("QtyUM1") = 0 Then .Item("UnitCom1") = 0 : Return
                    .Item("UnitCom1") = .Item("ComAmt") / .Item("QtyUM1")
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Tính tỷ lệ hoa hồng
    ''' </summary>
    Private Sub CalcPer(ByVal row As DataRow, ByVal colName As String)
        Select Case colName
            Case "UnitCom1", "UnitCom2", "ComAmt"
                With row
                    ' PerCom is rounded to 4 decimals and is 0 when BaseAmt is zero. Example:
                    ' ComAmt 5,000 on BaseAmt 100,000 gives 5.
                    If .Item("BaseAmt") = 0 Then .Item("PerCom") = 0 : Return
                    .Item("PerCom") = JS_Round(.Item("ComAmt") / .Item("BaseAmt") * 100, 4)
                End With
        End Select
    End Sub

    ''' <summary>
    ''' The edited column decides which commission fields are inputs and which are derived; the
    ''' edited value itself is never overwritten, except that a rate edit rounds ComAmt.
    ''' </summary>
    Public Sub CalcCom(ByVal row As DataRow, ByVal colName As String)
        Select Case colName
            Case "UnitCom1"
                With row
                    ' Example: QtyUM1 10 at UnitCom1 500 gives ComAmt 5,000, which then drives
                    ' UnitCom2 and PerCom.
                    .Item("ComAmt") = JS_Round(.Item("QtyUM1") * .Item("UnitCom1"), 0)
                End With
                Me.CalcUnit(row, colName)
                Me.CalcPer(row, colName)

            Case "UnitCom2"
                With row
                    .Item("ComAmt") = JS_Round(.Item("QtyUM2") * .Item("UnitCom2"), 0)
                End With
                Me.CalcUnit(row, colName)
                Me.CalcPer(row, colName)

            ' The percent is the input here, so PerCom is not recomputed; ComAmt is rounded to
            ' whole units and both rates follow from it.
            Case "PerCom"
                With row
                    .Item("ComAmt") = JS_Round(.Item("PerCom") * .Item("BaseAmt") / 100, 0)
                End With
                Me.CalcUnit(row, "UnitCom1")
                Me.CalcUnit(row, "UnitCom2")

            ' A typed ComAmt is used unrounded to derive both rates and the percent.
            Case "ComAmt"
                Me.CalcUnit(row, "UnitCom1")
                Me.CalcUnit(row, "UnitCom2")
                Me.CalcPer(row, colName)
        End Select
    End Sub
#End Region

End Class
#End Region
