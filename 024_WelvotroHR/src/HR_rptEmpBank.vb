''' <summary>
''' Report screen for the bank accounts of the employees at work on the chosen date, filtered by branch,
''' department and job title.
''' HR_rptEmpAcciHist's screen over the procedure HR_rptEmpBank.
''' </summary>
Public Class HR_rptEmpBank : Inherits HR_rptEmpAcciHist
    Public Sub New()
        Name = "HR_rptEmpBank" : Text = "Tài khoản ngân hàng của nhân viên" : IsRange = False : AP_PeriodDate1.Date1Enable = False
    End Sub
End Class
