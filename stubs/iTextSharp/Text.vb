' Stand-in for iTextSharp's PDF signing, written from its callers: the font and the rectangle of a
' visible signature.
Namespace iTextSharp.text
    Public Class Font
        Public Const NORMAL As Integer = 0
        Friend ReadOnly BaseFont As pdf.BaseFont
        Friend ReadOnly Size As Single

        Public Sub New(bf As pdf.BaseFont, size As Single, style As Integer)
            BaseFont = bf
            Me.Size = size
        End Sub
    End Class

    ''' <summary>A rectangle in PDF units, lower left and upper right corners.</summary>
    Public Class Rectangle
        Friend ReadOnly Llx, Lly, Urx, Ury As Single

        Public Sub New(llx As Single, lly As Single, urx As Single, ury As Single)
            Me.Llx = llx : Me.Lly = lly : Me.Urx = urx : Me.Ury = ury
        End Sub
    End Class
End Namespace
