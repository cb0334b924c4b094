''' <summary>
''' Report form (CB59): the receipts and payments of the period summed by receipt/payment type
''' (optReport 1) or by object (2), each with its receipts and payments per cash account:
''' CB_rptTranR's screen over the procedure CB_rptAnalysis.
''' </summary>
Public Class CB_rptAnalysis : Inherits CB_rptTranR
    Public Sub New()
        ProcName = "CB_rptAnalysis" : Name = "CB_rptAnalysis" : Text = "Phân tích thu chi" : Filter = "iReport"
    End Sub
    ''' <summary>Its rows are sums: a double click opens nothing.</summary>
    Protected Overrides Sub RowOpen(ByVal RowHandle As Integer)
    End Sub
End Class
