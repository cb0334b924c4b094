''' <summary>
''' Report screen (HA41): attendance scan sheet: each punch of the time clock by employee and day: HA_rptPaymentD's screen over the procedure HA_rptScanSheet.
''' </summary>
Public Class HA_rptScanSheet : Inherits HA_rptPaymentD
    Public Sub New()
        Name = "HA_rptScanSheet" : Text = "HA:  Bảng quẹt thẻ chấm công"
    End Sub
End Class
