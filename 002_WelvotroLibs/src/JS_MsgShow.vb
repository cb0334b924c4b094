''' <summary>
''' A message dialog form whose caller sets Msg, ButtonStyle, ImageShow and Button before showing
''' it. Load copies the message into the text box, picks the header text and logo by application
''' code, and hides a button according to Button. The OK and Cancel clicks, and Enter or Escape, set
''' DialogResult, which closes the form when it is shown modally. Activated and Shown clear the text
''' selection.
''' </summary>
Public Class JS_MsgShow
    Property Msg As String
    Property ButtonStyle As DialogResult
    WriteOnly Property ImageShow As JS_MsgImage
        Set(value As JS_MsgImage)
            ' The icon is set at once rather than in Load, and any unmatched value falls back to
            ' the warning icon.
            Select Case value
                Case JS_MsgImage.Warning
                    picIcon.Image = My.Resources.warning
                Case JS_MsgImage.Question
                    picIcon.Image = My.Resources.about
                Case JS_MsgImage.StopOrQuit
                    picIcon.Image = My.Resources.forbidden
                Case Else
                    picIcon.Image = My.Resources.warning
            End Select
        End Set
    End Property
    WriteOnly Property Button As JS_MsgButton
        Set(value As JS_MsgButton)
            ' Only read in Load, so it has to be set before the form is shown.
            _Button = value
        End Set
    End Property
    Private _Button As JS_MsgButton

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Retry switches the dialog into yes/no mode: with ButtonStyle set to Retry, OK returns
        ' Yes instead of OK.
        Select Case ButtonStyle
            Case DialogResult.Retry
                DialogResult = DialogResult.Yes
            Case Else
                DialogResult = DialogResult.OK
        End Select
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Select Case ButtonStyle
            Case DialogResult.Retry
                DialogResult = DialogResult.No
            Case Else
                DialogResult = DialogResult.Cancel
        End Select
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.Enter
                ' Hidden buttons are skipped, so an OK-only dialog can't return Cancel through
                ' Escape.
                If btnOK.Visible = False Then Exit Sub
                btnOK_Click(btnOK, e)
            Case Keys.Escape
                If btnCancel.Visible = False Then Exit Sub
                btnCancel_Click(btnCancel, e)
        End Select
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtMsg.Text = Msg
        ' Image.FromFile throws if the logo file is missing from the application directory.
        If JS_Common.JS_SVR.Svr.AppCode.Equals("Lanvabex") Then
            lblWelvotro.Text = "CÔNG TY TNHH MTV CÔNG NGHỆ LANVABEX"
            lblWelvotro.Text &= vbNewLine & "Số 1 đường Mẫu, Phường Mẫu, Tp.HCM"
            lblWelvotro.Text &= vbNewLine & "Tel: (0000) 000 000 - Email: admin@company-a.example"
            picLogo.Image = Image.FromFile(String.Format("{0}\Lanvabex.png", My.Application.Info.DirectoryPath))
        Else
            lblWelvotro.Text = "CÔNG TY TNHH PHẦN MỀM WELVOTRO"
            lblWelvotro.Text &= vbNewLine & "Số 2 đường Mẫu, Phường Mẫu, Tp.HCM"
            lblWelvotro.Text &= vbNewLine & "Tel: (0000) 000 000 - Email: info@company-b.example"
            picLogo.Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "Welvotro.png"))
        End If

        ' Any other value leaves both buttons visible.
        Select Case _Button
            Case JS_MsgButton.OKOnly
                btnCancel.Visible = False
                ' OK moves into Cancel's place so a single button takes that position.
                btnOK.Location = btnCancel.Location
                btnOK.Focus()
            Case JS_MsgButton.CancelOnly
                btnOK.Visible = False
                btnCancel.Focus()
        End Select
    End Sub

    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' A zero-length selection at the start keeps the message from showing as highlighted.
        txtMsg.Select(0, 0)
    End Sub

    Private Sub JS_MsgShow_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtMsg.Select(0, 0)
    End Sub
End Class
