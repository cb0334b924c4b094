''' <summary>
''' Maintenance due week by week over the period (menu EM47): EM_rptMaster's screen over EM_rptAlertW.
''' </summary>
Public Class EM_rptAlertW
    Inherits EM_rptMaster

    Public Sub New()
        ' Its own name, so the menu's check for an open screen tells it from the other EM reports.
        Name = "EM_rptAlertW"
        Text = "Cảnh báo bảo trì theo tuần"
    End Sub

    Protected Overrides ReadOnly Property ReportProc As String
        Get
            Return "EM_rptAlertW"
        End Get
    End Property
End Class
