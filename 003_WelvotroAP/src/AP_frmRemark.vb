' Shows the given Remark for editing; on save it stores the text, passed through
' Func.AP_PlainText, back into Remark and closes with OK.
Imports Welvotro.Libs
Public Class AP_frmRemark
    Inherits JS_Form

    Public Property Remark As String
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtRemark.Text = Remark
        Me.MenuAllow.IsAdd = True
        Me.MenuAllow.IsEdit = True
        Me.iStatus = 3
        ' With iStatus set to 3 just above, the box opens editable.
        txtRemark.ReadOnly = Me.iStatus <= 1
        JS_ActionBar1.CloseEnable = True
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        Remark = Func.AP_PlainText(txtRemark.Text)

        ' Setting DialogResult closes a modal dialog, so the caller can then read Remark.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
