''' <summary>
''' Maintenance orders of a period (menu EM49): EM_rptMaster's screen over EM_rptOrder.
''' </summary>
Public Class EM_rptOrder
    Inherits EM_rptMaster

    Public Sub New()
        ' Its own name, so the menu's check for an open screen tells it from the other EM reports.
        Name = "EM_rptOrder"
        Text = "Báo cáo lệnh bảo trì"
    End Sub

    Protected Overrides ReadOnly Property ReportProc As String
        Get
            Return "EM_rptOrder"
        End Get
    End Property
End Class
