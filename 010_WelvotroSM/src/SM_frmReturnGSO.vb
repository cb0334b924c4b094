''' <summary>
''' Picks the customer's sales orders and their lines for a return. The checked lines are saved under SessionID; the caller loads them.
''' SM_frmDeliveryGSO's screen towards the return (ST), closed orders included.
''' </summary>
Public Class SM_frmReturnGSO : Inherits SM_frmDeliveryGSO
    Public Sub New()
        Name = "SM_frmReturnGSO"
        TransTo = "ST" : ExceptText = " ((S.iApp>=3) AND (S.IsParent=0)"
    End Sub
End Class
