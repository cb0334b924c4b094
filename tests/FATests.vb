Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.FA

<Collection("Program")>
Public Class FATests

    Private Shared Function Query(sql As String) As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Return .ReturnDataTable
        End With
    End Function


    ' The first day of the session's period, and a voucher of TransID with one line of the card, dated Day (FA_tblEntryDetail's
    ' InvQty, FaAmt, DepAmt, DepCost, FaLife, DepLife).
    Private Shared Function PeriodStart() As Date
        Return CDate(Query("SELECT Date1 FROM AD_tblPeriodList WHERE PeriodID = '" & JS_PeriodID & "'").Rows(0)(0))
    End Function

    Private Shared Sub Voucher(transID As String, day As Date, card As String, faAmt As Integer, depAmt As Integer, faLife As Integer, depLife As Integer)
        Dim sid = JS_NewID()
        Query("CALL FA_spAdjustDetail_Save('" & sid & "', '', '" & card & "', 1, " & faAmt & ", " & depAmt & ", 0, " & faLife & ", " & depLife & ", '', '', '', '', '', '', '', 1)")
        Query("CALL FA_spAdjust_Save('', '', '" & day.ToString("yyyy-MM-dd") & "', N'Thử', '', '', 'CN01', '" & transID & "', 1, 3, '', 'ADMIN', 2, '" & sid & "')")
    End Sub

    Private Shared Sub NewCard(card As String, assetID As String, Optional faAcctID As String = "2113")
        Query("CALL FA_spAssetList_Del('" & card & "')")
        Query("DELETE FROM FA_tblEntryDetail WHERE CardID = '" & card & "'")
        Query("CALL FA_spAssetList_Save('" & card & "', '" & assetID & "', N'Tài sản thử', '', '2026-01-01', 36, '" & faAcctID & "', '2141', '', 'ADMIN', 2)")
    End Sub

    ' The journal lines that a voucher's save wrote (GA_tblEntryDetail): account, debit and credit, in order.
    Private Shared Function Ledger(mRowID As String) As String()
        Return Query("SELECT CONCAT(AccountID, ' ', ROUND(Debit), ' ', ROUND(Credit)) FROM GA_tblEntryDetail WHERE MRowID = '" & mRowID & "' AND SessionID = '' ORDER BY iRow").
            Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
    End Function

    <Fact>
    Public Sub Purchase_SavedVoucherComesBackWithItsLineOnReopen()
        Query("CALL FA_spAssetList_Del('TFA1')")
        Query("CALL FA_spAssetList_Save('TFA1', 'TFA-01', N'Máy in thử', '', '2026-01-01', 36, '2113', '2141', '', 'ADMIN', 2)")
        Dim trans As New JS_clsTrans
        trans.DataGet("FN")
        Dim list As New FA_clsPurchase With {.Trans = trans}
        list.ListLoad(" WHERE (G.MRowID IS NULL)")
        list.ListAdd(False)("Memo1") = "Mua máy in thử"
        list.DetailLoad()
        Dim line = list.DetailNew()
        line("CardID") = "TFA1" : line("FaLife") = 36 : line("InvQty") = 1 : line("CostUnit") = 1200000
        line("BaseAmt") = 1200000 : line("BaseAmtBefVat") = 1200000 : line("BaseAmtVat") = 120000
        list.SessionID = JS_NewID()
        list.iSave = 2
        Assert.True(list.DetailSave())
        Assert.True(list.ListSave())
        Dim mRowID = CStr(list.ListPosition()("MRowID"))

        Dim again As New FA_clsPurchase With {.Trans = list.Trans}
        again.ListLoad(" WHERE (G.MRowID='" & mRowID & "')")
        Assert.Equal(1, again.ListCount)
        Assert.Equal("Mua máy in thử", again.ListPosition()("Memo1"))
        Assert.StartsWith("FN", CStr(again.ListPosition()("DocumentID")))
        again.DetailLoad()
        Assert.Equal(1, again.DetailData.Rows.Count)
        Assert.Equal("TFA-01", again.DetailData.Rows(0)("AssetID"))
        Assert.Equal(1320000D, CDec(again.DetailData.Rows(0)("BaseAmtAftVat")))
        Dim bought = Query("CALL FA_rptPurchase('', '2000-01-01', '2099-12-31', '', 'TFA-01', 0, 0, 1, '')")
        Assert.Equal(1200000D, CDec(bought.Rows(0)("BaseAmtBefVat")))

        Assert.True(again.ListDel())
        Assert.Equal(0, Query("SELECT RowID FROM FA_tblEntryDetail WHERE MRowID='" & mRowID & "'").Rows.Count)
    End Sub

    <Fact>
    Public Sub Depreciation_TakesWhatIsLeftOverThePeriodsLeft_AndSkipsAPausedAsset()
        For Each card In {"TFA2", "TFA3"}
            Query("CALL FA_spAssetList_Del('" & card & "')")
            Query("CALL FA_spAssetList_Save('" & card & "', '" & card & "', N'Xe thử', '', '2026-01-01', 36, '2113', '2141', '', 'ADMIN', 2)")
            Query("CALL FA_spAdjustDetail_Save('S" & card & "', '', '" & card & "', 1, 3600000, 600000, 0, 36, 6, '', '', '', '', '', '', '', 1)")
            Query("CALL FA_spAdjust_Save('', '', '2026-11-01', '', '', '', 'CN01', 'FB', 1, 3, '', 'ADMIN', 2, 'S" & card & "')")
        Next
        Query("CALL FA_spAssetPause_Save('', 'TFA3', '2026/12', '2026/12', '', '', 'ADMIN', 2)")
        Dim run As New FA_clsAdjust With {.PeriodID = "2026/12", .BranchID = "CN01", .iData = 1}
        run.DetailDep()
        Dim lines = run.DetailData.Select("CardID IN ('TFA2', 'TFA3')")
        Assert.Single(lines)
        Assert.Equal("TFA2", lines(0)("CardID"))
        Assert.Equal(100000D, CDec(lines(0)("DepAmt")))
    End Sub

    ' FL: an Excel sheet (as AP_ImportExcel saves it) adds the asset codes not yet listed; a listed code keeps its card.
    <Fact>
    Public Sub AssetList_ExcelImport_AddsTheNewCodes_AndLeavesAListedCardAsItWas()
        NewCard("TFA6", "TFA-06")
        Query("DELETE FROM FA_tblAssetList WHERE AssetID = 'TFA-07'")
        Dim sheet = "`z" & JS_OutputName & "_FA_tmpAssetList`"
        Query("DROP TABLE IF EXISTS " & sheet)
        Query("CREATE TABLE " & sheet & " AS SELECT 'TFA-06' AS AssetID, N'Tủ đổi' AS AssetName1, 12 AS FaMax UNION ALL SELECT 'TFA-07', N'Bàn mới', 24")
        Dim screen = Session.Open("FL")
        Using Session.Answer(DialogResult.OK)
            Session.Find(Of JS_Button)(screen, "btnTool").MenuStrip.Items("btnExcel").PerformClick()
        End Using
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        Assert.Equal({"TFA-06 Tài sản thử 36", "TFA-07 Bàn mới 24"}, Enumerable.Range(0, grid.RowCount).
                     Select(Function(i) grid.GetRowCellValue(i, "AssetID") & " " & grid.GetRowCellValue(i, "AssetName1") & " " & grid.GetRowCellValue(i, "FaMax")).ToArray())
        Assert.Equal("ADMIN", Query("SELECT CreatorID FROM FA_tblAssetList WHERE AssetID = 'TFA-07'").Rows(0)(0))
        screen.Close()
    End Sub

    ' FL: on an empty list, the first card saved leaves add mode, listed under the key it was saved with.
    <Fact>
    Public Sub AssetList_FirstCardOnAnEmptyList_LeavesAddMode()
        Query("DELETE FROM FA_tblAssetList WHERE AssetID = 'TFA-10'")
        Query("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('2113T', N'Máy thử', 2), ('2141T', N'Hao mòn thử', 2)")
        Query("INSERT IGNORE INTO CL_tblItemUM (UMID, UMName1) VALUES ('CAI', N'Cái')")
        JS_dtAcct = Nothing
        Dim screen = Session.Open("FL")
        Dim findBar = Session.Find(Of JS_FindBar)(screen, "JS_FindBar1")
        findBar.Except = "A.AssetID = 'TFA-10'"
        findBar.Find()
        Assert.Equal(0, Session.Find(Of GridView)(screen, "dgvList").RowCount)
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnAdd")
            For Each v In {"txtAssetID=TFA-10", "txtAssetName1=Máy đầu tiên", "cmbUMID=CAI", "cmbFaAcctID=2113T", "cmbDepAcctID=2141T"}
                Session.Enter(screen, v.Split("="c)(0), v.Split("="c)(1))
            Next
            Session.Press(screen, "btnSave")
        End Using
        Dim card = CStr(Query("SELECT CardID FROM FA_tblAssetList WHERE AssetID = 'TFA-10'").Rows(0)(0))
        Assert.Equal({card, "True"}, {CStr(Session.Find(Of GridView)(screen, "dgvList").GetRowCellValue(0, "CardID")), CStr(Session.Find(Of Button)(screen, "btnAdd").Enabled)})
        screen.Close()
    End Sub

    ' FL's print: FA_prtAssetList writes the cards and the preview opens on FL's template.
    <Fact>
    Public Sub AssetList_PrintsTheCardsIntoThePreview()
        NewCard("TFA4", "TFA-04")
        Dim screen = Session.Open("FL")
        Session.Press(screen, "btnPrint")
        Dim report = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single()
        Assert.Equal("FRFAFL01", Session.Find(Of Control)(report, "lblMRowID").Text)
        Assert.Single(Query("SELECT AssetID FROM `z" & JS_OutputName & "_FA_prtAssetList` WHERE AssetID = 'TFA-04'").Rows)
    End Sub

    ' FST: a count of a department gets its assets with their book figures (btnGet), saves and comes back with its lines.
    <Fact>
    Public Sub AssetCount_GetsTheDepartmentsAssets_SavesAndComesBackWithThem()
        Query("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment) VALUES ('TFAD', N'Phòng thử', 1)")
        NewCard("TFA7", "TFA-07C")
        Query("CALL FA_spAssetMove_Save('', 'TFA7', '2026-01-01', 'CN01', 'TFAD', '', '', '', '', '', '', 'ADMIN', 2)")
        Voucher("FB", PeriodStart().AddDays(-1), "TFA7", 2400000, 400000, 24, 4)
        Counted("Kiểm kê thử")
        Dim saved = Query("SELECT r.RecordID, a.AssetID, i.FaAmt - i.DepAmt FROM FA_tblRecord r JOIN FA_tblRecordItem i ON i.MRowID = r.MRowID JOIN FA_tblAssetList a ON a.CardID = i.CardID WHERE r.DepartID = 'TFAD' AND r.Memo1 = N'Kiểm kê thử'")
        Assert.Equal("TFA-07C 2000000", saved.Rows(0)(1) & " " & CDec(saved.Rows(0)(2)).ToString("0"))
        Query("DELETE FROM FA_tblRecord WHERE DepartID = 'TFAD'")
    End Sub

    ' The department's count saved from the FST screen (its assets got by btnGet); its number.
    Private Shared Function Counted(memo As String) As String
        Dim screen = Session.Open("FST")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbBranchID", "CN01")
        Session.Enter(screen, "cmbDepartID", "TFAD")
        Session.Enter(screen, "cmbiData", "1")
        Session.Enter(screen, "txtMemo1", memo)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
        Session.Press(screen, "btnGet")
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnSave")
        End Using
        Dim number = Session.Find(Of Control)(screen, "txtRecordID").Text
        screen.Close()
        Return number
    End Function

    ' Two counts saved one after the other: the second takes the number after the first's (FST's AP_tblEntryMap row).
    <Fact>
    Public Sub AssetCount_ASecondCountTakesTheNextNumber()
        Query("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment) VALUES ('TFAD', N'Phòng thử', 1)")
        Dim numbers = {Counted("Kiểm kê 1"), Counted("Kiểm kê 2")}
        Assert.Equal(numbers, Query("SELECT RecordID FROM FA_tblRecord WHERE Memo1 LIKE N'Kiểm kê _' ORDER BY RecordID").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        Assert.Equal(CInt(Right(numbers(0), 4)) + 1, CInt(Right(numbers(1), 4)))
        Query("DELETE FROM FA_tblRecord WHERE DepartID = 'TFAD'")
    End Sub

    ' FA51: the opening balance before the period is the start (A); the period's depreciation is its change (B); what is left follows.
    <Fact>
    Public Sub DepreciationReport_SplitsTheStartFromThePeriod_AndShowsWhatIsLeft()
        NewCard("TFA5", "TFA-05")
        Voucher("FB", PeriodStart().AddDays(-1), "TFA5", 3600000, 600000, 36, 6)
        Voucher("FP", PeriodStart(), "TFA5", 0, 100000, 0, 1)
        Dim screen = Session.Open("FA51")
        Session.Enter(screen, "cmbPeriodID1", JS_PeriodID)
        Session.Enter(screen, "cmbPeriodID2", JS_PeriodID)
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Dim row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "AssetID")) = "TFA-05")
        Assert.Equal("3600000 0 600000 100000 700000 2900000 29", String.Join(" ", {"FaAmtA", "FaAmtB", "DepAmtA", "DepAmtB", "DepAmt", "RmAmt", "RmLife"}.
                     Select(Function(c) CDec(grid.GetRowCellValue(row, c)).ToString("0"))))
        screen.Close()
    End Sub

    ' FA51's asset picker (F3 on AP_AssetListed1) lists the cards by asset code (CL_tblIDMap FL) and hands the pick back.
    <Fact>
    Public Sub DepreciationReport_AssetPickerListsTheCards_AndHandsThePickBack()
        NewCard("TFA11", "TFA-11")
        Dim screen = Session.Open("FA51")
        Assert.Equal("TFA-11", Picked(screen, "AP_AssetListed1", "TFA-11"))
        screen.Close()
    End Sub

    ' A report's picker opened by F3 on its box, as the user does: its dialog's list found, the code's row chosen and saved; the box's text.
    Private Shared Function Picked(screen As Form, picker As String, code As String) As String
        Dim box = Session.Find(Of Control)(Session.Find(Of Control)(screen, picker), "txtID")
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each f In Application.OpenForms.OfType(Of Welvotro.AP.AP_frmPrintListed)().Where(Function(x) x.Modal).ToArray()
                                           Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                                           Dim list = Session.Find(Of GridView)(f, "dgvList")
                                           For i = 0 To list.RowCount - 1
                                               If code.Equals(list.GetRowCellValue(i, "PrintID")) Then list.FocusedRowHandle = i : Session.Press(f, "btnSave")
                                           Next
                                           If f.Visible AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                                       Next
                                   End Sub
            timer.Start()
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(box, {New KeyEventArgs(Keys.F3)})
        End Using
        Return box.Text
    End Function

    ' FA51 with one of two accounts picked in its account picker's dialog (CL_tblIDMap CLA4): the assets of that account alone.
    <Fact>
    Public Sub DepreciationReport_WithOneOfTwoAccountsPicked_ListsThatAccountsAssets()
        Query("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('2111J', N'Nhà cửa thử', 2), ('2112J', N'Máy móc thử', 2)")
        For Each n In {"1", "2"}
            NewCard("TFAJ" & n, "TFA-J" & n, "211" & n & "J")
            Voucher("FB", PeriodStart().AddDays(-1), "TFAJ" & n, 3600000, 600000, 36, 6)
        Next
        Dim screen = Session.Open("FA51")
        Session.Enter(screen, "cmbPeriodID1", JS_PeriodID)
        Session.Enter(screen, "cmbPeriodID2", JS_PeriodID)
        Assert.Equal("2112J", Picked(screen, "AP_AcctListed1", "2112J"))
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Assert.Equal({"TFA-J2"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) CStr(grid.GetRowCellValue(i, "AssetID"))).Where(Function(a) a.StartsWith("TFA-J")).ToArray())
        screen.Close()
    End Sub

    ' FA52: the lines before the period sum into one opening row; a liquidation in it takes the asset's figures off.
    <Fact>
    Public Sub CardLedger_SumsTheStartInOneRow_AndTakesALiquidationOff()
        NewCard("TFA8", "TFA-08")
        Voucher("FB", PeriodStart().AddDays(-20), "TFA8", 3000000, 500000, 30, 5)
        Voucher("FP", PeriodStart().AddDays(-1), "TFA8", 0, 100000, 0, 1)
        Voucher("FS", PeriodStart(), "TFA8", 3000000, 600000, 30, 6)
        Dim ledger = Query("CALL FA_rptCardLedger('', '" & JS_PeriodID & "', '" & JS_PeriodID & "', '', 'TFA-08', 0, 1, 'ADMIN', '" & JS_OutputName & "')")
        Assert.Equal({" 3000000 600000 6", "FS -3000000 -600000 -6"}, ledger.Rows.Cast(Of DataRow).
                     Select(Function(r) Left(CStr(r("DocumentID")), 2) & " " & CDec(r("FaAmt")).ToString("0") & " " & CDec(r("DepAmt")).ToString("0") & " " & r("DepLife")).ToArray())
    End Sub

    ' FA55: only the pauses that cover the period; its pivot table is written though no rows come back.
    <Fact>
    Public Sub PausingReport_ListsThePausesOverThePeriod_AndWritesItsPivotTable()
        NewCard("TFA9", "TFA-09")
        Query("CALL FA_spAssetPause_Save('', 'TFA9', '2000/01', '2000/02', N'Cũ', '', 'ADMIN', 2)")
        Query("CALL FA_spAssetPause_Save('', 'TFA9', '" & JS_PeriodID & "', '2999/12', N'Sửa chữa', '', 'ADMIN', 2)")
        Query("CALL FA_rptPausing('', '" & JS_PeriodID & "', '', 'TFA-09', 0, 0, 0, 'ADMIN', '" & JS_OutputName & "')")
        Dim pivot = Query("SELECT Remark1 FROM `z" & JS_OutputName & "_FA_tmpPausing2`")
        Assert.Equal({"Sửa chữa"}, pivot.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
    End Sub

    ' FA71: a prepaid cost listed before the period, allocated once before it and once in it: its balance at the start and at the end.
    <Fact>
    Public Sub PreCostReport_TakesTheAllocationsBeforeAndInThePeriodOffTheCost()
        Query("DELETE FROM FA_tblPreCostAllo WHERE PreRowID = 'TFAP1'")
        Query("DELETE FROM FA_tblPreCostList WHERE RowID = 'TFAP1'")
        Dim before = Query("SELECT PeriodID FROM AD_tblPeriodList WHERE Date2 < '" & PeriodStart().ToString("yyyy-MM-dd") & "' ORDER BY Date2 DESC LIMIT 1").Rows(0)(0)
        Query("INSERT INTO FA_tblPreCostList (RowID, BranchID, PeriodID, PreAcctID, AlloAcctID, PreAmt, PreLife, Remark1) VALUES ('TFAP1', 'CN01', '" & before & "', '2429', '642', 1200000, 12, N'Thuê kho')")
        For Each day In {PeriodStart().AddDays(-1), PeriodStart()}
            Dim sid = JS_NewID()
            Query("CALL FA_spPreCostAtmp_Save('" & sid & "', '', 'TFAP1', 100000, 1, '642', '', '', '')")
            Query("CALL FA_spPreCostAllo_Save('', '', '" & day.ToString("yyyy-MM-dd") & "', '', '', '', 'CN01', 'FE', 1, 3, '', 'ADMIN', 2, '" & sid & "')")
        Next
        Dim rows = Query("CALL FA_rptPreCostAllo('', '" & JS_PeriodID & "', '', '2429', 0, 0, 1, '" & JS_OutputName & "')")
        Assert.Equal("1200000 100000 100000 1100000 1000000 10", String.Join(" ", {"PreAmtA", "DepAmtA", "AlloAmtB", "BalAmtA", "BalAmtC", "BalLifeC"}.
                     Select(Function(c) CDec(rows.Rows(0)(c)).ToString("0"))))
    End Sub
    ' A card placed in branch CN01, so the entry screens' asset pickers (BranchID3 <> '') list it; its accounts stand in the pickers'
    ' chart of accounts.
    Private Shared Sub PlacedCard(card As String, assetID As String)
        Query("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('711', N'Thu nhập khác', 7), ('2141', N'Hao mòn', 7)")
        NewCard(card, assetID)
        Query("CALL FA_spAssetMove_Save('', '" & card & "', '2026-01-01', 'CN01', '', '', '', '', '', '', '', 'ADMIN', 2)")
    End Sub

    ' An entry screen (FA, FB): add, the first line by a click on the empty grid, an asset picked by its code (the picker fills the
    ' card), save; the screen reloads the voucher's lines from the database: its number (an opening balance is an FA voucher marked FB)
    ' and each line's asset, cost and depreciation.
    Private Shared Function EntrySaved(code As String, assetID As String, faAmt As Integer, depAmt As Integer) As String
        Dim screen = Entered(code, assetID, faAmt, depAmt)
        Dim grid = Session.Find(Of GridView)(screen, "dgvDetail")
        Dim saved = CStr(Query("SELECT CONCAT(LEFT(DocumentID, 2), '/', SysID) FROM GA_tblEntry WHERE MRowID = '" & Session.Find(Of Control)(screen, "txtMRowID").Text & "'").Rows(0)(0)) & ":" & String.Concat(Enumerable.Range(0, grid.RowCount).
            Select(Function(i) " " & grid.GetRowCellValue(i, "AssetID") & " " & CDec(grid.GetRowCellValue(i, "FaAmt")).ToString("0") & " " & CDec(grid.GetRowCellValue(i, "DepAmt")).ToString("0")))
        screen.Close()
        Return saved
    End Function

    Private Shared Function Entered(code As String, assetID As String, faAmt As Integer, depAmt As Integer) As Form
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbBranchID", "CN01")
        Session.Enter(screen, "cmbiData", "1")
        Session.Enter(screen, "txtMemo1", "Thử " & code)
        Dim grid = Session.Find(Of GridView)(screen, "dgvDetail")
        grid.GetType().GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid, {EventArgs.Empty})
        grid.SetRowCellValue(0, "AssetID", assetID)
        grid.SetRowCellValue(0, "FaAmt", faAmt) : grid.SetRowCellValue(0, "DepAmt", depAmt)
        grid.SetRowCellValue(0, "OffFaAcctID", "711") : grid.SetRowCellValue(0, "OffDepAcctID", "711")
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnSave")
        End Using
        Return screen
    End Function

    <Fact>
    Public Sub Adjust_SavesALinePickedByItsAssetCode_AndReloadsIt()
        PlacedCard("TFB1", "TFB-01")
        Assert.Equal("FA/: TFB-01 500000 0", EntrySaved("FA", "TFB-01", 500000, 0))
    End Sub

    <Fact>
    Public Sub AssetBalance_SavesAnOpeningLine_AndReloadsIt()
        PlacedCard("TFB2", "TFB-02")
        Assert.Equal("FA/FB: TFB-02 2400000 400000", EntrySaved("FB", "TFB-02", 2400000, 400000))
    End Sub

    ' FP: the period's run lists each card's share; given an expense account, the lines are saved as one FA voucher marked Dep,
    ' and a second run of the period leaves the card out.
    <Fact>
    Public Sub DepreciationScreen_RunsThePeriod_AndSavesItsLines()
        PlacedCard("TFB3", "TFB-03")
        Voucher("FB", PeriodStart().AddDays(-1), "TFB3", 1200000, 200000, 12, 2)
        Dim screen = Session.Open("FP")
        Session.Enter(screen, "cmbPeriodID", JS_PeriodID)
        Session.Enter(screen, "cmbBranchID", "CN01")
        Session.Press(screen, "btnAdd")
        Dim grid = Session.Find(Of GridView)(screen, "dgvDetail")
        For i = 0 To grid.RowCount - 1
            grid.SetRowCellValue(i, "OffFaAcctID", "711")
        Next
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnSave")
        End Using
        screen.Close()
        Dim saved = Query("SELECT e.SysID, d.DepAmt, d.DepLife, e.MRowID FROM GA_tblEntry e JOIN FA_tblEntryDetail d ON d.MRowID = e.MRowID WHERE d.CardID = 'TFB3' AND e.DocumentDate >= '" & PeriodStart().ToString("yyyy-MM-dd") & "'")
        Assert.Equal("Dep 100000 1", saved.Rows(0)(0) & " " & CDec(saved.Rows(0)(1)).ToString("0") & " " & saved.Rows(0)(2))
        Assert.Equal({"711 100000 0", "2141 0 100000"}, Ledger(CStr(saved.Rows(0)(3))))
        Dim again As New FA_clsAdjust With {.PeriodID = JS_PeriodID, .BranchID = "CN01", .iData = 1}
        again.DetailDep()
        Assert.Empty(again.DetailData.Select("CardID = 'TFB3'"))
    End Sub

    ' FD: a prepaid cost listed in the period gets its allocation account and months on the screen, saves, and comes back with them.
    <Fact>
    Public Sub PreCostList_EditsAListedCost_SavesAndReloadsIt()
        Query("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('642', N'Chi phí quản lý', 7)")
        Query("DELETE FROM FA_tblPreCostList WHERE RowID = 'TFAP2'")
        Query("INSERT INTO FA_tblPreCostList (RowID, BranchID, PeriodID, PreAcctID, AlloAcctID, PreAmt, PreLife, Remark1) VALUES ('TFAP2', 'CN01', '" & JS_PeriodID & "', '242', '', 600000, 0, N'Bảo hiểm')")
        Dim screen = Session.Open("FD")
        Session.Enter(screen, "cmbBranchID", "CN01")
        Session.Press(screen, "btnData")
        Session.Press(screen, "btnEdit")
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        Dim row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "RowID")) = "TFAP2")
        grid.SetRowCellValue(row, "AlloAcctID", "642")
        grid.SetRowCellValue(row, "PreLife", 6)
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnSave")
        End Using
        row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "RowID")) = "TFAP2")
        Assert.Equal("642 6", grid.GetRowCellValue(row, "AlloAcctID") & " " & grid.GetRowCellValue(row, "PreLife"))
        Assert.Equal("642", Query("SELECT AlloAcctID FROM FA_tblPreCostList WHERE RowID = 'TFAP2'").Rows(0)(0))
        screen.Close()
    End Sub

    ' FE: the picker (btnGet) offers each listed cost's month share; the picked lines save on the voucher.
    <Fact>
    Public Sub PreCostAllocation_PicksTheMonthsShare_AndSavesIt()
        AlloEntered("TFAP3", "242").Close()
        Dim saved = Query("SELECT e.TransID, a.AlloAmt FROM FA_tblPreCostAllo a JOIN GA_tblEntry e ON e.MRowID = a.MRowID WHERE a.PreRowID = 'TFAP3'")
        Assert.Equal("FE 100000", saved.Rows(0)(0) & " " & CDec(saved.Rows(0)(1)).ToString("0"))
    End Sub

    Private Shared Function AlloEntered(preRowID As String, preAcctID As String) As Form
        Query("DELETE FROM FA_tblPreCostAllo WHERE PreRowID = '" & preRowID & "'")
        Query("DELETE FROM FA_tblPreCostList WHERE RowID = '" & preRowID & "'")
        Query("INSERT INTO FA_tblPreCostList (RowID, BranchID, PeriodID, PreAcctID, AlloAcctID, PreAmt, PreLife, Remark1) VALUES ('" & preRowID & "', 'CN01', '" & JS_PeriodID & "', '" & preAcctID & "', '642', 1200000, 12, N'Thuê văn phòng')")
        Dim screen = Session.Open("FE")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbBranchID", "CN01")
        Session.Enter(screen, "cmbiData", "1")
        Session.Enter(screen, "txtMemo1", "Phân bổ thử")
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
        Using picker As New Timer With {.Interval = 100}
            AddHandler picker.Tick, Sub()
                                        For Each f In Application.OpenForms.OfType(Of FA_frmPreCostAlloFE)().Where(Function(x) x.Modal).ToArray()
                                            Session.Find(Of GridView)(f, "dgvList").SelectAll()
                                            Session.Press(f, "btnOK")
                                        Next
                                    End Sub
            picker.Start()
            Session.Press(screen, "btnGet")
        End Using
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnSave")
        End Using
        Return screen
    End Function

    ' FA, FB and FE print their voucher as a journal voucher (GJ1 over GA_prtEntry1): the lines that the save wrote from the voucher's
    ' own lines, the asset's cost account (or the allocation account) with the amount entered.
    <Theory>
    <InlineData("FA", "2113", "500000")>
    <InlineData("FB", "2141", "400000")>
    <InlineData("FE", "2428", "100000")>
    Public Sub Voucher_PrintsItsJournalLinesIntoThePreview(code As String, account As String, amount As String)
        PlacedCard("TFB9", "TFB-09")
        Dim screen = If(code = "FE", AlloEntered("TFAP9", "2428"), Entered(code, "TFB-09", 500000, 400000))
        Dim number = CStr(Query("SELECT DocumentID FROM GA_tblEntry WHERE MRowID = '" & Session.Find(Of Control)(screen, "txtMRowID").Text & "'").Rows(0)(0))
        Session.Press(screen, "btnPrint")
        Dim preview = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last()
        Assert.Equal("GJ1", preview.ParaFR.ReportID)
        Assert.Single(Session.Printed(preview), Function(l) l.StartsWith(number & " ") AndAlso l.Contains(" " & account & " ") AndAlso l.Replace(",", "").Contains(" " & amount))
        screen.Close()
    End Sub

    ' FC: the period's run lists each listed cost's month share and saves them as one FE voucher marked FC.
    <Fact>
    Public Sub PreCostCalc_RunsThePeriod_AndSavesTheShares()
        Query("DELETE FROM FA_tblPreCostAllo WHERE PreRowID = 'TFAP4'")
        Query("DELETE FROM FA_tblPreCostList WHERE RowID = 'TFAP4'")
        Query("INSERT INTO FA_tblPreCostList (RowID, BranchID, PeriodID, PreAcctID, AlloAcctID, PreAmt, PreLife, Remark1) VALUES ('TFAP4', 'CN01', '" & JS_PeriodID & "', '242', '642', 900000, 3, N'Công cụ')")
        Dim screen = Session.Open("FC")
        Session.Enter(screen, "cmbPeriodID", JS_PeriodID)
        Session.Enter(screen, "cmbBranchID", "CN01")
        Session.Enter(screen, "cmbiData", "1")
        Session.Enter(screen, "txtMemo1", "Phân bổ tháng")
        Session.Press(screen, "btnAdd")
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnSave")
        End Using
        screen.Close()
        Dim saved = Query("SELECT e.TransID, e.SysID, a.AlloAmt FROM FA_tblPreCostAllo a JOIN GA_tblEntry e ON e.MRowID = a.MRowID WHERE a.PreRowID = 'TFAP4'")
        Assert.Equal("FE FC 300000", saved.Rows(0)(0) & " " & saved.Rows(0)(1) & " " & CDec(saved.Rows(0)(2)).ToString("0"))
    End Sub

    ' The rows a sale (FS) or return (FT) of an asset needs: a customer and a vendor whose currency (VND, rate 1), payment term and
    ' debt account the screen copies onto the voucher, a salesman, an output and an input VAT and the accounts of the voucher.
    Private Shared Sub SaleRows()
        Query("INSERT IGNORE INTO CL_tblForgList (ForgID, ForgName, FixedRate) VALUES ('VND', N'Đồng', 1)")
        Query("INSERT IGNORE INTO CL_tblPaymentList (PaymentID, PaymentName1) VALUES ('TFAPAY', N'Tiền mặt thử')")
        Query("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('131', N'Phải thu', 3), ('33311', N'Thuế ra', 4), ('811', N'Chi phí khác', 7), ('7111', N'Thu thanh lý', 6), " &
              "('331', N'Phải trả', 3), ('33331', N'Thuế nhập khẩu', 4), ('333121', N'Thuế GTGT nhập', 4), ('33321', N'Thuế TTĐB', 4)")
        Query("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsCustomer, IsEmployee, PaymentID, OrglID, DebtRecAcctID) VALUES ('TFAKH', N'Khách thử', 1, 0, 'TFAPAY', 'VND', '131'), ('TFANV', N'Nhân viên thử', 0, 1, '', 'VND', '')")
        Query("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsVendor, PaymentID, OrglID, DebtPayAcctID) VALUES ('TFANCC', N'Nhà cung cấp thử', 1, 'TFAPAY', 'VND', '331')")
        Query("INSERT IGNORE INTO CL_tblVatList (VatID, VatName1, VatPer, IsOutput) VALUES ('TFA10', N'VAT 10% thử', 10, 1), ('TFA10I', N'VAT vào 10% thử', 10, 0)")
    End Sub

    ' FS with a sale entered: the customer (which fills the debtor, its currency, rate, payment term and debt account), a line of
    ' the card sold at 1,000,000 with 10% VAT, its cost 3,000,000 and depreciation 1,000,000, saved.
    Private Shared Function SaleSaved(card As String, assetID As String) As Form
        SaleRows()
        PlacedCard(card, assetID)
        Dim screen = Session.Open("FS")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbBranchID", "CN01")
        Session.Enter(screen, "cmbiData", "1")
        Session.Enter(screen, "cmbObjectID", "TFAKH")
        Session.Enter(screen, "cmbStaffID", "TFANV")
        Session.Enter(screen, "cmbVatAcctID", "33311")
        Session.Enter(screen, "txtMemo1", "Bán thử")
        Dim grid = Session.Find(Of GridView)(screen, "dgvDetail")
        grid.GetType().GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid, {EventArgs.Empty})
        grid.SetRowCellValue(0, "AssetID", assetID)
        grid.SetRowCellValue(0, "InvQty", 1) : grid.SetRowCellValue(0, "SellUnit", 1000000) : grid.SetRowCellValue(0, "VatID", "TFA10")
        grid.SetRowCellValue(0, "OffAcctID", "811") : grid.SetRowCellValue(0, "SaleAcctID", "7111")
        grid.SetRowCellValue(0, "FaAmt", 3000000) : grid.SetRowCellValue(0, "DepAmt", 1000000)
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnSave")
        End Using
        Return screen
    End Function

    ' FS: a customer entered fills the debtor, its currency and rate, payment term and debt account; a line of the card sold at
    ' 1,000,000 with 10% VAT saves, and the screen reloads the voucher with its customer, rate and line. Its receivable is on the
    ' voucher's own debt document: DM16 (receivables by document) lists it and a CR's debt picker offers it for the customer.
    <Fact>
    Public Sub Liquidation_SellsAnAssetToACustomer_SavesAndReloads()
        Dim screen = SaleSaved("TFS1", "TFS-01")
        Dim grid = Session.Find(Of GridView)(screen, "dgvDetail")
        ' Its journal: the depreciation and what is left against the cost, the customer against the sale and its VAT.
        Dim id = Session.Find(Of Control)(screen, "txtMRowID").Text
        Assert.Equal({"2141 1000000 0", "811 2000000 0", "2113 0 3000000", "131 1100000 0", "7111 0 1000000", "33311 0 100000"}, Ledger(id))
        Dim saved = Query("SELECT CONCAT(LEFT(e.DocumentID, 2), ' ', e.ObjectID, ' ', f.DebtObjID, ' ', f.DebtAcctID, ' ', e.OrglID, ' ', ROUND(e.OrglRate)) FROM GA_tblEntry e JOIN FA_tblEntry f ON f.MRowID = e.MRowID WHERE e.MRowID = '" & id & "'")
        Assert.Equal("FS TFAKH TFAKH 131 VND 1: TFS-01 1000000 1100000", saved.Rows(0)(0) & ":" & String.Concat(Enumerable.Range(0, grid.RowCount).
            Select(Function(i) " " & grid.GetRowCellValue(i, "AssetID") & " " & CDec(grid.GetRowCellValue(i, "BaseAmt")).ToString("0") & " " & CDec(grid.GetRowCellValue(i, "BaseAmtAftVat")).ToString("0"))))
        screen.Close()
        ' FA54 lists the sale with the cost and depreciation it takes off, and what was left of the asset.
        Dim sold = Query("CALL FA_rptLiquidation('', '2000-01-01', '2099-12-31', '', 'TFS-01', 0, 0, 1, '')")
        Assert.Equal("3000000 1000000 2000000 1000000", String.Join(" ", {"FaAmt", "DepAmt", "GrossAmt", "BaseAmtBefVat"}.Select(Function(c) CDec(sold.Rows(0)(c)).ToString("0"))))
        Dim number = CStr(Query("SELECT DocumentID FROM GA_tblEntry WHERE MRowID = '" & id & "'").Rows(0)(0))
        Dim report = Session.Open("DM16")
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(report, "AP_PeriodDate1").Date1 = #1/1/2000#
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(report, "AP_PeriodDate1").Date2 = #12/31/2099#
        Session.Find(Of Welvotro.AP.AP_ucPrintListed)(report, "AP_AcctListed1").Text = "131"
        Session.Press(report, "btnGrid")
        Dim debts = Session.Find(Of GridView)(report, "dgbGrid")
        Assert.Contains(number & " TFAKH 1100000.0000", Enumerable.Range(0, debts.RowCount).Select(Function(i) String.Join(" ", {"RefID", "ObjectID", "BaseDebC"}.Select(Function(c) debts.GetRowCellValue(i, c).ToString()))))
        report.Close()
        Dim picker As New Welvotro.AP.AP_clsDebtBal With {.TransID = "CR", .BranchID = "CN01", .iData = 1, .DebtObjID = "TFAKH", .DebtAcctID = "%"}
        picker.DataCalc2()
        picker.DataLoad()
        Assert.Single(picker.ListData.Select("DebtID = '" & id & "'"))
    End Sub

    ' FS (and FN) with a voucher saved opens on it, and Add starts a second one that saves beside it.
    <Fact>
    Public Sub Liquidation_AddsASecondSaleOnTheOneSaved()
        SaleSaved("TFS2", "TFS-02").Close()
        SaleSaved("TFS3", "TFS-03").Close()
        WithVendor("FN", "TFN-02").Close()
        WithVendor("FN", "TFN-03").Close()
        Assert.Equal("FN TTFN02 FN TTFN03 FS TFS2 FS TFS3", String.Join(" ", Query("SELECT CONCAT(e.TransID, ' ', d.CardID) FROM FA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID " &
            "WHERE d.CardID IN ('TFS2', 'TFS3', 'TTFN02', 'TTFN03') ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
    End Sub

    ' FT or FN with a vendor entered (which fills the debtor, its currency, rate, payment term and payable account) and a line of the
    ' card at 2,000,000 with 10% input VAT, saved.
    Private Shared Function WithVendor(code As String, assetID As String) As Form
        SaleRows()
        PlacedCard("T" & assetID.Replace("-", ""), assetID)
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbBranchID", "CN01")
        Session.Enter(screen, "cmbiData", "1")
        Session.Enter(screen, "cmbObjectID", "TFANCC")
        Session.Enter(screen, "cmbStaffID", "TFANV")
        For Each acct In {"cmbVatAcctID 33311", "cmbTaxImpAcctID 33331", "cmbVatImpAcctID 333121", "cmbEcsAcctID 33321"}
            Session.Enter(screen, acct.Split(" "c)(0), acct.Split(" "c)(1))
        Next
        Session.Enter(screen, "txtMemo1", "Thử " & code)
        Dim grid = Session.Find(Of GridView)(screen, "dgvDetail")
        grid.GetType().GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid, {EventArgs.Empty})
        grid.SetRowCellValue(0, "AssetID", assetID)
        grid.SetRowCellValue(0, "InvQty", 1) : grid.SetRowCellValue(0, "CostUnit", 2000000) : grid.SetRowCellValue(0, "VatID", "TFA10I")
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnSave")
        End Using
        Return screen
    End Function

    ' FT: the voucher saves, and the screen reloads it with its line.
    <Fact>
    Public Sub Return_SendsAnAssetBackToItsVendor_SavesAndReloads()
        Dim screen = WithVendor("FT", "TFT-01")
        Dim grid = Session.Find(Of GridView)(screen, "dgvDetail")
        ' Its journal: a purchase the other way round, the vendor against the asset's cost and the VAT.
        Assert.Equal({"2113 0 2000000", "33311 0 200000", "331 2200000 0"}, Ledger(Session.Find(Of Control)(screen, "txtMRowID").Text))
        Dim saved = Query("SELECT CONCAT(LEFT(e.DocumentID, 2), ' ', e.ObjectID, ' ', f.DebtAcctID, ' ', e.OrglID, ' ', ROUND(e.OrglRate)) FROM GA_tblEntry e JOIN FA_tblEntry f ON f.MRowID = e.MRowID WHERE e.MRowID = '" & Session.Find(Of Control)(screen, "txtMRowID").Text & "'")
        Assert.Equal("FT TFANCC 331 VND 1: TFT-01 2000000 2200000", saved.Rows(0)(0) & ":" & String.Concat(Enumerable.Range(0, grid.RowCount).
            Select(Function(i) " " & grid.GetRowCellValue(i, "AssetID") & " " & CDec(grid.GetRowCellValue(i, "BaseAmt")).ToString("0") & " " & CDec(grid.GetRowCellValue(i, "BaseAmtAftVat")).ToString("0"))))
        screen.Close()
    End Sub

    ' FT: a voucher whose grid holds only the blank entry line (made by a click on the empty grid) is not saved.
    <Fact>
    Public Sub Return_WithOnlyTheBlankLine_IsNotSaved()
        SaleRows()
        Dim screen = Session.Open("FT")
        Session.Press(screen, "btnAdd")
        For Each v In {"cmbBranchID CN01", "cmbiData 1", "cmbObjectID TFANCC", "cmbStaffID TFANV", "cmbVatAcctID 33311", "cmbTaxImpAcctID 33331", "cmbVatImpAcctID 333121", "cmbEcsAcctID 33321", "txtMemo1 Trống"}
            Session.Enter(screen, v.Split(" "c)(0), v.Split(" "c)(1))
        Next
        Dim grid = Session.Find(Of GridView)(screen, "dgvDetail")
        grid.GetType().GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid, {EventArgs.Empty})
        Assert.Equal(1, grid.RowCount)
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal(0, Query("SELECT 1 FROM GA_tblEntry WHERE TransID = 'FT' AND Memo1 = N'Trống'").Rows.Count)
        screen.Close()
    End Sub

    ' Each voucher screen: a new voucher undone on an empty list leaves the screen empty.
    <Theory>
    <InlineData("FN")>
    <InlineData("FA")>
    <InlineData("FE")>
    Public Sub Voucher_AddUndoneOnAnEmptyList_LeavesItEmpty(code As String)
        SaleRows()
        Dim screen = Session.Open(code)
        Dim findBar = Session.Find(Of JS_FindBar)(screen, "JS_FindBar1")
        findBar.Except &= " AND (1=0)"
        findBar.Find()
        Session.Press(screen, "btnAdd")
        Using Session.Answer(DialogResult.Yes)
            Session.Press(screen, "btnUndo")
        End Using
        Assert.Equal(0, CInt(CType(screen, JS_Form).iStatus))
        screen.Close()
    End Sub

    ' FN on credit: its payable (2,200,000 on 331) is on the voucher's own debt document, so DM36 (payables by document) lists it.
    <Fact>
    Public Sub Purchase_OnCredit_ShowsInThePayablesByDocument()
        Dim screen = WithVendor("FN", "TFN-01")
        Dim number = CStr(Query("SELECT DocumentID FROM GA_tblEntry WHERE MRowID = '" & Session.Find(Of Control)(screen, "txtMRowID").Text & "'").Rows(0)(0))
        screen.Close()
        Dim report = Session.Open("DM36")
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(report, "AP_PeriodDate1").Date1 = #1/1/2000#
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(report, "AP_PeriodDate1").Date2 = #12/31/2099#
        Session.Find(Of Welvotro.AP.AP_ucPrintListed)(report, "AP_AcctListed1").Text = "331"
        Session.Press(report, "btnGrid")
        Dim grid = Session.Find(Of GridView)(report, "dgbGrid")
        Assert.Contains(number & " TFANCC 2200000.0000", Enumerable.Range(0, grid.RowCount).Select(Function(i) String.Join(" ", {"RefID", "ObjectID", "BaseCrdC"}.Select(Function(c) grid.GetRowCellValue(i, c).ToString()))))
        report.Close()
    End Sub

    ' A report whose saved layout has no columns opens, and its grid takes the columns of the data.
    <Theory>
    <InlineData("FA51")>
    <InlineData("FA52")>
    <InlineData("FA53")>
    <InlineData("FA54")>
    <InlineData("FA55")>
    <InlineData("FA71")>
    Public Sub Reports_WithoutSavedColumnsShowTheDatasColumns(code As String)
        Session.GridWithoutSavedColumns(code, Sub(grid) Assert.True(grid.Columns.Count > 0))
    End Sub
End Class
