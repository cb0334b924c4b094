''' <summary>
''' Report screen (HA58): attendance sheet: scheduled shift hours against the hours clocked, with the difference: HA_rptPaymentD's screen over the procedure HA_rptTimeDiff.
''' </summary>
Public Class HA_rptTimeDiff : Inherits HA_rptPaymentD
    Public Sub New()
        Name = "HA_rptTimeDiff" : Text = "HA:  Bảng chênh lệch chấm công"
    End Sub
End Class
