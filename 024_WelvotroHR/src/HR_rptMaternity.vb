''' <summary>
''' Report screen for the maternity cases whose reminder dates fall between the two dates, filtered by branch,
''' department and job title.
''' HR_rptEmpAcciHist's screen over the procedure HR_rptMaternity.
''' </summary>
Public Class HR_rptMaternity : Inherits HR_rptEmpAcciHist
    Public Sub New()
        Name = "HR_rptMaternity" : Text = "Nhân viên thai sản"
    End Sub
End Class
