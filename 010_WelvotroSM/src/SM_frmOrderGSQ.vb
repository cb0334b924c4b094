''' <summary>
''' Picks approved quotes of the customer and their lines for a sales order. The checked lines are saved under SessionID; the caller loads them.
''' SM_frmOrderGSO's screen over the quotes (SQ).
''' </summary>
Public Class SM_frmOrderGSQ : Inherits SM_frmOrderGSO
    Public Sub New()
        Name = "SM_frmOrderGSQ" : Text = "Báo giá" : page1.Text = "Báo giá"
        TransFrom = "SQ" : ExceptText = " ((iApp>=3) AND (iClosed=0)" : DateField = "QuoteDate"
    End Sub
    Public Property SQDate As Date
        Get
            Return SODate
        End Get
        Set(value As Date)
            SODate = value
        End Set
    End Property
End Class
