' Tests that drive the cash screens and reports through the program's session helpers against its
' database, then read results back from grids, tables or the print preview. Each test starts with
' Clear, which seeds the fixed lists and deletes everything tied to the test accounts, the object
' or ids starting with T9B. Data is then built either by raw SQL (Voucher, Request, Sheet) or by
' filling a screen (NewRequest, Revalue). Exec and Rows share the one JS_SVR command, so each
' resets its text and parameters first. OnDialog lets a test act on a modal window while the click
' that opened it is still blocked.
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP

' CB's requests (DP, DR), its reports (CB01-CB82) and the revaluation of a foreign-currency cash account (CBAJ), driven from the menu.
<Collection("Program")>
Public Class CBTests
    ''' <summary>
    ''' Clear deletes the entry lines and vouchers of these accounts and the requests of this object
    ''' by their exact codes, because the T9B patterns in its deletes match only row ids.
    ''' </summary>
    Private Const Cash = "111T9B", Forg = "1112T9B", Cost = "T9B642", Debt = "T9B331", Obj = "T9BO"

    ''' <summary>
    ''' Clearing parameters before running keeps whatever the previous Exec or Rows left on the
    ''' shared JS_SVR out of this plain-text statement.
    ''' </summary>
    Private Shared Sub Exec(sql As String)
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            .ExecNonTrans()
        End With
    End Sub

    ''' <summary>
    ''' Returns column 0 of each row as text. CStr on a DBNull throws, so queries passed here must
    ''' not yield NULL in that column.
    ''' </summary>
    Private Shared Function Rows(sql As String) As String()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Return .ReturnDataTable().Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
        End With
    End Function

    ''' <summary>
    ''' A 100 ms timer polls for a visible form of type T. open runs on this thread and does not
    ''' return while the dialog's modal loop runs, and the timer ticks inside that loop. Once the
    ''' form is found, the timer stops so work runs once, and any exception is kept and rethrown
    ''' after open returns so the failure reaches the test. If no T window appears, work never runs
    ''' and nothing is thrown.
    ''' </summary>
    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
        Dim failed As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' The Visible filter skips an instance that exists but has not
                                   ' been shown yet, so work waits until the dialog is actually
                                   ' open.
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                   End Try
                                   ' Only a modal form still showing with no result is cancelled,
                                   ' which lets open return. A result that work set, such as OK,
                                   ' is kept.
                                   If f.Visible AndAlso f.Modal AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                               End Sub
        timer.Start()
        open()
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    ' Clicks the screen's own button of that name (one in the tools flyout), as the user does.
    Private Shared Sub Click(screen As Form, field As String)
        ' The control is read through a non-public property of the screen named field. If there is
        ' none, the lookup gives Nothing and the call throws, failing the test.
        Dim button = CType(screen.GetType().GetProperty(field, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), Control)
        ' Calling the protected OnClick raises Click on the control directly, so it works for a
        ' button sitting in a closed flyout that the user could not reach on screen right now.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(button, {EventArgs.Empty})
    End Sub

    Private Shared Sub Save(screen As Form)
        ' Session.Answer(Cancel) is disposed right after the press, so whatever it arranges lasts
        ' only while btnSave runs.
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
    End Sub

    ''' <summary>
    ''' Reads field for row handles 0 to RowCount-1. Decimal and Double values are formatted "0", so
    ''' amounts compare as whole numbers: 6000.00 gives "6000" and -1000 gives "-1000". Any other
    ''' value goes through CStr, so an empty cell would throw.
    ''' </summary>
    Private Shared Function Column(grid As GridView, field As String) As String()
        Return Enumerable.Range(0, grid.RowCount).Select(Function(i) grid.GetRowCellValue(i, field)).
            Select(Function(v) If(TypeOf v Is Decimal OrElse TypeOf v Is Double, CDec(v).ToString("0"), CStr(v))).ToArray()
    End Function

    Private Shared Sub Clear()
        ' INSERT IGNORE leaves rows whose key already exists untouched, so seeding can run before
        ' every test without failing on duplicates.
        Exec("INSERT IGNORE INTO CL_tblForgList (ForgID, ForgName, FixedRate) VALUES ('VND', 'Việt Nam đồng', 1), ('USD', 'Đô la Mỹ', 24000)")
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount, OrglID) VALUES ('" & Cash & "', 'Tiền mặt thử', 1, 'VND'), " &
             "('" & Forg & "', 'Ngoại tệ thử', 1, 'USD'), ('" & Cost & "', 'Chi phí thử', 7, ''), ('" & Debt & "', 'Phải trả thử', 3, ''), ('413T9B', 'Chênh lệch tỉ giá thử', 4, '')")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, StaffID, IsCustomer, IsEmployee, OrglID) VALUES ('" & Obj & "', 'Đối tượng CB thử', '" & Obj & "', 1, 1, 'VND')")
        ' T9BR and T9BP are the types that Voucher and NewRequest pick for receipts and payments.
        ' T9BE is the one Revalue enters.
        Exec("INSERT IGNORE INTO CL_tblPRTypeList (PRTypeID, PRTypeName1, iPRType, CFID) VALUES ('T9BR', 'Thu CB', 1, ''), ('T9BP', 'Chi CB', 2, ''), ('T9BE', 'Đánh giá lại', 3, '60')")
        Exec("INSERT IGNORE INTO CL_tblProjectList (ProjectID, ProjectName1) VALUES ('T9BJ', 'Dự án thử')")
        ' Lines on the test accounts are removed by account as well, so lines that the screens
        ' saved under their own numbers go too. 112T9B is the deposit account that one report test
        ' adds.
        Exec("DELETE FROM GA_tblEntryDetail WHERE AccountID IN ('" & Cash & "', '112T9B', '" & Forg & "', '" & Cost & "', '" & Debt & "') OR MRowID LIKE 'T9B%'")
        ' CB_tblVoucher comes last because the other three tables find their rows through its
        ' MRowIDs. Deleting it first would leave the entries of screen-saved vouchers behind.
        For Each t In {"GA_tblEntryDetail", "GA_tblEntryDev", "GA_tblEntry", "CB_tblVoucher"}
            Exec("DELETE FROM " & t & " WHERE MRowID IN (SELECT MRowID FROM CB_tblVoucher WHERE CashAcctID IN ('" & Cash & "', '" & Forg & "')) OR MRowID LIKE 'T9B%'")
        Next
        ' Request lines go before their headers for the same reason: their subquery looks them up
        ' through CB_tblRequire.
        Exec("DELETE FROM CB_tblRequireDetail WHERE MRowID IN (SELECT MRowID FROM CB_tblRequire WHERE ObjectID = '" & Obj & "') OR MRowID LIKE 'T9B%'")
        Exec("DELETE FROM CB_tblRequire WHERE ObjectID = '" & Obj & "' OR MRowID LIKE 'T9B%'")
        Exec("DELETE FROM DM_tblDebtList WHERE DebtID LIKE 'T9B%'")
        Exec("DELETE FROM DM_tblDebtBal WHERE DebtID LIKE 'T9B%'")
        ' Setting these to Nothing drops whatever account and object rows they held from before
        ' the seeding.
        JS_dtAcct = Nothing : JS_dtObject = Nothing
    End Sub

    ' A saved cash voucher (as CB_spVoucher_Save leaves it) of the days before today: the cash line and the cost line on the other side;
    ' prMRowID marks the cost line as taking over that request.
    Private Shared Sub Voucher(mRowID As String, transID As String, days As Integer, amount As Decimal, Optional prMRowID As String = "")
        ' CR and BR end in R, so they are receipts and CP is a payment. A receipt debits the cash
        ' line and credits the cost line, and a payment does the reverse. OrglAmt and BaseAmt are
        ' equal, so the voucher is at rate 1. The DocumentID is 'T9B-' plus mRowID from its fourth
        ' character: T9BR1 gives T9B-R1, the number the report tests look for. Forty days back
        ' puts a voucher before the current month whatever today is, so the tests use it as an
        ' opening balance.
        Dim receipt = transID.EndsWith("R")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID, BranchID, ObjectID, PRTypeID, ProjID, Memo1) VALUES ('" & mRowID & "', 'T9B-" &
             mRowID.Substring(3) & "', DATE_SUB(CURDATE(), INTERVAL " & days & " DAY), '" & transID & "', '" & JS_BranchID & "', '" & Obj & "', '" &
             If(receipt, "T9BR", "T9BP") & "', 'T9BJ', 'Phiếu thử')")
        Exec("INSERT INTO CB_tblVoucher (MRowID, CashAcctID, OrglAmt, BaseAmt) VALUES ('" & mRowID & "', '" & Cash & "', " & amount & ", " & amount & ")")
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, Credit, OrglAmt, iRow) VALUES ('" & mRowID & "C', '" & mRowID & "', '" & Cash & "', " &
             If(receipt, amount, 0) & ", " & If(receipt, 0, amount) & ", " & amount & ", 1)")
        ' PRDRowID is the request id plus "D", which is the RowID that Request gives its only
        ' line. For example, T9BQ1 links to T9BQ1D.
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, Credit, OrglAmt, PRMRowID, PRDRowID, iRow) VALUES ('" & mRowID & "D', '" & mRowID & "', '" &
             Cost & "', " & If(receipt, 0, amount) & ", " & If(receipt, amount, 0) & ", " & amount & ", '" & prMRowID & "', '" & If(prMRowID = "", "", prMRowID & "D") & "', 2)")
    End Sub

    ' A request of transID (DP, DR) for the object with one line of amount on the cost account.
    Private Shared Sub Request(mRowID As String, transID As String, days As Integer, amount As Decimal)
        ' DocumentDate is days back and RequireDate is today. Header and line carry the same
        ' amount in every amount column, so there is no currency difference.
        Exec("INSERT INTO CB_tblRequire (MRowID, DocumentID, DocumentDate, RequireDate, Memo1, ObjectID, BranchID, TransID, OrglAmt, BaseAmt) VALUES ('" & mRowID & "', 'T9B-" &
             mRowID.Substring(3) & "', DATE_SUB(CURDATE(), INTERVAL " & days & " DAY), CURDATE(), 'Đề nghị thử', '" & Obj & "', '" & JS_BranchID & "', '" & transID & "', " &
             amount & ", " & amount & ")")
        Exec("INSERT INTO CB_tblRequireDetail (RowID, MRowID, AccountID, DebtObjID, OrglAmt1, BaseAmt1, OrglAmt, BaseAmt, iRow) VALUES ('" & mRowID & "D', '" &
             mRowID & "', '" & Cost & "', '" & Obj & "', " & amount & ", " & amount & ", " & amount & ", " & amount & ", 1)")
    End Sub

    ' A request of code in add, its header filled as the user fills it; F8 starts its first line for the whole amount.
    Private Shared Function NewRequest(code As String, amount As Decimal) As Form
        ' btnAdd comes first so the fields are filled on a new document. DP takes payment type
        ' T9BP, and any other code takes T9BR. Callers still add a line and save.
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbObjectID", Obj)
        Session.Enter(screen, "cmbPRTypeID", If(code = "DP", "T9BP", "T9BR"))
        Session.Enter(screen, "txtMemo1", "Đề nghị thử")
        Session.Enter(screen, "nudOrglAmt", amount)
        Return screen
    End Function

    ' The lines of the object's saved request of code (it is numbered on saving).
    Private Shared Function Lines(code As String, Optional field As String = "CONCAT(d.AccountID, ' ', CAST(d.BaseAmt AS SIGNED))") As String()
        ' field is spliced into the SELECT as an expression over d and q. The default gives
        ' "account amount", e.g. "T9B642 2500". Clear removes every request of Obj, so only the
        ' current test's lines come back, ordered by iRow.
        Return Rows("SELECT " & field & " FROM CB_tblRequireDetail d JOIN CB_tblRequire q ON q.MRowID = d.MRowID WHERE q.ObjectID = '" & Obj & "' AND q.TransID = '" & code & "' ORDER BY d.iRow")
    End Function

    <Fact>
    Public Sub PaymentRequest_SavesWithItsLineAndComesBackOnReopen()
        Clear()
        Dim screen = NewRequest("DP", 2500D)
        ' Invoking the screen's protected OnKeyDown with F8 runs its own key handling, which
        ' starts the line that the next step gives its account.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(Keys.F8)})
        Session.Find(Of GridView)(screen, "dgvDetail").SetRowCellValue(0, "AccountID", Cost)
        Save(screen)
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        Assert.Equal({Cost & " 2500"}, Lines("DP"))
        Dim reopened = Session.Open("DP")
        Dim list = Session.Find(Of GridView)(reopened, "dgvList")
        ' Single throws unless the list holds exactly one request of the object, which Clear and
        ' this test keep true.
        Dim row = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "ObjectID")) = Obj)
        Assert.Equal({"Đề nghị thử", "2500"}, {CStr(list.GetRowCellValue(row, "Memo1")), CDec(list.GetRowCellValue(row, "BaseAmt")).ToString("0")})
        Dim requests = Session.Find(Of Welvotro.CB.CB_clsRequire)(reopened, "List")
        ' Moving the binding's position selects that request in the list, so btnPrint prints it.
        requests.ListBind.Position = requests.ListData.Rows.IndexOf(requests.ListData.Select("ObjectID = '" & Obj & "'").Single())
        Session.Press(reopened, "btnPrint")
        ' Printing fills the per-user table named after JS_OutputName, and the test reads its
        ' lines from there.
        Assert.Equal({Cost & " 2500"}, Rows("SELECT CONCAT(AccountID, ' ', CAST(BaseAmt AS SIGNED)) FROM `z" & JS_OutputName & "_CB_tmpRequire`"))
        ' The preview opens as an MDI sibling of the screen; Single requires exactly one preview
        ' to be open.
        Assert.Equal("DP", reopened.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single().ParaFR.ReportID)
    End Sub

    <Fact>
    Public Sub RequestDebt_FromTheToolsTheTickedDebtBecomesTheCollectionRequestsLine()
        Clear()
        ' Debt T9BD1 on the payable account, with a 1700 debit booked against it today, is the
        ' debt that the balance window is expected to list. The request's line should take that
        ' 1700.
        Exec("INSERT INTO DM_tblDebtList (DebtID, RefID, RefDate, DebtDate, DebtAcctID, DealObjID, DebtObjID, BranchID) VALUES ('T9BD1', 'T9B-HD1', CURDATE(), CURDATE(), '" &
             Debt & "', '" & Obj & "', '" & Obj & "', '" & JS_BranchID & "')")
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, DebtObjID, DebtID) VALUES ('T9BDB1', 'T9BDB1', '" & Debt & "', 1700, '" & Obj & "', 'T9BD1')")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentDate, TransID, BranchID) VALUES ('T9BDB1', CURDATE(), 'GJ', '" & JS_BranchID & "')")
        Dim screen = NewRequest("DR", 1700D)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        ' The first custom header button of tabDetail is raised through its non-public method, as
        ' a click would. The tools' buttons used next are then reached with Click.
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
        ' Click(screen, "btnRef") blocks while AP_frmDebtBal is modal. Meanwhile work ticks the
        ' T9B-HD1 row and presses btnEdit, which closes the window.
        OnDialog(Of AP_frmDebtBal)(Sub(f)
                                       Dim list = Session.Find(Of JS_GridBand)(f, "dgvList")
                                       list.CheckSelection.SelectRow(Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "RefID")) = "T9B-HD1"), True)
                                       Session.Press(f, "btnEdit")
                                   End Sub, Sub() Click(screen, "btnRef"))
        Save(screen)
        Assert.Equal({Debt & " 1700"}, Lines("DR"))
        Assert.Equal({"T9BD1"}, Lines("DR", "d.DebtID"))
    End Sub

    <Theory>
    <InlineData("CB01", "DocumentID", "T9B-R1")>
    <InlineData("CB02", "DocumentID", "T9B-P1")>
    <InlineData("CB03", "BaseAmt", "2000 5000")>
    <InlineData("CB04", "PRTypeID", "T9BP T9BR")>
    <InlineData("CB05", "ProjID", "T9BJ T9BJ")>
    <InlineData("CB11", "BaseAmtBal", "1000 -1000 4000")>
    <InlineData("CB19", "BaseAmtOpen BaseAmtR BaseAmtP BaseAmtClose", "1000 5000 2000 4000")>
    <InlineData("CB59", "BaseAmtNet", "-2000 5000")>
    Public Sub Report_ShowsTheCashVouchersOfThePeriodOnItsGrid(code As String, fields As String, expected As String)
        Clear()
        ' The voucher numbers go as follows. Opening is 1000 from 40 days back. Receipt 5000 and
        ' payment 2000 fall in the period. CB19 therefore closes at 1000+5000-2000 = 4000. CB11
        ' runs 1000, then -2000 gives -1000, then +5000 gives 4000, with the payment listed first.
        ' CB59 nets -2000 for T9BP and 5000 for T9BR.
        Voucher("T9BO1", "CR", 40, 1000D) : Voucher("T9BR1", "CR", 0, 5000D) : Voucher("T9BP1", "CP", 0, 2000D)
        Dim screen = Session.Open(code)
        ' Setting the pickers' Text directly limits the report to the cash account, project T9BJ
        ' and the object.
        Session.Find(Of AP_PrintListed)(screen, "AP_AcctListed1").Text = Cash
        Session.Find(Of AP_PrintListed)(screen, "AP_ProjListed1").Text = "T9BJ"
        Session.Find(Of AP_PrintListed)(screen, "AP_ObjectListed1").Text = Obj
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        ' Each field's column is read in turn and all values are joined with spaces, so "2000
        ' 5000" is the BaseAmt of both period rows.
        Assert.Equal(expected, String.Join(" ", fields.Split(" "c).SelectMany(Function(f) Column(grid, f))))
    End Sub

    <Fact>
    Public Sub Report_WithAccountsPickedInItsList_ShowsOnlyThoseAccounts()
        Clear()
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount, OrglID) VALUES ('112T9B', 'Tiền gửi thử', 1, 'VND')")
        Voucher("T9BR1", "CR", 0, 5000D)
        Voucher("T9BR2", "BR", 0, 700D)
        ' Only the entry line moves to 112T9B, while CB_tblVoucher still names Cash. The expected
        ' row under 112T9B therefore comes from the entry line's account.
        Exec("UPDATE GA_tblEntryDetail SET AccountID = '112T9B' WHERE RowID = 'T9BR2C'")
        Dim screen = Session.Open("CB19")
        Dim picker = Session.Find(Of AP_PrintListed)(screen, "AP_AcctListed1")
        Dim box = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(picker, "txtID")
        OnDialog(Of AP_frmPrintListed)(Sub(f)
                                         ' Find loads the list of accounts. Forg and 112T9B are
                                         ' ticked and Cash is not, so the 5000 receipt drops out.
                                         ' Forg has no lines after Clear, so 112T9B's 700 is the
                                         ' only row left.
                                         Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                                         Dim list = Session.Find(Of JS_GridView)(f, "dgvList")
                                         For i = 0 To list.RowCount - 1
                                             If {Forg, "112T9B"}.Contains(CStr(list.GetRowCellValue(i, "PrintID"))) Then list.CheckSelection.SelectRow(i, True)
                                         Next
                                         Session.Press(f, "btnSave")
                                     End Sub, Sub() box.PerformClick(box.Properties.Buttons(0)))
        Assert.Equal("<Listed>", picker.Text)
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Assert.Equal({"112T9B 700"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) grid.GetRowCellValue(i, "AccountID") & " " & CDec(grid.GetRowCellValue(i, "BaseAmtClose")).ToString("0")).ToArray())
    End Sub

    <Fact>
    Public Sub Trial_ADoubleClickOnAnAccountOpensItsBookForThePeriod()
        Clear()
        Voucher("T9BO1", "CR", 40, 1000D) : Voucher("T9BR1", "CR", 0, 5000D)
        Dim screen = Session.Open("CB19")
        Session.Find(Of AP_PrintListed)(screen, "AP_AcctListed1").Text = Cash
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        ' OnRowCellClick is called with a click count of 2 on row 0's AccountID, the same as a
        ' double-click.
        GetType(GridView).GetMethod("OnRowCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
            Invoke(grid, {0, grid.Columns("AccountID"), MouseButtons.Left, 2, Point.Empty})
        ' DoEvents lets the handler's pending window work finish before the ledger is looked up
        ' among the MDI children.
        Application.DoEvents()
        Dim ledger = screen.MdiParent.MdiChildren.OfType(Of Welvotro.CB.CB_rptLedger).Single()
        ' The ledger opens at 1000 from the old receipt and reaches 6000 after the 5000 receipt of
        ' the period.
        Assert.Equal({"1000", "6000"}, Column(Session.Find(Of GridView)(ledger, "dgbGrid"), "BaseAmtBal"))
    End Sub

    <Fact>
    Public Sub PaymentRequestState_ShowsWhatTheVouchersPaidAndWhatRemains()
        Clear()
        Request("T9BQ1", "DP", 0, 2500D) : Request("T9BQ2", "DP", 0, 900D) : Request("T9BQ3", "DP", 40, 300D)
        ' The figures are as follows. Q1 is 2500 with 1000 paid, so 1500 remains. Q2 is 900, paid
        ' in full. Q3 is 300, unpaid and 40 days old.
        Voucher("T9BP1", "CP", 0, 1000D, "T9BQ1") : Voucher("T9BP2", "CP", 0, 900D, "T9BQ2")
        Dim screen = Session.Open("CB81")
        Session.Find(Of AP_PrintListed)(screen, "AP_ObjectListed1").Text = Obj
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        ' Still open: the one partly paid and the older one; the one paid in full is left out.
        Assert.Equal({"T9B-Q3", "T9B-Q1"}, Column(grid, "DocumentID"))
        Assert.Equal({"0", "1000"}, Column(grid, "BaseAmtCP"))
        Assert.Equal({"300", "1500"}, Column(grid, "BaseAmtRM"))
        ' Made in the period: the two of this month, paid or not.
        Session.Find(Of AP_Option3)(screen, "optDP").Value = 2
        Session.Press(screen, "btnGrid")
        Assert.Equal({"T9B-Q1", "T9B-Q2"}, Column(grid, "DocumentID"))
        ' The pivot takes the same rows into its workbook.
        Dim pivot = IO.Path.Combine(IO.Path.GetTempPath(), "CB_rptDPTrial.xlsx")
        ' Deleting the workbook first means an earlier run's file cannot satisfy the check.
        IO.File.Delete(pivot)
        Session.Press(screen, "btnPivot")
        ' ZipFile is loaded by reflection and called late bound through Object. An xlsx is a zip,
        ' and xl/worksheets/sheet1.xml holds its first worksheet.
        Dim zip As Object = Reflection.Assembly.Load("System.IO.Compression.FileSystem, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089").GetType("System.IO.Compression.ZipFile").GetMethod("OpenRead").Invoke(Nothing, {pivot})
        Using sheet As New IO.StreamReader(CType(zip.GetEntry("xl/worksheets/sheet1.xml").Open(), IO.Stream))
            Assert.Contains("T9B-Q2", sheet.ReadToEnd())
        End Using
        zip.Dispose()
    End Sub

    ' A report whose saved layout has no columns opens, and its grid takes the columns of the data.
    <Theory>
    <InlineData("CB81", "BaseAmtRM")>
    <InlineData("CB82", "BaseAmtRM")>
    Public Sub Reports_WithoutSavedColumnsShowTheDatasColumns(code As String, column As String)
        Session.GridWithoutSavedColumns(code, Sub(grid) Assert.NotNull(grid.Columns(column)))
    End Sub

    ' A payment request of 2500 that the user approved, 1000 of it paid by a voucher that took its line: its approval is one that a
    ' user who is no administrator can't withdraw (an administrator still can), and its line is locked.
    <Fact>
    Public Sub PaymentRequest_TakenByAVoucherKeepsItsApprovalFromANonAdministratorAndLocksItsLine()
        Clear()
        Request("T9BQ1", "DP", 0, 2500D) : Voucher("T9BP1", "CP", 0, 1000D, "T9BQ1")
        ' The CreatorID is the logged-in user, so the approval dialog treats the request as this
        ' user's own.
        Exec("UPDATE CB_tblRequire SET iApp = 3, CreatorID = '" & JS_LoginID & "' WHERE MRowID = 'T9BQ1'")
        ' REPLACE INTO overwrites any existing row with the same key, so reruns do not fail.
        ' Deleting the log first keeps exactly one entry for T9BQ1.
        Exec("REPLACE INTO AD_tblApproval (MRowID, BranchID, TransID, UserID, iLevel) VALUES ('T9BQA', '" & JS_BranchID & "', 'DP', '" & JS_LoginID & "', 1)")
        Exec("DELETE FROM AP_tblApprovedLog WHERE MRowID = 'T9BQ1'")
        Exec("INSERT INTO AP_tblApprovedLog (TransID, MRowID, BranchID, iApp, CreatorID) VALUES ('DP', 'T9BQ1', '" & JS_BranchID & "', 1, '" & JS_LoginID & "')")
        Dim screen = Session.Open("DP")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "MRowID")) = "T9BQ1")
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList")
        tabs.SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageDoc")
        Application.DoEvents()
        ' The voucher T9BP1 took the request's line, and the line is expected to show iLocked 2.
        Assert.Equal({"2"}, Column(Session.Find(Of GridView)(screen, "dgvDetail"), "iLocked"))
        Dim group = Session.Find(Of DevExpress.XtraEditors.GroupControl)(screen, "grbList")
        ' The Status button is found by its Tag; First throws if the group has no such button.
        group.PerformCustomButtonClick(group.CustomHeaderButtons.Cast(Of DevExpress.XtraEditors.ButtonPanel.IBaseButton).First(Function(b) "Status".Equals(b.Properties.Tag)))
        Dim bar = Session.Find(Of AP_EntryBar)(screen, "EntryBar")
        Dim admin = JS_IsAdmin, withdraw As New List(Of Boolean)
        Try
            ' JS_IsAdmin is shared state. The Finally puts back the value from before the test,
            ' even if a dialog step throws. Each pass records whether the third option of optApp
            ' is enabled.
            For Each isAdmin In {False, True}
                JS_IsAdmin = isAdmin
                OnDialog(Of AP_frmApproval)(Sub(f) withdraw.Add(Session.Find(Of JS_RadioGroup)(f, "optApp").Properties.Items(2).Enabled), Sub() Session.Press(bar, "btnApproval"))
            Next
        Finally
            JS_IsAdmin = admin
        End Try
        Assert.Equal({False, True}, withdraw)
    End Sub

    ' Each report prints its rows through its template into the preview (FR_frmMaster): a receipt of 500 taking over a collection
    ' request of 800, a payment of 200, and a payment request of 900 not yet paid.
    <Theory>
    <InlineData("CB01", "T9B-R1", "500")>
    <InlineData("CB02", "T9B-P1", "200")>
    <InlineData("CB03", "T9B-R1", "500 0")>
    <InlineData("CB04", "T9BP", "0 200")>
    <InlineData("CB05", "T9B-R1", "500 0")>
    <InlineData("CB11", "T9B-R1", "500 0 300")>
    <InlineData("CB19", Cash, "0 500 200 300")>
    <InlineData("CB59", "T9BR", "500 0 500")>
    <InlineData("CB81", "T9B-Q1", "900 0 900")>
    <InlineData("CB82", "T9B-Q4", "800 500 300")>
    <InlineData("CR", Cash, "500 0")>
    <InlineData("BR", Cash, "700 0")>
    <InlineData("DP", Cost, "900 900")>
    <InlineData("DR", Cost, "800 800")>
    Public Sub Report_PrintsItsRowsIntoThePreview(code As String, key As String, amounts As String)
        Clear()
        ' The figures: Q1 is a 900 payment request, unpaid. Q4 is an 800 collection request, 500
        ' of it taken by receipt R1, leaving 300. P1 is a 200 payment not tied to a request. CB19
        ' is therefore 0 opening, 500 in, 200 out and 300 closing. CB11 prints R1 at the balance
        ' 300, because P1 sorts first: -200, then +500.
        Request("T9BQ1", "DP", 0, 900D) : Request("T9BQ4", "DR", 0, 800D)
        Voucher("T9BR1", "CR", 0, 500D, "T9BQ4") : Voucher("T9BP1", "CP", 0, 200D)
        ' The bank receipt is added only for BR, so every other report's figures stay as listed.
        If code = "BR" Then Voucher("T9BB1", "BR", 0, 700D)
        Dim screen = Session.Open(code)
        ' Two-letter codes are document screens that print the record picked in their list. Report
        ' codes are filtered by object and print at once.
        If code.Length = 2 Then
            ' A document picked in its list prints in its own form (a voucher's print window offers it first).
            Dim list As Object = Session.Find(Of Object)(screen, "List")
            ' List is reached late bound, so ListBind and ListData work whatever list class the
            ' screen holds. The first row with a T9B id is selected.
            list.ListBind.Position = list.ListData.Rows.IndexOf(list.ListData.Select("MRowID LIKE 'T9B%'")(0))
            If code.StartsWith("D") Then Session.Press(screen, "btnPrint")
            ' CR and BR open the CB_prtVoucherCR window first, and its print bar's btnPrint sends
            ' the record to the preview.
            If Not code.StartsWith("D") Then OnDialog(Of Welvotro.CB.CB_prtVoucherCR)(Sub(f) Session.Press(Session.Find(Of Control)(f, "JS_PrintBar1"), "btnPrint"), Sub() Session.Press(screen, "btnPrint"))
        Else
            Session.Find(Of AP_PrintListed)(screen, "AP_ObjectListed1").Text = Obj
            Session.Press(screen, "btnPrint")
        End If
        ' Last takes the newest preview, because earlier ones may still be open among the MDI
        ' children.
        Dim preview = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last()
        Assert.Equal(code, preview.ParaFR.ReportID)
        ' Prefixing a space lets a key at the start of a line match as a whole word. Exactly one
        ' printed line must contain the key and end with the amounts. For example, CR needs a line
        ' with " 111T9B " ending " 500 0".
        Assert.Single(Session.Printed(preview), Function(l) (" " & l).Contains(" " & key & " ") AndAlso l.EndsWith(" " & amounts))
    End Sub

    ' CBAJ on the currency account at rate, its difference worked out (the tools' Add).
    Private Shared Function Revalue(rate As Integer) As Form
        Dim screen = Session.Open("CBAJ")
        ' The account, rate and type are entered before btnAdd, because Add works out the
        ' difference from them.
        Session.Enter(screen, "cmbCashAcctID", Forg)
        Session.Enter(screen, "nudOrglRate", CDec(rate))
        Session.Enter(screen, "cmbPRTypeID", "T9BE")
        Session.Press(screen, "btnAdd")
        Return screen
    End Function

    ' Two receipts entered one after the other: the second takes the number after the first's.
    <Fact>
    Public Sub Voucher_ASecondReceiptTakesTheNextNumber()
        Clear()
        For Each amount In {300D, 400D}
            Dim screen = Session.Open("CR")
            Session.Press(screen, "btnAdd")
            Session.Enter(screen, "cmbObjectID", Obj)
            Session.Enter(screen, "cmbCashAcctID", Cash)
            Session.Enter(screen, "cmbPRTypeID", "T9BR")
            Session.Enter(screen, "nudOrglAmt", amount)
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(Keys.F8)})
            Dim lines = Session.Find(Of GridView)(screen, "dgvDetail")
            ' Row 1 gets the cost account and the credit, and row 0 stays as F8 started it.
            lines.SetRowCellValue(1, "AccountID", Cost) : lines.SetRowCellValue(1, "Credit", amount)
            Save(screen)
        Next
        ' The query orders by BaseAmt, so the 300 receipt comes first. Each number's part after
        ' the last dash must parse as an integer, and the second must be one more than the first.
        Dim numbers = Rows("SELECT e.DocumentID FROM GA_tblEntry e JOIN CB_tblVoucher c ON c.MRowID = e.MRowID WHERE c.CashAcctID = '" & Cash & "' ORDER BY c.BaseAmt")
        Assert.Equal(2, numbers.Length)
        Assert.Equal(CInt(numbers(0).Split("-"c).Last()) + 1, CInt(numbers(1).Split("-"c).Last()))
    End Sub

    ' A receipt of 100 USD booked at 23,000; revalued at the rate entered, the difference is a receipt (gain) or a payment (loss);
    ' revalued again at that rate, nothing is left to adjust.
    <Theory>
    <InlineData(24000, "CR", "100000 0")>
    <InlineData(22500, "CP", "0 50000")>
    Public Sub Evaluate_TheRateDifferenceIsSavedAsACashVoucherAgainst413(rate As Integer, transID As String, cashLine As String)
        Clear()
        ' T9BU1 has no CB_tblVoucher row. Its lines count toward the account's balance, but the
        ' query below returns only the voucher that Revalue saved.
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentDate, TransID, BranchID) VALUES ('T9BU1', DATE_SUB(CURDATE(), INTERVAL 1 DAY), 'CR', '" & JS_BranchID & "')")
        ' 100 USD at 23000 is 2,300,000. At 24000 it is worth 2,400,000, a gain of 100,000 debited
        ' to cash on a CR. At 22500 it is worth 2,250,000, a loss of 50,000 credited to cash on a
        ' CP.
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, OrglAmt, OrglID, OrglRate) VALUES ('T9BU1', 'T9BU1', '" & Forg & "', 2300000, 100, 'USD', 23000)")
        Save(Revalue(rate))
        Dim saved = Rows("SELECT CONCAT(e.TransID, ' ', d.AccountID, ' ', CAST(d.Debit AS SIGNED), ' ', CAST(d.Credit AS SIGNED)) FROM GA_tblEntry e JOIN CB_tblVoucher c ON c.MRowID = e.MRowID " &
                         "JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID WHERE c.CashAcctID = '" & Forg & "' ORDER BY d.iRow")
        Assert.Equal(2, saved.Length)
        Assert.Equal(transID & " " & Forg & " " & cashLine, saved(0))
        Assert.StartsWith(transID & " 413", saved(1))
        ' A second Revalue at the same rate is opened but not saved. With the difference already
        ' booked, Add yields no lines.
        Assert.Equal(0, Session.Find(Of GridView)(Revalue(rate), "dgvDetail").RowCount)
    End Sub

    ' The sheet as AP_ImportExcel saves it (its dialog answered OK), read by the tools' Excel button.
    Private Shared Sub Sheet(name As String, columns As String)
        ' The table is dropped and recreated from the SELECT, so its columns are exactly the
        ' aliases given, and a previous test's sheet is gone.
        Exec("DROP TABLE IF EXISTS `z" & JS_OutputName & "_" & name & "`")
        Exec("CREATE TABLE `z" & JS_OutputName & "_" & name & "` AS " & columns)
    End Sub

    <Fact>
    Public Sub RequestExcel_TheSheetsLinesAreAddedToTheRequest()
        Clear()
        Sheet("CB_tmpRequireDetail", "SELECT '" & Cost & "' AS AccountID, '" & Obj & "' AS DebtObjID, 600 AS OrglAmt1, 600 AS BaseAmt1, '' AS VatID, 0 AS BaseAmt2, 'Từ Excel' AS Remark1")
        Dim screen = NewRequest("DP", 600D)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
        ' Setting DialogResult to OK closes AP_ImportExcel the way its OK would. The screen then
        ' reads the sheet table.
        OnDialog(Of AP_ImportExcel)(Sub(f) f.DialogResult = DialogResult.OK, Sub() Click(screen, "btnExcel"))
        Save(screen)
        Assert.Equal({Cost & " 600"}, Lines("DP"))
    End Sub

    <Fact>
    Public Sub VoucherExcel_TheSheetsLinesTakeThePlaceOfTheVouchersLines()
        Clear()
        Sheet("CB_tmpVoucherDetail", "SELECT '" & Cash & "' AS AccountID, 0 AS Debit, 400 AS Credit, '' AS DebtObjID, 'Chi' AS Remark1 UNION ALL " &
                                     "SELECT '" & Cost & "', 400, 0, '" & Obj & "', 'Chi phí từ Excel'")
        Dim screen = Session.Open("CR")
        Session.Press(screen, "btnAdd")
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
        OnDialog(Of AP_ImportExcel)(Sub(f) f.DialogResult = DialogResult.OK, Sub() Click(screen, "btnExcel"))
        Dim lines = Session.Find(Of GridView)(screen, "dgvDetail")
        ' The sheet's two lines are expected to be the only lines, in sheet order: cash with 0
        ' debit, then cost with 400.
        Assert.Equal({Cash, Cost}, Column(lines, "AccountID"))
        Assert.Equal({"0", "400"}, Column(lines, "Debit"))
    End Sub

    ' A payment request in a currency at 25,000 whose line takes a VAT of 10%: the VAT, 250,000 in VND, is 10 in that currency.
    <Fact>
    Public Sub RequestVat_InAForeignCurrencyIsConvertedAtTheRate()
        Clear()
        Exec("INSERT IGNORE INTO CL_tblForgList (ForgID, ForgName, FixedRate, IsMultiply) VALUES ('T9E', 'Ngoại tệ nhân thử', 25000, 1)")
        Exec("INSERT IGNORE INTO CL_tblVatList (VatID, VatName1, VatPer) VALUES ('T9BV', 'Thuế thử', 10)")
        ' Setting JS_dtVat to Nothing drops VAT rows held from before T9BV was inserted.
        JS_dtVat = Nothing
        Dim screen = NewRequest("DP", 100D)
        ' The currency is chosen after NewRequest has entered 100, so the amount is read in T9E.
        ' At 25000 that is 2,500,000. Ten percent VAT gives 250,000, which divided by 25000 is 10.
        Session.Enter(screen, "cmbOrglID", "T9E")
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(Keys.F8)})
        Dim lines = Session.Find(Of GridView)(screen, "dgvDetail")
        lines.SetRowCellValue(0, "VatID", "T9BV")
        Assert.Equal({"250000", "10"}, {Column(lines, "BaseAmt2")(0), Column(lines, "OrglAmt2")(0)})
    End Sub

    ' A receipt of 300 whose second line gets 100 before its account: on coming back to it, it takes the other lines' gap, 300.
    <Fact>
    Public Sub Voucher_ALineWithAnAmountButNoAccountTakesTheOtherLinesGap()
        Clear()
        Dim screen = Session.Open("CR")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbCashAcctID", Cash)
        Session.Enter(screen, "nudOrglAmt", 300D)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(Keys.F8)})
        Dim lines = Session.Find(Of GridView)(screen, "dgvDetail")
        ' Row 1 gets 100 of credit with no account. Moving focus away to row 0 and back to row 1
        ' runs the screen's handling on re-entering the line. That line takes the gap: the 300 on
        ' the cash row against no other credits gives 300, replacing the 100.
        lines.SetRowCellValue(1, "Credit", 100D)
        lines.FocusedRowHandle = 0 : lines.FocusedRowHandle = 1
        Assert.Equal({"0", "300"}, Column(lines, "Credit"))
    End Sub
End Class
