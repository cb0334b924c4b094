''' <summary>
''' HT67 (menu 报表): time worked outside the assigned shift. Runs the procedure HT_rptShiftOut (see HT_rptBase).
''' </summary>
Public Class HT_rptShiftOut
    Inherits HT_rptBase
    Public Sub New()
        MyBase.New()
        Text = "Bảng công ngoài ca"
    End Sub
End Class
