''' <summary>
''' Report screen (HA65): personal income tax withheld from each employee's pay: HA_rptPaymentD's screen over the procedure HA_rptPitSheet.
''' </summary>
Public Class HA_rptPitSheet : Inherits HA_rptPaymentD
    Public Sub New()
        Name = "HA_rptPitSheet" : Text = "HA:  Bảng khấu trừ thuế TNCN"
    End Sub
End Class
