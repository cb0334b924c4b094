''' <summary>
''' Delivery by order (object, SO, PO): cartons packed, stored in, shipped out in the period and still in store; or each carton with its in and out dates.
''' YS_rpt1Product's screen over the procedure YS_rptZDelivery.
''' </summary>
Public Class YS_rptZDelivery : Inherits YS_rpt1Product
    Public Sub New()
        Name = "YS_rptZDelivery" : Text = "Tổng hợp giao hàng theo đơn (thùng)"
        AP_StoreListed1.TextTitle = "Kho:" : AP_Option21.Text1Opt1 = "Theo đơn hàng" : AP_Option21.Text1Opt2 = "Chi tiết thùng"
        Order1 = "ObjectID, SONo, PONo" : Order2 = "ObjectID, SONo, PONo, PackNo"
    End Sub
End Class
