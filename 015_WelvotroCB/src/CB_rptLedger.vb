Option Compare Text
''' <summary>
''' Report form (CB11): the cash and bank book. For each cash account, its balance before Date1, then
''' every voucher of the period that moves it, with the running balance: CB_rptTranR's screen over
''' the procedure CB_rptLedger. Opened from the menu, or as a drill-down (CB_Print.CB_Ledger) with
''' ParaFR filled, which prints at once.
''' </summary>
Public Class CB_rptLedger : Inherits CB_rptTranR
    Public Sub New()
        ProcName = "CB_rptLedger" : Name = "CB_rptLedger" : Text = "Sổ quỹ tiền mặt, tiền gửi" : Filter = ""
    End Sub

    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' A drill-down arrives with ParaFR filled. The flag is cleared before Print so that later
        ' activations do not run the report again.
        If Not ParaFR.IsThrilldown Then Exit Sub
        With ParaFR
            AP_iData1.Value = .iData
            AP_Branch1.Text = .BranchID
            AP_Branch1.IsBranch = .IsBranch
            AP_PeriodDate1.PeriodID = .PeriodID
            AP_PeriodDate1.Date1 = .Date1
            AP_PeriodDate1.Date2 = .Date2
            AP_AcctListed1.Text = Replace(.AccountID, "<Listed>", "%")
            .IsThrilldown = False
            Print(CByte(.iReturn))
        End With
    End Sub
End Class
