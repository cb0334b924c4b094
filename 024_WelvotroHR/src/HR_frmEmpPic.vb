''' <summary>
''' Shows the Avatar image, set before loading, filling the whole form.
''' </summary>
Public Class HR_frmEmpPic
    Public Property Avatar As Image

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        picAvatar.Dock = DockStyle.Fill
        picAvatar.Image = Avatar
    End Sub
End Class
