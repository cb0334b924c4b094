''' <summary>
''' Capacity of each machine day by day over a period (menu MM57): MM_rptMacCateCap's screen over
''' MM_rptMachineCap.
''' </summary>
Public Class MM_rptMachineCap
    Inherits MM_rptMacCateCap

    Public Sub New()
        Text = "Năng lực máy"
    End Sub

    Protected Overrides ReadOnly Property ReportProc As String
        Get
            Return "MM_rptMachineCap"
        End Get
    End Property
End Class
