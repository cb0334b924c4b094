''' <summary>
''' The product lines of returned requisitions (IR) for a production receipt: MM_frmProductGMO on
''' TransID1 "IR", dated by IRDate.
''' </summary>
Public Class MM_frmProductGIR
    Inherits MM_frmProductGMO

    Public Sub New()
        TransID1 = "IR"
    End Sub

    Public Property IRDate As Date
        Get
            Return MODate
        End Get
        Set(value As Date)
            MODate = value
        End Set
    End Property
End Class
