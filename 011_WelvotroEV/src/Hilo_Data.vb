''' <summary>
''' The JSON body sent to the Hilo e-invoice service: the invoice form and series with the invoice
''' XML when issuing, or the invoice's key (Fkey) when cancelling or asking for its number.
''' </summary>
Public Class Hilo_Data
    Public Property Fkey As String
    Public Property Pattern As String
    Public Property Serial As String
    Public Property XmlData As String
End Class

''' <summary>
''' One invoice in the service's reply: its key, form, series and number.
''' </summary>
Public Class Hilo_InvResult
    Public Property Fkey As String = ""
    Public Property Pattern As String = ""
    Public Property Serial As String = ""
    Public Property No As String = "0"
End Class
