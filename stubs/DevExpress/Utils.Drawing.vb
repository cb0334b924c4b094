' Stand-in for DevExpress Utils.Drawing and XtraEditors.Drawing / ViewInfo: a graphics wrapper and a check box painter
' (drawn with the Windows Forms check box renderer).
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.Utils.Drawing
    Partial Public Class GraphicsCache
        Implements IDisposable
        Public ReadOnly Property Graphics As Graphics
        Public Sub New(g As Graphics)
            Graphics = g
        End Sub
        Public Sub New(e As PaintEventArgs)
            Graphics = e.Graphics
        End Sub
        Public Sub DrawImage(image As Image, location As Point)
            If image IsNot Nothing Then Graphics.DrawImage(image, location)
        End Sub
        Public Sub DrawImage(image As Image, bounds As Rectangle)
            If image IsNot Nothing Then Graphics.DrawImage(image, bounds)
        End Sub
        Public Sub DrawImage(image As Image, x As Integer, y As Integer)
            If image IsNot Nothing Then Graphics.DrawImage(image, x, y)
        End Sub
        Public Sub FillRectangle(brush As Brush, r As Rectangle)
            Graphics.FillRectangle(brush, r)
        End Sub
        Public Sub FillRectangle(color As Color, r As Rectangle)
            Using b As New SolidBrush(color)
                Graphics.FillRectangle(b, r)
            End Using
        End Sub
        Public Sub DrawRectangle(pen As Pen, r As Rectangle)
            Graphics.DrawRectangle(pen, r)
        End Sub
        Public Sub DrawString(text As String, font As Font, brush As Brush, r As Rectangle, format As StringFormat)
            Graphics.DrawString(text, font, brush, r, format)
        End Sub
        Public Sub DrawString(text As String, font As Font, brush As Brush, r As Rectangle)
            Graphics.DrawString(text, font, brush, r)
        End Sub
        Public Sub DrawLine(pen As Pen, p1 As Point, p2 As Point)
            Graphics.DrawLine(pen, p1, p2)
        End Sub
        ''' <summary>
        ''' Each call makes a new brush that the cache never disposes, unlike DevExpress, where the
        ''' cache hands out shared brushes and pens it owns and releases on Dispose.
        ''' </summary>
        Public Function GetSolidBrush(color As Color) As Brush
            Return New SolidBrush(color)
        End Function
        Public Function GetPen(color As Color) As Pen
            Return New Pen(color)
        End Function
        Public Function GetPen(color As Color, width As Integer) As Pen
            Return New Pen(color, width)
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
    Public Enum ObjectState
        Normal = 0
        Hot = 1
        Pressed = 2
        Disabled = 4
        Selected = 8
    End Enum
End Namespace

Namespace DevExpress.XtraEditors.ViewInfo
    Partial Public Class BaseEditViewInfo
        Public Property EditValue As Object
        Public Property Bounds As Rectangle
        Public ReadOnly Property Item As Repository.RepositoryItem
        Public Sub New(item As Repository.RepositoryItem)
            Me.Item = item
        End Sub
        ''' <summary>
        ''' No layout is computed here; only the four-argument overload stores the bounds, while
        ''' DevExpress calculates the editor's view info.
        ''' </summary>
        Public Sub CalcViewInfo(g As Graphics)
        End Sub
        Public Sub CalcViewInfo(g As Graphics, buttons As MouseButtons, mousePosition As Point, bounds As Rectangle)
            Me.Bounds = bounds
        End Sub
    End Class
    Partial Public Class CheckEditViewInfo
        Inherits BaseEditViewInfo
        Public Sub New(item As Repository.RepositoryItem)
            MyBase.New(item)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Drawing
    Partial Public Class ControlGraphicsInfoArgs
        Public ReadOnly Property ViewInfo As ViewInfo.BaseEditViewInfo
        Public ReadOnly Property Cache As Utils.Drawing.GraphicsCache
        Public ReadOnly Property Bounds As Rectangle
        Public Sub New(viewInfo As ViewInfo.BaseEditViewInfo, cache As Utils.Drawing.GraphicsCache, bounds As Rectangle)
            Me.ViewInfo = viewInfo : Me.Cache = cache : Me.Bounds = bounds
        End Sub
        Public ReadOnly Property Graphics As Graphics
            Get
                Return Cache.Graphics
            End Get
        End Property
    End Class
    Partial Public Class BaseEditPainter
        Public Overridable Sub Draw(info As ControlGraphicsInfoArgs)
        End Sub
    End Class
    ''' Draws a check box in the state of the view info's value.
    Partial Public Class CheckEditPainter
        Inherits BaseEditPainter
        Public Overrides Sub Draw(info As ControlGraphicsInfoArgs)
            Dim item = TryCast(info.ViewInfo.Item, Repository.RepositoryItemCheckEdit)
            Dim state = If(item Is Nothing, If(info.ViewInfo.EditValue IsNot Nothing AndAlso Not IsDBNull(info.ViewInfo.EditValue) AndAlso CBool(info.ViewInfo.EditValue), CheckState.Checked, CheckState.Unchecked), item.CheckStateOf(info.ViewInfo.EditValue))
            ' The glyph comes from the Windows check box renderer rather than a skin, always in a
            ' Normal state, and is centred in the bounds: a 13-pixel glyph in 19-pixel bounds sits
            ' 3 pixels in.
            Dim sz = CheckBoxRenderer.GetGlyphSize(info.Graphics, VisualStyles.CheckBoxState.UncheckedNormal)
            Dim b = info.Bounds
            Dim pt As New Point(b.X + (b.Width - sz.Width) \ 2, b.Y + (b.Height - sz.Height) \ 2)
            Dim vs = If(state = CheckState.Checked, VisualStyles.CheckBoxState.CheckedNormal, If(state = CheckState.Indeterminate, VisualStyles.CheckBoxState.MixedNormal, VisualStyles.CheckBoxState.UncheckedNormal))
            CheckBoxRenderer.DrawCheckBox(info.Graphics, pt, vs)
        End Sub
    End Class
End Namespace
