' Tests drive the cost screens and their list classes against a live database. Each test seeds
' tables with raw SQL through Exec after clearing the fixture product's rows with Clear or Costs.
' It then opens a screen through Session, or calls a list class directly, and reads the stored
' outcome back with Rows. Some screens open a modal dialog that blocks the call that opened it; a
' Windows Forms timer's Tick handler finds that dialog, works it, keeps any exception and closes
' it, and the test rethrows the exception once the blocking call returns. Cached lists are set to
' Nothing after seeding so that screens reload them.
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.MZ

' MZ's cost screens: the norm price list MZ12 of a product T9ZP (materials 10, labour 5, overhead 2 a unit), the unfinished
' products MZ11 priced by it and the cost-taking factors MZR.
<Collection("Program")>
Public Class MZTests
    ''' <summary>
    ''' Fixture product key. Clear's deletions and most assertions filter on it, so each test starts
    ''' with none of this product's cost rows.
    ''' </summary>
    Private Const Product = "T9ZP"

    ''' <summary>
    ''' Runs one statement on the shared server object. The command type, text and parameters are
    ''' reset every time because JS_SVR keeps them between calls; the values are written into the
    ''' SQL text, so no parameters are needed.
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
    ''' Returns the first column of every result row as a string. CStr throws on a database null, so
    ''' the queries build a single text column with CONCAT. ROUND keeps decimals such as 10.00 from
    ''' turning into text that would not match the expected strings.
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
    ''' Puts the shared fixtures back into a known state: the product and job exist, and no price
    ''' list, unfinished line or cost row of the product is left from an earlier run.
    ''' </summary>
    Private Shared Sub Clear()
        ' INSERT IGNORE leaves an existing row unchanged. Factor1 12 is the unit-2 factor behind
        ' the box price in the first test: 17 a unit times 12 gives 204.
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, UMID2, Factor, Factor1, iItem) VALUES ('" & Product & "', 'Áo thử', 'CAI', 'CAI', 'HOP', 1, 12, 7)")
        Exec("DELETE FROM MZ_tblInputUnitItem WHERE ItemID = '" & Product & "'")
        Exec("DELETE FROM MZ_tblInputUnit WHERE Memo1 = 'T9Z'")
        Exec("DELETE FROM MZ_tblUnfinishedF WHERE FItemID = '" & Product & "'")
        Exec("DELETE FROM MZ_tblUnfinishedR WHERE ItemID = '" & Product & "'")
        Exec("DELETE FROM MZ_tblRealCost WHERE ItemID = '" & Product & "'")
        Exec("DELETE FROM MZ_tblNormCost WHERE ItemID = '" & Product & "'")
        Exec("INSERT IGNORE INTO CL_tblJobList (JobID, JobName1) VALUES ('J9Z', 'Xưởng thử')")
        ' The item and job caches are cleared so that screens opened afterwards read the rows
        ' inserted above.
        JS_dtItem = Nothing : JS_dtJob = Nothing
    End Sub

    ''' <summary>
    ''' Calls an instance method by name, public or not, so tests can run event handlers the way a
    ''' click would. If no method matches the name, GetMethod returns Nothing and the call fails
    ''' with a NullReferenceException.
    ''' </summary>
    Private Shared Sub Invoke(target As Object, method As String, ParamArray args As Object())
        target.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Invoke(target, args)
    End Sub

    ' Entered on MZ12 as the user enters it; its unit cost is the sum of the elements, per box 12 times that.
    <Fact>
    Public Sub InputUnit_SavesTheNormPriceListAndItComesBackOnReopen()
        ' The list's memo T9Z is the key by which the test finds this price list again, both in
        ' SQL and in the reopened screen.
        Clear()
        Dim screen = Session.Open("MZ12")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMemo1", "T9Z")
        Dim items = Session.Find(Of GridView)(screen, "dgvItem")
        ' The grid's click handler runs first, as it does for a user, and only then are the cells
        ' of row 0 set.
        Invoke(items, "OnClick", EventArgs.Empty)
        items.SetRowCellValue(0, "ItemID", Product)
        items.SetRowCellValue(0, "CostAmt1", 10D)
        items.SetRowCellValue(0, "CostAmt2", 5D)
        items.SetRowCellValue(0, "CostAmt7", 2D)
        ' Any dialog the save shows gets Cancel while the Using block is open. The query after it
        ' shows that this answer leaves the saved rows in place.
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal({Product & " 10 5 2"}, Rows("SELECT CONCAT(i.ItemID, ' ', ROUND(i.CostAmt1), ' ', ROUND(i.CostAmt2), ' ', ROUND(i.CostAmt7)) FROM MZ_tblInputUnit u " &
            "JOIN MZ_tblInputUnitItem i ON i.MRowID = u.MRowID WHERE u.Memo1 = 'T9Z'"))
        Dim reopened = Session.Open("MZ12")
        Dim list = Session.Find(Of GridView)(reopened, "dgvList")
        ' Single throws unless exactly one listed row carries memo T9Z; Clear removed the lists
        ' with that memo from earlier runs.
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "Memo1")) = "T9Z")
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(reopened, "tabList")
        ' Selecting the document tab and then pumping messages lets the screen's handlers load the
        ' focused list's lines before the grid is read.
        tabs.SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(reopened, "pageDoc")
        Application.DoEvents()
        ' The grid is looked up again on the reopened screen, because the earlier reference
        ' belongs to the first screen's grid.
        items = Session.Find(Of GridView)(reopened, "dgvItem")
        ' Unit cost 10 + 5 + 2 = 17, and with Factor1 12 the box cost is 17 × 12 = 204. The format
        ' "0.##" drops the trailing zeros of the decimals.
        Assert.Equal("Áo thử 17 204", items.GetRowCellValue(0, "ItemName1") & " " & CDec(items.GetRowCellValue(0, "CostUM1")).ToString("0.##") & " " &
                     CDec(items.GetRowCellValue(0, "CostUM2")).ToString("0.##"))
    End Sub

    ' Applying percentages: 4 unfinished units that took 50% of materials and 25% of labour cost 4*10*50% and 4*5*25%.
    <Fact>
    Public Sub UnfinishedF_ApplyingPercentagesPricesTheLinesFromTheNormAndTheSaveKeepsThem()
        Clear()
        ' The norm price list is seeded directly, because this test exercises only the unfinished
        ' list that is priced from it.
        Exec("INSERT INTO MZ_tblInputUnit (MRowID, PeriodID, Memo1) VALUES ('T9ZU', '2026/12', 'T9Z')")
        Exec("INSERT INTO MZ_tblInputUnitItem (MRowID, ItemID, CostAmt1, CostAmt2, CostAmt7) VALUES ('T9ZU', '" & Product & "', 10, 5, 2)")
        Dim list As New MZ_clsUnfinishedF With {.SessionID = JS_NewID()}
        ' A filter that matches nothing loads an empty list, so ListAdd starts from a fresh record
        ' and not from one read from the table.
        list.ListLoad(" WHERE 1=0")
        list.ListAdd()
        list.ItemLoad(True)
        Dim line = list.ItemNew()
        ' Four units with 50% of materials, 25% of labour and 0% of overhead.
        line("FItemID") = Product : line("QtyUM1U") = 4D : line("CostPer1") = 50D : line("CostPer2") = 25D : line("CostPer7") = 0D
        Assert.True(list.ItemSave())
        ' ItemSave and then ItemSet must both succeed before the line is reloaded and priced.
        Assert.True(list.ItemSet())
        list.ItemLoad(True)
        ' Traced: 4 × 10 × 50% = 20, 4 × 5 × 25% = 5, and 4 × 2 × 0% = 0.
        Assert.Equal("20 5 0", String.Join(" ", {"CostAmt1", "CostAmt2", "CostAmt7"}.Select(Function(c) CDec(list.ItemData.Rows(0)(c)).ToString("0.##"))))
        Assert.True(list.ListSave())
        list.ItemLoad(False)
        ' After ListSave the line's total is 20 + 5 + 0 = 25.
        Assert.Equal("25", CDec(list.ItemData.Rows(0)("CostAmt")).ToString("0.##"))
    End Sub

    <Fact>
    Public Sub UnfinishedR_SavedFactorsComeBackOnReload()
        Clear()
        Dim rates As New MZ_clsUnfinishedR
        rates.ListLoad()
        ' The rate list holds one row per item, including the fixture product; Single throws if
        ' that row is missing or appears twice.
        rates.ListData.Rows.Cast(Of DataRow).Single(Function(r) CStr(r("ItemID")) = Product)("Track02") = 60D
        Assert.True(rates.ListSave())
        rates.ListLoad()
        Assert.Equal(60D, CDec(rates.ListData.Rows.Cast(Of DataRow).Single(Function(r) CStr(r("ItemID")) = Product)("Track02")))
    End Sub

    ''' <summary>
    ''' Loads the allocation data unless load is False, then moves the job binding to J9Z. When load
    ''' is False, an edit made in place survives because the data is not reloaded. The
    ''' Select(...)(0) call throws if J9Z is missing, and Clear inserts it.
    ''' </summary>
    Private Shared Function Allocation(screen As Form, Optional load As Boolean = True) As MZ_clsJobAllo
        If load Then Session.Press(screen, "btnData")
        Dim list = Session.Find(Of MZ_clsJobAllo)(screen, "List")
        list.JobBind.Position = list.JobList.Rows.IndexOf(list.JobList.Select("JobID = 'J9Z'")(0))
        ' Lets the controls bound to JobBind follow the new position before the caller reads the
        ' item list.
        Application.DoEvents()
        Return list
    End Function

    ' MZJ: "auto" gives the product that J9Z turned out in the period the centre's default ratios of its group; edited and saved, they come back.
    <Fact>
    Public Sub JobAllo_AutoTakesTheDefaultRatiosAndTheSaveKeepsTheEdit()
        Clear()
        Exec("DELETE FROM MZ_tblJobAllo WHERE JobID = 'J9Z'")
        ' Puts the product in group G9Z, whose default ratios are seeded next. The item row keeps
        ' this group in later tests, because Clear's INSERT IGNORE does not overwrite it.
        Exec("UPDATE CL_tblItemList SET ItemGrpID = 'G9Z' WHERE ItemID = '" & Product & "'")
        Exec("REPLACE INTO MZ_tblJobDefault (JobID, ItemGrpID, Ratio1, Ratio2, Ratio7) VALUES ('J9Z', 'G9Z', 2, 3, 4)")
        Dim screen = Session.Open("MZJ")
        ' The receipt is dated on the screen's own end date, so it falls inside the period the
        ' screen calculates.
        Dim day = CDate(CallByName(Session.Find(Of Object)(screen, "AP_PeriodDate1"), "Date2", CallType.Get))
        Exec("REPLACE INTO GA_tblEntry (MRowID, DocumentDate, TransID) VALUES ('T9ZE', '" & day.ToString("yyyy-MM-dd") & "', 'II')")
        Exec("REPLACE INTO IM_tblEntryItem (RowID, MRowID, ItemID, JobID, QtyUM1, IsInput) VALUES ('T9ZE1', 'T9ZE', '" & Product & "', 'J9Z', 10, 1)")
        Dim list = Allocation(screen)
        Using Session.Answer(DialogResult.OK)
            ' The handler receives a new Button whose Tag Auto2 chooses the automatic option, and
            ' OK answers the prompt it shows.
            Invoke(screen, "btnAuto_MenuItemClick", New Button With {.Tag = "Auto2"}, EventArgs.Empty)
        End Using
        ' J9Z's only product in the period takes group G9Z's defaults 2, 3 and 4.
        Assert.Equal(Product & " 2 3 4", list.ItemList.Rows(0)("ItemID") & " " & String.Join(" ", {"Ratio1", "Ratio2", "Ratio7"}.Select(Function(c) CDec(list.ItemList.Rows(0)(c)).ToString("0.##"))))
        Session.Press(screen, "btnEdit")
        ' Allocation is called without loading, so the edit goes into the rows the screen is
        ' editing rather than into freshly reloaded ones.
        list = Allocation(screen, False)
        list.ItemList.Rows(0)("Ratio1") = 5D
        Session.Press(screen, "btnSave")
        ' A newly opened screen reads the stored ratio, which proves that the save wrote 5.
        list = Allocation(Session.Open("MZJ"))
        Assert.Equal(5D, CDec(list.ItemList.Rows(0)("Ratio1")))
    End Sub

    ' MZJ's default ratios (Auto3) edited and saved while the server refuses every write to them: the stored ratios stay.
    <Fact>
    Public Sub JobDefault_ASaveThatCantWriteKeepsTheStoredRatios()
        Clear()
        Exec("REPLACE INTO MZ_tblJobDefault (JobID, ItemGrpID, Ratio1, Ratio2, Ratio7) VALUES ('J9Z', 'G9Z', 2, 3, 4)")
        Dim screen = Session.Open("MZJ")
        ' Loads the data first, while inserts still succeed, before the trigger below exists.
        Allocation(screen)
        Dim failed As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' The Auto3 handler shows the default-ratio form and waits on
                                   ' it. Timer ticks still run inside that dialog's message loop,
                                   ' so this is where the form can be worked.
                                   Dim f = Application.OpenForms.OfType(Of MZ_frmJobDefault).FirstOrDefault(Function(x) x.Visible)
                                   If f Is Nothing Then Return
                                   ' The timer is stopped before the form is touched, so a later
                                   ' tick cannot work the same form a second time.
                                   timer.Stop()
                                   Try
                                       Session.Press(f, "btnEdit")
                                       Session.Find(Of GridView)(f, "dgvDetail").SetRowCellValue(0, "Ratio1", 5D)
                                       Session.Press(f, "btnSave")
                                   Catch ex As Exception
                                       failed = ex
                                   End Try
                                   ' Setting DialogResult closes the form, and that lets the
                                   ' blocking Invoke below return.
                                   f.DialogResult = DialogResult.OK
                               End Sub
        ' The trigger refuses every insert into the default table with SQLSTATE 45000, so the
        ' save's write to that table fails.
        Exec("CREATE TRIGGER MZ_trgT9Z BEFORE INSERT ON MZ_tblJobDefault FOR EACH ROW SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'refused'")
        Try
            timer.Start()
            Invoke(screen, "btnAuto_MenuItemClick", New Button With {.Tag = "Auto3"}, EventArgs.Empty)
        Finally
            timer.Dispose()
            Exec("DROP TRIGGER MZ_trgT9Z")
        End Try
        If failed IsNot Nothing Then Throw failed
        ' The stored ratio is still 2, not the edited 5.
        Assert.Equal({"G9Z 2"}, Rows("SELECT CONCAT(ItemGrpID, ' ', ROUND(Ratio1)) FROM MZ_tblJobDefault WHERE JobID = 'J9Z'"))
    End Sub

    ' MZ92: J9Z's 900 of materials and 300 of overhead go to its two products of 10 units each, materials 2:1 by their ratios, overhead
    ' evenly; each receipt line takes its product's cost, and the reset takes it back.
    <Fact>
    Public Sub RealCost_AllocatesTheCentresCostByRatioAndTheResetClearsIt()
        Clear()
        Exec("DELETE FROM MZ_tblJobAllo WHERE JobID = 'J9Z'")
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1) VALUES ('T9ZQ', 'Quần thử')")
        Exec("REPLACE INTO GA_tblEntry (MRowID, DocumentDate, TransID) VALUES ('T9ZE', '2026-11-10', 'II'), ('T9ZG', '2026-11-05', 'GA')")
        Exec("DELETE FROM IM_tblEntryItem WHERE MRowID = 'T9ZE'")
        Exec("INSERT INTO IM_tblEntryItem (RowID, MRowID, ItemID, JobID, QtyUM1, IsInput) VALUES ('T9ZE1', 'T9ZE', '" & Product & "', 'J9Z', 10, 1), ('T9ZE2', 'T9ZE', 'T9ZQ', 'J9Z', 10, 1)")
        Exec("DELETE FROM GA_tblEntryDetail WHERE MRowID = 'T9ZG'")
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, JobID) VALUES ('T9ZG1', 'T9ZG', '6211', 900, 'J9Z'), ('T9ZG2', 'T9ZG', '6271', 300, 'J9Z')")
        ' Only T9ZP has an allocation row, with ratio 2. The expected split of 600 and 300 shows
        ' that T9ZQ, which has no row, counts as 1.
        Exec("INSERT INTO MZ_tblJobAllo (Date2, JobID, ItemID, Ratio1) VALUES ('2026-11-30', 'J9Z', '" & Product & "', 2)")
        Dim para As New JS_ParaFR With {.Date1 = #11/1/2026#, .Date2 = #11/30/2026#, .iData = 1, .BranchID = ""}
        Using screen As New MZ_frmRealCost
            ' Traced: materials of 900 split 2:1 give 600 and 300. Overhead of 300 is split evenly
            ' between the two 10-unit products, 150 each. That gives 750 and 450 per receipt line.
            Assert.True(screen.RunCalc(para))
            Assert.Equal({"T9ZE1 750", "T9ZE2 450"}, Rows("SELECT CONCAT(RowID, ' ', ROUND(CostAmt)) FROM IM_tblEntryItem WHERE MRowID = 'T9ZE' ORDER BY RowID"))
            Assert.True(screen.RunReset(para))
            ' Closes the wait form left open by the reset, so it does not stay on screen for later
            ' tests.
            JS_Funs.JS_WaitFormClose()
        End Using
        Assert.Equal({"0"}, Rows("SELECT CONCAT(ROUND(SUM(CostAmt)), '') FROM IM_tblEntryItem WHERE MRowID = 'T9ZE'"))
    End Sub

    ' MZ92 for data set 2 after data set 1: each set keeps its own costs of the period.
    <Fact>
    Public Sub RealCost_ARunForDataSet2LeavesDataSet1sCosts()
        Clear()
        Exec("REPLACE INTO GA_tblEntry (MRowID, DocumentDate, TransID) VALUES ('T9ZD', '2026-12-10', 'II')")
        Exec("REPLACE INTO IM_tblEntryItem (RowID, MRowID, ItemID, JobID, QtyUM1, IsInput) VALUES ('T9ZD1', 'T9ZD', '" & Product & "', 'J9Z', 10, 1)")
        Using screen As New MZ_frmRealCost
            ' The same period is calculated for data set 1 and then for data set 2.
            For Each d As Byte In {1, 2}
                Assert.True(screen.RunCalc(New JS_ParaFR With {.Date1 = #12/1/2026#, .Date2 = #12/31/2026#, .iData = d, .BranchID = ""}))
            Next
        End Using
        ' One cost row exists for each data set, so the second run did not remove the first run's
        ' row.
        Assert.Equal({"1", "2"}, Rows("SELECT iData FROM MZ_tblRealCost WHERE ItemID = '" & Product & "' ORDER BY iData"))
    End Sub

    ' MZ92 from its menu: J9Z's 1200 of materials in 2026/05 go to 10 T9ZP and 30 T9ZQ by the basis picked for 621: by quantity in
    ' unit 1 300 and 900; by the norm price of 621 (10 and 5 a unit, MZ12) 100 : 150, so 480 and 720.
    <Fact>
    Public Sub RealCost_Allocates621ByTheBasisPickedOnTheScreen()
        Clear()
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1) VALUES ('T9ZQ', 'Quần thử')")
        ' The account and its iAccount value are seeded, and the account cache is cleared so the
        ' screen lists this account.
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('T9Z54', 'Dở dang thử', 8)")
        JS_dtAcct = Nothing
        ' T9ZQ gets only the price list seeded below, so the norm-price basis uses 5 a unit for
        ' it.
        Exec("DELETE FROM MZ_tblInputUnitItem WHERE ItemID = 'T9ZQ'")
        Exec("INSERT INTO MZ_tblInputUnit (MRowID, PeriodID, Memo1) VALUES ('T9ZU', '2026/05', 'T9Z')")
        Exec("INSERT INTO MZ_tblInputUnitItem (MRowID, ItemID, CostAmt1, CostAmt2, CostAmt7) VALUES ('T9ZU', '" & Product & "', 10, 5, 2), ('T9ZU', 'T9ZQ', 5, 0, 0)")
        Exec("REPLACE INTO GA_tblEntry (MRowID, DocumentDate, TransID, BranchID) VALUES ('T9ZR', '2026-05-20', 'II', '" & JS_BranchID & "'), ('T9ZW', '2026-05-05', 'GA', '" & JS_BranchID & "')")
        Exec("REPLACE INTO IM_tblEntryItem (RowID, MRowID, ItemID, JobID, QtyUM1, IsInput) VALUES ('T9ZR1', 'T9ZR', '" & Product & "', 'J9Z', 10, 1), ('T9ZR2', 'T9ZR', 'T9ZQ', 'J9Z', 30, 1)")
        Exec("REPLACE INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, JobID) VALUES ('T9ZW1', 'T9ZW', '6211', 1200, 'J9Z')")
        ' Basis 3 splits by quantity: 1200 × 10 / 40 = 300 and 1200 × 30 / 40 = 900. Basis 2
        ' splits by norm value: 10 × 10 = 100 and 30 × 5 = 150, so 1200 × 100 / 250 = 480 and 1200
        ' × 150 / 250 = 720.
        For Each basis In {3, 2}
            Dim failed As Exception = Nothing
            ' Each pass creates its own timer and failure slot, because the previous timer was
            ' stopped and disposed.
            Dim timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' The menu opens the screen modally, so the form is found
                                       ' by its Modal flag while MenuMdi is still waiting.
                                       Dim f = Application.OpenForms.OfType(Of MZ_frmRealCost).FirstOrDefault(Function(x) x.Modal)
                                       If f Is Nothing Then Return
                                       timer.Stop()
                                       Try
                                           Dim dates = Session.Find(Of Object)(f, "AP_PeriodDate1")
                                           CallByName(dates, "Date1", CallType.Let, #5/1/2026#)
                                           CallByName(dates, "Date2", CallType.Let, #5/31/2026#)
                                           Session.Enter(f, "optAllo1", CByte(basis))
                                           ' The print bar's Print button runs the calculation
                                           ' with the period and basis entered above.
                                           Session.Press(Session.Find(Of Control)(f, "JS_PrintBar1"), "btnPrint")
                                       Catch ex As Exception
                                           failed = ex
                                       End Try
                                       ' Cancel closes the modal screen, which lets MenuMdi return
                                       ' so the assertion can run.
                                       f.DialogResult = DialogResult.Cancel
                                   End Sub
            timer.Start()
            ' A main form is created once if none is open, so the menu has somewhere to open its
            ' screen.
            If Not Application.OpenForms.OfType(Of frmMain).Any() Then Call New frmMain().Show()
            Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = "MZ92"})
            timer.Dispose()
            If failed IsNot Nothing Then Throw failed
            Assert.Equal(If(basis = 3, {"T9ZR1 300", "T9ZR2 900"}, {"T9ZR1 480", "T9ZR2 720"}), Rows("SELECT CONCAT(RowID, ' ', ROUND(CostAmt)) FROM IM_tblEntryItem WHERE MRowID = 'T9ZR' ORDER BY RowID"))
        Next
    End Sub

    ' MZ94: J9Z's 900 of materials and 300 of overhead in 2026/10 move to 1541 in one entry; a second run replaces it.
    <Fact>
    Public Sub Ending_MovesTheCentresCostsToUnfinishedAndARerunReplacesTheEntry()
        ' Removes every earlier entry this screen wrote and the seed entry, so the assertion sees
        ' only the rows written by this test.
        Exec("DELETE d FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID WHERE e.SysID = 'MZ94' OR e.MRowID = 'T9ZK'")
        Exec("DELETE FROM GA_tblEntry WHERE SysID = 'MZ94' OR MRowID = 'T9ZK'")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentDate, TransID) VALUES ('T9ZK', '2026-10-05', 'GA')")
        ' The 50 on 6421 is seeded but never carried; only 6211 and 6271 reach the new entry.
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, JobID) VALUES ('T9ZK1', 'T9ZK', '6211', 900, 'J9Z'), ('T9ZK2', 'T9ZK', '6271', 300, 'J9Z'), ('T9ZK3', 'T9ZK', '6421', 50, 'J9Z')")
        Dim para As New JS_ParaFR With {.PeriodID = "2026/10", .Date2 = #10/31/2026#, .BranchID = "", .AccountID = "1541", .iData = 1}
        Using screen As New MZ_frmEnding
            Assert.True(screen.RunCalc(para))
            ' A second run for the same period must leave a single set of rows, replacing the
            ' first run's entry rather than adding to it.
            Assert.True(screen.RunCalc(para))
        End Using
        ' Traced: 1541 takes a debit of 900 + 300 = 1200, and each source account is credited with
        ' its own amount.
        Assert.Equal({"1541 J9Z 1200 0", "6211 J9Z 0 900", "6271 J9Z 0 300"}, Rows("SELECT CONCAT(d.AccountID, ' ', d.JobID, ' ', ROUND(d.Debit), ' ', ROUND(d.Credit)) " &
            "FROM GA_tblEntry e JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID WHERE e.SysID = 'MZ94' ORDER BY d.AccountID"))
    End Sub

    ' MZ91: the 4 units J9Z turned out cost 4 * (10 + 5 + 2) at MZ12's norm; applied, the receipt line takes it.
    <Fact>
    Public Sub NormCost_CostsTheReceiptsAtTheNormAndAppliesIt()
        Clear()
        Exec("INSERT INTO MZ_tblInputUnit (MRowID, PeriodID, Memo1) VALUES ('T9ZU', '2026/09', 'T9Z')")
        Exec("INSERT INTO MZ_tblInputUnitItem (MRowID, ItemID, CostAmt1, CostAmt2, CostAmt7) VALUES ('T9ZU', '" & Product & "', 10, 5, 2)")
        Exec("REPLACE INTO GA_tblEntry (MRowID, DocumentDate, TransID) VALUES ('T9ZN', '2026-09-10', 'II')")
        Exec("REPLACE INTO IM_tblEntryItem (RowID, MRowID, ItemID, JobID, QtyUM1, IsInput) VALUES ('T9ZN1', 'T9ZN', '" & Product & "', 'J9Z', 4, 1)")
        Using screen As New MZ_frmNormCost
            ' IsChecked applies the calculated cost to the receipt lines, and that is what the
            ' second assertion reads.
            Assert.True(screen.RunCalc(New JS_ParaFR With {.Date1 = #9/1/2026#, .Date2 = #9/30/2026#, .iData = 1, .IsChecked = True}))
        End Using
        ' Traced: 4 units × 10, × 5 and × 2 give 40, 20 and 8.
        Assert.Equal({"40 20 8"}, Rows("SELECT CONCAT(ROUND(CostAmt1), ' ', ROUND(CostAmt2), ' ', ROUND(CostAmt7)) FROM MZ_tblNormCost WHERE ItemID = '" & Product & "' AND Date2 = '2026-09-30'"))
        ' The receipt line takes the total 40 + 20 + 8 = 68.
        Assert.Equal({"68"}, Rows("SELECT CONCAT(ROUND(CostAmt), '') FROM IM_tblEntryItem WHERE RowID = 'T9ZN1'"))
    End Sub

    ' MZ91 from its menu on a set of several branches: the branch typed on the screen, CN02, is the one costed; its 4 units J9Z
    ' turned out cost 4 * (10 + 5 + 2) at MZ12's norm.
    <Fact>
    Public Sub NormCost_CostsTheBranchTypedOnTheScreen()
        Clear()
        Exec("INSERT INTO MZ_tblInputUnit (MRowID, PeriodID, Memo1) VALUES ('T9ZU', '2026/08', 'T9Z')")
        Exec("INSERT INTO MZ_tblInputUnitItem (MRowID, ItemID, CostAmt1, CostAmt2, CostAmt7) VALUES ('T9ZU', '" & Product & "', 10, 5, 2)")
        Exec("REPLACE INTO GA_tblEntry (MRowID, DocumentDate, TransID, BranchID) VALUES ('T9ZB', '2026-08-10', 'II', 'CN02')")
        Exec("REPLACE INTO IM_tblEntryItem (RowID, MRowID, ItemID, JobID, QtyUM1, IsInput) VALUES ('T9ZB1', 'T9ZB', '" & Product & "', 'J9Z', 4, 1)")
        ' The multi-branch setting is shared, so its value is saved here and restored in the
        ' Finally block. Without that, later tests would run with several branches.
        Dim multi = Welvotro.AP.AP_Shared.SetupAD.IsMultiBranch
        Welvotro.AP.AP_Shared.SetupAD.IsMultiBranch = True
        Dim failed As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of MZ_frmNormCost).FirstOrDefault(Function(x) x.Modal)
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       Dim dates = Session.Find(Of Object)(f, "AP_PeriodDate1")
                                       CallByName(dates, "Date1", CallType.Let, #8/1/2026#)
                                       CallByName(dates, "Date2", CallType.Let, #8/31/2026#)
                                       ' The branch is typed into the screen's branch control, and
                                       ' the calculation costs that branch.
                                       Session.Find(Of Welvotro.AP.AP_ucBranch)(f, "AP_Branch1").Text = "CN02"
                                       Session.Press(Session.Find(Of Control)(f, "JS_PrintBar1"), "btnPrint")
                                   Catch ex As Exception
                                       failed = ex
                                   End Try
                                   f.DialogResult = DialogResult.Cancel
                               End Sub
        Try
            timer.Start()
            If Not Application.OpenForms.OfType(Of frmMain).Any() Then Call New frmMain().Show()
            Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = "MZ91"})
        Finally
            timer.Dispose()
            Welvotro.AP.AP_Shared.SetupAD.IsMultiBranch = multi
            ' Clear does not touch these entries, so they are removed here whether the run passes
            ' or fails.
            Exec("DELETE FROM IM_tblEntryItem WHERE MRowID = 'T9ZB'")
            Exec("DELETE FROM GA_tblEntry WHERE MRowID = 'T9ZB'")
        End Try
        If failed IsNot Nothing Then Throw failed
        Assert.Equal({"CN02 40 20 8"}, Rows("SELECT CONCAT(BranchID, ' ', ROUND(CostAmt1), ' ', ROUND(CostAmt2), ' ', ROUND(CostAmt7)) FROM MZ_tblNormCost WHERE ItemID = '" & Product & "' AND Date2 = '2026-08-31'"))
    End Sub

    ' MZ93: J9Z's 700 of materials in the period go to 1541 by a general entry that the save writes; a second calculation finds
    ' nothing left to carry for J9Z.
    <Fact>
    Public Sub Closing_SavesTheCarryingAsAnEntryAndARecalculationFindsItDone()
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1) VALUES ('1541', 'Chi phí SXKD dở dang'), ('6211', 'Chi phí NVL trực tiếp')")
        JS_dtAcct = Nothing
        Dim screen = Session.Open("MZ93")
        ' The screen's current period, written as year/month, gives the date of the seeded journal
        ' entry: the tenth day of that period.
        Dim period = Session.Find(Of Control)(screen, "cmbPeriodID").Text
        ' Removes earlier carrying entries and the seed entry, so only this run's rows match the
        ' assertion.
        Exec("DELETE d FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID WHERE e.SysID = 'SX' OR e.MRowID = 'T9ZS'")
        Exec("DELETE FROM GA_tblEntry WHERE SysID = 'SX' OR MRowID = 'T9ZS'")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentDate, TransID) VALUES ('T9ZS', '" & period.Replace("/", "-") & "-10', 'GA')")
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, JobID) VALUES ('T9ZS1', 'T9ZS', '6211', 700, 'J9Z')")
        Session.Enter(screen, "cmb154", "1541")
        Session.Enter(screen, "txtDocumentID", "T9ZSX")
        Session.Press(screen, "btnAdd")
        Session.Press(screen, "btnSave")
        ' The carrying entry debits 1541 with 700 and credits 6211 with 700.
        Assert.Equal({"1541 700 0", "6211 0 700"}, Rows("SELECT CONCAT(d.AccountID, ' ', ROUND(d.Debit), ' ', ROUND(d.Credit)) FROM GA_tblEntry e " &
            "JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID WHERE e.SysID = 'SX' AND d.JobID = 'J9Z' ORDER BY d.AccountID"))
        ' Pressing Add again recalculates, and J9Z has no remaining cost to carry.
        Session.Press(screen, "btnAdd")
        Assert.Empty(Session.Find(Of Welvotro.GA.GA_clsEntry)(screen, "List").DetailData.Select("JobID = 'J9Z'"))
    End Sub

    ''' <summary>
    ''' Seeds one real-cost row of 600, 300 and 100 for 10 units. It also seeds unfinished lines of
    ''' 40 and 10 in the earlier period (the opening 50) and of 60 and 0 in the report period (the
    ''' closing 60).
    ''' </summary>
    Private Shared Sub Costs()
        Clear()
        Exec("INSERT INTO MZ_tblRealCost (Date1, Date2, JobID, ItemID, QtyUM1, CostAmt1, CostAmt2, CostAmt7) VALUES ('2026-07-01', '2026-07-31', 'J9Z', '" & Product & "', 10, 600, 300, 100)")
        Exec("REPLACE INTO MZ_tblUnfinished (MRowID, PeriodID) VALUES ('T9ZU6', '2026/06'), ('T9ZU7', '2026/07')")
        Exec("INSERT INTO MZ_tblUnfinishedF (MRowID, FItemID, JobID, QtyUM1U, CostAmt1, CostAmt2) VALUES ('T9ZU6', '" & Product & "', 'J9Z', 2, 40, 10), ('T9ZU7', '" & Product & "', 'J9Z', 3, 60, 0)")
    End Sub

    ' MZ51: of T9ZP's 1000 finished in 2026/07 (600, 300, 100 by element), 50 was unfinished at the start and 60 is at the end, so the
    ' period's costs are 620, 290, 100; 10 units cost 100 each, 1200 a box of 12.
    <Fact>
    Public Sub RealCostReport_ShowsThePeriodsCostsBetweenTheUnfinishedAtEitherEnd()
        Costs()
        Dim screen = Session.Open("MZ51")
        ' The period is set by late binding, because the tests do not reference the period
        ' control's type.
        CallByName(Session.Find(Of Object)(screen, "AP_PeriodDate1"), "PeriodID", CallType.Let, "2026/07")
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Dim row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "ItemID")) = Product)
        ' Traced: opening 50 (40 + 10) and closing 60. The period's materials are 600 − 40 + 60 =
        ' 620, labour 300 − 10 + 0 = 290, and overhead 100. Finished cost 1000 ÷ 10 units = 100 a
        ' unit, and × 12 = 1200 a box.
        Assert.Equal("50 620 290 100 60 1000 100 1200", String.Join(" ", {"CostAmtA", "CostAmtB1", "CostAmtB2", "CostAmtB7", "CostAmtC", "CostAmtD", "CostUM1", "CostUM2"}.Select(Function(c) CDec(grid.GetRowCellValue(row, c)).ToString("0.##"))))
    End Sub

    ' MZ11 from its screen: T9ZO orders 10 T9ZP and 4 came in from J9Z by the period's end; the calculation brings the 6 unfinished,
    ' at J9Z, and the save keeps them under the new record, which Print previews (its template MZ11) under its header.
    <Fact>
    Public Sub UnfinishedF_TheCalculationBringsTheOrdersUnfinishedAndTheSaveKeepsThem()
        Clear()
        Dim screen = Session.Open("MZ11")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMemo1", "T9Z")
        ' The screen's period, written as year/month, becomes a date on the fifth day of that
        ' period. The order and the receipt both carry this date.
        Dim day = Session.Find(Of Control)(screen, "cmbPeriodID").Text.Replace("/", "-") & "-05"
        ' The order takes the screen's branch, so the calculation finds it.
        Exec("REPLACE INTO MM_tblOrder (MRowID, OrderID, OrderDate, BranchID) VALUES ('T9ZO', 'T9ZO', '" & day & "', '" & Session.Find(Of Control)(screen, "cmbBranchID").Text & "')")
        Exec("REPLACE INTO MM_tblOrderF (RowID, MRowID, FItemID, QtyUM1) VALUES ('T9ZO1', 'T9ZO', '" & Product & "', 10)")
        Exec("REPLACE INTO GA_tblEntry (MRowID, DocumentDate, TransID) VALUES ('T9ZOE', '" & day & "', 'II')")
        ' MOMRowID ties the receipt to the order: 10 ordered − 4 received = 6 unfinished.
        Exec("REPLACE INTO IM_tblEntryItem (RowID, MRowID, MOMRowID, ItemID, JobID, QtyUM1, IsInput) VALUES ('T9ZOE1', 'T9ZOE', 'T9ZO', '" & Product & "', 'J9Z', 4, 1)")
        Invoke(screen, "btnCalc_Click", screen, EventArgs.Empty)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal({"6 J9Z"}, Rows("SELECT CONCAT(ROUND(f.QtyUM1U), ' ', f.JobID) FROM MZ_tblUnfinishedF f JOIN MZ_tblUnfinished u ON u.MRowID = f.MRowID " &
            "WHERE u.Memo1 = 'T9Z' AND f.FItemID = '" & Product & "'"))
        Session.Press(screen, "btnPrint")
        ' The preview is taken to be the newest report form among the main window's children.
        Dim preview = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last()
        Dim texts = String.Join(" ", Session.Printed(preview))
        ' The preview is closed so a later test's Last() picks up its own preview, not this one.
        preview.Close()
        Assert.Contains("Diễn giải: T9Z", texts)
        Assert.Contains(Product & " Áo thử J9Z CAI 6", texts)
    End Sub

    ' Each report's Print previews its template (ReportID the menu code, or code.1 by the default option) over the rows its procedure
    ' wrote for 2026/07: MZ51's costs, a norm of 500, 200, 100 for the 10 units, with 600 of J9Z's materials in the journal, 7 units
    ' of T9ZP received from J9Z (T9ZPN-1) and 3 m of T9ZM issued to it.
    <Theory>
    <InlineData("MZ51", "T9ZP Áo thử 50 620 290 100 60")>
    <InlineData("MZ53", "T9ZP Áo thử CAI 10 80 100 20 25 800")>
    <InlineData("MZ57", "T9ZM Vải thử M 3 90")>
    <InlineData("MZ59", "T9ZP Áo thử 2026/07 CAI 100")>
    <InlineData("MZ61", "T9ZP Áo thử 500 200 100 CAI 80")>
    <InlineData("MZ62", "T9ZP 621 Nguyên vật liệu trực tiếp CAI 10 500")>
    <InlineData("MZ52", "Nguyên vật liệu trực tiếp 40 620 60 600")>
    <InlineData("MZ54", "CAI 2 11 10 3 50")>
    <InlineData("MZ56", "Nguyên vật liệu trực tiếp T9ZP Áo thử 10 600")>
    <InlineData("MZ58", "T9ZPN-1 J9Z T9ZP Áo thử CAI 7 700")>
    <InlineData("MZ72", "Nguyên vật liệu trực tiếp 40 620 60 600")>
    Public Sub Reports_PrintTheRowsTheyReport(code As String, shown As String)
        Costs()
        Exec("INSERT INTO MZ_tblNormCost (Date1, Date2, JobID, ItemID, QtyUM1, CostAmt1, CostAmt2, CostAmt7) VALUES ('2026-07-01', '2026-07-31', 'J9Z', '" & Product & "', 10, 500, 200, 100)")
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID1) VALUES ('T9ZM', 'Vải thử', 'M')")
        ' Each entry's DocumentID feeds MZ58's expected text (T9ZPN-1 on the receipt); the journal
        ' entry carries 600 of materials for J9Z.
        Exec("REPLACE INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID) VALUES ('T9ZP7', '', '2026-07-05', 'GA'), ('T9ZP8', 'T9ZPN-1', '2026-07-20', 'II')")
        Exec("REPLACE INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, JobID) VALUES ('T9ZP71', 'T9ZP7', '6211', 600, 'J9Z')")
        ' IsInput 1 is a receipt of 7 units costing 700; IsInput 0 is an issue of 3 T9ZM costing
        ' 90.
        Exec("REPLACE INTO IM_tblEntryItem (RowID, MRowID, ItemID, JobID, QtyUM1, CostAmt, IsInput) VALUES ('T9ZP81', 'T9ZP8', '" & Product & "', 'J9Z', 7, 700, 1), ('T9ZP82', 'T9ZP8', 'T9ZM', 'J9Z', 3, 90, 0)")
        Dim screen = Session.Open(code)
        ' MZ59 takes a range of periods, so both of its ends are set to the same period. Every
        ' other report has a single period control.
        For Each period In If(code = "MZ59", {"AP_PeriodList1 PeriodID1", "AP_PeriodList1 PeriodID2"}, {"AP_PeriodDate1 PeriodID"})
            ' Each entry holds a control name and a property name separated by a space.
            CallByName(Session.Find(Of Object)(screen, period.Split(" "c)(0)), period.Split(" "c)(1), CallType.Let, "2026/07")
        Next
        Session.Press(screen, "btnPrint")
        Dim preview = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last()
        Dim texts = String.Join(" ", Session.Printed(preview))
        preview.Close()
        screen.Close()
        ' These rows are deleted before the assertion, so a failing assertion does not leave them
        ' behind for later tests.
        Exec("DELETE FROM GA_tblEntryDetail WHERE MRowID = 'T9ZP7'")
        Exec("DELETE FROM IM_tblEntryItem WHERE MRowID = 'T9ZP8'")
        Exec("DELETE FROM GA_tblEntry WHERE MRowID IN ('T9ZP7', 'T9ZP8')")
        Assert.Contains(shown, texts)
    End Sub

    ' MZ12 listing every period's price lists: its find bar's period (the current one by default) typed as *, as the user does.
    Private Shared Function InputUnitsOfEveryPeriod() As Form
        ' The find bar's first filter row is set to *, as the user would type it, so lists of
        ' every period are listed rather than only the current one.
        Dim screen = Session.Open("MZ12")
        Dim bar = Session.Find(Of JS_FindBar)(screen, "JS_FindBar1")
        Session.Find(Of GridView)(bar, "dgvList").SetRowCellValue(0, "DataValue", "*")
        bar.Find()
        Return screen
    End Function

    ' MZ12's Print previews the price list in focus: its lines below its period and memo.
    <Fact>
    Public Sub InputUnit_PrintsThePriceListInFocus()
        Clear()
        ' The price list carries the session's branch, so the screen lists it.
        Exec("INSERT INTO MZ_tblInputUnit (MRowID, BranchID, PeriodID, Memo1) VALUES ('T9ZI1', '" & JS_BranchID & "', '2026/07', 'T9Z')")
        Exec("INSERT INTO MZ_tblInputUnitItem (MRowID, ItemID, CostAmt1, CostAmt2, CostAmt7) VALUES ('T9ZI1', '" & Product & "', 10, 5, 2)")
        Dim screen = InputUnitsOfEveryPeriod()
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "Memo1")) = "T9Z")
        Application.DoEvents()
        Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnPrint")
        Dim shown = Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last())
        Assert.Contains(shown, Function(t) t.Contains("Diễn giải: T9Z"))
        ' The line shows the three elements and their sum, 10 + 5 + 2 = 17.
        Assert.Contains(shown, Function(t) t.StartsWith(Product & " Áo thử   CAI 10 5 2 17"))
    End Sub

    ' Two lists ticked and printed together: each list's period above its own line.
    <Fact>
    Public Sub InputUnit_PrintsEachTickedListUnderItsOwnHeader()
        Clear()
        Exec("INSERT INTO MZ_tblInputUnit (MRowID, BranchID, PeriodID, Memo1) VALUES ('T9ZI1', '" & JS_BranchID & "', '2026/07', 'T9Z'), ('T9ZI2', '" & JS_BranchID & "', '2026/08', 'T9Z')")
        Exec("INSERT INTO MZ_tblInputUnitItem (MRowID, ItemID, CostAmt1, CostAmt2, CostAmt7) VALUES ('T9ZI1', '" & Product & "', 10, 5, 2), ('T9ZI2', '" & Product & "', 20, 5, 2)")
        Dim screen = InputUnitsOfEveryPeriod()
        Dim list = Session.Find(Of JS_GridView)(screen, "dgvList")
        ' Ticks every listed row with memo T9Z, which is the two lists seeded above.
        For Each i In Enumerable.Range(0, list.RowCount).Where(Function(r) CStr(list.GetRowCellValue(r, "Memo1")) = "T9Z")
            list.CheckSelection.SelectRow(i, True)
        Next
        Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnPrint")
        Dim shown = Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last())
        ' Substring(0, 11) cuts a header to the period label and the period itself. The second
        ' list's total is 20 + 5 + 2 = 27.
        Assert.Equal({"Kỳ: 2026/07", Product & " Áo thử   CAI 10 5 2 17", "Kỳ: 2026/08", Product & " Áo thử   CAI 20 5 2 27"},
                     shown.Where(Function(t) t.StartsWith("Kỳ: ") OrElse t.StartsWith(Product)).Select(Function(t) If(t.StartsWith(Product), t, t.Substring(0, 11))))
    End Sub

    ' A report whose saved layout has no columns opens, and its grid takes the columns of the data.
    <Theory>
    <InlineData("MZ51")>
    <InlineData("MZ52")>
    <InlineData("MZ53")>
    <InlineData("MZ54")>
    <InlineData("MZ56")>
    <InlineData("MZ57")>
    <InlineData("MZ59")>
    <InlineData("MZ61")>
    <InlineData("MZ62")>
    Public Sub Reports_WithoutSavedColumnsShowTheDatasColumns(code As String)
        ' The check runs on the grid of the report opened with no saved columns; it passes when
        ' the grid has taken at least one column from the data.
        Session.GridWithoutSavedColumns(code, Sub(grid) Assert.True(grid.Columns.Count > 0))
    End Sub
End Class
