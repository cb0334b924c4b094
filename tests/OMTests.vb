Imports DevExpress.XtraGrid.Views.Grid

' OM's outsourcing screens as the user drives them: the price sheet OP, its price taken by an order (OO) and set again on a
' period's orders (OM91), the invoice OV billing a receipt's lines.
<Collection("Program")>
Public Class OMTests
    Private Const Item = "T8OF", Vendor = "T8OV", Other = "T8OW"

    Private Shared Sub Exec(sql As String)
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            .ExecNonTrans()
        End With
    End Sub

    Private Shared Function Rows(sql As String, Optional column As String = Nothing) As String()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Return .ReturnDataTable().Rows.Cast(Of DataRow).Select(Function(r) CStr(If(column Is Nothing, r(0), r(column)))).ToArray()
        End With
    End Function

    Private Shared Sub Invoke(target As Object, method As String, ParamArray args As Object())
        target.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Invoke(target, args)
    End Sub

    ' Two vendors, a product made outside (iItem 7) in unit CAI, a stage and a store; the test sheets and orders cleared.
    Private Shared Sub Clear()
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsVendor) VALUES ('" & Vendor & "', 'Nhà gia công thử', 1), ('" & Other & "', 'Nhà gia công khác', 1)")
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, Factor, Factor1, iItem, StoreID) VALUES ('" & Item & "', 'Áo gia công thử', 'CAI', 'CAI', 1, 1, 7, 'T8OK')")
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, iStore) VALUES ('T8OK', 'Kho gia công thử', 0)")
        Exec("INSERT IGNORE INTO CL_tblPMStage (StageID, StageName1) VALUES ('T8OS', 'Công đoạn thử')")
        Exec("INSERT IGNORE INTO CL_tblItemUM (UMID, UMName1) VALUES ('CAI', 'Cái')")
        For Each t In {"OM_tblOutsidePriceItem", "OM_tblOutsidePriceObj"}
            Exec("DELETE FROM " & t & " WHERE MRowID IN (SELECT MRowID FROM OM_tblOutsidePrice WHERE PriceID LIKE 'T8P%')")
        Next
        Exec("DELETE FROM OM_tblOutsidePrice WHERE PriceID LIKE 'T8P%'")
        Exec("DELETE FROM MM_tblOrderF WHERE FItemID = '" & Item & "'")
        Exec("DELETE FROM MM_tblOrder WHERE ObjectID = '" & Vendor & "'")
        JS_dtObject = Nothing : JS_dtItem = Nothing : JS_dtStore = Nothing : JS_dtUnit = Nothing
    End Sub

    ' An approved sheet of today for the product: price a unit from each quantity, for the vendors listed (none: every vendor).
    Private Shared Sub Sheet(id As String, vendors As String(), ParamArray tiers As Decimal())
        Exec("INSERT INTO OM_tblOutsidePrice (MRowID, PriceID, ApplyID, Date1, Date2, Memo1, iApp) VALUES ('" & id & "', '" & id & "', 'M01', CURDATE(), CURDATE(), 'Thử', 3)")
        For i = 0 To tiers.Length - 1 Step 2
            Exec("INSERT INTO OM_tblOutsidePriceItem (MRowID, ItemID, UMID, QtyUM, UnitUM) VALUES ('" & id & "', '" & Item & "', 'CAI', " & tiers(i) & ", " & tiers(i + 1) & ")")
        Next
        For Each v In vendors
            Exec("INSERT INTO OM_tblOutsidePriceObj (MRowID, ObjectID) VALUES ('" & id & "', '" & v & "')")
        Next
    End Sub

    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
        Dim failed As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible AndAlso x.Modal)
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                   End Try
                                   If f.Visible AndAlso f.Modal AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                               End Sub
        timer.Start()
        open()
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    ' The vendor's order T8OO-1 of 100 of the product due today and a receipt T8OF-1 of 40 of it at 90 with no VAT invoice yet, as
    ' OO and OF save them, with the accounts, payment term and tax an invoice asks for; earlier invoices and moves of the vendor removed.
    Private Shared Sub Receipt()
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('T8D1', 'Phải trả thử', 3), ('T8V1', 'Thuế thử', 4)")
        Exec("INSERT IGNORE INTO CL_tblPaymentList (PaymentID, PaymentName1) VALUES ('T8PT', 'Thanh toán thử')")
        Exec("INSERT IGNORE INTO CL_tblVatList (VatID, VatName1, VatPer) VALUES ('T8V10', 'Thuế 10% thử', 10)")
        Exec("UPDATE CL_tblObjectList SET IsEmployee = 1 WHERE ObjectID = '" & Vendor & "'")
        For Each t In {"OM_tblInvoiceItem", "OM_tblInvoice", "GA_tblEntry"}
            Exec("DELETE FROM " & t & " WHERE MRowID IN (SELECT e.MRowID FROM (SELECT MRowID FROM GA_tblEntry WHERE ObjectID = '" & Vendor & "') e)")
        Next
        Exec("DELETE FROM OM_tblInvoiceItem WHERE RowID = 'T8OF1F'")
        Exec("DELETE FROM MM_tblProductF WHERE MRowID = 'T8OF1' OR MOMRowID = 'T8OO1'")
        Exec("DELETE FROM MM_tblProduct WHERE MRowID = 'T8OF1'")
        Exec("DELETE v, m FROM MM_tblMove v LEFT JOIN MM_tblMoveM m ON m.MRowID = v.MRowID WHERE v.ObjectID = '" & Vendor & "'")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, ObjectID, BranchID, TransID, iData, iApp) VALUES ('T8OF1', 'T8OF-1', CURDATE(), '" & Vendor & "', '" & JS_BranchID & "', 'OF', 1, 3)")
        Exec("INSERT INTO MM_tblProduct (MRowID, PaymentID, DebtAcctID, VatAcctID, IsNoneVat) VALUES ('T8OF1', 'T8PT', 'T8D1', 'T8V1', 1)")
        Exec("INSERT INTO MM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID, Memo1, StageID) VALUES ('T8OO1', 'T8OO-1', CURDATE(), '" & Vendor & "', '" & JS_BranchID & "', 'OO', 'Thử', 'T8OS')")
        Exec("INSERT INTO MM_tblOrderF (RowID, MRowID, FItemID, UMID, QtyUM, QtyUM1, CostOM, AmtBefVat, DateTime2) VALUES ('T8OO1F', 'T8OO1', '" & Item & "', 'CAI', 100, 100, 90, 9000, CURDATE())")
        JS_dtAcct = Nothing : JS_dtVat = Nothing
        Exec("INSERT INTO MM_tblProductF (RowID, MRowID, MOMRowID, FItemID, UMID, QtyUM, QtyUM1, CostOM, AmtBefVat) VALUES ('T8OF1F', 'T8OF1', 'T8OO1', '" & Item & "', 'CAI', 40, 40, 90, 3600)")
    End Sub

    ' The materials of the order T8OO-1 at the vendor's outsourcing store T8OH: 150 of the fabric sent (OE) yesterday, 10 taken back
    ' (OI), 80 used by the receipt T8OF-1 and 20 moved over to the vendor's order T8OO2 (OM) today; the order needs 200 of it.
    Private Shared Sub Held()
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, Factor, Factor1, iItem, StoreID) VALUES ('T8OM', 'Vải thử', 'MET', 'MET', 1, 1, 2, 'T8OK')")
        Exec("INSERT INTO CL_tblStoreList (StoreID, StoreName1, iStore) VALUES ('T8OH', 'Kho gia công thử', 1), ('T8OG', 'Kho nhà gia công thử', 2) ON DUPLICATE KEY UPDATE iStore = VALUES(iStore)")
        Exec("DELETE FROM IM_tblMoveItem WHERE MRowID LIKE 'T8O_9'")
        Exec("DELETE FROM MM_tblProductM WHERE MRowID = 'T8OF1' OR MItemID = 'T8OM'")
        Exec("DELETE FROM MM_tblOrderM WHERE MRowID = 'T8OO1'")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, ObjectID, BranchID, TransID) VALUES ('T8OE9', 'T8OE-9', CURDATE() - INTERVAL 1 DAY, '" & Vendor & "', '" & JS_BranchID & "', 'OE'), ('T8OI9', 'T8OI-9', CURDATE(), '" & Vendor & "', '" & JS_BranchID & "', 'OI')")
        Exec("INSERT INTO IM_tblMoveItem (RowID, MRowID, MOMRowID, ItemID, QtyUM1, StoreID1, StoreID2) VALUES ('T8OE9M', 'T8OE9', 'T8OO1', 'T8OM', 150, 'T8OK', 'T8OH'), ('T8OI9M', 'T8OI9', 'T8OO1', 'T8OM', 10, 'T8OH', 'T8OK')")
        Exec("INSERT INTO MM_tblProductM (RowID, MRowID, MOMRowID, MItemID, QtyUM1, StoreID) VALUES ('T8OF1M', 'T8OF1', 'T8OO1', 'T8OM', 80, 'T8OH')")
        Exec("INSERT INTO MM_tblOrderM (RowID, MRowID, MItemID, QtyUM1) VALUES ('T8OO1M', 'T8OO1', 'T8OM', 200)")
        Exec("INSERT INTO MM_tblMove (MRowID, DocumentID, DocumentDate, ObjectID, BranchID, TransID) VALUES ('T8OM9', 'T8OM-9', CURDATE(), '" & Vendor & "', '" & JS_BranchID & "', 'OM')")
        Exec("INSERT INTO MM_tblMoveM (RowID, MRowID, MOMRowID1, MOMRowID2, MItemID, QtyUM1, StoreID) VALUES ('T8OM9M', 'T8OM9', 'T8OO1', 'T8OO2', 'T8OM', 20, 'T8OH')")
    End Sub

    Private Shared Sub Save(screen As Form)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
    End Sub

    ' Shows the document page of the screen's row whose field is value, as a double-click on the list does.
    Private Shared Sub Pick(screen As Form, field As String, value As String)
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, field)) = value)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList")
        tabs.SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageDoc")
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub OutsidePrice_SavesTheSheetWithItsItemsAndVendorsAndItComesBackOnReopen()
        Clear()
        Dim screen = Session.Open("OP")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtPriceID", "T8P-1")
        Session.Enter(screen, "txtMemo1", "Bảng giá thử")
        Dim items = Session.Find(Of GridView)(screen, "dgvItem")
        Invoke(items, "OnClick", EventArgs.Empty)
        items.SetRowCellValue(0, "ItemID", Item)
        items.SetRowCellValue(0, "UMID", "CAI")
        items.SetRowCellValue(0, "UnitUM", 90D)
        Dim vendors = Session.Find(Of GridView)(screen, "dgvObj")
        Invoke(vendors, "OnClick", EventArgs.Empty)
        vendors.SetRowCellValue(0, "ObjectID", Vendor)
        Save(screen)
        Assert.Equal({Item & " " & Vendor}, Rows("SELECT CONCAT(i.ItemID, ' ', o.ObjectID) FROM OM_tblOutsidePrice p JOIN OM_tblOutsidePriceItem i ON i.MRowID = p.MRowID JOIN OM_tblOutsidePriceObj o ON o.MRowID = p.MRowID WHERE p.PriceID = 'T8P-1'"))
        Dim reopened = Session.Open("OP")
        Pick(reopened, "PriceID", "T8P-1")
        items = Session.Find(Of GridView)(reopened, "dgvItem")
        Assert.Equal(Item & " CAI 90", items.GetRowCellValue(0, "ItemID") & " " & items.GetRowCellValue(0, "UMID") & " " & CDec(items.GetRowCellValue(0, "UnitUM")).ToString("0.##"))
        Assert.Equal(Vendor, CStr(Session.Find(Of GridView)(reopened, "dgvObj").GetRowCellValue(0, "ObjectID")))
    End Sub

    ' Ctrl+N on a sheet copies it into a new one with its items and vendors, saved under its own number.
    <Fact>
    Public Sub OutsidePrice_CopySavesANewSheetWithTheSameItemsAndVendors()
        Clear()
        Sheet("T8P-A", {Vendor}, 0D, 90D)
        Dim screen = Session.Open("OP")
        Pick(screen, "PriceID", "T8P-A")
        Invoke(screen, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.N))
        Session.Enter(screen, "txtPriceID", "T8P-C")
        Save(screen)
        Assert.Equal({Item & " 90 " & Vendor}, Rows("SELECT CONCAT(i.ItemID, ' ', ROUND(i.UnitUM), ' ', o.ObjectID) FROM OM_tblOutsidePrice p JOIN OM_tblOutsidePriceItem i ON i.MRowID = p.MRowID JOIN OM_tblOutsidePriceObj o ON o.MRowID = p.MRowID WHERE p.PriceID = 'T8P-C'"))
    End Sub

    ' The order's price button: of the sheets that apply to the vendor (those listing it or no one) the price of the largest
    ' quantity the line reaches; the sheet listing another vendor only is passed over.
    <Fact>
    Public Sub OrderPrice_TakesTheVendorsSheetPriceOfTheQuantityReached()
        Clear()
        Sheet("T8P-A", {}, 0D, 100D, 30D, 90D, 50D, 80D)
        Sheet("T8P-B", {Other}, 0D, 40D)
        Dim screen = Session.Open("OO")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", Vendor)
        Session.Enter(screen, "txtMemo1", "Gia công thử")
        Session.Enter(screen, "cmbStageID", "T8OS")
        Dim lines = Session.Find(Of GridView)(screen, "dgbItemF")
        Invoke(lines, "OnClick", EventArgs.Empty)
        lines.SetRowCellValue(0, "FItemID", Item)
        lines.SetRowCellValue(0, "UMID", "CAI")
        lines.SetRowCellValue(0, "QtyUM", 40D)
        Invoke(Session.Find(Of Control)(screen, "btnPrice"), "OnClick", EventArgs.Empty)
        lines = Session.Find(Of GridView)(screen, "dgbItemF")
        Assert.Equal("90 3600", CDec(lines.GetRowCellValue(0, "CostOM")).ToString("0.##") & " " & CDec(lines.GetRowCellValue(0, "AmtBefVat")).ToString("0.##"))
    End Sub

    ' OM91 loads the vendor's open orders of the period with the sheets' price, marks the lines whose price changes and writes
    ' their new price and amount into the orders.
    <Fact>
    Public Sub PriceReset_WritesTheSheetsPriceIntoTheVendorsOrders()
        Clear()
        Sheet("T8P-A", {Vendor}, 0D, 90D)
        Exec("INSERT INTO MM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID, Memo1) VALUES ('T8OO1', 'T8OO-1', CURDATE(), '" & Vendor & "', '" & JS_BranchID & "', 'OO', 'Thử')")
        Exec("INSERT INTO MM_tblOrderF (RowID, MRowID, FItemID, UMID, QtyUM, QtyUM1, CostOM, AmtBefVat) VALUES ('T8OO1F', 'T8OO1', '" & Item & "', 'CAI', 40, 40, 10, 400)")
        Dim screen = Session.Open("OM91")
        Session.Enter(screen, "txtObjectID", Vendor)
        Session.Enter(screen, "cmbTransID", "OO")
        Session.Enter(screen, "cmbPeriodID", Today.ToString("yyyy/MM"))
        Session.Press(screen, "btnAdd")
        Session.Press(screen, "btnEdit")
        Session.Press(screen, "btnSave")
        Assert.Equal({"90 3600"}, Rows("SELECT CONCAT(FORMAT(CostOM, 0), ' ', ROUND(AmtBefVat)) FROM MM_tblOrderF WHERE RowID = 'T8OO1F'"))
    End Sub

    ' A receipt of 40 of the product from the vendor, priced 90 and with no VAT invoice yet (as OF saves it), is taken into a new
    ' invoice through its picker (its receipts, then their lines), taxed and saved; the line comes back on reopen and is billed.
    <Fact>
    Public Sub Invoice_TakesTheReceiptsLinesAndTheyComeBackOnReopen()
        Clear()
        Receipt()
        Dim screen = Session.Open("OV")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtDocumentID", "T8OV-1")
        Session.Enter(screen, "slkObjectID", Vendor)
        Session.Enter(screen, "txtMemo1", "Hóa đơn gia công thử")
        Session.Enter(screen, "slkStaffID", Vendor)
        Session.Enter(screen, "cmbPaymentID", "T8PT")
        Session.Enter(screen, "cmbDebtAcctID", "T8D1")
        Session.Enter(screen, "cmbVatAcctID", "T8V1")
        Dim picker = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(screen, "txtOFID")
        OnDialog(Of Welvotro.OM.OM_frmInvoiceGOF)(Sub(f)
                                          Session.Find(Of GridView)(f, "dgvList").SelectRow(0)
                                          Session.Press(f, "btnGrid")
                                          Session.Find(Of GridView)(f, "dgvItem").SelectRow(0)
                                          Session.Press(f, "btnPivot")
                                      End Sub, Sub() picker.PerformClick(picker.Properties.Buttons(0)))
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        lines.SetRowCellValue(0, "VatID", "T8V10")
        Save(screen)
        Assert.Equal({"T8OV-1 T8OF1F"}, Rows("SELECT CONCAT(e.DocumentID, ' ', i.RowID) FROM OM_tblInvoiceItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID"))
        Dim reopened = Session.Open("OV")
        Pick(reopened, "DocumentID", "T8OV-1")
        lines = Session.Find(Of GridView)(reopened, "dgvItem")
        Assert.Equal("T8OF-1 " & Item & " 40 90 T8V10 360", lines.GetRowCellValue(0, "OFID") & " " & lines.GetRowCellValue(0, "FItemID") & " " &
                     CDec(lines.GetRowCellValue(0, "QtyUM")).ToString("0.##") & " " & CDec(lines.GetRowCellValue(0, "CostOM")).ToString("0.##") & " " &
                     lines.GetRowCellValue(0, "VatID") & " " & CDec(lines.GetRowCellValue(0, "AmtOfVat")).ToString("0.##"))
    End Sub

    ' OV of class 0, with both books kept: its picker shows the vendor's class 1 receipt, which the picker's query takes for it.
    <Fact>
    Public Sub Invoice_OfClassZeroPickerShowsTheClassOneReceipt()
        Clear()
        Receipt()
        Dim dual = JS_SetupAP.IsDual
        JS_SetupAP.IsDual = True
        Dim shown = -1
        Try
            Dim screen = Session.Open("OV")
            Session.Press(screen, "btnAdd")
            Session.Enter(screen, "slkObjectID", Vendor)
            Session.Enter(screen, "cmbiData", "0")
            Dim picker = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(screen, "txtOFID")
            OnDialog(Of Welvotro.OM.OM_frmInvoiceGOF)(Sub(f) shown = Session.Find(Of GridView)(f, "dgvList").RowCount,
                                                      Sub() picker.PerformClick(picker.Properties.Buttons(0)))
        Finally
            JS_SetupAP.IsDual = dual
        End Try
        Assert.Equal(1, shown)
    End Sub

    ' Each report run as a grid on today's documents: the receipt against the order, what is left to deliver, the order's cost, the
    ' lines for the pivot and the vendor's progress; its pivot writes the same rows into its workbook, its print previews them.
    <Theory>
    <InlineData("OM43", "dgbGrid", "DocumentID", "T8OF-1", "QtyUM1", "40")>
    <InlineData("OM45", "dgbGrid", "MOID", "T8OO-1", "QtyBal", "60")>
    <InlineData("OM48", "dgbGrid", "DocumentID", "T8OO-1", "AmtBefVat", "3600")>
    <InlineData("OM49", "dgbGrid", "DocumentID", "T8OF-1", "QtyOF", "40")>
    <InlineData("OM59", "dgvGrid", "DocumentID", "T8OO-1", "ProgPer", "40")>
    <InlineData("OM41", "dgbGrid", "MItemID", "T8OM", "QtyOF", "80")>
    <InlineData("OM42", "dgbGrid", "MItemID", "T8OM", "QtyEnd", "60")>
    <InlineData("OM44", "dgbGrid", "MItemID", "T8OM", "QtyOO", "200")>
    Public Sub Report_ShowsTheReceiptAgainstItsOrder(code As String, grid As String, key As String, value As String, field As String, expected As String)
        Clear()
        Receipt()
        Held()
        Dim screen = Session.Open(code)
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        Session.Press(screen, "btnGrid")
        Dim rows = Session.Find(Of GridView)(screen, grid)
        Dim row = Enumerable.Range(0, rows.RowCount).Single(Function(i) CStr(rows.GetRowCellValue(i, key)) = value)
        Assert.Equal(expected, CDec(rows.GetRowCellValue(row, field)).ToString("0.##"))
        Dim pivot = IO.Path.Combine(IO.Path.GetTempPath(), screen.Name & ".xlsx")
        IO.File.Delete(pivot)
        Session.Press(screen, "btnPivot")
        Dim zip As Object = Reflection.Assembly.Load("System.IO.Compression.FileSystem, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089").GetType("System.IO.Compression.ZipFile").GetMethod("OpenRead").Invoke(Nothing, {pivot})
        Using sheet As New IO.StreamReader(CType(zip.GetEntry("xl/worksheets/sheet1.xml").Open(), IO.Stream))
            Assert.Contains(">" & value & "<", sheet.ReadToEnd())
        End Using
        zip.Dispose()
        Session.Press(screen, "btnPrint")
        Assert.Contains(Session.Printed(Application.OpenForms.OfType(Of Welvotro.FR.FR_frmMaster).Last()), Function(l) l.Split(" "c).Contains(value))
    End Sub

    ' OM49 with two products picked in its list: the lines of both, the order's two and the receipt's.
    <Fact>
    Public Sub Analysis_WithTwoProductsPickedShowsTheLinesOfBoth()
        Clear()
        Receipt()
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, Factor, Factor1, iItem, StoreID) VALUES ('T8OX', 'Quần gia công thử', 'CAI', 'CAI', 1, 1, 7, 'T8OK')")
        Exec("REPLACE INTO MM_tblOrderF (RowID, MRowID, FItemID, UMID, QtyUM, QtyUM1, CostOM, AmtBefVat, DateTime2) VALUES ('T8OO1X', 'T8OO1', 'T8OX', 'CAI', 50, 50, 80, 4000, CURDATE())")
        JS_dtItem = Nothing
        Dim screen = Session.Open("OM49")
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        Dim picker = Session.Find(Of Welvotro.AP.AP_ucPrintListed)(screen, "AP_ItemListed1")
        Dim box = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(picker, "txtID")
        Try
            OnDialog(Of Welvotro.AP.AP_frmPrintList)(Sub(f)
                                                         Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                                                         Dim list = Session.Find(Of JS_GridView)(f, "dgvList")
                                                         For i = 0 To list.RowCount - 1
                                                             If {Item, "T8OX"}.Contains(CStr(list.GetRowCellValue(i, "PrintID"))) Then list.CheckSelection.SelectRow(i, True)
                                                         Next
                                                         Session.Press(f, "btnSave")
                                                     End Sub, Sub() box.PerformClick(box.Properties.Buttons(0)))
            Assert.Equal("<Listed>", picker.Text)
            Session.Press(screen, "btnGrid")
        Finally
            Exec("DELETE FROM MM_tblOrderF WHERE RowID = 'T8OO1X'")
        End Try
        Dim rows = Session.Find(Of GridView)(screen, "dgbGrid")
        Assert.Equal({"T8OF-1 T8OF", "T8OO-1 T8OF", "T8OO-1 T8OX"}, Enumerable.Range(0, rows.RowCount).Select(Function(i) rows.GetRowCellValue(i, "DocumentID") & " " & rows.GetRowCellValue(i, "FItemID")).Where(Function(l) l.StartsWith("T8O")).OrderBy(Function(l) l).ToArray())
    End Sub

    ' Each document's print as its screen offers it, on the list's document and the choice of its print dialog (OM's own has none):
    ' the preview shows the document's number above its line with the item and the value of the template's column (OO2: 100 ordered,
    ' 40 received and 10 returned leave 70 to make).
    <Theory>
    <InlineData("OR", "RequireID", "T8OR-9", "OR1", "T8OF", "30")>
    <InlineData("OR", "RequireID", "T8OR-9", "OR2", "T8OF", "30")>
    <InlineData("OR", "RequireID", "T8OR-9", "OR3", "T8OF", "30")>
    <InlineData("OO", "OrderID", "T8OO-1", "OO1", "T8OF", "90")>
    <InlineData("OO", "OrderID", "T8OO-1", "OO2", "T8OF", "70")>
    <InlineData("OO", "OrderID", "T8OO-1", "OO3", "T8OF", "100")>
    <InlineData("OE", "DocumentID", "T8OE-9", "OE", "T8OM", "150")>
    <InlineData("OI", "DocumentID", "T8OI-9", "OI", "T8OM", "10")>
    <InlineData("OF", "DocumentID", "T8OF-1", "OF1", "T8OF", "40")>
    <InlineData("OF", "DocumentID", "T8OF-1", "OF2", "T8OF", "90")>
    <InlineData("OT", "DocumentID", "T8OT-8", "OT1", "T8OF", "10")>
    <InlineData("OT", "DocumentID", "T8OT-8", "OT2", "T8OF", "90")>
    <InlineData("OM", "DocumentID", "T8OM-9", "OM", "T8OM", "20")>
    Public Sub Print_ShowsTheDocumentAndItsLine(code As String, field As String, id As String, choice As String, item As String, value As String)
        Clear()
        Receipt()
        Held()
        Exec("DELETE FROM IM_tblMove WHERE MRowID LIKE 'T8O_9'")
        Exec("INSERT INTO IM_tblMove (MRowID) VALUES ('T8OE9'), ('T8OI9')")
        If code = "OT" OrElse choice = "OO2" Then ' OO2: what is left to make of the order counts the return back
            Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, ObjectID, BranchID, TransID, iData, iApp) VALUES ('T8OT8', 'T8OT-8', CURDATE(), '" & Vendor & "', '" & JS_BranchID & "', 'OT', 1, 3)")
            Exec("REPLACE INTO MM_tblProduct (MRowID, IsNoneVat) VALUES ('T8OT8', 1)")
            Exec("INSERT INTO MM_tblProductF (RowID, MRowID, MOMRowID, FItemID, UMID, QtyUM, QtyUM1, CostOM, AmtBefVat) VALUES ('T8OT8F', 'T8OT8', 'T8OO1', '" & Item & "', 'CAI', 10, 10, 90, 900)")
        End If
        Exec("DELETE FROM MM_tblRequireItem WHERE MRowID = 'T8OR9'")
        Exec("DELETE FROM MM_tblRequire WHERE MRowID = 'T8OR9'")
        Exec("INSERT INTO MM_tblRequire (MRowID, RequireID, RequireDate, Memo1, StageID, ObjectID, BranchID, TransID, iApp) VALUES ('T8OR9', 'T8OR-9', CURDATE(), 'Thử', 'T8OS', '" & Vendor & "', '" & JS_BranchID & "', 'OR', 3)")
        Exec("INSERT INTO MM_tblRequireItem (RowID, MRowID, FItemID, QtyUM1, StoreID) VALUES ('T8OR9I', 'T8OR9', '" & Item & "', 30, 'T8OK')")
        Dim screen = Session.Open(code)
        Pick(screen, field, id)
        If code = "OM" Then
            Session.Press(screen, "btnPrint")
        Else
            OnDialog(Of Form)(Sub(f)
                                  Session.Enter(f, If(code = "OR", "optPrint", "JS_RadioGroup1"), choice)
                                  Session.Press(f, "btnPrint")
                              End Sub, Sub() Session.Press(screen, "btnPrint"))
        End If
        Dim preview = Application.OpenForms.OfType(Of Welvotro.FR.FR_frmMaster).Last()
        Assert.Equal(choice, preview.ParaFR.ReportID)
        Dim lines = Session.Printed(preview)
        Assert.Contains(lines, Function(l) l.Contains(id))
        Assert.Contains(lines, Function(l) l.Split(" "c).Contains(item) AndAlso l.Split(" "c).Contains(value))
    End Sub

    ' OM44 by order: what the order still needs sent (200 needed, 150 sent, 10 taken back, 20 moved to another order) and what its
    ' vendor holds of it (40 after 80 used and 20 moved), from any kind of store; its print offers the by-order template.
    <Fact>
    Public Sub CompareM_ByOrderGivesWhatIsLeftToSendAndWhatTheVendorHolds()
        Clear()
        Receipt()
        Held()
        Exec("UPDATE CL_tblStoreList SET iStore = 2 WHERE StoreID = 'T8OH'")
        Dim screen = Session.Open("OM44")
        Session.Find(Of Welvotro.AP.AP_Option2)(screen, "AP_Option21").Value = 2
        Session.Enter(Session.Find(Of Control)(screen, "AP_OOListed1"), "txtID", "T8OO-1")
        Session.Press(screen, "btnGrid")
        Dim rows = Session.Find(Of GridView)(screen, "dgbGrid")
        Assert.Equal("T8OO-1 T8OM -20 80 40", String.Join(" ", {"MOID", "MItemID", "QtyOM", "QtyLeft", "QtyEnd"}.Select(Function(f) CStr(If(TypeOf rows.GetRowCellValue(0, f) Is Decimal, CDec(rows.GetRowCellValue(0, f)).ToString("0.##"), rows.GetRowCellValue(0, f))))))
        Session.Press(screen, "btnPrint")
        Dim preview = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last()
        Assert.Equal("FROM44201", CStr(Session.Find(Of GridView)(preview, "dgvList").GetRowCellValue(0, "MRowID")))
    End Sub

    ' What a vendor holds: a return (OT) gives back the materials of its product; a store is counted under its own kind only (1 the
    ' outsourcing stores, 2 the consignment ones, 3 both).
    <Fact>
    Public Sub MaterialEnd_CountsReturnsBackAndEachStoreUnderItsKind()
        Clear()
        Receipt()
        Held()
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, ObjectID, BranchID, TransID) VALUES ('T8OT9', 'T8OT-9', CURDATE(), '" & Vendor & "', '" & JS_BranchID & "', 'OT')")
        Exec("INSERT INTO MM_tblProductM (RowID, MRowID, MOMRowID, MItemID, QtyUM1, StoreID) VALUES ('T8OT9M', 'T8OT9', 'T8OO1', 'T8OM', 20, 'T8OH'), ('T8OT9N', 'T8OT9', 'T8OO1', 'T8OM', 5, 'T8OG')")
        Dim kept = Function(kind As Integer) Rows("CALL OM_rptMaterialEnd('', CURDATE(), '" & Vendor & "', '', 'T8OM', " & kind & ", 0, 1, 'T8OM')").Length.ToString() & " " &
                                             String.Join(" ", Rows("SELECT CONCAT(StoreID, ' ', ROUND(QtyEnd)) FROM zT8OM_OM_tmpMaterialEnd1 ORDER BY StoreID"))
        Assert.Equal("1 T8OH 80", kept(1))
        Assert.Equal("1 T8OG 5", kept(2))
        Assert.Equal("2 T8OG 5 T8OH 80", kept(3))
    End Sub

    ' A receipt's order lines (MM_spProductF_GMO, as OF's and OT's picker lists them) offer what is left to receive: the order's 100
    ' less the 40 received plus the 10 returned.
    <Fact>
    Public Sub Product_OrderLinesLeftToReceiveCountReturnsBack()
        Clear()
        Receipt()
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, ObjectID, BranchID, TransID) VALUES ('T8OT8', 'T8OT-8', CURDATE(), '" & Vendor & "', '" & JS_BranchID & "', 'OT')")
        Exec("INSERT INTO MM_tblProductF (RowID, MRowID, MOMRowID, FItemID, UMID, QtyUM, QtyUM1) VALUES ('T8OT8F', 'T8OT8', 'T8OO1', '" & Item & "', 'CAI', 10, 10)")
        Exec("DELETE FROM CZ_tblSelectedList WHERE SessionID = 'T8OM'")
        Exec("INSERT INTO CZ_tblSelectedList (SessionID, MRowID) VALUES ('T8OM', 'T8OO1')")
        Assert.Equal({"70"}, Rows("CALL MM_spProductF_GMO('T8OM', 'OF', '', 0)", "QtyUM1").Select(Function(q) CDec(q).ToString("0.##")).ToArray())
    End Sub

    ' OV with the receipt's number typed in its box: the receipt's line is taken as its picker takes it.
    <Fact>
    Public Sub Invoice_TypedReceiptNumberTakesItsLines()
        Clear()
        Receipt()
        Dim screen = Session.Open("OV")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", Vendor)
        Session.Enter(screen, "txtOFID", "T8OF-1")
        Invoke(Session.Find(Of Control)(screen, "btnOFID"), "OnClick", EventArgs.Empty)
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        Assert.Equal("1 T8OF-1 " & Item & " 40", lines.RowCount & " " & lines.GetRowCellValue(0, "OFID") & " " & lines.GetRowCellValue(0, "FItemID") & " " & CDec(lines.GetRowCellValue(0, "QtyUM")).ToString("0.##"))
    End Sub

    ' Once an invoice bills all of a receipt's lines, the next invoice's picker no longer lists the receipt.
    <Fact>
    Public Sub Invoice_PickerLeavesOutAReceiptAlreadyBilled()
        Clear()
        Receipt()
        Dim screen = Session.Open("OV")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", Vendor)
        Dim picker = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(screen, "txtOFID")
        Dim listed = Function()
                         Dim ids As String() = Nothing
                         OnDialog(Of Welvotro.OM.OM_frmInvoiceGOF)(Sub(f)
                                                                       Dim g = Session.Find(Of GridView)(f, "dgvList")
                                                                       ids = Enumerable.Range(0, g.RowCount).Select(Function(i) CStr(g.GetRowCellValue(i, "DocumentID"))).ToArray()
                                                                   End Sub, Sub() picker.PerformClick(picker.Properties.Buttons(0)))
                         Return ids
                     End Function
        Assert.Equal({"T8OF-1"}, listed())
        Exec("INSERT INTO OM_tblInvoiceItem (RowID, MRowID, OFMRowID, OFID, FItemID, QtyUM) VALUES ('T8OF1F', 'T8OV1', 'T8OF1', 'T8OF-1', '" & Item & "', 40)")
        Assert.Empty(listed())
    End Sub

    ' OE sends materials from the plant's store to the vendor's (an export mode), OI takes them back (an import mode): the lines
    ' are saved under the document and shown again on reopen.
    <Theory>
    <InlineData("OE", 2, "T8OK", "T8OG")>
    <InlineData("OI", 1, "T8OG", "T8OK")>
    Public Sub Material_SavesTheLinesAndTheyComeBackOnReopen(code As String, mode As Integer, store1 As String, store2 As String)
        Clear()
        Exec("INSERT IGNORE INTO CL_tblItemIEMode (IEModeID, IEModeName1, iIEMode, TransID) VALUES ('T8" & code & "', 'Gia công thử', " & mode & ", '" & code & "')")
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, iStore) VALUES ('T8OG', 'Kho nhà gia công thử', 2)")
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('T8K1', 'Kho thử', 0)")
        Exec("DELETE FROM IM_tblMoveItem WHERE ItemID = '" & Item & "'")
        Exec("DELETE FROM GA_tblEntry WHERE DocumentID = 'T8" & code & "-1'")
        ' The stock the line leaves from, as the save checks it.
        Exec("REPLACE INTO IM_tblEntryItem (RowID, MRowID, ItemID, StoreID, QtyUM1, IsInput) VALUES ('T8OS0', 'T8OS0', '" & Item & "', '" & store1 & "', 100, 1)")
        JS_dtAcct = Nothing
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtDocumentID", "T8" & code & "-1")
        Session.Enter(screen, "slkObjectID", Vendor)
        Session.Enter(screen, "cmbIEModeID", "T8" & code)
        Session.Enter(screen, "cmbStageID", "T8OS")
        Session.Enter(screen, "txtMemo1", "Gia công thử")
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        Dim data = CType(CType(lines.DataSource, BindingSource).DataSource, DataTable)
        Dim line = data.NewRow()
        JS_Data.JS_FixNull(line)
        data.Rows.Add(line)
        lines.SetRowCellValue(0, "ItemID", Item)
        lines.SetRowCellValue(0, "StoreID1", store1)
        lines.SetRowCellValue(0, "StoreID2", store2)
        lines.SetRowCellValue(0, "IvmAcctID", "T8K1")
        lines.SetRowCellValue(0, "QtyUM1", 25D)
        Save(screen)
        Assert.Equal({"T8" & code & "-1 25"}, Rows("SELECT CONCAT(e.DocumentID, ' ', ROUND(i.QtyUM1)) FROM IM_tblMoveItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID WHERE i.ItemID = '" & Item & "'"))
        Dim reopened = Session.Open(code)
        Pick(reopened, "DocumentID", "T8" & code & "-1")
        lines = Session.Find(Of GridView)(reopened, "dgvItem")
        Assert.Equal(Item & " " & store2 & " 25", lines.GetRowCellValue(0, "ItemID") & " " & lines.GetRowCellValue(0, "StoreID2") & " " & CDec(lines.GetRowCellValue(0, "QtyUM1")).ToString("0.##"))
    End Sub

    ' OO with a new order typed as the user does: 40 of the product to the vendor's store, its materials worked out from the product's
    ' norm (2 of the fabric a piece, 5% loss); numbered id (none: the number is left to the server).
    Private Shared Function OrderTyped(id As String) As Form
        Clear()
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, iStore) VALUES ('T8OG', 'Kho nhà gia công thử', 2)")
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, Factor, Factor1, iItem, StoreID) VALUES ('T8OM', 'Vải thử', 'MET', 'MET', 1, 1, 2, 'T8OK')")
        Exec("INSERT IGNORE INTO CL_tblVatList (VatID, VatName1, VatPer) VALUES ('T8V10', 'Thuế 10% thử', 10)")
        Exec("DELETE FROM MM_tblNormM WHERE MRowID = 'T8ON'")
        Exec("DELETE FROM MM_tblNorm WHERE FItemID = '" & Item & "'")
        Exec("INSERT INTO MM_tblNorm (MRowID, FItemID, iApp) VALUES ('T8ON', '" & Item & "', 3)")
        Exec("INSERT INTO MM_tblNormM (RowID, MRowID, MItemID, LossPer, QtyUM1, iRow) VALUES ('T8ON1', 'T8ON', 'T8OM', 5, 2, 1)")
        Exec("DELETE FROM MM_tblOrderM WHERE MItemID = 'T8OM'")
        JS_dtVat = Nothing
        Dim screen = Session.Open("OO")
        Session.Press(screen, "btnAdd")
        If id IsNot Nothing Then Session.Enter(screen, "txtOrderID", id)
        Session.Enter(screen, "slkObjectID", Vendor)
        Session.Enter(screen, "txtMemo1", "Gia công thử")
        Session.Enter(screen, "cmbStageID", "T8OS")
        Session.Enter(screen, "cmbStoreID", "T8OG")
        Dim lines = Session.Find(Of GridView)(screen, "dgbItemF")
        Invoke(lines, "OnClick", EventArgs.Empty)
        lines.SetRowCellValue(0, "FItemID", Item)
        lines.SetRowCellValue(0, "VatID", "T8V10")
        lines.SetRowCellValue(0, "QtyUM", 40D)
        lines.SetRowCellValue(0, "QtyUM1", 40D)
        Invoke(Session.Find(Of Control)(screen, "btnCalcM2"), "OnClick", EventArgs.Empty)
        Return screen
    End Function

    ' OO: the order saved with both its product and materials; they come back on reopen.
    <Fact>
    Public Sub Order_SavesTheProductAndItsNormsMaterialsAndTheyComeBackOnReopen()
        Save(OrderTyped("T8OO-2"))
        Assert.Equal({"T8OO-2 40 T8OM 84"}, Rows("SELECT CONCAT(o.OrderID, ' ', ROUND(f.QtyUM1), ' ', m.MItemID, ' ', ROUND(m.QtyUM1)) FROM MM_tblOrder o JOIN MM_tblOrderF f ON f.MRowID = o.MRowID JOIN MM_tblOrderM m ON m.MRowID = o.MRowID WHERE o.ObjectID = '" & Vendor & "'"))
        Dim reopened = Session.Open("OO")
        Pick(reopened, "OrderID", "T8OO-2")
        Assert.Equal(Item, CStr(Session.Find(Of GridView)(reopened, "dgbItemF").GetRowCellValue(0, "FItemID")))
        Assert.Equal("T8OM", CStr(Session.Find(Of GridView)(reopened, "dgvItemM").GetRowCellValue(0, "MItemID")))
    End Sub

    ' OO: the scrap grid's calculate button works out a scrap line's second quantity from its first.
    <Fact>
    Public Sub Order_ScrapCalculateWorksOutTheScrapLinesQuantities()
        Dim screen = OrderTyped("T8OO-3")
        Dim product = Session.Find(Of GridView)(screen, "dgbItemF").GetDataRow(0)
        Dim scrap = product.Table.NewRow()
        scrap.ItemArray = product.ItemArray
        scrap("RowID") = "" : scrap("IsScrap") = True : scrap("QtyUM1") = 5D : scrap("QtyUM2") = 0D
        product.Table.Rows.Add(scrap)
        Invoke(Session.Find(Of Control)(screen, "btnCalcS"), "OnClick", EventArgs.Empty)
        Assert.Equal(5D, CDec(scrap("QtyUM2")))
    End Sub

    ' OO: a new order saved with no number shows the number the server gave it; edited and saved, then typed into and undone before leaving
    ' the box, its memo box shows the stored memo, and the next edit and save keeps it.
    <Fact>
    Public Sub Order_ShowsItsNumberAfterSaveAndUndoShowsTheStoredMemo()
        Dim screen = OrderTyped(Nothing)
        Save(screen)
        Assert.Equal(Rows("SELECT OrderID FROM MM_tblOrder WHERE ObjectID = '" & Vendor & "'"), {Session.Find(Of Control)(screen, "txtOrderID").Text})
        Session.Press(screen, "btnEdit")
        Session.Enter(screen, "txtMemo1", "Đã lưu")
        Save(screen)
        Session.Press(screen, "btnEdit")
        Session.Find(Of Control)(screen, "txtMemo1").Controls.OfType(Of TextBox).Single().Text = "Bỏ đi"
        Using Session.Answer(DialogResult.Yes)
            Session.Press(screen, "btnUndo")
        End Using
        Assert.Equal("Đã lưu", Session.Find(Of Control)(screen, "txtMemo1").Text)
        Session.Press(screen, "btnEdit")
        Save(screen)
        Assert.Equal({"Đã lưu"}, Rows("SELECT Memo1 FROM MM_tblOrder WHERE ObjectID = '" & Vendor & "'"))
    End Sub

    ' A new receipt (OF) or return (OT) numbered id of the vendor's order T8OO-1 (40 of it received by T8OF-1), its header filled as
    ' its save asks, the order's lines loaded from the tools; the product's norm takes 2 of the fabric a piece.
    Friend Shared Function ProductDoc(code As String, mode As Integer, id As String, Optional more As String = Nothing, Optional pull As Boolean = True) As Form
        Clear()
        Receipt()
        If more IsNot Nothing Then Exec(more)
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, Factor, Factor1, iItem, StoreID) VALUES ('T8OM', 'Vải thử', 'MET', 'MET', 1, 1, 2, 'T8OK')")
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('627T8', 'Chi phí thử', 0), ('T8K5', 'Kho thử', 5), ('T8K8', 'Giá vốn thử', 8), ('621T8', 'Nguyên liệu thử', 0)")
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, iStore) VALUES ('T8OG', 'Kho nhà gia công thử', 2)")
        Exec("INSERT IGNORE INTO CL_tblItemIEMode (IEModeID, IEModeName1, iIEMode, TransID) VALUES ('T8" & code & "', 'Gia công thử', " & mode & ", '" & code & "')")
        Exec("DELETE FROM MM_tblNormM WHERE MRowID = 'T8ON'")
        Exec("DELETE FROM MM_tblNorm WHERE FItemID = '" & Item & "'")
        Exec("INSERT INTO MM_tblNorm (MRowID, FItemID, iApp) VALUES ('T8ON', '" & Item & "', 3)")
        Exec("INSERT INTO MM_tblNormM (RowID, MRowID, MItemID, LossPer, QtyUM1, iRow) VALUES ('T8ON1', 'T8ON', 'T8OM', 0, 2, 1)")
        Exec("DELETE FROM MM_tblProductM WHERE MItemID = 'T8OM'")
        Exec("REPLACE INTO IM_tblEntryItem (RowID, MRowID, MOMRowID, ItemID, QtyUM1, IsInput) VALUES ('T8OE1M', 'T8OE1', 'T8OO1', 'T8OM', 150, 0)")
        JS_dtAcct = Nothing
        Dim screen = Session.Open(code)
        ProductFill(screen, code, id, pull)
        Return screen
    End Function

    ' The header of a new document of the screen, numbered id (none: the automatic number), and (with pull) the order's lines it takes.
    Private Shared Sub ProductFill(screen As Form, code As String, id As String, Optional pull As Boolean = True)
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtDocumentID", id)
        Session.Enter(screen, "slkObjectID", Vendor)
        Session.Enter(screen, "txtMemo1", "Gia công thử")
        Session.Enter(screen, "cmbStageID", "T8OS")
        Session.Enter(screen, "cmbDebtAcctID", "T8D1")
        Session.Enter(screen, "cmbExpAcctID", "627T8")
        Session.Enter(screen, "cmbVatAcctID", "T8V1")
        Session.Enter(screen, "cmbIEModeID", "T8" & code)
        Session.Enter(screen, "cmbPaymentID", "T8PT")
        Session.Enter(screen, "chkIsNoneVat", True)
        If Not pull Then Return
        Session.Enter(screen, "txtMOID", "T8OO-1")
        Invoke(Session.Find(Of Control)(screen, "btnMOID"), "OnClick", EventArgs.Empty)
        Dim lines = Session.Find(Of GridView)(screen, "dgvItemF")
        lines.SetRowCellValue(0, "IvmAcctID", "T8K5")
        lines.SetRowCellValue(0, "OffAcctID", "T8K8")
        lines.SetRowCellValue(0, "VatID", "T8V10")
    End Sub

    ' The materials of the product lines worked out from the norm (the header button), from the vendor's store.
    Friend Shared Sub Materials(screen As Form)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(1)})
        Dim materials = Session.Find(Of GridView)(screen, "dgvItemM")
        materials.SetRowCellValue(0, "StoreID", "T8OG")
        materials.SetRowCellValue(0, "IvmAcctID", "T8K5")
        materials.SetRowCellValue(0, "OffAcctID", "621T8")
    End Sub

    ' OF: a receipt takes the 60 left on the vendor's order T8OO-1 (40 already received by T8OF-1) at the order's price, its 120 of
    ' material from the product's norm out of the 150 sent out for the order, and is saved with both; the lines come back on reopen.
    <Fact>
    Public Sub Product_TakesTheOrdersLinesAndItsNormsMaterialsAndTheyComeBackOnReopen()
        Dim screen = ProductDoc("OF", 1, "T8OF-2")
        Materials(screen)
        Save(screen)
        Assert.Equal({"60 T8OM 120"}, Rows("SELECT CONCAT(ROUND(f.QtyUM1), ' ', m.MItemID, ' ', ROUND(m.QtyUM1)) FROM GA_tblEntry e JOIN MM_tblProductF f ON f.MRowID = e.MRowID JOIN MM_tblProductM m ON m.MRowID = e.MRowID WHERE e.DocumentID = 'T8OF-2'"))
        Dim reopened = Session.Open("OF")
        Pick(reopened, "DocumentID", "T8OF-2")
        Assert.Equal(Item, CStr(Session.Find(Of GridView)(reopened, "dgvItemF").GetRowCellValue(0, "FItemID")))
        Assert.Equal("T8OM", CStr(Session.Find(Of GridView)(reopened, "dgvItemM").GetRowCellValue(0, "MItemID")))
    End Sub

    ' Lets the screen's worker post the document it saved (on the screen's thread).
    Private Shared Sub Posted(screen As Form)
        Dim id = Session.Find(Of Control)(screen, "txtMRowID").Text
        For i = 1 To 100
            Application.DoEvents()
            If Rows("SELECT COUNT(*) FROM GA_tblEntryDetail WHERE MRowID = '" & id & "'")(0) <> "0" Then Exit Sub
            Threading.Thread.Sleep(50)
        Next
    End Sub

    ' OF: the receipt of the 60 left on the vendor's order puts them into the product's store (IM12) and, at their fee (60 at 90), on
    ' their stock account against the work in progress (GA12).
    <Fact>
    Public Sub Product_PutsTheProductInItsStoreAndOnItsStockAccount()
        Dim screen = ProductDoc("OF", 1, "T8OF-5")
        Materials(screen)
        Save(screen)
        Posted(screen)
        Dim stock = Session.Open("IM12")
        Session.Find(Of Welvotro.AP.AP_ucPrintListed)(stock, "AP_ItemListed1").Text = Item
        Session.Press(stock, "btnGrid")
        Dim grid = Session.Find(Of GridView)(stock, "dgbGrid")
        Assert.Equal({"T8OK 60 5400"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) String.Join(" ", grid.GetRowCellValue(i, "StoreID"), CDec(grid.GetRowCellValue(i, "DQtyUM1")).ToString("0.##"), CDec(grid.GetRowCellValue(i, "DCostAmt")).ToString("0.##"))))
        Dim ledger = Session.Open("GA12")
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(ledger, "AP_PeriodDate1").Date1 = Today
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(ledger, "AP_PeriodDate1").Date2 = Today
        Dim accounts As Object = Session.Find(Of Control)(ledger, "AP_AcctListed1")
        accounts.Text = "T8K5"
        Session.Press(ledger, "btnGrid")
        Dim lines = Session.Find(Of GridView)(ledger, "dgbGrid")
        Assert.Equal({"OF T8K5 T8K8 5400 0"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) String.Join(" ", {"TransID", "AccountID", "OffAcctID", "BaseDeb", "BaseCrd"}.Select(Function(c) If(TypeOf lines.GetRowCellValue(i, c) Is Decimal, CDec(lines.GetRowCellValue(i, c)).ToString("0.##"), CStr(lines.GetRowCellValue(i, c)))))))
    End Sub

    ' OF's second journal print (GJ2): the receipt's fee and its VAT against the vendor, without the product's line.
    <Fact>
    Public Sub Product_SecondJournalPrintShowsTheFeeAgainstTheVendor()
        Dim screen = ProductDoc("OF", 1, "T8OF-6")
        Materials(screen)
        Save(screen)
        Posted(screen)
        OnDialog(Of Form)(Sub(f)
                              Session.Enter(f, "JS_RadioGroup1", "GJ2")
                              Session.Press(f, "btnPrint")
                          End Sub, Sub() Session.Press(screen, "btnPrint"))
        Dim lines = Session.Printed(Application.OpenForms.OfType(Of Welvotro.FR.FR_frmMaster).Last())
        Assert.Contains(lines, Function(l) l.Split(" "c).Contains("627T8"))
        Assert.DoesNotContain(lines, Function(l) l.Split(" "c).Contains("T8K5"))
    End Sub

    ' OF's receipt id (more: a change to the rows first) taking (F10, F11) a label of qty (QtyUM1, QtyUM2) weighed on the vendor's
    ' order line, saved with only its VAT code, accounts and materials chosen.
    Private Shared Sub LabelSaved(id As String, more As String, qty As String)
        Dim screen = ProductDoc("OF", 1, id, more, False)
        Exec("REPLACE INTO SS_tblIdentityList (IdentityID, TransID, RdRowID, ItemID, QtyUM1, QtyUM2) VALUES ('T8OL1', 'OF', 'T8OO1F', '" & Item & "', " & qty & ")")
        Exec("REPLACE INTO SS_tmpIdentity (SessionID, IdentityID, TransID, RdRowID, StoreID, QtyUM1, QtyUM2) VALUES ('T8OSS', 'T8OL1', 'OF', 'T8OO1F', 'T8OK', " & qty & ")")
        Dim receipt = screen.GetType().GetProperty("List", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen)
        receipt.SessionID = "T8OSS"
        Invoke(screen, "SB_Load")
        Dim lines = Session.Find(Of GridView)(screen, "dgvItemF")
        For Each v In {"VatID=T8V10", "IvmAcctID=T8K5", "OffAcctID=T8K8"}
            lines.SetRowCellValue(0, v.Split("="c)(0), v.Split("="c)(1))
        Next
        Materials(screen)
        Save(screen)
        Exec("DELETE FROM SS_tmpIdentity WHERE SessionID = 'T8OSS'")
        Exec("DELETE FROM SS_tblIdentityList WHERE IdentityID = 'T8OL1'")
    End Sub

    ' OF's labels: a label weighed on the vendor's order line comes in with the line's unit, its quantity in that unit and its price
    ' (7 at 90), and the receipt saves.
    <Fact>
    Public Sub Product_ALabelsLineTakesItsOrderLinesUnitAndPrice()
        LabelSaved("T8OF-7", Nothing, "7, 0")
        Assert.Equal({"CAI 7 90 630"}, Rows("SELECT CONCAT(f.UMID, ' ', ROUND(f.QtyUM), ' ', ROUND(f.CostOM), ' ', ROUND(f.AmtBefVat)) FROM GA_tblEntry e JOIN MM_tblProductF f ON f.MRowID = e.MRowID WHERE e.DocumentID = 'T8OF-7'"))
    End Sub

    ' OF: a label of 22.55 kg on an order line in pieces, the item's second unit (2.5 a kg, 2 decimals), comes in with its own 56.38
    ' pieces (not 22.55 × 200 / 80 = 56.375, which OF's check refuses) and saves as it was taken.
    <Fact>
    Public Sub Product_ALabelInTheItemsSecondUnitSavesAsItWasTaken()
        LabelSaved("T8OF-8", "UPDATE CL_tblItemList c, MM_tblOrderF f SET c.UMID1 = 'KG', c.UMID2 = 'CAI', c.Factor1 = 2.5, c.iDecUM2 = 2, f.QtyUM = 200, f.QtyUM1 = 80 WHERE c.ItemID = '" & Item & "' AND f.RowID = 'T8OO1F'", "22.55, 56.38")
        Exec("UPDATE CL_tblItemList SET UMID1 = 'CAI', UMID2 = '', Factor1 = 1, iDecUM2 = 0 WHERE ItemID = '" & Item & "'")
        Assert.Equal({"22.55 56.38 CAI 56.38"}, Rows("SELECT CONCAT(ROUND(f.QtyUM1, 2), ' ', ROUND(f.QtyUM2, 2), ' ', f.UMID, ' ', ROUND(f.QtyUM, 2)) FROM GA_tblEntry e JOIN MM_tblProductF f ON f.MRowID = e.MRowID WHERE e.DocumentID = 'T8OF-8'"))
    End Sub

    ' OF's order picker on an order of two lines (100 at 90, 40 of it received; 30 in another colour at 20): each line pulled comes
    ' with its amount.
    <Fact>
    Public Sub Product_EachOrderLinePulledHasItsAmount()
        Dim screen = ProductDoc("OF", 1, "T8OF-3", "INSERT INTO MM_tblOrderF (RowID, MRowID, FItemID, FColorID, UMID, QtyUM, QtyUM1, CostOM, iRow) VALUES ('T8OO1G', 'T8OO1', '" & Item & "', 'T8C', 'CAI', 30, 30, 20, 2)")
        Dim lines = Session.Find(Of GridView)(screen, "dgvItemF")
        Assert.Equal("5400 600", String.Join(" ", Enumerable.Range(0, lines.RowCount).Select(Function(i) CDec(lines.GetRowCellValue(i, "AmtBefVat")).ToString("0.##"))))
    End Sub

    ' OF's number button on two receipts of 20 each on the order: the second takes the number after the first's.
    <Fact>
    Public Sub Product_SecondReceiptTakesTheNextNumber()
        Dim screen = ProductDoc("OF", 1, "")
        For n = 1 To 2
            If n = 2 Then ProductFill(screen, "OF", "")
            Dim lines = Session.Find(Of GridView)(screen, "dgvItemF")
            lines.SetRowCellValue(0, "QtyUM", 20D)
            lines.SetRowCellValue(0, "QtyUM1", 20D)
            Materials(screen)
            Session.Press(screen, "btnAutoID")
            Save(screen)
        Next
        Dim saved = Rows("SELECT e.DocumentID FROM GA_tblEntry e WHERE e.TransID = 'OF' AND e.MRowID <> 'T8OF1' ORDER BY e.DocumentID")
        Assert.Equal(2, saved.Length)
        Assert.Equal(CInt(saved(0).Substring(saved(0).Length - 4)) + 1, CInt(saved(1).Substring(saved(1).Length - 4)))
    End Sub

    ' OT: a return of 10 of the product received on the vendor's order, with the 20 of fabric its norm gives, is saved under the
    ' return and comes back on reopen.
    <Fact>
    Public Sub Return_SavesTheReturnedProductAndItsMaterialsAndTheyComeBackOnReopen()
        Dim screen = ProductDoc("OT", 2, "T8OT-1")
        Dim lines = Session.Find(Of GridView)(screen, "dgvItemF")
        lines.SetRowCellValue(0, "QtyUM", 10D)
        lines.SetRowCellValue(0, "QtyUM1", 10D)
        Materials(screen)
        Save(screen)
        Assert.Equal({"OT 10 T8OM 20"}, Rows("SELECT CONCAT(e.TransID, ' ', ROUND(f.QtyUM1), ' ', m.MItemID, ' ', ROUND(m.QtyUM1)) FROM GA_tblEntry e JOIN MM_tblProductF f ON f.MRowID = e.MRowID JOIN MM_tblProductM m ON m.MRowID = e.MRowID WHERE e.DocumentID = 'T8OT-1'"))
        Dim reopened = Session.Open("OT")
        Pick(reopened, "DocumentID", "T8OT-1")
        lines = Session.Find(Of GridView)(reopened, "dgvItemF")
        Assert.Equal(Item & " 10", lines.GetRowCellValue(0, "FItemID") & " " & CDec(lines.GetRowCellValue(0, "QtyUM1")).ToString("0.##"))
        Assert.Equal("T8OM", CStr(Session.Find(Of GridView)(reopened, "dgvItemM").GetRowCellValue(0, "MItemID")))
    End Sub

    ' OF: a truck ticket only weighed in, linked through the weigh button (in Sửa) to the receipt after T8OF-1 in the list, shows in
    ' its "Số phiếu cân xe" box at once, and Lưu keeps it stored.
    <Fact>
    Public Sub Product_WeighShowsTheLinkedTruckTicketAndSaveKeepsIt()
        Dim screen = ProductDoc("OF", 1, "T8OF-2")
        Materials(screen)
        Save(screen)
        Exec("REPLACE INTO SS_tblWeighing (mRowID, DevDate, DevDate1, Weight1, Weight2) VALUES ('T8OW', CURDATE(), NOW(), 15200, 0)")
        Session.Press(screen, "btnEdit")
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabCommon").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageDev")
        OnDialog(Of Welvotro.SS.SS_frmWeighingMap)(Sub(f)
                                                       Session.Enter(f, "txtScanID", "T8OW")
                                                       Session.Press(Session.Find(Of Control)(f, "JS_ActionBar1"), "btnSave")
                                                   End Sub, Sub() Session.Press(screen, "btnWeigh"))
        Assert.Equal("T8OW", Session.Find(Of Control)(screen, "txtDevWeigh").Text)
        Save(screen)
        Assert.Equal({"T8OW"}, Rows("SELECT DevWeigh FROM GA_tblEntryDev WHERE SessionID = '' AND MRowID = '" & Session.Find(Of Control)(screen, "txtMRowID").Text & "'"))
    End Sub

    ' OM: a move takes 20 of the fabric sent out for the vendor's order T8OO-1 (150, none used yet) over to its order T8OO-2, whose norm
    ' asks 50; the line pulled from the tools is saved under the move with both orders and comes back on reopen.
    <Fact>
    Public Sub Move_TakesAnOrdersMaterialToAnotherOrderAndItComesBackOnReopen()
        Clear()
        Receipt()
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, Factor, Factor1, iItem, StoreID) VALUES ('T8OM', 'Vải thử', 'MET', 'MET', 1, 1, 2, 'T8OK')")
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, iStore) VALUES ('T8OG', 'Kho nhà gia công thử', 2)")
        Exec("DELETE FROM MM_tblMoveM WHERE MItemID = 'T8OM'")
        Exec("DELETE FROM MM_tblMove WHERE ObjectID = '" & Vendor & "'")
        Exec("DELETE FROM MM_tblProductM WHERE MItemID = 'T8OM'")
        Exec("DELETE FROM MM_tblOrderM WHERE MRowID = 'T8OO2'")
        Exec("REPLACE INTO IM_tblEntryItem (RowID, MRowID, MOMRowID, ItemID, QtyUM1, IsInput) VALUES ('T8OE1M', 'T8OE1', 'T8OO1', 'T8OM', 150, 0)")
        Exec("INSERT INTO MM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID, Memo1, StageID) VALUES ('T8OO2', 'T8OO-2', CURDATE(), '" & Vendor & "', '" & JS_BranchID & "', 'OO', 'Thử', 'T8OS')")
        Exec("INSERT INTO MM_tblOrderM (RowID, MRowID, MItemID, QtyUM1) VALUES ('T8OO2M', 'T8OO2', 'T8OM', 50)")
        Dim screen = Session.Open("OM")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtDocumentID", "T8MV-1")
        Session.Enter(screen, "slkObjectID", Vendor)
        Session.Enter(screen, "txtMemo1", "Điều chuyển thử")
        Session.Enter(screen, "cmbStageID", "T8OS")
        Session.Enter(screen, "txtMOID", "T8OO-1")
        Invoke(Session.Find(Of Control)(screen, "btnMOID"), "OnClick", EventArgs.Empty)
        Dim lines = Session.Find(Of GridView)(screen, "dgbItem")
        lines.SetRowCellValue(0, "QtyUM1", 20D)
        lines.SetRowCellValue(0, "StoreID", "T8OG")
        ' The order to as the line's order picker (MM_frmMoveGMM) writes it.
        lines.GetDataRow(0)("MOMRowID2") = "T8OO2"
        lines.SetRowCellValue(0, "MOID2", "T8OO-2")
        Save(screen)
        Assert.Equal({"T8OO1 T8OO2 20"}, Rows("SELECT CONCAT(m.MOMRowID1, ' ', m.MOMRowID2, ' ', ROUND(m.QtyUM1)) FROM MM_tblMove v JOIN MM_tblMoveM m ON m.MRowID = v.MRowID WHERE v.ObjectID = '" & Vendor & "'"))
        Dim reopened = Session.Open("OM")
        Pick(reopened, "ObjectID", Vendor)
        Assert.Equal("T8OO-2", CStr(Session.Find(Of GridView)(reopened, "dgbItem").GetRowCellValue(0, "MOID2")))
    End Sub

    ' OR: a requirement of 30 of the product from the vendor, numbered by the transaction's automatic number, its line taking the
    ' product's store, is saved and comes back on reopen.
    <Fact>
    Public Sub Require_SavesTheProductLineAndItComesBackOnReopen()
        Clear()
        Exec("DELETE FROM MM_tblRequireItem WHERE FItemID = '" & Item & "'")
        Exec("DELETE FROM MM_tblRequire WHERE ObjectID = '" & Vendor & "'")
        Dim screen = Session.Open("OR")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", Vendor)
        Session.Enter(screen, "txtMemo1", "Gia công thử")
        Session.Enter(screen, "cmbStageID", "T8OS")
        Dim lines = Session.Find(Of GridView)(screen, "dgbItem")
        Invoke(lines, "OnClick", EventArgs.Empty)
        lines.SetRowCellValue(0, "FItemID", Item)
        lines.SetRowCellValue(0, "QtyUM1", 30D)
        Save(screen)
        Dim saved = Rows("SELECT r.RequireID FROM MM_tblRequire r WHERE r.ObjectID = '" & Vendor & "'")
        Assert.Equal({"T8OK 30"}, Rows("SELECT CONCAT(i.StoreID, ' ', ROUND(i.QtyUM1)) FROM MM_tblRequire r JOIN MM_tblRequireItem i ON i.MRowID = r.MRowID WHERE r.ObjectID = '" & Vendor & "'"))
        Dim reopened = Session.Open("OR")
        Pick(reopened, "RequireID", saved.Single())
        lines = Session.Find(Of GridView)(reopened, "dgbItem")
        Assert.Equal(Item & " 30", lines.GetRowCellValue(0, "FItemID") & " " & CDec(lines.GetRowCellValue(0, "QtyUM1")).ToString("0.##"))
    End Sub

    ' A requisition of trans (approved, meant for the document code) of 10 of item on the vendor's order, and a new document code of
    ' the vendor whose picker box is opened with the dialog T; its list's first row and that row's line are picked.
    Private Shared Function Requisition(Of T As Form)(code As String, trans As String, box As String, item As String) As Form
        Clear()
        Receipt()
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, Factor, Factor1, iItem, StoreID) VALUES ('T8OM', 'Vải thử', 'MET', 'MET', 1, 1, 2, 'T8OK')")
        Exec("INSERT IGNORE INTO CL_tblItemIEMode (IEModeID, IEModeName1, iIEMode, TransID) VALUES ('T8OE', 'Gia công thử', 2, 'OE'), ('T8OI', 'Gia công thử', 1, 'OI')")
        Exec("DELETE FROM IM_tblRequireItem WHERE MRowID = 'T8RQ9'")
        Exec("DELETE FROM IM_tblRequire WHERE MRowID = 'T8RQ9'")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, ObjectID, BranchID, TransID, iApp) VALUES ('T8RQ9', 'T8RQ-9', CURDATE(), '" & Vendor & "', '" & JS_BranchID & "', '" & trans & "', 3)")
        Exec("INSERT INTO IM_tblRequire (MRowID, TransIV, DevDriver) VALUES ('T8RQ9', '" & code & "', 'Anh Tư')")
        Exec("INSERT INTO IM_tblRequireItem (RowID, MRowID, MOMRowID, ItemID, QtyUM1, StoreID) VALUES ('T8RQ9I', 'T8RQ9', 'T8OO1', '" & item & "', 10, 'T8OK')")
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, iStore) VALUES ('T8OG', 'Kho nhà gia công thử', 2)")
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('T8K1', 'Kho thử', 0)")
        JS_dtAcct = Nothing
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", Vendor)
        If code <> "OE" Then Session.Enter(screen, "cmbStageID", "T8OS")
        If code = "OE" OrElse code = "OI" Then Session.Enter(screen, "cmbIEModeID", "T8" & code)
        Dim picker = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(screen, box)
        OnDialog(Of T)(Sub(f)
                           Session.Find(Of GridView)(f, "dgvList").SelectRow(0)
                           Session.Press(f, "btnGrid")
                           Session.Find(Of GridView)(f, "dgvItem").SelectRow(0)
                           Session.Press(f, "btnPivot")
                       End Sub, Sub() picker.PerformClick(picker.Properties.Buttons(0)))
        Assert.Equal("T8RQ-9", picker.Text)
        Return screen
    End Function

    ' OT's picker of issue requisitions (IS) and OF's of receive requisitions (IR) meant for them: the document takes the line and
    ' its order.
    <Theory>
    <InlineData("OT", "IS", "txtISID")>
    <InlineData("OF", "IR", "txtIRID")>
    Public Sub Product_RequisitionPickerTakesTheRequisitionsLine(code As String, trans As String, box As String)
        Dim screen = If(code = "OT", Requisition(Of Welvotro.OM.OM_frmReturnGIS)(code, trans, box, Item), Requisition(Of Welvotro.MM.MM_frmProductGIR)(code, trans, box, Item))
        Dim lines = Session.Find(Of GridView)(screen, "dgvItemF")
        Assert.Equal("T8OO-1 " & Item & " 10", Session.Find(Of Control)(screen, "txtMOID").Text & " " & lines.GetRowCellValue(0, "FItemID") & " " &
                     CDec(lines.GetRowCellValue(0, "QtyUM1")).ToString("0.##"))
    End Sub

    ' OE's picker of issue requisitions (IS) and OI's of receive requisitions (IR) for the vendor: the material's line is taken, with
    ' the line's order, the requisition's driver and the order's stage (OE, with none typed, takes it), and the document saves.
    <Theory>
    <InlineData("OE", "IS", "txtISID", "T8OK", "T8OG")>
    <InlineData("OI", "IR", "txtIRID", "T8OG", "T8OK")>
    Public Sub Material_RequisitionPickerTakesTheRequisitionsLine(code As String, trans As String, box As String, store1 As String, store2 As String)
        Dim screen = If(code = "OE", Requisition(Of Welvotro.MM.MM_frmMaterialGIS)(code, trans, box, "T8OM"), Requisition(Of Welvotro.MM.MM_frmMaterialGIR)(code, trans, box, "T8OM"))
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        Assert.Equal("T8OM 10", lines.GetRowCellValue(0, "ItemID") & " " & CDec(lines.GetRowCellValue(0, "QtyUM1")).ToString("0.##"))
        Assert.Equal("T8OO-1 Anh Tư T8OS", Session.Find(Of Control)(screen, "txtMOID").Text & " " & Session.Find(Of Control)(screen, "txtDevDriver").Text & " " & Session.Find(Of Control)(screen, "cmbStageID").Text)
        ' The stock the line leaves from, and what the vendor holds of the order (an OI may take back no more).
        Exec("REPLACE INTO IM_tblEntryItem (RowID, MRowID, MOMRowID, ItemID, StoreID, QtyUM1, IsInput) VALUES ('T8OS0', 'T8OS0', '', 'T8OM', '" & store1 & "', 100, 1), ('T8OE1M', 'T8OE1', 'T8OO1', 'T8OM', '', 150, 0)")
        Session.Enter(screen, "txtDocumentID", "T8" & code & "-8")
        Session.Enter(screen, "txtMemo1", "Gia công thử")
        lines.SetRowCellValue(0, "StoreID1", store1)
        lines.SetRowCellValue(0, "StoreID2", store2)
        lines.SetRowCellValue(0, "IvmAcctID", "T8K1")
        Save(screen)
        Assert.Equal({"T8OS 10"}, Rows("SELECT CONCAT(m.StageID, ' ', ROUND(i.QtyUM1)) FROM GA_tblEntry e JOIN IM_tblMove m ON m.MRowID = e.MRowID JOIN IM_tblMoveItem i ON i.MRowID = e.MRowID WHERE e.DocumentID = 'T8" & code & "-8'"))
        Exec("DELETE m, i FROM GA_tblEntry e JOIN IM_tblMoveItem m ON m.MRowID = e.MRowID JOIN IM_tblEntryItem i ON i.MRowID = e.MRowID WHERE e.DocumentID = 'T8" & code & "-8'")
        Exec("DELETE FROM IM_tblEntryItem WHERE RowID = 'T8OS0'")
    End Sub

    ' OO's picker of outsourcing requirements (OR): the vendor's approved requirement of 30 of the product at the order's stage is
    ' listed, its line picked, and the order takes it with the product's unit and VAT, so it saves with its norm's materials.
    <Fact>
    Public Sub Order_RequirementPickerTakesTheRequirementsLineAndTheOrderSaves()
        Clear()
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, Factor, Factor1, iItem, StoreID) VALUES ('T8OM', 'Vải thử', 'MET', 'MET', 1, 1, 2, 'T8OK')")
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, iStore) VALUES ('T8OG', 'Kho nhà gia công thử', 2)")
        Exec("INSERT IGNORE INTO CL_tblVatList (VatID, VatName1, VatPer) VALUES ('T8V10', 'Thuế 10% thử', 10)")
        Exec("UPDATE CL_tblItemList SET StageID = 'T8OS', VatID1 = 'T8V10' WHERE ItemID = '" & Item & "'")
        Exec("DELETE FROM MM_tblNormM WHERE MRowID = 'T8ON'")
        Exec("DELETE FROM MM_tblNorm WHERE FItemID = '" & Item & "'")
        Exec("INSERT INTO MM_tblNorm (MRowID, FItemID, iApp) VALUES ('T8ON', '" & Item & "', 3)")
        Exec("INSERT INTO MM_tblNormM (RowID, MRowID, MItemID, LossPer, QtyUM1, iRow) VALUES ('T8ON1', 'T8ON', 'T8OM', 0, 2, 1)")
        Exec("DELETE FROM MM_tblRequireItem WHERE MRowID = 'T8OR9'")
        Exec("DELETE FROM MM_tblRequire WHERE MRowID = 'T8OR9'")
        Exec("INSERT INTO MM_tblRequire (MRowID, RequireID, RequireDate, Memo1, StageID, ObjectID, BranchID, TransID, iApp, iClosed) VALUES ('T8OR9', 'T8OR-9', CURDATE(), 'Thử', 'T8OS', '" & Vendor & "', '" & JS_BranchID & "', 'OR', 3, 0)")
        Exec("INSERT INTO MM_tblRequireItem (RowID, MRowID, FItemID, QtyUM1, StoreID, DateTime2) VALUES ('T8OR9I', 'T8OR9', '" & Item & "', 30, 'T8OK', CURDATE())")
        JS_dtItem = Nothing : JS_dtVat = Nothing
        Dim screen = Session.Open("OO")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtOrderID", "T8OO-3")
        Session.Enter(screen, "slkObjectID", Vendor)
        Session.Enter(screen, "txtMemo1", "Gia công thử")
        Session.Enter(screen, "cmbStageID", "T8OS")
        Session.Enter(screen, "cmbStoreID", "T8OG")
        Dim picker = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(screen, "txtMRID")
        OnDialog(Of Welvotro.MM.MM_frmOrderGMR)(Sub(f)
                                                    Session.Find(Of GridView)(f, "dgvList").SelectRow(0)
                                                    Session.Press(f, "btnGrid")
                                                    Session.Find(Of GridView)(f, "dgvItem").SelectRow(0)
                                                    Session.Press(f, "btnPivot")
                                                End Sub, Sub() picker.PerformClick(picker.Properties.Buttons(0)))
        Dim lines = Session.Find(Of GridView)(screen, "dgbItemF")
        Assert.Equal("T8OR-9 " & Item & " 30", picker.Text & " " & lines.GetRowCellValue(0, "FItemID") & " " & CDec(lines.GetRowCellValue(0, "QtyUM1")).ToString("0.##"))
        Invoke(Session.Find(Of Control)(screen, "btnCalcM2"), "OnClick", EventArgs.Empty)
        Save(screen)
        Exec("UPDATE CL_tblItemList SET VatID1 = '' WHERE ItemID = '" & Item & "'")
        Assert.Equal({"T8OR9 CAI T8V10 30 T8OM 60"}, Rows("SELECT CONCAT(f.MRMRowID, ' ', f.UMID, ' ', f.VatID, ' ', ROUND(f.QtyUM1), ' ', m.MItemID, ' ', ROUND(m.QtyUM1)) FROM MM_tblOrder o JOIN MM_tblOrderF f ON f.MRowID = o.MRowID JOIN MM_tblOrderM m ON m.MRowID = o.MRowID WHERE o.OrderID = 'T8OO-3'"))
    End Sub

    ' OO's product line, its row menu's catalogue (CLI): the item list opens for the line's item.
    <Fact>
    Public Sub Order_ProductLinesCatalogueOpensOnTheLinesItem()
        Clear()
        Exec("INSERT INTO MM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID) VALUES ('T8OO9', 'T8OO-9', CURDATE(), '" & Vendor & "', '" & JS_BranchID & "', 'OO')")
        Exec("INSERT INTO MM_tblOrderF (RowID, MRowID, FItemID, QtyUM1) VALUES ('T8OO9F', 'T8OO9', '" & Item & "', 5)")
        Dim screen = Session.Open("OO")
        Pick(screen, "OrderID", "T8OO-9")
        Dim lines = Session.Find(Of GridView)(screen, "dgbItemF")
        Dim hit As New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo With {.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.RowCell, .RowHandle = 0}
        Dim e As New PopupMenuShowingEventArgs(GridMenuType.Row, New DevExpress.XtraGrid.Menu.GridViewMenu(lines), hit, Point.Empty)
        Invoke(lines, "RaisePopupMenuShowing", e)
        e.Menu.Items.Cast(Of DevExpress.Utils.Menu.DXMenuItem).Single(Function(m) "CLI".Equals(m.Tag)).OnClick()
        Application.DoEvents()
        Assert.Equal(Item, screen.MdiParent.MdiChildren.OfType(Of CL.CL_frmItemList).Single().MenuAllow.EntryID)
    End Sub

    ' OO's list: a row's menu offers MM84, which prints that order's production schedule up to its product's deadline.
    <Fact>
    Public Sub Order_RowMenuPrintsTheOrdersProductionSchedule()
        Clear()
        Exec("INSERT INTO MM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID) VALUES ('T8OO9', 'T8OO-9', CURDATE(), '" & Vendor & "', '" & JS_BranchID & "', 'OO')")
        Exec("INSERT INTO MM_tblOrderF (RowID, MRowID, FItemID, QtyUM1, DateTime2) VALUES ('T8OO9F', 'T8OO9', '" & Item & "', 5, CURDATE() + INTERVAL 2 DAY)")
        Dim screen = Session.Open("OO")
        Dim list = Session.Find(Of JS_GridView)(screen, "dgvList")
        Dim hit As New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo With {.RowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "OrderID")) = "T8OO-9")}
        Dim e As New PopupMenuShowingEventArgs(GridMenuType.Row, New DevExpress.XtraGrid.Menu.GridViewMenu(list), hit, Point.Empty)
        list.MenuShowing(e)
        e.Menu.Items.Cast(Of DevExpress.Utils.Menu.DXMenuItem).Single(Function(m) "MM84".Equals(m.Tag)).OnClick()
        Application.DoEvents()
        Dim schedule = screen.MdiParent.MdiChildren.OfType(Of Welvotro.MM.MM_rptMOschd).Single()
        Assert.Equal(Today.AddDays(2), Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(schedule, "AP_PeriodDate1").Date2)
        Dim preview = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last()
        Assert.Equal("MM84", preview.ParaFR.ReportID)
        Assert.Contains(Session.Printed(preview), Function(l) l.Contains("T8OO-9"))
    End Sub

    ' OE on a database with no vendor yet: Add starts a new document, the vendor list empty but with its columns.
    <Fact>
    Public Sub Material_AddsWithNoVendorYet()
        Dim vendors = Rows("SELECT ObjectID FROM CL_tblObjectList WHERE IsVendor = 1")
        Exec("UPDATE CL_tblObjectList SET IsVendor = 0 WHERE IsVendor = 1")
        Try
            JS_dtObject = Nothing
            Dim screen = Session.Open("OE")
            Session.Press(screen, "btnAdd")
            Assert.True(Session.Find(Of Button)(screen, "btnSave").Enabled)
            Dim listed = CType(Session.Find(Of JS_Search)(screen, "slkObjectID").DataSource, DataTable)
            Assert.Equal("0 True", listed.Rows.Count & " " & listed.Columns.Contains("ObjectID"))
        Finally
            If vendors.Length > 0 Then Exec("UPDATE CL_tblObjectList SET IsVendor = 1 WHERE ObjectID IN ('" & String.Join("', '", vendors) & "')")
            JS_dtObject = Nothing
        End Try
    End Sub

    ' OE from the vendor's order T8OO-7 typed in its box: the line takes what the order's material still lacks, 30 m, its third unit
    ' worked out (2 rolls a metre: 60), and the document saves with it.
    <Fact>
    Public Sub Material_FromAnOrderTakesItsLinesWithTheirQuantities()
        Clear()
        Exec("INSERT IGNORE INTO CL_tblItemIEMode (IEModeID, IEModeName1, iIEMode, TransID) VALUES ('T8OE', 'Gia công thử', 2, 'OE')")
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, iStore) VALUES ('T8OG', 'Kho nhà gia công thử', 2)")
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('T8K1', 'Kho thử', 0)")
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, UMID3, Factor, Factor1, Factor3, iItem, StoreID, IvmAcctID) VALUES ('T8OQ', 'Chỉ thử', 'MET', 'MET', 'CUON', 1, 1, 2, 2, 'T8OK', 'T8K1')")
        For Each t In {"IM_tblMoveItem", "IM_tblEntryItem"}
            Exec("DELETE FROM " & t & " WHERE ItemID = 'T8OQ'")
        Next
        Exec("DELETE FROM GA_tblEntry WHERE DocumentID = 'T8OE-7'")
        Exec("INSERT INTO MM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID, StageID) VALUES ('T8OO7', 'T8OO-7', CURDATE(), '" & Vendor & "', '" & JS_BranchID & "', 'OO', 'T8OS')")
        Exec("REPLACE INTO MM_tblOrderM (RowID, MRowID, MItemID, QtyUM1) VALUES ('T8OO7M', 'T8OO7', 'T8OQ', 30)")
        Exec("REPLACE INTO IM_tblEntryItem (RowID, MRowID, ItemID, StoreID, QtyUM1, IsInput) VALUES ('T8OS7', 'T8OS7', 'T8OQ', 'T8OK', 100, 1)")
        JS_dtAcct = Nothing
        Dim screen = Session.Open("OE")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtDocumentID", "T8OE-7")
        Session.Enter(screen, "slkObjectID", Vendor)
        Session.Enter(screen, "cmbIEModeID", "T8OE")
        Session.Enter(screen, "cmbStageID", "T8OS")
        Session.Enter(screen, "txtMemo1", "Gia công thử")
        Session.Enter(screen, "txtMOID", "T8OO-7")
        Invoke(Session.Find(Of Control)(screen, "btnMOID"), "OnClick", EventArgs.Empty)
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        Assert.Equal("T8OQ 30 60", lines.GetRowCellValue(0, "ItemID") & " " & CDec(lines.GetRowCellValue(0, "QtyUM1")).ToString("0.##") & " " & CDec(lines.GetRowCellValue(0, "QtyUM3")).ToString("0.##"))
        lines.SetRowCellValue(0, "StoreID2", "T8OG")
        Save(screen)
        Assert.Equal({"T8OE-7 T8OO7 30 60"}, Rows("SELECT CONCAT(e.DocumentID, ' ', i.MOMRowID, ' ', ROUND(i.QtyUM1), ' ', ROUND(i.QtyUM3)) FROM IM_tblMoveItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID WHERE i.ItemID = 'T8OQ'"))
    End Sub
End Class
