''' <summary>
''' Picks the customer's deliveries and their lines for a return. The checked lines are saved under SessionID; the caller loads them.
''' SM_frmDeliveryGSO's screen over the SI documents towards ST.
''' </summary>
Public Class SM_frmReturnGSI : Inherits SM_frmDeliveryGSO
    Public Sub New()
        Name = "SM_frmReturnGSI" : Text = "Phiếu giao hàng" : page1.Text = "Phiếu giao hàng"
        TransFrom = "SI" : TransTo = "ST" : ExceptText = " ((iApp>=3) AND (TransID='SI')" : DateField = "DocumentDate"
    End Sub
    Public Property SIDate As Date
        Get
            Return SODate
        End Get
        Set(value As Date)
            SODate = value
        End Set
    End Property
End Class
