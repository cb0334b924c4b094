''' <summary>
''' HT78 (menu 报表): the piece-rate price list (HT_frmItemPrice). Runs the procedure HT_rptItemPriceList (see HT_rptBase).
''' </summary>
Public Class HT_rptItemPriceList
    Inherits HT_rptBase
    Public Sub New()
        MyBase.New()
        Text = "Bảng đơn giá sản phẩm"
        AP_EmpList.Visible = False
    End Sub
End Class
