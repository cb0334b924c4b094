''' <summary>
''' The lines of sales plans (SM) for a master plan: MM_frmMasterGSO on TransID1 "SM", dated by SMDate.
''' </summary>
Public Class MM_frmMasterGSM
    Inherits MM_frmMasterGSO

    Public Sub New()
        TransID1 = "SM"
        Text = "Kế hoạch bán hàng"
    End Sub

    Public Property SMDate As Date
        Get
            Return SODate
        End Get
        Set(value As Date)
            SODate = value
        End Set
    End Property
End Class
