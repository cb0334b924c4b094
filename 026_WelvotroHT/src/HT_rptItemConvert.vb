''' <summary>
''' HT76 (menu 报表): piece-work quantities converted by the series ratios (HT_frmConvertSeries). Runs the procedure HT_rptItemConvert (see HT_rptBase).
''' </summary>
Public Class HT_rptItemConvert
    Inherits HT_rptBase
    Public Sub New()
        MyBase.New()
        Text = "Bảng sản lượng quy đổi"
    End Sub
End Class
