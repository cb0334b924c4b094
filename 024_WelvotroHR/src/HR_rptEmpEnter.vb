''' <summary>
''' Report screen for employees who started work between the two dates, filtered by branch, department and
''' job title.
''' HR_rptEmpAcciHist's screen over the procedure HR_rptEmpEnter.
''' </summary>
Public Class HR_rptEmpEnter : Inherits HR_rptEmpAcciHist
    Public Sub New()
        Name = "HR_rptEmpEnter" : Text = "Nhân viên mới vào làm trong kỳ"
    End Sub
End Class
