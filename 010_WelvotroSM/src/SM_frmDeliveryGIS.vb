''' <summary>
''' Picks the customer's issue requests and their lines for a delivery. The checked lines are saved under SessionID; the caller loads them.
''' SM_frmDeliveryGSO's screen over the IS documents towards SI.
''' </summary>
Public Class SM_frmDeliveryGIS : Inherits SM_frmDeliveryGSO
    Public Sub New()
        Name = "SM_frmDeliveryGIS" : Text = "Phiếu yêu cầu xuất" : page1.Text = "Phiếu yêu cầu xuất"
        TransFrom = "IS" : TransTo = "SI" : ExceptText = " ((iApp>=3) AND (iClosed=0) AND (TransID='IS')" : DateField = "DocumentDate" : IsOrglFind = False
    End Sub
    Public Property ISDate As Date
        Get
            Return SODate
        End Get
        Set(value As Date)
            SODate = value
        End Set
    End Property
End Class
