' Sums the kilogram quantity of the item rows, lets the user enter a new kilogram total, then
' spreads that total back over the rows in proportion. On load, DataLoad adds up whichever
' quantity column is in KG on each row and shows the sum. On print, Allo scales each KG row by the
' ratio of the entered total to that sum, derives the other unit through Factor1 and writes both
' through AlloSet. The caller must set ItemData, QtyUM1 and QtyUM2 before the form loads.
Imports Welvotro.Libs.JS_Funs
Public Class AP_frmUMSum
#Region "Class - Member Variable"
    Public Property ItemData As DataTable
    ''' <summary>
    ''' QtyUM1 and QtyUM2 hold column names in ItemData, not quantities.
    ''' </summary>
    Public Property QtyUM1 As String
    Public Property QtyUM2 As String
#End Region
#Region "Class - Property"
    ''' <summary>
    ''' Original KG sum, kept as the base for the allocation ratio.
    ''' </summary>
    Private Property QtyKGS As Decimal
#End Region
#Region "Class - Method"
    Private Sub DataLoad()
        Dim qty_kg As Decimal = 0
        For Each r As DataRow In ItemData.Rows
            ' UMID1 is tested first, so a row with KG in both units counts only its first
            ' quantity.
            If r("UMID1").ToString().ToUpper().Equals("KG") Then
                If Not IsDBNull(r(QtyUM1)) Then qty_kg += r(QtyUM1)
            ElseIf r("UMID2").ToString().ToUpper().Equals("KG") Then
                If Not IsDBNull(r(QtyUM2)) Then qty_kg += r(QtyUM2)
            End If
        Next
        nudKG.Value = qty_kg
        QtyKGS = qty_kg
    End Sub

    Private Sub Allo()
        ' Guards the division below against a zero base.
        If QtyKGS <= 0 OrElse nudKG.Value <= 0 Then Exit Sub
        Dim qty_kgs As Decimal = 0
        ' Example: an original sum of 200 and an entered 300 give a rate of 1.5, so a row holding
        ' 80 KG becomes 120.
        Dim rate_allo As Decimal = nudKG.Value / QtyKGS
        Dim ls = (From row In ItemData Let RowID = JS_IsNull(row.Field(Of String)("RowID"), "") Let UMID1 = JS_IsNull(row.Field(Of String)("UMID1"), "").ToString().ToUpper() Let UMID2 = JS_IsNull(row.Field(Of String)("UMID2"), "").ToString().ToUpper() Let QtyUM1 = JS_IsNull(row.Field(Of Decimal?)(Me.QtyUM1), 0) Let QtyUM2 = JS_IsNull(row.Field(Of Decimal?)(Me.QtyUM2), 0)
                  Let Factor1 = JS_IsNull(row.Field(Of Decimal?)("Factor1"), 0) Where (UMID1.Equals("KG") OrElse UMID2.Equals("KG"))
                  Select RowID, UMID1, UMID2, QtyUM1, QtyUM2, Factor1)
        For i = 0 To ls.Count() - 1
            Dim _RowID As String = ls(i).RowID, _QtyUM1 As Decimal = 0, _QtyUM2 As Decimal = 0
            Dim _Factor1 As Decimal = ls(i).Factor1
            ' The last KG row takes the remainder, so rounding on earlier rows cannot make the
            ' total differ from the entered value.
            If i = ls.Count() - 1 Then
                If ls(i).UMID1.Equals("KG") Then
                    _QtyUM1 = nudKG.Value - qty_kgs
                    _QtyUM2 = _QtyUM1 * _Factor1
                    AlloSet(_RowID, _QtyUM1, _QtyUM2)
                ElseIf ls(i).UMID2.Equals("KG") Then
                    _QtyUM2 = nudKG.Value - qty_kgs
                    ' Factor1 converts the first unit into the second, so dividing recovers the
                    ' first; a zero factor leaves it at 0.
                    If _Factor1 <> 0 Then _QtyUM1 = _QtyUM2 / _Factor1
                    AlloSet(_RowID, _QtyUM1, _QtyUM2)
                End If
            Else
                If ls(i).UMID1.Equals("KG") Then
                    _QtyUM1 = ls(i).QtyUM1 * rate_allo
                    _QtyUM2 = _QtyUM1 * _Factor1
                    qty_kgs += _QtyUM1
                    AlloSet(_RowID, _QtyUM1, _QtyUM2)
                ElseIf ls(i).UMID2.Equals("KG") Then
                    _QtyUM2 = ls(i).QtyUM2 * rate_allo
                    If _Factor1 <> 0 Then _QtyUM1 = _QtyUM2 / _Factor1
                    qty_kgs += _QtyUM2
                    AlloSet(_RowID, _QtyUM1, _QtyUM2)
                End If
            End If
        Next
    End Sub
    'Chuyển đổi
    Private Sub AlloSet(_RowID As String, _QtyUM1 As Decimal, _QtyUM2 As Decimal)
        For Each r As DataRow In Me.ItemData.Rows
            ' Only the first row with a matching RowID is updated.
            If r("RowID").Equals(_RowID) Then
                r(Me.QtyUM1) = _QtyUM1
                r(Me.QtyUM2) = _QtyUM2
                Exit Sub
            End If
        Next
    End Sub
#End Region
#Region "Class - Event"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataLoad()
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Allo()
        ' Commits the new quantities so the rows no longer show as modified.
        Me.ItemData.AcceptChanges()
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub JS_PrintBar1_ClickClose(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickClose
        Me.DialogResult = DialogResult.Cancel
    End Sub
#End Region
End Class
