''' <summary>
''' Maintenance due month by month over the period (menu EM48): EM_rptMaster's screen over EM_rptAlertM.
''' </summary>
Public Class EM_rptAlertM
    Inherits EM_rptMaster

    Public Sub New()
        ' Its own name, so the menu's check for an open screen tells it from the other EM reports.
        Name = "EM_rptAlertM"
        Text = "Cảnh báo bảo trì theo tháng"
    End Sub

    Protected Overrides ReadOnly Property ReportProc As String
        Get
            Return "EM_rptAlertM"
        End Get
    End Property
End Class
