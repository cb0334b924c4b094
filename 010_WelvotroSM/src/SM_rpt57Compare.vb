''' <summary>
''' Sales comparison (SM57): SM_rpt11Journal's screen over the procedure SM_rpt57Compare.
''' </summary>
Public Class SM_rpt57Compare : Inherits SM_rpt11Journal
    Public Sub New()
        Name = "SM_rpt57Compare" : Text = "So sánh doanh số bán hàng"
    End Sub
End Class
