' Collects a support request, saves it to the database and then emails it. The form is filled from
' the caller's Subjects and Remark properties and the logged-in user's email. When the print bar
' is clicked, the three fields are validated, the request is saved through ListSave, and only if
' the save succeeds is the SMTP sender account loaded. If that account has no address, the user is
' sent to configure one; otherwise SendMail emails the recipients that Email_Get returns for
' MRowID.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.AP
Imports DevExpress.XtraEditors.Mask
Public Class AD_frmSupports
    Public Property AD_SVR As JS_SqlSvr
    Private Property SMTP As New AP_clsSMTP
    Public Property RowID As String
    Public Property MRowID As String
    Public Property Subjects As String
    Public Property Remark As String

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtSubjects.Text = Subjects
        txtRemark.Text = Remark

        txtEmail.Text = JS_LoginEmail

        ' The subject can be edited only when the caller passed an empty one; a preset subject
        ' stays locked.
        txtSubjects.Enabled = Subjects.Equals("")

        txtEmail.Properties.Mask.MaskType = MaskType.RegEx
        ' The RegEx mask limits typed input to an email-shaped string.
        txtEmail.Properties.Mask.EditMask = "\w+([-+.']\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*"     ' kieu Email
    End Sub

#Region "Save"

    ''' <summary>
    ''' Saves the form values plus the global customer and login IDs; the returned result decides
    ''' whether mailing happens at all.
    ''' </summary>
    Private Function ListSave() As Boolean
        With AD_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "Supports_Save"

            .SqlParaClear()

            .SqlParaAdd("@RowID", RowID)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@CustomerID", JS_CustomerID)
            .SqlParaAdd("@Subjects", txtSubjects.Text)
            .SqlParaAdd("@Remark", txtRemark.Text)
            .SqlParaAdd("@Email", txtEmail.Text)
            .SqlParaAdd("@CreatorID", JS_LoginID)

            Return .ExecNonTrans
        End With
    End Function

#End Region

    Private Sub ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' Or, unlike OrElse, runs all three checks, so each empty field is flagged at once; any
        ' failure stops before saving.
        If JS_ErrorValidate(txtSubjects, "") Or
           JS_ErrorValidate(txtRemark, "") Or
           JS_ErrorValidate(txtEmail, "") Then Return

        If ListSave() Then
            With SMTP
                .Sender.AcctType = 9
                .Sender.User_Get()

                .IsHtmlTag = True
            End With

            ' An empty sender address means no account is set up; the request is already saved, so
            ' only the mailing is skipped.
            If SMTP.Sender.Address.Equals("") Then
                Hide()
                JS_ShowAlert(Me, "Anh/Chị vui lòng cấu hình Tài khoản gửi mail.", "Thông báo . . .")

                Dim fr As New AP_frmEmailDefault
                fr.ShowDialog(JS_MainForm)
            Else
                SendMail()
            End If

            ' Set after any successful save, whether or not mail was sent.
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub SendMail()
        Dim ListSendMail As List(Of AP_clsRecipient) = Email_Get()

        With SMTP
            .Recipient.Subject = txtSubjects.Text
            .Recipient.Msg = txtRemark.Text
            ' The body is HTML because IsHtmlTag was set, so br and p tags render; a red footer
            ' follows the remark.
            .Recipient.Msg += "<br>"

            .Recipient.Msg += "<p style=""color:red"">"
            .Recipient.Msg += "<br>--@--@--@--@--@--@--@--@--@--@--@--@--@--@--@--@--@--@--"
            .Recipient.Msg += "<br>Email này được gửi tự động từ Phần mềm Welvotro.ERP."
            .Recipient.Msg += "<br>Anh/Chị vui lòng không gửi phản hồi vào địa chỉ email này.</p>"

            ' A failed send only alerts the user, since the request is already stored.
            If Not .Send(ListSendMail) Then
                JS_ShowAlert(Me, "Gửi mail không thành công. Yêu cầu đã được lưu.", "Thông báo . . .")
            End If
        End With
    End Sub

    Private Function Email_Get() As List(Of AP_clsRecipient)
        Dim Dt As New DataTable

        With AD_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "Supports_Email"

            .SqlParaClear()

            .SqlParaAdd("@MRowID", MRowID)

            Dt = .ReturnDataTable
        End With

        ' Each row's Email value fills both Name and Address; no rows give an empty list.
        Email_Get = New List(Of AP_clsRecipient)

        For Each Dr As DataRow In Dt.Rows
            Dim Email As New AP_clsRecipient With {
                .Name = Dr("Email"),
                .Address = Dr("Email")
            }

            Email_Get.Add(Email)
        Next
    End Function

End Class
