' Tests for the cash and bank vouchers, and for the screens a voucher opens from its tools, its
' status button and its lines. Clear seeds accounts, an object and payment types with T9C keys and
' removes vouchers and entries on the test accounts, so each test starts from one known state.
' Line and Request insert saved entries and approved requests directly in SQL, to give balances
' and sources to the voucher. NewVoucher fills a voucher as the user does, Save presses its save,
' and Saved reads the stored lines back as "account debit credit". Dialogs opened from a voucher
' are handled by OnDialog, which runs the test's steps on the dialog while the voucher's button
' call is still running.
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP

' CB's cash and bank vouchers (CP, CR, BP, BR: CB_frmVoucher) and the AP screens and features they open, driven from the voucher
' as the user drives them.
<Collection("Program")>
Public Class APCashTests
    ''' <summary>
    ''' Test account IDs for cash, bank, cost and debt, and the test object; Clear removes ledger
    ''' lines on these accounts.
    ''' </summary>
    Private Const Cash = "111T9C", Bank = "112T9C", Cost = "T9C642", Debt = "T9C331", Obj = "T9CO"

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

    ''' <summary>
    ''' Like ADTests' OnDialog, except that it only acts on a visible form. If the form is still
    ''' visible, modal and without a DialogResult after the work, it is cancelled, so open() returns
    ''' whether or not the work closed the form. On failure a JS_Form has its iStatus set to 1
    ''' before that.
    ''' </summary>
    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
        Dim failed As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                       If TypeOf f Is JS_Form Then CType(CObj(f), JS_Form).iStatus = 1
                                   End Try
                                   If f.Visible AndAlso f.Modal AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                               End Sub
        timer.Start()
        open()
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    ' Clicks the screen's own button of that name (one in the tools flyout), as the user does.
    Private Shared Sub Click(screen As Form, field As String)
        ' Finds the control through the property of that name on the screen and raises its Click
        ' event through OnClick.
        Dim button = CType(screen.GetType().GetProperty(field, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), Control)
        ' Fails with the button's name instead of raising Click on a disabled button, which a user
        ' could not press.
        Assert.True(button.Enabled, field & " is disabled")
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(button, {EventArgs.Empty})
    End Sub

    ' Opens the voucher's tools (the lines tabs' header button), which enables them in add or edit.
    Private Shared Sub Tools(screen As Form)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        ' Raises the click of the first custom header button of tabDetail; the tools are only
        ' enabled in add or edit.
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
    End Sub

    Private Shared Sub Save(screen As Form)
        ' Session.Answer(DialogResult.Cancel) is held only for this press and disposed right
        ' after, so it does not reach later steps.
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
    End Sub

    ' A saved entry of the branch with one line on the account (inserted as GA_spEntry_Save leaves it).
    Private Shared Sub Line(mRowID As String, account As String, debit As Decimal, credit As Decimal, Optional debtID As String = "")
        ' The header and its single detail line share one ID as MRowID, and the line uses it as
        ' RowID as well; the object is always the test object.
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentDate, TransID, BranchID) VALUES ('" & mRowID & "', CURDATE(), 'GJ', '" & JS_BranchID & "')")
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, Credit, DebtObjID, DebtID) VALUES ('" & mRowID & "', '" & mRowID & "', '" &
             account & "', " & debit & ", " & credit & ", '" & Obj & "', '" & debtID & "')")
    End Sub

    ' The entry bar of the voucher on show, opened with its status button as the user opens it.
    Private Shared Function StatusBar(screen As Form) As AP_EntryBar
        Dim group = Session.Find(Of DevExpress.XtraEditors.GroupControl)(screen, "grbList")
        ' Picks the header button whose Tag is "Status", not one by position.
        group.PerformCustomButtonClick(group.CustomHeaderButtons.Cast(Of DevExpress.XtraEditors.ButtonPanel.IBaseButton).First(Function(b) "Status".Equals(b.Properties.Tag)))
        Return Session.Find(Of AP_EntryBar)(screen, "EntryBar")
    End Function

    ' An approved request of transID (DP payment, DR collection) for the object with one line of amount on the cost account.
    Private Shared Sub Request(mRowID As String, documentID As String, transID As String, amount As Decimal)
        ' The payment type is "T9C" plus the trans ID without its first letter: DR gives T9CR and
        ' DP gives T9CP, the two types Clear inserts. iApp 3 marks the request approved.
        Exec("INSERT INTO CB_tblRequire (MRowID, DocumentID, DocumentDate, Memo1, ObjectID, BranchID, TransID, PRTypeID, OrglAmt, BaseAmt, iApp) VALUES ('" & mRowID & "', '" &
             documentID & "', CURDATE(), 'Theo đề nghị', '" & Obj & "', '" & JS_BranchID & "', '" & transID & "', 'T9C" & transID.Substring(1) & "', " & amount & ", " & amount & ", 3)")
        ' One detail line on the cost account carrying the whole amount, with RowID set to the
        ' request's MRowID plus "D".
        Exec("INSERT INTO CB_tblRequireDetail (RowID, MRowID, AccountID, DebtObjID, OrglAmt1, BaseAmt1, OrglAmt, BaseAmt, Remark1, iRow) VALUES ('" & mRowID & "D', '" &
             mRowID & "', '" & Cost & "', '" & Obj & "', " & amount & ", " & amount & ", " & amount & ", " & amount & ", 'Đề nghị thử', 1)")
    End Sub

    Private Shared Function RowOf(grid As GridView, field As String, value As String) As Integer
        ' Gives -1 when no row matches, instead of throwing.
        Return Enumerable.Range(0, grid.RowCount).Where(Function(i) CStr(grid.GetRowCellValue(i, field)) = value).DefaultIfEmpty(-1).First()
    End Function

    Private Shared Sub Clear()
        ' INSERT IGNORE keeps rows already there, so the master data can be inserted before every
        ' test.
        Exec("INSERT IGNORE INTO CL_tblForgList (ForgID, ForgName, FixedRate) VALUES ('VND', 'Việt Nam đồng', 1)")
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount, OrglID) VALUES ('" & Cash & "', 'Tiền mặt thử', 1, 'VND'), " &
             "('" & Bank & "', 'Tiền gửi thử', 1, 'VND'), ('" & Cost & "', 'Chi phí thử', 7, ''), ('" & Debt & "', 'Phải trả thử', 3, '')")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, StaffID, IsCustomer, IsEmployee) VALUES ('" & Obj & "', 'Đối tượng tiền thử', '" & Obj & "', 1, 1)")
        Exec("INSERT IGNORE INTO CL_tblPRTypeList (PRTypeID, PRTypeName1, iPRType) VALUES ('T9CR', 'Thu thử', 1), ('T9CP', 'Chi thử', 2)")
        ' Each delete selects its rows through CB_tblVoucher, so the detail tables are cleared
        ' while that table still holds the vouchers on the test accounts.
        For Each t In {"GA_tblEntryDetail", "GA_tblEntryDev", "CB_tblVoucher", "GA_tblEntry"}
            Exec("DELETE FROM " & t & " WHERE MRowID IN (SELECT MRowID FROM CB_tblVoucher WHERE CashAcctID IN ('" & Cash & "', '" & Bank & "'))")
        Next
        ' Removes lines on the test accounts and every row seeded with a T9C ID, including the
        ' balances that Line inserts.
        Exec("DELETE FROM GA_tblEntryDetail WHERE AccountID IN ('" & Cash & "', '" & Bank & "', '" & Cost & "', '" & Debt & "') OR MRowID LIKE 'T9C%'")
        Exec("DELETE FROM GA_tblEntry WHERE MRowID LIKE 'T9C%'")
        Exec("DELETE FROM DM_tblDebtList WHERE DebtID LIKE 'T9C%' OR RefID LIKE 'T9C-%'")
        Exec("DELETE FROM CB_tblRequireDetail WHERE MRowID LIKE 'T9C%'")
        Exec("DELETE FROM CB_tblRequire WHERE MRowID LIKE 'T9C%'")
        ' Resets the shared account and object tables after the inserts above.
        JS_dtAcct = Nothing : JS_dtObject = Nothing
    End Sub

    ' A voucher of code in add: its header filled as the user fills it and its lines started with F8 (the cash line for amount and
    ' a blank line), the blank line put on account.
    Private Shared Function NewVoucher(code As String, amount As Decimal, account As String) As Form
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbObjectID", Obj)
        ' Codes starting with B (BP, BR) use the bank account, and codes ending in P (CP, BP) are
        ' payments; the others are receipts.
        Session.Enter(screen, "cmbCashAcctID", If(code.StartsWith("B"), Bank, Cash))
        Session.Enter(screen, "cmbPRTypeID", If(code.EndsWith("P"), "T9CP", "T9CR"))
        Session.Enter(screen, "nudOrglAmt", amount)
        ' F8 is sent through the form's OnKeyDown, which starts the lines: row 0 is the cash line
        ' for the amount and row 1 is blank.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(Keys.F8)})
        Dim lines = Session.Find(Of GridView)(screen, "dgvDetail")
        lines.SetRowCellValue(1, "AccountID", account)
        ' The blank line takes the amount on the side opposite the cash line, Debit for payments
        ' and Credit for receipts. For example, CR with 5000 on Cost saves Cash 5000 0 and Cost 0
        ' 5000.
        lines.SetRowCellValue(1, If(code.EndsWith("P"), "Debit", "Credit"), amount)
        Return screen
    End Function

    Private Shared Function Saved(code As String) As String()
        ' CAST AS SIGNED drops the decimals, so 3000.00 reads as "3000"; the lines come out in
        ' iRow order and only vouchers on the test accounts count.
        Return Rows("SELECT CONCAT(d.AccountID, ' ', CAST(d.Debit AS SIGNED), ' ', CAST(d.Credit AS SIGNED)) FROM GA_tblEntry e JOIN CB_tblVoucher c ON c.MRowID = e.MRowID " &
                    "JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID WHERE e.TransID = '" & code & "' AND c.CashAcctID IN ('" & Cash & "', '" & Bank & "') ORDER BY d.iRow")
    End Function

    <Fact>
    Public Sub Receipt_SavesTheVoucherAndItsLinesAndTheyComeBackOnReopen()
        Clear()
        Dim screen = NewVoucher("CR", 5000D, Cost)
        Save(screen)
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        Assert.Equal({Cash & " 5000 0", Cost & " 0 5000"}, Saved("CR"))
        Dim reopened = Session.Open("CR")
        Dim list = Session.Find(Of GridView)(reopened, "dgvList")
        ' Single fails unless exactly one voucher in the reopened list is on the test cash
        ' account, which Clear ensures.
        Dim row = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "CashAcctID")) = Cash)
        Assert.Equal({"T9CR", "Đối tượng tiền thử", "5000"}, {CStr(list.GetRowCellValue(row, "PRTypeID")), CStr(list.GetRowCellValue(row, "Payer")), CDec(list.GetRowCellValue(row, "BaseAmt")).ToString("0")})
        Dim vouchers = Session.Find(Of Welvotro.CB.CB_clsVoucher)(reopened, "List")
        ' Moves the list's binding to the saved voucher and shows the document page, so that
        ' dgvDetail holds this voucher's lines.
        vouchers.ListBind.Position = vouchers.ListData.Rows.IndexOf(vouchers.ListData.Select("CashAcctID = '" & Cash & "'").Single())
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(reopened, "tabList")
        tabs.SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(reopened, "pageDoc")
        Dim lines = Session.Find(Of GridView)(reopened, "dgvDetail")
        Assert.Equal({Cash, Cost}, Enumerable.Range(0, lines.RowCount).Select(Function(i) CStr(lines.GetRowCellValue(i, "AccountID"))).ToArray())
    End Sub

    <Fact>
    Public Sub CashCheck_APaymentOverTheCashBalanceIsRefusedOneWithinIsSaved()
        Clear()
        ' A cash balance of exactly 3000 for the check below.
        Line("T9CIN1", Cash, 3000D, 0D)
        ' 3000.01 is 0.01 over the balance and is refused with iStatus 2, leaving nothing saved;
        ' exactly 3000 is within it and is saved, so the limit includes the balance itself.
        Dim over = NewVoucher("CP", 3000.01D, Cost)
        Save(over)
        Assert.Equal(2, CType(over, JS_Form).iStatus)
        Assert.Empty(Saved("CP"))
        Dim within = NewVoucher("CP", 3000D, Cost)
        Save(within)
        Assert.Equal({Cash & " 0 3000", Cost & " 3000 0"}, Saved("CP"))
    End Sub

    <Fact>
    Public Sub CashBal_FromAVouchersTools_ShowsTheCashAccountsBalance()
        Clear()
        ' 5000 in and 1500 out leave 3500, the balance the dialog has to show for the cash
        ' account.
        Line("T9CIN1", Cash, 5000D, 0D) : Line("T9CIN2", Cash, 0D, 1500D)
        Dim screen = NewVoucher("CP", 1000D, Cost)
        Tools(screen)
        OnDialog(Of Welvotro.CB.CB_frmInstantBal)(Sub(f)
                                                       Dim grid = Session.Find(Of GridView)(f, "dgvList")
                                                       Assert.Equal(3500D, CDec(grid.GetRowCellValue(RowOf(grid, "CashAcctID", Cash), "BaseBal")))
                                                   End Sub, Sub() Click(screen, "btnBal"))
    End Sub

    <Fact>
    Public Sub DebtBal_FromAVouchersTools_TheTickedDebtIsPaidAndShowsOnReopen()
        Clear()
        Line("T9CIN1", Cash, 5000D, 0D)
        ' A debt of the test object on the debt account, with 2000 owed through the credit line
        ' added next.
        Exec("INSERT INTO DM_tblDebtList (DebtID, RefID, RefDate, DebtDate, DebtAcctID, DealObjID, DebtObjID, BranchID) VALUES ('T9CD1', 'T9C-HD1', CURDATE(), CURDATE(), '" &
             Debt & "', '" & Obj & "', '" & Obj & "', '" & JS_BranchID & "')")
        Line("T9CDB1", Debt, 0D, 2000D, "T9CD1")
        Dim screen = Session.Open("CP")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbObjectID", Obj)
        Session.Enter(screen, "cmbCashAcctID", Cash)
        Session.Enter(screen, "cmbPRTypeID", "T9CP")
        Session.Enter(screen, "nudOrglAmt", 2000D)
        Tools(screen)
        OnDialog(Of AP_frmDebtBal)(Sub(f)
                                       Dim list = Session.Find(Of JS_GridBand)(f, "dgvList")
                                       ' Ticks the debt by its reference; btnEdit then carries it
                                       ' into the voucher.
                                       list.CheckSelection.SelectRow(RowOf(list, "RefID", "T9C-HD1"), True)
                                       Session.Press(f, "btnEdit")
                                   End Sub, Sub() Click(screen, "btnDebt"))
        Save(screen)
        ' The ticked debt becomes a 2000 debit on the debt account, against the 2000 paid out of
        ' cash.
        Assert.Equal({Cash & " 0 2000", Debt & " 2000 0"}, Saved("CP"))
        Dim list2 = Session.Find(Of GridView)(Session.Open("CP"), "dgvList")
        ' The reopened list shows the paid debt's reference in its DebtList column.
        Assert.Equal("T9C-HD1", list2.GetRowCellValue(RowOf(list2, "CashAcctID", Cash), "DebtList"))
    End Sub

    <Fact>
    Public Sub Request_ItsNumberTypedInTheToolsFillsTheVoucherFromTheCollectionRequest()
        Clear()
        ' A collection request of 4000, which the voucher takes its object, amount and line from.
        Request("T9CQ1", "T9C-DR1", "DR", 4000D)
        Dim screen = Session.Open("CR")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbCashAcctID", Cash)
        Tools(screen)
        ' The request's document number is typed in the tools, and btnPRID loads it into the
        ' voucher.
        Session.Enter(screen, "txtPRID", "T9C-DR1")
        Click(screen, "btnPRID")
        Save(screen)
        Assert.Equal({Cash & " 4000 0", Cost & " 0 4000"}, Saved("CR"))
        ' The saved cost line keeps the request's MRowID in PRMRowID, with the 4000 on the
        ' voucher's BaseAmt.
        Assert.Equal({"4000 T9CQ1"}, Rows("SELECT CONCAT(CAST(c.BaseAmt AS SIGNED), ' ', d.PRMRowID) FROM CB_tblVoucher c JOIN GA_tblEntryDetail d ON d.MRowID = c.MRowID WHERE c.CashAcctID = '" & Cash & "' AND d.AccountID = '" & Cost & "'"))
    End Sub

    <Fact>
    Public Sub RequestPick_FromTheRequestButton_TheTickedLineOfAPaymentRequestFillsTheVoucher()
        Clear()
        ' 5000 in cash covers the 2500 payment.
        Line("T9CIN1", Cash, 5000D, 0D)
        Request("T9CQ2", "T9C-DP1", "DP", 2500D)
        Dim screen = Session.Open("CP")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbObjectID", Obj)
        Session.Enter(screen, "cmbCashAcctID", Cash)
        Tools(screen)
        Dim box = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(screen, "txtPRID")
        OnDialog(Of Welvotro.CB.CB_frmVoucherGPR)(Sub(f)
                                                       Dim list = Session.Find(Of GridView)(f, "dgvList")
                                                       list.SelectRow(RowOf(list, "DocumentID", "T9C-DP1"))
                                                       ' btnGrid loads the lines of the chosen request into
                                                       ' dgvItem; btnPivot puts the chosen line into the
                                                       ' voucher.
                                                       Session.Press(f, "btnGrid")
                                                       Dim items = Session.Find(Of GridView)(f, "dgvItem")
                                                       items.SelectRow(RowOf(items, "DocumentID", "T9C-DP1"))
                                                       Session.Press(f, "btnPivot")
                                                   End Sub, Sub() box.PerformClick(box.Properties.Buttons(0)))
        Assert.Equal("T9C-DP1", box.Text)
        Save(screen)
        Assert.Equal({Cash & " 0 2500", Cost & " 2500 0"}, Saved("CP"))
    End Sub

    <Fact>
    Public Sub EntryBar_FromASavedVouchersStatusButton_ClosesTheVoucher()
        Clear()
        Dim screen = NewVoucher("CR", 1200D, Cost)
        Save(screen)
        ' btnCL on the entry bar of the saved voucher closes it; both the stored iClosed and the
        ' screen's combo then read 2.
        Session.Press(StatusBar(screen), "btnCL")
        Assert.Equal({"2"}, Rows("SELECT e.iClosed FROM GA_tblEntry e JOIN CB_tblVoucher c ON c.MRowID = e.MRowID WHERE c.CashAcctID = '" & Cash & "'"))
        Assert.Equal("2", Session.Find(Of Control)(screen, "cmbiClosed").Text)
    End Sub

    <Fact>
    Public Sub Approval_FromASavedVouchersStatusButton_ApprovesThePendingVoucher()
        Clear()
        ' Deletes and inserts the approval row for CR and ADMIN, so a rerun does not duplicate it.
        Exec("DELETE FROM AD_tblApproval WHERE MRowID = 'T9CA1'")
        Exec("INSERT INTO AD_tblApproval (MRowID, BranchID, TransID, UserID, iLevel) VALUES ('T9CA1', '" & JS_BranchID & "', 'CR', 'ADMIN', 1)")
        Dim screen = NewVoucher("CR", 800D, Cost)
        Save(screen)
        ' After the save the voucher reads 1 in cmbiApp, and 3 once it is approved through the
        ' dialog.
        Assert.Equal("1", Session.Find(Of Control)(screen, "cmbiApp").Text)
        OnDialog(Of AP_frmApproval)(Sub(f)
                                        ' Option "AP" on the dialog is approval, with a remark,
                                        ' and btnPrint confirms it.
                                        Session.Enter(f, "optApp", "AP")
                                        Session.Enter(f, "txtTaskText", "Đồng ý chi")
                                        Session.Press(f, "btnPrint")
                                    End Sub, Sub() Session.Press(StatusBar(screen), "btnApproval"))
        Assert.Equal({"3"}, Rows("SELECT e.iApp FROM GA_tblEntry e JOIN CB_tblVoucher c ON c.MRowID = e.MRowID WHERE c.CashAcctID = '" & Cash & "'"))
        Assert.Equal("3", Session.Find(Of Control)(screen, "cmbiApp").Text)
    End Sub

    <Fact>
    Public Sub ObjBank_FromASavedBankPayment_ThePickedBankAccountOfTheObjectShowsOnReopen()
        Clear()
        Exec("DELETE FROM CL_tblObjectBank WHERE ObjectID = '" & Obj & "'")
        ' One bank account for the test object, to be picked on the payment.
        Exec("INSERT INTO CL_tblObjectBank (MRowID, ObjectID, BankNo, BankName) VALUES ('T9CBANK1', '" & Obj & "', '0123T9', 'Ngân hàng thử')")
        ' A bank balance of 5000 for the 900 payment.
        Line("T9CIN1", Bank, 5000D, 0D)
        Dim screen = NewVoucher("BP", 900D, Cost)
        Save(screen)
        ' The second page of tabCommon is shown before btnObjBank is pressed.
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabCommon").SelectedTabPageIndex = 1
        ' btnOK takes the dialog's current account, the only one the test object has.
        OnDialog(Of Welvotro.CL.CL_frmObjectBank)(Sub(f) Session.Press(f, "btnOK"), Sub() Session.Press(screen, "btnObjBank"))
        Assert.Equal("0123T9", Session.Find(Of Control)(screen, "txtBankNo").Text)
        Dim list = Session.Find(Of GridView)(Session.Open("BP"), "dgvList")
        Assert.Equal("Ngân hàng thử", list.GetRowCellValue(RowOf(list, "CashAcctID", Bank), "BankName"))
    End Sub

    <Fact>
    Public Sub DebtAdd_FromAPaymentLinesRefButton_TheNewDebtIsSavedWithTheVoucher()
        Clear()
        Line("T9CIN1", Cash, 5000D, 0D)
        Dim screen = NewVoucher("CP", 1800D, Debt)
        Dim lines = Session.Find(Of GridView)(screen, "dgvDetail")
        ' Focuses the RefID cell of the debt line (row 1), where the new debt's reference is
        ' entered.
        lines.FocusedRowHandle = 1
        lines.FocusedColumn = lines.Columns("RefID")
        Dim edit = CType(lines.Columns("RefID").ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit)
        OnDialog(Of AP_frmDebtAdd)(Sub(f)
                                       Session.Enter(f, "txtRefID", "T9C-A1")
                                       Session.Press(f, "btnSave")
                                   End Sub, Sub() CType(lines, JS_GridView).ButtonClick(lines, New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(edit.Buttons(0))))
        Save(screen)
        Assert.Equal({Cash & " 0 1800", Debt & " 1800 0"}, Saved("CP"))
        ' The debt is linked to the saved debt line through DebtID and carries the typed
        ' reference, the line's account and the test object.
        Assert.Equal({"T9C-A1 " & Debt & " " & Obj}, Rows("SELECT CONCAT(l.RefID, ' ', l.DebtAcctID, ' ', l.DebtObjID) FROM DM_tblDebtList l JOIN GA_tblEntryDetail d ON d.DebtID = l.DebtID WHERE d.AccountID = '" & Debt & "'"))
    End Sub

    <Fact>
    Public Sub ReID_FromASavedVouchersNumberButton_RenumbersTheVoucher()
        Clear()
        ' Frees the number T9C-R1 in case an earlier run left an entry with it.
        Exec("DELETE FROM GA_tblEntry WHERE DocumentID = 'T9C-R1'")
        Dim screen = NewVoucher("CR", 600D, Cost)
        Save(screen)
        OnDialog(Of AP_frmReID)(Sub(f)
                                    Session.Enter(f, "txtEntryID2", "T9C-R1")
                                    Session.Press(f, "btnSave")
                                End Sub, Sub() Click(screen, "btnAutoID"))
        Assert.Equal({"T9C-R1"}, Rows("SELECT e.DocumentID FROM GA_tblEntry e JOIN CB_tblVoucher c ON c.MRowID = e.MRowID WHERE c.CashAcctID = '" & Cash & "'"))
    End Sub

    <Fact>
    Public Sub Msg_OnSavingAVoucher_TheMessageAboutItReachesTheTickedUser()
        Clear()
        Session.UserAdd("T9CU", "x", False)
        Dim screen = NewVoucher("CR", 700D, Cost)
        ' The save itself opens the message dialog, so the dialog's steps run while the save is
        ' still under way.
        OnDialog(Of AP_frmMsg)(Sub(m)
                                   Dim users = Session.Find(Of JS_GridView)(m, "dgvUser")
                                   users.CheckSelection.SelectRow(RowOf(users, "UserID", "T9CU"), True)
                                   Session.Enter(m, "txtMsgText", "Đã thu")
                                   ' Mail is turned off, so only the stored message is sent.
                                   Session.Enter(m, "chkIsMail", False)
                                   Session.Press(m, "btnEdit")
                               End Sub, Sub() Session.Press(screen, "btnSave"))
        ' The recipient is the ticked user and the subject is the name of the receipt type, T9CR,
        ' which Clear inserts.
        Assert.Equal({"T9CU Thu thử"}, Rows("SELECT CONCAT(r.RecipientID, ' ', m.SubjText) FROM AP_tblMsgRec r JOIN AP_tblMsg m ON m.MRowID = r.MRowID " &
                                           "JOIN CB_tblVoucher c ON c.MRowID = m.RMRowID WHERE c.CashAcctID = '" & Cash & "'"))
    End Sub

    <Fact>
    Public Sub Print_ABankReceiptPrintsItsLinesIntoTheBankReceiptReport()
        Clear()
        Dim screen = NewVoucher("BR", 7000D, Cost)
        Save(screen)
        ' The print dialog's btnPrint fills the user's temporary table, named from JS_OutputName,
        ' and opens the preview.
        OnDialog(Of Welvotro.CB.CB_prtVoucherBR)(Sub(f) Session.Press(f, "btnPrint"), Sub() Session.Press(screen, "btnPrint"))
        ' Only the bank line has a debit (7000); the cost line is a credit, so it reads 0.
        Assert.Equal({Bank & " 7000", Cost & " 0"}, Rows("SELECT CONCAT(AccountID, ' ', CAST(Debit AS SIGNED)) FROM `z" & JS_OutputName & "_CB_tmpVoucher` ORDER BY iRow"))
        ' Single fails unless exactly one preview is open; the preview's menu and report must both
        ' be BR.
        Dim preview = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single().ParaFR
        Assert.Equal("BR BR", preview.MenuID & " " & preview.ReportID)
    End Sub
End Class
