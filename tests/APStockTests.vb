' Drives AP's stock dialogs end to end against the database. Each test first calls Clear to reset
' the item, lot, store and account rows it shares with the others. It then builds stock with
' Stock, which saves receipts and issues directly through IM_clsInside, and opens IM's document
' screen through NewDoc. OnDialog catches the modal AP dialog the screen raises, runs checks on it
' from a timer tick and closes it, so the blocking call that opened it can return; a failure
' inside is rethrown afterwards. Results are read back from grids, dialog controls and, through
' Rows, from the tables.
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.IM

' AP's stock screens on IM's stock lines: the stock a test starts from is IM receipts (II) and issues (IE) saved through
' IM_clsInside as IM's screen saves them; the screens open from IM's document screen, or as their openers open them where
' those screens don't open yet (OM_frmProduct, the barcode hosts, CB_frmVoucher).
<Collection("Program")>
Public Class APStockTests
    ''' <summary>
    ''' The T9S prefix is shared by the documents CashIn writes, so Clear's MRowID LIKE 'T9S%'
    ''' removes them too. The item is set up with a factor of 2 between its two units, which is why
    ''' Stock writes QtyUM2 as twice QtyUM1.
    ''' </summary>
    Private Const Item = "T9SI", Lot = "T9SL1", Store = "T9SK", Cash = "T9S111"

    ''' <summary>
    ''' Runs one unparameterised statement on the shared JS_SVR. SqlParaClear drops any parameters
    ''' an earlier caller left, so they are not sent with this text.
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
    ''' Returns the first column of every row as text, in the order the query gives. A NULL there
    ''' would make CStr throw, so each query keeps that column non-null.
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
    ''' Shows a modal form through open, which blocks, and runs work on it in the meantime. A 100 ms
    ''' timer ticks inside the dialog's message loop and waits for a visible form of type T, so a
    ''' hidden form of that type that is still open is skipped.
    ''' </summary>
    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
        Dim failed As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                   If f Is Nothing Then Return
                                   ' The timer is stopped before work runs, so the check is done
                                   ' once, even when work opens further dialogs itself.
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                       ' On failure the form's iStatus is set to 1 before it is
                                       ' closed. The exception is kept and rethrown once open
                                       ' returns, so the assertion surfaces in the test rather
                                       ' than inside the tick.
                                       If TypeOf f Is JS_Form Then CType(CObj(f), JS_Form).iStatus = 1
                                   End Try
                                   ' Closes the dialog only if work left it open with no result;
                                   ' Cancel ends ShowDialog so open can return. Work that pressed
                                   ' a button which already set a result is left alone.
                                   If f.Visible AndAlso f.Modal AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                               End Sub
        timer.Start()
        open()
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    Private Shared Sub Clear()
        ' INSERT IGNORE keeps the reference rows from earlier runs; only the documents below are
        ' removed each time. The Barcode value is 89 followed by the item ID, which is the code
        ' the barcode test scans.
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID1, UMID2, Factor1, iItem, IsLotSeri, Barcode) VALUES ('" & Item & "', 'Hàng kho thử', 'KG', 'CAI', 2, 1, 1, '89" & Item & "')")
        Exec("INSERT IGNORE INTO CL_tblItemLot (LotID, LotNo, ItemID, ExpDate) VALUES ('" & Lot & "', 'T9-LOT1', '" & Item & "', '2027-06-30')")
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('" & Cash & "', 'Tiền mặt thử', 1), ('T9S152', 'Nguyên liệu thử', 0), ('T9S338', 'Phải trả khác thử', 3)")
        Exec("INSERT IGNORE INTO CL_tblItemIEMode (IEModeID, IEModeName1, iIEMode, TransID, StoreID, OffAcctID) VALUES ('T9SII', 'Nhập thử', 1, 'II', '" & Store & "', 'T9S338'), ('T9SIE', 'Xuất thử', 2, 'IE', '" & Store & "', 'T9S338')")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsCustomer) VALUES ('T9SO', 'Đối tượng kho thử', 1)")
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1) VALUES ('" & Store & "', 'Kho thử')")
        ' The headers go first because their MRowIDs are found through the item's lines.
        ' IM_tblEntryItem must therefore still hold those lines when these deletes run.
        For Each t In {"GA_tblEntryDev", "IM_tblEntry", "GA_tblEntry"}
            Exec("DELETE FROM " & t & " WHERE MRowID IN (SELECT MRowID FROM IM_tblEntryItem WHERE ItemID = '" & Item & "') OR MRowID LIKE 'T9S%'")
        Next
        Exec("DELETE FROM IM_tblEntryItem WHERE ItemID = '" & Item & "'")
        Exec("DELETE FROM IM_tmpEntryItem WHERE ItemID = '" & Item & "'")
        ' Clears the cash lines CashIn wrote; their headers went with the T9S prefix above.
        Exec("DELETE FROM GA_tblEntryDetail WHERE AccountID = '" & Cash & "'")
        ' Sets the shared account, store, object and item tables to Nothing, so none filled before
        ' the inserts above is kept.
        JS_dtAcct = Nothing : JS_dtStore = Nothing : JS_dtObject = Nothing : JS_dtItem = Nothing
    End Sub

    ' IM's document screen (II receipt, IE issue) in add, its header filled and a line of qty of the item, as the user enters them.
    Private Shared Function NewDoc(code As String, qty As Decimal) As Form
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnAdd")
        ' Picks T9SII or T9SIE from Clear, the mode that matches the document's transaction.
        Session.Enter(screen, "slkIEmodeID", "T9S" & code)
        Session.Enter(screen, "slkObjectID", "T9SO")
        Session.Enter(screen, "txtMemo1", "Kho thử")
        ' Raises F8 on the screen through the protected OnKeyDown, as the user's key press would.
        ' The first line it gives is row 0, which the next lines fill.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(Keys.F8)})
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        lines.SetRowCellValue(0, "ItemID", Item)
        lines.SetRowCellValue(0, "IvmAcctID", "T9S152")
        lines.SetRowCellValue(0, "QtyUM1", qty)
        Return screen
    End Function

    ' Clicks the lot cell's search button on the document's first line, as the user does.
    Private Shared Sub LotButton(lines As GridView)
        ' The row and column are focused first so the button handler acts on the lot cell of row
        ' 0. Single throws if the editor has no button tagged Search, or more than one.
        lines.FocusedRowHandle = 0
        lines.FocusedColumn = lines.Columns("LotNo")
        Dim edit = CType(lines.Columns("LotNo").ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit)
        CType(lines, JS_GridView).ButtonClick(lines, New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(edit.Buttons.Cast(Of DevExpress.XtraEditors.Controls.EditorButton).Single(Function(b) "Search".Equals(b.Tag))))
    End Sub

    ' Opens the document screen's tools (the detail tabs' header button) and clicks one, as the user does.
    Private Shared Sub PressTool(screen As Form, button As String)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        ' The tools are reached through the tab control's non-public RaiseHeaderButtonClick with
        ' its first custom header button; only after that is the named button pressed.
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
        Session.Press(screen, button)
    End Sub

    ' An IM document of transID (II in, IE out) with one line of qty on the item's lot in the store, saved as IM's screen saves it.
    Private Shared Function Stock(transID As String, qty As Decimal) As IM_clsInside
        ' Uses iSave 2 and a fresh SessionID per document. ListLoad with an always-false filter
        ' starts from an empty list, so ListAdd gives the only row.
        Dim doc As New IM_clsInside With {.Trans = New JS_clsTrans With {.TransID = transID}, .iSave = 2, .SessionID = JS_Funs.JS_NewID}
        doc.ListLoad(" WHERE (1=0)")
        doc.ListAdd()
        doc.ItemLoad(True)
        Dim line = doc.ItemNew(False)
        line("ItemID") = Item : line("LotID") = Lot : line("StoreID") = Store : line("QtyUM1") = qty : line("QtyUM2") = qty * 2
        ' The lines are saved before the header, and AndAlso skips ListSave when ItemSave fails;
        ' either failure fails the test. The returned object keeps the new row current, which
        ' callers read through ListPosition.
        Assert.True(doc.ItemSave() AndAlso doc.ListSave())
        Return doc
    End Function

    Private Shared Function RowOf(grid As GridView, field As String, value As String) As Integer
        ' Returns the index of the first grid row whose field reads as value, or -1 when no row
        ' does.
        Return Enumerable.Range(0, grid.RowCount).Where(Function(i) CStr(grid.GetRowCellValue(i, field)) = value).DefaultIfEmpty(-1).First()
    End Function

    <Fact>
    Public Sub LotBal_FromAReceiptLinesLotButton_ShowsTheLotsStockAndThePickIsSavedOnTheLine()
        Clear()
        ' 12 in and 4 out on the lot leave 8 KG, or 16 CAI at the factor of 2, which the lot
        ' dialog must show.
        Stock("II", 12D) : Stock("IE", 4D)
        Dim screen = NewDoc("II", 9D)
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        OnDialog(Of AP_frmLotBal)(Sub(f)
                                      Dim grid = Session.Find(Of GridView)(f, "dgvList")
                                      grid.FocusedRowHandle = RowOf(grid, "LotID", Lot)
                                      Assert.Equal({8D, 16D}, {CDec(grid.GetRowCellValue(grid.FocusedRowHandle, "QtyUM1")), CDec(grid.GetRowCellValue(grid.FocusedRowHandle, "QtyUM2"))})
                                      ' btnEdit picks the focused lot for the document line.
                                      Session.Press(f, "btnEdit")
                                  End Sub, Sub() LotButton(lines))
        Assert.Equal("T9-LOT1", lines.GetRowCellValue(0, "LotNo"))
        ' Any prompt shown during the save is answered Cancel.
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        ' Expected rows, largest first: the two Stock lines (12 and 4) and the new 9 line. Only
        ' the 9 line is printed with its lot and store, to show the pick was saved with it.
        Assert.Equal({"12", "9 " & Lot & " " & Store, "4"}, Rows("SELECT CONCAT(CAST(QtyUM1 AS SIGNED), IF(QtyUM1 = 9, CONCAT(' ', LotID, ' ', StoreID), '')) FROM IM_tblEntryItem WHERE ItemID = '" & Item & "' ORDER BY QtyUM1 DESC"))
    End Sub

    <Fact>
    Public Sub ItemInstant_FromAReceiptsTools_ShowsTheLinesStockAndRecalcTakesANewReceipt()
        Clear()
        Stock("II", 12D)
        ' The unsaved line asks for 30, while the lot holds 12 from the receipt.
        Dim screen = NewDoc("II", 30D)
        OnDialog(Of AP_frmItemInstant)(Sub(f)
                                           Dim grid = Session.Find(Of GridView)(f, "dgvInst")
                                           Assert.Equal(Item & " " & Store, grid.GetRowCellValue(0, "ItemID") & " " & grid.GetRowCellValue(0, "StoreID"))
                                           ' QtyDoc1 is the document's 30 and QtyUM1 the stock of
                                           ' 12; the unsaved line is not counted in the stock.
                                           Assert.Equal({30D, 12D}, {CDec(grid.GetRowCellValue(0, "QtyDoc1")), CDec(grid.GetRowCellValue(0, "QtyUM1"))})
                                           Assert.Equal(12D, Session.Find(Of JS_CalcEdit)(f, "nudQtyUM1").Value)
                                           Assert.Equal(12D, CDec(Session.Find(Of GridView)(f, "dgvVirtual").GetRowCellValue(0, "QtyVirt")))
                                           ' A receipt of 5 is saved while the dialog is open, and
                                           ' btnAdd then recalculates to 12 + 5 = 17.
                                           Stock("II", 5D)
                                           Session.Press(f, "btnAdd")
                                           Assert.Equal(17D, CDec(grid.GetRowCellValue(0, "QtyUM1")))
                                       End Sub, Sub() PressTool(screen, "btnItemBal"))
    End Sub

    <Fact>
    Public Sub ItemSum_FromAReceiptsTools_ShowsTheLinesTotalByItem()
        Clear()
        Dim screen = NewDoc("II", 30D)
        Dim total As Object = Nothing
        OnDialog(Of AP_frmItemSum3)(Sub(f)
                                        ' The value is taken inside the dialog and checked after
                                        ' it closes.
                                        total = Session.Find(Of GridView)(f, "dgvItem").GetRowCellValue(0, "QtyUM1")
                                        Session.Press(f, "btnPrint")
                                    End Sub, Sub() PressTool(screen, "btnSum"))
        Assert.Equal(30D, CDec(total))
    End Sub

    <Fact>
    Public Sub ItemCard_FromASavedReceiptsInfoMenu_PrintsTheTickedLineAsManyTimesAsAsked()
        Clear()
        Dim screen = NewDoc("II", 12D)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        ' The item card opens from mnuInfo on the print button's menu strip; its PerformClick is
        ' the blocking open call given to OnDialog.
        Dim info = Session.Find(Of JS_Button)(screen, "btnPrint").MenuStrip.Items("mnuInfo")
        OnDialog(Of AP_frmItemCard)(Sub(f)
                                        Dim grid = Session.Find(Of GridView)(f, "dgvItem")
                                        Assert.Equal(Item & " 12", grid.GetRowCellValue(0, "ItemID") & " " & CDec(grid.GetRowCellValue(0, "QtyUM1")).ToString("0.##"))
                                        ' Ticks the first line and asks for 3 copies of report
                                        ' FRIBCI01.
                                        grid.SelectRow(0)
                                        Session.Enter(f, "nudiPrint", 3D)
                                        Session.Enter(f, "cmbReportID", "FRIBCI01")
                                        Session.Press(f, "btnPrint")
                                    End Sub, Sub() info.PerformClick())
        ' Three copies of one ticked line give three rows in the temporary card table, whose name
        ' is built from JS_OutputName.
        Assert.Equal({Item, Item, Item}, Rows("SELECT ItemID FROM `z" & JS_OutputName & "_IM_tmpItemCard`"))
        ' Single means exactly one report preview must be open among the main form's MDI children.
        Dim preview = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single().ParaFR
        Assert.Equal("IBC.I FRIBCI01", preview.ReportID & " " & preview.ReportRowID)
    End Sub

    <Fact>
    Public Sub UMSum_SpreadsTheNewKgTotalOverTheKgLinesTheLastTakingTheRest()
        ' Three lines with their own units: A is in KG then CAI at factor 2, B has no KG at all,
        ' and C is in CAI then KG at factor 12.
        Dim lines As New DataTable
        For Each c In {"RowID", "UMID1", "UMID2"} : lines.Columns.Add(c, GetType(String)) : Next
        For Each c In {"QtyUM1", "QtyUM2", "Factor1"} : lines.Columns.Add(c, GetType(Decimal)) : Next
        lines.Rows.Add("A", "KG", "CAI", 80D, 160D, 2D)
        lines.Rows.Add("B", "HOP", "CAI", 5D, 5D, 1D)
        lines.Rows.Add("C", "CAI", "KG", 10D, 120D, 12D)
        Dim result As DialogResult
        OnDialog(Of AP_frmUMSum)(Sub(f)
                                     ' The KG total adds A's first-unit 80 to C's second-unit 120,
                                     ' giving 200; B is left out.
                                     Assert.Equal(200D, Session.Find(Of JS_CalcEdit)(f, "nudKG").Value)
                                     ' Raising the total to 250 gives A its share of 80/200 × 250
                                     ' = 100 (200 CAI). C, as the last KG line, takes the rest:
                                     ' 150 KG, or 150 / 12 = 12.5 CAI.
                                     Session.Enter(f, "nudKG", 250D)
                                     Session.Press(f, "btnPrint")
                                 End Sub, Sub() result = New AP_frmUMSum With {.ItemData = lines, .QtyUM1 = "QtyUM1", .QtyUM2 = "QtyUM2", .iStatus = 2}.ShowDialog())
        Assert.Equal(DialogResult.OK, result)
        ' B's 5 and 5 stay unchanged.
        Assert.Equal({100D, 200D, 5D, 5D, 12.5D, 150D}, lines.Rows.Cast(Of DataRow).SelectMany(Function(r) {CDec(r("QtyUM1")), CDec(r("QtyUM2"))}).ToArray())
    End Sub

    <Fact>
    Public Sub Barcode_ScanGivesTheItemAndAMultiplierOrAGivenQuantitySetsTheLine()
        Clear()
        ' The control is hosted on a shown form, so it has a handle when keys are raised on it.
        Dim host As New Form
        Dim scan As New AP_ucBarcode With {.EnableEntry = True}
        host.Controls.Add(scan)
        host.Show()
        Dim got As New List(Of String)
        ' Each ItemLoad records the item and both quantities at that moment.
        AddHandler scan.ItemLoad, Sub() got.Add(scan.ItemID & " " & scan.QtyUM1.ToString("0.##") & " " & scan.QtyUM2.ToString("0.##"))
        Dim box = Session.Find(Of Control)(scan, "txtItemCode")
        ' Four entries give three loads. A bare 3 raises no ItemLoad and makes the next scan count
        ' 3, which is 6 in the second unit at factor 2. A code with ;7 sets 7 in the first unit
        ' and leaves the second at 0. An unknown code loads an empty item with zeros.
        For Each code In {"3", "89" & Item, "89" & Item & ";7", "T9-NONE"}
            box.Text = code
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(box, {New KeyEventArgs(Keys.Enter)})
        Next
        host.Dispose()
        Assert.Equal({Item & " 3 6", Item & " 7 0", " 0 0"}, got)
    End Sub

    ' A saved entry of the branch with one line on the cash account (inserted as GA_spEntry_Save leaves it).
    Private Shared Sub CashIn(mRowID As String, debit As Decimal, credit As Decimal)
        ' The RowID reuses the MRowID, so each header has one detail line.
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentDate, TransID, BranchID) VALUES ('" & mRowID & "', CURDATE(), 'GJ', '" & JS_BranchID & "')")
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, Credit) VALUES ('" & mRowID & "', '" & mRowID & "', '" & Cash & "', " & debit & ", " & credit & ")")
    End Sub

    <Fact>
    Public Sub CashBalCheck_RefusesAPaymentOverTheBalanceLeavingTheVoucherItselfOut()
        Clear()
        ' 5000 in and 1500 out leave a balance of 3500.
        CashIn("T9SCB1", 5000D, 0D) : CashIn("T9SCB2", 0D, 1500D)
        ' An empty MRowID leaves no voucher out of the balance.
        Dim bal As New CB_clsInstantBal With {.BranchID = JS_BranchID, .iData = 1, .MRowID = "", .CashAcctID = Cash}
        ' 3500 passes exactly; one cent more is refused.
        Assert.Equal({True, False}, {bal.BalCheck(3500D), bal.BalCheck(3500.01D)})
        ' Leaving out T9SCB2's credit of 1500, as when that voucher is the one being edited,
        ' brings the balance back to 5000.
        bal.MRowID = "T9SCB2"
        Assert.True(bal.BalCheck(5000D))
    End Sub

    <Fact>
    Public Sub OverBal_AnIssueOverTheStockShowsItsLinesAndIsNotSavedOneWithinIs()
        Clear()
        Stock("II", 12D)
        ' Issues 15 from a stock of 12.
        Dim screen = NewDoc("IE", 15D)
        Dim shown As DataTable = Nothing
        ' The save shows the shortfall dialog instead of saving, and its data is kept for the
        ' check below.
        OnDialog(Of AP_frmShowData)(Sub(f) shown = f.Data, Sub() Session.Press(screen, "btnSave"))
        ' One line, ending at 12 - 15 = -3.
        Assert.Equal(-3D, CDec(shown.Rows.Cast(Of DataRow).Single()("QtyEnd")))
        Session.Find(Of GridView)(screen, "dgvItem").SetRowCellValue(0, "QtyUM1", 12D)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        ' Only the receipt and the corrected issue exist, so the refused 15 was never written.
        Assert.Equal({"12", "12"}, Rows("SELECT CAST(QtyUM1 AS SIGNED) FROM IM_tblEntryItem WHERE ItemID = '" & Item & "'"))
    End Sub

    <Fact>
    Public Sub OverBal_DeletingAReceiptWhoseStockWentOutIsRefusedAndShownAnotherIsDeleted()
        Clear()
        ' ListPosition, read right after Stock, is the saved row, and its MRowID is kept.
        Dim used = CStr(Stock("II", 12D).ListPosition()("MRowID"))
        ' After all three documents the stock is 12 - 10 + 3 = 5.
        Stock("IE", 10D)
        Dim spare = CStr(Stock("II", 3D).ListPosition()("MRowID"))
        Dim screen = Session.Open("II")
        Dim list = Session.Find(Of IM_clsInside)(screen, "List")
        list.ListBind.Position = list.ListData.Rows.IndexOf(list.ListData.Select("MRowID = '" & used & "'").Single())
        ' Deleting the 12 receipt would leave 5 - 12 = -7, so the delete is refused and the
        ' shortfall is shown.
        OnDialog(Of AP_frmShowData)(Sub(f) Assert.Equal(-7D, CDec(f.Data.Rows(0)("QtyEnd"))), Sub() Session.Press(screen, "btnDel"))
        ' Deleting the 3 receipt leaves 12 - 10 = 2, which is allowed; the confirmation is
        ' answered Yes.
        list.ListBind.Position = list.ListData.Rows.IndexOf(list.ListData.Select("MRowID = '" & spare & "'").Single())
        Using Session.Answer(DialogResult.Yes)
            Session.Press(screen, "btnDel")
        End Using
        ' Only the header of the used receipt remains.
        Assert.Equal({used}, Rows("SELECT MRowID FROM GA_tblEntry WHERE MRowID IN ('" & used & "', '" & spare & "')"))
    End Sub
End Class
