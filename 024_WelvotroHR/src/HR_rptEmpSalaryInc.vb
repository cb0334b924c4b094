''' <summary>
''' Report screen for salary changes that took effect between the two dates, filtered by branch, department
''' and job title.
''' HR_rptEmpAcciHist's screen over the procedure HR_rptEmpSalaryInc.
''' </summary>
Public Class HR_rptEmpSalaryInc : Inherits HR_rptEmpAcciHist
    Public Sub New()
        Name = "HR_rptEmpSalaryInc" : Text = "Nhân viên đã tăng lương trong kỳ"
    End Sub
End Class
