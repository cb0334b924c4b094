''' <summary>
''' Sales summary (SM13): SM_rpt11Journal's screen over the procedure SM_rpt13Summary.
''' </summary>
Public Class SM_rpt13Summary : Inherits SM_rpt11Journal
    Public Sub New()
        Name = "SM_rpt13Summary" : Text = "Tổng hợp bán hàng"
    End Sub
End Class
