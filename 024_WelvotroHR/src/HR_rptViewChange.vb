''' <summary>
''' Report screen for the changes of job, salary and contract that took effect between the two dates,
''' filtered by branch, department and job title.
''' HR_rptEmpAcciHist's screen over the procedure HR_rptViewChange.
''' </summary>
Public Class HR_rptViewChange : Inherits HR_rptEmpAcciHist
    Public Sub New()
        Name = "HR_rptViewChange" : Text = "Thay đổi thông tin nhân viên"
    End Sub
End Class
