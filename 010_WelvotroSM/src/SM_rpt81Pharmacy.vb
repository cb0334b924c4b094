''' <summary>
''' Pharmacy sales list (SM81): SM_rpt11Journal's screen over the procedure SM_rpt81Pharmacy.
''' </summary>
Public Class SM_rpt81Pharmacy : Inherits SM_rpt11Journal
    Public Sub New()
        Name = "SM_rpt81Pharmacy" : Text = "Bảng kê bán hàng nhà thuốc"
    End Sub
End Class
