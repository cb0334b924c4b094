''' <summary>
''' Material debt of customers (WM11): the material lines that the sales invoices' norms (WM_frmNormSI)
''' put on each customer's debt voucher, for the chosen period. WM_rptCompareM's screen.
''' </summary>
Public Class WM_rptMaterialDebt : Inherits WM_rptCompareM
    Public Sub New()
        ProcName = "WM_rptMaterialDebt" : Name = "WM_rptMaterialDebt" : Text = "Nguyên liệu: Tình hình công nợ"
        Paras = {"ItemID"}
    End Sub
End Class
