''' <summary>
''' Bonus amounts moved to salary and advances (HK_frmSalaryEdit) of the chosen periods: HK_rptAdvance's screen over the
''' procedure HK_rptSalary.
''' </summary>
Public Class HK_rptSalary : Inherits HK_rptAdvance
    Public Sub New()
        Name = "HK_rptSalary" : Text = "Báo cáo lương HTCV"
    End Sub
End Class
