''' <summary>
''' HT66 (menu 报表): absence days per employee and kind (HT_frmTimeAbs). Runs the procedure HT_rptTimeOff (see HT_rptBase).
''' </summary>
Public Class HT_rptTimeOff
    Inherits HT_rptBase
    Public Sub New()
        MyBase.New()
        Text = "Bảng tổng hợp ngày nghỉ"
    End Sub
End Class
