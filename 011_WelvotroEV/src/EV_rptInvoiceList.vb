''' <summary>
''' Bảng kê hóa đơn điện tử đã phát hành trong kỳ, theo chi nhánh chọn: EV_rptInvoiceDel's screen over the procedure
''' EV_rptInvoiceList.
''' </summary>
Public Class EV_rptInvoiceList : Inherits EV_rptInvoiceDel
    Public Sub New()
        Name = "EV_rptInvoiceList" : Text = "Bảng kê hóa đơn điện tử"
    End Sub
End Class
