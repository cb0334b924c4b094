''' <summary>
''' Report screen for the social insurance books of the employees at work on the chosen date, filtered by
''' branch, department and job title.
''' HR_rptEmpAcciHist's screen over the procedure HR_rptEmpInsur.
''' </summary>
Public Class HR_rptEmpInsur : Inherits HR_rptEmpAcciHist
    Public Sub New()
        Name = "HR_rptEmpInsur" : Text = "Nhân viên tham gia bảo hiểm xã hội" : IsRange = False : AP_PeriodDate1.Date1Enable = False
    End Sub
End Class
