Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.DM

<Collection("Program")>
Public Class DMTests

    Private Shared Sub Exec(sql As String)
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            .ExecNonTrans()
        End With
    End Sub

    Private Shared Function Rows(sql As String) As String()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Return .ReturnDataTable().Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
        End With
    End Function

    ' A debt account, an object that is customer and staff, and a bank; the documents and contracts T7* cleared.
    Private Shared Sub Clear()
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('T7A', 'Phải thu thử', 3), ('131T7', 'Phải thu thử', 3)")
        Exec("INSERT IGNORE INTO CL_tblForgList (ForgID, ForgName, FixedRate) VALUES ('VND', 'Đồng', 1)")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, StaffID, IsCustomer, IsEmployee, DebtRecAcctID, OrglID) VALUES ('T7O', 'Khách thử', 'T7O', 1, 1, 'T7A', 'VND')")
        Exec("DELETE FROM GA_tblEntryDetail WHERE DebtID LIKE 'T7%' OR AccountID IN ('131T7', '111T7') OR MRowID IN (SELECT e.MRowID FROM GA_tblEntry e WHERE e.DocumentID LIKE 'T7%')")
        Exec("DELETE FROM GA_tblEntry WHERE DocumentID LIKE 'T7%'")
        Exec("DELETE FROM GA_tblEntry WHERE MRowID LIKE 'T7%'")
        Exec("DELETE FROM DM_tblDebtList WHERE RefID LIKE 'T7%'")
        JS_dtAcct = Nothing : JS_dtObject = Nothing : JS_dtOrgl = Nothing
    End Sub

    <Fact>
    Public Sub EveryMenuCodeOpens()
        For Each code In {"DML", "DMI", "DM11", "DM51", "DZA"}
            Dim screen = Session.Open(code)
            Assert.True(screen IsNot Nothing, code)
            screen.Close()
        Next
    End Sub

    ' A credit contract entered on DMC is written to DM_tblCredit.
    <Fact>
    Public Sub CreditContractSaves()
        Clear()
        Exec("DELETE FROM DM_tblCredit WHERE CreditID LIKE 'T7%'")
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('3417', 'Vay thử', 3)")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsVendor) VALUES ('T7B', 'Ngân hàng thử', 1)")
        JS_dtAcct = Nothing : JS_dtObject = Nothing
        Dim screen = Session.Open("DMC")
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnAdd")
            Session.Enter(screen, "txtCreditID", "T7C1")
            Session.Enter(screen, "cmbAcctID", "3417")
            Session.Enter(screen, "slkBankID", "T7B")
            Session.Enter(screen, "nudOrglAmt", 1000D)
            Session.Enter(screen, "txtMemo1", "Vay ngắn hạn")
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal({"T7B"}, Rows("SELECT BankID FROM DM_tblCredit WHERE CreditID = 'T7C1'"))
    End Sub

    ' F3 on a debt document's credit box (DM_slkCredit) finds the contracts its drop-down lists; the one picked fills the box.
    <Fact>
    Public Sub CreditBoxF3FindsTheContracts()
        Clear()
        Exec("INSERT IGNORE INTO DM_tblCredit (CreditID, AcctID, BankID, Memo1) VALUES ('T7C3', '3417', 'T7O', 'Vay thử')")
        Dim screen = Session.Open("DM")
        Session.Press(screen, "btnAdd")
        Dim box = Session.Find(Of Control)(screen, "slkCreditID")
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of AP_frmPrintList).FirstOrDefault(Function(x) x.Visible)
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                                       Dim list = Session.Find(Of JS_GridView)(f, "dgvList")
                                       list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "PrintID")) = "T7C3")
                                       Session.Press(f, "btnSave")
                                   Finally
                                       If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                                   End Try
                               End Sub
        timer.Start()
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(box, {New KeyEventArgs(Keys.F3)})
        timer.Dispose()
        Assert.Equal("T7C3", box.Text)
    End Sub

    <Fact>
    Public Sub DocumentWithJournalLinesIsNotDeleted()
        Clear()
        Exec("INSERT INTO DM_tblDebtList (DebtID, RefID, DebtAcctID, DebtObjID) VALUES ('T7D2', 'T7D2', 'T7A', 'T7O'), ('T7D3', 'T7D3', 'T7A', 'T7O')")
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, DebtID) VALUES ('T7D2', 'T7D2', 'T7A', 100, 'T7D2')")
        Dim list As New DM_clsDebtList
        list.ListLoad(" WHERE (R.RefID LIKE 'T7D%')")
        For Each ref In {"T7D2", "T7D3"}
            list.ListBind.Position = list.ListData.Rows.IndexOf(list.ListData.Select("RefID = '" & ref & "'")(0))
            list.ListDel()
        Next
        Assert.Equal({"T7D2"}, Rows("SELECT RefID FROM DM_tblDebtList WHERE RefID LIKE 'T7D%'"))
    End Sub

    ' A USD document of T7O on 131T7: 100 USD sold at 25,000 on the day Days ago (voucher T7S), 20 USD paid back at 25,000 today (T7R).
    Private Shared Sub Document(days As Integer)
        Exec("INSERT INTO DM_tblDebtList (DebtID, RefID, DebtDate, DueDate, DebtAcctID, DebtObjID, OrglID, OrglRate, BranchID) VALUES " &
             "('T7U', 'T7U', CURDATE() - INTERVAL " & days & " DAY, CURDATE() - INTERVAL " & days & " DAY, '131T7', 'T7O', 'USD', 25000, '" & JS_BranchID & "')")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID, BranchID) VALUES ('T7S', 'T7S', CURDATE() - INTERVAL " & days & " DAY, 'SO', '" & JS_BranchID & "'), ('T7R', 'T7R', CURDATE(), 'CR', '" & JS_BranchID & "')")
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, Credit, OrglAmt, OrglID, DebtObjID, DebtID, iRow) VALUES " &
             "('T7S1', 'T7S', '131T7', 2500000, 0, 100, 'USD', 'T7O', 'T7U', 1), ('T7S2', 'T7S', 'T7B511', 0, 2500000, 0, 'VND', '', '', 2), " &
             "('T7R1', 'T7R', '131T7', 0, 500000, 20, 'USD', 'T7O', 'T7U', 1), ('T7R2', 'T7R', 'T7B111', 500000, 0, 0, 'VND', '', '', 2)")
    End Sub

    ' Entered with only its object, a document takes the object's receivable account and currency, and saves with them.
    <Fact>
    Public Sub DebtDocumentSavesWithItsObjectsAccount()
        Clear()
        Dim screen = Session.Open("DM")
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnAdd")
            Session.Enter(screen, "slkDealObjID", "T7O")
            Session.Enter(screen, "txtRefID", "T7D9")
            Session.Enter(screen, "txtInvRemark", "Bán hàng thử")
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal({"T7O/T7A/VND"}, Rows("SELECT CONCAT(DebtObjID, '/', DebtAcctID, '/', OrglID) FROM DM_tblDebtList WHERE RefID = 'T7D9'"))
    End Sub

    ' The debt trial of DM16 puts the document's sale before the period in its opening debit and the payment in the period's credit.
    <Fact>
    Public Sub DebtTrialSplitsOpeningAndPeriod()
        Clear()
        Document(40)
        Dim screen = Session.Open("DM16")
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today.AddDays(-10)
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        Session.Find(Of AP_ucPrintListed)(screen, "AP_AcctListed1").Text = "131T7"
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Assert.Equal(1, grid.RowCount)
        Assert.Equal({2500000D, 500000D, 2000000D, 80D}, {"BaseDebA", "BaseCrdB", "BaseDebC", "OrglDebC"}.Select(Function(c) CDec(grid.GetRowCellValue(0, c))).ToArray())
    End Sub

    ' Revaluing at 26,000 brings the 80 USD left (2,000,000) to 2,080,000: a general journal voucher debits the document by 80,000
    ' against the offset account, and a second revaluation at the same rate finds nothing left to adjust.
    <Fact>
    Public Sub RevaluationPostsTheDifferenceOnce()
        Clear()
        Document(40)
        Dim eva As New DM_clsEvaluate With {.BranchID = JS_BranchID, .Date2 = Today, .DebtAcctID = "131T7", .DebtObjID = "", .OrglID = "USD", .OrglRate = 26000, .iData = 0}
        eva.EvaLoad()
        Assert.Equal(80000D, CDec(eva.DetailData.Rows.Cast(Of DataRow).Single()("BaseAdj")))
        eva.SessionID = JS_NewID() : eva.DocumentID = "T7GJ" : eva.OffAcctID = "T7B413" : eva.Memo1 = "Đánh giá lại" : eva.iData = 1
        Assert.True(eva.DetailSave1() AndAlso eva.DetailSave2())
        Assert.Equal({"131T7/80000.0000/0.0000/T7U", "T7B413/0.0000/80000.0000/"},
                     Rows("SELECT CONCAT(d.AccountID, '/', d.Debit, '/', d.Credit, '/', d.DebtID) FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID WHERE e.DocumentID = 'T7GJ' AND e.TransID = 'GJ' ORDER BY d.iRow"))
        eva.iData = 0
        eva.EvaLoad()
        Assert.Equal(0, eva.DetailData.Rows.Count)
    End Sub

    ' DZA: rows computed at 26,000 can't be saved once the rate is changed to 27,000; Save waits for a new computation.
    <Fact>
    Public Sub RevaluationChangedAfterComputingIsNotSaved()
        Clear()
        Document(40)
        Exec("INSERT IGNORE INTO CL_tblForgList (ForgID, ForgName, FixedRate) VALUES ('USD', 'Đô la', 25000)")
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('413T7', 'Chênh lệch tỷ giá thử', 4)")
        JS_dtAcct = Nothing : JS_dtOrgl = Nothing
        Dim accounts As New Welvotro.CL.CL_cmbAccountList ' fills JS_dtAcct again, as the first account box of a session does
        Dim screen = Session.Open("DZA")
        Session.Enter(screen, "cmbDebtAcctID", "131T7")
        Session.Enter(screen, "cmbOrglID", "USD")
        Session.Enter(screen, "nudOrglRate", 26000D)
        Session.Enter(screen, "cmbiData", "1")
        Session.Enter(screen, "cmbOffAcctID", "413T7")
        Session.Enter(screen, "txtMemo1", "T7 đánh giá")
        Session.Press(screen, "btnAdd")
        Dim save = Session.Find(Of Button)(screen, "btnSave")
        Assert.True(save.Enabled)
        Session.Enter(screen, "nudOrglRate", 27000D)
        Assert.False(save.Enabled)
        screen.Close()
    End Sub

    ' The debt check (DZT) lists a line that carries a document on another account than the document's.
    <Fact>
    Public Sub CheckingListsALineOnAnotherAccount()
        Clear()
        Document(5)
        Exec("UPDATE GA_tblEntryDetail SET AccountID = '131T72' WHERE RowID = 'T7R1'")
        Dim screen = Session.Open("DZT")
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today.AddDays(-10)
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnOK")
        End Using
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        Dim found = Enumerable.Range(0, grid.RowCount).Where(Function(i) CStr(grid.GetRowCellValue(i, "DocumentID")).StartsWith("T7"))
        Assert.Equal({"T7R/131T72"}, found.Select(Function(i) grid.GetRowCellValue(i, "DocumentID") & "/" & grid.GetRowCellValue(i, "AccountID")).ToArray())
    End Sub

    ' DMI: a run over the 30 days to today on 131T7 at 1.5% a month finds the document's 2,000,000 overdue, gives 30,000 interest and
    ' 3,000 tax, saves with its line, comes back on reopening and prints that line into DMI's template.
    <Fact>
    Public Sub InterestRunCalculatesSavesReopensAndPrints()
        Clear()
        Document(40)
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('T7B515', 'Lãi thử', 7), ('3331T7', 'Thuế thử', 3)")
        Exec("DELETE FROM DM_tblInterestDetail WHERE DebtID = 'T7U'")
        Exec("DELETE FROM DM_tblInterest WHERE Memo1 = 'T7 lãi'")
        JS_dtAcct = Nothing
        Dim screen = Session.Open("DMI")
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnAdd")
            Session.Enter(screen, "cmbBranchID", JS_BranchID)
            Session.Enter(screen, "cmbDebtAcctID", "131T7")
            Session.Enter(screen, "cmbExpAcctID", "T7B515")
            Session.Enter(screen, "cmbTaxAcctID", "3331T7")
            Session.Enter(screen, "cldDate1", Today.AddDays(-29))
            Session.Enter(screen, "cldDate2", Today)
            Session.Enter(screen, "nudEarlyRate", 1.5D)
            Session.Enter(screen, "nudTaxRate", 10D)
            Session.Enter(screen, "txtMemo1", "T7 lãi")
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Session.Find(Of Control)(screen, "btnDebt"), {EventArgs.Empty})
            Session.Press(screen, "btnSave")
        End Using
        screen.Close()
        screen = Session.Open("DMI")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        Dim row = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "Memo1")) = "T7 lãi")
        Assert.Equal(30000D, CDec(list.GetRowCellValue(row, "InterAmt")))
        list.FocusedRowHandle = row
        Session.Press(screen, "btnPrint")
        Dim report = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single()
        Assert.Equal("FRDMI01", Session.Find(Of Control)(report, "lblMRowID").Text)
        Assert.Equal({"T7U 30 30000.0000 3000.0000"}, Rows("SELECT CONCAT(RefID, ' ', InterDay, ' ', InterAmt, ' ', TaxAmt) FROM `z" & JS_OutputName & "_DM_prtInterest`"))
        report.Close()
    End Sub

    ' DML: a receivable limit of 3,000,000 set on T7O, who owes 2,000,000 on its document, leaves 1,000,000 on screen and on reopening.
    <Fact>
    Public Sub ObjectLimitSavesAndShowsWhatIsLeft()
        Clear()
        Document(40)
        Exec("DELETE FROM DM_tblObjectLimit WHERE ObjectID = 'T7O'")
        Dim screen = Session.Open("DML")
        Session.Find(Of JS_FindBar)(screen, "JS_FindBar1").Find()
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        Dim row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "ObjectID")) = "T7O")
        Assert.Equal(2000000D, CDec(grid.GetRowCellValue(row, "BaseBalAR")))
        Session.Press(screen, "btnEdit")
        grid.SetRowCellValue(row, "DebtLimitAR", 3000000D)
        Assert.Equal(1000000D, CDec(grid.GetRowCellValue(row, "DebtLimitRM")))
        Session.Press(screen, "btnSave")
        screen.Close()
        screen = Session.Open("DML")
        Session.Find(Of JS_FindBar)(screen, "JS_FindBar1").Find()
        grid = Session.Find(Of GridView)(screen, "dgvList")
        row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "ObjectID")) = "T7O")
        Assert.Equal({3000000D, 1000000D}, {CDec(grid.GetRowCellValue(row, "DebtLimitAR")), CDec(grid.GetRowCellValue(row, "DebtLimitRM"))})
        Session.Press(screen, "btnPrint")
        Dim report = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single()
        Assert.Equal("FRDML01", Session.Find(Of Control)(report, "lblMRowID").Text)
        Assert.Equal({"3000000.0000 1000000.0000"}, Rows("SELECT CONCAT(DebtLimitAR, ' ', DebtLimitRM) FROM `z" & JS_OutputName & "_DM_prtObjectLimit` WHERE ObjectID = 'T7O'"))
        report.Close()
        screen.Close()
    End Sub

    ' DM31 with 331T7 typed in its account box keeps to that account: the line on 3417 of the same voucher stays out.
    <Fact>
    Public Sub AgedPayablesKeepToTheTypedAccount()
        Clear()
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('331T7', 'Phải trả thử', 3), ('3417', 'Vay thử', 3)")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID, BranchID) VALUES ('T7X', 'T7X', CURDATE(), 'PI', '" & JS_BranchID & "')")
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, Credit, OrglID, DebtObjID, iRow) VALUES " &
             "('T7X1', 'T7X', '331T7', 0, 100, 'VND', 'T7O', 1), ('T7X2', 'T7X', '3417', 0, 200, 'VND', 'T7O', 2)")
        JS_dtAcct = Nothing
        Dim screen = Session.Open("DM31")
        Session.Find(Of Control)(Session.Find(Of Control)(screen, "AP_AcctListed1"), "txtID").Controls.OfType(Of TextBox).Single().Text = "331T7"
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Assert.Equal({"331T7 100.0000"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) grid.GetRowCellValue(i, "AccountID") & " " & grid.GetRowCellValue(i, "BaseBal").ToString()).ToArray())
        screen.Close()
    End Sub

    ' DM12's second option lists each document once in dgbGrid2: the 500,000 paid in the period and the 2,000,000 left.
    <Fact>
    Public Sub DocumentLedgerListsEachDocumentOnItsSecondGrid()
        Clear()
        Document(40)
        Dim screen = Session.Open("DM12")
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today.AddDays(-10)
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        Session.Find(Of AP_ucPrintListed)(screen, "AP_AcctListed1").Text = "131T7"
        Session.Find(Of Object)(screen, "AP_Option21").Value = 2
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid2")
        Assert.Equal({"T7U 0.0000 500000.0000 2000000.0000"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) String.Join(" ",
            {"RefID", "Debit", "Credit", "BaseBal"}.Select(Function(c) grid.GetRowCellValue(i, c).ToString()))).ToArray())
        screen.Close()
    End Sub

    ' DM74 prints the comparison by document on its own template, from every debt account.
    <Fact>
    Public Sub ComparisonPrintsOnItsTemplate()
        Clear()
        Document(40)
        Dim screen = Session.Open("DM74")
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today.AddDays(-10)
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        Session.Find(Of AP_ucPrintListed)(screen, "AP_AcctListed1").Text = "131T7"
        Session.Find(Of Object)(screen, "optBy").Value = 1
        Session.Press(screen, "btnPrint")
        Dim report = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single()
        Assert.Equal("FRDM74101", Session.Find(Of Control)(report, "lblMRowID").Text)
        Assert.Equal({"T7U 2500000.0000 2000000.0000"}, Rows("SELECT CONCAT(RefID, ' ', BaseA, ' ', BaseC) FROM `z" & JS_OutputName & "_DM_tmpDMComparedRef1`"))
        report.Close()
        screen.Close()
    End Sub

    ' DZC: paid down to 10,000, under the 20,000 threshold, the document is cleared by a general journal voucher that credits it
    ' 10,000 against the offset account.
    <Fact>
    Public Sub ClearingPostsTheSmallBalanceLeft()
        Clear()
        Document(40)
        Exec("UPDATE GA_tblEntryDetail SET Credit = IF(Credit > 0, 2490000, 0), Debit = IF(Debit > 0, 2490000, 0), OrglAmt = IF(OrglAmt > 0, 99.6, 0) WHERE MRowID = 'T7R'")
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('T7B711', 'Thu khác thử', 7)")
        JS_dtAcct = Nothing
        Dim screen = Session.Open("DZC")
        Using Session.Answer(DialogResult.OK)
            Session.Enter(screen, "cmbDebtAcctID", "131T7")
            Session.Enter(screen, "cmbiData", "1")
            Session.Enter(screen, "cmbOffAcctID", "T7B711")
            Session.Enter(screen, "txtMemo1", "T7 xóa số dư")
            Session.Press(screen, "btnAdd")
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal({"131T7/0.0000/10000.0000/T7U", "T7B711/10000.0000/0.0000/"},
                     Rows("SELECT CONCAT(d.AccountID, '/', d.Debit, '/', d.Credit, '/', d.DebtID) FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID WHERE e.Memo1 = 'T7 xóa số dư' AND e.TransID = 'GJ' ORDER BY d.iRow"))
        screen.Close()
    End Sub

    ' DM11's print: the 2,000,000 left, 40 days past due, falls in the second 30-day band and the preview opens on DM11's template.
    <Fact>
    Public Sub AgedDebtPrintsItsBands()
        Clear()
        Document(40)
        Dim screen = Session.Open("DM11")
        Session.Find(Of AP_ucPrintListed)(screen, "AP_AcctListed1").Text = "131T7"
        Session.Press(screen, "btnPrint")
        Dim report = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single()
        Assert.Equal("FRDM1101", Session.Find(Of Control)(report, "lblMRowID").Text)
        Assert.Equal({"T7O 2000000.0000 0.0000 2000000.0000"}, Rows("SELECT CONCAT(ObjectID, ' ', BaseBal, ' ', Base1, ' ', Base2) FROM `z" & JS_OutputName & "_DM_tmpDebtAged1`"))
        report.Close()
        screen.Close()
    End Sub

    ' A report whose saved layout (its grid's, under the code or the one it shares) has no columns opens, and its grid takes
    ' the columns of the data.
    <Theory>
    <InlineData("DM12", "DM121", "dgbGrid1")>
    <InlineData("DM13")>
    <InlineData("DM16")>
    <InlineData("DM19")>
    <InlineData("DM32", "DM321", "dgbGrid1")>
    <InlineData("DM33", "DM13")>
    <InlineData("DM36")>
    <InlineData("DM39")>
    <InlineData("DM71")>
    <InlineData("DM72")>
    <InlineData("DM73", "DM13")>
    <InlineData("DM77")>
    Public Sub Reports_WithoutSavedColumnsShowTheDatasColumns(code As String, Optional layout As String = Nothing, Optional grid As String = "dgbGrid")
        Session.GridWithoutSavedColumns(code, Sub(view) Assert.True(view.Columns.Count > 0), layout, grid)
    End Sub

    ' A double-click on a report row's cell, as the user does.
    Private Shared Sub DoubleClick(view As GridView, row As Integer, column As String)
        GetType(GridView).GetMethod("OnRowCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(view,
            {row, view.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn).Single(Function(c) c.Name = column), MouseButtons.Left, 2, Point.Empty})
        Application.DoEvents()
    End Sub

    ' DM18's schedule shows the document's promised date; a double-click on it opens DM_frmDebtPrm, whose new date is saved.
    <Fact>
    Public Sub SchedulePromisedDateSavesFromItsDialog()
        Clear()
        Document(40)
        Exec("UPDATE DM_tblDebtList SET RefDate = DebtDate WHERE DebtID = 'T7U'")
        Exec("DELETE FROM DM_tblDebtPrm WHERE DebtID = 'T7U'")
        AP_Shared.SetupDM.iPrmDay = 60
        Dim screen = Session.Open("DM18")
        Session.Find(Of AP_ucPrintListed)(screen, "AP_AcctListed1").Text = "131T7"
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal)
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       Session.Press(f, "btnEdit")
                                       Session.Enter(f, "cldPrmDate", Today)
                                       Session.Press(f, "btnSave")
                                   Finally
                                       If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                                   End Try
                               End Sub
        timer.Start()
        DoubleClick(grid, 0, "PrmDate")
        timer.Dispose()
        Assert.Equal({Today.ToString("yyyy-MM-dd")}, Rows("SELECT DATE_FORMAT(PrmDate, '%Y-%m-%d') FROM DM_tblDebtPrm WHERE DebtID = 'T7U'"))
        screen.Close()
    End Sub

    ' A receivable document RefID of T7O on 131T7, of staff, due in Days days: a sale of Amount today.
    Private Shared Sub Sale(refID As String, staff As String, days As Integer, amount As Decimal)
        Exec("INSERT INTO DM_tblDebtList (DebtID, RefID, DebtDate, DueDate, DebtAcctID, DebtObjID, StaffID, BranchID) VALUES ('" & refID & "', '" & refID &
             "', CURDATE(), CURDATE() + INTERVAL " & days & " DAY, '131T7', 'T7O', '" & staff & "', '" & JS_BranchID & "')")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID, BranchID) VALUES ('" & refID & "', '" & refID & "', CURDATE(), 'SI', '" & JS_BranchID & "')")
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, OrglAmt, OrglID, DebtObjID, DebtID, iRow) VALUES ('" & refID & "', '" & refID &
             "', '131T7', " & amount & ", " & amount & ", 'VND', 'T7O', '" & refID & "', 1)")
    End Sub

    ' DM18 on 131T7 up to a week ahead.
    Private Shared Function Schedule() As Form
        Dim screen = Session.Open("DM18")
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today.AddDays(7)
        Session.Find(Of AP_ucPrintListed)(screen, "AP_AcctListed1").Text = "131T7"
        Return screen
    End Function

    ' DM18 with two staff picked in its staff list shows the documents of those two, not the third's.
    <Fact>
    Public Sub ScheduleShowsTheTwoStaffPicked()
        Clear()
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsEmployee) VALUES ('T7P', 'Nhân viên thử', 1), ('T7Q', 'Nhân viên khác', 1)")
        Sale("T7D1", "T7O", 2, 100) : Sale("T7D2", "T7P", 2, 200) : Sale("T7D3", "T7Q", 2, 300)
        Dim screen = Schedule()
        Dim picker = Session.Find(Of AP_ucPrintListed)(screen, "AP_StaffList1")
        Dim box = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(picker, "txtID")
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of AP_frmPrintList).FirstOrDefault()
                                   If f Is Nothing OrElse Not f.Visible Then Return
                                   timer.Stop()
                                   Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                                   Dim list = Session.Find(Of JS_GridView)(f, "dgvList")
                                   For i = 0 To list.RowCount - 1
                                       If {"T7O", "T7P"}.Contains(CStr(list.GetRowCellValue(i, "PrintID"))) Then list.CheckSelection.SelectRow(i, True)
                                   Next
                                   Session.Press(f, "btnSave")
                               End Sub
        timer.Start()
        box.PerformClick(box.Properties.Buttons(0))
        timer.Dispose()
        Assert.Equal("<Listed>", picker.Text)
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Assert.Equal({"T7D1", "T7D2"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) CStr(grid.GetRowCellValue(i, "RefID"))).OrderBy(Function(r) r).ToArray())
        screen.Close()
    End Sub

    ' DM18's day columns show each document's balance under its due day, and nothing under the other's.
    <Fact>
    Public Sub ScheduleDayColumnsShowEachDebtUnderItsDueDay()
        Clear()
        Sale("T7D1", "T7O", 2, 100) : Sale("T7D2", "T7O", 5, 200)
        Dim screen = Schedule()
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Dim day2 = Today.AddDays(2).ToString("yyyyMMdd"), day5 = Today.AddDays(5).ToString("yyyyMMdd")
        Assert.Equal({"T7D1 100 0", "T7D2 0 200"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) grid.GetRowCellValue(i, "RefID") & " " &
            CDec(grid.GetRowCellValue(i, day2)).ToString("0") & " " & CDec(grid.GetRowCellValue(i, day5)).ToString("0")).ToArray())
        screen.Close()
    End Sub

    ' The report (DM15 or DM12) loaded over the last ten days of account 131T7, after a document of 40 on it.
    Private Shared Function Loaded(code As String) As Form
        Clear()
        Document(40)
        Loaded = Session.Open(code)
        Session.Find(Of AP_ucPeriodDate)(Loaded, "AP_PeriodDate1").Date1 = Today.AddDays(-10)
        Session.Find(Of AP_ucPeriodDate)(Loaded, "AP_PeriodDate1").Date2 = Today
        Session.Find(Of AP_ucPrintListed)(Loaded, "AP_AcctListed1").Text = "131T7"
        Session.Press(Loaded, "btnGrid")
    End Function

    ' A double-click on a document of DM15 (debt by staff) opens that document's ledger (DM12) on it: the 10 days' payment.
    <Fact>
    Public Sub DebtByStaffOpensTheDocumentsLedger()
        Dim screen = Loaded("DM15")
        DoubleClick(Session.Find(Of GridView)(screen, "dgbGrid"), 0, "RefID")
        Dim ledger = screen.MdiParent.MdiChildren.OfType(Of DM_rptARDebtLedger).Single()
        Dim grid = Session.Find(Of GridView)(ledger, "dgbGrid1")
        Assert.Equal({"T7U/T7R"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) grid.GetRowCellValue(i, "RefID") & "/" & grid.GetRowCellValue(i, "DocumentID")).ToArray())
        ledger.Close()
        screen.Close()
    End Sub

    ' A double-click on a DM12 row's object opens its ledger (DM13) on that row's object and account.
    <Fact>
    Public Sub DocumentLedgerOpensTheObjectsLedgerOnItsAccount()
        Dim screen = Loaded("DM12")
        DoubleClick(Session.Find(Of GridView)(screen, "dgbGrid1"), 0, "DebtObjID")
        Dim ledger = screen.MdiParent.MdiChildren.OfType(Of DM_rptARLedger).Single()
        Assert.Equal("131T7 T7O", Session.Find(Of AP_ucPrintListed)(ledger, "AP_AcctListed1").Text & " " & Session.Find(Of Object)(ledger, "AP_ObjectListed1").Text)
        ledger.Close()
        screen.Close()
    End Sub

    ' DMI's status button shows the run focused in its list in the status panel, whose Close closes the run: Edit then refuses it.
    <Fact>
    Public Sub InterestRunShowsInTheStatusPanel()
        Exec("DELETE FROM DM_tblInterest WHERE MRowID = 'T7I'")
        Exec("INSERT INTO DM_tblInterest (MRowID, BranchID, DebtAcctID, Date1, Date2, Memo1, CreatorID) VALUES ('T7I', '" & JS_BranchID & "', 'T7A', CURDATE() - INTERVAL 29 DAY, CURDATE(), 'T7 lãi tháng', 'ADMIN')")
        Dim screen = Session.Open("DMI")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "MRowID")) = "T7I")
        Dim group = Session.Find(Of DevExpress.XtraEditors.GroupControl)(screen, "JS_GroupControl1")
        group.PerformCustomButtonClick(group.CustomHeaderButtons.Cast(Of DevExpress.XtraEditors.ButtonPanel.IBaseButton).Single())
        Dim bar = screen.MdiParent.Controls.Find("pnlSide", True)(0).Controls.OfType(Of AP_EntryBar).Single()
        Assert.Equal({"T7I", "ADMIN"}, {Session.Find(Of Control)(bar, "txtDocumentID").Text, Session.Find(Of Control)(bar, "txtCreatorID").Text})
        Session.Press(bar, "btnCL")
        Assert.Equal({"2"}, Rows("SELECT iClosed FROM DM_tblInterest WHERE MRowID = 'T7I'"))
        Session.Press(screen, "btnEdit")
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        screen.Close()
    End Sub

    ' Types a cash receipt (CR) of T7O into 111T7 on the CR screen, its second line a credit on the receivable 131T7 (on document debtID,
    ' as the line's debt picker leaves it).
    Private Shared Sub Receipt(amount As Decimal, Optional debtID As String = "")
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount, OrglID) VALUES ('111T7', 'Tiền mặt thử', 1, 'VND')")
        Exec("INSERT IGNORE INTO CL_tblPRTypeList (PRTypeID, PRTypeName1, iPRType) VALUES ('T7R', 'Thu thử', 1)")
        JS_dtAcct = Nothing
        Dim screen = Session.Open("CR")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbObjectID", "T7O")
        Session.Enter(screen, "cmbCashAcctID", "111T7")
        Session.Enter(screen, "cmbPRTypeID", "T7R")
        Session.Enter(screen, "nudOrglAmt", amount)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(Keys.F8)})
        Dim lines = Session.Find(Of GridView)(screen, "dgvDetail")
        lines.SetRowCellValue(1, "AccountID", "131T7")
        lines.SetRowCellValue(1, "Credit", amount)
        If debtID <> "" Then lines.GetDataRow(1)("DebtID") = debtID
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        screen.Close()
    End Sub

    ' A cash receipt (CR) of 5,000,000 on the receivable 131T7 of a 7,700,000 sale: the account names no currency, the receipt's line
    ' is in VND as the sale's, so DM71 shows T7O once, with the sale, the receipt and the 2,700,000 left.
    <Fact>
    Public Sub ReceiptOnAReceivableShowsInTheObjectTrial()
        Clear()
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID, BranchID) VALUES ('T7G', 'T7G', CURDATE(), 'GJ', '" & JS_BranchID & "')")
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, OrglID, DebtObjID, iRow) VALUES ('T7G1', 'T7G', '131T7', 7700000, 'VND', 'T7O', 1)")
        Receipt(5000000D)
        Dim screen = Session.Open("DM71")
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today.AddDays(-10)
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        Session.Find(Of AP_ucPrintListed)(screen, "AP_AcctListed1").Text = "131T7"
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Assert.Equal({"T7O VND 7700000.0000 5000000.0000 2700000.0000"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) String.Join(" ",
            {"ObjectID", "OrglID", "BaseDebB", "BaseCrdB", "BaseDebC"}.Select(Function(c) grid.GetRowCellValue(i, c).ToString()))).ToArray())
        screen.Close()
    End Sub

    ' A VND note of 466,400 (its line as posting writes it, the VND amount also as its original amount) paid by two receipts typed on
    ' CR (whose VND lines carry no original amount) is settled in both columns: the CR's debt picker no longer offers it, DM17 no
    ' longer prints it.
    <Fact>
    Public Sub NotePaidByTwoTypedReceiptsLeavesNoBalance()
        Clear()
        Exec("INSERT INTO DM_tblDebtList (DebtID, RefID, DebtDate, DebtAcctID, DebtObjID, OrglID, BranchID) VALUES ('T7N', 'T7N', CURDATE(), '131T7', 'T7O', 'VND', '" & JS_BranchID & "')")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID, BranchID) VALUES ('T7N', 'T7N', CURDATE(), 'SI', '" & JS_BranchID & "')")
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, OrglAmt, OrglID, DebtObjID, DebtID, iRow) VALUES ('T7N1', 'T7N', '131T7', 466400, 466400, 'VND', 'T7O', 'T7N', 1)")
        Receipt(200000D, "T7N")
        Receipt(266400D, "T7N")
        Dim picker As New AP_clsDebtBal With {.TransID = "CR", .BranchID = JS_BranchID, .iData = 1, .DebtObjID = "T7O", .DebtAcctID = "%"}
        picker.DataCalc2()
        picker.DataLoad()
        Assert.Equal({"0 0"}, Rows("SELECT CONCAT(CAST(BaseBal AS SIGNED), ' ', CAST(OrglBal AS SIGNED)) FROM DM_tblDebtBal WHERE DebtID = 'T7N'"))
        Assert.Empty(picker.ListData.Select("DebtID = 'T7N'"))
        Dim screen = Session.Open("DM17")
        Session.Find(Of AP_ucPrintListed)(screen, "AP_AcctListed1").Text = "131T7"
        Session.Press(screen, "btnGrid")
        Assert.Equal(0, Session.Find(Of GridView)(screen, "dgbGrid").RowCount)
        screen.Close()
    End Sub

    ' The Print of the debt documents (DM) and of the credit contracts (DMC) shows their rows on the code's template.
    <Theory>
    <InlineData("DM", "T7D8")>
    <InlineData("DMC", "T7C8")>
    Public Sub ListPrintShowsItsRows(code As String, id As String)
        Clear()
        Exec("INSERT INTO DM_tblDebtList (DebtID, RefID, DebtDate, DebtAcctID, DebtObjID) VALUES ('T7D8', 'T7D8', CURDATE(), 'T7A', 'T7O')")
        Exec("INSERT IGNORE INTO DM_tblCredit (CreditID, AcctID, BankID) VALUES ('T7C8', '3417', 'T7O')")
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnPrint")
        Dim report = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single()
        Assert.Contains(Session.Printed(report), Function(l) l.StartsWith(id & " "))
        report.Close()
        screen.Close()
    End Sub

End Class
