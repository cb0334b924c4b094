''' <summary>
''' Report screen for the allowances applied to the employees at work on the chosen date, filtered by branch,
''' department and job title.
''' HR_rptEmpAcciHist's screen over the procedure HR_rptEmpAllowance.
''' </summary>
Public Class HR_rptEmpAllowance : Inherits HR_rptEmpAcciHist
    Public Sub New()
        Name = "HR_rptEmpAllowance" : Text = "Phụ cấp của nhân viên" : IsRange = False : AP_PeriodDate1.Date1Enable = False
    End Sub
End Class
