''' <summary>
''' Sale prices list (SM21): SM_rpt11Journal's screen over the procedure SM_rpt21Price.
''' </summary>
Public Class SM_rpt21Price : Inherits SM_rpt11Journal
    Public Sub New()
        Name = "SM_rpt21Price" : Text = "Bảng kê giá bán"
    End Sub
End Class
