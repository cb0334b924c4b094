' Dialog that shows ZoomPic filling the form, copied in on Load, so set it before showing.
Imports DevExpress.XtraEditors

Public Class AP_frmZoomPic

#Region " Khai báo "

    Public Property ZoomPic As Image

#End Region

#Region " Form"

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        picZoom.Dock = DockStyle.Fill
        picZoom.Image = ZoomPic
    End Sub
#End Region
End Class
