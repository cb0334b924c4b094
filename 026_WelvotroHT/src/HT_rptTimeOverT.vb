''' <summary>
''' HT63 (menu 报表): overtime hours totalled per employee for the period. Runs the procedure HT_rptTimeOverT (see HT_rptBase).
''' </summary>
Public Class HT_rptTimeOverT
    Inherits HT_rptBase
    Public Sub New()
        MyBase.New()
        Text = "Bảng tổng hợp giờ làm thêm"
    End Sub
End Class
