''' <summary>
''' Picks the customer's receipt requests and their lines for a return. The checked lines are saved under SessionID; the caller loads them.
''' SM_frmDeliveryGSO's screen over the IR documents towards ST.
''' </summary>
Public Class SM_frmReturnGIR : Inherits SM_frmDeliveryGSO
    Public Sub New()
        Name = "SM_frmReturnGIR" : Text = "Phiếu yêu cầu nhập" : page1.Text = "Phiếu yêu cầu nhập"
        TransFrom = "IR" : TransTo = "ST" : ExceptText = " ((iApp>=3) AND (iClosed=0) AND (TransID='IR')" : DateField = "DocumentDate" : IsOrglFind = False
    End Sub
    Public Property IRDate As Date
        Get
            Return SODate
        End Get
        Set(value As Date)
            SODate = value
        End Set
    End Property
End Class
