''' <summary>
''' Differences (WM19): the same comparison as WM_rptCompareM, keeping only the materials whose
''' invoiced quantity or cost differs from the order's norm.
''' </summary>
Public Class WM_rptCompareF : Inherits WM_rptCompareM
    Public Sub New()
        ProcName = "WM_rptCompareF" : Name = "WM_rptCompareF" : Text = "Định mức: Khác biệt đơn hàng - xuất bán"
        AP_Option21.Text1Title = "Khác biệt theo"
    End Sub
End Class
