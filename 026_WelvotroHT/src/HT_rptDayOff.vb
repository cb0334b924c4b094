''' <summary>
''' HT81 (menu 报表): annual leave days (HT_frmSeniorDay, HT_frmSeniorAdj) and days taken. Runs the procedure HT_rptDayOff (see HT_rptBase).
''' </summary>
Public Class HT_rptDayOff
    Inherits HT_rptBase
    Public Sub New()
        MyBase.New()
        Text = "Báo cáo phép năm"
    End Sub
End Class
