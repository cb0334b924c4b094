''' <summary>
''' HT79 (menu 报表): the piece-rate price settings by period and kind (HT_frmItemPrice). Runs the procedure HT_rptItemPriceSet (see HT_rptBase).
''' </summary>
Public Class HT_rptItemPriceSet
    Inherits HT_rptBase
    Public Sub New()
        MyBase.New()
        Text = "Bảng thiết lập đơn giá"
        AP_EmpList.Visible = False
    End Sub
End Class
