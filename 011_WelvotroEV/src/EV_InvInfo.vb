''' <summary>
''' An invoice's identity as the e-invoice service returns it: its key at the service, form,
''' series and number.
''' </summary>
Public Class EV_InvInfo
    Public Property VanGuiID As String = ""
    Public Property InvForm As String = ""
    Public Property InvSeri As String = ""
    Public Property InvNo As Integer = 0
End Class
