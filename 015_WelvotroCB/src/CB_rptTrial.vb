''' <summary>
''' Report form (CB19): for each cash account, its balance at Date1, the receipts and payments of the
''' period and its balance at Date2: CB_rptTranR's screen over the procedure CB_rptTrial.
''' </summary>
Public Class CB_rptTrial : Inherits CB_rptTranR
    Public Sub New()
        ProcName = "CB_rptTrial" : Name = "CB_rptTrial" : Text = "Tổng hợp tồn quỹ" : Filter = ""
    End Sub
    ''' <summary>A double click on an account opens its book (CB_rptLedger) in the grid, for the same
    ''' period and filters.</summary>
    Protected Overrides Sub RowOpen(ByVal RowHandle As Integer)
        ParaFR.iReturn = 2
        ParaFR.AccountID = CStr(dgbGrid.GetRowCellValue(RowHandle, "AccountID"))
        CB_Print.CB_Ledger(ParaFR)
    End Sub
End Class
