''' <summary>
''' Sales of products with their materials (WM14): each product sold in the period, and the materials
''' that its norm lines used, with their quantities and costs. WM_rptCompareM's screen, no drill-down.
''' </summary>
Public Class WM_rptMaterialWS : Inherits WM_rptCompareM
    Public Sub New()
        ProcName = "WM_rptMaterialWS" : Name = "WM_rptMaterialWS" : Text = "Doanh số sản phẩm - nguyên liệu"
        Paras = {"StaffID", "ProductID", "ItemID"} : IsDrill = False
    End Sub
End Class
