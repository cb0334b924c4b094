''' <summary>
''' Sales details (SM12): SM_rpt11Journal's screen over the procedure SM_rpt12Details.
''' </summary>
Public Class SM_rpt12Details : Inherits SM_rpt11Journal
    Public Sub New()
        Name = "SM_rpt12Details" : Text = "Chi tiết bán hàng"
    End Sub
End Class
