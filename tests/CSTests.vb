' Drives the CS screens end to end against the live database. Each test seeds rows in the source
' schema and registers that schema as data set TCS, then opens a screen through Session and picks
' TCS. It presses buttons and checks the grids, and checks this database with direct SQL. Exec and
' Rows share the single JS_SVR command object, and Source clears the given codes on both sides
' first, so a test can run again over rows a previous run left. Transfer dialogs are modal, so
' OnDialog arms a timer before the opening press and does the dialog's work from inside the modal
' loop.
Imports DevExpress.XtraGrid.Views.Grid

' CS's screens: inheriting catalogs and norms from a data set TCS (the database <this one>_src, which db/setup lets the program's
' user make), and the transfer flow CSDG moving the data set's catalogs, journal entries and employees into this database.
<Collection("Program")>
Public Class CSTests
    ''' <summary>
    ''' The source schema name is this database's name plus "_src", so each database under test gets
    ''' its own source; DataSet creates it and registers it.
    ''' </summary>
    Private Shared ReadOnly Src As String = JS_SVR.Svr.DataName & "_src"

    ''' <summary>
    ''' JS_SVR's command state is shared and reused, so command type, text and parameters are all
    ''' reset before every statement; SqlParaClear drops parameters an earlier caller may have left.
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
    ''' Returns only the first column of each row, as text, so queries that check several fields
    ''' CONCAT them into one value; an empty result gives an empty array, which Assert.Empty relies
    ''' on.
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
    ''' IF NOT EXISTS and INSERT IGNORE let every test call this, and call it again through Source,
    ''' without failing when the schema or the registry row is already there. The row ties data id
    ''' TCS, which the tests enter in cmbDataID, to the schema Src.
    ''' </summary>
    Private Shared Sub DataSet()
        Exec("CREATE DATABASE IF NOT EXISTS `" & Src & "`")
        Exec("INSERT IGNORE INTO CS_tblDataList (DataID, DataName, SchemaName) VALUES ('TCS', 'Công ty nguồn', '" & Src & "')")
    End Sub

    ' The data set's table, made like this database's, holding the given rows (and these codes gone from this database).
    Private Shared Sub Source(table As String, key As String, values As String, ParamArray codes As String())
        DataSet()
        ' CREATE TABLE ... LIKE copies this database's table definition, so source rows have the
        ' same columns as the target; an existing source table is kept as it is.
        Exec("CREATE TABLE IF NOT EXISTS `" & Src & "`." & table & " LIKE " & table)
        ' Codes are quoted and joined into an IN list, for example TCS1 and TCS2 give 'TCS1',
        ' 'TCS2'.
        Dim list = "'" & String.Join("', '", codes) & "'"
        ' Removing the codes from the source first keeps the insert below from colliding with rows
        ' a previous run left.
        Exec("DELETE FROM `" & Src & "`." & table & " WHERE " & key & " IN (" & list & ")")
        ' Removing them from this database makes each test start with the codes absent here, so
        ' whatever the asserts later find was brought in by the screen.
        Exec("DELETE FROM " & table & " WHERE " & key & " IN (" & list & ")")
        ' values carries the column list and the VALUES clause, appended straight after the table
        ' name.
        Exec("INSERT INTO `" & Src & "`." & table & " " & values)
    End Sub

    Private Shared Function Grid(screen As Form, name As String) As JS_GridView
        Return Session.Find(Of JS_GridView)(screen, name)
    End Function

    ''' <summary>
    ''' Scans the rows the view shows and returns the first whose field text equals value. If none
    ''' matches it throws, so a missing code fails the test at the lookup with its name in the
    ''' message.
    ''' </summary>
    Private Shared Function RowOf(view As GridView, field As String, value As String) As Integer
        For i = 0 To view.RowCount - 1
            If CStr(view.GetRowCellValue(i, field)) = value Then Return i
        Next
        Throw New ArgumentException(value & " is not listed")
    End Function

    Private Shared Function Listed(view As GridView, field As String) As String()
        ' Gives the field's text for row indexes 0 to RowCount - 1, in the view's order; tests
        ' compare it as an ordered array or with Contains.
        Return Enumerable.Range(0, view.RowCount).Select(Function(i) CStr(view.GetRowCellValue(i, field))).ToArray()
    End Function

    ''' <summary>
    ''' open shows a modal dialog and returns only once the dialog closes, so work cannot simply
    ''' follow it. A 100 ms WinForms timer ticks inside the modal loop and waits for a visible T. It
    ''' then stops itself, runs work against that form and closes the dialog so open can return.
    ''' </summary>
    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
        Dim failed As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault()
                                   ' The tick ignores the form until it is visible, so work never
                                   ' runs against a dialog that is still loading.
                                   If f Is Nothing OrElse Not f.Visible Then Return
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                   End Try
                                   ' CanClose and DialogResult are set whether work passed or
                                   ' failed, so a failed check cannot leave the modal dialog open
                                   ' and the test hung.
                                   CType(CObj(f), JS_Form).CanClose = True
                                   f.DialogResult = DialogResult.Cancel
                               End Sub
        timer.Start()
        open()
        ' If no T ever appeared, the timer is disposed here without having run work, and nothing
        ' is thrown.
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    ' Presses a transfer screen's run button and waits for its background run to write the bar's message.
    Private Shared Function Run(screen As Form, button As String) As String
        Dim bar = Session.Find(Of JS_PrintBar)(screen, "JS_PrintBar1")
        ' Clearing Msg first makes the loop below wait for this run's message, not return one left
        ' by an earlier run.
        bar.Msg = ""
        Session.Press(screen, button)
        ' Waits at most 20 seconds. DoEvents pumps messages so updates from the background run
        ' reach the bar. On timeout it returns whatever Msg holds, and the caller's equality check
        ' fails.
        Dim until = Now.AddSeconds(20)
        While bar.Msg = "" AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return bar.Msg
    End Function

    <Fact>
    Public Sub CatalogScreensInheritTheTickedCodesOnly()
        ' Each entry holds the screen code, the table, its key column and the VALUES clause for
        ' two source codes; every catalog screen is driven the same way.
        For Each c In {({"CSIC", "CL_tblItemColor", "ColorID", "(ColorID, ColorName1) VALUES ('TCS1', 'Đỏ'), ('TCS2', 'Xanh')"}),
                       ({"CSC", "CL_tblCostList", "CostID", "(CostID, CostName1) VALUES ('TCS1', 'Nhân công'), ('TCS2', 'Vật liệu')"}),
                       ({"CSJ", "CL_tblJobList", "JobID", "(JobID, JobName1) VALUES ('TCS1', 'Xưởng 1'), ('TCS2', 'Xưởng 2')"}),
                       ({"CSS", "CL_tblPMStage", "StageID", "(StageID, StageName1) VALUES ('TCS1', 'Cắt'), ('TCS2', 'May')"}),
                       ({"CSIZ", "CL_tblItemSize", "SizeID", "(SizeID, SizeName1) VALUES ('TCS1', 'S'), ('TCS2', 'M')"}),
                       ({"CSU", "CL_tblItemUM", "UMID", "(UMID, UMName1) VALUES ('TCS1', 'Cái'), ('TCS2', 'Bộ')"}),
                       ({"CSOG", "CL_tblObjectGrp", "ObjGrpID", "(ObjGrpID, ObjGrpName1) VALUES ('TCS1', 'Khách'), ('TCS2', 'Nhà cung cấp')"}),
                       ({"CSI", "CL_tblItemList", "ItemID", "(ItemID, ItemName1) VALUES ('TCS1', 'Vải'), ('TCS2', 'Chỉ')"})}
            Source(c(1), c(2), c(3), "TCS1", "TCS2")
            Dim screen = Session.Open(c(0))
            Session.Enter(screen, "cmbDataID", "TCS")
            Session.Press(screen, "btnAdd")
            Dim list = Grid(screen, "dgvList")
            ' Only TCS1 is selected, so the save should bring exactly that code and leave TCS2
            ' behind.
            list.SelectRow(RowOf(list, c(2), "TCS1"))
            Session.Press(screen, "btnSave")
            ' After the save, TCS1 must be in this database and TCS2 must not. The grid must drop
            ' the saved TCS1 and still offer TCS2.
            Assert.Equal({"TCS1"}, Rows("SELECT " & c(2) & " FROM " & c(1) & " WHERE " & c(2) & " IN ('TCS1', 'TCS2')"))
            Assert.Contains("TCS2", Listed(list, c(2)))
            Assert.DoesNotContain("TCS1", Listed(list, c(2)))
            screen.Close()
        Next
    End Sub

    <Fact>
    Public Sub ItemGroupTakesThisDatabasesStoreAndAccountsOrIsRefused()
        ' The source group points at store KHOCU and account 1521, which the test never creates
        ' here; the first save below is expected to write nothing.
        Source("CL_tblItemGrp", "ItemGrpID", "(ItemGrpID, ItemGrpName1, iItem, StoreID, IvmAcctID) VALUES ('TCSG', 'Nhóm vải', 1, 'KHOCU', '1521')", "TCSG")
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1) VALUES ('TCSK', 'Kho thử')")
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('TCS152', 'Vật liệu', 0), ('TCS511', 'Doanh thu', 6)")
        ' Cleared before the screen opens, so it does not start from a value a previous test left
        ' in JS_dtItem.
        JS_dtItem = Nothing
        Dim screen = Session.Open("CSG")
        Session.Enter(screen, "cmbDataID", "TCS")
        Session.Press(screen, "btnAdd")
        Dim list = Grid(screen, "dgvList")
        Dim row = RowOf(list, "ItemGrpID", "TCSG")
        ' The row is marked through CheckSelection's check box rather than SelectRow.
        list.CheckSelection.SelectRow(row, True)
        Session.Press(screen, "btnSave")
        Assert.Empty(Rows("SELECT ItemGrpID FROM CL_tblItemGrp WHERE ItemGrpID = 'TCSG'"))
        ' The store becomes TCSK, SaleAcctID becomes TCS511 (iAccount 6), and IvmAcctID, OffAcctID
        ' and CostAcctID become TCS152 (iAccount 0), all inserted above.
        For Each f In {"StoreID", "IvmAcctID", "OffAcctID", "CostAcctID", "SaleAcctID"}
            list.SetRowCellValue(row, f, If(f = "StoreID", "TCSK", If(f = "SaleAcctID", "TCS511", "TCS152")))
        Next
        Session.Press(screen, "btnSave")
        ' With this database's store and accounts filled in, the second save writes the group. The
        ' check reads back store, inventory, cost and sale accounts in that order.
        Assert.Equal({"TCSK TCS152 TCS152 TCS511"}, Rows("SELECT CONCAT(StoreID, ' ', IvmAcctID, ' ', CostAcctID, ' ', SaleAcctID) FROM CL_tblItemGrp WHERE ItemGrpID = 'TCSG'"))
        screen.Close()
    End Sub

    <Fact>
    Public Sub ObjectTakesThisDatabasesStaffAndPayment()
        Source("CL_tblObjectList", "ObjectID", "(ObjectID, ObjectName1, IsCustomer, StaffID, PaymentID) VALUES ('TCSO', 'Khách nguồn', 1, 'NVCU', 'TTCU'), ('TCSE', 'Nhân viên', 0, '', '')", "TCSO", "TCSE")
        ' TCSE is marked IsEmployee in the source and is also inserted here, so it already exists
        ' on both sides.
        Exec("UPDATE `" & Src & "`.CL_tblObjectList SET IsEmployee = 1 WHERE ObjectID = 'TCSE'")
        Exec("INSERT INTO CL_tblObjectList (ObjectID, ObjectName1, IsEmployee) VALUES ('TCSE', 'Nhân viên', 1)")
        Exec("INSERT IGNORE INTO CL_tblPaymentList (PaymentID, PaymentName1) VALUES ('TCSP', '30 ngày')")
        ' Cleared before the screen opens, like JS_dtItem above.
        JS_dtObject = Nothing
        Dim screen = Session.Open("CSO")
        Session.Enter(screen, "cmbDataID", "TCS")
        Session.Press(screen, "btnAdd")
        Dim list = Grid(screen, "dgvList")
        ' Among TCS codes only TCSO is offered, because TCSE already exists in this database.
        Assert.Equal({"TCSO"}, Listed(list, "ObjectID").Where(Function(o) o.StartsWith("TCS")).ToArray())
        Dim row = RowOf(list, "ObjectID", "TCSO")
        list.CheckSelection.SelectRow(row, True)
        ' The source staff and payment codes NVCU and TTCU are replaced by TCSE and TCSP, which
        ' exist here, before the save.
        list.SetRowCellValue(row, "StaffID", "TCSE")
        list.SetRowCellValue(row, "PaymentID", "TCSP")
        Session.Press(screen, "btnSave")
        Assert.Equal({"TCSE TCSP"}, Rows("SELECT CONCAT(StaffID, ' ', PaymentID) FROM CL_tblObjectList WHERE ObjectID = 'TCSO'"))
        screen.Close()
    End Sub

    ' A table P made of a part S made of cloth M: the norm of P, taken with its whole tree, needs the three items first.
    <Fact>
    Public Sub NormTakesItsTreeOnceItsItemsAreHere()
        ' Source deleted all three items from this database, so at first none of the tree's items
        ' is here.
        Source("CL_tblItemList", "ItemID", "(ItemID, ItemName1, iItem) VALUES ('TCSP', 'Bàn', 8), ('TCSS', 'Mặt bàn', 7), ('TCSM', 'Gỗ', 1)", "TCSP", "TCSS", "TCSM")
        Source("MM_tblNorm", "MRowID", "(MRowID, FItemID, VerID) VALUES ('TCSN1', 'TCSP', 'V1'), ('TCSN2', 'TCSS', 'V1')", "TCSN1", "TCSN2")
        ' The detail rows are cleared by MRowID, their header's key, so both norms' rows are
        ' reset. TCSN1 uses TCSS once, and TCSN2 uses TCSM 2.5 times.
        Source("MM_tblNormM", "MRowID", "(RowID, MRowID, MItemID, QtyUM1) VALUES ('TCSR1', 'TCSN1', 'TCSS', 1), ('TCSR2', 'TCSN2', 'TCSM', 2.5)", "TCSN1", "TCSN2")
        Dim screen = Session.Open("CSN")
        Session.Enter(screen, "cmbDataID", "TCS")
        ' Filtering on TCSP lists only TCSN1, even though TCSN2 is also in the source.
        Session.Enter(screen, "txtFItemID", "TCSP")
        Session.Press(screen, "btnAdd")
        Dim list = Grid(screen, "dgvList")
        Assert.Equal({"TCSN1"}, Listed(list, "MRowID"))
        list.SelectRow(0)
        Session.Enter(screen, "optNorm", 1)
        Session.Press(screen, "btnSave")
        ' With the items missing, the save lists all three in dgvItem, sorted by code, and writes
        ' no norm.
        Assert.Equal({"TCSM", "TCSP", "TCSS"}, Listed(Grid(screen, "dgvItem"), "ItemID"))
        Assert.Empty(Rows("SELECT MRowID FROM MM_tblNorm WHERE MRowID LIKE 'TCSN%'"))
        ' btnItem brings the listed items into this database, after which the same norm is loaded
        ' and saved again.
        Session.Press(screen, "btnItem")
        Assert.Equal({"TCSM", "TCSP", "TCSS"}, Rows("SELECT ItemID FROM CL_tblItemList WHERE ItemID IN ('TCSM', 'TCSP', 'TCSS') ORDER BY ItemID"))
        Session.Enter(screen, "txtFItemID", "TCSP")
        Session.Press(screen, "btnAdd")
        list.SelectRow(0)
        Session.Press(screen, "btnSave")
        ' Both levels arrive, TCSN1 with TCSS and TCSN2 with TCSM, although only TCSN1 was
        ' selected.
        Assert.Equal({"TCSN1 TCSS", "TCSN2 TCSM"}, Rows("SELECT CONCAT(MRowID, ' ', MItemID) FROM MM_tblNormM WHERE MRowID LIKE 'TCSN%' ORDER BY MRowID"))
        screen.Close()
    End Sub

    ' The flow opened, its lock taken, the catalogs, a document and the period's own journal entries (not those of other parts' documents) moved, the entries' layer changed, deleted again.
    <Fact>
    Public Sub TransferFlowMovesCatalogsAndEntriesAndDeletesThem()
        DataSet()
        Source("CL_tblCostList", "CostID", "(CostID, CostName1) VALUES ('TCSC', 'Chi phí nguồn')", "TCSC")
        ' Every catalog and entry table the flow reads is created in the source, even if it stays
        ' empty, so the transfer finds each one.
        For Each t In {"CL_tblAccountList", "CL_tblBankAcno", "CL_tblJobList", "CL_tblPRTypeList", "CL_tblProjectList", "CL_tblVatList", "CL_tblTruckList",
                       "CL_tblNationList", "CL_tblZoneList", "CL_tblProvinceList", "CL_tblDistrictList", "CL_tblPaymentList", "CL_tblObjectGrp",
                       "CL_tblObjectList", "CL_tblPMStage", "CL_tblStoreList", "CL_tblItemColor", "CL_tblItemSize", "CL_tblItemUM", "CL_tblItemGrp",
                       "CL_tblItemList", "GA_tblEntryDetail", "GA_tblEntryDev"}
            Exec("CREATE TABLE IF NOT EXISTS `" & Src & "`." & t & " LIKE " & t)
        Next
        Dim flow = Session.Open("CSDG")
        Session.Enter(flow, "cmbDataID", "TCS")
        ' The period's first date as yyyy-MM-dd, used as an SQL date literal below.
        Dim day = Session.Find(Of Welvotro.AP.AP_PeriodDate)(flow, "AP_PeriodDate1").Date1.ToString("yyyy-MM-dd")
        Source("GA_tblEntry", "MRowID", "(MRowID, DocumentID, DocumentDate, TransID, iData, Memo1) VALUES ('TCSE1', 'PK01', '" & day & "', 'GJ', 2, 'Bút toán nguồn'), " &
               "('TCSE2', 'PK02', '" & day & "' - INTERVAL 400 DAY, 'GJ', 2, 'Ngoài kỳ'), ('TCSE3', 'PK03', '" & day & "', 'SI', 2, 'Của hóa đơn')", "TCSE1", "TCSE2", "TCSE3")
        Exec("UPDATE `" & Src & "`.GA_tblEntry SET SysID = 'SM' WHERE MRowID = 'TCSE3'")
        ' TCSE1's only detail row, 1000 debit on TCS152, exists in the source alone, so finding it
        ' here later proves the transfer.
        Exec("DELETE FROM GA_tblEntryDetail WHERE MRowID = 'TCSE1'")
        Exec("DELETE FROM `" & Src & "`.GA_tblEntryDetail WHERE MRowID = 'TCSE1'")
        Exec("INSERT INTO `" & Src & "`.GA_tblEntryDetail (MRowID, AccountID, Debit) VALUES ('TCSE1', 'TCS152', 1000)")
        Session.Press(flow, "btnERP1")
        ' After btnERP1 the lock row holds IsDisable 1; adding 0 turns the bit into a number, so
        ' Rows reads it as "1".
        Assert.Equal({"1"}, Rows("SELECT IsDisable + 0 FROM CS_tblTransferLock"))
        ' The catalog dialog, opened by btnERP2, must list step CLC. A run must end with the
        ' finished message and mark the CLC row with the success text.
        OnDialog(Of Welvotro.CS.CS_frmTransferCL)(Sub(f)
                                                      Dim list = Grid(f, "dgvList")
                                                      Assert.Contains("CLC", Listed(list, "MenuID"))
                                                      Assert.Equal("Đã thực hiện xong.", Run(f, "btnPrint"))
                                                      Assert.Equal("Chuyển thành công.", CStr(list.GetRowCellValue(RowOf(list, "MenuID", "CLC"), "ResultText")))
                                                  End Sub, Sub() Session.Press(flow, "btnERP2"))
        Assert.Equal({"Chi phí nguồn"}, Rows("SELECT CostName1 FROM CL_tblCostList WHERE CostID = 'TCSC'"))

        ' The tables of step OT are read from CS_tblTransferList and created in the source, so the
        ' order transfer finds each one.
        For Each t In Rows("SELECT TableName FROM CS_tblTransferList WHERE StepID = 'OT'")
            Exec("CREATE TABLE IF NOT EXISTS `" & Src & "`." & t & " LIKE " & t)
        Next
        Source("PM_tblOrder", "MRowID", "(MRowID, TransID, OrderDate, Memo1) VALUES ('TCSPO', 'PMO', '" & day & "', 'Đơn mua nguồn')", "TCSPO")
        ' The order is moved without item rows, and none are left here under its key.
        Exec("DELETE FROM PM_tblOrderItem WHERE MRowID = 'TCSPO'")
        OnDialog(Of Welvotro.CS.CS_frmTransferOT)(Sub(f)
                                                      Session.Press(f, "btnPrint")
                                                      Dim list = Grid(f, "dgvList")
                                                      list.SelectRow(RowOf(list, "MRowID", "TCSPO"))
                                                      Assert.Equal("Dữ liệu đã chuyển thành công.", Run(f, "btnGrid"))
                                                  End Sub, Sub() Session.Press(flow, "btnERP3"))
        Assert.Equal({"Đơn mua nguồn"}, Rows("SELECT Memo1 FROM PM_tblOrder WHERE MRowID = 'TCSPO'"))

        OnDialog(Of Welvotro.CS.CS_frmTransferAT)(Sub(f)
                                                      Session.Press(f, "btnPrint")
                                                      Dim list = Grid(f, "dgvList")
                                                      ' Of the TCS entries, only TCSE1 is offered: TCSE2
                                                      ' lies outside the period, and TCSE3 belongs to
                                                      ' another part's document.
                                                      Assert.Equal({"TCSE1"}, Listed(list, "MRowID").Where(Function(m) m.StartsWith("TCS")).ToArray())
                                                      list.SelectRow(RowOf(list, "MRowID", "TCSE1"))
                                                      Assert.Equal("Dữ liệu đã chuyển thành công.", Run(f, "btnGrid"))
                                                  End Sub, Sub() Session.Press(flow, "btnERP4"))
        ' Debit comes back through CONCAT with the column's four decimals, so 1000 reads as
        ' "1000.0000".
        Assert.Equal({"TCS152 1000.0000"}, Rows("SELECT CONCAT(AccountID, ' ', Debit) FROM GA_tblEntryDetail WHERE MRowID = 'TCSE1'"))

        Session.Press(flow, "btnERP5")
        ' btnERP5 changes the moved entry's iData from the source's 2 to 1.
        Assert.Equal({"1"}, Rows("SELECT iData FROM GA_tblEntry WHERE MRowID = 'TCSE1'"))

        OnDialog(Of Welvotro.CS.CS_frmTransferDel)(Sub(f)
                                                       ' With txtCode2 set to "0" the delete does nothing,
                                                       ' and the entry is still here. Copying txtCode1's
                                                       ' text into txtCode2 lets the second press delete
                                                       ' it.
                                                       Session.Enter(f, "txtCode2", "0")
                                                       Session.Press(f, "btnPrint")
                                                       Assert.Equal(1, Rows("SELECT MRowID FROM GA_tblEntry WHERE MRowID = 'TCSE1'").Length)
                                                       Session.Enter(f, "txtCode2", Session.Find(Of Control)(f, "txtCode1").Text)
                                                       Session.Press(f, "btnPrint")
                                                   End Sub, Sub() Session.Press(flow, "btnDel1"))
        ' Header and detail are both gone; the UNION ALL makes any leftover row fail Assert.Empty.
        Assert.Empty(Rows("SELECT MRowID FROM GA_tblEntry WHERE MRowID = 'TCSE1' UNION ALL SELECT MRowID FROM GA_tblEntryDetail WHERE MRowID = 'TCSE1'"))

        Session.Press(flow, "btnERP9")
        ' btnERP9 releases the lock, and IsDisable reads "0" again.
        Assert.Equal({"0"}, Rows("SELECT IsDisable + 0 FROM CS_tblTransferLock"))
        flow.Close()
    End Sub

    ' The entry transfer's run pressed before its list is loaded leaves the screen free to load and close.
    <Fact>
    Public Sub EntryTransferRunBeforeItsListLeavesTheScreenFree()
        ' Only the data set is registered; no source rows are seeded.
        DataSet()
        Dim flow = Session.Open("CSDG")
        Session.Enter(flow, "cmbDataID", "TCS")
        Session.Press(flow, "btnERP1")
        OnDialog(Of Welvotro.CS.CS_frmTransferAT)(Sub(f)
                                                      Dim bar = Session.Find(Of JS_PrintBar)(f, "JS_PrintBar1")
                                                      Session.Press(f, "btnGrid")
                                                      ' Two seconds of message pumping give any background
                                                      ' work time to end before the checks.
                                                      Dim until = Now.AddSeconds(2)
                                                      While Now < until
                                                          Application.DoEvents()
                                                          Threading.Thread.Sleep(20)
                                                      End While
                                                      ' Both the print bar and the form's CanClose must be
                                                      ' free again after the early press.
                                                      Assert.True(bar.Enabled AndAlso CType(CObj(f), JS_Form).CanClose)
                                                  End Sub, Sub() Session.Press(flow, "btnERP4"))
        Session.Press(flow, "btnERP9")
        flow.Close()
    End Sub

    ' The catalog transfer's run pressed again while it runs is let go; the first run ends as usual.
    <Fact>
    Public Sub CatalogTransferPressedAgainWhileRunningRunsOnce()
        DataSet()
        Dim flow = Session.Open("CSDG")
        Session.Enter(flow, "cmbDataID", "TCS")
        Session.Press(flow, "btnERP1")
        OnDialog(Of Welvotro.CS.CS_frmTransferCL)(Sub(f)
                                                      ' The first press's click alone (Session.Press would also let the run go by), so the second meets it busy.
                                                      GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Session.Find(Of Button)(f, "btnPrint"), {EventArgs.Empty})
                                                      ' Run clears the bar and presses a second time while
                                                      ' the first run is still busy. The finished message
                                                      ' it waits for comes from the one run that goes
                                                      ' ahead.
                                                      Assert.Equal("Đã thực hiện xong.", Run(f, "btnPrint"))
                                                  End Sub, Sub() Session.Press(flow, "btnERP2"))
        Session.Press(flow, "btnERP9")
        flow.Close()
    End Sub

    ' The HRM side: an employee moved with his job rows, then the period's pay sheet; the same period's sheet is refused a second time.
    <Fact>
    Public Sub TransferFlowMovesEmployeesAndThePeriodsPayOnce()
        DataSet()
        Dim flow = Session.Open("CSDG")
        Session.Enter(flow, "cmbDataID", "TCS")
        ' PeriodID of the flow's period; the pay sheet below is seeded for this period.
        Dim period = Session.Find(Of Welvotro.AP.AP_PeriodDate)(flow, "AP_PeriodDate1").PeriodID
        ' The HR and HT steps' tables are read from CS_tblTransferList and created in the source.
        For Each t In Rows("SELECT TableName FROM CS_tblTransferList WHERE StepID IN ('HR', 'HT')")
            Exec("CREATE TABLE IF NOT EXISTS `" & Src & "`." & t & " LIKE " & t)
        Next
        Source("HR_tblEmpList", "EmpRowID", "(EmpRowID, EmpID, EmpName) VALUES ('TCSEMP', 'NV01', 'Nguyễn Văn A')", "TCSEMP")
        Source("HR_tblEmpJob", "EmpRowID", "(EmpRowID, DepartID) VALUES ('TCSEMP', 'TCSJ1')", "TCSEMP")
        Source("HA_tblPayment", "MRowID", "(MRowID, PeriodID, Memo1) VALUES ('TCSPAY', '" & period & "', 'Lương tháng')", "TCSPAY")
        Exec("DELETE FROM HA_tblPaymentDetail WHERE MRowID = 'TCSPAY'")
        Exec("DELETE FROM `" & Src & "`.HA_tblPaymentDetail WHERE MRowID = 'TCSPAY'")
        ' One pay row of 5000000 for TCSEMP exists in the source only.
        Exec("INSERT INTO `" & Src & "`.HA_tblPaymentDetail (MRowID, EmpRowID, PayAmt) VALUES ('TCSPAY', 'TCSEMP', 5000000)")

        Session.Press(flow, "btnHRM1")
        OnDialog(Of Welvotro.CS.CS_frmTransferHR)(Sub(f)
                                                      Session.Press(f, "btnPrint")
                                                      Dim list = Grid(f, "dgvList")
                                                      list.SelectRow(RowOf(list, "EmpRowID", "TCSEMP"))
                                                      Assert.Equal("Dữ liệu đã chuyển thành công.", Run(f, "btnGrid"))
                                                  End Sub, Sub() Session.Press(flow, "btnHRM3"))
        ' The employee and his job row arrive together, joined on EmpRowID.
        Assert.Equal({"NV01 TCSJ1"}, Rows("SELECT CONCAT(e.EmpID, ' ', j.DepartID) FROM HR_tblEmpList e JOIN HR_tblEmpJob j ON j.EmpRowID = e.EmpRowID WHERE e.EmpRowID = 'TCSEMP'"))

        ' The pay dialog is opened twice for the same period. The HAP row must get the success
        ' text the first time and the error text the second.
        For Each result In {"Chuyển thành công.", "Chuyển gặp lỗi"}
            OnDialog(Of Welvotro.CS.CS_frmTransferHT)(Sub(f)
                                                          Dim list = Grid(f, "dgvList")
                                                          Assert.Equal("HAP", CStr(list.GetRowCellValue(0, "MenuID")))
                                                          Assert.Equal("Đã thực hiện xong.", Run(f, "btnPrint"))
                                                          Assert.Equal(result, CStr(list.GetRowCellValue(0, "ResultText")))
                                                      End Sub, Sub() Session.Press(flow, "btnHRM4"))
        Next
        ' Exactly one pay row is here, with the source amount, so the second attempt added
        ' nothing.
        Assert.Equal({"5000000.00"}, Rows("SELECT CAST(d.PayAmt AS CHAR) FROM HA_tblPaymentDetail d WHERE d.MRowID = 'TCSPAY'"))
        ' btnHRM7 ends the HRM side before the flow closes.
        Session.Press(flow, "btnHRM7")
        flow.Close()
    End Sub
End Class
