''' <summary>
''' Sales returns list (SM15): SM_rpt11Journal's screen over the procedure SM_rpt15Return.
''' </summary>
Public Class SM_rpt15Return : Inherits SM_rpt11Journal
    Public Sub New()
        Name = "SM_rpt15Return" : Text = "Bảng kê hàng bán bị trả lại"
    End Sub
End Class
