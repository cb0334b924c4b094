''' <summary>
''' Report screen for employees at work on the chosen date (entered by then, not quit), filtered by branch,
''' department and job title.
''' HR_rptEmpAcciHist's screen over the procedure HR_rptEmpActive.
''' </summary>
Public Class HR_rptEmpActive : Inherits HR_rptEmpAcciHist
    Public Sub New()
        Name = "HR_rptEmpActive" : Text = "Nhân viên đang làm việc" : IsRange = False : AP_PeriodDate1.Date1Enable = False
    End Sub
End Class
