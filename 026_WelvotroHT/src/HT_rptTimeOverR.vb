''' <summary>
''' HT64 (menu 报表): registered overtime (HT_frmTimeOver) per employee and day. Runs the procedure HT_rptTimeOverR (see HT_rptBase).
''' </summary>
Public Class HT_rptTimeOverR
    Inherits HT_rptBase
    Public Sub New()
        MyBase.New()
        Text = "Bảng đăng ký làm thêm giờ"
    End Sub
End Class
