''' <summary>
''' Report screen for the meals entered for employees between the two dates (quantity and amount per meal),
''' filtered by branch, department and job title.
''' HR_rptEmpAcciHist's screen over the procedure HR_rptFoods.
''' </summary>
Public Class HR_rptFoods : Inherits HR_rptEmpAcciHist
    Public Sub New()
        Name = "HR_rptFoods" : Text = "Tổng hợp suất ăn"
    End Sub
End Class
