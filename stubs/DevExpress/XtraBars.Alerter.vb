' Stand-in for DevExpress XtraBars Alerter and ToastNotifications: an alert or toast is a small window with a caption,
' text and image at the screen's lower right that closes itself after its delay or when clicked. No animation.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.XtraBars.Alerter
    ''' The small window an alert or toast shows.
    Friend Class AlertWindow
        Inherits Form
        Private ReadOnly _timer As New Timer
        Public Sub New(caption As String, text As String, image As Image, delay As Integer)
            FormBorderStyle = FormBorderStyle.FixedToolWindow : ShowInTaskbar = False : TopMost = True
            StartPosition = FormStartPosition.Manual : Size = New Size(320, 110) : Me.Text = caption
            Dim pic As New PictureBox With {.Image = image, .Dock = DockStyle.Left, .Width = If(image Is Nothing, 0, 40), .SizeMode = PictureBoxSizeMode.CenterImage}
            Dim lbl As New Label With {.Text = text, .Dock = DockStyle.Fill, .Padding = New Padding(6), .TextAlign = ContentAlignment.MiddleLeft}
            Controls.Add(lbl) : Controls.Add(pic)
            AddHandler lbl.Click, Sub() Close()
            AddHandler pic.Click, Sub() Close()
            Dim area = Screen.PrimaryScreen.WorkingArea
            Dim shown = Application.OpenForms.OfType(Of AlertWindow)().Count()
            Location = New Point(area.Right - Width - 8, area.Bottom - (Height + 8) * (shown + 1))
            _timer.Interval = Math.Max(500, delay)
            AddHandler _timer.Tick, Sub() Close()
        End Sub
        Protected Overrides Sub OnShown(e As EventArgs)
            MyBase.OnShown(e)
            _timer.Start()
        End Sub
        Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
            _timer.Stop() : _timer.Dispose()
            MyBase.OnFormClosed(e)
        End Sub
        Public Shared Sub Popup(owner As Object, caption As String, text As String, image As Image, delay As Integer)
            Dim w As New AlertWindow(caption, text, image, delay)
            Dim f = TryCast(owner, Form)
            If f IsNot Nothing AndAlso Not f.IsDisposed Then w.Show(f) Else w.Show()
        End Sub
    End Class

    ''' Shows alerts for AutoFormDelay milliseconds.
    Partial Public Class AlertControl
        Inherits Component
        Public Property AutoFormDelay As Integer = 7000
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Sub Show(owner As Object, caption As String, text As String)
            Show(owner, caption, text, Nothing)
        End Sub
        Public Sub Show(owner As Object, caption As String, text As String, image As Image)
            AlertWindow.Popup(owner, caption, text, image, AutoFormDelay)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.ToastNotifications
    Public Enum ToastNotificationTemplate
        Text01 = 0
        Text02 = 1
        Text03 = 2
        Text04 = 3
        ImageAndText01 = 4
        ImageAndText02 = 5
        ImageAndText03 = 6
        ImageAndText04 = 7
    End Enum
    Public Enum ToastNotificationDuration
        [Default] = 0
        [Short] = 1
        [Long] = 2
    End Enum

    Partial Public Class ToastNotification
        Public Property ID As Object
        Public Property Header As String
        Public Property Body As String
        Public Property Duration As ToastNotificationDuration
        Public Property Image As Image
        Public Property Template As ToastNotificationTemplate
    End Class

    ''' Shows its notifications as small windows: a short one for 7 seconds, a long one for 25.
    Partial Public Class ToastNotificationsManager
        Inherits Component
        Public Property ApplicationName As String
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Sub ShowNotification(notification As ToastNotification)
            If notification Is Nothing Then Return
            ' Template, ID and the manager's ApplicationName play no part here, and Default and
            ' Short both give 7000 ms, so every notification becomes the same caption, text and
            ' image window, unlike DevExpress, where the template picks the toast's layout.
            Alerter.AlertWindow.Popup(Nothing, notification.Header, notification.Body, notification.Image, If(notification.Duration = ToastNotificationDuration.Long, 25000, 7000))
        End Sub
    End Class
End Namespace
