''' <summary>
''' Report form (CB03): the receipt and payment vouchers (CR, BR, CP, BP) of the period, one line a
''' voucher, filtered by cash account and object: CB_rptTranR's screen over the procedure CB_rptTranz.
''' </summary>
Public Class CB_rptTranz : Inherits CB_rptTranR
    Public Sub New()
        ProcName = "CB_rptTranz" : Name = "CB_rptTranz" : Text = "Bảng kê chứng từ thu chi"
    End Sub
End Class
