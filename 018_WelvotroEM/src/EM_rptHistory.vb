''' <summary>
''' Maintenance history of the machines over a period (menu EM42): EM_rptMaster's screen over EM_rptHistory.
''' </summary>
Public Class EM_rptHistory
    Inherits EM_rptMaster

    Public Sub New()
        ' Its own name, so the menu's check for an open screen tells it from the other EM reports.
        Name = "EM_rptHistory"
        Text = "Lịch sử bảo trì"
    End Sub

    Protected Overrides ReadOnly Property ReportProc As String
        Get
            Return "EM_rptHistory"
        End Get
    End Property
End Class
