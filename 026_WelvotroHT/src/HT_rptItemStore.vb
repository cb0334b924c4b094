''' <summary>
''' HT77 (menu 报表): piece-work quantities totalled by item. Runs the procedure HT_rptItemStore (see HT_rptBase).
''' </summary>
Public Class HT_rptItemStore
    Inherits HT_rptBase
    Public Sub New()
        MyBase.New()
        Text = "Bảng sản lượng theo kho"
    End Sub
End Class
