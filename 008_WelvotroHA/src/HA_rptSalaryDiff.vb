''' <summary>
''' Report screen (HA76): salary changes of each employee against the previous period: HA_rptPaymentD's screen over the procedure HA_rptSalaryDiff.
''' </summary>
Public Class HA_rptSalaryDiff : Inherits HA_rptPaymentD
    Public Sub New()
        Name = "HA_rptSalaryDiff" : Text = "HA:  Bảng biến động lương"
    End Sub
End Class
