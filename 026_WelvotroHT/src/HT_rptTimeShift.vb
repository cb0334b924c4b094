''' <summary>
''' HT65 (menu 报表): shifts assigned per employee and day (HT_frmShiftVert). Runs the procedure HT_rptTimeShift (see HT_rptBase).
''' </summary>
Public Class HT_rptTimeShift
    Inherits HT_rptBase
    Public Sub New()
        MyBase.New()
        Text = "Bảng phân ca làm việc"
    End Sub
End Class
