''' <summary>
''' Report screen: personal income tax of each employee for one month (HI41): HI_rptInsurMonthly's screen over the
''' procedure HI_rptPitMonthly.
''' </summary>
Public Class HI_rptPitMonthly : Inherits HI_rptInsurMonthly
    Public Sub New()
        Name = "HI_rptPitMonthly" : Text = "Bảng kê thuế TNCN tháng"
    End Sub
End Class
