''' <summary>
''' Box (product barcode) scans out of a store (iTrans 1, no carton) in the period: each scan, or the sum by item, colour and size.
''' YS_rpt1Product's screen over the procedure YS_rpt2Product.
''' </summary>
Public Class YS_rpt2Product : Inherits YS_rpt1Product
    Public Sub New()
        Name = "YS_rpt2Product" : Text = "Bảng kê xuất kho sản phẩm (hộp)"
        AP_StoreListed1.TextTitle = "Kho xuất:"
    End Sub
End Class
