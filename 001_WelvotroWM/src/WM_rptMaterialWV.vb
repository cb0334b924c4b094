''' <summary>
''' Materials in and out (WM13): the norm quantities and costs of the materials that went out with the
''' sales invoices, and came back with the returns, in the chosen period. WM_rptCompareM's screen.
''' </summary>
Public Class WM_rptMaterialWV : Inherits WM_rptCompareM
    Public Sub New()
        ProcName = "WM_rptMaterialWV" : Name = "WM_rptMaterialWV" : Text = "Nguyên liệu: Nhập xuất"
        Paras = {"StoreID", "ItemGrpID", "ItemID"}
    End Sub
End Class
