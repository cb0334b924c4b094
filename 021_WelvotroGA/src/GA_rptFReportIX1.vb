''' <summary>
''' Financial ratios (GA95): GA_rptFReportCFA's screen over the procedure GA_rptFReportIX1.
''' </summary>
Public Class GA_rptFReportIX1 : Inherits GA_rptFReportCFA
    Public Sub New()
        Name = "GA_rptFReportIX1" : Text = "Chỉ số tài chính" : PivotTable = "GA_tmpFReportIX12"
    End Sub
End Class
