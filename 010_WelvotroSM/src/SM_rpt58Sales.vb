''' <summary>
''' Sales (SM58): SM_rpt11Journal's screen over the procedure SM_rpt58Sales.
''' </summary>
Public Class SM_rpt58Sales : Inherits SM_rpt11Journal
    Public Sub New()
        Name = "SM_rpt58Sales" : Text = "Doanh số bán hàng"
    End Sub
End Class
