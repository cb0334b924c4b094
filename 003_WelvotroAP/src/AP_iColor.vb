' Paints the background of one grid cell from a numeric code held in another column of the same
' data row. A caller first sets Cell, ColorCol and either GridView or GridBand, may change
' ValueCol, and then calls DrawColor. The codes 1 to 5, 8 and 9 each map to a fixed private
' colour, and any other code leaves the cell's appearance as it was.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Drawing
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.Utils.Design
Imports System.Drawing.Drawing2D
Imports DevExpress.Utils.Html
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Utils.Menu

Imports Welvotro.Libs

Public Class AP_iColor

    Public Property GridView As JS_GridView
    Public Property GridBand As JS_GridBand
    Public Property Cell As RowCellCustomDrawEventArgs
    Public Property ColorCol As String
    ''' <summary>
    ''' Name of the data column whose value picks the colour, read from the row behind the cell
    ''' being drawn.
    ''' </summary>
    Public Property ValueCol As String = "iColor"
    ''' <summary>
    ''' The code-to-colour table is fixed when the object is created, and callers cannot change it.
    ''' </summary>
    Private Property iColor1 As Color = Color.Tan
    Private Property iColor2 As Color = Color.Teal
    Private Property iColor3 As Color = Color.DeepPink
    Private Property iColor4 As Color = Color.Gold
    Private Property iColor5 As Color = Color.Tomato
    Private Property iColor8 As Color = Color.Black
    Private Property iColor9 As Color = Color.DarkGray


    Public Sub DrawColor()
        If Me.Cell.Column Is Nothing Then
            Return
        End If
        ' Negative row handles are not data rows, so there is no row to read a code from.
        If Me.Cell.RowHandle < 0 Then
            Return
        End If

        ' String.Equals compares ordinally, so Option Compare Text does not make this column-name
        ' match case-insensitive.
        If Me.Cell.Column.Name.Equals(Me.ColorCol) Then
            Dim row_view As DataRow
            ' When both views are set, GridView is used.
            If Me.GridView IsNot Nothing Then
                row_view = CType(Me.GridView, DevExpress.XtraGrid.Views.Base.ColumnView).GetDataRow(Me.Cell.RowHandle)
            Else
                row_view = CType(Me.GridBand, DevExpress.XtraGrid.Views.Base.ColumnView).GetDataRow(Me.Cell.RowHandle)
            End If

            Dim iColor As Object = row_view(Me.ValueCol)

            ' For example, a code of 3 gives DeepPink. BackColor2 is set to the same colour so any
            ' gradient draws as one solid colour.
            If iColor = 1 Then
                Me.Cell.Appearance.BackColor = Me.iColor1
                Me.Cell.Appearance.BackColor2 = Me.iColor1
            ElseIf iColor = 2 Then
                Me.Cell.Appearance.BackColor = Me.iColor2
                Me.Cell.Appearance.BackColor2 = Me.iColor2
            ElseIf iColor = 3 Then
                Me.Cell.Appearance.BackColor = Me.iColor3
                Me.Cell.Appearance.BackColor2 = Me.iColor3
            ElseIf iColor = 4 Then
                Me.Cell.Appearance.BackColor = Me.iColor4
                Me.Cell.Appearance.BackColor2 = Me.iColor4
            ElseIf iColor = 5 Then
                Me.Cell.Appearance.BackColor = Me.iColor5
                Me.Cell.Appearance.BackColor2 = Me.iColor5
            ElseIf iColor = 8 Then
                Me.Cell.Appearance.BackColor = Me.iColor8
                Me.Cell.Appearance.BackColor2 = Me.iColor8
            ElseIf iColor = 9 Then
                Me.Cell.Appearance.BackColor = Me.iColor9
                Me.Cell.Appearance.BackColor2 = Me.iColor9
            End If
        End If
    End Sub

End Class
