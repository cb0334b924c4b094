' Exercises the general ledger's screens, stored procedures and prints against a shared database.
' Each test first writes its rows with plain SQL through the shared JS_SVR, using Exec, Entry,
' Post, Receipt, Books or Rule. It then opens a screen by its menu code through Session, sets the
' period, presses btnGrid, btnPrint or btnSave, and reads back grid cells (Cells, Report, Ledger)
' or the rows a procedure wrote (Rows). Modal dialogs block the call that opens them, so both
' OnDialog overloads poll on a WinForms Timer, whose Tick runs inside the dialog's message loop,
' to find the dialog, act on it and close it. Cached lists such as JS_dtAcct are reset after new
' master rows are inserted and before a screen opens.
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP

' The general ledger's reports and its voucher print, on entries the tests write as GA_spEntry_Save leaves them.
<Collection("Program")>
Public Class GATests
    Private Shared Sub Exec(sql As String)
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            .ExecNonTrans()
        End With
    End Sub

    ''' <summary>
    ''' Returns only the first column of each row, as strings. A NULL there makes CStr throw, so the
    ''' queries passed in build one non-null string per row with CONCAT, CONCAT_WS or IFNULL.
    ''' </summary>
    Private Shared Function Rows(sql As String) As String()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Return .ReturnDataTable.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
        End With
    End Function

    ' An entry dated days from today: 1000 from the cost account TGA2 against the cash account TGA1.
    Private Shared Sub Entry(mRowID As String, days As Integer)
        ' The detail lines go before the header, so a rerun of the same mRowID starts from nothing
        ' and the inserts below don't hit duplicate keys.
        Exec("DELETE FROM GA_tblEntryDetail WHERE MRowID = '" & mRowID & "'")
        Exec("DELETE FROM GA_tblEntry WHERE MRowID = '" & mRowID & "'")
        ' DATE_ADD with the signed day count gives the entry date. For example, days = -40 dates
        ' it forty days before today, and 0 dates it today.
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, Memo1, TransID) VALUES ('" & mRowID & "', '" & mRowID & "', DATE_ADD(CURDATE(), INTERVAL " & days & " DAY), 'Bút toán GA', 'GJ')")
        ' The four lines carry RowIDs mRowID & "A".."D" and two offsets. Offset '1' is 1000 debit
        ' on TGA2 against 1000 credit on TGA1, and offset 'GC' is 50 and 50, so each entry moves
        ' 1050 on each account. Later tests address single lines by these RowIDs, for example
        ' TGA-AC3C or TGA-JNLB.
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, Credit, iRow, OffsetID) VALUES ('" & mRowID & "A', '" & mRowID & "', 'TGA2', 1000, 0, 1, '1'), " &
             "('" & mRowID & "B', '" & mRowID & "', 'TGA1', 0, 1000, 2, '1'), ('" & mRowID & "C', '" & mRowID & "', 'TGA2', 50, 0, 3, 'GC'), ('" & mRowID & "D', '" & mRowID & "', 'TGA1', 0, 50, 4, 'GC')")
    End Sub

    ' Other tests' entries of yesterday and today leave the reports' window.
    Private Shared Sub ClearRecent()
        ' Details are removed through the join first because, once the headers go, the join could
        ' no longer find which details belong to the window. Everything dated from yesterday on
        ' goes, future dates included.
        Exec("DELETE d FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID WHERE e.DocumentDate >= DATE_ADD(CURDATE(), INTERVAL -1 DAY)")
        Exec("DELETE FROM GA_tblEntry WHERE DocumentDate >= DATE_ADD(CURDATE(), INTERVAL -1 DAY)")
    End Sub

    ''' <summary>
    ''' TGA-OLD lies 40 days back, before the period from yesterday to today, so its 1050 credit on
    ''' TGA1 is the opening balance (BaseCrdA). TGA-NEW adds 1050 in the period (BaseCrdB), and the
    ''' closing credit is 1050 + 1050 = 2100 (BaseCrdC). The debit columns stay 0.
    ''' </summary>
    <Fact>
    Public Sub Trial_SplitsOpeningPeriodAndClosingBalancesOnTheBandedLayout()
        ' INSERT IGNORE keeps an account that already exists, so reruns and the other tests that
        ' insert the same accounts don't fail on the key.
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('TGA1', 'Tiền GA', 3), ('TGA2', 'Chi phí GA', 7)")
        ' Clears the window first so entries left today by other tests don't add to TGA1's period
        ' movement.
        ClearRecent()
        Entry("TGA-OLD", -40)
        Entry("TGA-NEW", 0)
        Dim screen = Session.Open("GA11")
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today.AddDays(-1)
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        ' Setting the account picker's text to one account restricts the trial balance to TGA1,
        ' which the single-row assert relies on.
        Session.Find(Of AP_PrintListed)(screen, "AP_AcctListed1").Text = "TGA1"
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Assert.Equal(1, grid.RowCount)
        ' The six columns are read in the order listed and compared with {opening credit, opening
        ' debit, period debit, period credit, closing credit, closing debit}.
        Assert.Equal({1050D, 0D, 0D, 1050D, 2100D, 0D}, {"BaseCrdA", "BaseDebA", "BaseDebB", "BaseCrdB", "BaseCrdC", "BaseDebC"}.Select(Function(c) CDec(grid.GetRowCellValue(0, c))).ToArray())
    End Sub

    ' GJ's find bar (AP_tblFindBar GJ): a number typed into its field finds that entry alone.
    <Fact>
    Public Sub JournalList_FindsAnEntryByItsNumber()
        ' Two entries of today with different numbers, so the find must tell them apart rather
        ' than just list today's entries.
        Entry("TGA-F1", 0)
        Entry("TGA-F2", 0)
        Dim screen = Session.Open("GJ")
        Dim bar = Session.Find(Of JS_FindBar)(screen, "JS_FindBar1")
        Dim fields = Session.Find(Of GridView)(bar, "dgvList")
        ' The find bar lists one row per searchable field. Single picks the row whose DataField is
        ' DocumentID and throws if there is none or more than one. Its DataValue receives the
        ' number to search for.
        fields.SetRowCellValue(Enumerable.Range(0, fields.RowCount).Single(Function(i) CStr(fields.GetRowCellValue(i, "DataField")) = "DocumentID"), "DataValue", "TGA-F2")
        Session.Press(bar, "btnFind")
        ' Only TGA-F2 may come back; TGA-F1 in the list would mean the typed number did not
        ' filter.
        Assert.Equal({"TGA-F2"}, Cells(Session.Find(Of GridView)(screen, "dgvList"), "DocumentID"))
        screen.Close()
    End Sub

    ' F3 in a GJ line's account cell: the account picked in the dialog (CL_cmbAccountList.ShowFind) lands in the cell and saves with the line.
    <Fact>
    Public Sub Journal_AccountPickedByF3InALineCell_SavesWithTheLine()
        ' The account gets its own ID so the dialog's list can be searched for exactly one PrintID
        ' of TGF3.
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('TGF3', 'Tài khoản F3', 9)")
        ' Reset after the insert, before the screen opens, as the other tests that add accounts
        ' do.
        JS_dtAcct = Nothing
        Dim screen = Session.Open("GJ")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMemo1", "F3 thử")
        Session.Find(Of JS_GridControl)(screen, "dgcDetail").SetFocus()
        Dim lines = Session.Find(Of JS_GridView)(screen, "dgvDetail")
        ' The AccountID column must hold focus before ShowEditor so the in-place editor opens on
        ' that cell of row 0.
        lines.FocusedColumn = lines.Columns("AccountID")
        lines.ShowEditor()
        ' DoEvents lets the grid create and show the editor control before it is looked up among
        ' the grid control's child controls.
        Application.DoEvents()
        ' Single requires exactly one visible LookUpEdit, the active cell editor; hidden editors
        ' of other columns are skipped.
        Dim cell = Session.Find(Of Control)(screen, "dgcDetail").Controls(0).Controls.OfType(Of DevExpress.XtraEditors.LookUpEdit).Single(Function(b) b.Visible)
        ' The dialog is opened by invoking the protected Control.OnKeyDown with F3 on the cell
        ' editor through reflection, as a key press would. The work runs a full find, focuses the
        ' TGF3 row and presses btnSave to return it to the cell.
        OnDialog(Of AP_frmPrintListed)(Sub(f)
                                           Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                                           Dim list = Session.Find(Of GridView)(f, "dgvList")
                                           list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) "TGF3".Equals(list.GetRowCellValue(i, "PrintID")))
                                           Session.Press(f, "btnSave")
                                       End Sub, Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(cell, {New KeyEventArgs(Keys.F3)}))
        ' CloseEditor commits the picked account into row 0 before its amounts are set.
        lines.CloseEditor()
        ' Row 0 debits 100 and row 1 credits 100 on TGF3 as well, so the voucher balances; only
        ' the debit line's account came from the F3 pick.
        lines.SetRowCellValue(0, "Debit", 100)
        lines.SetRowCellValue(1, "AccountID", "TGF3")
        lines.SetRowCellValue(1, "Credit", 100)
        Save(screen)
        ' Selecting the debit-100 line of the voucher with this memo isolates the account that
        ' came through F3.
        Assert.Equal({"TGF3"}, Rows("SELECT d.AccountID FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID WHERE e.Memo1 = 'F3 thử' AND d.Debit = 100"))
    End Sub

    ' GJ for a user who is no administrator, with iSPC 2 on GJ (A in the list's Except, the user's own right): their entry is found,
    ' another user's is not.
    <Fact>
    Public Sub JournalList_WithISPC2_ShowsAUserWhoIsNoAdministratorTheirOwnEntriesAlone()
        ' The third argument False is passed for the new user TGAU1 that the list is checked for.
        Session.UserAdd("TGAU1", "pw", False)
        ' REPLACE INTO overwrites any earlier right row for the same key, so reruns leave one row
        ' with iSPC 2 on GJ for this user and branch.
        Exec("REPLACE INTO AD_tblMenuAllow (UserID, BranchID, MenuID, IsRun, IsAdd, IsEdit, iSPC) VALUES ('TGAU1', '" & JS_BranchID & "', 'GJ', 1, 1, 1, 2)")
        Entry("TGA-U1", 0)
        Entry("TGA-U2", 0)
        ' Both entries are moved to the login branch. IF gives TGA-U1 the creator TGAU1 and TGA-U2
        ' the creator ADMIN, so they differ only in who created them.
        Exec("UPDATE GA_tblEntry SET BranchID = '" & JS_BranchID & "', CreatorID = IF(MRowID = 'TGA-U1', 'TGAU1', 'ADMIN') WHERE MRowID IN ('TGA-U1', 'TGA-U2')")
        ' From here on the session runs as TGAU1.
        Assert.True(frmLogin.LogIn("TGAU1", "pw"))
        Try
            Dim screen = Session.Open("GJ")
            ' Session.Thrown returns the exception a pressed button raises, so a failing find
            ' under the restricted right fails the test here.
            Assert.Null(Session.Thrown(Sub() Session.Press(Session.Find(Of JS_FindBar)(screen, "JS_FindBar1"), "btnFind")))
            Dim found = Cells(Session.Find(Of GridView)(screen, "dgvList"), "DocumentID")
            Assert.Contains("TGA-U1", found)
            Assert.DoesNotContain("TGA-U2", found)
            screen.Close()
        Finally
            ' In Finally so that later tests always run as ADMIN, even when an assert above fails.
            frmLogin.LogIn("ADMIN", "admin123")
        End Try
    End Sub

    ' Two of the three accounts picked in the trial balance's account list: their rows alone.
    <Fact>
    Public Sub Trial_WithTwoOfThreeAccountsPicked_ListsThoseTwo()
        ' Three accounts so that picking two of them shows the third is left out.
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('TGA1', 'Tiền GA', 3), ('TGA2', 'Chi phí GA', 7), ('TGA3', 'Chi phí khác GA', 7)")
        ClearRecent()
        Entry("TGA-AC3", 0)
        ' Line C (50 debit) moves to TGA3. The entry is then TGA2 debit 1000, TGA3 debit 50 and
        ' TGA1 credit 1000 + 50 = 1050.
        Exec("UPDATE GA_tblEntryDetail SET AccountID = 'TGA3' WHERE RowID = 'TGA-AC3C'")
        Dim screen = Session.Open("GA11")
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        Dim picker = Session.Find(Of AP_PrintListed)(screen, "AP_AcctListed1")
        Dim box = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(picker, "txtID")
        ' The pick list is opened by clicking the box's first button. The work runs a full find,
        ' ticks the check-selection rows of TGA1 and TGA3 and saves.
        OnDialog(Of AP_frmPrintListed)(Sub(f)
                                         Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                                         Dim list = Session.Find(Of JS_GridView)(f, "dgvList")
                                         For i = 0 To list.RowCount - 1
                                             If {"TGA1", "TGA3"}.Contains(CStr(list.GetRowCellValue(i, "PrintID"))) Then list.CheckSelection.SelectRow(i, True)
                                         Next
                                         Session.Press(f, "btnSave")
                                     End Sub, Sub() box.PerformClick(box.Properties.Buttons(0)))
        ' With more than one account picked, the picker shows "<Listed>" instead of an account ID.
        Assert.Equal("<Listed>", picker.Text)
        Session.Press(screen, "btnGrid")
        ' Only TGA1 (period credit 1050) and TGA3 (period debit 50) appear; TGA2's debit 1000 row
        ' must be absent. Cells prints the decimals 0 and 1050.00 as "0" and "1050".
        Assert.Equal({"TGA1 0 1050", "TGA3 50 0"}, Cells(Session.Find(Of GridView)(screen, "dgbGrid"), "AccountID", "BaseDebB", "BaseCrdB"))
    End Sub

    ''' <summary>
    ''' Runs the voucher print procedure directly on one selected entry with the offset GC, checks
    ''' its output table, then prints from the voucher's print form.
    ''' </summary>
    <Fact>
    Public Sub VoucherPrint_WritesThePickedEntrysLinesAndOnlyTheOffsetsAsked()
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('TGA1', 'Tiền GA', 3), ('TGA2', 'Chi phí GA', 7)")
        Entry("TGA-PRT", 0)
        ' CZ_tblSelectedList holds the entries picked per SessionID, and the procedure reads the
        ' entries to print from it. The old row is removed so a rerun selects TGA-PRT once.
        Exec("DELETE FROM CZ_tblSelectedList WHERE SessionID = 'TGA-PRT'")
        Exec("INSERT INTO CZ_tblSelectedList (SessionID, MRowID) VALUES ('TGA-PRT', 'TGA-PRT')")
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_prtEntry1"
            .SqlParaClear()
            .SqlParaAdd("@OffsetID", "GC")
            .SqlParaAdd("@SessionID", "TGA-PRT")
            ' JS_OutputName is part of the output table's name, z<OutputName>_GA_tmpEntry1,
            ' queried below.
            .SqlParaAdd("@OutputName", JS_OutputName)
            Assert.True(.ExecNonQuery)
        End With
        Assert.Equal({"TGA2 50 Chi phí GA", "TGA1 0 Tiền GA"}, Rows("SELECT CONCAT(AccountID, ' ', CAST(Debit AS SIGNED), ' ', AccountName1) FROM `z" & JS_OutputName & "_GA_tmpEntry1` ORDER BY iRow"))
        Dim print As New GA.GA_prtEntry1
        ' Only SessionID is set on the form's parameters, so the form's own print runs on the same
        ' selection.
        print.ParaFR.SessionID = "TGA-PRT"
        print.Show()
        Session.Press(print, "btnPrint")
        ' The form's print writes tmpEntry2 with all four lines of the entry (COUNT 4); the
        ' largest BaseAmt among them is 1050.
        Assert.Equal({"1050 4"}, Rows("SELECT CONCAT(CAST(MAX(BaseAmt) AS SIGNED), ' ', COUNT(*)) FROM `z" & JS_OutputName & "_GA_tmpEntry2`"))
        ' ToArray takes a copy first because closing forms changes Application.OpenForms while it
        ' would be enumerated.
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Name = "FR_frmMaster").ToArray()
            f.Close()
        Next
        print.Close()
    End Sub
    ''' <summary>
    ''' Entry TGA-JNL becomes TGA2 debit 1000 against credits TGA1 600 and TGA3 400 in offset '1',
    ''' plus TGA2 / TGA1 50 in offset GC.
    ''' </summary>
    <Fact>
    Public Sub Journal_ListsTheLinesAndPairsDebitsWithTheCreditsOfTheirOffset()
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('TGA1', 'Tiền GA', 3), ('TGA2', 'Chi phí GA', 7)")
        ClearRecent()
        Entry("TGA-JNL", 0)
        ' A fifth line on TGA3 with iRow 5 in offset '1'; it is inserted with 0 and given its
        ' credit below.
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, Credit, iRow, OffsetID) VALUES ('TGA-JNLE', 'TGA-JNL', 'TGA3', 0, 0, 5, '1')")
        ' TGA1's 1000 credit is cut to 600, and TGA3 takes 400, so offset '1' still balances at
        ' 1000.
        Exec("UPDATE GA_tblEntryDetail SET Credit = 600 WHERE RowID = 'TGA-JNLB'")
        Exec("UPDATE GA_tblEntryDetail SET Credit = 400 WHERE RowID = 'TGA-JNLE'")
        Dim screen = Session.Open("GA15")
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today.AddDays(-1)
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        ' The line listing shows all five lines, and the debit column's summary is 1000 + 50 =
        ' 1050.
        Assert.Equal(5, grid.RowCount)
        Assert.Equal(1050D, CDec(grid.Columns("BaseDeb").SummaryItem.SummaryValue))
        ' Option 2 is the pair layout: each debit is set against the credits of its own offset.
        Session.Find(Of AP_Option2)(screen, "AP_Option21").Value = 2
        Session.Press(screen, "btnGrid")
        ' Offset '1' splits TGA2's 1000 into 600 against TGA1 and 400 against TGA3; offset GC
        ' gives the 50 pair. Rows are compared in grid order.
        Assert.Equal({"TGA2 TGA1 600", "TGA2 TGA3 400", "TGA2 TGA1 50"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) grid.GetRowCellValue(i, "DebAcctID") & " " & grid.GetRowCellValue(i, "CrdAcctID") & " " & CDec(grid.GetRowCellValue(i, "BaseAmt")).ToString("0")).ToArray())
    End Sub
    ' The journal's option changed and printed before the grid: the grid takes that option's bands.
    <Fact>
    Public Sub Journal_OptionPrintedBeforeTheGrid_GridsWithThatOptionsBands()
        Dim screen = Session.Open("GA15")
        ' The option is changed and printed before the grid is ever built, so the grid's bands
        ' must come from the option and not from a layout built earlier.
        Session.Find(Of AP_Option2)(screen, "AP_Option21").Value = 2
        Session.Press(screen, "btnPrint")
        Session.Press(screen, "btnGrid")
        ' Asserts that some band of the banded view carries the caption shown for option 2.
        Assert.Contains("Tài khoản", Session.Find(Of DevExpress.XtraGrid.Views.BandedGrid.BandedGridView)(screen, "dgbGrid").Bands.Cast(Of DevExpress.XtraGrid.Views.BandedGrid.GridBand).Select(Function(b) b.Caption))
    End Sub
    ' A ledger reached from another report opens on the layout that report asks for.
    <Fact>
    Public Sub Ledger_ReachedFromAReport_TakesItsLayout()
        ' GA11 is opened only to reach the main MDI form that holds the children.
        Dim main = Session.Open("GA11").MdiParent
        ' Opens GA12 as another report would, through FR_Call, with iReport 2 and today's dates in
        ' the parameters.
        Welvotro.AP.AP_Menu.FR_Call(New JS_ParaFR With {.ModuleID = "GA", .MenuID = "GA12", .iReport = 2, .Date1 = Today, .Date2 = Today})
        ' Single requires exactly one open ledger window, and its option must equal the iReport of
        ' 2 passed above.
        Assert.Equal(2, CInt(Session.Find(Of AP_Option2)(main.MdiChildren.Single(Function(f) f.Name = "GA_rptLedger"), "AP_Option21").Value))
    End Sub
    ' The VAT-in list's HTKK export runs the list for its file alone: no printed report opens.
    <Fact>
    Public Sub InvoiceInList_HTKKExport_OpensNoPrintedReport()
        Dim screen = Session.Open("GA31")
        ' A month in 2031 that other tests leave without VAT-in rows.
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = #1/1/2031#
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = #1/31/2031#
        ' Session.Answer(OK) answers the prompts the export raises; DoEvents lets the click's work
        ' finish inside the Using.
        Using Session.Answer(DialogResult.OK)
            Session.Find(Of JS_Button)(screen, "btnPrint").MenuStrip.Items("mnuHTKK").PerformClick()
            Application.DoEvents()
        End Using
        ' No FR_frmMaster child may be open on the main form after the export.
        Assert.Empty(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster))
    End Sub
    ' One transaction kind picked in the journal: that kind's lines alone.
    <Fact>
    Public Sub Journal_WithOneTransactionKindPicked_ListsOnlyThatKind()
        ClearRecent()
        Entry("TGA-JK1", 0)
        Entry("TGA-JK2", 0)
        ' TGA-JK2 becomes kind CP while TGA-JK1 stays GJ, both dated today.
        Exec("UPDATE GA_tblEntry SET TransID = 'CP' WHERE MRowID = 'TGA-JK2'")
        Dim screen = Session.Open("GA15")
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        Session.Find(Of AP_PrintListed)(screen, "AP_TransListed").Text = "CP"
        Session.Press(screen, "btnGrid")
        ' Each of TGA-JK2's four lines yields "CP TGA-JK2", so Distinct reduces them to one item;
        ' any GJ line would add a second.
        Assert.Equal({"CP TGA-JK2"}, Cells(Session.Find(Of GridView)(screen, "dgbGrid"), "TransID", "MRowID").Distinct().ToArray())
    End Sub
    ''' <summary>
    ''' Posts 300 of expense on 6TGA today, then has the closing screen generate lines that move it
    ''' to 911 and the result to 421.
    ''' </summary>
    <Fact>
    Public Sub Closing_OpensAndClosesThePeriodsExpensesInto911()
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('TGA1', 'Tiền GA', 3), ('6TGA', 'Chi phí 6 GA', 7), ('911', 'Kết quả', 9), ('421', 'Lợi nhuận', 9)")
        ClearRecent()
        ' The header carries the login branch because the closing screen is run for that branch
        ' below.
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID, BranchID) VALUES ('TGA-CLS', 'TGA-CLS', CURDATE(), 'GJ', '" & JS_BranchID & "')")
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, Credit, iRow) VALUES ('TGA-CLSA', 'TGA-CLS', '6TGA', 300, 0, 1), ('TGA-CLSB', 'TGA-CLS', 'TGA1', 0, 300, 2)")
        ' Reset after the account inserts, before the closing screen opens.
        JS_dtAcct = Nothing
        Dim screen = Session.Open("GCE")
        Session.Find(Of JS_Combo)(screen, "cmbBranchID").Text = JS_BranchID
        ' The period ID is today's year and month in yyyy/MM form, so today's entry falls in it.
        Session.Find(Of JS_Combo)(screen, "cmbPeriodID").Text = Today.ToString("yyyy/MM")
        Session.Find(Of JS_Combo)(screen, "cmb911").Text = "911"
        Session.Find(Of JS_Combo)(screen, "cmb421").Text = "421"
        ' btnAdd fills the detail grid without saving. The assert below reads that grid.
        Session.Press(screen, "btnAdd")
        Dim lines = Session.Find(Of GridView)(screen, "dgvDetail")
        ' 6TGA's 300 debit is closed by a 300 credit against a 911 debit. The 911 debit of 300 is
        ' then cleared by a 911 credit against a 421 debit, in this row order.
        Assert.Equal({"6TGA 0 300", "911 300 0", "911 0 300", "421 300 0"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) lines.GetRowCellValue(i, "AccountID") & " " & CDec(lines.GetRowCellValue(i, "Debit")).ToString("0") & " " & CDec(lines.GetRowCellValue(i, "Credit")).ToString("0")).ToArray())
    End Sub
    <Fact>
    Public Sub Costing2_SumsTheAccountsLinesByCostCentreAndItem()
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('TGA1', 'Tiền GA', 3), ('TGA2', 'Chi phí GA', 7)")
        ClearRecent()
        Entry("TGA-CST", 0)
        ' Only line A (TGA2 debit 1000) gets a job and a cost centre; line C (TGA2 debit 50) keeps
        ' none.
        Exec("UPDATE GA_tblEntryDetail SET JobID = 'TGAJ', CostID = 'TGAC' WHERE RowID = 'TGA-CSTA'")
        Dim screen = Session.Open("GA22")
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today.AddDays(-1)
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        Session.Find(Of AP_PrintListed)(screen, "AP_AcctListed").Text = "TGA2"
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        ' Lines are summed by job and cost centre: the untagged 50 gives "  50" (both fields
        ' empty), and TGAJ/TGAC gives 1000, in this row order.
        Assert.Equal({"  50", "TGAJ TGAC 1000"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) grid.GetRowCellValue(i, "JobID") & " " & grid.GetRowCellValue(i, "CostID") & " " & CDec(grid.GetRowCellValue(i, "Amount")).ToString("0")).ToArray())
    End Sub

    ' Opens a calculation dialog from the menu and does work on it before it is closed.
    Private Shared Sub OnDialog(code As String, work As Action(Of Form))
        ' The work's exception is held here and thrown after the menu call returns, because the
        ' Tick handler runs inside the dialog's message loop.
        Dim failed As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Takes the first modal form open. Until the menu call has
                                   ' shown it the Tick returns and polls again 100 ms later.
                                   Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal)
                                   If f Is Nothing Then Return
                                   ' Stopped before the work so a second Tick cannot start the
                                   ' work again while it runs.
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                   End Try
                                   ' Cancel closes the modal dialog whatever the work did, so
                                   ' MenuMdi can return.
                                   f.DialogResult = DialogResult.Cancel
                               End Sub
        timer.Start()
        ' Creates and shows a frmMain when none is open, before the menu call.
        If Not Application.OpenForms.OfType(Of Welvotro.frmMain).Any() Then Call New Welvotro.frmMain().Show()
        ' Opens the dialog of the given menu code, for example GAR, GRB or GRP. If no modal form
        ' opens before this returns, the work never runs and nothing is thrown.
        Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = code})
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    ''' <summary>
    ''' Writes an allocation rule on 627T for the login branch; lines is the VALUES list of (MRowID,
    ''' AcctID, JobID, Ratio) tuples.
    ''' </summary>
    Private Shared Sub Rule(mRowID As String, lines As String)
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('627T', 'Chi phí chung GA', 7), ('154T', 'Chi phí dở dang GA', 6), ('TGA9', 'Tiền GA 9', 3)")
        ' Details go first, then the header, so a rerun of the same rule ID starts clean.
        Exec("DELETE FROM GA_tblAllocateDetail WHERE MRowID = '" & mRowID & "'")
        Exec("DELETE FROM GA_tblAllocate WHERE MRowID = '" & mRowID & "'")
        Exec("INSERT INTO GA_tblAllocate (MRowID, BranchID, AcctID, Memo1) VALUES ('" & mRowID & "', '" & JS_BranchID & "', '627T', 'PB " & mRowID & "')")
        Exec("INSERT INTO GA_tblAllocateDetail (MRowID, AcctID, JobID, Ratio) VALUES " & lines)
    End Sub

    Private Shared Function Allocated(mRowID As String) As String()
        ' Lists the lines of every entry whose SysID is the rule's ID, ordered by iRow, as
        ' "account job signed amount". MySQL's CAST AS SIGNED rounds, so 603.00 prints as 603.
        Return Rows("SELECT CONCAT(d.AccountID, ' ', d.JobID, ' ', CAST(d.Debit - d.Credit AS SIGNED)) FROM GA_tblEntry e JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID WHERE e.SysID = '" & mRowID & "' ORDER BY d.iRow")
    End Function

    ''' <summary>
    ''' Enters a rule on the setup screen, saves it and checks both the stored header and the lines
    ''' the grid shows after the save.
    ''' </summary>
    <Fact>
    Public Sub AllocationSetup_SavesTheRuleWithItsLinesAndReopensThem()
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('627T', 'Chi phí chung GA', 7), ('154T', 'Chi phí dở dang GA', 6)")
        Exec("INSERT IGNORE INTO CL_tblJobList (JobID, JobName1) VALUES ('J1', 'Việc 1'), ('J2', 'Việc 2')")
        ' All rules are removed so the single-row assert on GA_tblAllocate below holds.
        Exec("DELETE FROM GA_tblAllocateDetail")
        Exec("DELETE FROM GA_tblAllocate")
        Dim screen = Session.Open("GAS")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbAcctID", "627T")
        Session.Enter(screen, "txtMemo1", "Phân bổ 627T")
        ' The screen's rule object is found by the name "List"; DetailAdd returns the new line's
        ' row, whose fields are set in turn.
        Dim list = Session.Find(Of GA.GA_clsAllocate)(screen, "List")
        ' Two lines on 154T with ratios 60 and 40, which sum to 100.
        For Each l In {("J1", 60D), ("J2", 40D)}
            Dim row = list.DetailAdd()
            row("AcctID") = "154T" : row("JobID") = l.Item1 : row("Ratio") = l.Item2
        Next
        Session.Press(screen, "btnSave")
        ' The test never sets ValueID; the saved header is expected to carry PS3.
        Assert.Equal({"627T PS3 Phân bổ 627T"}, Rows("SELECT CONCAT(AcctID, ' ', ValueID, ' ', Memo1) FROM GA_tblAllocate"))
        ' The save reads the rule's lines back from the database.
        Dim lines = Session.Find(Of GridView)(screen, "dgvDetail")
        ' The grid must show both lines with their ratios after the save, in entry order.
        Assert.Equal({"154T J1 60", "154T J2 40"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) lines.GetRowCellValue(i, "AcctID") & " " & lines.GetRowCellValue(i, "JobID") & " " & CDec(lines.GetRowCellValue(i, "Ratio")).ToString("0")).ToArray())
    End Sub

    ' Undo of a first rule added to an empty list leaves no rule to delete.
    <Fact>
    Public Sub AllocationSetup_FirstRuleUndone_LeavesNothingToDelete()
        ' Empty tables, so the rule added below is the list's first.
        Exec("DELETE FROM GA_tblAllocateDetail")
        Exec("DELETE FROM GA_tblAllocate")
        Dim screen = Session.Open("GAS")
        Session.Press(screen, "btnAdd")
        ' OK answers the prompt the undo raises.
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnUndo")
        End Using
        ' With the only rule undone, delete has no rule left and must be disabled.
        Assert.False(Session.Find(Of Button)(screen, "btnDel").Enabled)
    End Sub

    <Fact>
    Public Sub AllocationRun_SharesTheMovementByRatioIntoOneEntryThatARerunReplaces()
        ' Rule TGA-AR shares 627T's movement 60 : 40 between jobs J1 and J2 on 154T.
        Rule("TGA-AR", "('TGA-AR', '154T', 'J1', 60), ('TGA-AR', '154T', 'J2', 40)")
        ' Earlier allocation entries (SysID TGA-AR) and the source entry are removed, details
        ' first, so the count of lines below only reflects this run.
        Exec("DELETE d FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID WHERE e.SysID = 'TGA-AR' OR e.MRowID = 'TGA-ARS'")
        Exec("DELETE FROM GA_tblEntry WHERE SysID = 'TGA-AR' OR MRowID = 'TGA-ARS'")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID, BranchID) VALUES ('TGA-ARS', 'TGA-ARS', CURDATE(), 'GJ', '" & JS_BranchID & "')")
        ' 627T is debited 1005 today against TGA9. 1005 gives shares that are not whole thousands:
        ' 60% is 603 and 40% is 402.
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, Credit, iRow) VALUES ('TGA-ARSA', 'TGA-ARS', '627T', 1005, 0, 1), ('TGA-ARSB', 'TGA-ARS', 'TGA9', 0, 1005, 2)")
        OnDialog("GAR", Sub(f)
                            Dim grid = Session.Find(Of GridView)(f, "dgvList")
                            ' Single picks the grid row of this rule; selecting it makes the run
                            ' act on TGA-AR.
                            Dim i = Enumerable.Range(0, grid.RowCount).Single(Function(r) CStr(grid.GetRowCellValue(r, "MRowID")) = "TGA-AR")
                            grid.SelectRow(i)
                            Session.Press(f, "btnPrint")
                            ' A second press runs the allocation again; one set of three lines
                            ' must remain.
                            Session.Press(f, "btnPrint")
                        End Sub)
        ' J1 gets 603 and J2 402 on 154T, and 627T is credited the full 1005. Three lines in total
        ' show the rerun replaced the first entry.
        Assert.Equal({"154T J1 603", "154T J2 402", "627T  -1005"}, Allocated("TGA-AR"))
    End Sub

    <Fact>
    Public Sub AllocationRun_TakesCreditMovementAsNegativeAndLeavesTheRoundingToTheLastLine()
        ' Three ratios of 33.33, 33.33 and 33.34, so the shares of 100 don't divide evenly.
        Rule("TGA-AC", "('TGA-AC', '154T', 'J1', 33.33), ('TGA-AC', '154T', 'J2', 33.33), ('TGA-AC', '154T', 'J3', 33.34)")
        ' ValueID PS2 is set on this rule before the run.
        Exec("UPDATE GA_tblAllocate SET ValueID = 'PS2' WHERE MRowID = 'TGA-AC'")
        Exec("DELETE FROM GA_tblEntryDetail WHERE MRowID = 'TGA-ACS'")
        Exec("DELETE FROM GA_tblEntry WHERE MRowID = 'TGA-ACS'")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID, BranchID) VALUES ('TGA-ACS', 'TGA-ACS', '2026-01-10', 'GJ', '" & JS_BranchID & "')")
        ' 627T is credited 100 in January 2026, a movement of -100.
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, Credit, iRow) VALUES ('TGA-ACSA', 'TGA-ACS', '627T', 0, 100, 1), ('TGA-ACSB', 'TGA-ACS', 'TGA9', 100, 0, 2)")
        ' The run is called as a procedure with the rule, the month's first and last day, an entry
        ' number and a user.
        Exec("CALL GA_spAlloCalc_Run('TGA-AC', '2026-01-01', '2026-01-31', 'PB-AC', 'admin')")
        ' -100 × 33.33% gives -33 twice, and the last line takes the remainder -100 + 33 + 33 =
        ' -34. 627T is debited 100 to reverse it.
        Assert.Equal({"154T J1 -33", "154T J2 -33", "154T J3 -34", "627T  100"}, Allocated("TGA-AC"))
    End Sub

    <Fact>
    Public Sub Recalculation_WorksTheDebtDocumentsBalancesOutAgainFromTheirLines()
        ' Debt document TGA-DEBT is written fresh, with a stored balance of 1 that its lines don't
        ' bear out.
        Exec("DELETE FROM DM_tblDebtList WHERE DebtID = 'TGA-DEBT'")
        Exec("INSERT INTO DM_tblDebtList (DebtID, RefID, DebtAcctID) VALUES ('TGA-DEBT', 'TGA-DEBT', '131')")
        Exec("REPLACE INTO DM_tblDebtBal (DebtID, BaseBal) VALUES ('TGA-DEBT', 1)")
        Entry("TGA-DBT", 0)
        ' Both TGA2 lines of the entry (debits 1000 and 50) are tied to the debt document.
        Exec("UPDATE GA_tblEntryDetail SET DebtID = 'TGA-DEBT' WHERE MRowID = 'TGA-DBT' AND AccountID = 'TGA2'")
        OnDialog("GRB", Sub(f)
                            ' Only chk2 is left ticked, so the run does that one part of the
                            ' recalculation.
                            For Each box In {"chk1", "chk3", "chk4", "chk5", "chk6"}
                                Session.Enter(f, box, False)
                            Next
                            Session.Enter(f, "chk2", True)
                            Session.Press(f, "btnPrint")
                        End Sub)
        ' The stored 1 is replaced by the sum of the document's lines, 1000 + 50 = 1050.
        Assert.Equal({"1050"}, Rows("SELECT CAST(BaseBal AS SIGNED) FROM DM_tblDebtBal WHERE DebtID = 'TGA-DEBT'"))
    End Sub

    ' The receipt TGAPI of two lines, 60 days ago, of which the purchase invoice TGAPV of today bills the first.
    Private Shared Sub Receipt()
        ' Cleanup is by the receipt's RowIDs and MRowIDs, so the inserts below never meet old
        ' keys.
        Exec("DELETE FROM PM_tblInvoiceItem WHERE RowID LIKE 'TGAPI%'")
        Exec("DELETE FROM PM_tblReceiveItem WHERE MRowID = 'TGAPI'")
        Exec("DELETE FROM GA_tblEntryDev WHERE MRowID IN ('TGAPI', 'TGAPV')")
        Exec("DELETE FROM GA_tblEntry WHERE MRowID IN ('TGAPI', 'TGAPV')")
        ' The receipt is 60 days old and the invoice is today.
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID) VALUES ('TGAPI', 'TGAPI', DATE_ADD(CURDATE(), INTERVAL -60 DAY), 'PI'), ('TGAPV', 'TGAPV', CURDATE(), 'PV')")
        ' The invoice's number is held on its GA_tblEntryDev row.
        Exec("INSERT INTO GA_tblEntryDev (MRowID, SessionID, InvNo) VALUES ('TGAPV', '', '0000123')")
        Exec("INSERT INTO PM_tblReceiveItem (RowID, MRowID, ItemID, QtyUM, BaseAmtBefVat, BaseAmtVat, iRow) VALUES ('TGAPI1', 'TGAPI', 'TGAI1', 10, 1000, 100, 1), ('TGAPI2', 'TGAPI', 'TGAI2', 5, 500, 50, 2)")
        ' The invoice line shares its RowID with the receipt's first line, TGAPI1, with the same
        ' 1000 and 100; TGAPI2 has no invoice line.
        Exec("INSERT INTO PM_tblInvoiceItem (RowID, MRowID, BaseAmtBefVat, BaseAmtVat) VALUES ('TGAPI1', 'TGAPV', 1000, 100)")
    End Sub

    ' A receipt of two lines of which a purchase invoice bills one: "not (fully) invoiced" lists only the other, of any date; the
    ' period lists both, the billed one with its invoice number.
    <Fact>
    Public Sub InvoiceStatus_ListsTheReceiptLinesNoInvoiceBillsAndThePeriodsWithTheirInvoice()
        Receipt()
        ' The period starts 60 days back so the receipt is inside it when "the period" is listed.
        Dim screen = Session.Open("GA34")
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today.AddDays(-60)
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        ' The entry box limits the listing to receipt TGAPI.
        Session.Enter(screen, "txtEntryID", "TGAPI")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Dim listed = Function() Enumerable.Range(0, grid.RowCount).Select(Function(i) grid.GetRowCellValue(i, "ItemID") & " " & grid.GetRowCellValue(i, "InvNo") & " " & CDec(grid.GetRowCellValue(i, "BaseAmtBefVatRM")).ToString("0")).ToArray()
        ' Group 1 is "not (fully) invoiced": only TGAI2 comes back, with its 500 still open and no
        ' invoice number.
        Session.Find(Of AP_Option2Chk)(screen, "optPrint").ValueGrp = 1
        Session.Press(screen, "btnGrid")
        Assert.Equal({"TGAI2  500"}, listed())
        ' Group 2 lists the period: TGAI1 with invoice 0000123 and 1000 - 1000 = 0 left, plus
        ' TGAI2 with 500.
        Session.Find(Of AP_Option2Chk)(screen, "optPrint").ValueGrp = 2
        Session.Press(screen, "btnGrid")
        Assert.Equal({"TGAI1 0000123 0", "TGAI2  500"}, listed())
    End Sub

    ' The reports' prints: each code's Print previews its template over the rows its procedure wrote. A sale of 7000 in cash with 700
    ' output VAT on an invoice lacking its tax code, a cost of 300 on a cost centre, the receipt's line not invoiced (of any date), a
    ' sales note not invoiced, a purchase of 400 with 40 input VAT on debt, a sale of 600 on debt, an internal transfer of 3 and an
    ' outsourcing receipt of 800 not invoiced.
    <Fact>
    Public Sub Prints_PreviewTheReportsRows()
        ' Post numbers RowIDs from 0, so TGA-PR0 is the 7700 cash debit, TGA-PR2 the 700 VAT line
        ' and TGA-PR3 the 300 cost.
        Post("TGA-PR", "2030-03-15", "'1111', 7700, 0, '', '', '1'", "'5111', 0, 7000, '', '', '1'", "'33311', 0, 700, '', '', '1'",
             "'6421', 300, 0, '', '', '2'", "'1111', 0, 300, '', '', '2'")
        ' The cash line gets the flow code 01 that GA43, GA98 and GA99 are checked on.
        Exec("UPDATE GA_tblEntryDetail SET CFID = '01' WHERE RowID = 'TGA-PR0'")
        ' The VAT line gets its invoice data, with amounts 7000 and 700, for GA32 and GA39.
        Exec("UPDATE GA_tblEntryDetail SET InvNo = 'TGA0032', InvSeri = 'TG/31E', InvDate = '2030-03-15', InvName = 'Khách GA', BaseAmtBefVat = 7000, BaseAmtVat = 700 WHERE RowID = 'TGA-PR2'")
        Exec("UPDATE GA_tblEntryDetail SET JobID = 'TGAJ29' WHERE RowID = 'TGA-PR3'")
        ' Adds the receipt of two lines, one not invoiced (TGAI2, 500), for GA34.
        Receipt()
        Exec("DELETE FROM SM_tblDeliveryItem WHERE MRowID = 'TGASI'")
        Exec("DELETE FROM GA_tblEntry WHERE MRowID = 'TGASI'")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID) VALUES ('TGASI', 'TGASI', '2030-03-15', 'SI')")
        ' A sales note line of 900 with no invoice, for GA36.
        Exec("INSERT INTO SM_tblDeliveryItem (RowID, MRowID, ItemID, QtyUM, BaseAmtBefVat, BaseAmtVat, iRow) VALUES ('TGASI1', 'TGASI', 'TGAI3', 2, 900, 90, 1)")
        ' The purchase on debt: 1561 debit 400 and 1331 debit 40 against 331 credit 440. The sale
        ' on debt: 131 debit 600 against 3387 credit 600.
        Post("TGA-PR2", "2030-03-16", "'1561', 400, 0, '', '', '1'", "'1331', 40, 0, '', '', '1'", "'331', 0, 440, '', '', '1'", "'131', 600, 0, '', '', '2'", "'3387', 0, 600, '', '', '2'")
        ' Invoice TGA0031 is put on TGA-PR21, the 40 input VAT line.
        Exec("UPDATE GA_tblEntryDetail SET InvNo = 'TGA0031', InvDate = '2030-03-16', InvName = 'Nhà cung cấp GA', BaseAmtBefVat = 400, BaseAmtVat = 40 WHERE RowID = 'TGA-PR21'")
        Exec("DELETE FROM IM_tblMoveItem WHERE MRowID = 'TGAIT'")
        Exec("DELETE FROM MM_tblProductF WHERE MRowID = 'TGAOF'")
        Exec("DELETE FROM GA_tblEntry WHERE MRowID IN ('TGAIT', 'TGAOF')")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID) VALUES ('TGAIT', 'TGAIT', '2030-03-15', 'IT'), ('TGAOF', 'TGAOF', '2030-03-15', 'OF')")
        ' The transfer line of quantity 3 (TGAI4) for GA33, and the outsourcing line of 800
        ' (TGAI5) for GA35.
        Exec("INSERT INTO IM_tblMoveItem (RowID, MRowID, ItemID, QtyUM1, iRow) VALUES ('TGAIT1', 'TGAIT', 'TGAI4', 3, 1)")
        Exec("INSERT INTO MM_tblProductF (RowID, MRowID, FItemID, QtyUM, AmtBefVat, iRow) VALUES ('TGAOF1', 'TGAOF', 'TGAI5', 4, 800, 1)")
        ' Each pair holds the menu code, a token its print must show and the amount that must
        ' share a line with it.
        For Each c In {({"GA11", "5111"}, 7000D), ({"GA12", "5111"}, 7000D), ({"GA13", "5111"}, 7000D), ({"GA14", "5111"}, 7000D), ({"GA15", "5111"}, 7000D),
                       ({"GA21", "TGAJ29"}, 300D), ({"GA22", "TGAJ29"}, 300D), ({"GA29", "TGAJ29"}, 300D), ({"GA31", "TGA0031"}, 40D), ({"GA32", "TGA0032"}, 700D),
                       ({"GA33", "TGAI4"}, 3D), ({"GA34", "TGAI2"}, 500D), ({"GA35", "TGAI5"}, 800D), ({"GA36", "TGAI3"}, 900D), ({"GA37", "TGA0031"}, 440D),
                       ({"GA38", "TGA-PR2"}, 600D), ({"GA39", "TGA0032"}, 700D), ({"GA40", "TGA0031"}, 440D), ({"GA43", "01"}, 7700D), ({"GA98", "01"}, 7700D),
                       ({"GA99", "01"}, 7000D)}
            Dim screen = Session.Open(c.Item1(0))
            ' Some reports take a date range and the others a period list, so whichever control
            ' exists is set to March 2030.
            Dim dates = screen.Controls.Find("AP_PeriodDate1", True)
            If dates.Length > 0 Then
                CType(dates(0), AP_ucPeriodDate).Date1 = #3/1/2030#
                CType(dates(0), AP_ucPeriodDate).Date2 = #3/31/2030#
            Else
                Session.Find(Of AP_PeriodList)(screen, "AP_PeriodList1").PeriodID1 = "2030/03"
                Session.Find(Of AP_PeriodList)(screen, "AP_PeriodList1").PeriodID2 = "2030/03"
            End If
            ' OK answers any prompt the print raises, and Single then expects exactly one preview
            ' window on the main form.
            Using Session.Answer(DialogResult.OK)
                Session.Press(screen, "btnPrint")
            End Using
            Dim shown = Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single()).Select(Function(l) l.Split(" "c))
            ' Each printed line is split on spaces. The amount is formatted "0.##" so 7000D reads
            ' "7000" and 3D reads "3", and it must match a whole token on the same line as the
            ' key.
            Assert.True(shown.Any(Function(r) r.Contains(c.Item1(1)) AndAlso r.Contains(c.Item2.ToString("0.##"))), c.Item1(0) & " previews no row of " & c.Item1(1) & " " & c.Item2)
        Next
    End Sub

    ' A capital contribution paid in cash today raises the closing cash and equity lines by its amount and leaves their opening.
    <Fact>
    Public Sub BalanceSheet_PutsTheAccountsBalancesOnTheirLinesAndAddsTheLinesUp()
        Dim screen = Session.Open("GA41")
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Dim lines = Function()
                        Session.Press(screen, "btnGrid")
                        Return {"110", "100", "270", "410", "440"}.SelectMany(Function(code)
                                                                                  Dim i = Enumerable.Range(0, grid.RowCount).First(Function(r) CStr(grid.GetRowCellValue(r, "CodeID")) = code)
                                                                                  Return {CDec(grid.GetRowCellValue(i, "Amount1")), CDec(grid.GetRowCellValue(i, "Amount2"))}
                                                                              End Function).ToArray()
                    End Function
        ' Removes the entry of an earlier run before "before" is read, so the difference is only
        ' this run's.
        Exec("DELETE FROM GA_tblEntryDetail WHERE MRowID = 'TGA-BS'")
        Exec("DELETE FROM GA_tblEntry WHERE MRowID = 'TGA-BS'")
        Dim before = lines()
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID) VALUES ('TGA-BS', 'TGA-BS', CURDATE(), 'GJ')")
        ' Cash 1111 debit 1000 against capital 4111 credit 1000, today.
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, Credit, iRow, OffsetID) VALUES ('TGA-BSA', 'TGA-BS', '1111', 1000, 0, 1, '1'), ('TGA-BSB', 'TGA-BS', '4111', 0, 1000, 2, '1')")
        Dim after = lines()
        ' Subtracting before from after leaves 0 on each Amount1 (opening) and 1000 on each
        ' Amount2 (closing). So every listed line, cash and equity totals alike, grew by 1000.
        Assert.Equal({0D, 1000D, 0D, 1000D, 0D, 1000D, 0D, 1000D, 0D, 1000D}, after.Zip(before, Function(a, b) a - b).ToArray())
    End Sub
    ' Posts the entry mRowID on the day with its lines, each "AccountID, Debit, Credit, DebtObjID, ProjID, OffsetID".
    Private Shared Sub Post(mRowID As String, day As String, ParamArray lines As String())
        ' Each call replaces the whole entry: details, then header.
        Exec("DELETE FROM GA_tblEntryDetail WHERE MRowID = '" & mRowID & "'")
        Exec("DELETE FROM GA_tblEntry WHERE MRowID = '" & mRowID & "'")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID) VALUES ('" & mRowID & "', '" & mRowID & "', '" & day & "', 'GJ')")
        ' Line i gets RowID mRowID & i and iRow i, starting at 0; its string fills the remaining
        ' six columns verbatim. TGA-C3's cash line is picked below by iRow = 0.
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, iRow, AccountID, Debit, Credit, DebtObjID, ProjID, OffsetID) VALUES " &
             String.Join(", ", lines.Select(Function(l, i) "('" & mRowID & i & "', '" & mRowID & "', " & i & ", " & l & ")")))
    End Sub

    Private Shared Function Cells(grid As GridView, ParamArray fields As String()) As String()
        Return Enumerable.Range(0, grid.RowCount).Select(Function(r) String.Join(" ", fields.Select(Function(f)
                                                                                                     Dim v = grid.GetRowCellValue(r, f)
                                                                                                     ' Decimals use "0.##", so 1050.00 becomes "1050" and
                                                                                                     ' 0.40 becomes "0.4". DBNull becomes "", which
                                                                                                     ' leaves a double or trailing space in the joined
                                                                                                     ' row, such as "R06 2030/07 ".
                                                                                                     Return If(TypeOf v Is Decimal, CDec(v).ToString("0.##"), CStr(If(IsDBNull(v), "", v)))
                                                                                                 End Function))).ToArray()
    End Function

    ' The balance sheet's analysis lists each period's lines with the amount of the period before and the change: June's own movement.
    <Fact>
    Public Sub BalanceSheetAnalysis_ListsEachPeriodWithTheChangeFromThePeriodBefore()
        ' June's only movement is 700 into cash against capital; May is left as it is.
        Post("TGA-A1", "2030-06-05", "'1111', 700, 0, '', '', '1'", "'4111', 0, 700, '', '', '1'")
        Dim screen = Session.Open("GA97")
        Session.Find(Of AP_PeriodList)(screen, "AP_PeriodList1").PeriodID1 = "2030/05"
        Session.Find(Of AP_PeriodList)(screen, "AP_PeriodList1").PeriodID2 = "2030/06"
        Session.Press(screen, "btnGrid")
        Dim rows = Cells(Session.Find(Of GridView)(screen, "dgvGrid"), "PeriodID", "CodeID", "Amount", "AmountPrev", "Diff")
        For Each code In {"110", "270", "410", "440"}
            ' Split fields are 0 period, 1 code, 2 Amount, 3 AmountPrev, 4 Diff; Single needs
            ' exactly one row per period and code.
            Dim prev = rows.Single(Function(r) r.StartsWith("2030/05 " & code & " ")).Split(" "c)
            Dim cur = rows.Single(Function(r) r.StartsWith("2030/06 " & code & " ")).Split(" "c)
            ' June's AmountPrev must equal May's Amount, and June's Diff must be the 700 posted in
            ' June.
            Assert.Equal({prev(2), "700"}, {cur(3), cur(4)})
        Next
    End Sub

    ' A ratio divides its terms' lines (the gross margin: gross profit over net revenue); comparing two periods lists those two alone.
    <Fact>
    Public Sub Ratios_DivideTheStatementLinesAndCompareTheTwoPeriodsAlone()
        ' September's revenue 1000 against receivables, and its cost of goods 600 against stock.
        Post("TGA-R1", "2030-09-06", "'131', 1000, 0, '', '', '1'", "'5111', 0, 1000, '', '', '1'", "'632', 600, 0, '', '', '2'", "'1561', 0, 600, '', '', '2'")
        Dim screen = Session.Open("GA95")
        Session.Find(Of AP_PeriodList)(screen, "AP_PeriodList1").PeriodID1 = "2030/07"
        Session.Find(Of AP_PeriodList)(screen, "AP_PeriodList1").PeriodID2 = "2030/09"
        ' Option 2 compares the first and last period alone, so August must not appear.
        Session.Find(Of AP_Option2)(screen, "optPeriod").Value = 2
        Session.Press(screen, "btnGrid")
        Dim rows = Cells(Session.Find(Of GridView)(screen, "dgvGrid"), "CodeID", "PeriodID", "Amount")
        ' R06 for September is (1000 - 600) / 1000 = 0.4. July has no amount and prints empty
        ' after its trailing space.
        Assert.Equal({"R06 2030/07 ", "R06 2030/09 0.4"}, rows.Where(Function(r) r.StartsWith("R06 ")).ToArray())
    End Sub

    ' The project's result takes its revenue and cost lines of the period and leaves out the closing entries on 911.
    <Fact>
    Public Sub ProjectResult_TakesTheProjectsRevenueAndCostAndLeavesOutTheClosing()
        ' Project TGAP1 has revenue 900 and cost 250; TGAP2's 99 of cost is outside the project
        ' picked below.
        Post("TGA-P1", "2030-10-07", "'131', 900, 0, '', 'TGAP1', '1'", "'5111', 0, 900, '', 'TGAP1', '1'", "'6421', 250, 0, '', 'TGAP1', '2'",
             "'1111', 0, 250, '', 'TGAP1', '2'", "'6421', 99, 0, '', 'TGAP2', '3'", "'1111', 0, 99, '', 'TGAP2', '3'")
        ' The closing entry moves TGAP1's 900 from 5111 to 911 on the last day of the period. If
        ' it were counted, 5111 would net to zero.
        Post("TGA-P2", "2030-10-31", "'5111', 900, 0, '', 'TGAP1', '1'", "'911', 0, 900, '', 'TGAP1', '1'")
        Dim screen = Session.Open("GA91")
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = #10/1/2030#
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = #10/31/2030#
        Session.Find(Of AP_PrintListed)(screen, "AP_ProjListed").Text = "TGAP1"
        Session.Press(screen, "btnGrid")
        ' 5111 shows 900 revenue and 900 profit, and 6421 shows 250 cost as -250; TGAP2 and the
        ' 911 lines are absent.
        Assert.Equal({"5111 900 0 900", "6421 0 250 -250"}, Cells(Session.Find(Of GridView)(screen, "dgvView"), "AccountID", "Revenue", "Cost", "Profit"))
    End Sub

    ' A receivable account goes object by object: a debit balance to receivables (130), a credit one, an advance, to current
    ' liabilities (310); the line's breakdown (the screen the balance sheet opens on it) lists it by account and object.
    <Fact>
    Public Sub BalanceSheetLine_BreaksDownByAccountAndObjectEachOnItsSide()
        ' Object TGAO1 owes 300 on 131 (debit balance), and TGAO2 has 100 credited on 131 with no
        ' debit, a credit balance.
        Post("TGA-O1", "2030-11-08", "'131', 300, 0, 'TGAO1', '', '1'", "'5111', 0, 300, '', '', '1'", "'1111', 100, 0, '', '', '2'", "'131', 0, 100, 'TGAO2', '', '2'")
        ' The balance-sheet procedure runs directly for November 2030 under SessionID TGA, so the
        ' breakdown form has rows to show.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_rptFReportBS"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", "TGA")
            .SqlParaAdd("@PeriodID", "2030/11")
            .SqlParaAdd("@Date1", #10/31/2030#)
            .SqlParaAdd("@Date2", #11/30/2030#)
            .SqlParaAdd("@iData", 0)
            .SqlParaAdd("@IsBranch", False)
            .SqlParaAdd("@IsReturn", False)
            .SqlParaAdd("@iReport", 1)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Assert.True(.ExecNonQuery)
        End With
        Dim objects = Function(code As String)
                          ' The breakdown form is shown for one line code; only rows whose text
                          ' contains " TGAO" are kept, so other tests' objects don't count.
                          Dim chk As New GA.GA_rptFReportBS_Chk With {.CodeID = code, .CodeName = code}
                          chk.Show()
                          Dim listed = Cells(Session.Find(Of GridView)(chk, "dgvDM"), "AccountID", "ObjectID", "Amount").Where(Function(r) r.Contains(" TGAO")).ToArray()
                          chk.Close()
                          Return listed
                      End Function
        Assert.Equal({"131 TGAO1 300"}, objects("130"))
        Assert.Equal({"131 TGAO2 100"}, objects("310"))
    End Sub

    ' The voucher by offsets shares each debit over the credits of its offset.
    <Fact>
    Public Sub VoucherByOffsets_SharesEachDebitOverTheCreditsOfItsOffset()
        ' One 1000 debit on 6421 against credits of 600 on 1111 and 400 on 3311, all in offset
        ' '1'.
        Post("TGA-V2", "2030-12-09", "'6421', 1000, 0, '', '', '1'", "'1111', 0, 600, '', '', '1'", "'3311', 0, 400, '', '', '1'")
        Exec("DELETE FROM CZ_tblSelectedList WHERE SessionID = 'TGA-V2'")
        Exec("INSERT INTO CZ_tblSelectedList (SessionID, MRowID) VALUES ('TGA-V2', 'TGA-V2')")
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_prtEntry2"
            .SqlParaClear()
            ' The empty OffsetID is passed for the voucher of the selected entry, TGA-V2.
            .SqlParaAdd("@OffsetID", "")
            .SqlParaAdd("@SessionID", "TGA-V2")
            .SqlParaAdd("@OutputName", JS_OutputName)
            Assert.True(.ExecNonQuery)
        End With
        ' The 1000 debit is shared 600 and 400 over the two credits; ORDER BY CrdAcctID puts 1111
        ' before 3311.
        Assert.Equal({"6421 1111 600", "6421 3311 400"}, Rows("SELECT CONCAT(DebAcctID, ' ', CrdAcctID, ' ', CAST(BaseAmt AS SIGNED)) FROM `z" & JS_OutputName & "_GA_tmpEntryPair1` ORDER BY CrdAcctID"))
    End Sub

    ' The payroll fill: the salary by department on 642 against 334, what is withheld from 334 on the setup's account; kinds not ticked
    ' stay out.
    <Fact>
    Public Sub PayrollLines_PostTheSalaryByDepartmentAndTheWithholdingsTicked()
        Exec("DELETE FROM HS_tblSalary WHERE EmpRowID LIKE 'TGAE%'")
        Exec("DELETE FROM HR_tblEmpJob WHERE EmpRowID LIKE 'TGAE%'")
        ' Salaries are 1000 and 2000, insurance 80 and 160, allowance 100 and tax 10 on the first
        ' employee only.
        Exec("INSERT INTO HS_tblSalary (PeriodID, EmpRowID, SalaryAmt, Allowance, InsurAmt, AmountPIT) VALUES ('2030/12', 'TGAE1', 1000, 100, 80, 10), ('2030/12', 'TGAE2', 2000, 0, 160, 0)")
        ' Each employee's department (TGAD1, TGAD2) comes from a job row in branch CN01.
        Exec("INSERT INTO HR_tblEmpJob (RowID, EmpRowID, BranchID, DepartID, Date1) VALUES ('TGAJ1', 'TGAE1', 'CN01', 'TGAD1', '2030-01-01'), ('TGAJ2', 'TGAE2', 'CN01', 'TGAD2', '2030-01-01')")
        ' The expected withholding account is the setup's SIAcctID; with no row or only empty
        ' values, IFNULL and NULLIF give '3383'.
        Dim si = Rows("SELECT IFNULL(MAX(NULLIF(SIAcctID, '')), '3383') FROM HS_tblSetup")(0)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntryDetail_HRM"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", "TGA")
            .SqlParaAdd("@BranchID", "CN01")
            .SqlParaAdd("@PeriodID", "2030/12")
            For Each p In {"@IsSalary", "@IsAllowance", "@IsKPI", "@IsInsurance", "@IsUnion", "@IsPIT", "@IsDel"}
                ' The loop adds the seven flags in this order, and only @IsSalary and @IsInsurance
                ' are True.
                .SqlParaAdd(p, p = "@IsSalary" OrElse p = "@IsInsurance")
            Next
            ' DebtObjID is concatenated as it stands, so an empty one leaves a double space, as in
            ' "334  0 3000".
            Dim lines = .ReturnDataTable.Rows.Cast(Of DataRow).Select(Function(r) r!AccountID & " " & r!DebtObjID & " " & CDec(r!Debit).ToString("0") & " " & CDec(r!Credit).ToString("0")).ToArray()
            ' Salary posts by department: 642 debits 1000 and 2000 against one 334 credit of 3000.
            ' Insurance withholds 80 + 160 = 240 from 334 onto the setup's account. The untied
            ' allowance and tax add no line.
            Assert.Equal({"642 TGAD1 1000 0", "642 TGAD2 2000 0", "334  0 3000", "334  240 0", si & "  0 240"}, lines)
        End With
    End Sub

    ' The payroll import on a GJ voucher, run twice with "Xóa phiếu hạch toán lương cũ" ticked: the second replaces the first voucher.
    <Fact>
    Public Sub PayrollImport_RunTwiceWithTheDeleteBoxTicked_LeavesOneSetOfEntries()
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('642', 'Chi phí quản lý', 7), ('334', 'Phải trả người lao động', 3)")
        JS_dtAcct = Nothing
        Exec("DELETE FROM HS_tblSalary WHERE EmpRowID = 'TGAE3'")
        Exec("DELETE FROM HR_tblEmpJob WHERE EmpRowID = 'TGAE3'")
        Exec("INSERT INTO HS_tblSalary (PeriodID, EmpRowID, SalaryAmt) VALUES ('2030/11', 'TGAE3', 700)")
        ' The employee's job is in the login branch, so the import on the GJ screen finds the
        ' salary.
        Exec("INSERT INTO HR_tblEmpJob (RowID, EmpRowID, BranchID, DepartID, Date1) VALUES ('TGAJ3', 'TGAE3', '" & JS_BranchID & "', 'TGAD3', '2030-01-01')")
        For Each t In {"GA_tblEntryDetail", "GA_tblEntry"}
            ' MySQL rejects a subquery on the table a DELETE changes, so the IDs go through the
            ' derived table e. Details come first, because once GA_tblEntry is emptied the
            ' subquery finds nothing.
            Exec("DELETE FROM " & t & " WHERE MRowID IN (SELECT e.MRowID FROM (SELECT MRowID FROM GA_tblEntry WHERE SysID = 'HRM2030/11') e)")
        Next
        For run = 1 To 2
            Dim screen = Session.Open("GJ")
            Session.Press(screen, "btnAdd")
            Session.Enter(screen, "txtMemo1", "Lương tháng 11")
            ' btnHRM is a non-public property of the screen, read through reflection;
            ' Control.OnClick, protected, is then invoked on it to open the dialog.
            Dim hrm = CType(screen.GetType().GetProperty("btnHRM", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), Control)
            OnDialog(Of GA.GA_frmEntryHRM)(Sub(f)
                                               Session.Find(Of JS_Combo)(f, "cmbPeriodID").Text = "2030/11"
                                               Session.Find(Of JS_CheckBox)(f, "chkIsSalary").Checked = True
                                               ' With the delete box ticked, the second run must
                                               ' remove the first run's voucher.
                                               Session.Find(Of JS_CheckBox)(f, "chkIsDel").Checked = True
                                               Session.Press(f, "btnPrint")
                                           End Sub, Sub() GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(hrm, {EventArgs.Empty}))
            ' Each run saves its own new GJ voucher.
            Save(screen)
        Next
        ' One distinct entry with SysID HRM2030/11 holds a debit total of 700. MAX(AccountID) is
        ' '642' because the other line's '334' sorts lower.
        Assert.Equal({"1 642 700"}, Rows("SELECT CONCAT(COUNT(DISTINCT e.MRowID), ' ', MAX(d.AccountID), ' ', CAST(SUM(d.Debit) AS SIGNED)) FROM GA_tblEntry e " &
                                         "JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID WHERE e.SysID = 'HRM2030/11'"))
    End Sub

    ' A sale on credit of which 600 is collected, a fixed asset bought for 300: by the indirect method, with each cash line's flow line
    ' worked out from its offset account, the profit less the rise in receivables is the operating flow, the purchase the investing one.
    <Fact>
    Public Sub CashFlowIndirect_StartsFromTheProfitAndTakesEachCashLinesFlowFromItsOffset()
        ' Sale of 1000 on credit with 600 collected in cash, so receivables rise by 400.
        Post("TGA-C1", "2031-01-10", "'131', 1000, 0, '', '', '1'", "'5111', 0, 1000, '', '', '1'", "'1111', 600, 0, '', '', '2'", "'131', 0, 600, '', '', '2'")
        ' A fixed asset of 300 paid in cash.
        Post("TGA-C2", "2031-01-11", "'2111', 300, 0, '', '', '1'", "'1111', 0, 300, '', '', '1'")
        Dim screen = Session.Open("GA43")
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = #1/1/2031#
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = #1/31/2031#
        ' Option 2 on optMethod and on optSource gives the indirect layout with flows worked out
        ' from each cash line's offset.
        Session.Find(Of AP_Option2)(screen, "optMethod").Value = 2
        Session.Find(Of AP_Option2)(screen, "optSource").Value = 2
        Session.Press(screen, "btnGrid")
        Dim rows = Cells(Session.Find(Of GridView)(screen, "dgbGrid"), "CodeID", "Amount2")
        ' Profit 01 is 1000, the rise in receivables 09 is -400 and operating 20 is 1000 - 400 =
        ' 600. Investing 21 is -300, and the net 50 is 600 - 300 = 300.
        Assert.Equal({"01 1000", "09 -400", "20 600", "21 -300", "50 300"}, rows.Where(Function(r) {"01", "09", "20", "21", "50"}.Contains(r.Split(" "c)(0))).ToArray())
    End Sub

    ' The computed source: an offset no account prefix maps goes to the other operating receipts or payments, a transfer between cash
    ' accounts to no line; the flows entered on the lines (source 1) stay as entered.
    <Fact>
    Public Sub CashFlowSource_SendsUnmappedOffsetsToOtherOperatingLinesAndTransfersNowhere()
        ' The cash line (iRow 0) receives 70 against 3388, and 500 moves from cash 1111 to cash
        ' 1121.
        Post("TGA-C3", "2031-02-10", "'1111', 70, 0, '', '', '1'", "'3388', 0, 70, '', '', '1'", "'1121', 500, 0, '', '', '2'", "'1111', 0, 500, '', '', '2'")
        ' Only the 70 cash line carries an entered flow code, 31; the transfer lines have none.
        Exec("UPDATE GA_tblEntryDetail SET CFID = '31' WHERE MRowID = 'TGA-C3' AND iRow = 0")
        Dim amounts = Function(source As Integer)
                          With JS_SVR
                              .SqlCmdType = CommandType.Text
                              ' The procedure's positional arguments set the dates to February
                              ' 2031 and take the source (1 entered, 2 computed) from the caller.
                              .SqlText = "CALL GA_rptFReportCF('', '', '2031-02-01', '2031-02-28', 0, 1, " & source & ", 0, 1, 'TGA')"
                              .SqlParaClear()
                              ' Zero and group rows are dropped, leaving the lines the posted
                              ' movement reaches.
                              Return .ReturnDataTable.Rows.Cast(Of DataRow).Where(Function(r) CDec(r!Amount2) <> 0 AndAlso Not CBool(r!IsGroup)).Select(Function(r) r!CodeID & " " & CDec(r!Amount2).ToString("0")).ToArray()
                          End With
                      End Function
        ' Computed: the 3388 offset lands on 06, and the transfer between two cash accounts adds
        ' no line.
        Assert.Equal({"06 70"}, amounts(2))
        ' Entered: the 70 stays on the line's own code 31.
        Assert.Equal({"31 70"}, amounts(1))
    End Sub

    ' The voucher's loan interest fill (btnInter): the run's lines replace the voucher's and save with it, the fill giving every
    ' column of a line that the save reads.
    <Fact>
    Public Sub InterestFill_TheRunsLinesSaveWithTheVoucher()
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('TGI1', 'Chi phí lãi', 9), ('TGI2', 'Phải trả lãi', 9)")
        Exec("DELETE FROM DM_tblInterestDetail WHERE MRowID = 'TGI-1'")
        Exec("DELETE FROM DM_tblInterest WHERE MRowID = 'TGI-1'")
        Exec("DELETE FROM GA_tblEntry WHERE SysID = 'TGI-1'")
        ' The interest row expenses onto TGI1 against TGI2, with one detail amount of 500.
        Exec("INSERT INTO DM_tblInterest (MRowID, DebtAcctID, ExpAcctID, Memo1) VALUES ('TGI-1', 'TGI2', 'TGI1', 'Lãi thử')")
        Exec("INSERT INTO DM_tblInterestDetail (MRowID, InterAmt) VALUES ('TGI-1', 500)")
        Dim screen = Session.Open("GJ")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMemo1", "Lãi vay thử")
        ' This timer polls like OnDialog but for the interest dialog only. No exception is held
        ' here; Finally only makes sure the dialog closes so OnClick returns.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of GA.GA_frmEntryInter).FirstOrDefault(Function(x) x.Modal AndAlso x.Visible)
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       Session.Enter(f, "txtMRowID", "TGI-1")
                                       Session.Press(f, "btnPrint")
                                   Finally
                                       ' Cancel is set only while no result is set, so a result
                                       ' the run gave the dialog is kept.
                                       If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                                   End Try
                               End Sub
        timer.Start()
        ' btnInter is read like btnHRM above, and its protected OnClick is invoked through
        ' reflection; the call blocks until the dialog closes.
        Dim inter = CType(screen.GetType().GetProperty("btnInter", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(inter, {EventArgs.Empty})
        timer.Dispose()
        ' Cancel answers the save's prompt; the lines the fill put in the voucher are saved.
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        ' The run's lines replaced the voucher's: TGI1 is debited 500 and TGI2 credited 500, on
        ' the entry whose SysID is the interest row.
        Assert.Equal({"TGI1 500", "TGI2 -500"}, Rows("SELECT CONCAT(d.AccountID, ' ', CAST(d.Debit - d.Credit AS SIGNED)) FROM GA_tblEntryDetail d " &
                                                   "JOIN GA_tblEntry e ON e.MRowID = d.MRowID WHERE e.SysID = 'TGI-1' ORDER BY d.iRow"))
    End Sub

    ' ---- The module vouchers, entered on their screens, reach the ledger (GA_spEntry_Post) and their debts DM.
    Private Const Obj = "TGAK", Item = "TGAI", Store = "TGAS"

    ' The accounts, object (customer, vendor and staff), item, store, VAT rates, payment term and stock modes of the vouchers below;
    ' the object's vouchers and debt documents removed.
    Private Shared Sub Books()
        ' INSERT IGNORE keeps rows that already exist, so each test that calls Books can rerun it.
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount, OrglID) VALUES ('131G', 'Phải thu GA', 3, ''), ('331G', 'Phải trả GA', 3, ''), " &
             "('3331G', 'Thuế ra GA', 4, ''), ('1331G', 'Thuế vào GA', 4, ''), ('5111G', 'Doanh thu GA', 6, ''), ('632G', 'Giá vốn GA', 7, ''), ('1561G', 'Hàng GA', 5, ''), " &
             "('641G', 'Chi phí bán GA', 7, ''), ('5211G', 'Chiết khấu GA', 6, ''), ('621G', 'Nguyên liệu GA', 7, ''), ('1111G', 'Tiền GA', 1, 'VND'), ('3388G', 'Thuế tạm GA', 4, ''), " &
             "('3333G', 'Thuế nhập khẩu GA', 3, ''), ('33312G', 'Thuế GTGT nhập khẩu GA', 3, ''), ('3332G', 'Thuế TTĐB GA', 3, '')")
        ' One object serves as customer, vendor and staff, with payment term TGAT and currency
        ' VND.
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, StaffID, IsCustomer, IsVendor, IsEmployee, PaymentID, OrglID) VALUES ('" & Obj & "', 'Đối tác GA', '" & Obj & "', 1, 1, 1, 'TGAT', 'VND')")
        Exec("INSERT IGNORE INTO CL_tblPaymentList (PaymentID, PaymentName1) VALUES ('TGAT', 'Trả sau GA')")
        Exec("INSERT IGNORE INTO CL_tblPRTypeList (PRTypeID, PRTypeName1, iPRType) VALUES ('TGAR', 'Thu GA', 1)")
        Exec("INSERT IGNORE INTO CL_tblForgList (ForgID, ForgName, FixedRate) VALUES ('VND', 'Đồng', 1)")
        Exec("INSERT IGNORE INTO CL_tblItemUM (UMID, UMName1) VALUES ('CAI', 'Cái')")
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, BranchID, iStore) VALUES ('" & Store & "', 'Kho GA', '" & JS_BranchID & "', 1)")
        Exec("INSERT IGNORE INTO CL_tblVatList (VatID, VatName1, VatPer, IsOutput) VALUES ('TGAR10', 'Thuế ra 10%', 10, 1), ('TGAV10', 'Thuế vào 10%', 10, 0)")
        ' The item carries the output VAT TGAR10 and its stock, cost and sale accounts (1561G,
        ' 632G, 5111G).
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, Factor, Factor1, Factor3, iItem, StoreID, VatID2, IvmAcctID, CostAcctID, SaleAcctID) VALUES ('" &
             Item & "', 'Hàng GA', 'CAI', 'CAI', 1, 1, 1, 1, '" & Store & "', 'TGAR10', '1561G', '632G', '5111G')")
        ' Mode IDs are "TGA" & "II" and "TGA" & "IE", as StockVouchers builds them, both offset on
        ' 621G.
        Exec("INSERT IGNORE INTO CL_tblItemIEMode (IEModeID, IEModeName1, iIEMode, TransID, StoreID, OffAcctID) VALUES ('TGAII', 'Nhập GA', 1, 'II', '" & Store & "', '621G'), ('TGAIE', 'Xuất GA', 2, 'IE', '" & Store & "', '621G')")
        ' Child tables go first and GA_tblEntry last, because each DELETE finds its MRowIDs
        ' through GA_tblEntry. MRowID LIKE 'TGX%' also clears RePost's vouchers; the derived table
        ' e works around MySQL's rule on subqueries of the changed table.
        For Each t In {"GA_tblEntryDetail", "GA_tblEntryDev", "SM_tblDeliveryItem", "SM_tblDelivery", "SM_tblInvoiceItem", "PM_tblReceiveItem", "PM_tblReceive", "IM_tblEntryItem", "IM_tblEntry", "CB_tblVoucher", "GA_tblEntry"}
            Exec("DELETE FROM " & t & " WHERE MRowID IN (SELECT e.MRowID FROM (SELECT MRowID FROM GA_tblEntry WHERE ObjectID = '" & Obj & "' OR MRowID LIKE 'TGX%') e)")
        Next
        Exec("DELETE FROM DM_tblDebtList WHERE DebtObjID = '" & Obj & "'")
        ' The cached lists are reset so that screens opened after Books start without them.
        JS_dtAcct = Nothing : JS_dtObject = Nothing : JS_dtItem = Nothing : JS_dtStore = Nothing : JS_dtVat = Nothing : JS_dtOrgl = Nothing : JS_dtUnit = Nothing
    End Sub

    Private Shared Sub Save(screen As Form)
        ' Cancel answers any prompt the save raises.
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
    End Sub

    ' Today's rows of report code (GA11, GA12, DM16, DM36 ...) on the account, their fields as the grid shows them.
    Private Shared Function Report(code As String, account As String, ParamArray fields As String()) As String()
        ' Each call opens a new report screen for today only, restricted to one account through
        ' AP_AcctListed1.
        Dim screen = Session.Open(code)
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        ' The picker is reached through a late-bound Object reference and only its Text is set.
        Dim accounts As Object = Session.Find(Of Control)(screen, "AP_AcctListed1")
        accounts.Text = account
        Session.Press(screen, "btnGrid")
        ' Returns the grid's rows as Cells formats them.
        Return Cells(Session.Find(Of GridView)(screen, "dgbGrid"), fields)
    End Function

    ' The lines on the account that GA12 lists for today: "kind account offset-account debit credit".
    Private Shared Function Ledger(account As String) As String()
        Return Report("GA12", account, "TransID", "AccountID", "OffAcctID", "BaseDeb", "BaseCrd")
    End Function

    ' Does work on the dialog T that open shows; one left open is cancelled.
    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
        ' Used where the dialog is not opened from the menu: open runs the action that shows it,
        ' and the timer looks for a visible form of type T.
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
                                   End Try
                                   ' The dialog is cancelled only while it is still visible, modal
                                   ' and without a result, so work that closed it or set its
                                   ' result is left alone.
                                   If f.Visible AndAlso f.Modal AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                               End Sub
        timer.Start()
        ' Blocks while the modal dialog is open; the Ticks run inside its loop.
        open()
        timer.Dispose()
        ' The work's exception surfaces here, once the dialog has closed.
        If failed IsNot Nothing Then Throw failed
    End Sub

    ' A sales note of 3 at 45,000 with 10% VAT: its sale and VAT on the customer's debt in GA12.
    <Fact>
    Public Sub SalesNote_FromItsScreen_PostsItsSaleAndVatOnItsDebtThatAReceiptSettles()
        Books()
        Dim screen = Session.Open("SI")
        Session.Press(screen, "btnAdd")
        ' The same object fills the customer, debt and staff boxes.
        For Each box In {"slkObjectID", "slkDebtObjID", "slkStaffID"}
            Session.Enter(screen, box, Obj)
        Next
        For Each v In {"txtMemo1=Bán GA", "cmbPaymentID=TGAT", "cmbDebtAcctID=131G", "cmbVatAcctID=3331G", "cmbCostAcctID=641G"}
            ' Each "name=value" pair is split on '=' into the control's name and the value
            ' entered.
            Session.Enter(screen, v.Split("="c)(0), v.Split("="c)(1))
        Next
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        ' Invokes the grid view's OnClick through reflection, public or not, before row 0 is
        ' filled.
        lines.GetType().GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Invoke(lines, {EventArgs.Empty})
        lines.SetRowCellValue(0, "ItemID", Item)
        ' The discount account is set on the accounts grid's row 0.
        Session.Find(Of GridView)(screen, "dgvAcct").SetRowCellValue(0, "DisAcctID", "5211G")
        lines.SetRowCellValue(0, "QtyUM", 3D)
        ' 3 × 45,000 is 135,000, plus 10% VAT of 13,500, for a total owed of 148,500.
        lines.SetRowCellValue(0, "UnitUM", 45000D)
        Save(screen)
        ' GA12 for 5111G shows one SI line crediting 135000 against 131G.
        Assert.Equal({"SI 5111G 131G 0 135000"}, Ledger("5111G"))
        ' 131G is debited twice, 135000 against the sale and 13500 against the VAT.
        Assert.Equal({"SI 131G 5111G 135000 0", "SI 131G 3331G 13500 0"}, Ledger("131G"))
        ' Its debt is a document of its number that DM16 shows owed; a receipt taking it from CR's tools settles it.
        Dim number = Session.Find(Of Control)(screen, "txtDocumentID").Text
        ' DM16 lists the debt under the voucher's own number with 148,500 owed.
        Assert.Equal({number & " 148500"}, Report("DM16", "131G", "RefID", "BaseDebC"))
        Dim receipt = Session.Open("CR")
        Session.Press(receipt, "btnAdd")
        ' The receipt takes the whole 148,500 from the same object into cash 1111G.
        For Each v In {"cmbObjectID=" & Obj, "cmbCashAcctID=1111G", "cmbPRTypeID=TGAR", "nudOrglAmt=148500"}
            Session.Enter(receipt, v.Split("="c)(0), v.Split("="c)(1))
        Next
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(receipt, "tabDetail")
        ' RaiseHeaderButtonClick is non-public and is invoked with the tab control's first custom
        ' header button.
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
        OnDialog(Of AP_frmDebtBal)(Sub(f)
                                       Dim list = Session.Find(Of JS_GridBand)(f, "dgvList")
                                       ' Ticks, in the debt list, the one row whose RefID is the
                                       ' sales note's number; btnEdit takes it into the receipt.
                                       list.CheckSelection.SelectRow(Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "RefID")) = number), True)
                                       Session.Press(f, "btnEdit")
                                   End Sub, Sub() Session.Press(receipt, "btnDebt"))
        Save(receipt)
        ' After the receipt the document owes 0.
        Assert.Equal({number & " 0"}, Report("DM16", "131G", "RefID", "BaseDebC"))
        ' GA11 shows 148,500 debited and 148,500 credited on 131G in the period.
        Assert.Equal({"148500 148500"}, Report("GA11", "131G", "BaseDebB", "BaseCrdB"))
    End Sub

    ' A purchase receipt of 5 at 20,000 with 10% VAT: the goods and VAT on the vendor's debt, which DM36 shows owed.
    <Fact>
    Public Sub Receipt_FromItsScreen_PostsTheGoodsAndVatOnItsDebt()
        Books()
        Dim screen = Session.Open("PI")
        Session.Press(screen, "btnAdd")
        For Each box In {"slkObjectID", "slkDebtObjID", "slkStaffID"}
            Session.Enter(screen, box, Obj)
        Next
        ' The duty accounts are set as well as the debt and VAT accounts.
        For Each v In {"txtMemo1=Mua GA", "cmbPaymentID=TGAT", "cmbDebtAcctID=331G", "cmbVatAcctID=1331G", "cmbTaxImpAcctID=3333G", "cmbVatImpAcctID=33312G", "cmbEcsAcctID=3332G"}
            Session.Enter(screen, v.Split("="c)(0), v.Split("="c)(1))
        Next
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        ' The F8 key (sent through the protected OnKeyDown) is raised only when the grid has no
        ' line yet.
        If lines.RowCount = 0 Then GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(Keys.F8)})
        ' CObj on the first tuple's value makes the array's element type (String, Object), so
        ' strings and decimals share one list.
        For Each v In {("ItemID", CObj(Item)), ("StoreID", Store), ("UMID", "CAI"), ("VatID", "TGAV10"), ("IvmAcctID", "1561G"), ("QtyUM", 5D), ("CostUM", 20000D)}
            lines.SetRowCellValue(0, v.Item1, v.Item2)
        Next
        Save(screen)
        ' 5 × 20,000 gives 100,000 debited to stock against 331G.
        Assert.Equal({"PI 1561G 331G 100000 0"}, Ledger("1561G"))
        ' 331G is credited 100000 for the goods and 10000 for the 10% VAT.
        Assert.Equal({"PI 331G 1561G 0 100000", "PI 331G 1331G 0 10000"}, Ledger("331G"))
        ' DM36 lists the vendor's document under the voucher number, owing 110,000.
        Assert.Equal({Session.Find(Of Control)(screen, "txtDocumentID").Text & " 110000"}, Report("DM36", "331G", "RefID", "BaseCrdC"))
    End Sub

    ' An internal receipt (II) and an issue (IE) at the cost entered, against the offset account of their mode.
    <Fact>
    Public Sub StockVouchers_FromTheirScreens_PostTheirCostAgainstTheirOffsetAccount()
        Books()
        ' Each tuple is the screen code, quantity and cost entered: receipt II of 10 at 50,000 and
        ' issue IE of 4 at 20,000.
        For Each v In {("II", 10D, 50000D), ("IE", 4D, 20000D)}
            Dim screen = Session.Open(v.Item1)
            Session.Press(screen, "btnAdd")
            ' The mode TGAII or TGAIE carries the offset account 621G.
            Session.Enter(screen, "slkIEmodeID", "TGA" & v.Item1)
            Session.Enter(screen, "slkObjectID", Obj)
            Session.Enter(screen, "txtMemo1", "Kho GA")
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(Keys.F8)})
            Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
            For Each c In {("ItemID", CObj(Item)), ("IvmAcctID", "1561G"), ("QtyUM1", v.Item2), ("CostAmt", v.Item3)}
                lines.SetRowCellValue(0, c.Item1, c.Item2)
            Next
            Save(screen)
        Next
        ' The issue debits 621G 20000 against stock and the receipt credits 621G 50000, in the
        ' order GA12 lists them.
        Assert.Equal({"IE 621G 1561G 20000 0", "II 621G 1561G 0 50000"}, Ledger("621G"))
        ' Stock's period movement is 50000 in and 20000 out.
        Assert.Equal({"50000 20000"}, Report("GA11", "1561G", "BaseDebB", "BaseCrdB"))
    End Sub

    ' The rules of the posting, on vouchers as their parts' saves leave them, posted by GRP for the month: with the setup's IsDisPost
    ' a note's discount goes apart (on DisAcctID against the debt), a note invoiced later puts its VAT on the setup's suspense account,
    ' its cost is its stock line's (as the costing run prices it); the invoice (SV) moves that VAT to its VAT account with its invoice
    ' number and books its higher price; a second run replaces the lines (the stale one goes), a journal voucher keeps its own.
    <Fact>
    Public Sub RePost_WorksTheLinesOutByTheRulesAndReplacesThem()
        Books()
        ' Three vouchers of today for the object: sales note TGX1, invoice TGX2 and journal TGX3.
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID, ObjectID, BranchID) VALUES ('TGX1', 'TGX-SI', CURDATE(), 'SI', '" & Obj & "', '" & JS_BranchID & "'), " &
             "('TGX2', 'TGX-SV', CURDATE(), 'SV', '" & Obj & "', '" & JS_BranchID & "'), ('TGX3', 'TGX-GJ', CURDATE(), 'GJ', '" & Obj & "', '" & JS_BranchID & "')")
        ' The note has IsNoneVat 1 (invoiced later); the invoice's header has IsNoneVat 0 and no
        ' cost account.
        Exec("INSERT INTO SM_tblDelivery (MRowID, DebtObjID, DebtAcctID, VatAcctID, CostAcctID, IsNoneVat) VALUES ('TGX1', '" & Obj & "', '131G', '3331G', '641G', 1), ('TGX2', '" & Obj & "', '131G', '3331G', '', 0)")
        ' Line TGX1A: 2 units for 1000, less 100 discount, 900 before VAT and 90 VAT.
        Exec("INSERT INTO SM_tblDeliveryItem (RowID, MRowID, ItemID, QtyUM, BaseAmt, OrglAmt, BaseAmtDis, OrglAmtDis, BaseAmtBefVat, OrglAmtBefVat, VatID, BaseAmtVat, OrglAmtVat, " &
             "IvmAcctID, OffAcctID, SaleAcctID, DisAcctID) VALUES ('TGX1A', 'TGX1', '" & Item & "', 2, 1000, 1000, 100, 100, 900, 900, 'TGAR10', 90, 90, '1561G', '632G', '5111G', '5211G')")
        ' Its stock line costs 600 under the same RowID TGX1A.
        Exec("INSERT INTO IM_tblEntryItem (RowID, MRowID, ItemID, QtyUM1, CostAmt, IvmAcctID, IsInput) VALUES ('TGX1A', 'TGX1', '" & Item & "', 2, 600, '1561G', 0)")
        ' The invoice bills TGX1A at 950 with 95 VAT, 50 and 5 more than the note.
        Exec("INSERT INTO SM_tblInvoiceItem (RowID, MRowID, BaseAmtBefVat, OrglAmtBefVat, VatID, BaseAmtVat, OrglAmtVat, SaleAcctID) VALUES ('TGX1A', 'TGX2', 950, 950, 'TGAR10', 95, 95, '5111G')")
        Exec("INSERT INTO GA_tblEntryDev (MRowID, SessionID, InvNo) VALUES ('TGX2', '', 'TGX0001')")
        ' TGX3's two lines are a journal voucher's own. TGX1Z is a stale line on the note that the
        ' posting must drop.
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, Credit, iRow) VALUES ('TGX3A', 'TGX3', '641G', 70, 0, 1), ('TGX3B', 'TGX3', '1111G', 0, 70, 2), ('TGX1Z', 'TGX1', '641G', 5, 0, 9)")
        ' IsDisPost turns on the separate discount, and NoneVatAcctID names the suspense account
        ' 3388G.
        Exec("INSERT INTO SM_tblSetup (IsDisPost, NoneVatAcctID) VALUES (1, '3388G')")
        Try
            For run = 1 To 2
                OnDialog("GRP", Sub(f)
                                    Session.Find(Of AP_PeriodList)(f, "AP_PeriodList1").PeriodID1 = Today.ToString("yyyy/MM")
                                    Session.Find(Of AP_PeriodList)(f, "AP_PeriodList1").PeriodID2 = Today.ToString("yyyy/MM")
                                    Session.Press(f, "btnPrint")
                                End Sub)
            Next
        Finally
            ' In Finally, so the setup row doesn't stay for other tests even when the runs fail.
            Exec("DELETE FROM SM_tblSetup")
        End Try
        ' Note: sale 1000, discount 100 on 5211G against 131G, VAT 90 to 3388G, and cost 600 from
        ' 1561G; TGX1Z is gone. Invoice: extra price 50, extra VAT 5, and 3388G's 90 cleared into
        ' 3331G's 95 with TGX0001. The journal keeps 70. CONCAT_WS skips the NULL that NULLIF
        ' gives an empty InvNo, so the other lines have no trailing space.
        Assert.Equal({"TGX-SI 131G 1000", "TGX-SI 5111G -1000", "TGX-SI 5211G 100", "TGX-SI 131G -100", "TGX-SI 131G 90", "TGX-SI 3388G -90", "TGX-SI 632G 600", "TGX-SI 1561G -600",
                      "TGX-SV 131G 50", "TGX-SV 5111G -50", "TGX-SV 131G 5", "TGX-SV 3388G 90", "TGX-SV 3331G -95 TGX0001", "TGX-GJ 641G 70", "TGX-GJ 1111G -70"},
                     Rows("SELECT CONCAT_WS(' ', e.DocumentID, d.AccountID, CAST(d.Debit - d.Credit AS SIGNED), NULLIF(d.InvNo, '')) FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID " &
                          "WHERE e.MRowID LIKE 'TGX%' ORDER BY e.MRowID, d.iRow"))
        ' The debts per document: the note 1000 - 100 + 90 = 990, the invoice 50 + 5 = 55.
        Assert.Equal({"TGX-SI 990", "TGX-SV 55"}, Rows("SELECT CONCAT(l.RefID, ' ', CAST(SUM(d.Debit - d.Credit) AS SIGNED)) FROM DM_tblDebtList l JOIN GA_tblEntryDetail d ON d.DebtID = l.DebtID " &
                                                      "WHERE l.DebtObjID = '" & Obj & "' GROUP BY l.RefID ORDER BY l.RefID"))
    End Sub

    ' A report whose saved layout has no columns opens, and its grid takes the columns of the data (GA12's and GA15's layouts
    ' are kept an option each: GA121, GA151, ...).
    <Theory>
    <InlineData("GA11", "BaseDebC")>
    <InlineData("GA12", "BaseDeb")>
    <InlineData("GA15", "BaseDeb")>
    <InlineData("GA22", "Amount")>
    <InlineData("GA33", "CostAmt")>
    <InlineData("GA34", "BaseAmtVatPI")>
    <InlineData("GA35", "BaseAmtVatOF")>
    <InlineData("GA36", "BaseAmtVatSI")>
    <InlineData("GA37", "BaseAmtVat")>
    <InlineData("GA38", "DebtBalV")>
    <InlineData("GA40", "InvNo")>
    Public Sub Reports_WithoutSavedColumnsShowTheDatasColumns(code As String, column As String)
        ' The column checked for each code must exist on the grid that
        ' Session.GridWithoutSavedColumns passes to the callback.
        Session.GridWithoutSavedColumns(code, Sub(grid) Assert.NotNull(grid.Columns(column)))
    End Sub
End Class
