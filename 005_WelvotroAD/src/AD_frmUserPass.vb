Imports Welvotro.Libs

Public Class AD_frmUserPass
    Private Property List As New AD_clsUserList
    Private Sub DataFind()
        ' Doubling single quotes keeps a quote in the login ID from ending the SQL string literal.
        Dim where As String = " WHERE (UserID='" & Replace(JS_LoginID, "'", "''") & "')"

        ' Lấy dữ liệu đổ ra List
        List.ListLoad(where)

        ' Gán dữ liệu cho điều hướng
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub DataBind()
        txtUserID.DataBindings.Add(New Binding("Text", _List.ListBind, "UserID", True))
        txtUserName.DataBindings.Add(New Binding("Text", _List.ListBind, "UserName", True))
    End Sub
    ''' <summary>
    ''' Checks run in order: name, new password length, confirmation, then old password. The first
    ''' failure returns False, so only one error icon shows at a time.
    ''' </summary>
    Private Function BefSave() As Boolean
        ' khai báo biến
        Dim err As Boolean = False
        JS_ErrorPro.Clear()
        ' kiểm tra dữ liệu
        err = JS_ErrorValidate(txtUserName, "")
        ' nếu có lỗi thì kết thúc
        If err = True Then Return False

        ' Kiểm tra đổi mật khẩu
        If txtUserPass1.Text.ToString.Length < 6 Then
            JS_ErrorPro.SetIconAlignment(txtUserPass1, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtUserPass1, "Mật khẩu tối thiểu 6 ký tự.")
            Return False
        End If
        ' Case-sensitive comparison, so "abc123" and "ABC123" do not match.
        If txtUserPass1.Text.Equals(txtUserPass2.Text) = False Then
            JS_ErrorPro.SetIconAlignment(txtUserPass2, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtUserPass2, "Mật khẩu xác nhận không khớp.")
            Return False
        End If

        With List
            .UserID = txtUserID.Text
            .UserPass = txtUserPass.Text
            If .VerifiedPass = False Then
                JS_ErrorPro.SetIconAlignment(txtUserPass, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtUserPass, "Mật khẩu cũ không khớp.")
                Return False
            End If
        End With

        ' Nếu thỏa mãn tất cả kiểm tra thì cho phép đổi mật khẩu
        Return True
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        DataFind()
        DataBind()

        JS_ActionBar1.SaveEnable = True
        JS_ActionBar1.CloseEnable = True
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' đổi mật khẩu thành công thì đóng form và chuyển báo thành công
        With List
            .UserID = JS_LoginID
            .UserPass = txtUserPass1.Text
            ' On a modal form, setting DialogResult closes it. On failure the form stays open.
            If .PassReset(txtUserName.Text) = True Then DialogResult = Windows.Forms.DialogResult.OK
            ' kết thúc
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        ' kiểm tra trước khi lưu
        If BefSave() = False Then
            JS_ActionBar1.SaveEnable = True
            JS_ActionBar1.CloseEnable = True
            ' Setting the sender's Tag to "Deny" marks a failed check, and Save and Close are
            ' re-enabled so the user can correct the input or leave.
            sender.Tag = "Deny"
        End If
    End Sub
End Class
