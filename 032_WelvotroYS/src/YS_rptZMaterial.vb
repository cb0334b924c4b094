''' <summary>
''' Packing material: the cartons made in the period grouped by their size (L x W x H) with their count and weight; or each carton.
''' YS_rpt1Product's screen over the procedure YS_rptZMaterial.
''' </summary>
Public Class YS_rptZMaterial : Inherits YS_rpt1Product
    Public Sub New()
        Name = "YS_rptZMaterial" : Text = "Tổng hợp vật tư đóng gói (thùng)"
        AP_StoreListed1.TextTitle = "Kho:" : AP_Option21.Text1Opt1 = "Theo quy cách thùng" : AP_Option21.Text1Opt2 = "Chi tiết thùng"
        Order1 = "DimL, DimW, DimH" : Order2 = "SONo, PONo, PackNo"
    End Sub
End Class
