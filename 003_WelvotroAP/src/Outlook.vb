Imports System.Configuration

''' <summary>
''' The built-in mail account (AP_clsSender's type 9) and the company key (CheckID), read from the
''' program's settings (appSettings MailName, MailAddress, MailPass, MailHost, MailPort, MailSSL,
''' MailCheckID); a missing key leaves the value empty. Salt is kept as given.
''' </summary>
Public Class Outlook
    Public Property Salt As String = ""

    Private Function Setting(ByVal key As String, ByVal empty As String) As String
        Dim value As String = ConfigurationManager.AppSettings(key)
        Return If(String.IsNullOrEmpty(value), empty, value)
    End Function

    Public ReadOnly Property Name As String
        Get
            Return Setting("MailName", "")
        End Get
    End Property
    Public ReadOnly Property Address As String
        Get
            Return Setting("MailAddress", "")
        End Get
    End Property
    Public ReadOnly Property PassText As String
        Get
            Return Setting("MailPass", "")
        End Get
    End Property
    Public ReadOnly Property Host As String
        Get
            Return Setting("MailHost", "")
        End Get
    End Property
    Public ReadOnly Property Port As Integer
        Get
            Return CInt(Setting("MailPort", "25"))
        End Get
    End Property
    Public ReadOnly Property IsSSL As Boolean
        Get
            Return CBool(Setting("MailSSL", "False"))
        End Get
    End Property
    Public ReadOnly Property CheckID As String
        Get
            Return Setting("MailCheckID", "")
        End Get
    End Property
End Class
