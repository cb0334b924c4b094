''' <summary>
''' Pairs in, out and on hand by item, colour and size (boxes scanned alone and the contents of scanned cartons): opening before Date1, in/out within the period, closing; or the same by store.
''' YS_rpt1Product's screen over the procedure YS_rptZProduct.
''' </summary>
Public Class YS_rptZProduct : Inherits YS_rpt1Product
    Public Sub New()
        Name = "YS_rptZProduct" : Text = "Tổng hợp nhập xuất tồn sản phẩm (đôi)"
        AP_StoreListed1.TextTitle = "Kho:" : AP_Option21.Text1Opt1 = "Theo mặt hàng" : AP_Option21.Text1Opt2 = "Theo kho"
        Order1 = "ItemID, ColorID, SizeID"
    End Sub
End Class
