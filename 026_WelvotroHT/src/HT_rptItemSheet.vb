''' <summary>
''' HT71 (menu 报表): piece-work quantities per employee for the period. Runs the procedure HT_rptItemSheet (see HT_rptBase).
''' </summary>
Public Class HT_rptItemSheet
    Inherits HT_rptBase
    Public Sub New()
        MyBase.New()
        Text = "Bảng chấm công sản phẩm"
    End Sub
End Class
