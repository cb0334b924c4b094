''' <summary>
''' Report form (CB04): the receipt and payment vouchers of the period grouped by their receipt/payment
''' type (PRTypeID), filtered by cash account: CB_rptTranR's screen over the procedure CB_rptTranPR.
''' </summary>
Public Class CB_rptTranPR : Inherits CB_rptTranR
    Public Sub New()
        ProcName = "CB_rptTranPR" : Name = "CB_rptTranPR" : Text = "Bảng kê thu chi theo khoản mục" : Filter = ""
    End Sub
End Class
