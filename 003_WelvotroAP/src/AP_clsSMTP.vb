' Builds and sends mail over SMTP from the configured sender account, using the recipient's
' subject, body and attachments. Callers fill Sender (for example through its User_Get) and
' Recipient, add files with FileAdd, and then call Send. Both public Send overloads check the
' sender, build a MailMessage and pass it to the private Send, which opens the SMTP connection.
' Every failure ends as a False return, and exceptions go to the text log instead of being raised.
Imports System.Net.Mail

Public Class AP_clsSMTP
    Public Property IsHtmlTag As Boolean = False
    Public Property Recipient As AP_clsRecipient
    Public Property Sender As AP_clsSender

    Public Sub New()
        Me.Sender = New AP_clsSender
        Me.Recipient = New AP_clsRecipient
    End Sub

    ''' <summary>
    ''' Wraps the file at the given path as an Attachment on Recipient.Files; both Send overloads
    ''' attach the whole list to their message.
    ''' </summary>
    Public Sub FileAdd(_File As String)
        Dim Attach As New Attachment(_File)
        Me.Recipient.Files.Add(Attach)
    End Sub

    Public Function Send() As Boolean
        Dim Rsl As Boolean = False

        ' Sender fields default to empty strings, so an unconfigured account shows a notice and
        ' returns False before any message is built.
        If Me.Sender.Address.Equals("") OrElse Me.Sender.Host.Equals("") Then
            Call Welvotro.Libs.JS_Funs.JS_MsgBox("Anh/Chị chưa cấu hình Tài khoản gửi mail.", MsgBoxStyle.YesNo, Welvotro.Libs.JS_MsgImage.Information, Welvotro.Libs.JS_MsgButton.OK)
            Return Rsl
        End If

        ' A missing recipient address returns False silently, without the notice.
        If String.IsNullOrEmpty(Me.Recipient.Address) Then Return Rsl

        Try
            Dim Msg As MailMessage = New MailMessage() With {
                .From = New MailAddress(Me.Sender.Address, Me.Sender.Name),
                .Body = Me.Recipient.Msg,
                .Subject = Me.Recipient.Subject,
                .IsBodyHtml = Me.IsHtmlTag
                }
            Msg.To.Add(New MailAddress(Me.Recipient.Address, Me.Recipient.Name))

            If (Me.Recipient.Files IsNot Nothing) Then
                For Each Itm In Me.Recipient.Files
                    Msg.Attachments.Add(Itm)
                Next
            End If

            Rsl = Me.Send(Msg)
        Catch ex As Exception
            Call Welvotro.SVR.Libs.JS_LogText(ex.Message)
        End Try

        Return Rsl
    End Function

    ''' <summary>
    ''' Sends one message to every address in the list, but subject, body and attachments still come
    ''' from the Recipient property; one malformed address throws in MailAddress and fails the whole
    ''' send.
    ''' </summary>
    Public Function Send(_Recipients As List(Of AP_clsRecipient)) As Boolean
        Dim Rsl As Boolean = False
        If Me.Sender.Address.Equals("") OrElse Me.Sender.Host.Equals("") Then
            Call Welvotro.Libs.JS_Funs.JS_MsgBox("Anh/Chị chưa cấu hình Tài khoản gửi mail.", MsgBoxStyle.YesNo, Welvotro.Libs.JS_MsgImage.Information, Welvotro.Libs.JS_MsgButton.OK)
            Return Rsl
        End If

        Try
            Dim Msg As MailMessage = New MailMessage() With {
                .From = New MailAddress(Me.Sender.Address, Me.Sender.Name),
                .Body = Me.Recipient.Msg,
                .Subject = Me.Recipient.Subject,
                .IsBodyHtml = Me.IsHtmlTag
                }

            For Each Itm In _Recipients
                Msg.To.Add(New MailAddress(Itm.Address, Itm.Name))
            Next

            If (Me.Recipient.Files IsNot Nothing) Then
                For Each Itm In Me.Recipient.Files
                    Msg.Attachments.Add(Itm)
                Next
            End If

            Rsl = Me.Send(Msg)
        Catch ex As Exception
            Call Welvotro.SVR.Libs.JS_LogText(ex.Message)
        End Try

        Return Rsl
    End Function

    ''' <summary>
    ''' Returns True only when SmtpClient.Send completes without an exception; the client
    ''' authenticates with the sender address and PassText, and the Using block disposes it after
    ''' each message.
    ''' </summary>
    Private Function Send(_Msg As MailMessage) As Boolean
        Dim Rsl As Boolean = False
        Try
            Using SmtpClient As Net.Mail.SmtpClient = New Net.Mail.SmtpClient() With {
                .Host = Me.Sender.Host,
                .Port = Me.Sender.Port,
                .EnableSsl = Me.Sender.IsSSL,
                .DeliveryMethod = Net.Mail.SmtpDeliveryMethod.Network,
                .UseDefaultCredentials = False,
                .Credentials = New System.Net.NetworkCredential(Me.Sender.Address, Me.Sender.PassText)
                }

                SmtpClient.Send(_Msg)
                Rsl = True
            End Using
        Catch ex As Exception
            Call Welvotro.SVR.Libs.JS_LogText(ex.Message)
        End Try

        Return Rsl
    End Function

End Class
