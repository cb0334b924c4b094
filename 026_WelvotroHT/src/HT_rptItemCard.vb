''' <summary>
''' HT73 (menu 报表): piece-work card of one employee (HT_frmItemHori/Vert). Runs the procedure HT_rptItemCard (see HT_rptBase).
''' </summary>
Public Class HT_rptItemCard
    Inherits HT_rptBase
    Public Sub New()
        MyBase.New()
        Text = "Phiếu chấm công sản phẩm"
    End Sub
End Class
