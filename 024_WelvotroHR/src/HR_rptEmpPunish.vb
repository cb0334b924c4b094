''' <summary>
''' Report screen for the rewards and punishments decided between the two dates, filtered by branch,
''' department and job title.
''' HR_rptEmpAcciHist's screen over the procedure HR_rptEmpPunish.
''' </summary>
Public Class HR_rptEmpPunish : Inherits HR_rptEmpAcciHist
    Public Sub New()
        Name = "HR_rptEmpPunish" : Text = "Khen thưởng - kỷ luật"
    End Sub
End Class
