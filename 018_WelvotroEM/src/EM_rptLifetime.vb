''' <summary>
''' Lifetime of the machines: running hours and maintenance up to the period's end (menu EM44): EM_rptMaster's screen over EM_rptLifetime.
''' </summary>
Public Class EM_rptLifetime
    Inherits EM_rptMaster

    Public Sub New()
        ' Its own name, so the menu's check for an open screen tells it from the other EM reports.
        Name = "EM_rptLifetime"
        Text = "Tuổi thọ máy"
    End Sub

    Protected Overrides ReadOnly Property ReportProc As String
        Get
            Return "EM_rptLifetime"
        End Get
    End Property
End Class
