Imports DevExpress.XtraGrid.Views.Grid

' BM's plans: the sales plan (BMS) entered with its lines, saved and found again on reopening; the cash plan (BMC) takes its lines
' from the receipt/payment types, keeps each amount's sign to its type, and prints; the sales plan report (BM52) sums the plans'
' lines; the cost plan (BME) takes its lines from the expense accounts and prints; the plans against what was done: sales (BM62)
' against orders and invoices, cash (BM64) against receipts and payments, cost (BM65) against the entries.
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
    ' Each plan: a new plan undone on an empty list leaves no plan to edit.
    <Fact>
    Public Sub PlanAddUndoneOnAnEmptyListLeavesNothingToEdit()
        For Each plan In {"BM_tblSales BMS", "BM_tblPurchase BMP", "BM_tblCash BMC", "BM_tblCost BME"}
            Dim p = plan.Split(" "c)
            Exec("DELETE FROM " & p(0) & "Detail") : Exec("DELETE FROM " & p(0))
            Dim screen = Session.Open(p(1))
            Session.Press(screen, "btnAdd")
            Using Session.Answer(DialogResult.Yes)
                Session.Press(screen, "btnUndo")
            End Using
            Assert.False(Session.Find(Of Control)(screen, "btnEdit").Enabled, p(1))
        Next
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

    ' A report whose saved layout has no columns opens, and its grid takes the columns of the data (for the items' plans).
    <Theory>
    <InlineData("BM52", "BudgetValue")>
    <InlineData("BM62", "ActualValue")>
    Public Sub Reports_WithoutSavedColumnsShowTheDatasColumns(code As String, column As String)
        Session.GridWithoutSavedColumns(code, Sub(grid) Assert.NotNull(grid.Columns(column)), fill:=Sub(screen) Session.Enter(screen, "cmbApplyID", "IT"))
    End Sub

    ' BMC: the types button fills a new plan's lines; a payment's amount above nought is refused, below nought saved; reopened with
    ' the types' names, and printed.
    <Fact>
    Public Sub CashPlanTakesTheTypesKeepsTheSignsAndPrints()
        Exec("DELETE FROM BM_tblCashDetail") : Exec("DELETE FROM BM_tblCash") : Exec("DELETE FROM CL_tblPRTypeList WHERE PRTypeID LIKE 'BMT%'")
        Exec("INSERT INTO CL_tblPRTypeList (PRTypeID, PRTypeName1, iPRType) VALUES ('BMT1', 'Thu bán hàng', 1), ('BMT2', 'Chi lương', 2)")
        Dim screen = Session.Open("BMC")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMemo1", "Ngân sách thử")
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
        Session.Press(screen, "btnPRType")
        Dim lines = CType(Session.Find(Of GridView)(screen, "dgvDetail").DataSource, DataTable)
        Dim ours = lines.Select("PRTypeID LIKE 'BMT%'", "PRTypeID")
        Assert.Equal(2, ours.Length)
        For Each other In lines.Select("PRTypeID NOT LIKE 'BMT%'") : lines.Rows.Remove(other) : Next
        ours(0)("BudgetAmt") = 5000000 : ours(1)("BudgetAmt") = 2000000
        Session.Press(screen, "btnSave")
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM BM_tblCash")))
        ours(1)("BudgetAmt") = -2000000
        Session.Press(screen, "btnSave")
        Assert.Equal(-2000000D, CDec(Scalar("SELECT SUM(BudgetAmt) FROM BM_tblCashDetail WHERE PRTypeID = 'BMT2' AND MRowID <> ''")))
        screen = Session.Open("BMC")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        Assert.Equal(3000000D, CDec(list.GetRowCellValue(0, "BudgetAmt")))
        Dim pages = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList")
        pages.SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageDoc")
        Application.DoEvents()
        Dim reopened = Session.Find(Of GridView)(screen, "dgvDetail")
        Assert.Equal("Thu bán hàng|Thu nhập Chi lương|Chi phí", String.Join(" ", Enumerable.Range(0, reopened.RowCount).Select(Function(i) reopened.GetRowCellValue(i, "PRTypeName1") & "|" & reopened.GetRowCellValue(i, "iPRTypeText"))))
        Session.Press(screen, "btnPrint")
        Assert.Contains("Chi lương", String.Join(" ", Session.Printed(Application.OpenForms.OfType(Of Welvotro.FR.FR_frmMaster).Last())))
    End Sub

    ' BM62: an item's plan of 1,000,000 against an order of 400,000 dated in the period and due the month after, and an invoice of
    ' 250,000 in the period: by order date the order counts, by delivery date it falls outside; what remains is the plan less each; printed.
    <Fact>
    Public Sub SalesActualCountsOrdersByTheDatePickedAndInvoices()
        Exec("DELETE FROM BM_tblSalesDetail") : Exec("DELETE FROM BM_tblSales") : Exec("DELETE FROM SM_tblOrderItem WHERE MRowID = 'BMO1'")
        Exec("DELETE FROM SM_tblOrder WHERE MRowID = 'BMO1'") : Exec("DELETE FROM SM_tblInvoiceItem WHERE MRowID = 'BMG1'")
        Exec("DELETE FROM IM_tblEntryItem WHERE RowID = 'BMI1'") : Exec("DELETE FROM GA_tblEntry WHERE MRowID = 'BMG1'")
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1) VALUES ('BMTI', 'Hàng thử')")
        Exec("INSERT INTO BM_tblSales (MRowID, BranchID, PeriodID, ApplyID) VALUES ('BMT1', 'CN01', '" & JS_PeriodID & "', 'IT')")
        Exec("INSERT INTO BM_tblSalesDetail (MRowID, DetailID, BudgetAmt) VALUES ('BMT1', 'BMTI', 1000000)")
        Dim p = "(SELECT p.Date1 FROM AD_tblPeriodList p WHERE p.PeriodID = '" & JS_PeriodID & "')"
        Exec("INSERT INTO SM_tblOrder (MRowID, OrderDate, BranchID) SELECT 'BMO1', " & p & ", 'CN01'")
        Exec("INSERT INTO SM_tblOrderItem (RowID, MRowID, ItemID, DevDate, BaseAmtBefVat) SELECT 'BMO1', 'BMO1', 'BMTI', DATE_ADD(" & p & ", INTERVAL 40 DAY), 400000")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentDate, BranchID, TransID) SELECT 'BMG1', " & p & ", 'CN01', 'SV'")
        Exec("INSERT INTO IM_tblEntryItem (RowID, MRowID, ItemID) VALUES ('BMI1', 'BMG1', 'BMTI')")
        Exec("INSERT INTO SM_tblInvoiceItem (RowID, MRowID, BaseAmtBefVat) VALUES ('BMI1', 'BMG1', 250000)")
        Dim screen = Session.Open("BM62")
        Session.Enter(screen, "cmbApplyID", "IT")
        Session.Enter(screen, "cmbPeriodID1", JS_PeriodID)
        Session.Enter(screen, "cmbPeriodID2", JS_PeriodID)
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        ' Other tests' orders in the period show as items with no plan: the item's own row is read.
        Dim row = Function() String.Join(" ", {"BudgetValue", "ImplmValue", "ActualValue", "ImplmRm", "ActualRm"}.Select(Function(c) CDec(grid.GetRowCellValue(
            Enumerable.Range(0, grid.RowCount).Single(Function(n) "BMTI".Equals(grid.GetRowCellValue(n, "DetailID"))), c)).ToString("0")))
        Session.Press(screen, "btnGrid")
        Assert.Equal("1000000 400000 250000 600000 750000", row())
        Session.Find(Of Welvotro.AP.AP_Option2)(screen, "AP_Option21").Value = 2
        Session.Press(screen, "btnGrid")
        Assert.Equal("1000000 0 250000 1000000 750000", row())
        Session.Press(screen, "btnPrint")
        Assert.Contains("Hàng thử", String.Join(" ", Session.Printed(Application.OpenForms.OfType(Of Welvotro.FR.FR_frmMaster).Last())))
    End Sub

    ' BM64: a payment type's plan of -90 against a payment voucher of 70 and a receipt entry with no voucher, whose debits (30) count.
    <Fact>
    Public Sub CashActualSignsPaymentsAsTheirPlan()
        Exec("DELETE FROM BM_tblCashDetail") : Exec("DELETE FROM BM_tblCash") : Exec("DELETE FROM CL_tblPRTypeList WHERE PRTypeID LIKE 'BMT%'")
        Exec("DELETE FROM GA_tblEntryDetail WHERE MRowID LIKE 'BMG%'") : Exec("DELETE FROM CB_tblVoucher WHERE MRowID LIKE 'BMG%'") : Exec("DELETE FROM GA_tblEntry WHERE MRowID LIKE 'BMG%'")
        Exec("INSERT INTO CL_tblPRTypeList (PRTypeID, PRTypeName1, iPRType) VALUES ('BMT1', 'Thu', 1), ('BMT2', 'Chi', 2)")
        Exec("INSERT INTO BM_tblCash (MRowID, BranchID, PeriodID) VALUES ('BMT1', 'CN01', '" & JS_PeriodID & "')")
        Exec("INSERT INTO BM_tblCashDetail (MRowID, PRTypeID, BudgetAmt) VALUES ('BMT1', 'BMT2', -90)")
        Dim p = "(SELECT p.Date1 FROM AD_tblPeriodList p WHERE p.PeriodID = '" & JS_PeriodID & "')"
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentDate, BranchID, PRTypeID) SELECT 'BMG1', " & p & ", 'CN01', 'BMT2' UNION ALL SELECT 'BMG2', " & p & ", 'CN01', 'BMT1'")
        Exec("INSERT INTO CB_tblVoucher (MRowID, BaseAmt) VALUES ('BMG1', 70)")
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit) VALUES ('BMG2', 'BMG2', '1111', 30), ('BMG1', 'BMG1', '3341', 70)")
        Dim screen = Session.Open("BM64")
        Session.Enter(screen, "cmbPeriodID1", JS_PeriodID)
        Session.Enter(screen, "cmbPeriodID2", JS_PeriodID)
        Session.Press(screen, "btnGrid")
        Dim rows = CType(Session.Find(Of DevExpress.XtraPivotGrid.PivotGridControl)(screen, "PivotGridControl1").DataSource, DataTable)
        ' Other classes' receipts and payments of the period come under their own types: the test's types are read.
        Assert.Equal("BMT1:0/30/-30 BMT2:-90/-70/-20", String.Join(" ", rows.Select("PRTypeID LIKE 'BMT%'", "PRTypeID").Select(Function(r) r("PRTypeID") & ":" & CDec(r("BudgetAmt")).ToString("0") & "/" & CDec(r("ActualAmt")).ToString("0") & "/" & CDec(r("RemainAmt")).ToString("0"))))
    End Sub

    ' BME: the accounts button fills a new cost plan's lines with the expense accounts; saved, reopened with the account's name, and
    ' printed through its own print.
    <Fact>
    Public Sub CostPlanTakesTheAccountsAndPrints()
        Exec("DELETE FROM BM_tblCostDetail") : Exec("DELETE FROM BM_tblCost")
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1) VALUES ('6427', 'Chi phí bằng tiền khác'), ('1111', 'Tiền mặt')")
        Dim screen = Session.Open("BME")
        Session.Press(screen, "btnAdd")
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
        Session.Press(screen, "btnCost")
        Dim lines = CType(Session.Find(Of GridView)(screen, "dgvDetail").DataSource, DataTable)
        Assert.Empty(lines.Select("AcctID = '1111'"))
        lines.Select("AcctID = '6427'")(0)("BudgetAmt") = 800000
        Session.Press(screen, "btnSave")
        screen = Session.Open("BME")
        Dim pages = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList")
        pages.SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageDoc")
        Application.DoEvents()
        Dim reopened = Session.Find(Of GridView)(screen, "dgvDetail")
        Dim i = Enumerable.Range(0, reopened.RowCount).First(Function(n) "6427".Equals(reopened.GetRowCellValue(n, "AcctID")))
        Assert.Equal("Chi phí bằng tiền khác", reopened.GetRowCellValue(i, "AcctName"))
        Assert.Equal(800000D, CDec(reopened.GetRowCellValue(i, "BudgetAmt")))
        Session.Press(screen, "btnPrint")
        Assert.Contains("Chi phí bằng tiền khác", String.Join(" ", Session.Printed(Application.OpenForms.OfType(Of Welvotro.FR.FR_frmMaster).Last())))
    End Sub

    ' BM65: the plan's account against the entries' debits less credits on it (an account no plan names stays out, and so does the
    ' period's closing entry to 911); a project typed with * keeps only the lines of the projects it fits.
    <Fact>
    Public Sub CostActualNetsTheEntriesAndKeepsTheProjectsPicked()
        Exec("DELETE FROM BM_tblCostDetail") : Exec("DELETE FROM BM_tblCost")
        Exec("DELETE FROM GA_tblEntryDetail WHERE MRowID LIKE 'BMG%'") : Exec("DELETE FROM GA_tblEntry WHERE MRowID LIKE 'BMG%'")
        Exec("INSERT INTO BM_tblCost (MRowID, BranchID, PeriodID) VALUES ('BMT1', 'CN01', '" & JS_PeriodID & "')")
        Exec("INSERT INTO BM_tblCostDetail (MRowID, AcctID, ProjID, BudgetAmt) VALUES ('BMT1', '6427', 'DA1', 500), ('BMT1', '6427', 'XB2', 300)")
        Dim p = "(SELECT p.Date1 FROM AD_tblPeriodList p WHERE p.PeriodID = '" & JS_PeriodID & "')"
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentDate, BranchID) SELECT 'BMG1', " & p & ", 'CN01' UNION ALL SELECT 'BMG2', " & p & ", 'CN01'")
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, ProjID, Debit, Credit) VALUES ('BMG1', 'BMG1', '6427', 'DA1', 120, 0), " &
             "('BMG2', 'BMG1', '6427', 'DA1', 0, 20), ('BMG3', 'BMG1', '1111', 'DA1', 0, 100), ('BMG4', 'BMG2', '6427', 'DA1', 0, 100), ('BMG5', 'BMG2', '911', 'DA1', 100, 0)")
        Dim screen = Session.Open("BM65")
        Session.Enter(screen, "cmbPeriodID1", JS_PeriodID)
        Session.Enter(screen, "cmbPeriodID2", JS_PeriodID)
        Session.Find(Of Welvotro.AP.AP_PrintListed)(screen, "AP_ProjList").Text = "DA*"
        Session.Press(screen, "btnGrid")
        Dim rows = CType(Session.Find(Of DevExpress.XtraPivotGrid.PivotGridControl)(screen, "PivotGridControl1").DataSource, DataTable)
        Assert.Equal("6427/DA1:500/100/400", String.Join(" ", rows.Rows.Cast(Of DataRow).Select(Function(r) r("AcctID") & "/" & r("ProjID") & ":" & CDec(r("BudgetAmt")).ToString("0") & "/" & CDec(r("ActualAmt")).ToString("0") & "/" & CDec(r("RemainAmt")).ToString("0"))))
    End Sub

    ' BM65 after MZ93: the production closing that moves the period's 1,690,000 on 6211 to 1541 leaves it the plan's actual, as MZ92
    ' leaves it out of the real cost.
    <Fact>
    Public Sub CostActualKeepsWhatTheProductionClosingMoves()
        Exec("DELETE FROM BM_tblCostDetail") : Exec("DELETE FROM BM_tblCost")
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1) VALUES ('1541', 'Chi phí SXKD dở dang'), ('6211', 'Chi phí NVL trực tiếp')")
        JS_dtAcct = Nothing
        Exec("INSERT INTO BM_tblCost (MRowID, BranchID, PeriodID) VALUES ('BMT2', 'CN01', '" & JS_PeriodID & "')")
        Exec("INSERT INTO BM_tblCostDetail (MRowID, AcctID, BudgetAmt) VALUES ('BMT2', '6211', 2000000)")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentDate, BranchID) SELECT 'BMG3', p.Date1, 'CN01' FROM AD_tblPeriodList p WHERE p.PeriodID = '" & JS_PeriodID & "'")
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, JobID, Debit) VALUES ('BMG6', 'BMG3', '6211', 'BMJ', 1690000)")
        Dim closing = Session.Open("MZ93")
        Session.Enter(closing, "cmb154", "1541")
        Session.Enter(closing, "txtDocumentID", "BMSX")
        Session.Press(closing, "btnAdd")
        Session.Press(closing, "btnSave")
        Dim screen = Session.Open("BM65")
        Session.Enter(screen, "cmbPeriodID1", JS_PeriodID)
        Session.Enter(screen, "cmbPeriodID2", JS_PeriodID)
        Session.Press(screen, "btnGrid")
        Dim rows = CType(Session.Find(Of DevExpress.XtraPivotGrid.PivotGridControl)(screen, "PivotGridControl1").DataSource, DataTable)
        Assert.Equal(1690000D, rows.Select("AcctID = '6211'").Sum(Function(r) CDec(r("ActualAmt"))))
    End Sub

    ' Presses the plan's Get in its tools, ticks the code in the picker that opens and takes it.
    Private Shared Sub GetTicked(screen As Form, code As String)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of Welvotro.AP.AP_frmPrintListed).FirstOrDefault(Function(x) x.Visible)
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                                   Dim list = Session.Find(Of JS_GridView)(f, "dgvList")
                                   For i = 0 To list.RowCount - 1
                                       If code.Equals(list.GetRowCellValue(i, "PrintID")) Then list.CheckSelection.SelectRow(i, True)
                                   Next
                                   Session.Press(f, "btnSave")
                                   f.Close()
                               End Sub
        timer.Start()
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
        Session.Press(screen, "btnGet")
        timer.Dispose()
    End Sub

    ' BMS's Get: the customers ticked in the picker become the plan's lines, with their names.
    <Fact>
    Public Sub SalesPlanGetsTheTickedCustomersAsLines()
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsCustomer) VALUES ('BMTK', 'Khách thử', 1)")
        Dim screen = Session.Open("BMS")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbApplyID", "OJ")
        GetTicked(screen, "BMTK")
        Dim lines = CType(Session.Find(Of GridView)(screen, "dgvDetail").DataSource, DataTable)
        Assert.Equal({"BMTK Khách thử"}, lines.Rows.Cast(Of DataRow).Select(Function(r) r("DetailID") & " " & r("DetailName")).ToArray())
    End Sub

    ' An item of its own unit, for the purchase plans.
    Private Shared Sub PurchaseItem()
        Exec("DELETE FROM BM_tblPurchaseDetail") : Exec("DELETE FROM BM_tblPurchase")
        Exec("INSERT IGNORE INTO CL_tblItemUM (UMID, UMName1) VALUES ('BMTU', 'Thùng')")
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID) VALUES ('BMTP', 'Hàng mua thử', 'BMTU')")
    End Sub

    ' BMP: an item ticked in the picker becomes the plan's line with the item's unit; with its quantity and amount the plan saves,
    ' reopens with the line, and prints.
    <Fact>
    Public Sub PurchasePlanGetsTheItemWithItsUnitSavesReopensAndPrints()
        PurchaseItem()
        Dim screen = Session.Open("BMP")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMemo1", "Mua thử")
        GetTicked(screen, "BMTP")
        Dim lines = CType(Session.Find(Of GridView)(screen, "dgvDetail").DataSource, DataTable)
        Assert.Equal("BMTU", lines.Rows(0)("UMID"))
        lines.Rows(0)("BudgetQty") = 12 : lines.Rows(0)("BudgetAmt") = 3600000
        Session.Press(screen, "btnSave")
        screen = Session.Open("BMP")
        Assert.Equal(3600000D, CDec(Session.Find(Of GridView)(screen, "dgvList").GetRowCellValue(0, "BudgetAmt")))
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageDoc")
        Application.DoEvents()
        Dim reopened = Session.Find(Of GridView)(screen, "dgvDetail")
        Assert.Equal("BMTP Hàng mua thử BMTU 12", String.Join(" ", {"DetailID", "DetailName", "UMID", "BudgetQty"}.Select(Function(c) CStr(reopened.GetRowCellValue(0, c)).Replace(".0000", ""))))
        Session.Press(screen, "btnPrint")
        Assert.Contains("Hàng mua thử", String.Join(" ", Session.Printed(Application.OpenForms.OfType(Of Welvotro.FR.FR_frmMaster).Last())))
    End Sub

    ' A period holds one purchase plan of an apply-to code: a copy of the plan is refused in its own period and, moved to the next
    ' period, saves with the lines it copied.
    <Fact>
    Public Sub PurchasePlanCopyIsRefusedInItsPeriodAndSavesInTheNext()
        PurchaseItem()
        Exec("INSERT INTO BM_tblPurchase (MRowID, BranchID, PeriodID, ApplyID) VALUES ('BMP1', '" & JS_BranchID & "', '" & JS_PeriodID & "', 'IT')")
        Exec("INSERT INTO BM_tblPurchaseDetail (MRowID, DetailID, UMID, BudgetQty, BudgetAmt) VALUES ('BMP1', 'BMTP', 'BMTU', 3, 900)")
        Dim screen = Session.Open("BMP")
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageDoc")
        Application.DoEvents()
        Session.Find(Of JS_Button)(screen, "btnAdd").MenuStrip.Items("mnuCopy").PerformClick()
        Session.Press(screen, "btnSave")
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM BM_tblPurchase")))
        Dim nextPeriod = CStr(Scalar("SELECT MIN(p.PeriodID) FROM AD_tblPeriodList p WHERE p.PeriodID > '" & JS_PeriodID & "'"))
        Session.Enter(screen, "cmbPeriodID", nextPeriod)
        Session.Press(screen, "btnSave")
        Assert.Equal("BMTP BMTU 3 900", CStr(Scalar("SELECT CONCAT_WS(' ', d.DetailID, d.UMID, CAST(d.BudgetQty AS SIGNED), CAST(d.BudgetAmt AS SIGNED)) FROM BM_tblPurchaseDetail d " &
            "JOIN BM_tblPurchase h ON h.MRowID = d.MRowID WHERE h.PeriodID = '" & nextPeriod & "'")))
    End Sub

    ' BM54's pivot view: the cash plan's lines of the period go into the pivot's workbook.
    <Fact>
    Public Sub CashPlanReportPivotsThePlan()
        Exec("DELETE FROM BM_tblCashDetail") : Exec("DELETE FROM BM_tblCash")
        Exec("DELETE FROM CL_tblPRTypeList WHERE PRTypeID = 'BMT3'")
        Exec("INSERT INTO CL_tblPRTypeList (PRTypeID, PRTypeName1, iPRType) VALUES ('BMT3', 'Thu khác', 1)")
        Exec("INSERT INTO BM_tblCash (MRowID, BranchID, PeriodID) VALUES ('BMT1', 'CN01', '" & JS_PeriodID & "')")
        Exec("INSERT INTO BM_tblCashDetail (MRowID, PRTypeID, BudgetAmt) VALUES ('BMT1', 'BMT3', 7654321)")
        Dim screen = Session.Open("BM54")
        Session.Enter(screen, "cmbPeriodID1", JS_PeriodID)
        Session.Enter(screen, "cmbPeriodID2", JS_PeriodID)
        Dim pivot = IO.Path.Combine(IO.Path.GetTempPath(), "BM_rptCashBudget.xlsx")
        IO.File.Delete(pivot)
        Session.Press(screen, "btnPivot")
        Dim zip As Object = Reflection.Assembly.Load("System.IO.Compression.FileSystem, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089").GetType("System.IO.Compression.ZipFile").GetMethod("OpenRead").Invoke(Nothing, {pivot})
        Using sheet As New IO.StreamReader(CType(zip.GetEntry("xl/worksheets/sheet1.xml").Open(), IO.Stream))
            Dim text = sheet.ReadToEnd()
            Assert.Contains("Thu khác", text)
            Assert.Contains("7654321", text)
        End Using
        zip.Dispose()
    End Sub
End Class
