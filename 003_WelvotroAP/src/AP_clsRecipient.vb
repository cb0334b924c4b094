' Holds a recipient's name, address, subject, body and an attachment list that the constructor
' creates empty.
Imports System.Net.Mail
Public Class AP_clsRecipient
    Public Property Name As String
    Public Property Address As String
    Public Property Subject As String
    Public Property Msg As String
    Public Property Files As List(Of Attachment)

    Public Sub New()
        Files = New List(Of Attachment)
    End Sub

End Class
