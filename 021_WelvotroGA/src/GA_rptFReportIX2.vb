''' <summary>
''' Financial ratio analysis (GA96): GA_rptFReportCFA's screen over the procedure GA_rptFReportIX2.
''' </summary>
Public Class GA_rptFReportIX2 : Inherits GA_rptFReportCFA
    Public Sub New()
        Name = "GA_rptFReportIX2" : Text = "Phân tích chỉ số tài chính" : PivotTable = "GA_tmpFReportIX22"
    End Sub
End Class
