''' <summary>
''' Sales by delivery truck (SM43): SM_rpt11Journal's screen over the procedure SM_rpt43Truck.
''' </summary>
Public Class SM_rpt43Truck : Inherits SM_rpt11Journal
    Public Sub New()
        Name = "SM_rpt43Truck" : Text = "Doanh số theo xe giao hàng"
    End Sub
End Class
