''' <summary>
''' Report screen for the employees at work who reach the retirement age of the HR setup (men, women) by the
''' chosen date, filtered by branch, department and job title.
''' HR_rptEmpAcciHist's screen over the procedure HR_rptEmpRetire.
''' </summary>
Public Class HR_rptEmpRetire : Inherits HR_rptEmpAcciHist
    Public Sub New()
        Name = "HR_rptEmpRetire" : Text = "Nhân viên đến tuổi nghỉ hưu" : IsRange = False : AP_PeriodDate1.Date1Enable = False
    End Sub
End Class
