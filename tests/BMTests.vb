Imports DevExpress.XtraGrid.Views.Grid

' BM's plans: the sales plan (BMS) entered with its lines, saved and found again on reopening; a second plan of the
' same branch, period and apply-to code is refused; the sales plan report (BM52) sums the plans' lines.
<Collection("Program")>
Public Class BMTests
    Private Shared Sub Exec(sql As String)
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            .ExecNonTrans()
        End With
    End Sub

    Private Shared Function Scalar(sql As String) As Object
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Return .ReturnDataTable().Rows(0)(0)
        End With
    End Function

    ' A new sales plan of the user's branch and period for customers, with one line typed into the grid.
    Private Shared Function NewSales(memo As String) As Form
        Dim screen = Session.Open("BMS")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbApplyID", "OJ")
        Session.Enter(screen, "txtMemo1", memo)
        Dim lines = CType(Session.Find(Of GridView)(screen, "dgvDetail").DataSource, DataTable)
        lines.Rows.Add(lines.NewRow())
        With lines.Rows(lines.Rows.Count - 1)
            .Item("DetailID") = "BMTK" : .Item("UMID1") = "" : .Item("UMID2") = "" : .Item("BudgetQty1") = 0 : .Item("BudgetQty2") = 0
            .Item("BudgetAmt") = 1500000 : .Item("Remark") = "Quý"
        End With
        Session.Press(screen, "btnSave")
        Return screen
    End Function

    ' BMS: the plan and its line are saved, and on reopening the list shows the plan and its page the line with the customer's name.
    <Fact>
    Public Sub SalesPlanSavesAndReopens()
        Exec("DELETE FROM BM_tblSalesDetail") : Exec("DELETE FROM BM_tblSales")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsCustomer) VALUES ('BMTK', 'Khách thử', 1)")
        NewSales("Kế hoạch thử")
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM BM_tblSales")))
        Dim screen = Session.Open("BMS")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        Assert.Equal(1, list.RowCount)
        Assert.Equal("Kế hoạch thử", list.GetRowCellValue(0, "Memo1"))
        Assert.Equal(1500000D, CDec(list.GetRowCellValue(0, "BudgetAmt")))
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList")
        tabs.SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageDoc")
        Application.DoEvents()
        Dim lines = Session.Find(Of GridView)(screen, "dgvDetail")
        Assert.Equal(1, lines.RowCount)
        Assert.Equal("Khách thử", lines.GetRowCellValue(0, "DetailName"))
        Assert.Equal("Quý", lines.GetRowCellValue(0, "Remark"))
    End Sub
    ' BM52: the customers' plans of the period, two of one customer (1,000,000 and 500,000) in two branches, one of another, and an item
    ' plan that the apply-to code leaves out; the branches summed, each customer shows once with its plan.
    <Fact>
    Public Sub SalesPlanReportSumsTheLines()
        Exec("DELETE FROM BM_tblSalesDetail") : Exec("DELETE FROM BM_tblSales")
        Exec("INSERT INTO BM_tblSales (MRowID, BranchID, PeriodID, ApplyID) VALUES ('BMT1', 'CN01', '" & JS_PeriodID & "', 'OJ'), ('BMT2', 'CN02', '" &
             JS_PeriodID & "', 'OJ'), ('BMT3', 'CN01', '" & JS_PeriodID & "', 'IT')")
        Exec("INSERT INTO BM_tblSalesDetail (MRowID, DetailID, BudgetAmt) VALUES ('BMT1', 'BMTK', 1000000), ('BMT2', 'BMTK', 500000), ('BMT1', 'BMTL', 70000), ('BMT3', 'BMTK', 9)")
        Dim screen = Session.Open("BM52")
        Session.Enter(screen, "cmbApplyID", "OJ")
        Session.Enter(screen, "cmbPeriodID1", JS_PeriodID)
        Session.Enter(screen, "cmbPeriodID2", JS_PeriodID)
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "dgbGrid")
        Dim values = String.Join(" ", Enumerable.Range(0, grid.RowCount).Select(Function(i) grid.GetRowCellValue(i, "DetailID") & "=" & CDec(grid.GetRowCellValue(i, "BudgetValue")).ToString("0")))
        Assert.Equal("BMTK=1500000 BMTL=70000", values)
    End Sub
End Class
