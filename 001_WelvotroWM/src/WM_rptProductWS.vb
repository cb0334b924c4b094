''' <summary>
''' Sales by product (WM15): quantity and amount sold in the period, with the material cost of the
''' norm lines against each product. WM_rptCompareM's screen, no drill-down.
''' </summary>
Public Class WM_rptProductWS : Inherits WM_rptCompareM
    Public Sub New()
        ProcName = "WM_rptProductWS" : Name = "WM_rptProductWS" : Text = "Doanh số bán hàng"
        Paras = {"StaffID", "ItemGrpID", "ProductID"} : IsDrill = False
    End Sub
End Class
