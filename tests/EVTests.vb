' Drives the e-invoice screens and dialogs through Session, sets up data with raw SQL on the
' shared JS_SVR, and checks results in tables, grids, printed previews and the request file a
' local service process writes. xUnit creates one instance per test, so each test has its own Seri
' and Folder. Distribution makes a distribution under Seri the branch's only open one. Account
' adds the service account, calls Distribution and starts the service; NewVoucher writes a sales
' voucher and Issue opens a provider's dialog on it. OnDialog works a modal dialog from a timer,
' and Dispose stops the service and closes main forms.
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.EV

''' <summary>EV: invoice distributions, look-up logins, the service account, and e-invoices issued through the stand-in service.</summary>
<Collection("Program")>
Public Class EVTests
    Implements IDisposable

    ''' <summary>
    ''' Process started by Account and stopped in Dispose; it stays Nothing in tests that never call
    ''' Account, which Dispose checks first.
    ''' </summary>
    Private Service As Process
    ''' <summary>
    ''' Integer division binds tighter than Mod, so this is the millisecond count modulo 1,000,000:
    ''' if Now.Ticks \ 10000 ends in 456789, Seri is "T456789". The helpers cut ids from
    ''' Seri.Substring(1, 4), so ids differ between tests as the series does.
    ''' </summary>
    Private ReadOnly Seri As String = "T" & (Now.Ticks \ 10000 Mod 1000000).ToString()
    ''' <summary>
    ''' Per-instance folder passed to the service process as the home of inv.json; tests read that
    ''' file to see what the service accepted, and its absence means it accepted nothing.
    ''' </summary>
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "ev-" & Guid.NewGuid().ToString("N"))

    <Fact>
    Public Sub InvList_AddsADistributionAndItComesBackOnReopen()
        ' Removes a row left by an earlier run, so the Single lookup below finds exactly one EVA1.
        Exec("DELETE FROM EV_tblInvList WHERE InvID = 'EVA1'")
        Dim screen = Session.Open("EVA")
        Session.Press(screen, "btnAdd")
        FillDistribution(screen, "EVA1", Seri, 1, 500)
        Session.Press(screen, "btnSave")
        ' The tests read iStatus 1 after an accepted save and 2 after a refused one.
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        ' A freshly opened screen loads from the database, so finding the row shows the save
        ' reached the table and not only the grid.
        Dim grid = Session.Find(Of GridView)(Session.Open("EVA"), "dgvList")
        Dim row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "InvID")) = "EVA1")
        Assert.Equal(Seri, grid.GetRowCellValue(row, "InvSeri"))
        Assert.Equal(500, CInt(grid.GetRowCellValue(row, "InvNo2")))
    End Sub

    <Fact>
    Public Sub InvList_RefusesAnEmptyRangeAndADuplicateFormAndSeries()
        ' Makes EVA2 under this test's series the branch's only open distribution, so the second
        ' attempt below clashes with it on form 1 and the same series.
        Distribution("EVA2", 1, 10)
        Dim screen = Session.Open("EVA")
        Session.Press(screen, "btnAdd")
        ' First and last number are both 10, an empty range the screen refuses; the series differs
        ' from EVA2's so only the range is at fault.
        FillDistribution(screen, "EVA3", Seri & "X", 10, 10)
        Session.Press(screen, "btnSave")
        Assert.Equal(2, CType(screen, JS_Form).iStatus)
        ' A valid range, but form 1 with Seri is already held by EVA2, so the save is refused
        ' again and no EVA3 row is written.
        FillDistribution(screen, "EVA3", Seri, 1, 10)
        Session.Press(screen, "btnSave")
        Assert.Equal(2, CType(screen, JS_Form).iStatus)
        Assert.Empty(Rows("SELECT InvID FROM EV_tblInvList WHERE InvID = 'EVA3'"))
    End Sub

    <Fact>
    Public Sub LoginList_AddsALoginWhosePasswordIsKeptOnEdit()
        Exec("DELETE FROM EV_tblLoginList WHERE LoginID = 'EVU1'")
        Dim screen = Session.Open("EVU")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtLoginID", "EVU1")
        Session.Enter(screen, "txtLoginName", "Khách tra cứu")
        Session.Enter(screen, "txtObjectID", "KH01")
        Session.Enter(screen, "txtLoginPass1", "p1")
        Session.Enter(screen, "txtLoginPass2", "p2")
        Session.Press(screen, "btnSave")
        ' The two password boxes differ, so the save writes nothing; the screen stays open and
        ' only the second box is corrected.
        Assert.Empty(Rows("SELECT LoginID FROM EV_tblLoginList WHERE LoginID = 'EVU1'"))
        Session.Enter(screen, "txtLoginPass2", "p1")
        Session.Press(screen, "btnSave")
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        screen = Session.Open("EVU")
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        Dim row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "LoginID")) = "EVU1")
        Assert.Equal("KH01", grid.GetRowCellValue(row, "ObjectID"))
        ' btnEdit acts on the focused row, so the row found by LoginID is focused first.
        grid.FocusedRowHandle = row
        Session.Press(screen, "btnEdit")
        ' Only the name changes; the password boxes are left as they open.
        Session.Enter(screen, "txtLoginName", "Khách đổi tên")
        Session.Press(screen, "btnSave")
        ' MySQL yields 1 for a true comparison, so "|1" shows the stored LoginPass still equals
        ' the SHA2-256 hash of p1 after an edit that entered no password.
        Assert.Equal({"Khách đổi tên|1"}, Rows("SELECT CONCAT(LoginName, '|', LoginPass = SHA2('p1', 256)) FROM EV_tblLoginList WHERE LoginID = 'EVU1'"))
    End Sub

    <Fact>
    Public Sub ApiWS_SavesTheAccountAndItComesBackOnReopen()
        ' Port from the clock's second (8000 to 8059), so the saved URL varies between runs;
        ' nothing connects to it.
        Dim url = "http://localhost:" & (8000 + Now.Second) & "/"
        ' First pass: switch to edit, fill the account and save; OnDialog then closes the dialog
        ' with Abort.
        OnDialog(Sub(f)
                     Session.Press(f, "btnEdit")
                     Session.Enter(f, "txtApiID", "hilo")
                     Session.Enter(f, "txtUrlWS", url)
                     Session.Enter(f, "txtUserid", "ev")
                     Session.Enter(f, "txtUserpass", "secret")
                     Session.Enter(f, "txtTaxcode", "0101")
                     Session.Press(f, "btnSave")
                 End Sub)
        ' Second pass reopens the dialog only to read back what was saved.
        OnDialog(Sub(f)
                     ' Entered as "hilo", read back upper-cased.
                     Assert.Equal("HILO", Session.Find(Of Control)(f, "txtApiID").Text)
                     Assert.Equal(url, Session.Find(Of Control)(f, "txtUrlWS").Text)
                     ' The password box is hidden when the dialog reopens.
                     Assert.False(Session.Find(Of Control)(f, "txtUserpass").Visible)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Hilo_IssuesTheInvoiceAndWritesItsNumberToTheNewVoucher()
        ' Starts the service with the right password and a fresh distribution numbered 1 to 50, so
        ' the first issue takes number 1.
        Account("HILO", "secret")
        Dim voucher = NewVoucher()
        Issue(Of EV_prtInvoiceHilo)(voucher, "EV3")
        ' Status 1 with number 1 under this test's series marks the invoice issued.
        Assert.Equal({"1|1|" & Seri}, Rows("SELECT CONCAT(InvStatus, '|', InvNo, '|', InvSeri) FROM EV_tblInvoice WHERE GAMRowID = '" & voucher & "'"))
        ' The number and series are also copied onto the voucher's GA_tblEntryDev row.
        Assert.Equal({"1|" & Seri}, Rows("SELECT CONCAT(InvNo, '|', InvSeri) FROM GA_tblEntryDev WHERE MRowID = '" & voucher & "'"))
        ' The service wrote the request it accepted, and it carries number 1.
        Assert.Contains("""No"":1", IO.File.ReadAllText(Folder & "/inv.json"))
    End Sub

    ' A sales note entered on its screen (3 m at 45,000 and 5 rolls at 12,000, VAT 10%), its e-invoice issued from the note's
    ' button: the service receives the note's items with their units, quantities, prices and VAT, and the totals from them.
    <Fact>
    Public Sub Hilo_SalesNoteEnteredOnItsScreenSendsItsItemsAndTotal()
        Account("HILO", "secret")
        ' INSERT IGNORE keeps rows earlier runs left, while the item rows below use REPLACE so
        ' their units, VAT and accounts are exactly these.
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsCustomer, IsEmployee, OrglID) VALUES ('EVK1', 'Khách hóa đơn', 1, 0, 'VND'), ('EVN1', 'Nhân viên', 0, 1, 'VND')")
        Exec("INSERT IGNORE INTO CL_tblPaymentList (PaymentID, PaymentName1) VALUES ('EVT', 'Tiền mặt')")
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, BranchID) VALUES ('EVS', 'Kho', '" & JS_BranchID & "')")
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('131EV', 'Phải thu', 3), ('3331EV', 'Thuế', 4), ('511EV', 'Doanh thu', 6), " &
             "('521EV', 'Chiết khấu', 0), ('156EV', 'Hàng', 5), ('632EV', 'Giá vốn', 7), ('641EV', 'Chi phí', 7)")
        Exec("INSERT IGNORE INTO CL_tblVatList (VatID, VatName1, VatPer, IsOutput) VALUES ('EV10', 'Thuế 10%', 10, 1)")
        Exec("INSERT IGNORE INTO CL_tblItemUM (UMID, UMName1) VALUES ('EVM', 'Mét'), ('EVC', 'Cuộn')")
        Exec("REPLACE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, Factor, Factor1, iItem, VatID2, StoreID, IvmAcctID, CostAcctID, SaleAcctID) VALUES " &
             "('EVI1', 'Vải thử', 'EVM', 'EVM', 1, 1, 1, 'EV10', 'EVS', '156EV', '632EV', '511EV'), ('EVI2', 'Chỉ thử', 'EVC', 'EVC', 1, 1, 1, 'EV10', 'EVS', '156EV', '632EV', '511EV')")
        ' Clears the cached lists after the inserts, so the screen opened next builds them again
        ' with the new rows.
        JS_dtObject = Nothing : JS_dtItem = Nothing : JS_dtAcct = Nothing : JS_dtVat = Nothing : JS_dtUnit = Nothing : JS_dtStore = Nothing
        Dim screen = Session.Open("SI")
        Session.Press(screen, "btnAdd")
        ' The customer goes into both the object box and the debtor box.
        For Each box In {"slkObjectID", "slkDebtObjID"}
            Session.Enter(screen, box, "EVK1")
        Next
        Session.Enter(screen, "txtMemo1", "EV bán hàng " & Seri)
        Session.Enter(screen, "cmbDebtAcctID", "131EV")
        Session.Enter(screen, "cmbVatAcctID", "3331EV")
        Session.Enter(screen, "cmbCostAcctID", "641EV")
        Session.Enter(screen, "slkStaffID", "EVN1")
        Session.Enter(screen, "cmbPaymentID", "EVT")
        Dim view = Session.Find(Of GridView)(screen, "dgvItem")
        ' Calls the grid view's non-public OnClick by reflection, as a click on the empty grid,
        ' which adds the first blank line.
        view.GetType().GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(view, {EventArgs.Empty})
        For Each line In {({"EVI1", 3D, 45000D}), ({"EVI2", 5D, 12000D})}
            ' Always fills the grid's last row, which the loop takes to be the blank line waiting
            ' for the next item.
            Dim row = view.RowCount - 1
            view.SetRowCellValue(row, "ItemID", line(0))
            view.SetRowCellValue(row, "QtyUM", line(1))
            view.SetRowCellValue(row, "UnitUM", line(2))
            ' The discount account goes on the matching row of the accounts grid.
            Session.Find(Of GridView)(screen, "dgvAcct").SetRowCellValue(row, "DisAcctID", "521EV")
        Next
        ' Cancel answers any message the save raises.
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        ' The memo carries Seri, so exactly one entry matches; Single fails on none or several.
        Dim note = Rows("SELECT MRowID FROM GA_tblEntry WHERE Memo1 = 'EV bán hàng " & Seri & "'").Single()
        ' Keeps the setup's iInvVatE to put back in Finally, so setting 2 for this issue does not
        ' reach later tests sharing the setup.
        Dim setup = JS_Common.JS_SetupAP, used = setup.iInvVatE
        setup.iInvVatE = 2
        Try
            Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
            ' Clicks the detail tab's first custom header button through its non-public raiser, as
            ' the user does before the e-invoice button.
            tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
            ' The open action presses btnInvE; the timer picks up its modal dialog, chooses EV3
            ' and prints with OK to any message.
            OnDialog(Sub(f)
                         Session.Enter(f, "optPrint", "EV3")
                         Using Session.Answer(DialogResult.OK)
                             Session.Press(f, "btnPrint")
                         End Using
                     End Sub, Sub() Session.Press(screen, "btnInvE"))
        Finally
            setup.iInvVatE = used
        End Try
        Assert.Equal({"1|1"}, Rows("SELECT CONCAT(InvStatus, '|', InvNo) FROM EV_tblInvoice WHERE GAMRowID = '" & note & "'"))
        ' The request file is a JSON object; First.First takes the value of its first property,
        ' whose XmlData string holds the invoice XML.
        Dim sent = System.Xml.Linq.XElement.Parse(CStr(Newtonsoft.Json.Linq.JObject.Parse(IO.File.ReadAllText(Folder & "/inv.json")).First.First("XmlData")))
        ' Each product becomes a pipe-joined line with trailing zeros and then a trailing point
        ' trimmed, so "45000.00" becomes "45000" and "3.000" becomes "3".
        Dim products = sent.Descendants("Product").Select(Function(p) String.Join("|", {"ItemName", "UnitName", "Quantity", "Price", "Amount", "VatAmt"}.Select(Function(c) CStr(p.Element(c)).TrimEnd("0"c).TrimEnd("."c))))
        ' 3 x 45,000 = 135,000 with VAT 13,500; 5 x 12,000 = 60,000 with VAT 6,000.
        Assert.Equal({"Vải thử|Mét|3|45000|135000|13500", "Chỉ thử|Cuộn|5|12000|60000|6000"}, products)
        Dim inv = sent.Descendants("Invoice").Single()
        ' Totals: 135,000 + 60,000 = 195,000 before VAT, 13,500 + 6,000 = 19,500 VAT, 214,500 in
        ' all.
        Assert.Equal({"195000", "19500", "214500"}, {"AmtBefVat", "VatAmt", "Amount"}.Select(Function(c) CDec(CStr(inv.Element(c))).ToString("0")))
        ' Its stock lines priced (as the costing run does) and the note posted again, EV39 still lists it at its items' amounts.
        Exec("UPDATE IM_tblEntryItem SET CostAmt = 70000 WHERE MRowID = '" & note & "'")
        Exec("CALL GA_spEntry_Post('', '', '', '" & note & "', CURDATE(), CURDATE())")
        Dim list = ReportGrid("EV39")
        ' The note's invoice is the only EV39 row under this series.
        Dim issued = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "InvSeri")) = Seri)
        Assert.Equal({"195000", "19500", "214500"}, {"AmtBefVat", "VatAmt", "Amount"}.Select(Function(c) CDec(list.GetRowCellValue(issued, c)).ToString("0")))
    End Sub

    <Fact>
    Public Sub Hilo_RefusedByTheServiceLeavesTheInvoiceUnissued()
        ' The service knows only password secret, so this account is refused.
        Account("HILO", "wrong")
        Dim voucher = NewVoucher()
        Issue(Of EV_prtInvoiceHilo)(voucher, "EV3")
        ' The row stays at status 0 and number 0, and no request file exists because the service
        ' accepted none.
        Assert.Equal({"0|0"}, Rows("SELECT CONCAT(InvStatus, '|', InvNo) FROM EV_tblInvoice WHERE GAMRowID = '" & voucher & "'"))
        Assert.False(IO.File.Exists(Folder & "/inv.json"))
    End Sub

    <Fact>
    Public Sub Bkav_CancelledInvoiceIsReplacedAndTheReportsCountBoth()
        Account("BKAV", "secret")
        Dim voucher = NewVoucher()
        ' EV3 issues number 1, EV6 with a reason cancels it, and EV4 issues the replacement, which
        ' takes number 2.
        Issue(Of EV_prtInvoiceBkav)(voucher, "EV3")
        Issue(Of EV_prtInvoiceBkav)(voucher, "EV6", "Sai tên người mua")
        Issue(Of EV_prtInvoiceBkav)(voucher, "EV4")
        ' Descending by number: the replacement, number 2 at status 1, then the cancelled number 1
        ' at status 2.
        Assert.Equal({"1|2", "2|1"}, Rows("SELECT CONCAT(InvStatus, '|', InvNo) FROM EV_tblInvoice WHERE GAMRowID = '" & voucher & "' ORDER BY InvNo DESC"))
        Exec("UPDATE EV_tblInvoice SET InvNo = 7 WHERE GAMRowID = '" & voucher & "' AND InvStatus = 1")
        Using Session.Answer(DialogResult.OK)
            ' With OK to any message, EV_InvNo returns True for the voucher and branch.
            Assert.True(EV_Menu.EV_InvNo(voucher, JS_BranchID))
        End Using
        Assert.Equal({"2"}, Rows("SELECT InvNo FROM GA_tblEntryDev WHERE MRowID = '" & voucher & "'"))

        Dim trial = ReportGrid("EV31")
        Dim row = Enumerable.Range(0, trial.RowCount).Single(Function(i) CStr(trial.GetRowCellValue(i, "InvSeri")) = Seri)
        Assert.Equal("Cuối kỳ", CType(trial.Columns("InvCountE"), DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn).OwnerBand.Caption)
        Assert.True(trial.Columns("InvCountE").Visible)
        ' The distribution runs 1 to 50 and numbers 1 and 2 are taken: iCount 2, one each in iUsed
        ' and iDel, 50 - 2 = 48 left at the period's end and 3 as the next number.
        Assert.Equal({2, 1, 1, 0, 48, 3}, {"iCount", "iUsed", "iDel", "iCancel", "InvCountE", "InvNo1E"}.Select(Function(c) CInt(trial.GetRowCellValue(row, c))))
        ' InvDel lists the cancelled number, 1.
        Assert.Equal("1", CStr(trial.GetRowCellValue(row, "InvDel")))
        Dim dels = ReportGrid("EV36")
        ' EV36 shows the reason entered with EV6.
        Assert.Equal("Sai tên người mua", dels.GetRowCellValue(Enumerable.Range(0, dels.RowCount).Single(Function(i) CStr(dels.GetRowCellValue(i, "InvSeri")) = Seri), "DesNoted"))
        Dim list = ReportGrid("EV39")
        Dim issued = Enumerable.Range(0, list.RowCount).Where(Function(i) CStr(list.GetRowCellValue(i, "InvSeri")) = Seri).ToArray()
        Assert.Equal(2, issued.Length)
        ' Both rows carry the voucher's 1,000 of goods plus 100 of VAT.
        Assert.All(issued, Sub(i) Assert.Equal(1100D, CDec(list.GetRowCellValue(i, "Amount"))))
    End Sub

    <Fact>
    Public Sub Pub_IssuesTheDistributionsNextNumbersUntilTheyRunOut()
        ' Only numbers 1 and 2 exist, so the third voucher finds none left.
        Distribution("EVP" & Seri.Substring(1, 4), 1, 2)
        Dim vouchers = {NewVoucher(), NewVoucher(), NewVoucher()}
        For Each v In vouchers
            Issue(Of EV_prtInvoicePub)(v, "EV3")
        Next
        ' String.Concat of an empty array is "", which stands for a voucher that got no invoice
        ' row.
        Assert.Equal({"1|1", "1|2", ""}, vouchers.Select(Function(v) String.Concat(Rows("SELECT CONCAT(InvStatus, '|', InvNo) FROM EV_tblInvoice WHERE GAMRowID = '" & v & "'"))))
    End Sub

    <Fact>
    Public Sub InvoiceList_PrintAndPivotShowThePeriodsIssuedInvoices()
        Dim voucher = NewVoucher()
        ' Written straight into EV_tblInvoice as issued (status 1) and dated today, so the
        ' period's list includes it.
        Exec("INSERT INTO EV_tblInvoice (EVMRowID, GAMRowID, BranchID, InvForm, InvSeri, InvNo, InvDate, InvStatus) VALUES ('" & voucher & "', '" & voucher & "', '" & JS_BranchID & "', '1', '" & Seri & "', 5, CURDATE(), 1)")
        Dim screen = Session.Open("EV39")
        Session.Press(screen, "btnPrint")
        ' The last report form opened is the print preview; Session.Printed gives its text lines.
        Assert.Contains(Seri, String.Join(" ", Session.Printed(Application.OpenForms.OfType(Of FR.FR_frmMaster).Last())))
        Dim pivot = IO.Path.Combine(IO.Path.GetTempPath(), "EV_rptInvoiceList.xlsx")
        ' Deleted first, so the check below shows btnPivot wrote the file.
        IO.File.Delete(pivot)
        Session.Press(screen, "btnPivot")
        Assert.True(IO.File.Exists(pivot))
    End Sub

    <Fact>
    Public Sub Pub_DraftShowsTheVouchersLinesAndTotalOnTheInvoice()
        Distribution("EVD" & Seri.Substring(1, 4), 1, 9)
        Dim voucher = NewVoucher()
        ' EV1 prints the invoice into a report preview, read below.
        Issue(Of EV_prtInvoicePub)(voucher, "EV1")
        Dim text = String.Join(" ", Session.Printed(Application.OpenForms.OfType(Of FR.FR_frmMaster).Last()))
        Assert.Contains("Hàng bán", text)
        Assert.Contains("Ký hiệu " & Seri, text)
        ' The total 1,100 may print with a point, a comma or no separator.
        Assert.Matches("Tổng cộng tiền thanh toán: 1[.,]?100", text)
    End Sub

    <Fact>
    Public Sub InvList_CopiesADistributionUnderANewSeriesAndDeletesIt()
        Distribution("EVC" & Seri.Substring(1, 4), 1, 20)
        Exec("DELETE FROM EV_tblInvList WHERE InvID = 'EVC1'")
        Dim screen = Session.Open("EVA")
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        ' Focuses the distribution under this test's series, which the copy takes as its source.
        grid.FocusedRowHandle = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "InvSeri")) = Seri)
        ' Copy sits in the menu strip of the Add button.
        Session.Find(Of JS_Button)(screen, "btnAdd").MenuStrip.Items("mnuCopy").PerformClick()
        Session.Enter(screen, "txtInvID", "EVC1")
        Session.Enter(screen, "txtInvSeri", Seri & "C")
        Session.Press(screen, "btnSave")
        ' The copy keeps the source's last number 20 and its branch, under the new id and series.
        Assert.Equal({"20|" & JS_BranchID}, Rows("SELECT CONCAT(InvNo2, '|', BranchID) FROM EV_tblInvList WHERE InvID = 'EVC1'"))
        ' Yes confirms the delete.
        Using Session.Answer(DialogResult.Yes)
            Session.Press(screen, "btnDel")
        End Using
        Assert.Empty(Rows("SELECT InvID FROM EV_tblInvList WHERE InvID = 'EVC1'"))
    End Sub

    <Fact>
    Public Sub InvoiceDel_ListsOnlyThePickedBranchesCancelledInvoices()
        Dim voucher = NewVoucher()
        Exec("INSERT INTO EV_tblInvoice (EVMRowID, GAMRowID, BranchID, InvForm, InvSeri, InvNo, InvDate, InvStatus, DesNoted, DesDate) VALUES ('" & voucher & "', '" & voucher & "', '" & JS_BranchID & "', '1', '" & Seri & "', 4, CURDATE(), 2, 'Hủy thử', CURDATE())")
        ' Opens EV36 for a branch and counts its rows under this series.
        Dim seen = Function(branch As String)
                       Dim screen = Session.Open("EV36")
                       Session.Enter(screen, "txtID", branch)
                       Session.Press(screen, "btnGrid")
                       Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
                       Return Enumerable.Range(0, grid.RowCount).Count(Function(i) CStr(grid.GetRowCellValue(i, "InvSeri")) = Seri)
                   End Function
        Assert.Equal(1, seen(JS_BranchID))
        ' A branch without the invoice lists none of them.
        Assert.Equal(0, seen("CN99"))
    End Sub

    <Fact>
    Public Sub LoginList_PrintsTheLoginsIntoThePreview()
        ' REPLACE makes the row hold these values whatever an earlier run left.
        Exec("REPLACE INTO EV_tblLoginList (LoginID, LoginName, ObjectID) VALUES ('EVU2', 'Khách in thử', 'KH01')")
        Dim screen = Session.Open("EVU")
        ' The print button lives inside the action bar control, so it is pressed there.
        Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnPrint")
        ' The preview opens as the newest report child of the main window.
        Dim shown = Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last())
        ' The expected line is the login's id, name and object id as the preview lays them out,
        ' with two spaces after the name.
        Assert.Contains(shown, Function(t) t.StartsWith("EVU2 Khách in thử  KH01 "))
    End Sub

#Region "Helpers"
    ''' <summary>
    ''' Runs a statement with no result on the shared JS_SVR; setting the command type and clearing
    ''' parameters each time stops a previous call's settings carrying over.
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
    ''' Returns the first column of each result row as text, an empty array when nothing matches;
    ''' Assert.Empty and String.Concat rely on that.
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
    ''' Fills the distribution form with the branch from JS_BranchID and today as the begin date;
    ''' the caller presses Save.
    ''' </summary>
    Private Shared Sub FillDistribution(screen As Form, id As String, seri As String, no1 As Integer, no2 As Integer)
        Session.Enter(screen, "txtInvID", id)
        Session.Enter(screen, "cmbBranchID", JS_BranchID)
        Session.Enter(screen, "txtInvType", "Hóa đơn GTGT")
        Session.Enter(screen, "txtInvForm", "1")
        Session.Enter(screen, "txtInvSeri", seri)
        Session.Enter(screen, "nudInvNo1", no1)
        Session.Enter(screen, "nudInvNo2", no2)
        Session.Enter(screen, "cldBegDate", Today)
    End Sub

    ''' <summary>The branch's only open distribution: this test's series, numbers no1 to no2, begun today.</summary>
    Private Sub Distribution(id As String, no1 As Integer, no2 As Integer)
        ' Locks every distribution first, so the one inserted here is the only open one the issue
        ' dialogs draw numbers from; deleting the id first lets a rerun insert it again.
        Exec("UPDATE EV_tblInvList SET IsLocked = 1")
        Exec("DELETE FROM EV_tblInvList WHERE InvID = '" & id & "'")
        Exec("INSERT INTO EV_tblInvList (InvID, BranchID, InvType, InvForm, InvSeri, InvNo1, InvNo2, BegDate) VALUES ('" & id & "', '" & JS_BranchID & "', 'GTGT', '1', '" & Seri & "', " & no1 & ", " & no2 & ", CURDATE())")
    End Sub

    ''' <summary>A sales voucher of today on the branch: 1000 of goods and 100 of VAT.</summary>
    Private Shared Function NewVoucher() As String
        ' EV plus 12 hex digits of a new GUID, 14 characters, so each call gets its own voucher.
        Dim id = "EV" & Guid.NewGuid().ToString("N").Substring(0, 12)
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, Memo1, BranchID, TransID) VALUES ('" & id & "', '" & id & "', CURDATE(), 'Bán hàng', '" & JS_BranchID & "', 'SI')")
        ' Two credit lines, 1,000 on 5111 and 100 on 33311 with VAT V10, adding up to the 1,100
        ' the reports check.
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Credit, Remark1, VatID, iRow) VALUES ('" & id & "1', '" & id & "', '5111', 1000, 'Hàng bán', '', 1), ('" & id & "2', '" & id & "', '33311', 100, 'Thuế GTGT', 'V10', 2)")
        ' Buyer name row; issuing later writes the invoice number and series here.
        Exec("INSERT INTO GA_tblEntryDev (MRowID, InvName) VALUES ('" & id & "', 'Công ty Mua')")
        Return id
    End Function

    ''' <summary>The common service account on the stand-in, which knows user ev with password secret.</summary>
    Private Sub Account(provider As String, password As String)
        ' Id from EV, the provider's first letter and four digits of Seri: HILO with Seri T456789
        ' gives EVH4567, numbered 1 to 50.
        Distribution("EV" & provider.Substring(0, 1) & Seri.Substring(1, 4), 1, 50)
        ' BranchID '' makes it the common account; port 8088 matches the service started below.
        Exec("REPLACE INTO EV_tblApiWS (BranchID, ApiID, UrlWS, Userid, Userpass, Taxcode) VALUES ('', '" & provider & "', 'http://localhost:8088/', 'ev', '" & password & "', '0101')")
        ' Looks for the executable next to the test assembly, then walks up the parents checking
        ' each one's out folder until found or the root is reached.
        Dim dir = New IO.FileInfo(GetType(EVTests).Assembly.Location).Directory
        Dim exe = IO.Path.Combine(dir.FullName, "EInvoiceService.exe")
        Do While Not IO.File.Exists(exe) AndAlso dir.Parent IsNot Nothing
            dir = dir.Parent
            exe = IO.Path.Combine(dir.FullName, "out", "EInvoiceService.exe")
        Loop
        IO.Directory.CreateDirectory(Folder)
        ' mono runs it with port 8088, user ev, password secret and the file to write accepted
        ' requests to; output is redirected so it can be read.
        Service = Process.Start(New ProcessStartInfo("mono", """" & exe & """ 8088 ev secret """ & Folder & "/inv.json""") With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        ' Blocks until the service writes its first line, so no request goes out before then.
        Service.StandardOutput.ReadLine()
    End Sub

    ''' <summary>The voucher's e-invoice dialog, as a voucher screen opens it: the option picked, the distribution chosen, printed; messages answered.</summary>
    Private Shared Sub Issue(Of T As {JS_Form, New})(voucher As String, choice As String, Optional reason As String = "")
        ' A dialog needs the main form; a new one is shown if none exists or it was closed.
        If JS_Common.JS_MainForm Is Nothing OrElse JS_Common.JS_MainForm.IsDisposed Then Call New Welvotro.frmMain().Show()
        Dim dialog As New T With {.MenuAllow = New JS_MenuAllow With {.MenuID = "EVA", .IsDel = True}}
        ' Set late-bound through CObj, since the JS_Form constraint does not expose GAMRowID or
        ' BranchID.
        CObj(dialog).GAMRowID = voucher
        CObj(dialog).BranchID = JS_BranchID
        dialog.Show()
        ' Lets the dialog's load handlers run before its controls are filled.
        Application.DoEvents()
        Session.Enter(dialog, "optPrint", choice)
        If reason <> "" Then Session.Enter(dialog, "txtDesNoted", reason)
        ' OK answers every message raised while printing.
        Using Session.Answer(DialogResult.OK)
            Session.Press(dialog, "btnPrint")
        End Using
        dialog.Dispose()
    End Sub

    ' EV31 whose saved layout has no columns opens, and its grid takes the columns of the data.
    <Fact>
    Public Sub InvoiceTrial_WithoutSavedColumnsShowsTheDatasColumns()
        Session.GridWithoutSavedColumns("EV31", Sub(grid) Assert.NotNull(grid.Columns("InvCountE")))
    End Sub

    ''' <summary>
    ''' Opens a report, fills it with btnGrid and hands back its banded grid.
    ''' </summary>
    Private Shared Function ReportGrid(code As String) As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnGrid")
        Return Session.Find(Of DevExpress.XtraGrid.Views.BandedGrid.BandedGridView)(screen, "dgbGrid")
    End Function

    ''' <summary>Opens a dialog (EV99 unless open says otherwise), does the work on it and closes it.</summary>
    Private Shared Sub OnDialog(work As Action(Of Form), Optional open As Action = Nothing)
        Dim failed As Exception = Nothing
        ' Polls every 100 ms; while open() or the menu shows a dialog modally, the nested message
        ' loop keeps the timer ticking.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' The first modal open form; nothing happens until one appears.
                                   Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal)
                                   If f Is Nothing Then Return
                                   ' Stopped before work runs, so a tick during work cannot start
                                   ' it again.
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       ' Kept and rethrown after the dialog closes, so an
                                       ' assertion fails the test instead of escaping the Tick
                                       ' handler.
                                       failed = ex
                                   End Try
                                   ' Abort closes the modal dialog whether work passed or failed,
                                   ' letting the opening call return.
                                   f.DialogResult = DialogResult.Abort
                               End Sub
        timer.Start()
        If open IsNot Nothing Then
            open()
        Else
            ' Without open, a new main form is shown and menu EV99 opens the dialog.
            Call New Welvotro.frmMain().Show()
            AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = "EV99"})
        End If
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kills the service if it is still running and waits for it, so the next test can start
        ' another on port 8088.
        If Service IsNot Nothing AndAlso Not Service.HasExited Then Service.Kill() : Service.WaitForExit()
        ' ToArray copies the list first, since disposing a form changes Application.OpenForms.
        For Each f In Application.OpenForms.Cast(Of Form).ToArray()
            If TypeOf f Is Welvotro.frmMain Then f.Dispose()
        Next
    End Sub
#End Region
End Class
