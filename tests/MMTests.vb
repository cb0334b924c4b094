' Drives the manufacturing module's screens, document classes and stored procedures against the
' shared database: each test writes fixture rows with Exec, works through a screen via Session or
' directly through a class such as MM_clsProduct, and reads results back with Rows or a grid's
' cells. The fixtures build on each other: Items resets the product and material, Norm adds the
' product's approved norm, OrderReceived an order with an issue and a receipt, Machines a machine
' category with output and a plan line, and ReceiptOrder an approved order that EnterReceipt
' receives from. OnDialog answers a modal dialog from a timer while the call that opened it is
' blocked, rethrowing any failure afterwards, and Member reaches a screen's non-public members by
' reflection.
Imports DevExpress.XtraGrid.Views.Grid

' MM's production screens as the user drives them: the norm MN (a product's materials), the norm margins MNR, the stock check
' MEQ, the clearing of an order's materials MOC, the data check MM91, the wage prices in the norms MNJ, the production follow-up
' MM80; a move's and a receipt's rules, the norm's copies and levels.
<Collection("Program")>
Public Class MMTests
    ''' <summary>
    ''' Item IDs of the test product and material; rows whose keys start with T38 belong to these
    ''' tests and are replaced or deleted as each test starts or ends.
    ''' </summary>
    Private Const Product = "T38P", Material = "T38M"

    ''' <summary>
    ''' Runs a statement for its effect on the same JS_SVR command object the screens use, after
    ''' clearing the parameters a previous call left.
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
    ''' Each result row becomes its values joined by '|' in column order, so expected rows read like
    ''' 'SX|T38M|2.500000'; decimals keep the scale the database returns, six places for norm
    ''' quantities and four for most amounts.
    ''' </summary>
    Private Shared Function Rows(sql As String) As String()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Return .ReturnDataTable().Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) CStr(v)))).ToArray()
        End With
    End Function

    ''' <summary>
    ''' A public or non-public instance property is looked for first on the object's run-time type,
    ''' then a field of that name; if neither exists GetField returns Nothing and the call fails
    ''' with a NullReferenceException.
    ''' </summary>
    Private Shared Function Member(target As Object, name As String) As Object
        Dim f = target.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
        If f IsNot Nothing Then Return f.GetValue(target)
        Return target.GetType().GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).GetValue(target)
    End Function

    ' A product made here (iItem 7) and its material, in unit CAI; their norms cleared.
    Private Shared Sub Items()
        ' REPLACE deletes and re-inserts the two items, so columns other tests set on them
        ' (Factor3, StageID, ItemPlanID, ItemGrpID) go back to their defaults; INSERT IGNORE
        ' leaves an existing CAI unit alone.
        Exec("INSERT IGNORE INTO CL_tblItemUM (UMID, UMName1) VALUES ('CAI', 'Cái')")
        Exec("REPLACE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, Factor, Factor1, iItem) VALUES ('" & Product & "', 'Áo thử', 'CAI', 'CAI', 1, 1, 7), ('" & Material & "', 'Vải thử', 'CAI', 'CAI', 1, 1, 2)")
        ' Norm lines are removed before the norm headers, since the line deletes find their rows
        ' through the headers still present.
        For Each t In {"MM_tblNormM", "MM_tblNormS", "MM_tblNormJ"}
            Exec("DELETE FROM " & t & " WHERE MRowID IN (SELECT n.MRowID FROM MM_tblNorm n WHERE n.FItemID IN ('" & Product & "', '" & Material & "'))")
        Next
        Exec("DELETE FROM MM_tblNorm WHERE FItemID IN ('" & Product & "', '" & Material & "')")
        ' The item and unit caches are cleared, so screens opened next read the items as just
        ' written.
        JS_dtItem = Nothing : JS_dtUnit = Nothing
    End Sub

    ' The product's norm: 2.5 of the material a unit with 10 % loss, and 5 % of the product back as scrap of the material.
    Private Shared Sub Norm()
        ' Items runs first, so T38N1 becomes the product's one norm: version SX, iApp 3, 2.5 of
        ' the material at 10 % loss (2.75 a unit), and a scrap line of the material at 5 %.
        Items()
        Exec("INSERT INTO MM_tblNorm (MRowID, FItemID, VerID, VerDate1, iApp) VALUES ('T38N1', '" & Product & "', 'SX', CURDATE(), 3)")
        Exec("INSERT INTO MM_tblNormM (RowID, MRowID, MItemID, QtyUM1, LossPer) VALUES ('T38N1M', 'T38N1', '" & Material & "', 2.5, 10)")
        Exec("INSERT INTO MM_tblNormS (RowID, MRowID, SItemID, ScrapPer) VALUES ('T38N1S', 'T38N1', '" & Material & "', 5)")
    End Sub

    <Fact>
    Public Sub Norm_SavesAProductsMaterialsAndTheyComeBackOnReopen()
        Items()
        Dim screen = Session.Open("MN")
        Dim list = Session.Find(Of DevExpress.XtraGrid.Views.BandedGrid.BandedGridView)(screen, "dgbList")
        ' Single picks the product's row in the banded list and fails if the product shows more
        ' than once.
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "FItemID")) = Product)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList")
        ' The item page is selected and events run, so the focused product's details load before
        ' Add.
        tabs.SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageItem")
        Application.DoEvents()
        Session.Press(screen, "btnAdd")
        ' The material lines class behind the screen is reached through its DetailM member;
        ' DataNewRow gives the grid a first row to fill.
        Dim lines = CType(Member(screen, "DetailM"), MM.MM_clsNormM)
        lines.DataNewRow()
        Dim grid = Session.Find(Of GridView)(screen, "dgvItemM")
        grid.SetRowCellValue(0, "MItemID", Material)
        grid.SetRowCellValue(0, "QtyUM1", 2.5D)
        ' The dialog the save shows afterwards is answered Cancel so the press returns.
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        ' One joined row means the product has this new norm alone: version SX with 2.5 of the
        ' material.
        Assert.Equal({"SX|" & Material & "|2.500000"}, Rows("SELECT n.VerID, m.MItemID, m.QtyUM1 FROM MM_tblNorm n JOIN MM_tblNormM m ON m.MRowID = n.MRowID WHERE n.FItemID = '" & Product & "'"))

        Dim reopened = Session.Open("MN")
        Dim list2 = Session.Find(Of DevExpress.XtraGrid.Views.BandedGrid.BandedGridView)(reopened, "dgbList")
        ' A freshly opened MN lists the product under version SX, so the norm is read back from
        ' the database, not from the first screen's memory.
        Assert.Contains(Enumerable.Range(0, list2.RowCount), Function(i) CStr(list2.GetRowCellValue(i, "FItemID")) = Product AndAlso CStr(list2.GetRowCellValue(i, "VerID")) = "SX")
    End Sub

    <Fact>
    Public Sub Margin_SavesAGroupsMarginOverTheNormAndItComesBackOnReopen()
        Exec("INSERT IGNORE INTO CL_tblItemGrp (ItemGrpID, ItemGrpName1) VALUES ('T38G', 'Nhóm thử')")
        ' The group's margin row is removed, so the value below is the one this save wrote.
        Exec("DELETE FROM MM_tblMargin WHERE ItemGrpID = 'T38G'")
        Dim screen = Session.Open("MNR")
        Session.Press(screen, "btnEdit")
        ' The grid is edited in place after Edit; the group's row is found by its ItemGrpID.
        Dim grid = Session.Find(Of GridView)(screen, "dgbList")
        Dim row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "ItemGrpID")) = "T38G")
        grid.SetRowCellValue(row, "OverMF", 5D)
        Session.Press(screen, "btnSave")
        ' Stored with four decimals as 5.0000.
        Assert.Equal({"5.0000"}, Rows("SELECT OverMF FROM MM_tblMargin WHERE ItemGrpID = 'T38G'"))

        Dim grid2 = Session.Find(Of GridView)(Session.Open("MNR"), "dgbList")
        ' A fresh MNR reads 5 back for the group.
        Assert.Equal(5D, CDec(grid2.GetRowCellValue(Enumerable.Range(0, grid2.RowCount).Single(Function(i) CStr(grid2.GetRowCellValue(i, "ItemGrpID")) = "T38G"), "OverMF")))
    End Sub

    ' A move takes a material out of an order only up to what the order holds: issued to it less what other moves took out.
    <Fact>
    Public Sub Move_RefusesToTakeMoreOfAMaterialOutOfAnOrderThanItHolds()
        Items()
        ' Earlier runs' issue line, staged move lines and both orders are removed before being
        ' written again.
        Exec("DELETE FROM IM_tblEntryItem WHERE RowID = 'T38I1'")
        Exec("DELETE FROM MM_tmpMoveM WHERE SessionID LIKE 'T38S%'")
        Exec("DELETE FROM MM_tblOrder WHERE MRowID IN ('T38O1', 'T38O2')")
        Exec("INSERT INTO MM_tblOrder (MRowID, OrderID, OrderDate, TransID) VALUES ('T38O1', 'T38O-1', CURDATE(), 'MO'), ('T38O2', 'T38O-2', CURDATE(), 'MO')")
        ' 10 of the material issued to order T38O1 (IsInput 0), which is all that order holds,
        ' since no other move takes from it.
        Exec("INSERT INTO IM_tblEntryItem (RowID, MRowID, MOMRowID, ItemID, QtyUM1, IsInput) VALUES ('T38I1', 'T38E1', 'T38O1', '" & Material & "', 10, 0)")
        ' A move document with an empty list and one new header, so IsOver1 has a document to
        ' check against.
        Dim move As New MM.MM_clsMove With {.Trans = New JS_clsTrans With {.TransID = "MM"}}
        move.ListLoad(" WHERE 1 = 0")
        move.ListAdd()
        ' Two staged moves from T38O1 to T38O2: 4 fits within the 10 held and is not over; 12 is 2
        ' more than held and is.
        For Each c In {New With {.S = "T38S1", .Qty = 4D, .Over = False}, New With {.S = "T38S2", .Qty = 12D, .Over = True}}
            Exec("INSERT INTO MM_tmpMoveM (SessionID, RowID, MOMRowID1, MOMRowID2, MItemID, QtyUM1) VALUES ('" & c.S & "', 'R1', 'T38O1', 'T38O2', '" & Material & "', " & c.Qty & ")")
            ' Each case has its own SessionID so IsOver1 reads that case's staged line alone.
            move.SessionID = c.S
            Using Session.Answer(DialogResult.Cancel)
                ' Any message IsOver1 shows is answered Cancel while the result is compared.
                Assert.Equal(c.Over, move.IsOver1())
            End Using
        Next
    End Sub

    ' MEQ: what 5 units take by the norm (2.75 each with the loss) against the material's stock of 10: 3.75 short, 3 units made whole.
    <Fact>
    Public Sub Equation_ShowsWhatTheNormTakesAgainstTheStock()
        Norm()
        ' Other stock lines of the material are removed, so its balance is exactly the 10 received
        ' on the next line.
        Exec("DELETE FROM IM_tblEntryItem WHERE ItemID = '" & Material & "'")
        Exec("INSERT INTO IM_tblEntryItem (RowID, MRowID, ItemID, QtyUM1, IsInput) VALUES ('T38I2', 'T38E2', '" & Material & "', 10, 1)")
        Dim screen = Session.Open("MEQ")
        Session.Enter(screen, "txtItemID", Product)
        Session.Enter(screen, "cmbVerID", "SX")
        ' Product, version SX and 5 units typed as the user does; Print works the table out.
        Session.Enter(screen, "nudQtyUM1", 5D)
        Session.Press(screen, "btnPrint")
        Dim grid = Session.Find(Of GridView)(screen, "dgvDetail")
        Assert.Equal(1, grid.RowCount)
        ' 5 × 2.75 = 13.75 needed, 10 in stock, 13.75 - 10 = 3.75 lacking, and 10 / 2.75 = 3.6
        ' products, 3 whole.
        Assert.Equal({13.75D, 10D, 3.75D, 3D}, {"QtyUM1RQ", "QtyUM1ST", "QtyUM1LK", "QtyFItem"}.Select(Function(c) CDec(grid.GetRowCellValue(0, c))))
    End Sub

    ' MOC: an order holds what was issued to it less what its receipts used (10 - 4); the clearing saves that as an IE voucher on the
    ' order, and the order holds nothing after it: MM82 shows the 10 issued, the 6 cleared taken back and nothing held, MM83 no row,
    ' MM44 the 10 issued.
    <Fact>
    Public Sub MaterialClear_SavesAnOrdersLeftoverAsAVoucherAndTheOrderHoldsNoMore()
        Items()
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1) VALUES ('T38V', 'Xưởng thử')")
        Exec("INSERT IGNORE INTO CL_tblItemIEMode (IEModeID, IEModeName1, iIEMode, TransID) VALUES ('T38X', 'Vét thử', 2, 'IE')")
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1) VALUES ('621T38', 'Chi phí nguyên liệu thử')")
        ' Lines and entries left by earlier runs on order T38O3 are removed; the order and its
        ' product line are then written with REPLACE.
        Exec("DELETE FROM IM_tblEntryItem WHERE MOMRowID = 'T38O3'")
        Exec("DELETE FROM MM_tblProductM WHERE MOMRowID = 'T38O3'")
        Exec("DELETE FROM GA_tblEntry WHERE MRowID IN ('T38E3', 'T38E4')")
        ' Order T38O-3 of workshop T38V in the current branch, with a product line of 10.
        Exec("REPLACE INTO MM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID) VALUES ('T38O3', 'T38O-3', CURDATE(), 'T38V', '" & JS_BranchID & "', 'MO')")
        Exec("REPLACE INTO MM_tblOrderF (RowID, MRowID, FItemID, QtyUM1) VALUES ('T38F3', 'T38O3', '" & Product & "', 10)")
        ' Entry T38E3 is an issue (ME) and T38E4 a receipt (MF); the issue puts 10 of the material
        ' on the order from store K1 and the receipt uses 4.
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID) VALUES ('T38E3', 'T38E-3', CURDATE(), 'ME'), ('T38E4', 'T38E-4', CURDATE(), 'MF')")
        Exec("INSERT INTO IM_tblEntryItem (RowID, MRowID, MOMRowID, ItemID, StoreID, QtyUM1, IsInput) VALUES ('T38I3', 'T38E3', 'T38O3', '" & Material & "', 'K1', 10, 0)")
        Exec("INSERT INTO MM_tblProductM (RowID, MRowID, MOMRowID, MItemID, StoreID, QtyUM1) VALUES ('T38U4', 'T38E4', 'T38O3', '" & Material & "', 'K1', 4)")
        Dim screen = Session.Open("MOC")
        ' The clearing mode T38X and the order number are typed; the question Add asks is answered
        ' No.
        Session.Enter(screen, "cmbIEModeID", "T38X")
        Session.Enter(screen, "txtMOID", "T38O-3")
        Using Session.Answer(DialogResult.No)
            Session.Press(screen, "btnAdd")
        End Using
        Dim grid = Session.Find(Of GridView)(screen, "dgvDetail")
        ' The order's leftover, 10 - 4 = 6, comes in as the voucher's line.
        Assert.Equal(6D, CDec(grid.GetRowCellValue(0, "QtyUM1")))
        ' The offset account is set before saving, as the line needs one.
        grid.SetRowCellValue(0, "OffAcctID", "621T38")
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnSave")
        End Using
        ' The saved voucher is an IE entry with SysID MOC carrying the 6.
        Assert.Equal({"IE|MOC|6.0000"}, Rows("SELECT e.TransID, e.SysID, i.QtyUM1 FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID WHERE i.MOMRowID = 'T38O3' AND e.SysID = 'MOC'"))
        ' MM_spMaterialClear_Get then finds nothing left to clear on the order.
        Assert.Empty(Rows("CALL MM_spMaterialClear_Get('T38O-3', CURDATE())"))
        For Each code In {"MM82", "MM83", "MM44"}
            Dim report = Session.Open(code)
            ' Each report runs as a grid for today; held is the list of its rows for order T38O-3.
            Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(report, "AP_PeriodDate1").Date1 = Today
            Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(report, "AP_PeriodDate1").Date2 = Today
            Session.Press(report, "btnGrid")
            Dim rows = Session.Find(Of GridView)(report, "dgbGrid")
            Dim held = Enumerable.Range(0, rows.RowCount).Where(Function(i) CStr(rows.GetRowCellValue(i, "MOID")) = "T38O-3")
            Select Case code
                Case "MM83" : Assert.Empty(held)
                Case "MM44" : Assert.Equal(10D, held.Sum(Function(i) CDec(rows.GetRowCellValue(i, "QtyUM1"))))
                ' MM82's four quantities are printed with 0.## so 10.0000 reads 10 and 0.0000
                ' reads 0: 10 issued, 6 cleared, 4 used, 0 held.
                Case Else : Assert.Equal({"10 6 4 0"}, held.Select(Function(i) String.Join(" ", {"QtyUM1ME", "QtyUM1MI", "QtyUM1MF", "QtyUM1MD"}.Select(Function(c) CDec(rows.GetRowCellValue(i, c)).ToString("0.##")))))
            End Select
        Next
        ' The product line is removed; the other rows are deleted at the start of the next run.
        Exec("DELETE FROM MM_tblOrderF WHERE RowID = 'T38F3'")
    End Sub

    ' A receipt's materials are its products' quantity times their norm's materials with the loss (4 x 2.5 x 1.1), from the store
    ' given; its scrap is the norm's share of the products (5 % of 4).
    <Fact>
    Public Sub Receipt_TakesMaterialsAndScrapByTheProductsNorm()
        Norm()
        ' A receipt (MF) class on a fresh session with an empty list, with no screen involved.
        Dim receipt As New MM.MM_clsProduct With {.Trans = New JS_clsTrans With {.TransID = "MF"}, .SessionID = JS_NewID()}
        receipt.ListLoad(" WHERE 1 = 0")
        receipt.ItemFLoad(False)
        Dim line = receipt.ItemFData.NewRow()
        ' One product line of 4, not scrap, with iItem 7 as the product carries.
        line("FItemID") = Product : line("QtyUM1") = 4D : line("IsScrap") = False : line("iItem") = 7
        receipt.ItemFData.Rows.Add(line)
        ' ItemFSave stores the product line before ItemMCalc and ItemSCalc work from it.
        Assert.True(receipt.ItemFSave())
        receipt.ItemMCalc("K1")
        ' One material line: 4 × 2.5 × 1.1 = 11, in the store K1 passed to ItemMCalc.
        Assert.Equal({Material & "|11.0000|K1"}, receipt.ItemMData.Rows.Cast(Of DataRow).Select(Function(r) r("MItemID") & "|" & CDec(r("QtyUM1")).ToString("0.0000") & "|" & r("StoreID")))
        receipt.ItemSCalc()
        ' ItemSCalc adds the scrap as a second product line of the material, flagged IsScrap, next
        ' to the product's own line of 4.
        Assert.Equal({Product & "|False|4.0000", Material & "|True|0.2000"}, receipt.ItemFData.Rows.Cast(Of DataRow).Select(Function(r) r("FItemID") & "|" & CStr(r("IsScrap")) & "|" & CDec(r("QtyUM1")).ToString("0.0000")))
    End Sub

    ' Does work on the dialog that open shows, then closes it.
    Private Shared Sub OnDialog(Of T As Form)(open As Action, work As Action(Of T))
        ' An exception from work is kept here and thrown after open returns, so a failed assertion
        ' ends the test from its own call rather than inside the dialog's loop.
        Dim failed As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Any visible form of type T is taken, modal or not, unlike
                                   ' WhenShown.
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                   If f Is Nothing Then Return
                                   ' Stopped before work so the work runs once.
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                   End Try
                                   ' If work left the dialog open, Cancel closes it so open can
                                   ' return.
                                   If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                               End Sub
        timer.Start()
        ' open blocks while the modal dialog it shows is up, and the timer's ticks run inside that
        ' dialog's loop.
        open()
        ' Disposed after open, which also covers the case where no dialog ever showed.
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    ' MM91: a voucher dated before the order it serves is listed; the repair moves the order's date back to it, and the list is empty.
    <Fact>
    Public Sub DataCheck_ListsAVoucherDatedBeforeItsOrderAndTheRepairMovesTheOrdersDate()
        Dim screen = Session.Open("MM91")
        Dim period = Session.Find(Of AP.AP_PeriodDate)(screen, "AP_PeriodDate1")
        ' The screen's default period supplies the dates: the order is dated at its end and the
        ' voucher at its start, so the voucher comes before its order.
        Dim d1 = period.Date1.ToString("yyyy-MM-dd"), d2 = period.Date2.ToString("yyyy-MM-dd")
        Exec("DELETE FROM IM_tblEntryItem WHERE RowID = 'T38I5'")
        Exec("DELETE FROM GA_tblEntry WHERE MRowID = 'T38E5'")
        Exec("REPLACE INTO MM_tblOrder (MRowID, OrderID, OrderDate, TransID) VALUES ('T38O5', 'T38O-5', '" & d2 & "', 'MO')")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID) VALUES ('T38E5', 'T38E-5', '" & d1 & "', 'ME')")
        Exec("INSERT INTO IM_tblEntryItem (RowID, MRowID, MOMRowID, ItemID, QtyUM1) VALUES ('T38I5', 'T38E5', 'T38O5', '" & Material & "', 1)")
        ' btnOK runs the check over the period.
        Session.Press(screen, "btnOK")
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        ' The voucher and its order appear as one row.
        Assert.Contains(Enumerable.Range(0, grid.RowCount), Function(i) CStr(grid.GetRowCellValue(i, "DocumentID")) = "T38E-5" AndAlso CStr(grid.GetRowCellValue(i, "OrderID")) = "T38O-5")
        ' Repair moves the order's date, after which the same grid is empty.
        Session.Press(screen, "btnRepair")
        Assert.Equal(0, grid.RowCount)
        ' The order now carries the voucher's date, the period's first day.
        Assert.Equal({d1}, Rows("SELECT DATE_FORMAT(OrderDate, '%Y-%m-%d') FROM MM_tblOrder WHERE MRowID = 'T38O5'"))
    End Sub

    ' MNJ: a wage price sheet's price of a product's step becomes that step's wage line in the product's norm, in place of the old one.
    <Fact>
    Public Sub NormHRM_PutsTheWagePriceOfAStepIntoTheProductsNorm()
        Norm()
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1) VALUES ('622T38', 'Chi phí nhân công thử')")
        Exec("INSERT IGNORE INTO CL_tblCostList (CostID, CostName1) VALUES ('T38C', 'Khoản mục thử')")
        Exec("DELETE FROM YP_tblWagePriceItem WHERE MRowID = 'T38W1'")
        ' Wage price sheet T38W1 of today prices step T38ST of the product at 1500; its earlier
        ' lines are removed first.
        Exec("REPLACE INTO YP_tblWagePrice (MRowID, TransID, ApplyDate) VALUES ('T38W1', 'YPW', CURDATE())")
        Exec("INSERT INTO YP_tblWagePriceItem (RowID, MRowID, ItemID, StepID, PriceStd) VALUES ('T38W1I', 'T38W1', '" & Product & "', 'T38ST', 1500)")
        ' The norm already has a wage line for that step at 1000, which the transfer must replace
        ' rather than add to.
        Exec("INSERT INTO MM_tblNormJ (RowID, MRowID, StepID, StepAmt, IsHRM) VALUES ('T38N1J', 'T38N1', 'T38ST', 1000, 1)")
        ' Main forms left by other tests are disposed and a new one shown, and MenuMdi then opens
        ' MNJ from the menu entry.
        For Each old In Application.OpenForms.OfType(Of frmMain).ToArray()
            old.Dispose()
        Next
        Dim main As New frmMain
        main.Show()
        OnDialog(Of MM.MM_frmNormHRM)(Sub() AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = "MNJ"}), Sub(f)
                                                 ' A period from yesterday to tomorrow takes in
                                                 ' today's price sheet; the account and cost are
                                                 ' entered and Print runs the transfer.
                                                 Session.Find(Of AP.AP_PeriodDate)(f, "AP_PeriodDate1").Date1 = Today.AddDays(-1)
                                                 Session.Find(Of AP.AP_PeriodDate)(f, "AP_PeriodDate1").Date2 = Today.AddDays(1)
                                                 Session.Enter(f, "cmbAcctID", "622T38")
                                                 Session.Enter(f, "cmbCostID", "T38C")
                                                 Session.Press(f, "btnPrint")
                                             End Sub)
        ' One wage line for the step: 1500 with the account and cost entered, IsHRM kept.
        Assert.Equal({"T38ST|622T38|T38C|1500.0000|True"}, Rows("SELECT StepID, AcctID, CostID, StepAmt, IsHRM FROM MM_tblNormJ WHERE MRowID = 'T38N1'"))
    End Sub

    ' MM80: an order's product line is listed with its steps; a step ticked and saved is kept for the line and shows again.
    <Fact>
    Public Sub OrderTrack_KeepsALinesTickedStepAndShowsItAgain()
        Items()
        ' Earlier ticks of this product line are removed, so the saved row below is this test's.
        Exec("DELETE FROM MM_tblOrderFtrack WHERE RowID = 'T38F6'")
        Exec("REPLACE INTO MM_tblOrder (MRowID, OrderID, OrderDate, TransID) VALUES ('T38O6', 'T38O-6', CURDATE(), 'MO')")
        Exec("REPLACE INTO MM_tblOrderF (RowID, MRowID, FItemID, QtyUM1) VALUES ('T38F6', 'T38O6', '" & Product & "', 20)")
        Dim screen = Session.Open("MM80")
        Dim grid = Session.Find(Of GridView)(screen, "dgvDetail")
        ' row is a function so the order's row handle is looked up again after each change to the
        ' grid.
        Dim row = Function() Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "OrderID")) = "T38O-6")
        ' The grid loads first, then Edit allows ticking.
        Session.Press(screen, "btnGrid")
        Session.Press(screen, "btnEdit")
        grid.SetRowCellValue(row(), "Track02", True)
        grid.SetRowCellValue(row(), "Remark", "Đã cắt")
        Session.Press(screen, "btnSave")
        ' Track02 ticked, Track01 saved as False, with the remark.
        Assert.Equal({"False|True|Đã cắt"}, Rows("SELECT Track01, Track02, Remark FROM MM_tblOrderFtrack WHERE RowID = 'T38F6'"))
        ' The grid shows the tick again after the save.
        Assert.True(CBool(grid.GetRowCellValue(row(), "Track02")))
    End Sub

    ' MM80's flyout screen: a step ticked after a grid load and a print is saved, the print leaving the grid's table in place.
    <Fact>
    Public Sub OrderTrackFlyout_SavesATickMadeAfterAPrint()
        Items()
        Exec("DELETE FROM MM_tblOrderFtrack WHERE RowID = 'T38F6'")
        Exec("REPLACE INTO MM_tblOrder (MRowID, OrderID, OrderDate, TransID) VALUES ('T38O6', 'T38O-6', CURDATE(), 'MO')")
        Exec("REPLACE INTO MM_tblOrderF (RowID, MRowID, FItemID, QtyUM1) VALUES ('T38F6', 'T38O6', '" & Product & "', 20)")
        Dim menu = CType(Session.Open("MM80"), JS_Form)
        ' The flyout screen is built directly, taking the MM80 screen's rights and MDI parent.
        Dim screen As New MM.MM_frmOrderFtrack_ With {.MenuAllow = menu.MenuAllow, .MdiParent = menu.MdiParent}
        screen.Show()
        Dim group = Session.Find(Of DevExpress.XtraEditors.GroupControl)(screen, "grpLeft")
        ' The left group's first header button is clicked, as the user does before loading.
        group.PerformCustomButtonClick(group.CustomHeaderButtons(0))
        ' The grid is loaded from the print bar and printed from the action bar before Edit, the
        ' order in which the table must survive.
        Session.Press(Session.Find(Of Control)(screen, "JS_PrintBar1"), "btnGrid")
        Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnPrint")
        Session.Press(screen, "btnEdit")
        Dim grid = Session.Find(Of GridView)(screen, "dgvDetail")
        grid.SetRowCellValue(Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "OrderID")) = "T38O-6"), "Track02", True)
        Session.Press(screen, "btnSave")
        ' The tick made after the print is saved.
        Assert.Equal({"False|True"}, Rows("SELECT Track01, Track02 FROM MM_tblOrderFtrack WHERE RowID = 'T38F6'"))
    End Sub

    ' A version copied to another colour takes its header and lines under a new key; its material of the version's own colour takes
    ' the new colour, and the level of each item follows the norms that take it (a material 1, a material of that material 2).
    <Fact>
    Public Sub NormCopy_GivesAVersionToAnotherColourAndLevelsFollowTheNorms()
        Norm()
        ' The norm and its material line are both colour T38W, the version's own colour.
        Exec("UPDATE MM_tblNorm SET FColorID = 'T38W' WHERE MRowID = 'T38N1'")
        Exec("UPDATE MM_tblNormM SET MColorID = 'T38W' WHERE RowID = 'T38N1M'")
        ' The copy dialog is built inside open with the norm's key, product and colour; ShowDialog
        ' blocks until OnDialog's work closes it.
        OnDialog(Of MM.MM_frmNormCopy2Color)(Sub()
                                                 Dim copy As New MM.MM_frmNormCopy2Color With {.MenuAllow = New JS_MenuAllow With {.MenuID = "MN"}, .MRowID = "T38N1",
                                                     .ItemID = Product, .ColorID = "T38W", .SizeID = ""}
                                                 copy.ShowDialog()
                                             End Sub, Sub(f)
                                                          ' New colour T38R typed, and Print runs the copy.
                                                          Session.Enter(f, "txtID", "T38R")
                                                          Session.Press(f, "btnPrint")
                                                      End Sub)
        ' The copy under a new MRowID: header colour T38R, material colour changed from T38W to
        ' T38R, 2.5 kept and iApp 1.
        Assert.Equal({"T38R|T38M|T38R|2.500000|1"}, Rows("SELECT n.FColorID, m.MItemID, m.MColorID, m.QtyUM1, n.iApp FROM MM_tblNorm n JOIN MM_tblNormM m ON m.MRowID = n.MRowID WHERE n.FItemID = '" & Product & "' AND n.MRowID <> 'T38N1'"))

        ' A norm of the material itself using T38Y makes a third level: product, material,
        ' material's material.
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, iItem) VALUES ('T38Y', 'Sợi thử', 2)")
        Exec("INSERT INTO MM_tblNorm (MRowID, FItemID, VerID) VALUES ('T38N3', '" & Material & "', 'SX')")
        Exec("INSERT INTO MM_tblNormM (RowID, MRowID, MItemID, QtyUM1) VALUES ('T38N3M', 'T38N3', 'T38Y', 1)")
        ' NormLevel works from the product's norms down and writes iLevel 0, 1 and 2 to the three
        ' items.
        Assert.True(New MM.MM_clsNorm().NormLevel(Product))
        Assert.Equal({Product & "|0", Material & "|1", "T38Y|2"}, Rows("SELECT ItemID, iLevel FROM CL_tblItemList WHERE ItemID IN ('" & Product & "', '" & Material & "', 'T38Y') ORDER BY iLevel"))
    End Sub

    ' A receipt takes from its order what the order still has to receive: 20 ordered, 8 received by another receipt, 12 left.
    <Fact>
    Public Sub Receipt_TakesWhatItsOrderStillHasToReceive()
        Items()
        Exec("DELETE FROM MM_tblProductF WHERE MOMRowID = 'T38O7'")
        Exec("REPLACE INTO MM_tblOrder (MRowID, OrderID, OrderDate, TransID) VALUES ('T38O7', 'T38O-7', CURDATE(), 'MO')")
        Exec("REPLACE INTO MM_tblOrderF (RowID, MRowID, FItemID, QtyUM1) VALUES ('T38F7', 'T38O7', '" & Product & "', 20)")
        ' Receipt T38R7 already took 8 of the 20 ordered; the next receipt is offered 20 - 8 = 12.
        Exec("INSERT INTO MM_tblProductF (RowID, MRowID, MOMRowID, FItemID, QtyUM1) VALUES ('T38P7', 'T38R7', 'T38O7', '" & Product & "', 8)")
        ' SessionID holds the order's number, T38O-7, which ItemMOF_Get reads to find the order.
        Dim receipt As New MM.MM_clsProduct With {.Trans = New JS_clsTrans With {.TransID = "MF"}, .SessionID = "T38O-7"}
        receipt.ListLoad(" WHERE 1 = 0")
        receipt.ItemFLoad(False)
        receipt.ItemMOF_Get()
        ' The offered line names the order by its number in MOID and carries 12.
        Assert.Equal({Product & "|T38O-7|12.0000"}, receipt.ItemFData.Rows.Cast(Of DataRow).Select(Function(r) r("FItemID") & "|" & r("MOID") & "|" & CDec(r("QtyUM1")).ToString("0.0000")))
    End Sub

    ' An issue to an order takes what the order's material line still lacks: 10 set, 4 issued by an earlier issue (posted out of its
    ' store), 6 left; a return takes what the order holds, the 4, and so does a move out of the order.
    <Fact>
    Public Sub MaterialIssue_TakesWhatTheOrderStillLacksAndAReturnOrMoveWhatItHolds()
        Items()
        ' Lines of entry T38E8 left from earlier runs are removed from both tables.
        For Each t In {"IM_tblEntryItem", "IM_tblMoveItem"}
            Exec("DELETE FROM " & t & " WHERE MRowID = 'T38E8'")
        Next
        Exec("REPLACE INTO MM_tblOrder (MRowID, OrderID, OrderDate, TransID) VALUES ('T38O8', 'T38O-8', CURDATE(), 'MO')")
        ' The order's material line asks for 10.
        Exec("REPLACE INTO MM_tblOrderM (RowID, MRowID, MItemID, QtyUM1) VALUES ('T38M8', 'T38O8', '" & Material & "', 10)")
        Exec("REPLACE INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID) VALUES ('T38E8', 'T38E-8', CURDATE(), 'ME')")
        ' A move line of 4 out of store K1 onto the order, posted by IM_spMove_Post so it counts
        ' as issued to the order.
        Exec("INSERT INTO IM_tblMoveItem (RowID, MRowID, MOMRowID, ItemID, StoreID1, QtyUM1) VALUES ('T38V8', 'T38E8', 'T38O8', '" & Material & "', 'K1', 4)")
        Exec("CALL IM_spMove_Post('T38E8', 'ME')")
        ' ME is offered what the line still lacks, 10 - 4 = 6; MI is offered what the order holds,
        ' 4.
        For Each c In {New With {.TransID = "ME", .Qty = 6D}, New With {.TransID = "MI", .Qty = 4D}}
            Dim issue As New MM.MM_clsMaterial With {.Trans = New JS_clsTrans With {.TransID = c.TransID}, .SessionID = "T38O-8"}
            issue.ListLoad(" WHERE 1 = 0")
            issue.ItemLoad(False)
            issue.ItemMO_Get()
            ' Each case loads its own issue class on the order's number and compares the one
            ' material line.
            Assert.Equal({Material & "|" & c.Qty.ToString("0.0000")}, issue.ItemData.Rows.Cast(Of DataRow).Select(Function(r) r("ItemID") & "|" & CDec(r("QtyUM1")).ToString("0.0000")))
        Next
        Dim move As New MM.MM_clsMove With {.Trans = New JS_clsTrans With {.TransID = "MM"}, .SessionID = "T38O-8"}
        move.ListLoad(" WHERE 1 = 0")
        move.ItemLoad(False)
        move.ItemMO_Get()
        ' The move out of the order is offered the 4 held, with the order as MOID1, the order it
        ' leaves.
        Assert.Equal({Material & "|T38O-8|4.0000"}, move.ItemData.Rows.Cast(Of DataRow).Select(Function(r) r("MItemID") & "|" & r("MOID1") & "|" & CDec(r("QtyUM1")).ToString("0.0000")))
    End Sub

    ' An issue by products (ME's materials picked in MM_frmMaterialCMO): the last line names the order it serves (MOID), which CM_Load
    ' puts in the order box before it works out the header and the quantities.
    <Fact>
    Public Sub MaterialIssue_ByProductsNamesTheOrder()
        Items()
        Exec("REPLACE INTO MM_tblOrder (MRowID, OrderID, OrderDate, TransID) VALUES ('T38O7', 'T38O-7', CURDATE(), 'MO')")
        Exec("DELETE FROM CZ_tblItemList WHERE SessionID = 'T38S7'")
        ' A staged line of session T38S7 for order T38O7: product and material keys as ID|| (empty
        ' colour and size) and quantity 3.
        Exec("INSERT INTO CZ_tblItemList (SessionID, MOMRowID, ViewF3ID, ViewI3ID, QtyUM1) VALUES ('T38S7', 'T38O7', '" & Product & "||', '" & Material & "||', 3)")
        Dim issue As New MM.MM_clsMaterial With {.Trans = New JS_clsTrans With {.TransID = "ME"}, .SessionID = "T38S7"}
        issue.ListLoad(" WHERE 1 = 0")
        issue.ItemLoad(False)
        ' ItemCM_Get's returned row names the order by number in MOID.
        Assert.Equal("T38O-7", issue.ItemCM_Get()("MOID"))
    End Sub

    ' An issue whose second object and branch differ from its first: the save keeps each as the voucher holds it.
    <Fact>
    Public Sub MaterialIssue_SavesItsSecondObjectAndBranch()
        ' iSave 2 on a fresh session; the header's first and second object and second branch are
        ' all set to different values.
        Dim issue As New MM.MM_clsMaterial With {.Trans = New JS_clsTrans With {.TransID = "ME"}, .SessionID = "T38S22", .iSave = 2}
        issue.ListLoad(" WHERE 1 = 0")
        Dim r = issue.ListAdd()
        r("DocumentID") = "T38E-22" : r("ObjectID") = "T38B1" : r("ObjectID2") = "T38B2" : r("BranchID2") = "T38C2"
        Try
            Assert.True(issue.ListSave())
            ' The saved header keeps ObjectID2 and BranchID2 as given.
            Assert.Equal({"T38B2|T38C2"}, Rows("SELECT ObjectID2, BranchID2 FROM IM_tblMove WHERE MRowID = '" & CStr(r("MRowID")) & "'"))
        Finally
            ' IM_spMove_Del in Finally removes the new document by its MRowID, even if an
            ' assertion failed.
            Exec("CALL IM_spMove_Del('', '" & CStr(r("MRowID")) & "', '')")
        End Try
    End Sub

    ' An order's labels: of its two, the one deleted before the save is gone from the stored ones.
    <Fact>
    Public Sub OrderLabel_ADeletedLabelIsRemovedOnSave()
        Exec("DELETE FROM MM_tblOrderLabel WHERE MRowID = 'T38O24'")
        ' Two labels of order T38O24, L1 and L2, for the product.
        Exec("INSERT INTO MM_tblOrderLabel (RowID, MRowID, ViewI3ID, LabelNo) VALUES ('T38L1', 'T38O24', '" & Product & "||', 'L1'), ('T38L2', 'T38O24', '" & Product & "||', 'L2')")
        Dim labels As New MM.MM_clsOrderLabel With {.MRowID = "T38O24"}
        labels.LabelLoad()
        ' Deleting the first loaded row marks it Deleted in LabelData; ItemFSave must then delete
        ' it from the table.
        labels.LabelData.Rows(0).Delete()
        Assert.True(labels.ItemFSave())
        Assert.Equal({"L2"}, Rows("SELECT LabelNo FROM MM_tblOrderLabel WHERE MRowID = 'T38O24'"))
    End Sub

    ' An order takes from a plan what the plan's line still lacks in orders: 50 planned, 20 ordered by another order, 30 left.
    <Fact>
    Public Sub Order_TakesWhatThePlanStillLacksInOrders()
        Items()
        Exec("DELETE FROM MM_tblOrderF WHERE MPMRowID = 'T38P9'")
        Exec("REPLACE INTO MM_tblMaster (MRowID, MasterID, MasterDate) VALUES ('T38P9', 'T38P-9', CURDATE())")
        Exec("REPLACE INTO MM_tblMasterR (RowID, MRowID, ItemID, QtyUM1) VALUES ('T38R9', 'T38P9', '" & Product & "', 50)")
        ' Order T38O9 already took 20 of the plan's 50 through MPMRowID.
        Exec("INSERT INTO MM_tblOrderF (RowID, MRowID, MPMRowID, FItemID, QtyUM1) VALUES ('T38F9', 'T38O9', 'T38P9', '" & Product & "', 20)")
        Dim order As New MM.MM_clsOrder With {.Trans = New JS_clsTrans With {.TransID = "MO"}, .SessionID = "T38P-9"}
        order.ListLoad(" WHERE 1 = 0")
        order.ItemFLoad(False)
        ' ItemMP_Get offers 50 - 20 = 30, tied to the plan by its MRowID.
        order.ItemMP_Get()
        Assert.Equal({Product & "|T38P9|30.0000"}, order.ItemFData.Rows.Cast(Of DataRow).Select(Function(r) r("FItemID") & "|" & r("MPMRowID") & "|" & CDec(r("QtyUM1")).ToString("0.0000")))
        ' MM_spMaster_Del removes the plan with its lines.
        Exec("CALL MM_spMaster_Del('T38P9')")
    End Sub

    ' A request takes from a plan what the plan's line still lacks in requests (50 planned, 15 requested: 35), and an order takes from a
    ' request what it still lacks in orders (15 requested, 5 ordered: 10).
    <Fact>
    Public Sub Request_TakesWhatThePlanStillLacksAndAnOrderWhatTheRequestLacks()
        Items()
        Exec("DELETE FROM MM_tblRequireItem WHERE MPMRowID = 'T38P10'")
        Exec("DELETE FROM MM_tblOrderF WHERE MRMRowID = 'T38Q10'")
        Exec("REPLACE INTO MM_tblMaster (MRowID, MasterID, MasterDate) VALUES ('T38P10', 'T38P-10', CURDATE())")
        Exec("REPLACE INTO MM_tblMasterR (RowID, MRowID, ItemID, QtyUM1) VALUES ('T38R10', 'T38P10', '" & Product & "', 50)")
        Exec("REPLACE INTO MM_tblRequire (MRowID, RequireID, RequireDate, TransID) VALUES ('T38Q10', 'T38Q-10', CURDATE(), 'MR')")
        ' Request T38Q10 took 15 of the plan's 50, and order T38O10 took 5 of the request's 15.
        Exec("INSERT INTO MM_tblRequireItem (RowID, MRowID, MPMRowID, FItemID, QtyUM1) VALUES ('T38I10', 'T38Q10', 'T38P10', '" & Product & "', 15)")
        Exec("INSERT INTO MM_tblOrderF (RowID, MRowID, MRMRowID, FItemID, QtyUM1) VALUES ('T38F10', 'T38O10', 'T38Q10', '" & Product & "', 5)")
        Dim request As New MM.MM_clsRequire With {.Trans = New JS_clsTrans With {.TransID = "MR"}, .SessionID = "T38P-10"}
        request.ListLoad(" WHERE 1 = 0")
        request.ItemLoad(False)
        request.ItemMP_Get()
        ' ItemMP_Get on the plan number offers 50 - 15 = 35.
        Assert.Equal({Product & "|35.0000"}, request.ItemData.Rows.Cast(Of DataRow).Select(Function(r) r("FItemID") & "|" & CDec(r("QtyUM1")).ToString("0.0000")))
        Dim order As New MM.MM_clsOrder With {.Trans = New JS_clsTrans With {.TransID = "MO"}, .SessionID = "T38Q-10"}
        order.ListLoad(" WHERE 1 = 0")
        order.ItemFLoad(False)
        order.ItemMR_Get("MR")
        ' ItemMR_Get with transaction MR offers 15 - 5 = 10, tied to the request by MRMRowID.
        Assert.Equal({Product & "|T38Q10|10.0000"}, order.ItemFData.Rows.Cast(Of DataRow).Select(Function(r) r("FItemID") & "|" & r("MRMRowID") & "|" & CDec(r("QtyUM1")).ToString("0.0000")))
        Exec("CALL MM_spMaster_Del('T38P10')")
    End Sub

    ' An order of 30 products taking 60 of the material, 50 issued to it and a receipt of 12 products that used 24.
    Private Shared Sub OrderReceived()
        Items()
        ' Lines of the two documents are removed from all three tables before being written again.
        For Each t In {"IM_tblEntryItem", "MM_tblProductF", "MM_tblProductM"}
            Exec("DELETE FROM " & t & " WHERE MRowID IN ('T38E11', 'T38E12')")
        Next
        Exec("REPLACE INTO MM_tblOrder (MRowID, OrderID, OrderDate, TransID) VALUES ('T38O11', 'T38O-11', CURDATE(), 'MO')")
        Exec("REPLACE INTO MM_tblOrderF (RowID, MRowID, FItemID, QtyUM1) VALUES ('T38F11', 'T38O11', '" & Product & "', 30)")
        Exec("REPLACE INTO MM_tblOrderM (RowID, MRowID, MItemID, QtyUM1) VALUES ('T38M11', 'T38O11', '" & Material & "', 60)")
        ' T38E11 is the issue (ME) and T38E12 the receipt (MF).
        Exec("REPLACE INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID) VALUES ('T38E11', 'T38E-11', CURDATE(), 'ME'), ('T38E12', 'T38E-12', CURDATE(), 'MF')")
        Exec("INSERT INTO IM_tblEntryItem (RowID, MRowID, MOMRowID, ItemID, QtyUM1, IsInput) VALUES ('T38I11', 'T38E11', 'T38O11', '" & Material & "', 50, 0)")
        Exec("INSERT INTO MM_tblProductF (RowID, MRowID, MOMRowID, FItemID, QtyUM1) VALUES ('T38P12', 'T38E12', 'T38O11', '" & Product & "', 12)")
        ' The receipt's 12 products used 24 of the 50 issued, leaving 26 on the order.
        Exec("INSERT INTO MM_tblProductM (RowID, MRowID, MOMRowID, MItemID, QtyUM1) VALUES ('T38U12', 'T38E12', 'T38O11', '" & Material & "', 24)")
    End Sub

    ' The order reports run as grids on OrderReceived's order: 18 products still to receive (MM81), 26 used over the norm for the 12
    ' (MM88), the receipt's 12 listed (MM41), and the order's product beside the material it holds (MM83).
    <Theory>
    <InlineData("MM81", "FItemID", "T38P", "QtyUM1OR", "18")>
    <InlineData("MM41", "FItemID", "T38P", "QtyUM1", "12")>
    <InlineData("MM88", "ItemID", "T38M", "QtyUM1D", "26")>
    <InlineData("MM83", "ItemID", "T38M", "FItemID", "T38P")>
    Public Sub OrderReport_ShowsWhatTheOrderReceivedAndHolds(code As String, key As String, value As String, field As String, expected As String)
        OrderReceived()
        ' Each report runs as a grid for today.
        Dim screen = Session.Open(code)
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        Session.Press(screen, "btnGrid")
        Dim rows = Session.Find(Of GridView)(screen, "dgbGrid")
        ' Single demands one row of the order for the key; a second row for the same key fails the
        ' test.
        Dim row = Enumerable.Range(0, rows.RowCount).Single(Function(i) CStr(rows.GetRowCellValue(i, "MOID")) = "T38O-11" AndAlso CStr(rows.GetRowCellValue(i, key)) = value)
        Dim cell = rows.GetRowCellValue(row, field)
        ' Text cells compare as they are; numbers are formatted with 0.##, so MM81's 30 - 12 reads
        ' 18 and MM88's 50 - 24 reads 26.
        Assert.Equal(expected, If(TypeOf cell Is String, CStr(cell), CDec(cell).ToString("0.##")))
    End Sub

    ' MO's list: a row's menu offers MM83, which opens that order's balance: of its material 50 issued less 24 used.
    <Fact>
    Public Sub Order_RowMenuOpensTheOrdersMaterialBalance()
        OrderReceived()
        Dim screen = Session.Open("MO")
        Dim list = Session.Find(Of JS_GridView)(screen, "dgvList")
        ' A hit on the order's row handle; MenuShowing builds the row menu as a right-click would.
        Dim hit As New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo With {.RowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "OrderID")) = "T38O-11")}
        Dim e As New PopupMenuShowingEventArgs(GridMenuType.Row, New DevExpress.XtraGrid.Menu.GridViewMenu(list), hit, Point.Empty)
        list.MenuShowing(e)
        ' The MM83 item, found by its Tag, opens the report as another MDI child of the main form.
        e.Menu.Items.Cast(Of DevExpress.Utils.Menu.DXMenuItem).Single(Function(m) "MM83".Equals(m.Tag)).OnClick()
        Application.DoEvents()
        Dim rows = Session.Find(Of GridView)(screen.MdiParent.MdiChildren.OfType(Of MM.MM_rptMOBalM).Single(), "dgbGrid")
        ' One row: the material with 26 held, the 50 issued less the 24 the receipt used.
        Assert.Equal({"T38O-11 " & Material & " 26"}, Enumerable.Range(0, rows.RowCount).Select(Function(i) rows.GetRowCellValue(i, "MOID") & " " & rows.GetRowCellValue(i, "ItemID") & " " & CDec(rows.GetRowCellValue(i, "QtyUM1D")).ToString("0")))
    End Sub

    ' MO's list: a row's menu offers MM84, which opens that order's production schedule over its products' deadlines: 18 still to receive.
    <Fact>
    Public Sub Order_RowMenuOpensTheOrdersProductionSchedule()
        OrderReceived()
        ' The product line falls due two days from today.
        Exec("UPDATE MM_tblOrderF SET DateTime2 = CURDATE() + INTERVAL 2 DAY WHERE RowID = 'T38F11'")
        Dim screen = Session.Open("MO")
        Dim list = Session.Find(Of JS_GridView)(screen, "dgvList")
        Dim hit As New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo With {.RowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "OrderID")) = "T38O-11")}
        Dim e As New PopupMenuShowingEventArgs(GridMenuType.Row, New DevExpress.XtraGrid.Menu.GridViewMenu(list), hit, Point.Empty)
        list.MenuShowing(e)
        e.Menu.Items.Cast(Of DevExpress.Utils.Menu.DXMenuItem).Single(Function(m) "MM84".Equals(m.Tag)).OnClick()
        Application.DoEvents()
        Dim schedule = screen.MdiParent.MdiChildren.OfType(Of MM.MM_rptMOschd).Single()
        ' The schedule's period ends on that due date.
        Assert.Equal(Today.AddDays(2), Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(schedule, "AP_PeriodDate1").Date2)
        Dim rows = Session.Find(Of GridView)(schedule, "dgbGrid")
        ' 30 ordered less 12 received leaves 18.
        Assert.Equal({"T38O-11 18"}, Enumerable.Range(0, rows.RowCount).Select(Function(i) rows.GetRowCellValue(i, "MOID") & " " & CDec(rows.GetRowCellValue(i, "QtyUM1RM")).ToString("0")))
    End Sub

    ' MM43 with two materials picked in its list: the issue's lines of both.
    <Fact>
    Public Sub MaterialIssued_WithTwoMaterialsPickedShowsBoth()
        OrderReceived()
        ' A second material T38N, 7 of it on the same issue T38E11; the item cache is cleared so
        ' the pick list has it.
        Exec("REPLACE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, Factor, Factor1, iItem) VALUES ('T38N', 'Chỉ thử', 'CAI', 'CAI', 1, 1, 2)")
        Exec("INSERT INTO IM_tblEntryItem (RowID, MRowID, MOMRowID, ItemID, QtyUM1, IsInput) VALUES ('T38I11N', 'T38E11', 'T38O11', 'T38N', 7, 0)")
        JS_dtItem = Nothing
        Dim screen = Session.Open("MM43")
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        ' Both materials are ticked in the report's item list through Pick.
        Pick(Of Welvotro.AP.AP_frmPrintListed)(screen, "AP_MItemList", Material, "T38N")
        Session.Press(screen, "btnGrid")
        ' The extra line is deleted once the grid has loaded, so the next run starts without it.
        Exec("DELETE FROM IM_tblEntryItem WHERE RowID = 'T38I11N'")
        Dim rows = Session.Find(Of GridView)(screen, "dgbGrid")
        ' The issue's lines sorted: 50 of the material, 7 of T38N.
        Assert.Equal({Material & " 50", "T38N 7"}, Enumerable.Range(0, rows.RowCount).Where(Function(i) CStr(rows.GetRowCellValue(i, "DocumentID")) = "T38E-11").Select(Function(i) rows.GetRowCellValue(i, "ItemID") & " " & CDec(rows.GetRowCellValue(i, "QtyUM1")).ToString("0")).OrderBy(Function(l) l).ToArray())
    End Sub

    ' MM41 with one of two plans picked in its list: of the receipt's two lines, the 12 made for that plan.
    <Fact>
    Public Sub ProductReceived_WithOnePlanPickedShowsOnlyItsLine()
        OrderReceived()
        Exec("REPLACE INTO MM_tblMaster (MRowID, MasterID, MasterDate) VALUES ('T38PA', 'T38P-A', CURDATE()), ('T38PB', 'T38P-B', CURDATE())")
        ' The receipt's line of 12 is tied to plan A, and a second line of 5 for plan B is added
        ' to the same receipt.
        Exec("UPDATE MM_tblProductF SET MPMRowID = 'T38PA' WHERE RowID = 'T38P12'")
        Exec("INSERT INTO MM_tblProductF (RowID, MRowID, MOMRowID, MPMRowID, FItemID, QtyUM1) VALUES ('T38P12B', 'T38E12', 'T38O11', 'T38PB', '" & Product & "', 5)")
        Dim screen = Session.Open("MM41")
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        ' Plan A alone is picked, by its number.
        Pick(Of Welvotro.AP.AP_frmPrintList)(screen, "AP_MPListed1", "T38P-A")
        Session.Press(screen, "btnGrid")
        ' Both plans are removed once the grid has loaded.
        Exec("DELETE FROM MM_tblMaster WHERE MRowID IN ('T38PA', 'T38PB')")
        Dim rows = Session.Find(Of GridView)(screen, "dgbGrid")
        ' The receipt's lines in the grid are the 12 alone.
        Assert.Equal({"12"}, Enumerable.Range(0, rows.RowCount).Where(Function(i) CStr(rows.GetRowCellValue(i, "DocumentID")) = "T38E-12").Select(Function(i) CDec(rows.GetRowCellValue(i, "QtyUM1")).ToString("0")))
    End Sub

    ' Ticks the codes ids in the pick dialog T of a report's list box, as the user does.
    Private Shared Sub Pick(Of T As Form)(screen As Form, listBox As String, ParamArray ids As String())
        ' The list box's txtID is a ButtonEdit; its first button opens the pick dialog.
        Dim box = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(Session.Find(Of Control)(screen, listBox), "txtID")
        OnDialog(Of T)(Sub() box.PerformClick(box.Properties.Buttons(0)),
                       Sub(f)
                           ' In the dialog the find bar runs, rows whose PrintID is among ids are
                           ' ticked, and Save takes them back to the report.
                           Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                           Dim list = Session.Find(Of JS_GridView)(f, "dgvList")
                           For i = 0 To list.RowCount - 1
                               If ids.Contains(CStr(list.GetRowCellValue(i, "PrintID"))) Then list.CheckSelection.SelectRow(i, True)
                           Next
                           Session.Press(f, "btnSave")
                       End Sub)
    End Sub

    ' MM45's and MM46's pivot reads the table their procedure writes: on OrderReceived's receipt, the pivot file holds its document.
    <Theory>
    <InlineData("MM45")>
    <InlineData("MM46")>
    Public Sub MaterialUsedPivot_HoldsTheReceiptsMaterialLine(code As String)
        OrderReceived()
        Dim screen = Session.Open(code)
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        ' The pivot writes a workbook named after the screen in the temp folder; the old file is
        ' deleted so the check reads this run's output.
        Dim pivot = IO.Path.Combine(IO.Path.GetTempPath(), screen.Name & ".xlsx")
        IO.File.Delete(pivot)
        Session.Press(screen, "btnPivot")
        ' The workbook is opened late-bound through ZipFile.OpenRead and its first sheet read.
        Dim zip As Object = Reflection.Assembly.Load("System.IO.Compression.FileSystem, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089").GetType("System.IO.Compression.ZipFile").GetMethod("OpenRead").Invoke(Nothing, {pivot})
        Using sheet As New IO.StreamReader(CType(zip.GetEntry("xl/worksheets/sheet1.xml").Open(), IO.Stream))
            ' The receipt's number is matched with its XML delimiters.
            Assert.Contains(">T38E-12<", sheet.ReadToEnd())
        End Using
        zip.Dispose()
    End Sub

    ' The reports' prints preview the rows each report wrote (its template over its table): on OrderReceived's order with 5 of its
    ' material moved to another order, made on a request of 30 and with the product's norm (2.5 and 10 % loss), beside an open plan of
    ' 10 products (the request and the order laid on it for MM63 and MM64) and beside Machines' category (MM56, MM57), each preview shows
    ' the line of the order, document, request, plan, material or machine with a known figure.
    <Theory>
    <InlineData("MM45", "T38E-12", "24")>
    <InlineData("MM46", "T38O-11", "24")>
    <InlineData("MM47", "T38V-13", "5")>
    <InlineData("MM48", "T38E-12", "-9")>
    <InlineData("MM67", Material, "27.5")>
    <InlineData("MM76", "T38Q-13", "18")>
    <InlineData("MM80", "T38O-11", "12")>
    <InlineData("MOTR", "T38O-11", "12")>
    <InlineData("MM81", "T38O-11", "18")>
    <InlineData("MM83", "T38O-11", "21")>
    <InlineData("MM85", "T38E-11", "50")>
    <InlineData("MM87", "T38E-12", "12")>
    <InlineData("MM88", "T38O-11", "21")>
    <InlineData("MM41", "T38E-12", "12")>
    <InlineData("MM42", "T38O-11", "12")>
    <InlineData("MM43", "T38E-11", "50")>
    <InlineData("MM44", "T38O-11", "50")>
    <InlineData("MM49", Product, "24")>
    <InlineData("MM56", "T38C", "120")>
    <InlineData("MM57", "T38A", "80")>
    <InlineData("MM61", "T38P-13", "10")>
    <InlineData("MM62", "T38P-13", "10")>
    <InlineData("MM63", "T38Q-13", "30")>
    <InlineData("MM64", "T38O-11", "30")>
    <InlineData("MM68", "T38P-13", "10")>
    <InlineData("MM69", "T38P-13", "10")>
    <InlineData("MM71", "T38Q-13", "30")>
    <InlineData("MM82", "T38O-11", "50")>
    <InlineData("MM84", "T38O-11", "18")>
    <InlineData("MM86", "T38E-12", "24")>
    <InlineData("MM89", "T38O-11", "30")>
    Public Sub ReportPrint_PreviewsTheReportsRows(code As String, key As String, value As String)
        ' MM56 and MM57 report on machines, so their fixture is written before the order's.
        If code.StartsWith("MM5") Then Machines()
        OrderReceived()
        Norm()
        ' A move of 5 of the material from order T38O11 to T38O13.
        Exec("REPLACE INTO MM_tblMove (MRowID, DocumentID, DocumentDate, TransID) VALUES ('T38V13', 'T38V-13', CURDATE(), 'MM')")
        Exec("REPLACE INTO MM_tblMoveM (RowID, MRowID, MOMRowID1, MOMRowID2, MItemID, QtyUM1) VALUES ('T38W13', 'T38V13', 'T38O11', 'T38O13', '" & Material & "', 5)")
        ' Request T38Q13 of 30, and the order's product line now comes from it.
        Exec("REPLACE INTO MM_tblRequire (MRowID, RequireID, RequireDate, TransID) VALUES ('T38Q13', 'T38Q-13', CURDATE(), 'MR')")
        Exec("REPLACE INTO MM_tblRequireItem (RowID, MRowID, FItemID, QtyUM1) VALUES ('T38I13', 'T38Q13', '" & Product & "', 30)")
        Exec("UPDATE MM_tblOrderF SET MRMRowID = 'T38Q13' WHERE RowID = 'T38F11'")
        ' Plan T38P13 of 10 of the product.
        Exec("REPLACE INTO MM_tblMaster (MRowID, MasterID, MasterDate) VALUES ('T38P13', 'T38P-13', CURDATE())")
        Exec("REPLACE INTO MM_tblMasterR (RowID, MRowID, ItemID, QtyUM1) VALUES ('T38R13', 'T38P13', '" & Product & "', 10)")
        ' For MM63 and MM64 both the request line and the order line are laid on the plan.
        If code = "MM63" OrElse code = "MM64" Then Exec("UPDATE MM_tblRequireItem i, MM_tblOrderF f SET i.MPMRowID = 'T38P13', f.MPMRowID = 'T38P13' WHERE i.RowID = 'T38I13' AND f.RowID = 'T38F11'")
        Try
            Dim screen = Session.Open(code)
            ' Each period box named AP_PeriodDate1 found on the screen is set to today.
            For Each period In screen.Controls.Find("AP_PeriodDate1", True).OfType(Of Welvotro.AP.AP_ucPeriodDate)
                period.Date1 = Today
                period.Date2 = Today
            Next
            Session.Press(screen, "btnPrint")
            ' The preview is the last FR_frmMaster among the main form's MDI children.
            Dim preview = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last()
            ' A printed line must contain key and have value as a whole space-separated word, so
            ' 24 does not match 240; MM48's -9 is 24 used less 12 × 2.75 by the norm, MM67's 27.5
            ' the plan's 10 × 2.75, MM56 and MM57 the category's 120 and machine A's 80 a day.
            Assert.Contains(Session.Printed(preview), Function(t) t.Contains(key) AndAlso t.Split(" "c).Contains(value))
        Finally
            ' Cleanup runs even when the assertion fails; T38PS is the plan Machines writes.
            Exec("DELETE FROM MM_tblMoveM WHERE MRowID = 'T38V13'")
            Exec("DELETE FROM MM_tblMove WHERE MRowID = 'T38V13'")
            Exec("DELETE FROM MM_tblRequireItem WHERE MRowID = 'T38Q13'")
            Exec("DELETE FROM MM_tblRequire WHERE MRowID = 'T38Q13'")
            Exec("CALL MM_spMaster_Del('T38P13')")
            Exec("CALL MM_spMaster_Del('T38PS')")
        End Try
    End Sub

    ' MM67's print takes the item typed in its item box as its option text.
    <Fact>
    Public Sub MaterialPlan_PrintTakesTheItemAsItsOptionText()
        Dim screen = Session.Open("MM67")
        ' The material is typed in the item list box's txtID before Print.
        Session.Enter(Session.Find(Of Control)(screen, "AP_ItemListed1"), "txtID", Material)
        Session.Press(screen, "btnPrint")
        Dim preview = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last()
        ' The preview's FR_clsPrint named PrintFR holds the report whose OptionText parameter must
        ' contain the item.
        Assert.Contains(Material, CStr(Session.Find(Of Welvotro.FR.FR_clsPrint)(preview, "PrintFR").Report.GetParameterValue("OptionText")))
    End Sub

    ' A report whose saved layout has no columns opens, and its grid takes columns of the data it shows.
    <Theory>
    <InlineData("MM43")> <InlineData("MM45")> <InlineData("MM47")> <InlineData("MM48")> <InlineData("MM49")> <InlineData("MM61")>
    <InlineData("MM62", "dgbGrid1")> <InlineData("MM63")> <InlineData("MM67")> <InlineData("MM68", "dgbDetail")> <InlineData("MM69")>
    <InlineData("MM71")> <InlineData("MM76")> <InlineData("MM81")> <InlineData("MM82")> <InlineData("MM83")> <InlineData("MM84")>
    <InlineData("MM85")> <InlineData("MM86")> <InlineData("MM87")> <InlineData("MM88")> <InlineData("MM89")>
    Public Sub Reports_WithoutSavedColumnsShowTheDatasColumns(code As String, Optional view As String = "dgbGrid")
        ' The grid named view passes when any of its columns is bound to a column of its
        ' DataTable; MM62 and MM68 show their data in dgbGrid1 and dgbDetail, the others in
        ' dgbGrid.
        Session.GridWithoutSavedColumns(code, Sub(grid) Assert.Contains(grid.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn), Function(c) CType(grid.DataSource, DataTable).Columns.Contains(c.FieldName)), grid:=view)
    End Sub

    ' MN's tools: the material page's Tool button shows them, and the tree's approval approves every version of the product.
    <Fact>
    Public Sub Norm_ToolsApproveEveryVersionOfTheProduct()
        Norm()
        ' Both versions of the product start at iApp 1, the second under colour T38R.
        Exec("UPDATE MM_tblNorm SET iApp = 1 WHERE MRowID = 'T38N1'")
        Exec("INSERT INTO MM_tblNorm (MRowID, FItemID, FColorID, VerID, VerDate1, iApp) VALUES ('T38N2', '" & Product & "', 'T38R', 'SX', CURDATE(), 1)")
        Dim screen = Session.Open("MN")
        Dim list = Session.Find(Of DevExpress.XtraGrid.Views.BandedGrid.BandedGridView)(screen, "dgbList")
        ' First, since the product is listed once per version.
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).First(Function(i) CStr(list.GetRowCellValue(i, "FItemID")) = Product)
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageItem")
        Application.DoEvents()
        Dim detail = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        ' The detail tabs' first header button is clicked through RaiseHeaderButtonClick, invoked
        ' by reflection as it is not public.
        detail.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(detail, {detail.CustomHeaderButtons(0)})
        Application.DoEvents()
        Using Session.Answer(DialogResult.OK)
            ' btnAP approves, and its question is answered OK.
            Session.Press(screen, "btnAP")
        End Using
        ' Both versions now read iApp 3.
        Assert.Equal({"3", "3"}, Rows("SELECT iApp FROM MM_tblNorm WHERE FItemID = '" & Product & "'"))
    End Sub

    ' MN on product item, moved to from the list's first row (product T38A): its versions and lines shown, the action bar's button
    ' pressed, and the material page's tools.
    Private Shared Function NormScreen(item As String, button As String) As Form
        ' Product T38A is written so the list has it.
        Exec("REPLACE INTO CL_tblItemList (ItemID, ItemName1, iItem) VALUES ('T38A', 'Sản phẩm đầu', 7)")
        Dim screen = Session.Open("MN")
        Dim list = Session.Find(Of DevExpress.XtraGrid.Views.BandedGrid.BandedGridView)(screen, "dgbList")
        ' First, since the product is listed once per version.
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).First(Function(i) CStr(list.GetRowCellValue(i, "FItemID")) = item)
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageItem")
        Application.DoEvents()
        ' An empty button name leaves the screen browsing.
        If button <> "" Then Session.Press(screen, button)
        Dim detail = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        ' The detail tabs' first header button is clicked by reflection, after any press, so the
        ' material page's tools show.
        detail.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(detail, {detail.CustomHeaderButtons(0)})
        Application.DoEvents()
        Return screen
    End Function

    ' MN's btnCopy1: a new norm of a second product takes the approved norm picked in the dialog, and saves with its material.
    <Fact>
    Public Sub Norm_CopyTakesTheLinesOfAnotherProductsApprovedNorm()
        Norm()
        Exec("REPLACE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, Factor, Factor1, iItem) VALUES ('T38P2', 'Áo thử 2', 'CAI', 'CAI', 1, 1, 7)")
        ' T38P2's norms and their lines are deleted together; the LEFT JOIN also removes a header
        ' without lines.
        Exec("DELETE m, n FROM MM_tblNorm n LEFT JOIN MM_tblNormM m ON m.MRowID = n.MRowID WHERE n.FItemID = 'T38P2'")
        Dim screen = NormScreen("T38P2", "btnAdd")
        ' btnCopy1 opens the norm picker; norm T38N1 is focused and btnSelected takes it into the
        ' new norm.
        OnDialog(Of MM.MM_frmNormCopy1Norm)(Sub() Session.Press(screen, "btnCopy1"), Sub(f)
                                                                                     Dim norms = Session.Find(Of GridView)(f, "dgvList")
                                                                                     norms.FocusedRowHandle = Enumerable.Range(0, norms.RowCount).Single(Function(i) CStr(norms.GetRowCellValue(i, "MRowID")) = "T38N1")
                                                                                     Session.Press(f, "btnSelected")
                                                                                 End Sub)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        ' The new norm of T38P2 holds the copied material at 2.5.
        Assert.Equal({Material & "|2.500000"}, Rows("SELECT m.MItemID, m.QtyUM1 FROM MM_tblNorm n JOIN MM_tblNormM m ON m.MRowID = n.MRowID WHERE n.FItemID = 'T38P2'"))
    End Sub

    ' MN: 4 entered on a saved line of a material whose third unit is 3 of its first gives 12 in the third unit, and saves so.
    <Fact>
    Public Sub Norm_ASavedLinesThirdUnitFollowsItsFirst()
        Norm()
        ' The norm goes back to iApp 1 before Edit.
        Exec("UPDATE MM_tblNorm SET iApp = 1 WHERE MRowID = 'T38N1'")
        ' Factor3 3 with iDecUM3 2: 4 in unit one gives 4 × 3 = 12 in unit three.
        Exec("UPDATE CL_tblItemList SET Factor3 = 3, iDecUM3 = 2 WHERE ItemID = '" & Material & "'")
        Dim screen = NormScreen(Product, "btnEdit")
        ' QtyUM1 changed on the saved line, the first row of dgvItemM.
        Session.Find(Of GridView)(screen, "dgvItemM").SetRowCellValue(0, "QtyUM1", 4D)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        ' Unit three is stored as 12.000000.
        Assert.Equal({"12.000000"}, Rows("SELECT QtyUM3 FROM MM_tblNormM WHERE MRowID = 'T38N1'"))
    End Sub

    ' MN's btnRowCopy: the focused material line goes to the product's other version ticked in the dialog.
    <Fact>
    Public Sub Norm_RowCopyGivesTheLineToTheVersionTicked()
        Norm()
        Exec("UPDATE MM_tblNorm SET iApp = 1 WHERE MRowID = 'T38N1'")
        Exec("INSERT INTO MM_tblNorm (MRowID, FItemID, FColorID, VerID, VerDate1, iApp) VALUES ('T38N2', '" & Product & "', 'T38R', 'SX', CURDATE(), 1)")
        ' IsColor is switched on for the copy and back off in Finally, whatever happens in the
        ' dialog.
        SetupAP.IsColor = True
        Try
            Dim screen = NormScreen(Product, "")
            OnDialog(Of MM.MM_frmNormCopy1Row)(Sub() Session.Press(screen, "btnRowCopy"), Sub(f)
                                                                                        Dim norms = Session.Find(Of JS_GridBand)(f, "dgbList")
                                                                                        ' Version T38N2 ticked; btnAdd copies the focused
                                                                                        ' material line to it.
                                                                                        norms.CheckSelection.SelectRow(Enumerable.Range(0, norms.RowCount).Single(Function(i) CStr(norms.GetRowCellValue(i, "MRowID")) = "T38N2"), True)
                                                                                        Session.Press(f, "btnAdd")
                                                                                    End Sub)
        Finally
            SetupAP.IsColor = False
        End Try
        ' T38N2 now holds the material at 2.5.
        Assert.Equal({Material & "|2.500000"}, Rows("SELECT MItemID, QtyUM1 FROM MM_tblNormM WHERE MRowID = 'T38N2'"))
    End Sub

    ' MN's btnExcel: the sheet's material lines take the version's place and save.
    <Fact>
    Public Sub Norm_ExcelLinesSaveInPlaceOfTheVersionsLines()
        Norm()
        Exec("UPDATE MM_tblNorm SET iApp = 1 WHERE MRowID = 'T38N1'")
        ' Sheet stages the rows as the import would have saved them: 1.5 of the material at 3 %
        ' loss with remark Excel.
        Sheet("MM_tmpNormM", "SELECT '" & Material & "' AS MItemID, '' AS MColorID, '' AS MSizeID, 3 AS LossPer, 1.5 AS QtyUM1, 0 AS QtyUM2, 0 AS QtyUM3, 'Excel' AS Remark1")
        Dim screen = NormScreen(Product, "btnEdit")
        Using Session.Answer(DialogResult.OK)
            ' btnExcel's question answered OK.
            Session.Press(screen, "btnExcel")
        End Using
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        ' The version's line is the sheet's: 1.5, 3 % and Excel in place of 2.5 and 10 %.
        Assert.Equal({Material & "|1.500000|3.0000|Excel"}, Rows("SELECT MItemID, QtyUM1, LossPer, Remark1 FROM MM_tblNormM WHERE MRowID = 'T38N1'"))
    End Sub

    ' MP from production request T38SM-1 (60 of a sales order line of 100): 80 is refused and nothing saved; 60 saves.
    <Fact>
    Public Sub MasterPlan_RefusesMoreThanItsProductionRequest()
        Norm()
        Exec("REPLACE INTO SM_tblOrder (MRowID, OrderID, OrderDate) VALUES ('T38SO', 'T38SO-1', CURDATE())")
        ' Sales order T38SO-1 with a product line of 100.
        Exec("REPLACE INTO SM_tblOrderItem (RowID, MRowID, ItemID, ColorID, SizeID, QtyUM1, DevDate) VALUES ('T38SD1', 'T38SO', '" & Product & "', '', '', 100, CURDATE())")
        Exec("REPLACE INTO SM_tblMaster (MRowID, MasterID, MasterDate) VALUES ('T38SM', 'T38SM-1', CURDATE())")
        ' Production request T38SM-1 takes 60 of that line.
        Exec("REPLACE INTO SM_tblMasterItem (RowID, MRowID, SOMRowID, SODRowID, QtyUM1) VALUES ('T38SM1', 'T38SM', 'T38SO', 'T38SD1', 60)")
        ' Plans made from this request by earlier runs are removed with their lines.
        Exec("DELETE m, r FROM MM_tblMaster m JOIN MM_tblMasterR r ON r.MRowID = m.MRowID WHERE r.SMMRowID = 'T38SM'")
        ' IsOverSO is turned on and the setup re-read; Finally turns it off and re-reads.
        Exec("UPDATE SM_tblSetup SET IsOverSO = 1") : Welvotro.AP.AP_Shared.SetupSM.DataGet()
        ' saved finds the plan's lines by its memo and request.
        Dim saved = Function() Rows("SELECT r.QtyUM1 FROM MM_tblMasterR r JOIN MM_tblMaster m ON m.MRowID = r.MRowID WHERE m.Memo1 = 'T38 theo yêu cầu' AND r.SMMRowID = 'T38SM'")
        Try
            Dim screen = Session.Open("MP"), bar = Session.Find(Of Control)(screen, "JS_ActionBar1")
            Session.Press(bar, "btnAdd")
            Session.Enter(screen, "txtMemo1", "T38 theo yêu cầu")
            Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
            ' The detail tabs' first header button is clicked by reflection before the request
            ' number is typed.
            tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
            Session.Enter(screen, "txtSMID", "T38SM-1")
            Session.Press(screen, "btnSMID")
            ' 80 is over the request's 60 and saves nothing; the same screen then saves 60.
            For Each qty In {80D, 60D}
                Session.Find(Of GridView)(screen, "dgvItemR").SetRowCellValue(0, "QtyUM1", qty)
                Using Session.Answer(DialogResult.Cancel)
                    Session.Press(bar, "btnSave")
                End Using
                If qty = 80D Then Assert.Empty(saved())
            Next
        Finally
            Exec("UPDATE SM_tblSetup SET IsOverSO = 0") : Welvotro.AP.AP_Shared.SetupSM.DataGet()
        End Try
        Assert.Equal({"60.0000"}, saved())
    End Sub

    ' MP's detailed plan: a first level takes the plan's 4 products, their norm asks 4 x 2.5 x 1.1 = 11 of the material; with 3 in
    ' stock the rest (8) is bought; the level saves, comes back on edit and is locked once a second level inherits it.
    <Fact>
    Public Sub MasterPlan_DetailedLevelTakesTheNormsMaterialsLessStockAndComesBack()
        Norm()
        Exec("DELETE FROM MM_tblMasterPitem WHERE MRowID = 'T38P7'") : Exec("DELETE FROM MM_tblMasterP WHERE MRowID = 'T38P7'")
        Exec("DELETE FROM IM_tblEntryItem WHERE RowID = 'T38I7'")
        ' The inserted receipt is 3 less the material's present balance, so the balance becomes
        ' exactly 3; a balance of 10 writes -7.
        Exec("INSERT INTO IM_tblEntryItem (RowID, MRowID, ItemID, QtyUM1, IsInput) SELECT 'T38I7', 'T38I7', '" & Material & "', 3 - IM_fnQtyBal('" & Material & "', '', '', '', '', 1), 1")
        Exec("REPLACE INTO MM_tblMaster (MRowID, MasterID, MasterDate, BranchID) VALUES ('T38P7', 'T38P-7', CURDATE(), '" & JS_BranchID & "')")
        ' Plan T38P-7 in the branch asks for 4 of the product.
        Exec("REPLACE INTO MM_tblMasterR (RowID, MRowID, ItemID, QtyUM1, DevDate, iRow) VALUES ('T38R7', 'T38P7', '" & Product & "', 4, CURDATE(), 1)")
        Dim screen = Session.Open("MP")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "MRowID")) = "T38P7")
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList")
        ' The list's second tab, then the pageP detail tab, where the detailed levels are.
        tabs.SelectedTabPageIndex = 1
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageP")
        Application.DoEvents()
        ' In the level dialog the three buttons are pressed in order before the first row is read.
        OnDialog(Of MM.MM_frmMasterItem)(Sub() Session.Press(screen, "btnAdd"),
                                         Sub(f)
                                             Session.Press(f, "btnRQ")
                                             Session.Press(f, "btnMP")
                                             Session.Press(f, "btnIV")
                                             Dim r = Session.Find(Of GridView)(f, "dgvMP").GetDataRow(0)
                                             ' 4 × 2.5 × 1.1 = 11 asked, 3 in stock, 11 - 3 = 8 to
                                             ' buy.
                                             Assert.Equal("T38M 11 3 8", String.Join(" ", r("ItemID"), CDec(r("QtyRQUM1")).ToString("0"), CDec(r("QtyBAUM1")).ToString("0"), CDec(r("QtyPRUM1")).ToString("0")))
                                             Session.Press(f, "btnSave")
                                         End Sub)
        ' The screen's List object's TreeBind holds the one level saved.
        Dim tree = CType(Member(Member(screen, "List"), "TreeBind"), BindingSource)
        Assert.Equal(1, tree.Count)
        ' Edit brings the level back with the 8 to buy.
        OnDialog(Of MM.MM_frmMasterItem)(Sub() Session.Press(screen, "btnEdit"),
                                         Sub(f) Assert.Equal("T38M 8", String.Join(" ", Session.Find(Of GridView)(f, "dgvMP").GetDataRow(0)("ItemID"),
                                                                CDec(Session.Find(Of GridView)(f, "dgvMP").GetDataRow(0)("QtyPRUM1")).ToString("0"))))
        ' A second level T38C7 under the first is inserted and saved through MM_spMasterP_Save.
        Exec("INSERT INTO MM_tblMasterP (RowID, PRowID, MRowID, iTree) SELECT 'T38C7', p.RowID, p.MRowID, 2 FROM MM_tblMasterP p WHERE p.MRowID = 'T38P7'")
        Exec("CALL MM_spMasterP_Save('T38C7', (SELECT p.RowID FROM MM_tblMasterP p WHERE p.MRowID = 'T38P7' AND p.iTree = 1), 'T38P7', '', '', 2, 2, '', 'none')")
        ' The first level is locked (iLocked 1) once a second inherits it.
        Assert.Equal({"1|1", "0|2"}, Rows("SELECT CONCAT(iLocked, '|', iTree) FROM MM_tblMasterP WHERE MRowID = 'T38P7' ORDER BY iTree"))
        Exec("CALL MM_spMasterP_Del('T38C7')")
        ' Deleting the child unlocks the first level again.
        Assert.Equal({"0|1"}, Rows("SELECT CONCAT(iLocked, '|', iTree) FROM MM_tblMasterP WHERE MRowID = 'T38P7'"))
        Exec("CALL MM_spMaster_Del('T38P7')")
    End Sub

    ' Machine category T38C with machines A (80 a day of plan group T38K) and B (40 a day), and plan T38PS whose line asks 120 of the
    ' product (of group T38K) for a sales order line delivered in 20 days; no schedule yet.
    Private Shared Sub Machines()
        Items()
        Exec("INSERT IGNORE INTO EM_tblCategory (MacCateID, MacCateName1) VALUES ('T38C', 'Máy thử')")
        Exec("REPLACE INTO CL_tblItemPlan (ItemPlanID, ItemPlanName1, MacCateID) VALUES ('T38K', 'Nhóm thử', 'T38C')")
        ' The model works 1 shift of 8 hours, so machine A at 10 an hour makes 10 × 8 = 80 a day
        ' and B at 5 makes 40; the category makes 120.
        Exec("REPLACE INTO EM_tblModel (ModelID, MacCateID, WorkShift, ShiftHour) VALUES ('T38MD', 'T38C', 1, 8)")
        Exec("REPLACE INTO EM_tblMachine (MachineID, MachineName1, ModelID, MacCateID) VALUES ('T38A', 'Máy A', 'T38MD', 'T38C'), ('T38B', 'Máy B', 'T38MD', 'T38C')")
        Exec("REPLACE INTO MM_tblCapacityItem (MachineID, ItemPlanID, HourQty) VALUES ('T38A', 'T38K', 10), ('T38B', 'T38K', 5)")
        ' Machine capacity rows MMC saves are removed before the test.
        Exec("DELETE FROM MM_tblCapacity WHERE MachineID IN ('T38A', 'T38B')")
        Exec("UPDATE CL_tblItemList SET ItemPlanID = 'T38K' WHERE ItemID = '" & Product & "'")
        ' Schedule rows of plan T38PS are removed, so the plan starts with nothing laid.
        Exec("DELETE FROM MM_tblMachineSche WHERE MPMRowID = 'T38PS'")
        Exec("REPLACE INTO MM_tblMaster (MRowID, MasterID, MasterDate) VALUES ('T38PS', 'T38P-S', CURDATE())")
        ' The plan line's sales order line is delivered 20 days on.
        Exec("REPLACE INTO MM_tblMasterR (RowID, MRowID, ItemID, QtyUM1, DevDate, SODRowID) VALUES ('T38RS', 'T38PS', '" & Product & "', 120, CURDATE() + INTERVAL 20 DAY, 'T38SOD')")
    End Sub

    ' MS: the category's plan item still to lay goes through the wizard (machines picked, laid day by day, saved); reloaded, the
    ' machines carry it and nothing is left to lay.
    <Fact>
    Public Sub MachineSchedule_LaysAPlanItemOnTheMachinesAndShowsItAgain()
        Machines()
        Dim screen = Session.Open("MS")
        Session.Enter(screen, "cmbMacCateID", "T38C")
        ' The period ends six days on.
        Session.Enter(screen, "cldDate2", Today.AddDays(6))
        ' 120 is the category's day output; 720 is 6 working days × 120.
        Assert.Equal({120D, 720D}, {Session.Find(Of Welvotro.Libs.JS_CalcEdit)(screen, "nudPlanDayMax").Value, Session.Find(Of Welvotro.Libs.JS_CalcEdit)(screen, "nudCapacity").Value})
        Session.Press(screen, "btnData")
        Dim items = Session.Find(Of GridView)(CType(Member(screen, "ucPage3"), Control), "dgvItem")
        ' The whole 120 is still to lay.
        Assert.Equal("120", CDec(items.GetDataRow(0)("RemainQty")).ToString("0"))
        ' OnRowCellClick with 2 clicks is a double-click on the item's row, which opens the
        ' wizard.
        OnDialog(Of MM.MM_frmMachineScheB)(Sub() GetType(GridView).GetMethod("OnRowCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
                                                     Invoke(items, {0, items.Columns("ItemID"), MouseButtons.Left, 2, Point.Empty}),
                                           Sub(f)
                                               ' The presses follow the wizard as the user goes
                                               ' through it; both machines are ticked on its second
                                               ' step.
                                               Session.Press(f, "btnPivot")
                                               Dim machines = Session.Find(Of Welvotro.Libs.JS_GridBand)(CType(Member(f, "ucStep2"), Control), "dgvStep2")
                                               machines.CheckSelection.SelectRow(0, True) : machines.CheckSelection.SelectRow(1, True)
                                               Session.Press(f, "btnPivot")
                                               Session.Press(f, "btnPrint")
                                               Session.Press(f, "btnPivot")
                                           End Sub)
        ' A carries 80 and B 40, the 120 split by their day output.
        Assert.Equal({"T38A|80", "T38B|40"}, Rows("SELECT MachineID, CAST(SUM(PlanQty) AS SIGNED) FROM MM_tblMachineSche WHERE MPMRowID = 'T38PS' GROUP BY MachineID ORDER BY MachineID"))
        Session.Press(screen, "btnData")
        Dim plan = Session.Find(Of GridView)(CType(Member(screen, "ucPage1"), Control), "dgvPlan1")
        Assert.Equal({"T38A 80", "T38B 40"}, Enumerable.Range(0, plan.RowCount).Select(Function(i) plan.GetRowCellValue(i, "MachineID") & " " & CDec(plan.GetRowCellValue(i, "PlanQty")).ToString("0")))
        ' Nothing is left to lay.
        Assert.Equal(0, items.RowCount)
        Exec("CALL MM_spMaster_Del('T38PS')")
    End Sub

    ' MS's move: a picked machine's days from a date on move by n days unless one would pass its sales order's delivery (nothing moves,
    ' the late day comes back); filling, its days lie on the next working days from the date + n, the empty days between them taken.
    <Fact>
    Public Sub MachineScheduleMove_RefusesToPassTheDeliveryAndFillsEmptyDays()
        Machines()
        ' Machine A has 80 laid today and 40 three days on.
        Exec("INSERT INTO MM_tblMachineSche (MPMRowID, ViewI3ID, MachineID, PlanDate, PlanQty) VALUES ('T38PS', '" & Product & "||', 'T38A', CURDATE(), 80), ('T38PS', '" & Product & "||', 'T38A', CURDATE() + INTERVAL 3 DAY, 40)")
        Exec("DELETE FROM CZ_tblSelectedList WHERE SessionID = 'T38MS'")
        ' Machine A is picked for session T38MS.
        Exec("CALL CZ_spSelectedList_Save('T38MS', '', 'MS', '', 'T38A')")
        ' Moving by 19 would put day 3 on day 22, past the delivery on day 20, so nothing moves
        ' and the late day's row, 40 in its sixth column, comes back.
        Assert.Equal({"0|40"}, Rows("CALL MM_spMachineScheV_Set1('T38MS', CURDATE(), 19)").Select(Function(r) r.Split("|"c)(0) & "|" & CDec(r.Split("|"c)(5)).ToString("0")))
        ' Both days are where they were.
        Assert.Equal({"0|80", "3|40"}, Rows("SELECT DATEDIFF(PlanDate, CURDATE()), CAST(PlanQty AS SIGNED) FROM MM_tblMachineSche WHERE MPMRowID = 'T38PS' ORDER BY PlanDate"))
        ' Set2 fills machine A's days from the date plus 1.
        Rows("CALL MM_spMachineScheV_Set2('T38MS', CURDATE(), 1)")
        ' The first two of days 1 to 3 that are not Sundays: with today a Saturday, days 2 and 3.
        Dim expected = Enumerable.Range(1, 3).Where(Function(d) Today.AddDays(d).DayOfWeek <> DayOfWeek.Sunday).Take(2).Select(Function(d) d.ToString())
        Assert.Equal(expected.Zip({"80", "40"}, Function(d, q) d & "|" & q), Rows("SELECT DATEDIFF(PlanDate, CURDATE()), CAST(PlanQty AS SIGNED) FROM MM_tblMachineSche WHERE MPMRowID = 'T38PS' ORDER BY PlanDate"))
        Exec("CALL MM_spMaster_Del('T38PS')")
    End Sub

    ' MMC: machine A's own shifts and its output an hour saved; reopened, it has them, and its output a day, which MS and the
    ' capacity reports read, follows: 2 shifts of 8 hours at 12 an hour.
    <Fact>
    Public Sub Capacity_SavesAMachinesShiftsAndOutputAnHourAndTheyComeBackOnReopen()
        Machines()
        Dim screen = Session.Open("MMC")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "MachineID")) = "T38A")
        Application.DoEvents()
        Session.Press(screen, "btnEdit")
        Session.Enter(screen, "nudShiftEmp", 3D)
        ' 3 workers a shift and 2 shifts a day.
        Session.Enter(screen, "nudShiftDay", 2D)
        Dim lines = Session.Find(Of GridView)(screen, "dgvDetail")
        ' 12 an hour for plan group T38K.
        lines.SetRowCellValue(0, "HourQty", 12D)
        Session.Press(screen, "btnSave")
        ' The shift hours, 8, come along from the model.
        Assert.Equal({"3.00|2.00|8.00|T38K|12.0000"}, Rows("SELECT c.ShiftEmp, c.ShiftDay, c.ShiftHour, i.ItemPlanID, i.HourQty FROM MM_tblCapacity c JOIN MM_tblCapacityItem i ON i.MachineID = c.MachineID WHERE c.MachineID = 'T38A'"))
        ' 2 shifts × 8 hours × 12 = 192 a day.
        Assert.Equal({"192.0000"}, Rows("SELECT MM_fnMacDayMax('T38A')"))
        Dim list2 = Session.Find(Of GridView)(Session.Open("MMC"), "dgvList")
        Assert.Equal(2D, CDec(list2.GetRowCellValue(Enumerable.Range(0, list2.RowCount).Single(Function(i) CStr(list2.GetRowCellValue(i, "MachineID")) = "T38A"), "ShiftDay")))
        ' The machine's own row is removed so other tests read the model's figures.
        Exec("DELETE FROM MM_tblCapacity WHERE MachineID = 'T38A'")
        Exec("CALL MM_spMaster_Del('T38PS')")
    End Sub

    ' MMC's standard of the machine categories (its tools' dialog): a category's output an hour changed and saved is kept.
    <Fact>
    Public Sub CapacityCate_SavesACategorysOutputAnHour()
        Machines()
        Exec("REPLACE INTO MM_tblCapacityCate (MacCateID, ItemPlanID, PlanHourStd, PlanMonDay) VALUES ('T38C', 'T38K', 12, 20)")
        Dim screen = Session.Open("MMC")
        Session.Press(screen, "btnTools")
        OnDialog(Of MM.MM_frmCapacityCate)(Sub() Session.Press(screen, "btnMacCate"), Sub(f)
                                                                                        Session.Press(f, "btnEdit")
                                                                                        ' The dialog's ListData table is changed directly:
                                                                                        ' PlanHourStd 15.
                                                                                        CType(Member(f, "ListData"), DataTable).Rows.Cast(Of DataRow).Single(Function(r) CStr(r("MacCateID")) = "T38C")("PlanHourStd") = 15D
                                                                                        Session.Press(f, "btnSave")
                                                                                        ' Abort closes the dialog, so OnDialog leaves its
                                                                                        ' result alone.
                                                                                        f.DialogResult = DialogResult.Abort
                                                                                    End Sub)
        Assert.Equal({"15.0000"}, Rows("SELECT PlanHourStd FROM MM_tblCapacityCate WHERE MacCateID = 'T38C'"))
        Exec("DELETE FROM MM_tblCapacityCate WHERE MacCateID = 'T38C'")
        Exec("CALL MM_spMaster_Del('T38PS')")
    End Sub

    ' MO's and MR's sales order pickers (their tools' "from the sales order"): of the sales order's lines they offer those of the
    ' document's stage, and the line picked comes in as the document's product line; MR saves it with its sales order.
    <Theory>
    <InlineData("MO", "btnCSO", "dgvItemF")>
    <InlineData("MR", "btnSO", "dgvItem")>
    Public Sub SalesOrderPicker_OffersTheStagesLinesAndTheDocumentTakesThem(code As String, button As String, grid As String)
        Items()
        Exec("INSERT IGNORE INTO CL_tblPMStage (StageID, StageName1) VALUES ('T38S1', 'Cắt thử')")
        ' The product is in stage T38S1 and the material in T38S2.
        Exec("UPDATE CL_tblItemList SET StageID = IF(ItemID = '" & Product & "', 'T38S1', 'T38S2') WHERE ItemID IN ('" & Product & "', '" & Material & "')")
        Exec("REPLACE INTO SM_tblOrder (MRowID, OrderID, OrderDate) VALUES ('T38SO', 'T38SO-1', CURDATE())")
        ' Sales order lines of 30 of the product and 20 of the material.
        Exec("REPLACE INTO SM_tblOrderItem (RowID, MRowID, ItemID, ColorID, SizeID, QtyUM1, DevDate) VALUES ('T38SD1', 'T38SO', '" & Product & "', '', '', 30, CURDATE()), ('T38SD2', 'T38SO', '" & Material & "', '', '', 20, CURDATE())")
        ' Requests made from line T38SD1 by earlier runs are removed.
        Exec("DELETE i, r FROM MM_tblRequire r JOIN MM_tblRequireItem i ON i.MRowID = r.MRowID WHERE i.SODRowID = 'T38SD1'")
        Exec("INSERT INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment) VALUES ('T38W', 'Xưởng thống kê', 1) ON DUPLICATE KEY UPDATE IsDepartment = 1")
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, iStore) VALUES ('T38K1', 'Kho thử', 0)")
        ' Object and store caches cleared, so the screen's combos have T38W and T38K1.
        JS_dtObject = Nothing : JS_dtStore = Nothing
        Dim screen = Session.Open(code)
        Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnAdd")
        Session.Enter(screen, "cmbStageID", "T38S1")
        ' IsDirectSO is turned on and put back in Finally.
        Dim direct = Welvotro.AP.AP_Shared.SetupMM.IsDirectSO
        Welvotro.AP.AP_Shared.SetupMM.IsDirectSO = True
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        ' The tools header button is the one tagged Tool.
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons.Cast(Of Object).Single(Function(b) "Tool".Equals(CObj(b).Tag))})
        Dim pick As Action(Of Form) = Sub(f)
                                          Session.Enter(f, "txtSOID", "T38SO-1")
                                          Session.Press(f, "btnCalc")
                                          Dim offered = Session.Find(Of GridView)(f, "dgvItem")
                                          ' The stage's line alone is offered: the product, not
                                          ' the material.
                                          Assert.Equal({Product}, Enumerable.Range(0, offered.RowCount).Select(Function(i) CStr(offered.GetRowCellValue(i, "ItemID"))))
                                          offered.SelectRow(0)
                                          Session.Press(f, "btnOK")
                                      End Sub
        Try
            If code = "MO" Then OnDialog(Of MM.MM_frmOrderGSO)(Sub() Session.Press(screen, button), pick) Else OnDialog(Of MM.MM_frmRequireGSO)(Sub() Session.Press(screen, button), pick)
        Finally
            Welvotro.AP.AP_Shared.SetupMM.IsDirectSO = direct
        End Try
        Dim lines = Session.Find(Of GridView)(screen, grid)
        ' The document's product line is the 30 picked.
        Assert.Equal({Product & "|30"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) lines.GetRowCellValue(i, "FItemID") & "|" & CDec(lines.GetRowCellValue(i, "QtyUM1")).ToString("0")))
        ' MO stops here; MR is saved as well.
        If code <> "MR" Then Return
        Session.Enter(screen, "cmbObjectID", "T38W")
        Session.Enter(screen, "txtMemo1", "Yêu cầu theo đơn hàng")
        lines.SetRowCellValue(0, "StoreID", "T38K1")
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnSave")
        End Using
        ' Saved with its sales order T38SO and the 30.
        Assert.Equal({"T38SO|30.0000"}, Rows("SELECT i.SOMRowID, i.QtyUM1 FROM MM_tblRequireItem i WHERE i.SODRowID = 'T38SD1'"))
        Exec("DELETE i, r FROM MM_tblRequire r JOIN MM_tblRequireItem i ON i.MRowID = r.MRowID WHERE i.SODRowID = 'T38SD1'")
    End Sub

    ' MO's sales order picker: a product whose key is 25 characters long (item|colour|size past 20) comes in whole.
    <Fact>
    Public Sub SalesOrderPicker_TakesALongProductWhole()
        ' T38P- and 20 letters make 25 characters, so the item-colour-size key passes 20.
        Dim longItem = "T38P-" & New String("L"c, 20)
        Exec("REPLACE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, Factor, Factor1, iItem, StageID) VALUES ('" & longItem & "', 'Áo dài thử', 'CAI', 'CAI', 1, 1, 7, 'T38S1')")
        Exec("INSERT IGNORE INTO CL_tblPMStage (StageID, StageName1) VALUES ('T38S1', 'Cắt thử')")
        Exec("REPLACE INTO SM_tblOrder (MRowID, OrderID, OrderDate) VALUES ('T38SOL', 'T38SO-L', CURDATE())")
        Exec("REPLACE INTO SM_tblOrderItem (RowID, MRowID, ItemID, ColorID, SizeID, QtyUM1, DevDate) VALUES ('T38SDL', 'T38SOL', '" & longItem & "', '', '', 12, CURDATE())")
        ' Item cache cleared so MO knows the new item.
        JS_dtItem = Nothing
        Dim screen = Session.Open("MO")
        Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnAdd")
        Session.Enter(screen, "cmbStageID", "T38S1")
        Dim direct = Welvotro.AP.AP_Shared.SetupMM.IsDirectSO
        Welvotro.AP.AP_Shared.SetupMM.IsDirectSO = True
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons.Cast(Of Object).Single(Function(b) "Tool".Equals(CObj(b).Tag))})
        Try
            OnDialog(Of MM.MM_frmOrderGSO)(Sub() Session.Press(screen, "btnCSO"), Sub(f)
                                                                                 Session.Enter(f, "txtSOID", "T38SO-L")
                                                                                 Session.Press(f, "btnCalc")
                                                                                 Session.Find(Of GridView)(f, "dgvItem").SelectRow(0)
                                                                                 Session.Press(f, "btnOK")
                                                                             End Sub)
        Finally
            Welvotro.AP.AP_Shared.SetupMM.IsDirectSO = direct
        End Try
        Dim lines = Session.Find(Of GridView)(screen, "dgvItemF")
        ' The line carries the long ID whole, with 12.
        Assert.Equal({longItem & "|12"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) lines.GetRowCellValue(i, "FItemID") & "|" & CDec(lines.GetRowCellValue(i, "QtyUM1")).ToString("0")))
    End Sub

    ' MO's and MR's plan pickers (their tools' plan number button): the approved plan is listed, its line still to take is offered, split
    ' into production and outsourcing (the product's group outsourced: 50 to outsource, 20 taken by an outsourcing order or request, 30
    ' left), and the line ticked comes in as the document's product line.
    <Theory>
    <InlineData("MO", "dgvItemF")>
    <InlineData("MR", "dgvItem")>
    Public Sub PlanPicker_ListsTheApprovedPlanAndTheDocumentTakesItsLine(code As String, grid As String)
        Items()
        ' Group T38GO with iSplitMP 3, under which the product's plan line counts as outsourcing.
        Exec("INSERT IGNORE INTO CL_tblItemGrp (ItemGrpID, ItemGrpName1, iSplitMP) VALUES ('T38GO', 'Gia công thử', 3)")
        Exec("UPDATE CL_tblItemList SET ItemGrpID = 'T38GO' WHERE ItemID = '" & Product & "'")
        ' Plan T38P-G, approved (iApp 3), asks 50 of the product.
        Exec("REPLACE INTO MM_tblMaster (MRowID, MasterID, MasterDate, BranchID, iApp) VALUES ('T38PG', 'T38P-G', CURDATE(), '" & JS_BranchID & "', 3)")
        Exec("REPLACE INTO MM_tblMasterR (RowID, MRowID, ItemID, QtyUM1, DevDate) VALUES ('T38RG', 'T38PG', '" & Product & "', 50, CURDATE())")
        ' Outsourcing order OO and request OR each took 20 of the plan's line.
        Exec("REPLACE INTO MM_tblOrder (MRowID, OrderID, OrderDate, TransID) VALUES ('T38OH', 'T38O-H', CURDATE(), 'OO')")
        Exec("REPLACE INTO MM_tblOrderF (RowID, MRowID, MPMRowID, FItemID, QtyUM1) VALUES ('T38FH', 'T38OH', 'T38PG', '" & Product & "', 20)")
        Exec("REPLACE INTO MM_tblRequire (MRowID, RequireID, RequireDate, TransID) VALUES ('T38QH', 'T38Q-H', CURDATE(), 'OR')")
        Exec("REPLACE INTO MM_tblRequireItem (RowID, MRowID, MPMRowID, FItemID, QtyUM1) VALUES ('T38IH', 'T38QH', 'T38PG', '" & Product & "', 20)")
        Dim split = ""
        Dim screen = Session.Open(code)
        Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnAdd")
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons.Cast(Of Object).Single(Function(b) "Tool".Equals(CObj(b).Tag))})
        Dim box = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(screen, "txtMPID")
        Dim pick As Action(Of Form) = Sub(f)
                                          Dim plans = Session.Find(Of GridView)(f, "dgvList")
                                          plans.SelectRow(Enumerable.Range(0, plans.RowCount).Single(Function(i) CStr(plans.GetRowCellValue(i, "MasterID")) = "T38P-G"))
                                          Session.Press(f, "btnGrid")
                                          Dim offered = Session.Find(Of JS_GridBanded)(f, "dgvItem")
                                          ' Production then outsourcing: planned, taken by this
                                          ' kind of document, left; expected 0 0 0 50 20 30.
                                          split = String.Join(" ", {"MP1", code & "1", "RM1", "MP2", code & "2", "RM2"}.Select(Function(c) CDec(offered.GetRowCellValue(0, "QtyUM1" & c)).ToString("0")))
                                          offered.CheckSelection.SelectRow(0, True)
                                          Session.Press(f, "btnPivot")
                                      End Sub
        Try
            If code = "MO" Then OnDialog(Of MM.MM_frmOrderGMP)(Sub() box.PerformClick(box.Properties.Buttons(0)), pick) Else OnDialog(Of MM.MM_frmRequireGMP)(Sub() box.PerformClick(box.Properties.Buttons(0)), pick)
        Finally
            ' Fixture rows go in Finally before the checks, which read values kept in split and on
            ' the screen.
            For Each t In {"MM_tblOrderF WHERE RowID = 'T38FH'", "MM_tblOrder WHERE MRowID = 'T38OH'", "MM_tblRequireItem WHERE RowID = 'T38IH'", "MM_tblRequire WHERE MRowID = 'T38QH'"}
                Exec("DELETE FROM " & t)
            Next
            Exec("CALL MM_spMaster_Del('T38PG')")
        End Try
        Assert.Equal("0 0 0 50 20 30", split)
        Dim lines = Session.Find(Of GridView)(screen, grid)
        ' The 30 left comes in as the product line.
        Assert.Equal({Product & "|30"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) lines.GetRowCellValue(i, "FItemID") & "|" & CDec(lines.GetRowCellValue(i, "QtyUM1")).ToString("0")))
    End Sub

    ' MO's plan number typed in its tools: of the plan's two lines, only the one of the order's stage comes in.
    <Fact>
    Public Sub Order_PlanNumberTakesOnlyTheLinesOfTheOrdersStage()
        Items()
        Exec("INSERT IGNORE INTO CL_tblPMStage (StageID, StageName1) VALUES ('T38S1', 'Cắt thử'), ('T38S2', 'May thử')")
        Exec("UPDATE CL_tblItemList SET StageID = IF(ItemID = '" & Product & "', 'T38S1', 'T38S2') WHERE ItemID IN ('" & Product & "', '" & Material & "')")
        Exec("REPLACE INTO MM_tblMaster (MRowID, MasterID, MasterDate, BranchID, iApp) VALUES ('T38PT', 'T38P-T', CURDATE(), '" & JS_BranchID & "', 3)")
        ' Plan T38P-T: 40 of the product (stage T38S1) and 20 of the material (stage T38S2).
        Exec("REPLACE INTO MM_tblMasterR (RowID, MRowID, ItemID, QtyUM1, DevDate) VALUES ('T38RT1', 'T38PT', '" & Product & "', 40, CURDATE()), ('T38RT2', 'T38PT', '" & Material & "', 20, CURDATE())")
        Dim screen = Session.Open("MO")
        Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnAdd")
        ' The order's stage T38S1.
        Session.Enter(screen, "cmbStageID", "T38S1")
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons.Cast(Of Object).Single(Function(b) "Tool".Equals(CObj(b).Tag))})
        Session.Enter(screen, "txtMPID", "T38P-T")
        Try
            Session.Press(screen, "btnMPID")
        Finally
            Exec("CALL MM_spMaster_Del('T38PT')")
        End Try
        Dim lines = Session.Find(Of GridView)(screen, "dgvItemF")
        ' The product's 40 alone comes in.
        Assert.Equal({Product & "|40"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) lines.GetRowCellValue(i, "FItemID") & "|" & CDec(lines.GetRowCellValue(i, "QtyUM1")).ToString("0")))
    End Sub

    ' MO's request picker (its tools' request number button): the approved request is listed, and its line ticked comes in as the
    ' order's product line.
    <Fact>
    Public Sub Order_RequestPickerListsTheApprovedRequestAndTheOrderTakesItsLine()
        Items()
        Exec("DELETE FROM MM_tblRequireItem WHERE MRowID = 'T38QG'")
        ' Request T38Q-G, approved (iApp 3), with a line of 15 due today.
        Exec("REPLACE INTO MM_tblRequire (MRowID, RequireID, RequireDate, TransID, BranchID, iApp) VALUES ('T38QG', 'T38Q-G', CURDATE(), 'MR', '" & JS_BranchID & "', 3)")
        Exec("INSERT INTO MM_tblRequireItem (RowID, MRowID, FItemID, QtyUM1, DateTime2) VALUES ('T38IG', 'T38QG', '" & Product & "', 15, CURDATE())")
        Dim screen = Session.Open("MO")
        Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnAdd")
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons.Cast(Of Object).Single(Function(b) "Tool".Equals(CObj(b).Tag))})
        Dim box = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(screen, "txtMRID")
        Try
            OnDialog(Of MM.MM_frmOrderGMR)(Sub() box.PerformClick(box.Properties.Buttons(0)), Sub(f)
                                                                                                 Dim requests = Session.Find(Of GridView)(f, "dgvList")
                                                                                                 requests.SelectRow(Enumerable.Range(0, requests.RowCount).Single(Function(i) CStr(requests.GetRowCellValue(i, "RequireID")) = "T38Q-G"))
                                                                                                 Session.Press(f, "btnGrid")
                                                                                                 Session.Find(Of GridView)(f, "dgvItem").SelectRow(0)
                                                                                                 Session.Press(f, "btnPivot")
                                                                                             End Sub)
        Finally
            Exec("DELETE FROM MM_tblRequireItem WHERE MRowID = 'T38QG'")
            Exec("DELETE FROM MM_tblRequire WHERE MRowID = 'T38QG'")
        End Try
        Dim lines = Session.Find(Of GridView)(screen, "dgvItemF")
        ' The order's line is the 15.
        Assert.Equal({Product & "|15"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) lines.GetRowCellValue(i, "FItemID") & "|" & CDec(lines.GetRowCellValue(i, "QtyUM1")).ToString("0")))
    End Sub

    ' MR's list for a user who is no administrator (its Except reads the user's right, A): the request is listed.
    <Fact>
    Public Sub Request_ListShowsARequestToAUserWhoIsNoAdministrator()
        ' The request's creator is the logged-in user.
        Exec("REPLACE INTO MM_tblRequire (MRowID, RequireID, RequireDate, TransID, BranchID, CreatorID) VALUES ('T38QA', 'T38Q-A', CURDATE(), 'MR', '" & JS_BranchID & "', '" & JS_LoginID & "')")
        Dim admin = JS_IsAdmin
        ' JS_IsAdmin turned off so the list's rights filter applies; restored in Finally.
        JS_IsAdmin = False
        Try
            Dim list = Session.Find(Of GridView)(Session.Open("MR"), "dgvList")
            Assert.Contains(Enumerable.Range(0, list.RowCount), Function(i) CStr(list.GetRowCellValue(i, "RequireID")) = "T38Q-A")
        Finally
            JS_IsAdmin = admin
            Exec("DELETE FROM MM_tblRequire WHERE MRowID = 'T38QA'")
        End Try
    End Sub

    ' MF's and MW's lists for a user who is no administrator (their Except reads the user's right, A, and the document, G or W): the
    ' user's document is listed, and Thêm starts a new one.
    <Fact>
    Public Sub ProductAndStatistic_ListShowADocumentToAUserWhoIsNoAdministrator()
        ' values is the shared start of both rows: key, number, date, branch and creator; the
        ' transaction code closes each.
        Dim values = "('T38D1', 'T38D-1', CURDATE(), '" & JS_BranchID & "', '" & JS_LoginID & "', "
        Exec("REPLACE INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, BranchID, CreatorID, TransID) VALUES " & values & "'MF')")
        ' A product header row for the MF entry.
        Exec("REPLACE INTO MM_tblProduct (MRowID) VALUES ('T38D1')")
        Exec("REPLACE INTO MM_tblStatistic (MRowID, DocumentID, DocumentDate, BranchID, CreatorID, TransID) VALUES " & values & "'MW')")
        Dim admin = JS_IsAdmin
        JS_IsAdmin = False
        Try
            For Each code In {"MF", "MW"}
                Dim screen = Session.Open(code), list = Session.Find(Of GridView)(screen, "dgvList")
                Assert.Contains(Enumerable.Range(0, list.RowCount), Function(i) CStr(list.GetRowCellValue(i, "DocumentID")) = "T38D-1")
                ' Session.Thrown gives Nothing when Add raises no exception.
                Assert.Null(Session.Thrown(Sub() Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnAdd")))
            Next
        Finally
            JS_IsAdmin = admin
        End Try
    End Sub

    ' MR: two requests saved from the screen under automatic numbers: each is saved under the number its screen showed, the second
    ' under the next.
    <Fact>
    Public Sub Request_ASecondRequestSavesUnderTheNumberItsScreenShows()
        Items()
        Exec("INSERT INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment) VALUES ('T38W', 'Xưởng thống kê', 1) ON DUPLICATE KEY UPDATE IsDepartment = 1")
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, iStore) VALUES ('T38K1', 'Kho thử', 0)")
        ' Requests of earlier runs are removed by their memo.
        Exec("DELETE FROM MM_tblRequireItem WHERE MRowID IN (SELECT r.MRowID FROM MM_tblRequire r WHERE r.Memo1 LIKE 'T38 yêu cầu%')")
        Exec("DELETE FROM MM_tblRequire WHERE Memo1 LIKE 'T38 yêu cầu%'")
        Dim shown As New List(Of String)
        For k = 1 To 2
            Dim screen = Session.Open("MR")
            Session.Press(screen, "btnAdd")
            Session.Enter(screen, "cmbObjectID", "T38W")
            Session.Enter(screen, "txtMemo1", "T38 yêu cầu " & k)
            Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
            ' BaseView.OnClick is invoked by reflection so the lines grid gets its first row.
            GetType(DevExpress.XtraGrid.Views.Base.BaseView).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lines, {EventArgs.Empty})
            lines.SetRowCellValue(0, "FItemID", Product)
            lines.SetRowCellValue(0, "StoreID", "T38K1")
            lines.SetRowCellValue(0, "QtyUM1", 10D)
            lines.SetRowCellValue(0, "DateTime2", Today)
            Using Session.Answer(DialogResult.Cancel)
                Session.Press(screen, "btnSave")
            End Using
            ' The number the screen shows after the save.
            shown.Add(Session.Find(Of Control)(screen, "txtRequireID").Text)
        Next
        ' Ordered by memo, 1 then 2.
        Assert.Equal(shown, Rows("SELECT RequireID FROM MM_tblRequire WHERE Memo1 LIKE 'T38 yêu cầu%' ORDER BY Memo1"))
        ' The two numbers differ.
        Assert.NotEqual(shown(0), shown(1))
    End Sub

    ' MNE: a norm's material line found, edited in the grid and saved; reopened, the line has its new quantity.
    <Fact>
    Public Sub NormEdit_SavesAMaterialLinesQuantityAndItComesBackOnReopen()
        Norm()
        Dim screen = Session.Open("MNE")
        Dim grid = Session.Find(Of DevExpress.XtraGrid.Views.BandedGrid.BandedGridView)(screen, "dgbList")
        ' Line finds the norm line T38N1M by RowID in a given grid.
        Dim Line = Function(g As GridView) Enumerable.Range(0, g.RowCount).Single(Function(i) CStr(g.GetRowCellValue(i, "RowID")) = "T38N1M")
        Session.Press(screen, "btnEdit")
        grid.SetRowCellValue(Line(grid), "QtyUM1", 3D)
        Session.Press(screen, "btnSave")
        ' Stored as 3.000000.
        Assert.Equal({"3.000000"}, Rows("SELECT QtyUM1 FROM MM_tblNormM WHERE RowID = 'T38N1M'"))
        Dim grid2 = Session.Find(Of DevExpress.XtraGrid.Views.BandedGrid.BandedGridView)(Session.Open("MNE"), "dgbList")
        ' A fresh MNE shows 3.
        Assert.Equal(3D, CDec(grid2.GetRowCellValue(Line(grid2), "QtyUM1")))
    End Sub

    ' MNT: the norms found are tried into the user's trial table and shown from it.
    <Fact>
    Public Sub NormTrial_TakesTheNormsFoundIntoTheTrialTable()
        Norm()
        Dim grid = Session.Find(Of DevExpress.XtraGrid.Views.BandedGrid.BandedGridView)(Session.Open("MNT"), "dgbList")
        Assert.Contains(Enumerable.Range(0, grid.RowCount), Function(i) CStr(grid.GetRowCellValue(i, "RowID")) = "T38N1M")
        ' The trial table is per output name: z<JS_OutputName>_MM_NormTrial.
        Assert.Equal({Material & "|2.500000"}, Rows("SELECT MItemID, QtyUM1 FROM `z" & JS_OutputName & "_MM_NormTrial` WHERE RowID = 'T38N1M'"))
    End Sub

    ' MW: a statistic of department T38W on machine A takes by its number the products that order T38O-21 still has to make (not
    ' those of the department's other order) and saves 15 of its 40, shown again; the order then has 25 left to record.
    <Fact>
    Public Sub Statistic_TakesAnOrdersProductsByItsNumberAndTheOrderKeepsWhatIsLeft()
        Machines()
        ' IsCap set on the category.
        Exec("UPDATE EM_tblCategory SET IsCap = 1 WHERE MacCateID = 'T38C'")
        Exec("INSERT INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment) VALUES ('T38W', 'Xưởng thống kê', 1) ON DUPLICATE KEY UPDATE IsDepartment = 1")
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1) VALUES ('T38K1', 'Kho thử')")
        Exec("REPLACE INTO HT_tblShiftList (ShiftID, ShiftName1, ShiftHour, iShift) VALUES ('T38S', 'Ca thử', 8, 1)")
        Exec("DELETE s, i FROM MM_tblStatistic s JOIN MM_tblStatisticItem i ON i.MRowID = s.MRowID WHERE i.MOMRowID = 'T38O21'")
        ' Two orders of workshop T38W: T38O21 of 40 and T38O22 of 25.
        Exec("REPLACE INTO MM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID) VALUES ('T38O21', 'T38O-21', CURDATE(), 'T38W', '" & JS_BranchID & "', 'MO'), ('T38O22', 'T38O-22', CURDATE(), 'T38W', '" & JS_BranchID & "', 'MO')")
        Exec("REPLACE INTO MM_tblOrderF (RowID, MRowID, StoreID, FItemID, QtyUM1) VALUES ('T38F21', 'T38O21', 'T38K1', '" & Product & "', 40), ('T38F22', 'T38O22', 'T38K1', '" & Product & "', 25)")
        Dim screen = Session.Open("MW")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbObjectID", "T38W")
        Session.Enter(screen, "cmbMachineID", "T38A")
        Session.Enter(screen, "cmbShiftID", "T38S")
        Session.Enter(screen, "txtMemo1", "Thống kê thử")
        ' The tools flyout opens so the order box and its button can be used.
        Session.Find(Of DevExpress.Utils.FlyoutPanel)(screen, "flpTools").ShowPopup()
        Session.Enter(screen, "txtMOID", "T38O-21")
        Session.Press(screen, "btnMOID")
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        ' 40 from T38O21 alone, not the 25 of T38O22.
        Assert.Equal({"T38O21|40"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) lines.GetRowCellValue(i, "MOMRowID") & "|" & CDec(lines.GetRowCellValue(i, "QtyUM1")).ToString("0")))
        lines.SetRowCellValue(0, "QtyUM1", 15D)
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnSave")
        End Using
        ' 15 saved on machine A.
        Assert.Equal({"T38A|15.0000"}, Rows("SELECT s.MachineID, i.QtyUM1 FROM MM_tblStatistic s JOIN MM_tblStatisticItem i ON i.MRowID = s.MRowID WHERE i.MOMRowID = 'T38O21'"))
        Dim saved = Session.Find(Of GridView)(screen, "dgvItem")
        Assert.Equal({"T38O-21|15"}, Enumerable.Range(0, saved.RowCount).Select(Function(i) saved.GetRowCellValue(i, "MOID") & "|" & CDec(saved.GetRowCellValue(i, "QtyUM1")).ToString("0")))
        ' The ninth column for the order: 40 - 15 = 25.
        Assert.Equal({"25"}, Rows("CALL MM_spStatisticItem_GMO('T38O-21', CURDATE(), 'T38W', 1, 1)").Select(Function(r) CDec(r.Split("|"c)(8)).ToString("0")))
        Exec("DELETE FROM MM_tblOrderF WHERE MRowID IN ('T38O21', 'T38O22')")
        Exec("DELETE FROM MM_tblOrder WHERE MRowID IN ('T38O21', 'T38O22')")
        Exec("CALL MM_spMaster_Del('T38PS')")
    End Sub

    ' MW's order picker (its tools' order number button): of an order's two products, the one ticked comes in as the statistic's line.
    <Fact>
    Public Sub Statistic_OrderPickerTakesOnlyTheTickedProduct()
        Machines()
        Exec("UPDATE EM_tblCategory SET IsCap = 1 WHERE MacCateID = 'T38C'")
        Exec("INSERT INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment) VALUES ('T38W', 'Xưởng thống kê', 1) ON DUPLICATE KEY UPDATE IsDepartment = 1")
        Exec("REPLACE INTO HT_tblShiftList (ShiftID, ShiftName1, ShiftHour, iShift) VALUES ('T38S', 'Ca thử', 8, 1)")
        Exec("REPLACE INTO MM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID, iApp) VALUES ('T38O23', 'T38O-23', CURDATE(), 'T38W', '" & JS_BranchID & "', 'MO', 3)")
        ' Order T38O-23, approved, with the product (40) and the material (25).
        Exec("REPLACE INTO MM_tblOrderF (RowID, MRowID, FItemID, QtyUM1, iRow) VALUES ('T38F23', 'T38O23', '" & Product & "', 40, 1), ('T38F24', 'T38O23', '" & Material & "', 25, 2)")
        Dim screen = Session.Open("MW")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbObjectID", "T38W")
        Session.Enter(screen, "cmbMachineID", "T38A")
        Session.Enter(screen, "cmbShiftID", "T38S")
        Session.Find(Of DevExpress.Utils.FlyoutPanel)(screen, "flpTools").ShowPopup()
        Dim box = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(screen, "txtMOID")
        OnDialog(Of MM.MM_frmStatisticGMO)(Sub() box.PerformClick(box.Properties.Buttons(0)), Sub(f)
                                                                                                 Dim orders = Session.Find(Of GridView)(f, "dgvList")
                                                                                                 orders.SelectRow(Enumerable.Range(0, orders.RowCount).Single(Function(i) CStr(orders.GetRowCellValue(i, "OrderID")) = "T38O-23"))
                                                                                                 Session.Press(f, "btnGrid")
                                                                                                 Dim products = Session.Find(Of GridView)(f, "dgvItem")
                                                                                                 ' The product row ticked alone.
                                                                                                 products.SelectRow(Enumerable.Range(0, products.RowCount).Single(Function(i) CStr(products.GetRowCellValue(i, "ItemID")) = Product))
                                                                                                 Session.Press(f, "btnPivot")
                                                                                             End Sub)
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        ' The line is the product's 40.
        Assert.Equal({Product & "|40"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) lines.GetRowCellValue(i, "ItemID") & "|" & CDec(lines.GetRowCellValue(i, "QtyUM1")).ToString("0")))
        Exec("DELETE FROM MM_tblOrderF WHERE MRowID = 'T38O23'")
        Exec("DELETE FROM MM_tblOrder WHERE MRowID = 'T38O23'")
        Exec("CALL MM_spMaster_Del('T38PS')")
    End Sub

    ' MW's list shows the order that a statistic's line records.
    <Fact>
    Public Sub Statistic_ListShowsTheOrderOfItsLines()
        OrderReceived()
        Exec("REPLACE INTO MM_tblStatistic (MRowID, DocumentID, DocumentDate, BranchID) VALUES ('T38W1', 'T38W-1', CURDATE(), '" & JS_BranchID & "')")
        ' A statistic line of 5 on order T38O11.
        Exec("REPLACE INTO MM_tblStatisticItem (RowID, MRowID, MOMRowID, ViewI3ID, QtyUM1) VALUES ('T38WI1', 'T38W1', 'T38O11', '" & Product & "||', 5)")
        Try
            Dim list = Session.Find(Of GridView)(Session.Open("MW"), "dgvList")
            ' The list's MOID shows the order's number.
            Assert.Equal("T38O-11", CStr(list.GetRowCellValue(Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "DocumentID")) = "T38W-1"), "MOID")))
        Finally
            Exec("CALL MM_spStatistic_Del('T38W1')")
        End Try
    End Sub

    ' The capacity reports over the 6 working days from today, 30 laid on machine A on a working day: what is left of the category's
    ' 120 a day (MM56) and of machine A's 80 a day (MM57).
    <Theory>
    <InlineData("MM56", "MacCateID", "T38C", 690)>
    <InlineData("MM57", "MachineID", "T38A", 450)>
    Public Sub CapacityReport_ShowsWhatIsLeftOfTheMachinesOutput(code As String, key As String, value As String, expected As Decimal)
        Machines()
        ' DAYOFWEEK is 1 on Sunday, so one day is added only when today is Sunday, putting the 30
        ' on a working day.
        Exec("INSERT INTO MM_tblMachineSche (MPMRowID, ViewI3ID, MachineID, PlanDate, PlanQty) VALUES ('T38PS', '" & Product & "||', 'T38A', CURDATE() + INTERVAL DAYOFWEEK(CURDATE()) = 1 DAY, 30)")
        Dim screen = Session.Open(code)
        ' AP_PeriodDate1 is a non-public property of MM_rptMacCateCap, read by reflection.
        Dim period = CType(GetType(MM.MM_rptMacCateCap).GetProperty("AP_PeriodDate1", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), AP.AP_PeriodDate)
        period.Date1 = Today : period.Date2 = Today.AddDays(6)
        Session.Press(screen, "btnGrid")
        Dim rows = Session.Find(Of GridView)(screen, "dgbGrid")
        ' 6 × 120 - 30 = 690 for the category; 6 × 80 - 30 = 450 for machine A.
        Assert.Equal(expected, Enumerable.Range(0, rows.RowCount).Where(Function(i) CStr(rows.GetRowCellValue(i, key)) = value).Sum(Function(i) CDec(rows.GetRowCellValue(i, "RemainQty"))))
        Exec("CALL MM_spMaster_Del('T38PS')")
    End Sub

    ' The sheet as AP_ImportExcel saves it (z<OutputName>_<sheet>).
    Private Shared Sub Sheet(name As String, columns As String)
        ' Dropped first so the table holds just the given rows; CREATE TABLE AS takes columns and
        ' types from the SELECT.
        Exec("DROP TABLE IF EXISTS `z" & JS_OutputName & "_" & name & "`")
        Exec("CREATE TABLE `z" & JS_OutputName & "_" & name & "` AS " & columns)
    End Sub

    ' Excel: an order's sheet of products comes in as new product lines with the items' units; MN's sheet of norms is refused whole
    ' while a material is unknown, and then makes the product's norm with its material.
    <Fact>
    Public Sub ExcelImport_TakesAnOrdersProductsAndMakesNormsOnlyOfKnownItems()
        Items()
        Sheet("MM_tmpOrderF", "SELECT '" & Product & "' AS FItemID, 12 AS QtyUM1, 'Từ Excel' AS Remark1")
        Dim order As New MM.MM_clsOrder With {.Trans = New JS_clsTrans With {.TransID = "MO"}, .SessionID = "T38X"}
        order.ListLoad(" WHERE 1 = 0")
        order.ItemFLoad(False)
        ' ItemFExcel reads the staged row into a new line with the item's unit CAI.
        order.ItemFExcel()
        Assert.Equal({Product & "|12|CAI|Từ Excel"}, order.ItemFData.Rows.Cast(Of DataRow).Select(Function(r) r("FItemID") & "|" & CDec(r("QtyUM1")).ToString("0") & "|" & r("UMID1") & "|" & r("Remark1")))
        ' A norm sheet: the material at 2.5 and an unknown item T38NONE.
        Sheet("MM_tmpNorm", "SELECT '" & Product & "' AS FItemID, '" & Material & "' AS MItemID, 2.5 AS QtyUM1 UNION ALL SELECT '" & Product & "', 'T38NONE', 1")
        Dim norms As New MM.MM_clsNorm
        Using Session.Answer(DialogResult.OK)
            ' With an unknown item nothing is made; its message answered OK.
            norms.NormImp()
        End Using
        Assert.Empty(Rows("SELECT MRowID FROM MM_tblNorm WHERE FItemID = '" & Product & "'"))
        ' The unknown row removed, and the import run again.
        Exec("DELETE FROM `z" & JS_OutputName & "_MM_tmpNorm` WHERE MItemID = 'T38NONE'")
        norms.NormImp()
        Assert.Equal({"SX|" & Material & "|2.5"}, Rows("SELECT n.VerID, m.MItemID, CAST(m.QtyUM1 AS DECIMAL(18,1)) FROM MM_tblNorm n JOIN MM_tblNormM m ON m.MRowID = n.MRowID WHERE n.FItemID = '" & Product & "'"))
        ' NormList lists the product, version SX and Factor2 1.
        Assert.Equal({Product & "|SX|1"}, norms.NormList.Rows.Cast(Of DataRow).Select(Function(r) r("FItemID") & "|" & r("VerID") & "|" & CDec(r("Factor2")).ToString("0")))
        ' Items removes the norm made.
        Items()
    End Sub

    ' MP: a plan saved after one with a detailed level was shown has no level yet, so its first level may be added.
    <Fact>
    Public Sub MasterPlan_ANewPlanSavedAfterOneWithALevelMayTakeItsFirstLevel()
        Items()
        Exec("REPLACE INTO MM_tblMaster (MRowID, MasterID, MasterDate, BranchID) VALUES ('T38P6', 'T38P-6', CURDATE(), '" & JS_BranchID & "')")
        ' Plan T38P6 with a first level.
        Exec("REPLACE INTO MM_tblMasterP (RowID, PRowID, MRowID, iTree) VALUES ('T38L6', 'T38L6', 'T38P6', 1)")
        Dim screen = Session.Open("MP")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        ' The plan with a level is shown before Add.
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "MRowID")) = "T38P6")
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList").SelectedTabPageIndex = 1
        Application.DoEvents()
        Dim bar = Session.Find(Of Control)(screen, "JS_ActionBar1")
        Session.Press(bar, "btnAdd")
        Session.Enter(screen, "txtMemo1", "T38 kế hoạch mới")
        Dim lines = Session.Find(Of GridView)(screen, "dgvItemR")
        ' OnClick by reflection gives the lines grid a row.
        GetType(DevExpress.XtraGrid.Views.Base.BaseView).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lines, {EventArgs.Empty})
        lines.SetRowCellValue(0, "ItemID", Product)
        lines.SetRowCellValue(0, "QtyUM1", 5D)
        lines.SetRowCellValue(0, "DevDate", Today.AddDays(5))
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(bar, "btnSave")
        End Using
        ' btnAdd is enabled for the new plan.
        Assert.True(Session.Find(Of Button)(screen, "btnAdd").Enabled)
        ' Both plans removed by key or memo.
        For Each id In Rows("SELECT MRowID FROM MM_tblMaster WHERE MRowID = 'T38P6' OR Memo1 = 'T38 kế hoạch mới'")
            Exec("CALL MM_spMaster_Del('" & id & "')")
        Next
    End Sub

    ' A model's output an hour: proposed from its category's standard, staged, saved, and loaded back.
    <Fact>
    Public Sub CapModel_SavesAModelsOutputAnHourAndLoadsItBack()
        Machines()
        ' Category standard 12 an hour.
        Exec("REPLACE INTO MM_tblCapacityCate (MacCateID, ItemPlanID, PlanHourStd) VALUES ('T38C', 'T38K', 12)")
        Exec("DELETE FROM MM_tblCapModel WHERE ModelID = 'T38MD'")
        Dim cap As New Welvotro.MM.MM_clsCapModel With {.SessionID = "T38CAP", .MenuID = "MMM"}
        cap.ModelLoad()
        ' BindModel moved to model T38MD.
        cap.BindModel.Position = cap.BindModel.Find("ModelID", "T38MD")
        ' MacCount 2: machines A and B share the model.
        Assert.Equal(2, CInt(cap.ModelPosition()("MacCount")))
        cap.CapGet()
        Dim row = cap.DataCap.Rows.Cast(Of DataRow).Single(Function(r) CStr(r("ItemPlanID")) = "T38K")
        ' 12 proposed from the category.
        Assert.Equal(12D, CDec(row("Cap1Mac1h")))
        row("Cap1Mac1h") = 15D
        ' TmpSave stages, CapSave saves.
        Assert.True(cap.TmpSave())
        Assert.True(cap.CapSave())
        Dim again As New Welvotro.MM.MM_clsCapModel
        again.ModelLoad()
        again.BindModel.Position = again.BindModel.Find("ModelID", "T38MD")
        again.CapLoad()
        ' A fresh instance loads 15.0000.
        Assert.Equal({"T38K|15.0000"}, again.DataCap.Rows.Cast(Of DataRow).Select(Function(r) r("ItemPlanID") & "|" & CStr(r("Cap1Mac1h"))).ToArray())
        Exec("DELETE FROM MM_tblCapacityCate WHERE MacCateID = 'T38C'")
        Exec("CALL MM_spMaster_Del('T38PS')")
    End Sub

    ' A plan item's quantity a model a day: staged day by day, saved over the plan's days, and shown again.
    <Fact>
    Public Sub MasterPlan_SavesAModelsDaysAndShowsThemAgain()
        Machines()
        Exec("DELETE FROM MM_tblMasterPlanDay WHERE MPMRowID = 'T38PP'")
        Dim gantt As New DataTable
        For Each c In {"MPMRowID", "SODRowID", "ViewI3ID", "ItemPlanID"}
            gantt.Columns.Add(c)
        Next
        ' The gantt row's key: plan, sales line, item with colour and size ZZZ, and plan group.
        Dim key = gantt.Rows.Add("T38PP", "T38SD", Product & "|ZZZ|ZZZ", "T38K")
        ' JS_Date2Col gives the PlanData column name of a date.
        Dim day2 = JS_Date2Col(Today.AddDays(1))
        Dim m = New Welvotro.MM.MM_clsMasterPlan With {.SessionID = "T38PLAN", .GanttRow = key, .PlanDate1 = Today, .PlanDate2 = Today.AddDays(1)}
        m.PlanLoad()
        ' 40 for tomorrow for the model.
        m.PlanData.Rows.Cast(Of DataRow).Single(Function(r) CStr(r("ModelID")) = "T38MD")(day2) = 40D
        Assert.True(m.TmpSave2())
        Assert.True(m.PlanSave())
        m.PlanLoad()
        Dim r2 = m.PlanData.Rows.Cast(Of DataRow).Single(Function(r) CStr(r("ModelID")) = "T38MD")
        ' Today 0, tomorrow 40.
        Assert.Equal({0D, 40D}, {CDec(r2(JS_Date2Col(Today))), CDec(r2(day2))})
        m.Mode1Load()
        ' Mode1Load shows PlanQty 40.
        Assert.Equal(40D, CDec(m.ModData.Rows.Cast(Of DataRow).Single(Function(r) CStr(r("ModelID")) = "T38MD")("PlanQty")))
        Exec("CALL MM_spMaster_Del('T38PS')")
    End Sub
    ' An order picked for print as "Lệnh sản xuất (2)": its print class runs MM_prtOrder, which keeps the product with what the
    ' receipts made of it so far and the order's material, each row with its order's number.
    <Fact>
    Public Sub OrderPrint_KeepsTheProductWithItsProgressAndTheMaterial()
        ' Order T5AMO1: product 10, material 25, a receipt of 4; selected for print in session
        ' T5APRT.
        For Each q In {"DELETE FROM MM_tblOrder WHERE MRowID = 'T5AO'", "DELETE FROM MM_tblOrderF WHERE MRowID = 'T5AO'",
                         "DELETE FROM MM_tblOrderM WHERE MRowID = 'T5AO'", "DELETE FROM MM_tblProductF WHERE MOMRowID = 'T5AO'",
                         "DELETE FROM CZ_tblSelectedList WHERE SessionID = 'T5APRT'",
                         "INSERT INTO MM_tblOrder (MRowID, OrderID, OrderDate) VALUES ('T5AO', 'T5AMO1', CURDATE())",
                         "INSERT INTO MM_tblOrderF (RowID, MRowID, FItemID, QtyUM1, iRow) VALUES ('T5AOF', 'T5AO', 'T5AP', 10, 1)",
                         "INSERT INTO MM_tblOrderM (RowID, MRowID, MItemID, QtyUM1, iRow) VALUES ('T5AOM', 'T5AO', 'T5AM', 25, 1)",
                         "INSERT INTO MM_tblProductF (RowID, MRowID, MOMRowID, FItemID, QtyUM1) VALUES ('T5AF', 'T5AR', 'T5AO', 'T5AP', 4)",
                         "INSERT INTO CZ_tblSelectedList (SessionID, MRowID) VALUES ('T5APRT', 'T5AO')"}
            Exec(q)
        Next
        Dim prt As New Welvotro.MM.MM_prtVoucherMO
        prt.ParaFR.SessionID = "T5APRT"
        ' Print choice MO2 set by reflection on JS_RadioGroup1's EditValue.
        CType(Member(prt, "JS_RadioGroup1"), Control).GetType().GetProperty("EditValue").SetValue(Member(prt, "JS_RadioGroup1"), "MO2")
        ' RunSP, non-public, invoked directly.
        Assert.True(CBool(prt.GetType().GetMethod("RunSP", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(prt, Nothing)))
        ' 10 ordered, 4 done, 6 left.
        Assert.Equal({"T5AMO1 T5AP 10 4 6"}, Rows("SELECT CONCAT(OrderID, ' ', FItemID, ' ', ROUND(QtyUM1), ' ', ROUND(QtyDone), ' ', ROUND(QtyLeft)) FROM `z" & JS_OutputName & "_MM_tmpPrtOrder`"))
        Assert.Equal({"T5AMO1 T5AM 25"}, Rows("SELECT CONCAT(OrderID, ' ', MItemID, ' ', ROUND(QtyUM1)) FROM `z" & JS_OutputName & "_MM_tmpPrtOrderM`"))
        prt.Dispose()
    End Sub
    ' MN's tree print (MN2) as MM_prtVoucherMN runs it: a sub-assembly whose version has a norm of its own opens into its material,
    ' each quantity carried down with its loss, for the quantity asked.
    <Fact>
    Public Sub NormPrint_TreeOpensASubAssemblysNormForTheQuantity()
        Exec("DELETE FROM MM_tblNormM WHERE MRowID IN ('T5BN1', 'T5BN2')")
        ' T5BP takes 2 of T5BS version V1 at 50 % loss; T5BS's V1 takes 3 of T5BM at cost 10.
        Exec("REPLACE INTO MM_tblNorm (MRowID, FItemID, VerID) VALUES ('T5BN1', 'T5BP', ''), ('T5BN2', 'T5BS', 'V1')")
        Exec("INSERT INTO MM_tblNormM (RowID, MRowID, MItemID, MVerID, LossPer, QtyUM1, CostUM1, iRow) VALUES " &
             "('T5BR1', 'T5BN1', 'T5BS', 'V1', 50, 2, 0, 1), ('T5BR2', 'T5BN2', 'T5BM', '', 0, 3, 10, 1)")
        Exec("REPLACE INTO CZ_tblSelectedList (SessionID, MRowID) VALUES ('T5BSES', 'T5BN1')")
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_prtNorm2"
            .SqlParaClear()
            ' Quantity 4 with costs.
            .SqlParaAdd("@SessionID", "T5BSES")
            .SqlParaAdd("@QtyUM1", 4D)
            .SqlParaAdd("@IsCost", True)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Assert.True(.ExecNonQuery())
        End With
        ' Level 1: 4 × 2 × 1.5 = 12 of T5BS; level 2: 12 × 3 = 36 of T5BM, costing 36 × 10 = 360.
        Assert.Equal({"1|T5BS|12.00|0.00", "2|T5BM|36.00|360.00"},
                     Rows("SELECT t.iLevel, t.MItemID, ROUND(t.Qty, 2), ROUND(t.CostAmt, 2) FROM z" & JS_OutputName & "_MM_tmpNorm2 t ORDER BY t.SortKey"))
        Exec("DELETE FROM CZ_tblSelectedList WHERE SessionID = 'T5BSES'")
    End Sub

    ' Order T38O-31 of 20 of the product into store T38K1, in stage T38S1 of workshop T38W, with 50 of the material ME issued to it
    ' (from the workshop's store T38K3); the test's earlier receipts removed.
    Private Shared Sub ReceiptOrder()
        Norm()
        Exec("INSERT INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment) VALUES ('T38W', 'Xưởng thống kê', 1) ON DUPLICATE KEY UPDATE IsDepartment = 1")
        Exec("INSERT IGNORE INTO CL_tblPMStage (StageID, StageName1) VALUES ('T38S1', 'Cắt thử')")
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, iStore) VALUES ('T38K1', 'Kho thử', 0), ('T38K3', 'Kho xưởng thử', 3)")
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('155T38', 'Thành phẩm thử', 5), ('154T38', 'Dở dang thử', 8), ('621T38', 'Chi phí nguyên liệu thử', 0)")
        ' Receipts of earlier runs, by memo, deleted.
        For Each id In Rows("SELECT MRowID FROM GA_tblEntry WHERE TransID = 'MF' AND Memo1 LIKE 'T38 nhập%'")
            Exec("CALL MM_spProduct_Del('" & id & "')")
        Next
        ' Order T38O-31, approved.
        Exec("REPLACE INTO MM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, StageID, BranchID, TransID, iApp) VALUES ('T38O31', 'T38O-31', CURDATE(), 'T38W', 'T38S1', '" & JS_BranchID & "', 'MO', 3)")
        Exec("REPLACE INTO MM_tblOrderF (RowID, MRowID, StoreID, FItemID, QtyUM1, QtyUM2, iRow) VALUES ('T38F31', 'T38O31', 'T38K1', '" & Product & "', 20, 20, 1)")
        Exec("REPLACE INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID) VALUES ('T38E31', 'T38E-31', CURDATE(), 'ME')")
        ' 50 of material from T38K3.
        Exec("REPLACE INTO IM_tblEntryItem (RowID, MRowID, MOMRowID, ItemID, StoreID, QtyUM1, IsInput) VALUES ('T38I31', 'T38E31', 'T38O31', '" & Material & "', 'T38K3', 50, 0)")
        JS_dtAcct = Nothing
    End Sub

    ' MF as the user enters it: a new receipt of 5 of order T38O-31's product, its materials by the norm from the workshop's store,
    ' saved under an automatic number; the screen is returned.
    Private Shared Function EnterReceipt(memo As String) As Form
        Dim screen = Session.Open("MF")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbObjectID", "T38W")
        Session.Enter(screen, "cmbStageID", "T38S1")
        Session.Enter(screen, "txtMemo1", memo)
        Session.Enter(screen, "txtMOID", "T38O-31")
        ' btnMOID's OnClick by reflection fetches the order's line.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Session.Find(Of Control)(screen, "btnMOID"), {EventArgs.Empty})
        Dim lines = Session.Find(Of GridView)(screen, "dgvItemF")
        ' 5 in both units, stock and offset accounts.
        For Each c In {New With {.F = "QtyUM1", .V = CObj(5D)}, New With {.F = "QtyUM2", .V = CObj(5D)}, New With {.F = "IvmAcctID", .V = CObj("155T38")}, New With {.F = "OffAcctID", .V = CObj("154T38")}}
            lines.SetRowCellValue(0, c.F, c.V)
        Next
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        ' The CalcM header button works out materials by the norm.
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons.Cast(Of Object).Single(Function(b) "CalcM".Equals(CObj(b).Tag))})
        Dim materials = Session.Find(Of GridView)(screen, "dgvItemM")
        materials.SetRowCellValue(0, "StoreID", "T38K3")
        materials.SetRowCellValue(0, "IvmAcctID", "155T38")
        materials.SetRowCellValue(0, "OffAcctID", "621T38")
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        ' Returned so callers read txtMRowID.
        Return screen
    End Function

    ''' <summary>
    ''' Removes receipts by memo, then the issue line, issue entry and order.
    ''' </summary>
    Private Shared Sub ReceiptOrderClear()
        For Each id In Rows("SELECT MRowID FROM GA_tblEntry WHERE TransID = 'MF' AND Memo1 LIKE 'T38 nhập%'")
            Exec("CALL MM_spProduct_Del('" & id & "')")
        Next
        For Each q In {"IM_tblEntryItem WHERE MOMRowID = 'T38O31'", "GA_tblEntry WHERE MRowID = 'T38E31'", "MM_tblOrderF WHERE MRowID = 'T38O31'", "MM_tblOrder WHERE MRowID = 'T38O31'"}
            Exec("DELETE FROM " & q)
        Next
    End Sub

    ' MF: two receipts of 5 of order T38O-31's products, with the materials their norm takes out of the 50 issued to the order, each
    ' saved from the screen under an automatic number: the second takes the number after the first's.
    <Fact>
    Public Sub Receipt_ASecondReceiptSavesUnderTheNextNumber()
        ReceiptOrder()
        For k = 1 To 2
            EnterReceipt("T38 nhập " & k)
        Next
        Dim numbers = Rows("SELECT DocumentID FROM GA_tblEntry WHERE TransID = 'MF' AND Memo1 LIKE 'T38 nhập%' ORDER BY Memo1")
        ReceiptOrderClear()
        Assert.Equal(2, numbers.Length)
        ' tail reads trailing digits; e.g. ...00041 then ...00042.
        Dim tail = Function(n As String) CInt(Text.RegularExpressions.Regex.Match(n, "\d+$").Value)
        Assert.Equal(numbers(0).Substring(0, numbers(0).Length - 5) & (tail(numbers(0)) + 1).ToString("00000"), numbers(1))
    End Sub

    ' MF puts the 5 received into the order line's store T38K1, which held 10 worth 1,000 (IM12: 15), and takes out none of the
    ' materials, which ME issued to the order; the costing run, pricing internal receipts, prices the 5 at that average (500), which
    ' GRP posts from 154 to 155, and the receipt's delete takes its stock line away.
    <Fact>
    Public Sub Receipt_PutsTheProductInItsStoreAndTheCostingRunPricesItsPosting()
        ReceiptOrder()
        Exec("REPLACE INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID, BranchID) VALUES ('T38E33', 'T38E-33', CURDATE() - INTERVAL 1 DAY, 'II', '" & JS_BranchID & "')")
        ' Yesterday's II receipt: 10 worth 1000 into T38K1.
        Exec("REPLACE INTO IM_tblEntryItem (RowID, MRowID, ItemID, StoreID, IvmAcctID, QtyUM1, CostAmt, IsInput) VALUES ('T38I33', 'T38E33', '" & Product & "', 'T38K1', '155T38', 10, 1000, 1)")
        Try
            Dim id = Session.Find(Of Control)(EnterReceipt("T38 nhập kho"), "txtMRowID").Text
            ' The receipt's stock line is the product, no materials.
            Assert.Equal({Product}, Rows("SELECT ItemID FROM IM_tblEntryItem WHERE MRowID = '" & id & "'"))
            With New IM.IM_clsViewAvg
                .ParaFR.MenuID = "IMZ1" : .ParaFR.Date1 = Today : .ParaFR.Date2 = Today : .ParaFR.iData = 0 : .ParaFR.IsFooterPrt = True
                ' RunAVG for today.
                Assert.True(.RunAVG())
            End With
            Dim screen = Session.Open("IM12")
            Session.Find(Of Welvotro.AP.AP_ucPrintListed)(screen, "AP_ItemListed1").Text = Product
            Session.Press(screen, "btnGrid")
            Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
            ' 10 + 5 = 15; the 5 at 1000 / 10 = 100 each: 1500.
            Assert.Equal({"T38K1 15 1500"}, Enumerable.Range(0, grid.RowCount).Where(Function(i) CStr(grid.GetRowCellValue(i, "StoreID")) = "T38K1").Select(Function(i) String.Join(" ", grid.GetRowCellValue(i, "StoreID"), CDec(grid.GetRowCellValue(i, "DQtyUM1")).ToString("0.##"), CDec(grid.GetRowCellValue(i, "DCostAmt")).ToString("0.##"))))
            OnDialog(Of GA.GA_frmRePost)(Sub() Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = "GRP"}), Sub(f) Session.Press(f, "btnPrint"))
            ' 155 debit 500, 154 credit 500.
            Assert.Equal({"155T38 500", "154T38 -500"}, Rows("SELECT CONCAT(d.AccountID, ' ', CAST(d.Debit - d.Credit AS SIGNED)) FROM GA_tblEntryDetail d WHERE d.MRowID = '" & id & "' ORDER BY d.iRow"))
            Exec("CALL MM_spProduct_Del('" & id & "')")
            ' Delete removes its stock line.
            Assert.Empty(Rows("SELECT ItemID FROM IM_tblEntryItem WHERE MRowID = '" & id & "'"))
        Finally
            ReceiptOrderClear()
            Exec("DELETE FROM IM_tblEntryItem WHERE MRowID = 'T38E33'")
            Exec("DELETE FROM GA_tblEntry WHERE MRowID = 'T38E33'")
        End Try
    End Sub

    ' OF's labels (F10/F11): a label weighed on an order's product line comes in as a receipt line of that order and its sales order.
    <Fact>
    Public Sub Receipt_ALabelsLineKeepsTheOrderItWasWeighedOn()
        Items()
        Exec("REPLACE INTO MM_tblOrder (MRowID, OrderID, OrderDate, TransID) VALUES ('T38O32', 'T38O-32', CURDATE(), 'OO')")
        Exec("REPLACE INTO MM_tblOrderF (RowID, MRowID, SOMRowID, SODRowID, FItemID, QtyUM1) VALUES ('T38F32', 'T38O32', 'T38SO9', 'T38SD9', '" & Product & "', 20)")
        Exec("REPLACE INTO SS_tblIdentityList (IdentityID, TransID, RdRowID, ItemID, QtyUM1) VALUES ('T38L1', 'OF', 'T38F32', '" & Product & "', 7)")
        ' Label T38L1 of 7 staged for session T38SS.
        Exec("REPLACE INTO SS_tmpIdentity (SessionID, IdentityID, TransID, RdRowID, QtyUM1) VALUES ('T38SS', 'T38L1', 'OF', 'T38F32', 7)")
        Dim receipt As New MM.MM_clsProduct With {.Trans = New JS_clsTrans With {.TransID = "OF"}, .SessionID = "T38SS"}
        receipt.ListLoad(" WHERE 1 = 0")
        receipt.ItemFLoad(False)
        ' ItemSS_Get returns the order number.
        Assert.Equal("T38O-32", receipt.ItemSS_Get())
        Assert.Equal({Product & "|T38O32|T38SO9|T38SD9|7"}, receipt.ItemFData.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r("FItemID"), r("MOMRowID"), r("SOMRowID"), r("SODRowID"), CDec(r("QtyUM1")).ToString("0"))))
        For Each q In {"SS_tmpIdentity WHERE SessionID = 'T38SS'", "SS_tblIdentityList WHERE IdentityID = 'T38L1'", "MM_tblOrderF WHERE MRowID = 'T38O32'", "MM_tblOrder WHERE MRowID = 'T38O32'"}
            Exec("DELETE FROM " & q)
        Next
    End Sub

    ' MF takes order T38O-31's driver and mobile number onto its delivery page; saved, the receipt shows both again on reopen.
    <Fact>
    Public Sub Receipt_ShowsItsDriverAndMobileAgainOnReopen()
        ReceiptOrder()
        Exec("UPDATE MM_tblOrder SET DevDriver = 'Anh Tài', DevMobile = '0903123456' WHERE MRowID = 'T38O31'")
        Try
            ' A receipt saved; its key read.
            Dim id = Session.Find(Of Control)(EnterReceipt("T38 nhập giao"), "txtMRowID").Text
            Dim screen = Session.Open("MF")
            Dim list = Session.Find(Of GridView)(screen, "dgvList")
            list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "MRowID")) = id)
            Application.DoEvents()
            Assert.Equal("Anh Tài 0903123456", Session.Find(Of Control)(screen, "txtDevDriver").Text & " " & Session.Find(Of Control)(screen, "txtDevMobile").Text)
        Finally
            ReceiptOrderClear()
        End Try
    End Sub

    ' OO T38O-41, 100 KG of a paper counted in sheets (its unit 2, 10 a KG), saved with its store, shows it again on reopen; OF from
    ' it with 400.4 sheets typed (QtyUM) rounds them to 400 and works them out into 40 KG, which its saved receipt puts into stock.
    <Fact>
    Public Sub OutsourcedOrder_KeepsItsStoreAndItsReceiptWorksATypedQuantityIntoUnitOne()
        Exec("INSERT IGNORE INTO CL_tblItemUM (UMID, UMName1) VALUES ('KG', 'Kg'), ('TO', 'Tờ')")
        ' Factor 10 sheets a KG; iDecUM1 2.
        Exec("REPLACE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, UMID2, Factor, Factor1, iDecUM1, iItem) VALUES ('T38C', 'Giấy thử', 'TO', 'KG', 'TO', 10, 10, 2, 7)")
        Exec("REPLACE INTO MM_tblOrder (MRowID, OrderID, OrderDate, BranchID, TransID) VALUES ('T38O41', 'T38O-41', CURDATE(), '" & JS_BranchID & "', 'OO')")
        ' 1000 sheets = 100 KG.
        Exec("REPLACE INTO MM_tblOrderF (RowID, MRowID, FItemID, UMID, QtyUM, QtyUM1, QtyUM2) VALUES ('T38F41', 'T38O41', 'T38C', 'TO', 1000, 100, 1000)")
        Dim receipt As New MM.MM_clsProduct With {.Trans = New JS_clsTrans With {.TransID = "OF"}, .SessionID = "T38O-41"}
        Try
            Dim order As New MM.MM_clsOrder With {.Trans = New JS_clsTrans With {.TransID = "OO"}, .iSave = 3, .SessionID = JS_NewID()}
            order.ListLoad(" WHERE M.MRowID = 'T38O41'")
            order.ListPosition()("StoreID") = "T38K1"
            Assert.True(order.ListSave())
            order.ListLoad(" WHERE M.MRowID = 'T38O41'")
            ' The store comes back.
            Assert.Equal("T38K1", order.ListPosition()("StoreID"))
            receipt.ListLoad(" WHERE 1 = 0")
            receipt.ListAdd()
            receipt.ItemFLoad(False)
            receipt.ItemMOF_Get()
            Dim line = receipt.ItemFData.Rows(0)
            line("QtyUM") = 400.4D
            ' 400.4 sheets: rounded to 400, 400 / 10 = 40 KG.
            Call New OM.OM_Calc(True).CalcQty(line, "QtyUM")
            ' New SessionID before saving.
            receipt.SessionID = JS_NewID()
            Assert.True(receipt.ItemFSave() AndAlso receipt.ListSave())
            ' Receipt and stock line both 40.
            Assert.Equal({"400.00 40.00 40.00"}, Rows("SELECT CONCAT(ROUND(f.QtyUM, 2), ' ', ROUND(f.QtyUM1, 2), ' ', ROUND(k.QtyUM1, 2)) FROM MM_tblProductF f JOIN IM_tblEntryItem k ON k.RowID = f.RowID WHERE f.MOMRowID = 'T38O41'"))
        Finally
            If receipt.ListData.Rows.Count > 0 Then Exec("CALL MM_spProduct_Del('" & CStr(receipt.ListPosition()("MRowID")) & "')")
            Exec("DELETE FROM MM_tblOrderF WHERE MRowID = 'T38O41'")
            Exec("DELETE FROM MM_tblOrder WHERE MRowID = 'T38O41'")
        End Try
    End Sub

    ' MO's progress: order T38O-31 of 20, of which MF receives 5, shows 25 % received, and on Sửa its branch and wrap stay shut.
    <Fact>
    Public Sub Order_ShowsWhatItsReceiptsTookAndLocksItsBranchOnEdit()
        ReceiptOrder()
        Try
            EnterReceipt("T38 nhập tiến độ")
            Dim screen = Session.Open("MO")
            Dim list = Session.Find(Of GridView)(screen, "dgvList")
            list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "OrderID")) = "T38O-31")
            Application.DoEvents()
            ' 5 of 20 = 25 %.
            Assert.Equal(25D, CDec(Session.Find(Of DevExpress.XtraEditors.ProgressBarControl)(screen, "prgProcPer").EditValue))
            Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnEdit")
            Assert.False(Session.Find(Of Control)(screen, "cmbBranchID").Enabled OrElse Session.Find(Of Control)(screen, "chkIsWrap").Enabled)
        Finally
            ReceiptOrderClear()
        End Try
    End Sub

    ' MO on Sửa: the line MF received keeps its product and its deletion is refused, while a line no receipt took is deleted.
    <Fact>
    Public Sub Order_AReceivedLineKeepsItsProductAndCannotBeDeleted()
        ReceiptOrder()
        Try
            EnterReceipt("T38 nhập khóa")
            ' A second line of 10 material, not received.
            Exec("REPLACE INTO MM_tblOrderF (RowID, MRowID, StoreID, FItemID, QtyUM1, QtyUM2, iRow) VALUES ('T38F32', 'T38O31', 'T38K1', '" & Material & "', 10, 10, 2)")
            Dim screen = Session.Open("MO")
            Dim list = Session.Find(Of GridView)(screen, "dgvList")
            list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "OrderID")) = "T38O-31")
            Application.DoEvents()
            Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnEdit")
            Dim lines = Session.Find(Of JS_GridView)(screen, "dgvItemF")
            For Each item In {Product, Material}
                Dim hit As New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo With {.RowHandle = Enumerable.Range(0, lines.RowCount).Single(Function(i) CStr(lines.GetRowCellValue(i, "FItemID")) = item)}
                Dim e As New PopupMenuShowingEventArgs(GridMenuType.Row, New DevExpress.XtraGrid.Menu.GridViewMenu(lines), hit, Point.Empty)
                lines.MenuShowing(e)
                ' mnuDel1 on each line.
                e.Menu.Items.Cast(Of DevExpress.Utils.Menu.DXMenuItem).Single(Function(m) "mnuDel1".Equals(m.Tag)).OnClick()
            Next
            ' The received product line stays.
            Assert.Equal({Product}, Enumerable.Range(0, lines.RowCount).Select(Function(i) CStr(lines.GetRowCellValue(i, "FItemID"))))
            lines.FocusedRowHandle = 0 : lines.FocusedColumn = lines.Columns("FItemID")
            ' The editor on FItemID is refused.
            Assert.False(CBool(GetType(DevExpress.XtraGrid.Views.Base.ColumnView).GetMethod("RaiseShowingEditor", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lines, Nothing)))
        Finally
            ReceiptOrderClear()
        End Try
    End Sub

    ' The dashboard's MO tile counts the user's open orders: one awaiting approval, none not yet due, one due today, one overdue; a
    ' click on the count due today opens MO's list of just that order.
    <Fact>
    Public Sub Dashboard_MOTileCountsTheUsersOrdersAndItsClickListsThem()
        Items()
        ' D2 awaits approval (iApp 1); D4, D5 approved.
        Exec("REPLACE INTO MM_tblOrder (MRowID, OrderID, OrderDate, BranchID, TransID, iApp, CreatorID) VALUES ('T38D2', 'T38D-2', CURDATE(), '" & JS_BranchID & "', 'MO', 1, '" & JS_LoginID & "'), " &
             "('T38D4', 'T38D-4', CURDATE(), '" & JS_BranchID & "', 'MO', 3, '" & JS_LoginID & "'), ('T38D5', 'T38D-5', CURDATE(), '" & JS_BranchID & "', 'MO', 3, '" & JS_LoginID & "')")
        ' D4 due today, D5 two days ago.
        Exec("REPLACE INTO MM_tblOrderF (RowID, MRowID, FItemID, QtyUM1, DateTime2) VALUES ('T38DF4', 'T38D4', '" & Product & "', 5, CURDATE()), ('T38DF5', 'T38D5', '" & Product & "', 5, CURDATE() - INTERVAL 2 DAY)")
        Try
            For Each old In Application.OpenForms.OfType(Of frmMain).ToArray()
                old.Dispose()
            Next
            Dim main As New frmMain
            main.Show()
            Application.DoEvents()
            ' Dashboard control UC1, its orders board, tile DocMO.
            Dim board = Member(Session.Find(Of AD.AD_ucSch)(main.MdiChildren.OfType(Of AD.AD_frmDashboard).Single(), "UC1"), "AD_ucOrder1")
            Dim tile = CType(Member(board, "DocMO"), DevExpress.XtraBars.Docking2010.Views.BaseDocument).Control
            Assert.Equal({"1", "0", "1", "1"}, {"lblColor2", "lblColor3", "lblColor4", "lblColor5"}.Select(Function(n) Session.Find(Of Control)(tile, n).Text))
            ' Click on today's count.
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Session.Find(Of Control)(tile, "lblColor4"), {EventArgs.Empty})
            Application.DoEvents()
            ' The MDI child besides the dashboard.
            Dim list = Session.Find(Of GridView)(main.MdiChildren.Single(Function(f) Not TypeOf f Is AD.AD_frmDashboard), "dgvList")
            Assert.Equal({"T38D-4"}, Enumerable.Range(0, list.RowCount).Select(Function(i) CStr(list.GetRowCellValue(i, "OrderID"))))
        Finally
            Exec("DELETE FROM MM_tblOrderF WHERE MRowID IN ('T38D2', 'T38D4', 'T38D5')")
            Exec("DELETE FROM MM_tblOrder WHERE MRowID IN ('T38D2', 'T38D4', 'T38D5')")
        End Try
    End Sub

    ' The documents' prints preview their lines (each template over the table its print procedure keeps): on OrderReceived's order
    ' (30 made, 12 received: 18 left), its receipt (12) and issue (50 out of the store), a return of 3, the move of 5, the request of 30,
    ' the plan of 10 and the product's norm (2.5 a unit with 10 % loss: 2.75; not yet approved, as MN lists those first), the screen's
    ' print, its choice of print, the preview.
    <Theory>
    <InlineData("MO", "OrderID", "T38O-11", "MO2", "T38O-11", "18")>
    <InlineData("MO", "OrderID", "T38O-11", "MO3", "T38O-11", "30")>
    <InlineData("MF", "DocumentID", "T38E-12", "MF1", "T38E-12", "12")>
    <InlineData("MF", "DocumentID", "T38E-12", "MF2", "T38E-12", "12")>
    <InlineData("MR", "RequireID", "T38Q-13", "MR1", "T38Q-13", "30")>
    <InlineData("MR", "RequireID", "T38Q-13", "MR2", "T38Q-13", "30")>
    <InlineData("MR", "RequireID", "T38Q-13", "MR3", "T38Q-13", "30")>
    <InlineData("MN", "FItemID", Product, "MN1", Material, "2.75")>
    <InlineData("MN", "FItemID", Product, "MN2", Material, "2.75")>
    <InlineData("MP", "MasterID", "T38P-13", "MP1", Product, "10")>
    <InlineData("MP", "MasterID", "T38P-13", "MP2", Product, "10")>
    <InlineData("ME", "DocumentID", "T38E-11", "ME", "T38E-11", "50")>
    <InlineData("MI", "DocumentID", "T38E-14", "MI", "T38E-14", "3")>
    <InlineData("MM", "DocumentID", "T38V-13", "MM", "T38V-13", "5")>
    Public Sub DocumentPrint_PreviewsTheDocumentsLines(code As String, field As String, id As String, report As String, key As String, value As String)
        OrderReceived()
        Norm()
        ' Norm set to iApp 1.
        Exec("UPDATE MM_tblNorm SET iApp = 1 WHERE MRowID = 'T38N1'")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsVendor) VALUES ('T38NV', 'Nhà cung cấp thử', 1)")
        JS_dtObject = Nothing
        ' Header rows so the issue and return appear.
        Exec("REPLACE INTO MM_tblProduct (MRowID) VALUES ('T38E12')")
        Exec("REPLACE INTO IM_tblMove (MRowID) VALUES ('T38E11'), ('T38E14')")
        Exec("REPLACE INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID) VALUES ('T38E14', 'T38E-14', CURDATE(), 'MI')")
        Exec("REPLACE INTO IM_tblMoveItem (RowID, MRowID, MOMRowID, ItemID, StoreID1, QtyUM1, iRow) VALUES ('T38M11', 'T38E11', 'T38O11', '" & Material & "', 'K1', 50, 1), ('T38M14', 'T38E14', 'T38O11', '" & Material & "', 'K1', 3, 1)")
        Exec("REPLACE INTO MM_tblMove (MRowID, DocumentID, DocumentDate, TransID) VALUES ('T38V13', 'T38V-13', CURDATE(), 'MM')")
        Exec("REPLACE INTO MM_tblMoveM (RowID, MRowID, MOMRowID1, MOMRowID2, MItemID, QtyUM1) VALUES ('T38W13', 'T38V13', 'T38O11', 'T38O13', '" & Material & "', 5)")
        Exec("REPLACE INTO MM_tblRequire (MRowID, RequireID, RequireDate, TransID, BranchID) VALUES ('T38Q13', 'T38Q-13', CURDATE(), 'MR', '" & JS_BranchID & "')")
        Exec("REPLACE INTO MM_tblRequireItem (RowID, MRowID, FItemID, QtyUM1) VALUES ('T38I13', 'T38Q13', '" & Product & "', 30)")
        Exec("REPLACE INTO MM_tblMaster (MRowID, MasterID, MasterDate, BranchID) VALUES ('T38P13', 'T38P-13', CURDATE(), '" & JS_BranchID & "')")
        Exec("REPLACE INTO MM_tblMasterR (RowID, MRowID, ItemID, QtyUM1) VALUES ('T38R13', 'T38P13', '" & Product & "', 10)")
        Try
            Dim screen = Session.Open(code)
            Dim list = Session.Find(Of GridView)(screen, If(code = "MN", "dgbList", "dgvList"))
            ' First: MN lists per version.
            list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).First(Function(i) CStr(list.GetRowCellValue(i, field)) = id)
            Application.DoEvents()
            Dim failed As Exception = Nothing
            Dim timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' Any modal visible form, print choice by optPrint or
                                       ' JS_RadioGroup1.
                                       Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal AndAlso x.Visible)
                                       If f Is Nothing Then Return
                                       timer.Stop()
                                       Try
                                           Session.Enter(f, If(f.Controls.Find("optPrint", True).Length > 0, "optPrint", "JS_RadioGroup1"), report)
                                           Session.Press(f, "btnPrint")
                                       Catch ex As Exception
                                           failed = ex
                                       End Try
                                       If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                                   End Sub
            timer.Start()
            Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnPrint")
            timer.Dispose()
            ' Failure thrown after the print.
            If failed IsNot Nothing Then Throw failed
            Dim preview = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last()
            Assert.Contains(Session.Printed(preview), Function(t) t.Contains(key) AndAlso t.Split(" "c).Contains(value))
        Finally
            For Each q In {"IM_tblMoveItem WHERE MRowID IN ('T38E11', 'T38E14')", "IM_tblMove WHERE MRowID IN ('T38E11', 'T38E14')", "GA_tblEntry WHERE MRowID = 'T38E14'",
                           "MM_tblMoveM WHERE MRowID = 'T38V13'", "MM_tblMove WHERE MRowID = 'T38V13'", "MM_tblRequireItem WHERE MRowID = 'T38Q13'", "MM_tblRequire WHERE MRowID = 'T38Q13'"}
                Exec("DELETE FROM " & q)
            Next
            Exec("CALL MM_spMaster_Del('T38P13')")
        End Try
    End Sub

    ' MW's Print previews the statistic in focus: its product line with the order it was made for.
    <Fact>
    Public Sub Statistic_PrintsTheDocumentsProductLines()
        Items()
        Exec("REPLACE INTO MM_tblOrder (MRowID, OrderID, OrderDate, BranchID, TransID) VALUES ('T38O66', 'T38O-66', CURDATE(), '" & JS_BranchID & "', 'MO')")
        Exec("REPLACE INTO MM_tblStatistic (MRowID, DocumentID, DocumentDate, ShiftID, BranchID) VALUES ('T38W66', 'T38W-66', CURDATE(), 'T38S', '" & JS_BranchID & "')")
        Exec("REPLACE INTO MM_tblStatisticItem (RowID, MRowID, UMID, QtyUM1, ViewI3ID, MOMRowID, iRow) VALUES ('T38W661', 'T38W66', 'CAI', 15, '" & Product & "||', 'T38O66', 1)")
        Try
            Dim screen = Session.Open("MW")
            Dim list = Session.Find(Of GridView)(screen, "dgvList")
            list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "DocumentID")) = "T38W-66")
            Application.DoEvents()
            Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnPrint")
            Dim shown = Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last())
            ' Line: number, shift, order, product, name, unit, 15.
            Assert.Contains(shown, Function(t) t.StartsWith("T38W-66 T38S T38O-66 " & Product & " Áo thử CAI 15"))
        Finally
            Exec("DELETE FROM MM_tblStatisticItem WHERE MRowID = 'T38W66'")
            Exec("DELETE FROM MM_tblStatistic WHERE MRowID = 'T38W66'")
            Exec("DELETE FROM MM_tblOrder WHERE MRowID = 'T38O66'")
        End Try
    End Sub

    ' MP's sales order picker (the order box of its tools) lists the branch's approved, open sales order, and the plan takes the
    ' order's line picked.
    <Fact>
    Public Sub MasterPlan_SalesOrderPickerListsTheApprovedOpenOrderAndTakesItsLine()
        Items()
        ' Approved open sales order.
        Exec("REPLACE INTO SM_tblOrder (MRowID, OrderID, OrderDate, BranchID, iApp, iClosed) VALUES ('T38SA', 'T38SO-A', CURDATE(), '" & JS_BranchID & "', 3, 0)")
        Exec("REPLACE INTO SM_tblOrderItem (RowID, MRowID, ItemID, ColorID, SizeID, QtyUM1, DevDate) VALUES ('T38SA1', 'T38SA', '" & Product & "', '', '', 25, CURDATE())")
        Dim screen = Session.Open("MP")
        Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnAdd")
        Dim box = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(screen, "txtSOID")
        OnDialog(Of MM.MM_frmMasterGSO)(Sub() box.PerformClick(box.Properties.Buttons(0)),
                                        Sub(f)
                                            Dim orders = Session.Find(Of GridView)(f, "dgvList")
                                            orders.SelectRow(Enumerable.Range(0, orders.RowCount).Single(Function(i) CStr(orders.GetRowCellValue(i, "OrderID")) = "T38SO-A"))
                                            Session.Press(f, "btnGrid")
                                            Session.Find(Of GridView)(f, "dgvItem").SelectRow(0)
                                            Session.Press(f, "btnPivot")
                                        End Sub)
        Dim lines = Session.Find(Of GridView)(screen, "dgvItemR")
        ' Order number, product, 25.
        Assert.Equal("T38SO-A " & Product & " 25", box.Text & " " & lines.GetRowCellValue(0, "ItemID") & " " & CDec(lines.GetRowCellValue(0, "QtyUM1")).ToString("0"))
    End Sub

    ' OF from receive requisition T38RQ-1, 10 of the product on the vendor's order T8OO-1 (CAI at 90): the line takes the order
    ' line's unit and price, and Lưu saves its amount.
    <Fact>
    Public Sub OutsourcedReceipt_FromARequisitionSavesTheOrdersUnitAndPrice()
        ' New OF document T38OF-1 from OMTests.
        Dim screen = OMTests.ProductDoc("OF", 1, "T38OF-1", Nothing, False)
        Exec("REPLACE INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, BranchID, TransID, iApp) VALUES ('T38RQ', 'T38RQ-1', CURDATE(), '" & JS_BranchID & "', 'IR', 3)")
        ' Requisition line of 10 on vendor order T8OO1.
        Exec("REPLACE INTO IM_tblRequireItem (RowID, MRowID, MOMRowID, ItemID, QtyUM1, StoreID) VALUES ('T38RQ1', 'T38RQ', 'T8OO1', 'T8OF', 10, 'T8OK')")
        Session.Enter(screen, "txtIRID", "T38RQ-1")
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Session.Find(Of Control)(screen, "btnIRID"), {EventArgs.Empty})
        Dim lines = Session.Find(Of GridView)(screen, "dgvItemF")
        For Each v In {"VatID=T8V10", "IvmAcctID=T8K5", "OffAcctID=T8K8"}
            lines.SetRowCellValue(0, v.Split("="c)(0), v.Split("="c)(1))
        Next
        OMTests.Materials(screen)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        ' 10 × 90 = 900.
        Assert.Equal({"CAI 10 90 900"}, Rows("SELECT CONCAT(f.UMID, ' ', ROUND(f.QtyUM), ' ', ROUND(f.CostOM), ' ', ROUND(f.AmtBefVat)) FROM GA_tblEntry e JOIN MM_tblProductF f ON f.MRowID = e.MRowID WHERE e.DocumentID = 'T38OF-1'"))
    End Sub

    ' MM71 as a grid on a request of 30 products: a double-click on its row opens the request on MR.
    <Fact>
    Public Sub RequestReport_DoubleClickOpensTheRequest()
        Items()
        Exec("REPLACE INTO MM_tblRequire (MRowID, RequireID, RequireDate, TransID, BranchID) VALUES ('T38Q14', 'T38Q-14', CURDATE(), 'MR', '" & JS_BranchID & "')")
        Exec("REPLACE INTO MM_tblRequireItem (RowID, MRowID, FItemID, QtyUM1) VALUES ('T38I14', 'T38Q14', '" & Product & "', 30)")
        Dim screen = Session.Open("MM71")
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        Session.Press(screen, "btnGrid")
        Dim rows = Session.Find(Of GridView)(screen, "dgbGrid")
        ' Double-click on the MRID cell.
        GetType(GridView).GetMethod("OnRowCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
            Invoke(rows, {Enumerable.Range(0, rows.RowCount).Single(Function(i) CStr(rows.GetRowCellValue(i, "MRID")) = "T38Q-14"), rows.Columns("MRID"), MouseButtons.Left, 2, Point.Empty})
        Application.DoEvents()
        ' Removed after the grid loaded.
        Exec("DELETE FROM MM_tblRequireItem WHERE MRowID = 'T38Q14'")
        Exec("DELETE FROM MM_tblRequire WHERE MRowID = 'T38Q14'")
        ' MR shows the request.
        Assert.Equal("T38Q-14", Session.Find(Of Control)(screen.MdiParent.MdiChildren.OfType(Of MM.MM_frmRequire).Single(), "txtRequireID").Text)
    End Sub

    ' MM81 as a grid over a period without orders: no rows, and the filter panel stays open to change them.
    <Fact>
    Public Sub OrderReport_WithNoRowsKeepsTheFiltersOpen()
        Dim screen = Session.Open("MM81")
        ' Nine years back, no orders.
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today.AddYears(-9)
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today.AddYears(-9)
        Session.Press(screen, "btnGrid")
        Assert.Equal(0, Session.Find(Of GridView)(screen, "dgbGrid").RowCount)
        ' Filters still visible.
        Assert.Equal(DevExpress.XtraBars.Docking.DockVisibility.Visible, Session.Find(Of DevExpress.XtraBars.Docking.DockPanel)(screen, "DockPanel1").Visibility)
    End Sub

    ' MMC's category outputs: a row deleted in the grid is gone from the table once saved.
    <Fact>
    Public Sub CapacityCate_DeletesARowRemovedInTheGrid()
        Machines()
        Exec("REPLACE INTO MM_tblCapacityCate (MacCateID, ItemPlanID, PlanHourStd, PlanMonDay) VALUES ('T38C', 'T38K', 12, 20)")
        Dim screen = Session.Open("MMC")
        Session.Press(screen, "btnTools")
        OnDialog(Of MM.MM_frmCapacityCate)(Sub() Session.Press(screen, "btnMacCate"), Sub(f)
                                                                                        Session.Press(f, "btnEdit")
                                                                                        Dim grid = Session.Find(Of GridView)(f, "dgvList")
                                                                                        ' Row deleted in the grid.
                                                                                        grid.DeleteRow(Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "MacCateID")) = "T38C"))
                                                                                        Session.Press(f, "btnSave")
                                                                                        f.DialogResult = DialogResult.Abort
                                                                                    End Sub)
        ' Gone from the table.
        Assert.Empty(Rows("SELECT PlanHourStd FROM MM_tblCapacityCate WHERE MacCateID = 'T38C'"))
        Exec("CALL MM_spMaster_Del('T38PS')")
    End Sub
End Class
