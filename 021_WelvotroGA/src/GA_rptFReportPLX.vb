''' <summary>
''' Menu GA91: the business result by project and job, the screen GA_rptProjPL that no menu opened.
''' </summary>
Public Class GA_rptFReportPLX
    Inherits GA_rptProjPL
End Class
