''' <summary>
''' Sale prices summary (SM22): SM_rpt11Journal's screen over the procedure SM_rpt22Price.
''' </summary>
Public Class SM_rpt22Price : Inherits SM_rpt11Journal
    Public Sub New()
        Name = "SM_rpt22Price" : Text = "Tổng hợp giá bán"
    End Sub
End Class
