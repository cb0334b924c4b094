''' <summary>
''' Copies the five fields of one shared AP_clsSmsBrand into text boxes and writes them back on
''' save; iStatus is set to 1 after load, undo or a successful save, and to 3 for editing.
''' </summary>
Public Class AP_frmSmsBrand1
    Inherits Libs.JS_Form
    Private Property Brand As New AP_clsSmsBrand
    Private Sub DataLoad()
        Brand.ListLoad()
        txtBrandName.Text = Brand.BrandName
        txtType_send.Text = Brand.Type_send
        txtApiUrl.Text = Brand.ApiUrl
        txtToken.Text = Brand.Token
        txtMessages.Text = Brand.Messages
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call DataLoad()
        Me.iStatus = 1
    End Sub

    Private Sub ClickUndo(sender As Object, e As EventArgs) Handles Jx_ActionBar1.ClickUndo
        ' Reloading discards unsaved text box edits.
        Call DataLoad()
        Me.iStatus = 1
    End Sub

    Private Sub ClickEdit(sender As Object, e As EventArgs) Handles Jx_ActionBar1.ClickEdit
        Me.iStatus = 3
    End Sub

    Private Sub ClickSave(sender As Object, e As EventArgs) Handles Jx_ActionBar1.ClickSave
        Brand.BrandName = txtBrandName.Text
        Brand.Type_send = txtType_send.Text
        Brand.ApiUrl = txtApiUrl.Text
        Brand.Token = txtToken.Text
        Brand.Messages = txtMessages.Text
        ' When ListSave returns False, iStatus stays 3 and the typed values remain in both the
        ' boxes and Brand.
        If Brand.ListSave Then
            Call DataLoad()
            Me.iStatus = 1
        End If
    End Sub
End Class
