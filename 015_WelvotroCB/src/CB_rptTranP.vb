''' <summary>
''' Report form (CB02): the payment vouchers (CP, BP) of the period, one line a voucher, filtered by
''' cash account and object: CB_rptTranR's screen over the procedure CB_rptTranP.
''' </summary>
Public Class CB_rptTranP : Inherits CB_rptTranR
    Public Sub New()
        ProcName = "CB_rptTranP" : Name = "CB_rptTranP" : Text = "Bảng kê chứng từ chi"
    End Sub
End Class
