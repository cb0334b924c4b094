''' <summary>
''' Norm report (WM17): the material norm lines, either of the sales invoices (option 1) or of one
''' sales order (option 2). WM_rptCompareM's screen.
''' </summary>
Public Class WM_rptMaterialTrial : Inherits WM_rptCompareM
    Public Sub New()
        ProcName = "WM_rptMaterialTrial" : Name = "WM_rptMaterialTrial" : Text = "Báo cáo định mức"
        Paras = {"SOID", "ProductID", "ItemID", "iReport"}
        AP_Option21.Text1Title = "Định mức theo" : AP_Option21.Text1Opt1 = "Xuất bán (hóa đơn)"
    End Sub
End Class
