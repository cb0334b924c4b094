' Lets the user view and change the default outgoing mail account held in an AP_clsSMTP sender.
' DataLoad reads the account through User_Get, fills the fields and puts the form in view status.
' ClickEdit switches to edit status, and ClickUndo reloads the stored values. ClickSave checks the
' fields with BefSave, copies them back and calls User_Save. While editing, typing an address
' fills in the host, port and SSL for a few known domains.
Imports Welvotro.Libs

Public Class AP_frmEmailDefault
    Private Property SMTP As New AP_clsSMTP

#Region "Khai báo biến (Khai báo form/class đối tượng, Biến mảng, Biến thường, Hằng, Structure)"

#End Region

#Region "Khai báo thủ tục (Dùng chung trong form này, nhưng không nhập Click/Change trên các Control)"

    Private Sub DataLoad()
        With SMTP.Sender
            ' AcctType and IsAutoType must be set before User_Get runs.
            .AcctType = 8 'Loại gửi tin
            .IsAutoType = False 'Cho phép hệ thống tự động tìm
            .User_Get() 'Lấy thông tin theo loại đã khai báo do script tạo ở DataBase
            txtEmailSender.Text = .Name
            txtEmailAddr.Text = .Address
            txtEmailPass.Text = .PassText
            ' Host, port and SSL are set after the address. On undo the form is still in edit
            ' status, so any values the address handler fills in are overwritten here by the
            ' stored ones.
            txtEmailHost.Text = .Host
            nudEmailPort.Value = .Port
            chkIsSSL.Checked = .IsSSL
        End With

        MenuAllow.IsEdit = True 'Cho phép sửa
        iStatus = JS_Status.View 'Để ở trạng thái xem
    End Sub

    ''' <summary>
    ''' Kiểm tra dữ liệu trước khi lưu
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function BefSave() As Boolean
        ' Or, unlike OrElse, calls JS_ErrorValidate for all five controls even after one returns
        ' True. Any True result blocks the save.
        If JS_Funs.JS_ErrorValidate(txtEmailSender, "") Or JS_Funs.JS_ErrorValidate(txtEmailAddr, "") Or JS_Funs.JS_ErrorValidate(txtEmailHost, "") Or JS_Funs.JS_ErrorValidate(txtEmailPass, "") Or JS_Funs.JS_ErrorValidate(nudEmailPort, "") Then Return False
        Return True
    End Function

#End Region

#Region "Các thủ tục sự kiện (Change/Click/Selected/CellChange/CellClick/RowClick...)"

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtEmailAddr.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        txtEmailAddr.Properties.Mask.EditMask = "\w+([-+.']\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*" 'Viết cho chuẩn Email

        DataLoad() 'Load thông tin của người gửi

    End Sub

    Private Sub ClickEdit(sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickEdit

        iStatus = JS_Status.Edit 'Thay đổi trạng thái form

    End Sub

    Private Sub ClickUndo(sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickUndo

        DataLoad()

    End Sub

    Private Sub ClickSave(sender As Object, e As System.EventArgs) Handles JS_ActionBar1.ClickSave

        If Not BefSave() Then Return

        With SMTP.Sender
            .Name = txtEmailSender.Text
            .Address = txtEmailAddr.Text
            .PassText = txtEmailPass.Text
            .Host = txtEmailHost.Text
            .Port = nudEmailPort.Value
            .IsSSL = chkIsSSL.Checked

            ' If User_Save returns False, the form stays in edit status so the user can correct
            ' the fields and save again.
            If .User_Save() Then
                iStatus = JS_Status.View
            End If
        End With

    End Sub

#End Region

    Private Sub txtEmailAddr_TextChanged(sender As Object, e As EventArgs) Handles txtEmailAddr.TextChanged
        ' The handler acts only above view status, so loading values does not trigger the
        ' automatic fill.
        If iStatus <= JS_Status.View Then Return
        If Not txtEmailAddr.Enabled Then Return
        If txtEmailAddr.Text.ToString.Contains("gmail.com") Then
            txtEmailHost.Text = "smtp.gmail.com"
            nudEmailPort.Value = 587
            chkIsSSL.Checked = True
        ElseIf txtEmailAddr.Text.ToString.Contains("live.com") Then
            txtEmailHost.Text = "smtp.live.com"
            nudEmailPort.Value = 587
            chkIsSSL.Checked = True
        ElseIf txtEmailAddr.Text.ToString.Contains("outlook.com") Then
            txtEmailHost.Text = "smtp.live.com"
            nudEmailPort.Value = 587
            chkIsSSL.Checked = True
        End If
    End Sub

End Class
