' Edits the current user's outgoing mail account: DataLoad reads the sender record from SMTP into
' the controls, and ClickSave validates the fields and writes them back through User_Save. iStatus
' holds the form state, 1 after loading or a successful save and 3 after Edit. The address
' TextChanged handler fills in host, port and SSL for known providers only while iStatus is above
' 1.
Imports Welvotro.Libs
Imports DevExpress.XtraEditors.Mask

Public Class AP_frmEmailSetup

    Private Property SMTP As New AP_clsSMTP
    '-----------------
    Private Function BefSave() As Boolean
        ' Or rather than OrElse calls all four checks every time, so each control is validated; a
        ' True from any one of them cancels the save.
        Dim n As Boolean = JS_Funs.JS_ErrorValidate(txtEmailAddr, "")
        n = n Or JS_Funs.JS_ErrorValidate(txtEmailHost, "")
        n = n Or JS_Funs.JS_ErrorValidate(txtEmailPass, "")
        n = n Or JS_Funs.JS_ErrorValidate(nudEmailPort, "")
        If (n) Then Return False
        Return True
    End Function
    '-----------------
    Private Sub DataLoad()
        With SMTP.Sender
            .AcctType = 0 'mail thường
            .IsAutoType = False
            .User_Get()
            txtUserName.Text = JS_LoginName
            ' The address is filled before host, port and SSL, so if an Undo in edit mode fires
            ' the auto-fill, the stored values that follow overwrite it.
            txtEmailAddr.Text = .Address
            txtEmailPass.Text = .PassText
            txtEmailHost.Text = .Host
            nudEmailPort.Value = .Port
            chkIsSSL.Checked = .IsSSL
        End With
        MenuAllow.IsEdit = True
        iStatus = 1 'Load
    End Sub
    '-----------------
    'Load
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        DataLoad()
        ' Theo regex để bắt buộc đúng email
        txtEmailAddr.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        txtEmailAddr.Properties.Mask.EditMask = "\w+([-+.']\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*"
    End Sub
    '---------
    Private Sub ClickEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Edit mode lets a change of address trigger the provider auto-fill.
        iStatus = 3
    End Sub
    '---------
    Private Sub ClickUndo(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        DataLoad()
    End Sub
    '-----
    'Save
    Private Sub ClickSave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If (Not BefSave()) Then Exit Sub
        With SMTP.Sender
            .Address = txtEmailAddr.Text
            .PassText = txtEmailPass.Text
            .Host = txtEmailHost.Text
            .Port = nudEmailPort.Value
            .IsSSL = chkIsSSL.Checked
            ' If User_Save fails, iStatus stays 3 and the form remains in edit mode.
            If .User_Save() Then iStatus = 1
        End With
    End Sub
    '-------------
    Private Sub txtEmailAddr_TextChanged(sender As Object, e As EventArgs) Handles txtEmailAddr.TextChanged
        If iStatus <= 1 Then Exit Sub 'Đang tải hoặc hiện thực
        If Not txtEmailAddr.Enabled Then Exit Sub 'mail qta/ bị lock
        If txtEmailAddr.Text.ToString().Contains("gmail.com") Then
            txtEmailHost.Text = "smtp.gmail.com"
            nudEmailPort.Value = 587  'Gmail chỉ có smtp.gmail.com port 587 (SSL): / smtp.gmail.com port 465 (SSL)” 
            chkIsSSL.Checked = True
        ElseIf txtEmailAddr.Text.ToString().Contains("live.com") Then
            txtEmailHost.Text = "smtp.live.com"
            nudEmailPort.Value = 587
            chkIsSSL.Checked = True
        ElseIf txtEmailAddr.Text.ToString().Contains("outlook.com") Then
            txtEmailHost.Text = "smtp.live.com"
            nudEmailPort.Value = 587
            chkIsSSL.Checked = True
        End If
    End Sub
End Class
