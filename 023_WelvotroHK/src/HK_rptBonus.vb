''' <summary>
''' Work-completion bonus sheets (HK_frmBonus) of the chosen periods, line by line: HK_rptAdvance's screen over the
''' procedure HK_rptBonus.
''' </summary>
Public Class HK_rptBonus : Inherits HK_rptAdvance
    Public Sub New()
        Name = "HK_rptBonus" : Text = "Báo cáo thưởng HTCV"
    End Sub
End Class
