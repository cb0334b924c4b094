''' <summary>
''' The material lines of issue requisitions (IS) for a material export: MM_frmMaterialGMO on
''' TransID1 "IS", dated by ISDate.
''' </summary>
Public Class MM_frmMaterialGIS
    Inherits MM_frmMaterialGMO

    Public Sub New()
        TransID1 = "IS"
    End Sub

    Public Property ISDate As Date
        Get
            Return MODate
        End Get
        Set(value As Date)
            MODate = value
        End Set
    End Property
End Class

''' <summary>
''' The material lines of return requisitions (IR) for a material return: MM_frmMaterialGMO on
''' TransID1 "IR", dated by IRDate.
''' </summary>
Public Class MM_frmMaterialGIR
    Inherits MM_frmMaterialGMO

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
