''' <summary>
''' Sales commission (SM46): SM_rpt11Journal's screen over the procedure SM_rpt46Roses.
''' </summary>
Public Class SM_rpt46Roses : Inherits SM_rpt11Journal
    Public Sub New()
        Name = "SM_rpt46Roses" : Text = "Hoa hồng bán hàng"
    End Sub
End Class
