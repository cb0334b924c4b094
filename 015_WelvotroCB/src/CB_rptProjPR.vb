''' <summary>
''' Report form (CB05): the receipts and payments of the period by project (the voucher's ProjID),
''' filtered by project and cash account: CB_rptTranR's screen over the procedure CB_rptProjPR.
''' </summary>
Public Class CB_rptProjPR : Inherits CB_rptTranR
    Public Sub New()
        ProcName = "CB_rptProjPR" : Name = "CB_rptProjPR" : Text = "Thu chi theo dự án" : Filter = "ProjID"
    End Sub
End Class
