''' <summary>
''' Codes that the branch and period pickers (AD_cmbBranchList.iMRP, AD_cmbPeriodList.iRange/iPeriodic) take.
''' </summary>
Public Class ADEnum
    Public Enum iMRP As Byte
        iMRP = 2
    End Enum
    Public Enum iRange As Byte
        iAll = 0
    End Enum
    Public Enum iPeriodic As Byte
        iAll = 0
    End Enum
End Class
