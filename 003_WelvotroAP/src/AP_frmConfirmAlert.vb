''' <summary>
''' Shows a random code and returns OK only when the user retypes it exactly, while Close returns
''' Cancel. Print checks the entry through BefRun, and setting DialogResult closes the modal form.
''' </summary>
Public Class AP_frmConfirmAlert
    Private Function BefRun() As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        If Not txtCode1.Text.Equals(txtCode2.Text) Then
            Libs.JS_Common.JS_ErrorPro.SetError(txtCode2, "Mã xác nhận không đúng.")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Next excludes its upper bound, so the code runs from 1000 to 9998.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' random 4 chữ số
        txtCode1.Text = New System.Random().Next(1000, 9999)
        'gán tiêu điểm
        txtCode2.Focus()
    End Sub
    Private Sub ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' On a mismatch the form stays open, with the error shown on txtCode2.
        If Not BefRun() Then Exit Sub
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    Private Sub ClickClose(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickClose
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

End Class
