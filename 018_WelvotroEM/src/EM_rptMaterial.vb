''' <summary>
''' Materials used by the maintenance orders of a period (menu EM43): EM_rptMaster's screen over EM_rptMaterial.
''' </summary>
Public Class EM_rptMaterial
    Inherits EM_rptMaster

    Public Sub New()
        ' Its own name, so the menu's check for an open screen tells it from the other EM reports.
        Name = "EM_rptMaterial"
        Text = "Vật tư bảo trì"
    End Sub

    Protected Overrides ReadOnly Property ReportProc As String
        Get
            Return "EM_rptMaterial"
        End Get
    End Property
End Class
