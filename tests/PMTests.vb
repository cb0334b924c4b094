Imports DevExpress.XtraGrid.Views.Grid

' PM's screens opened from the menu: the purchase receipt (PI) and return (PT) saved with their lines and reopened, their stock
' lines, the invoice (PV) that bills a receipt's lines, the order (PO), request (PR) and price comparison (PC) saved and reopened, the
' lines that plans and sales orders' materials offer, the header pickers (or a typed number) that bring a source's lines in, a line
' weighed on the scale, the order's line tools, its progress and dashboard tile, the request lines' plan numbers, and the report
' screens' layouts.
<Collection("Program")>
Public Class PMTests
    Private Const Vendor = "T9MV", Item = "T9PMI", Store = "T9PMK"

    Private Shared Sub Exec(sql As String)
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            .ExecNonTrans()
        End With
    End Sub

    Private Shared Function Rows(sql As String) As String()
        Return GetTable(sql).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
    End Function

    Private Shared Function GetTable(sql As String) As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Return .ReturnDataTable()
        End With
    End Function

    ' The reopened screen's list row whose field holds value, shown on the document page.
    Private Shared Sub Pick(screen As Form, field As String, value As String)
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, field)) = value)
        If screen.Controls.Find("tabList", True).Any() Then Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageDoc")
        Application.DoEvents()
    End Sub

    ' Prints the reopened screen's document as the layout (choice) and template picked in its print dialog, which the timer answers;
    ' returns the text the preview shows.
    Private Shared Function Print(reopened As Form, choice As String, template As String) As String
        Dim timer As New Timer With {.Interval = 100}, failed As Exception = Nothing
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.Name.StartsWith("PM_prtVoucher"))
                                   If dialog Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       Session.Enter(dialog, If(dialog.Controls.Find("optPrint", True).Any(), "optPrint", "optReport"), choice)
                                       Session.Enter(dialog, "cmbReportID", template)
                                       Session.Press(dialog, "btnPrint")
                                   Catch ex As Exception
                                       failed = ex
                                   Finally
                                       If dialog.DialogResult = DialogResult.None Then dialog.DialogResult = DialogResult.Cancel
                                   End Try
                               End Sub
        timer.Start()
        Session.Press(reopened, "btnPrint")
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
        Return Preview(reopened, choice)
    End Function

    ' The text that the screen's print preview of report shows.
    Private Shared Function Preview(screen As Form, report As String) As String
        Dim shown = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single()
        Assert.Equal(report, shown.ParaFR.ReportID)
        Return String.Join(" ", Session.Printed(shown))
    End Function

    ' Does work on the dialog of type T that open shows, as the user does; one left open is cancelled.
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
                                   If f.Visible AndAlso f.Modal AndAlso f.DialogResult = DialogResult.None Then
                                       If TypeOf f Is JS_Form Then CType(CObj(f), JS_Form).iStatus = 1
                                       f.DialogResult = DialogResult.Cancel
                                   End If
                               End Sub
        timer.Start()
        open()
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    ' Clicks the screen's own button of that name (one in its tools flyout), as the user does.
    Private Shared Sub Click(screen As Control, name As String)
        Dim button = Session.Find(Of Control)(screen, name)
        Assert.True(button.Enabled, name & " is disabled")
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(button, {EventArgs.Empty})
    End Sub

    ' A vendor (also the staff), an item with its store and unit, the accounts the receipt's header asks for; the vendor's receipts
    ' cleared.
    Private Shared Sub Clear()
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsVendor, IsEmployee, IsDepartment) VALUES ('" & Vendor & "', 'Nhà cung cấp thử', 1, 1, 1)")
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, BranchID, iStore) VALUES ('" & Store & "', 'Kho mua thử', '" & JS_BranchID & "', 1)")
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, Factor, Factor1, Factor3, iItem, StoreID) VALUES ('" & Item & "', 'Hàng nhập thử', 'KG', 'KG', 1, 1, 1, 1, '" & Store & "')")
        Exec("INSERT IGNORE INTO CL_tblVatList (VatID, VatName1, VatPer, IsOutput) VALUES ('T9M10', 'Thuế vào 10%', 10, 0)")
        Exec("INSERT IGNORE INTO CL_tblItemUM (UMID, UMName1) VALUES ('KG', 'Ki lô gam')")
        Exec("INSERT IGNORE INTO CL_tblForgList (ForgID, ForgName, FixedRate) VALUES ('VND', 'Đồng', 1)")
        Exec("INSERT IGNORE INTO CL_tblPaymentList (PaymentID, PaymentName1) VALUES ('T9MT', 'Trả sau thử')")
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('331', 'Phải trả người bán', 3), ('1331', 'Thuế GTGT được khấu trừ', 4), ('3333', 'Thuế nhập khẩu', 3), ('33312', 'Thuế GTGT hàng nhập khẩu', 3), ('3332', 'Thuế tiêu thụ đặc biệt', 3), ('1561', 'Hàng hóa', 0)")
        For Each id In Rows("SELECT MRowID FROM GA_tblEntry WHERE ObjectID = '" & Vendor & "'")
            Exec("CALL PM_spInvoice_Del('" & id & "')")
            Exec("CALL PM_spReceive_Del('', '" & id & "', '')")
        Next
        JS_dtObject = Nothing : JS_dtItem = Nothing : JS_dtStore = Nothing : JS_dtOrgl = Nothing : JS_dtUnit = Nothing : JS_dtAcct = Nothing : JS_dtVat = Nothing
    End Sub

    ' The screen (PI or PT) in add with its header filled and a line of qty of the item at price, as the user enters them.
    Private Shared Function NewReceipt(code As String, qty As Decimal, price As Decimal) As Form
        Dim screen = NewHeader(code)
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        If lines.RowCount = 0 Then GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(Keys.F8)})
        lines.SetRowCellValue(0, "ItemID", Item)
        lines.SetRowCellValue(0, "StoreID", Store)
        lines.SetRowCellValue(0, "UMID", "KG")
        lines.SetRowCellValue(0, "VatID", "T9M10")
        lines.SetRowCellValue(0, "IvmAcctID", "1561")
        lines.SetRowCellValue(0, "QtyUM", qty)
        lines.SetRowCellValue(0, "CostUM", price)
        Return screen
    End Function

    ' The screen (PI or PT) in add with its header filled for the vendor.
    Private Shared Function NewHeader(code As String) As Form
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnAdd")
        For Each box In {"slkObjectID", "slkDebtObjID", "slkStaffID"}
            Session.Enter(screen, box, Vendor)
        Next
        Session.Enter(screen, "cmbPaymentID", "T9MT")
        Session.Enter(screen, "txtMemo1", "Nhập thử")
        Session.Enter(screen, "chkIsNoneVat", True)
        For Each acct In {"cmbDebtAcctID=331", "cmbVatAcctID=1331", "cmbTaxImpAcctID=3333", "cmbVatImpAcctID=33312", "cmbEcsAcctID=3332"}
            Session.Enter(screen, acct.Split("="c)(0), acct.Split("="c)(1))
        Next
        Return screen
    End Function

    ' Saves a document of TransID for the vendor with one line of qty of the item at price (taken from the order or receipt line
    ' takenFrom) through PM_spReceive_Save, as PM_clsReceive.ItemSave and ListSave send it, and returns its MRowID.
    Private Shared Function SavedDoc(trans As String, qty As Decimal, price As Decimal, Optional takenFrom As String = "") As String
        Dim session = "T9M" & trans
        Exec("CALL PM_spReceiveTmp_Save('" & session & "', '', '', '', '', '', '', '', '" & takenFrom & "', '" & Item & "', '', '', '', '', 'KG', " & qty & ", " & qty & ", 0, 0, " & price & ", " & qty * price & ", " & qty * price & ", 0, 0, 0, 0, 0, 0, 0, " & qty * price & ", " & qty * price & ", 'T9M10', 0, 0, '" & Store & "', '', '1561', '', '', '', '', 0, '', 1, 'Added')")
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "CALL PM_spReceive_Save('', '', CURDATE(), NOW(), 'Thử', '', '" & Vendor & "', '" & JS_BranchID & "', '" & trans & "', 'VND', 1, 1, 3, CURDATE(), '" & Vendor & "', '331', '', '', '1331', '', '', '', '', '', '', 0, " & If(trans = "PT", 1, 0) & ", 1, '', 'ADMIN', 2, '" & trans & "', 4, 0, 1, '" & session & "')"
            .SqlParaClear()
            Return CStr(.ReturnDataTable().Rows(0)("MRowID"))
        End With
    End Function

    ' Saving the receipt as entered numbers it and stores its line; it comes back in the list on reopening.
    <Fact>
    Public Sub Receipt_TakesItsHeaderAndLineAndSavesThem()
        Clear()
        Dim screen = NewReceipt("PI", 5D, 20000D)
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        Assert.Equal("KG 100000", lines.GetRowCellValue(0, "UMID") & " " & CDec(lines.GetRowCellValue(0, "BaseAmtBefVat")).ToString("0"))
        Assert.Equal(Vendor, Session.Find(Of Control)(screen, "slkDebtObjID").Text)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal({"PI 5 100000 T9M10"}, Rows("SELECT CONCAT(e.TransID, ' ', CAST(i.QtyUM AS UNSIGNED), ' ', CAST(i.BaseAmtBefVat AS UNSIGNED), ' ', i.VatID) FROM PM_tblReceiveItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID WHERE e.ObjectID = '" & Vendor & "' AND e.DocumentID <> ''"))
        Dim saved = Rows("SELECT MRowID FROM GA_tblEntry WHERE ObjectID = '" & Vendor & "'")(0)
        Dim reopened = Session.Open("PI")
        Pick(reopened, "MRowID", saved)
        ' Printed as the purchase note, its line goes to the preview.
        Assert.Contains("Hàng nhập thử", Print(reopened, "PI1", "FRPMPI101"))
        Assert.Equal({Item & " 5 100000"}, Rows("SELECT CONCAT(ItemID, ' ', ROUND(QtyUM), ' ', ROUND(BaseAmtBefVat)) FROM `z" & JS_OutputName & "_PM_tmpReceive`"))
    End Sub

    ' The invoice (PV) takes a receipt's lines and vendor by its number, at the receipt's prices, and saves them; the receipt is then
    ' invoiced, and the invoice comes back on reopening with its total and the weight typed on its delivery page.
    <Fact>
    Public Sub Invoice_TakesAReceiptsLinesAndSavesThem()
        Clear()
        Dim receipt = SavedDoc("PI", 5D, 20000D)
        Dim number = Rows("SELECT DocumentID FROM GA_tblEntry WHERE MRowID = '" & receipt & "'")(0)
        Dim screen = Session.Open("PV")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", Vendor)
        Session.Enter(screen, "txtPIID", number)
        Dim pick = Session.Find(Of Control)(screen, "txtPIID")
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(pick, {New KeyEventArgs(Keys.Enter)})
        For Each value In {"slkStaffID=" & Vendor, "cmbPaymentID=T9MT", "txtMemo1=Hóa đơn thử", "cmbDebtAcctID=331", "cmbVatAcctID=1331", "txtDevWeigh=1250 KG"}
            Session.Enter(screen, value.Split("="c)(0), value.Split("="c)(1))
        Next
        Assert.Equal(1, Session.Find(Of GridView)(screen, "dgvItem").RowCount)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal({"T9M10 100000"}, Rows("SELECT CONCAT(i.VatID, ' ', CAST(i.BaseAmtBefVat AS UNSIGNED)) FROM PM_tblInvoiceItem i JOIN PM_tblReceiveItem r ON r.RowID = i.RowID WHERE r.MRowID = '" & receipt & "'"))
        Assert.Equal({"1"}, Rows("SELECT IF(PVMRowID = '', 0, 1) FROM PM_tblReceive WHERE MRowID = '" & receipt & "'"))
        Dim reopened = Session.Open("PV")
        Dim list = Session.Find(Of GridView)(reopened, "dgvList")
        Dim invoice = Rows("SELECT PVMRowID FROM PM_tblReceive WHERE MRowID = '" & receipt & "'")(0)
        Dim row = Enumerable.Range(0, list.RowCount).Single(Function(n) CStr(list.GetRowCellValue(n, "MRowID")) = invoice)
        Assert.Equal("100000", CDec(list.GetRowCellValue(row, "BaseAmtAftVat")).ToString("0"))
        ' Printed, its journal voucher (GJ1) shows its lines under its number: the vendor's credit, set here as its posting writes it.
        Exec("REPLACE INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Credit, Remark1) VALUES ('T9MPVJ', '" & invoice & "', '331', 100000, 'Hóa đơn thử')")
        PMTests.Pick(reopened, "MRowID", invoice)
        Assert.Equal("1250 KG", Session.Find(Of Control)(reopened, "txtDevWeigh").Text)
        Session.Press(reopened, "btnPrint")
        Assert.Contains(Rows("SELECT DocumentID FROM GA_tblEntry WHERE MRowID = '" & invoice & "'")(0) & " " & Today.ToString("d") & " 331 Phải trả người bán Hóa đơn thử", Preview(reopened, "GJ1"))
    End Sub

    ' A receipt line that an invoice bills is not offered to another; deleting the invoice offers it again.
    <Fact>
    Public Sub Invoice_BillsALineOnceAndADeleteFreesIt()
        Clear()
        Dim receipt = SavedDoc("PI", 3D, 10000D)
        Dim number = Rows("SELECT DocumentID FROM GA_tblEntry WHERE MRowID = '" & receipt & "'")(0)
        Dim offered = "CALL PM_spInvoiceItem_GPI('" & number & "', 1, 1)"
        Dim line = Rows(offered)(0)
        Exec("CALL PM_spInvoiceItem_Save('T9MPV', '" & line & "', 10000, 30000, 30000, 0, 0, 0, 0, 0, 0, 0, 30000, 30000, 'T9M10', 3000, 3000, '', '', 0)")
        Exec("CALL PM_spInvoice_Save('', 'T9MPV1', CURDATE(), 'Thử', '', '" & Vendor & "', '" & JS_BranchID & "', 'PV', 'VND', 1, 1, 3, CURDATE(), '" & Vendor & "', '" & Vendor & "', 'T9MT', '331', '1331', '', 'ADMIN', 2, '', 4, 0, 0, 'T9MPV')")
        Dim invoice = Rows("SELECT MRowID FROM GA_tblEntry WHERE DocumentID = 'T9MPV1'")(0)
        Assert.Empty(Rows(offered))
        Assert.Equal({receipt & " 33000"}, Rows("SELECT CONCAT(r.MRowID, ' ', CAST(i.BaseAmtBefVat + i.BaseAmtVat AS UNSIGNED)) FROM PM_tblInvoiceItem i JOIN PM_tblReceive r ON r.PVMRowID = i.MRowID WHERE i.MRowID = '" & invoice & "'"))
        Exec("CALL PM_spInvoice_Del('" & invoice & "')")
        Assert.Equal({line}, Rows(offered))
        Assert.Equal({""}, Rows("SELECT PVMRowID FROM PM_tblReceive WHERE MRowID = '" & receipt & "'"))
    End Sub

    ' A receipt puts its goods in stock at their cost and a return takes them out; a deleted receipt leaves none.
    <Fact>
    Public Sub ReceiptAndReturn_MoveTheStockAndADeleteTakesItBack()
        Clear()
        Dim receipt = SavedDoc("PI", 5D, 20000D)
        SavedDoc("PT", 2D, 20000D)
        Assert.Equal({"3"}, Rows("SELECT CAST(IM_fnQtyBal('" & Item & "', '', '', '" & Store & "', '', 1) AS SIGNED)"))
        Assert.Equal({"100000"}, Rows("SELECT CAST(CostAmt AS UNSIGNED) FROM IM_tblEntryItem WHERE MRowID = '" & receipt & "'"))
        Exec("CALL PM_spReceive_Del('', '" & receipt & "', 'ADMIN')")
        Assert.Equal({"-2"}, Rows("SELECT CAST(IM_fnQtyBal('" & Item & "', '', '', '" & Store & "', '', 1) AS SIGNED)"))
    End Sub

    ' A discount typed in base currency on the receipt's tax page stays the same share of the line: when the quantity then doubles,
    ' the discount doubles with it instead of dropping to nothing.
    <Fact>
    Public Sub Receipt_ADiscountTypedInBaseCurrencyFollowsALaterQuantity()
        Clear()
        Dim screen = NewReceipt("PI", 5D, 20000D)
        Session.Find(Of GridView)(screen, "dgvTax").SetRowCellValue(0, "BaseAmtDis", 10000D)
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        lines.SetRowCellValue(0, "QtyUM", 10D)
        Assert.Equal("20000 180000", CDec(lines.GetRowCellValue(0, "BaseAmtDis")).ToString("0") & " " & CDec(lines.GetRowCellValue(0, "BaseAmtBefVat")).ToString("0"))
    End Sub

    ' Picking a debt object that takes no VAT on the receipt or return ticks the screen's no-VAT box.
    <Theory>
    <InlineData("PI")>
    <InlineData("PT")>
    Public Sub DebtObjectWithoutVat_TicksTheNoVatBox(code As String)
        Clear()
        Exec("UPDATE CL_tblObjectList SET IsNoneVat = 1 WHERE ObjectID = '" & Vendor & "'")
        Try
            JS_dtObject = Nothing
            Dim screen = Session.Open(code)
            Session.Press(screen, "btnAdd")
            Session.Enter(screen, "slkDebtObjID", Vendor)
            Assert.True(Session.Find(Of JS_CheckBox)(screen, "chkIsNoneVat").Checked)
        Finally
            Exec("UPDATE CL_tblObjectList SET IsNoneVat = 0 WHERE ObjectID = '" & Vendor & "'")
            JS_dtObject = Nothing
        End Try
    End Sub

    ' On a saved receipt, starting to edit its line's cost (ShowingEditor reads the line's links) raises no error, and the new cost saves.
    <Fact>
    Public Sub Receipt_EditingASavedLinesCostSavesIt()
        Clear()
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(NewReceipt("PI", 5D, 20000D), "btnSave")
        End Using
        Dim receipt = Rows("SELECT MRowID FROM GA_tblEntry WHERE ObjectID = '" & Vendor & "'")(0)
        Dim screen = Session.Open("PI")
        Pick(screen, "MRowID", receipt)
        Session.Press(screen, "btnEdit")
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        lines.FocusedRowHandle = 0 : lines.FocusedColumn = lines.Columns("CostUM")
        Assert.True(CBool(GetType(DevExpress.XtraGrid.Views.Base.ColumnView).GetMethod("RaiseShowingEditor", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lines, Nothing)))
        lines.SetRowCellValue(0, "CostUM", 21000D)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal({"21000"}, Rows("SELECT CAST(CostUM AS UNSIGNED) FROM PM_tblReceiveItem WHERE MRowID = '" & receipt & "'"))
    End Sub

    ' A return that takes a receipt's line through its picker is refused past that line's 36 (though the stock holds 46), and saves 36.
    <Fact>
    Public Sub Return_IsRefusedPastItsReceiptsLine()
        Clear()
        Dim receipt = SavedDoc("PI", 36D, 20000D)
        SavedDoc("PI", 10D, 20000D)
        Dim line = Rows("SELECT RowID FROM PM_tblReceiveItem WHERE MRowID = '" & receipt & "'")(0)
        Dim screen = NewHeader("PT")
        OnDialog(Of Welvotro.PM.PM_frmReturnGPI)(Sub(f)
                                                     Session.Find(Of GridView)(f, "dgvList").SelectAll()
                                                     Session.Press(f, "btnGrid")
                                                     Dim offered = Session.Find(Of JS_GridBand)(f, "dgbItem")
                                                     offered.CheckSelection.SelectRow(Enumerable.Range(0, offered.RowCount).Single(Function(n) CStr(offered.GetRowCellValue(n, "PODRowID")) = line), True)
                                                     Session.Press(f, "btnPivot")
                                                 End Sub, Sub()
                                                              Dim pick = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(screen, "txtPIID")
                                                              pick.PerformClick(pick.Properties.Buttons(0))
                                                          End Sub)
        Dim saved = Function() Rows("SELECT CONCAT(ROUND(i.QtyUM), ' ', i.PODRowID) FROM PM_tblReceiveItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID WHERE e.TransID = 'PT' AND e.ObjectID = '" & Vendor & "'")
        For Each qty In {45, 36}
            Session.Find(Of GridView)(screen, "dgvItem").SetRowCellValue(0, "QtyUM", qty)
            Using Session.Answer(DialogResult.Cancel)
                Session.Press(screen, "btnSave")
            End Using
            Assert.Equal(If(qty = 36, {"36 " & line}, New String() {}), saved())
        Next
    End Sub

    ' What a receipt takes of an order line, and a return of a receipt line, leaves the rest to take; the picker's load brings the
    ' rest in as a new line at its share of the amount.
    <Fact>
    Public Sub Pickers_OfferWhatIsLeftOfTheLines()
        Clear()
        Exec("DELETE FROM PM_tblOrderItem WHERE MRowID = 'T9MPO'")
        Exec("REPLACE INTO PM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, TransID, iApp) VALUES ('T9MPO', 'T9MPO', CURDATE(), '" & Vendor & "', 'PO', 3)")
        Exec("INSERT INTO PM_tblOrderItem (RowID, MRowID, ItemID, UMID, QtyUM, QtyUM1, CostUM, OrglAmt, BaseAmt, OrglAmtBefVat, BaseAmtBefVat, VatID, StoreID) VALUES ('T9MPOD', 'T9MPO', '" & Item & "', 'KG', 10, 10, 20000, 200000, 200000, 200000, 200000, 'T9M10', '" & Store & "')")
        Dim receipt = SavedDoc("PI", 6D, 20000D, "T9MPOD")
        Dim line = Rows("SELECT RowID FROM PM_tblReceiveItem WHERE MRowID = '" & receipt & "'")(0)
        SavedDoc("PT", 2D, 20000D, line)
        Exec("DELETE FROM CZ_tblSelectedList WHERE SessionID = 'T9MGET'")
        Exec("DELETE FROM CZ_tblItemList WHERE SessionID = 'T9MGET'")
        Exec("INSERT INTO CZ_tblSelectedList (SessionID, MRowID) VALUES ('T9MGET', 'T9MPO'), ('T9MGET', '" & receipt & "')")
        Exec("INSERT INTO CZ_tblItemList (SessionID, dRowID) VALUES ('T9MGET', 'T9MPOD')")
        Using table = GetTable("CALL PM_spReceiveItem_GPO('T9MGET', 'PI', 0)")
            Assert.Equal("T9MPOD 4", CStr(table.Rows.Cast(Of DataRow).Single()("PODRowID")) & " " & CDec(table.Rows(0)("QtyBal")).ToString("0"))
        End Using
        Using table = GetTable("CALL PM_spReceiveItem_GPO('T9MGET', 'PI', 1)")
            Assert.Equal("4 80000 T9MPO", CDec(table.Rows(0)("QtyUM")).ToString("0") & " " & CDec(table.Rows(0)("BaseAmtBefVat")).ToString("0") & " " & CStr(table.Rows(0)("POID")))
        End Using
        Using table = GetTable("CALL PM_spReceiveItem_GPI('T9MGET', 0)")
            Assert.Equal(line & " 4", CStr(table.Rows(0)("PODRowID")) & " " & CDec(table.Rows(0)("QtyBal")).ToString("0"))
        End Using
    End Sub

    ' Applying the price lists (PMZ1) gives the vendor's receipt line the price of the tier its quantity reaches, and its stock the new
    ' cost.
    <Fact>
    Public Sub PriceReset_GivesTheReceiptsThePriceListsPrice()
        Clear()
        Dim receipt = SavedDoc("PI", 5D, 20000D)
        Exec("DELETE FROM PM_tblPriceMatrixItem WHERE MRowID = 'T9MPP'")
        Exec("REPLACE INTO PM_tblPriceMatrix (MRowID, MatrixID, ObjectID, OrglID, Date1, Date2, iApp) VALUES ('T9MPP', 'T9MPP', '" & Vendor & "', 'VND', CURDATE() - INTERVAL 1 DAY, CURDATE(), 3)")
        Exec("INSERT INTO PM_tblPriceMatrixItem (RowID, MRowID, ItemID, UMID, QtyUM, UnitUM) VALUES ('T9MPP1', 'T9MPP', '" & Item & "', 'KG', 0, 25000), ('T9MPP2', 'T9MPP', '" & Item & "', 'KG', 10, 22000)")
        Dim screen = Session.Open("PMZ1")
        Session.Enter(screen, "txtObjectID", Vendor)
        For Each button In {"btnAdd", "btnEdit", "btnSave"}
            Session.Press(screen, button)
        Next
        Assert.Equal({"25000 125000"}, Rows("SELECT CONCAT(CAST(i.CostUM AS UNSIGNED), ' ', CAST(s.CostAmt AS UNSIGNED)) FROM PM_tblReceiveItem i JOIN IM_tblEntryItem s ON s.RowID = i.RowID WHERE i.MRowID = '" & receipt & "'"))
    End Sub

    ' The purchase reports show, for the period and the vendor, the receipt of 5 and the return of 2 that its documents hold.
    <Theory>
    <InlineData("PM11", "PI", "MRowID", "BaseAmtAftVat", "100000")>
    <InlineData("PM12", "PI", "MRowID", "QtyUM", "5")>
    <InlineData("PM13", "", "ItemID", "QtyUM1", "3")>
    <InlineData("PM15", "PT", "MRowID", "BaseAmtBefVat", "40000")>
    <InlineData("PM22", "", "ItemID", "CostAvg", "20000")>
    <InlineData("PM29", "", "ItemID", "BaseCost1BefVat", "20000")>
    Public Sub Report_ShowsTheVendorsReceiptsAndReturns(code As String, doc As String, key As String, field As String, expected As String)
        Clear()
        Dim docs = {SavedDoc("PI", 5D, 20000D), SavedDoc("PT", 2D, 20000D)}
        Dim value = If(doc = "PI", docs(0), If(doc = "PT", docs(1), Item))
        Dim screen = Session.Open(code)
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        Session.Find(Of Welvotro.AP.AP_ucPrintListed)(screen, "AP_ObjListed1").Text = Vendor
        Session.Press(screen, "btnGrid")
        Dim rows = Session.Find(Of GridView)(screen, "dgbGrid")
        Dim row = Enumerable.Range(0, rows.RowCount).Single(Function(i) CStr(rows.GetRowCellValue(i, key)) = value)
        Assert.Equal(expected, CDec(rows.GetRowCellValue(row, field)).ToString("0.##"))
    End Sub

    ' A report's Print previews its rows through its template (FR_tblFastReport, ReportID = menu code): for today, the receipt (against
    ' the order's line) and return of the vendor, and its order (with a line of a service), parent order, request, price comparison and
    ' price list.
    <Theory>
    <InlineData("PM11", "Nhà cung cấp thử")>
    <InlineData("PM12", "Hàng nhập thử")>
    <InlineData("PM13", "Hàng nhập thử")>
    <InlineData("PM15", "Hàng nhập thử")>
    <InlineData("PM21", "Hàng nhập thử")>
    <InlineData("PM22", "Hàng nhập thử")>
    <InlineData("PM29", "Hàng nhập thử")>
    <InlineData("PM56", "Nhà cung cấp thử")>
    <InlineData("PM59", "Hàng nhập thử")>
    <InlineData("PM61", "T9PPR")>
    <InlineData("PM62", "T9PPC")>
    <InlineData("PM63", "T9PPO")>
    <InlineData("PM69", "T9PPP")>
    <InlineData("PM81", "T9PPO")>
    <InlineData("PM83", "T9PPO")>
    <InlineData("PM84", "T9PPO")>
    <InlineData("PM85", "T9PPM")>
    <InlineData("PM86", "Dịch vụ mua thử")>
    <InlineData("PM89", "Nhà cung cấp thử")>
    Public Sub ReportPrint_PreviewsTheReportsRows(code As String, expected As String)
        Clear()
        SavedDoc("PI", 5D, 20000D, "T9PPOD")
        SavedDoc("PT", 2D, 20000D)
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, Factor, Factor1, Factor3, iItem) VALUES ('T9PMS', 'Dịch vụ mua thử', 'KG', 'KG', 1, 1, 1, 0)")
        Exec("DELETE FROM PM_tblOrderItem WHERE MRowID IN ('T9PPO', 'T9PPM')")
        Exec("DELETE FROM PM_tblRequestItem WHERE MRowID = 'T9PPR'")
        Exec("DELETE FROM PM_tblCompareItem WHERE MRowID = 'T9PPC'")
        Exec("DELETE FROM PM_tblPriceMatrixItem WHERE MRowID = 'T9PPP'")
        Exec("REPLACE INTO PM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID, OrglID, iApp, iClosed, IsParent) VALUES ('T9PPO', 'T9PPO', CURDATE(), '" & Vendor & "', '" & JS_BranchID & "', 'PO', 'VND', 3, 0, 0), ('T9PPM', 'T9PPM', CURDATE(), '" & Vendor & "', '" & JS_BranchID & "', 'PO', 'VND', 3, 0, 1)")
        Exec("INSERT INTO PM_tblOrderItem (RowID, MRowID, ItemID, StoreID, UMID, QtyUM, QtyUM1, CostUM, BaseAmtBefVat, DevDate) VALUES ('T9PPOD', 'T9PPO', '" & Item & "', '" & Store & "', 'KG', 10, 10, 1000, 10000, CURDATE()), ('T9PPOS', 'T9PPO', 'T9PMS', '', 'KG', 1, 1, 5000, 5000, CURDATE()), ('T9PPMD', 'T9PPM', '" & Item & "', '" & Store & "', 'KG', 20, 20, 1000, 20000, CURDATE())")
        Exec("REPLACE INTO PM_tblRequest (MRowID, RequestID, RequestDate, StaffID, BranchID, TransID, iApp, iClosed) VALUES ('T9PPR', 'T9PPR', CURDATE(), '" & Vendor & "', '" & JS_BranchID & "', 'PR', 3, 0)")
        Exec("INSERT INTO PM_tblRequestItem (RowID, MRowID, ItemID, StoreID, QtyUM1, DevDate) VALUES ('T9PPRD', 'T9PPR', '" & Item & "', '" & Store & "', 6, CURDATE())")
        Exec("REPLACE INTO PM_tblCompare (MRowID, EntryID, EntryDate, StaffID, BranchID, TransRQ, TransID, OrglID, iApp, iClosed) VALUES ('T9PPC', 'T9PPC', CURDATE(), '" & Vendor & "', '" & JS_BranchID & "', 'PR', 'PC', 'VND', 3, 0)")
        Exec("INSERT INTO PM_tblCompareItem (RowID, MRowID, PRDRowID, UMID, QtyUM, QtyUM1, iVendorGet, Vendor1ID, Unit1Cost) VALUES ('T9PPCD', 'T9PPC', 'T9PPRD', 'KG', 6, 6, 1, '" & Vendor & "', 1000)")
        Exec("REPLACE INTO PM_tblPriceMatrix (MRowID, MatrixID, BranchID, ObjectID, OrglID, Date1, Date2, iApp) VALUES ('T9PPP', 'T9PPP', '" & JS_BranchID & "', '" & Vendor & "', 'VND', CURDATE() - INTERVAL 1 DAY, CURDATE() + INTERVAL 30 DAY, 3)")
        Exec("INSERT INTO PM_tblPriceMatrixItem (RowID, MRowID, ItemID, UMID, QtyUM, UnitUM) VALUES ('T9PPPD', 'T9PPP', '" & Item & "', 'KG', 10, 21000)")
        Dim screen = Session.Open(code)
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        ' The journal and the item lists refuse to run with every filter left open: the vendor's.
        If screen.Controls.Find("AP_ObjListed1", True).Any() Then Session.Find(Of Welvotro.AP.AP_ucPrintListed)(screen, "AP_ObjListed1").Text = Vendor
        Session.Press(screen, "btnPrint")
        Assert.Contains(expected, Preview(screen, code))
    End Sub

    ' A report whose saved layout has no columns opens, and its grid takes the columns of the data.
    <Theory>
    <InlineData("PM15", "BaseAmtBefVat")>
    <InlineData("PM29", "BaseCost1BefVat")>
    <InlineData("PM83", "QtyUM1")>
    <InlineData("PM85", "QtyUM1POM")>
    <InlineData("PM89", "iDelivery")>
    Public Sub Reports_WithoutSavedColumnsShowTheDatasColumns(code As String, column As String)
        Session.GridWithoutSavedColumns(code, Sub(grid) Assert.NotNull(grid.Columns(column)))
    End Sub

    ' PM56's Pivot reads the period's lines that its procedure keeps for it: the receipt of 5 and the return of 2, signed.
    <Fact>
    Public Sub ViewPivot_KeepsTheLinesItsPivotReads()
        Clear()
        SavedDoc("PI", 5D, 20000D)
        SavedDoc("PT", 2D, 20000D)
        Dim screen = Session.Open("PM56")
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        Session.Press(screen, "btnPivot")
        Assert.Equal({"PI 5", "PT -2"}, Rows("SELECT CONCAT(v.TransID, ' ', ROUND(v.QtyUM1)) FROM `z" & JS_OutputName & "_PM_tmpViewPivot` v WHERE v.ItemID = '" & Item & "' ORDER BY v.TransID"))
    End Sub

    ' The screens of PM that lay out their grids from start-up rows open from the menu with no error.
    <Theory>
    <InlineData("PT")>
    <InlineData("PP")>
    <InlineData("PC")>
    <InlineData("PM89")>
    Public Sub Screen_OpensFromTheMenu(code As String)
        Assert.Null(Session.Thrown(Sub() Assert.True(Session.Open(code).Visible)))
    End Sub
    ' The screen (PO or PR) in add with the header boxes and its first line's cells entered as the user enters them ("name=value": a
    ' box, or a cell of the item grid), then saved with every message answered.
    Private Shared Function SavedEntry(code As String, ParamArray values As String()) As Form
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnAdd")
        Dim lines = Session.Find(Of GridView)(screen, "dgbItem")
        If lines.RowCount = 0 Then GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(Keys.F8)})
        For Each value In values.Select(Function(v) v.Split("="c))
            If Char.IsLower(value(0)(0)) Then Session.Enter(screen, value(0), value(1)) Else lines.SetRowCellValue(0, value(0), value(1))
        Next
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Return screen
    End Function

    ' An order entered on its screen saves with its line and reopens in the list.
    <Fact>
    Public Sub Order_SavesItsLineAndReopens()
        Clear()
        Exec("DELETE i, o FROM PM_tblOrder o LEFT JOIN PM_tblOrderItem i ON i.MRowID = o.MRowID WHERE o.ObjectID = '" & Vendor & "'")
        SavedEntry("PO", "slkObjectID=" & Vendor, "slkDebtObjID=" & Vendor, "slkStaffID=" & Vendor, "cmbPaymentID=T9MT", "txtMemo1=Đặt thử",
                   "ItemID=" & Item, "StoreID=" & Store, "UMID=KG", "VatID=T9M10", "QtyUM=4", "CostUM=15000")
        Assert.Equal({"4 60000"}, Rows("SELECT CONCAT(CAST(i.QtyUM AS UNSIGNED), ' ', CAST(i.BaseAmtBefVat AS UNSIGNED)) FROM PM_tblOrderItem i JOIN PM_tblOrder o ON o.MRowID = i.MRowID WHERE o.ObjectID = '" & Vendor & "'"))
        Dim reopened = Session.Open("PO")
        Pick(reopened, "ObjectID", Vendor)
        ' Printed as the purchase contract, its line goes to the preview.
        Assert.Contains("Hàng nhập thử", Print(reopened, "PO2", "FRPMPO201"))
        Assert.Equal({Item & " 4"}, Rows("SELECT CONCAT(ItemID, ' ', ROUND(QtyUM)) FROM `z" & JS_OutputName & "_PM_tmpOrder`"))
        ' The bank button keeps the vendor's account picked on the order.
        Exec("REPLACE INTO CL_tblObjectBank (MRowID, ObjectID, BankNo) VALUES ('T9MB', '" & Vendor & "', '0011')")
        OnDialog(Of Welvotro.CL.CL_frmObjectBank)(Sub(f) Session.Press(f, "btnOK"), Sub() Click(reopened, "btnBank"))
        Assert.Equal({"T9MB"}, Rows("SELECT BankRowID FROM PM_tblOrder WHERE ObjectID = '" & Vendor & "'"))
    End Sub
    ' PO's "Lấy dữ liệu từ phiếu khác" with another data set (TCS, the database <this one>_src) picked brings the lines of that data
    ' set's order T9MS-1, which this database lacks.
    <Fact>
    Public Sub Order_CopiesAVouchersLinesFromAnotherDataSet()
        Clear()
        Dim src = "`" & JS_SVR.Svr.DataName & "_src`."
        Exec("CREATE DATABASE IF NOT EXISTS `" & JS_SVR.Svr.DataName & "_src`")
        Exec("INSERT IGNORE INTO CS_tblDataList (DataID, DataName, SchemaName) VALUES ('TCS', 'Công ty nguồn', '" & JS_SVR.Svr.DataName & "_src')")
        For Each t In {"PM_tblOrder", "PM_tblOrderItem"}
            Exec("CREATE TABLE IF NOT EXISTS " & src & t & " LIKE " & t)
            Exec("DELETE FROM " & src & t & " WHERE MRowID = 'T9MS'")
        Next
        Exec("INSERT INTO " & src & "PM_tblOrder (MRowID, OrderID, OrderDate, ObjectID) VALUES ('T9MS', 'T9MS-1', CURDATE(), '" & Vendor & "')")
        Exec("INSERT INTO " & src & "PM_tblOrderItem (RowID, MRowID, ItemID, StoreID, UMID, QtyUM, QtyUM1) VALUES ('T9MS1', 'T9MS', '" & Item & "', '" & Store & "', 'KG', 7, 7)")
        Dim screen = Session.Open("PO")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", Vendor)
        OnDialog(Of Welvotro.AP.AP_frmItemInherit)(Sub(f)
                                                       Session.Enter(f, "cmbDataID", "TCS")
                                                       Session.Enter(f, "txtEntryID", "T9MS-1")
                                                       Session.Press(f, "btnPrint")
                                                   End Sub, Sub() Click(screen, "btnGet"))
        Dim lines = Session.Find(Of GridView)(screen, "dgbItem")
        Assert.Equal({Item & " 7"}, Enumerable.Range(0, lines.RowCount).Where(Function(i) CStr(lines.GetRowCellValue(i, "ItemID")) <> "").
            Select(Function(i) lines.GetRowCellValue(i, "ItemID") & " " & CDec(lines.GetRowCellValue(i, "QtyUM")).ToString("0")).ToArray())
    End Sub

    ' A receipt of 1 of the order's 4 fills the order's bar to 25, and on Sửa its date, branch, vendor, debt object, currency and parent
    ' flag stay locked, and the line it took keeps its item and can't be deleted.
    <Fact>
    Public Sub Order_AReceiptFillsItsBarAndLocksItsHeaderAndLineOnEdit()
        Clear()
        Exec("DELETE i, o FROM PM_tblOrder o LEFT JOIN PM_tblOrderItem i ON i.MRowID = o.MRowID WHERE o.ObjectID = '" & Vendor & "'")
        SavedEntry("PO", "slkObjectID=" & Vendor, "slkDebtObjID=" & Vendor, "slkStaffID=" & Vendor, "cmbPaymentID=T9MT", "txtMemo1=Đặt thử",
                   "ItemID=" & Item, "StoreID=" & Store, "UMID=KG", "VatID=T9M10", "QtyUM=4", "CostUM=15000")
        SavedDoc("PI", 1D, 15000D, Rows("SELECT i.RowID FROM PM_tblOrderItem i JOIN PM_tblOrder o ON o.MRowID = i.MRowID WHERE o.ObjectID = '" & Vendor & "'").Single())
        Dim reopened = Session.Open("PO")
        Pick(reopened, "ObjectID", Vendor)
        Assert.Equal(25D, CDec(Session.Find(Of DevExpress.XtraEditors.ProgressBarControl)(reopened, "prgPO").EditValue))
        Session.Press(reopened, "btnEdit")
        For Each box In {"cldOrderDate", "cmbBranchID", "slkObjectID", "slkDebtObjID", "cmbOrglID", "chkIsParent"}
            Assert.False(Session.Find(Of Control)(reopened, box).Enabled, box)
        Next
        Dim lines = Session.Find(Of JS_GridBand)(reopened, "dgbItem")
        lines.FocusedRowHandle = 0 : lines.FocusedColumn = lines.Columns("ItemID")
        Assert.False(CBool(GetType(DevExpress.XtraGrid.Views.Base.ColumnView).GetMethod("RaiseShowingEditor", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lines, Nothing)))
        Dim menu As New DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs(DevExpress.XtraGrid.Views.Grid.GridMenuType.Row, New DevExpress.XtraGrid.Menu.GridViewMenu(lines),
                                                                                New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo With {.RowHandle = 0}, Point.Empty)
        lines.MenuShowing(menu)
        menu.Menu.Items.Cast(Of DevExpress.Utils.Menu.DXMenuItem).Single(Function(m) "mnuDel1".Equals(m.Tag)).GenerateClickEvent()
        Assert.Equal("Dòng này bị khóa: Cấm xóa", lines.GetDataRow(0).RowError)
    End Sub
    ' The dashboard's PO tile counts the user's new order as awaiting approval, and its click lists the orders it counts.
    <Fact>
    Public Sub OrderTile_CountsTheOrderAwaitingApprovalAndItsClickListsThem()
        Clear()
        Exec("DELETE i, o FROM PM_tblOrder o LEFT JOIN PM_tblOrderItem i ON i.MRowID = o.MRowID WHERE o.ObjectID = '" & Vendor & "'")
        Dim screen = SavedEntry("PO", "slkObjectID=" & Vendor, "slkDebtObjID=" & Vendor, "slkStaffID=" & Vendor, "cmbPaymentID=T9MT", "txtMemo1=Đặt thử",
                                "ItemID=" & Item, "StoreID=" & Store, "UMID=KG", "VatID=T9M10", "QtyUM=4", "CostUM=15000")
        Dim dashboard = screen.MdiParent.MdiChildren.OfType(Of Welvotro.AD.AD_frmDashboard).Single()
        Dim tile = Session.Find(Of Welvotro.AD.AD_ucOrderPO)(dashboard, "AD_ucOrderPO")
        Dim before = CInt(Session.Find(Of Control)(tile, "lblColor2").Text)
        tile.DataLoad()
        Assert.Equal(before + 1, CInt(Session.Find(Of Control)(tile, "lblColor2").Text))
        ' With the order screen closed, the tile's click opens it on the orders that the tile counts.
        Dim main = screen.MdiParent
        screen.Close()
        Click(tile, "lblColor2")
        Application.DoEvents()
        Dim list = Session.Find(Of GridView)(main.MdiChildren.OfType(Of Welvotro.PM.PM_frmOrder).Single(), "dgvList")
        Assert.Equal(before + 1, list.RowCount)
        Assert.Contains(Vendor, Enumerable.Range(0, list.RowCount).Select(Function(i) CStr(list.GetRowCellValue(i, "ObjectID"))))
    End Sub

    ' A request entered on its screen saves its line under the next number and reopens in the list.
    <Fact>
    Public Sub Request_SavesItsLineAndReopens()
        Clear()
        Exec("DELETE i, r FROM PM_tblRequest r LEFT JOIN PM_tblRequestItem i ON i.MRowID = r.MRowID WHERE r.StaffID = '" & Vendor & "'")
        SavedEntry("PR", "slkDepartID=" & Vendor, "slkStaffID=" & Vendor, "slkDevRequirer=ADMIN", "txtMemo1=Yêu cầu thử", "txtRequestID=T9MPR1",
                   "ItemID=" & Item, "StoreID=" & Store, "DevDate=" & Today.ToString("s"), "QtyUM1=7")
        Dim saved = Rows("SELECT CONCAT(r.MRowID, ' ', CAST(i.QtyUM1 AS UNSIGNED)) FROM PM_tblRequestItem i JOIN PM_tblRequest r ON r.MRowID = i.MRowID WHERE r.StaffID = '" & Vendor & "'")
        Assert.Equal("7", saved.Single().Split(" "c)(1))
        Dim reopened = Session.Open("PR")
        Pick(reopened, "MRowID", saved(0).Split(" "c)(0))
        ' Printed as the request with its stock, its line goes to the preview.
        Assert.Contains("Hàng nhập thử", Print(reopened, "PR2", "FRPMPR201"))
        Assert.Equal({Item & " 7"}, Rows("SELECT CONCAT(ItemID, ' ', ROUND(QtyUM1)) FROM `z" & JS_OutputName & "_PM_tmpRequest`"))
    End Sub
    ' A request's lines made from an MP and an IP plan show each plan's number in its column.
    <Fact>
    Public Sub Request_LinesShowThePlanEachCameFrom()
        Clear()
        Exec("REPLACE INTO MM_tblMaster (MRowID, MasterID) VALUES ('T9MRP', 'T9M-MP1')")
        Exec("REPLACE INTO IM_tblMaster (MRowID, MasterID) VALUES ('T9MRI', 'T9M-IP1')")
        Exec("REPLACE INTO PM_tblRequest (MRowID, RequestID, RequestDate, DepartID, StaffID, TransID) VALUES ('T9MPP', 'T9MPP', CURDATE(), '" & Vendor & "', '" & Vendor & "', 'PR')")
        Exec("REPLACE INTO PM_tblRequestItem (RowID, MRowID, MPMRowID, IPMRowID, ItemID, QtyUM1, iRow) VALUES ('T9MPP1', 'T9MPP', 'T9MRP', '', '" & Item & "', 1, 1), ('T9MPP2', 'T9MPP', '', 'T9MRI', '" & Item & "', 1, 2)")
        Dim reopened = Session.Open("PR")
        Pick(reopened, "MRowID", "T9MPP")
        Dim lines = Session.Find(Of GridView)(reopened, "dgbItem")
        Assert.True(lines.Columns("MPID").Visible AndAlso lines.Columns("IPID").Visible)
        Assert.Equal({"T9M-MP1 ", " T9M-IP1"}, Enumerable.Range(0, 2).Select(Function(i) lines.GetRowCellValue(i, "MPID") & " " & lines.GetRowCellValue(i, "IPID")).ToArray())
    End Sub
    ' A price comparison takes the line of the request whose number is typed, its quantity worked out in the item's other units, saves it
    ' with the vendor's quote, and reopens in the list.
    <Fact>
    Public Sub Compare_TakesATypedRequestsLineAndSavesTheQuote()
        Clear()
        Exec("DELETE i, c FROM PM_tblCompare c LEFT JOIN PM_tblCompareItem i ON i.MRowID = c.MRowID WHERE c.StaffID = '" & Vendor & "'")
        Exec("DELETE FROM PM_tblRequestItem WHERE MRowID = 'T9MPR'")
        Exec("REPLACE INTO PM_tblRequest (MRowID, RequestID, RequestDate, StaffID, TransID) VALUES ('T9MPR', 'T9MPR', CURDATE(), '" & Vendor & "', 'PR')")
        Exec("INSERT INTO PM_tblRequestItem (RowID, MRowID, ItemID, QtyUM1) VALUES ('T9MPRD', 'T9MPR', '" & Item & "', 6)")
        Dim screen = Session.Open("PC")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkStaffID", Vendor)
        Session.Enter(screen, "txtMemo1", "So sánh thử")
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
        Session.Enter(screen, "txtPRID", "T9MPR")
        Session.Press(screen, "btnPRID")
        Dim lines = Session.Find(Of GridView)(screen, "dgbItem")
        lines.SetRowCellValue(0, "Vendor1ID", Vendor)
        lines.SetRowCellValue(0, "Unit1Cost", 12000)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Dim saved = Rows("SELECT CONCAT(c.MRowID, ' ', i.PRDRowID, ' ', CAST(i.QtyUM AS UNSIGNED), ' ', CAST(i.QtyUM2 AS UNSIGNED), ' ', CAST(i.Unit1Cost AS UNSIGNED)) FROM PM_tblCompareItem i JOIN PM_tblCompare c ON c.MRowID = i.MRowID WHERE c.StaffID = '" & Vendor & "'")
        Assert.Equal("T9MPRD 6 6 12000", saved.Single().Substring(saved(0).IndexOf(" "c) + 1))
        Dim reopened = Session.Open("PC")
        Pick(reopened, "MRowID", saved(0).Split(" "c)(0))
        ' Printed with the quotes, the vendor's quote goes to the preview beside the comparison.
        Assert.Contains("Nhà cung cấp thử", Print(reopened, "PC2", "FRPMPC201"))
        Assert.Equal({Item & " " & Vendor & " 12000"}, Rows("SELECT CONCAT(ItemID, ' ', VendorID, ' ', ROUND(UnitCost)) FROM `z" & JS_OutputName & "_PM_tmpCompareQuote`"))
    End Sub
    ' A vendor's price list entered on its screen saves its tier and reopens in the list; a second one's number button gives the next number.
    <Fact>
    Public Sub PriceList_SavesItsTierAndReopens()
        Clear()
        Exec("DELETE i, m FROM PM_tblPriceMatrix m LEFT JOIN PM_tblPriceMatrixItem i ON i.MRowID = m.MRowID WHERE m.ObjectID = '" & Vendor & "'")
        SavedEntry("PP", "slkObjectID=" & Vendor, "cmbOrglID=VND", "txtMemo1=Bảng giá thử", "ItemID=" & Item, "UMID=KG", "QtyUM=10", "UnitUM=21000")
        Dim saved = Rows("SELECT CONCAT(m.MRowID, ' ', CAST(i.QtyUM AS UNSIGNED), ' ', CAST(i.UnitUM AS UNSIGNED)) FROM PM_tblPriceMatrixItem i JOIN PM_tblPriceMatrix m ON m.MRowID = i.MRowID WHERE m.ObjectID = '" & Vendor & "'")
        Assert.Equal("10 21000", saved.Single().Substring(saved(0).IndexOf(" "c) + 1))
        Dim reopened = Session.Open("PP")
        Pick(reopened, "MRowID", saved(0).Split(" "c)(0))
        ' Printed, its tier goes to the preview.
        Session.Press(reopened, "btnPrint")
        Assert.Equal("PP", reopened.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single().ParaFR.ReportID)
        Assert.Equal({Item & " 10 21000"}, Rows("SELECT CONCAT(ItemID, ' ', ROUND(QtyUM), ' ', ROUND(UnitUM)) FROM `z" & JS_OutputName & "_PM_tmpPriceMatrix`"))
        Dim number = Rows("SELECT MatrixID FROM PM_tblPriceMatrix WHERE ObjectID = '" & Vendor & "'")(0)
        Dim second = Session.Open("PP")
        Session.Press(second, "btnAdd")
        Click(second, "btnAutoID")
        Assert.Equal(Left(number, number.Length - 4) & (CInt(Right(number, 4)) + 1).ToString("0000"), Session.Find(Of Control)(second, "txtMatrixID").Text)
    End Sub

    ' A request printed as PR1 shows no stock, as PR2 the item's stock now, as PR3 that stock with what the open orders still bring (their
    ' lines less what receipts took of them).
    <Fact>
    Public Sub RequestPrint_AddsTheStockAndWhatTheOrdersStillBring()
        Exec("REPLACE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, Factor, Factor1, Factor3, iItem) VALUES ('T9MJ', 'Hàng tồn thử', 'KG', 'KG', 1, 1, 1, 1)")
        Exec("REPLACE INTO IM_tblEntryItem (RowID, MRowID, ItemID, StoreID, QtyUM1, IsInput) VALUES ('T9MJS', 'T9MJS', 'T9MJ', '" & Store & "', 5, 1)")
        Exec("REPLACE INTO PM_tblOrder (MRowID, OrderID, OrderDate, TransID) VALUES ('T9MJO', 'T9MJO', CURDATE(), 'PO')")
        Exec("REPLACE INTO PM_tblOrderItem (RowID, MRowID, ItemID, QtyUM1) VALUES ('T9MJOD', 'T9MJO', 'T9MJ', 4)")
        Exec("REPLACE INTO PM_tblReceiveItem (RowID, MRowID, PODRowID, ItemID, QtyUM1) VALUES ('T9MJR', 'T9MJR', 'T9MJOD', 'T9MJ', 1)")
        Exec("REPLACE INTO PM_tblRequest (MRowID, RequestID, RequestDate, TransID) VALUES ('T9MJQ', 'T9MJQ', CURDATE(), 'PR')")
        Exec("REPLACE INTO PM_tblRequestItem (RowID, MRowID, ItemID, QtyUM1) VALUES ('T9MJQD', 'T9MJQ', 'T9MJ', 2)")
        Exec("REPLACE INTO CZ_tblSelectedList (SessionID, MRowID) VALUES ('T9MJQ', 'T9MJQ')")
        Dim stock = Function(n As Integer)
                        Exec("CALL PM_prtRequest('T9MJQ', " & n & ", '" & JS_OutputName & "')")
                        Return Rows("SELECT CONCAT(ROUND(QtyUM1), ' ', ROUND(QtyStock)) FROM `z" & JS_OutputName & "_PM_tmpRequest`").Single()
                    End Function
        Assert.Equal({"2 0", "2 5", "2 8"}, {stock(1), stock(2), stock(3)})
    End Sub

    ' A receipt (posted as its save posts it) paid in cash from its tools (PI's CP): refused while the cash account holds less than the
    ' receipt's total, then saved with its payer, printed by its number, listed on the cash payments' screen (CP), and settling the debt.
    <Fact>
    Public Sub CashPayment_FromTheReceiptWaitsForTheCashThenSavesAndPrints()
        Clear()
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount, OrglID) VALUES ('111T9M', 'Tiền mặt mua thử', 1, 'VND')")
        Exec("INSERT IGNORE INTO CL_tblPRTypeList (PRTypeID, PRTypeName1, iPRType) VALUES ('T9MC', 'Chi mua thử', 2)")
        Exec("DELETE FROM GA_tblEntryDetail WHERE AccountID = '111T9M'")
        Exec("DELETE FROM GA_tblEntry WHERE DocumentID = 'T9MCP1'")
        JS_dtAcct = Nothing
        Dim receipt = SavedDoc("PI", 2D, 25000D)
        Exec("CALL GA_spEntry_Post('', '', '', '" & receipt & "', CURDATE(), CURDATE())")
        Dim screen = Session.Open("PI")
        Pick(screen, "MRowID", receipt)
        Dim saved = Function() Rows("SELECT CONCAT(e.DocumentID, ' ', c.Payer, ' ', ROUND(c.BaseAmt)) FROM CB_tblVoucher c JOIN GA_tblEntry e ON e.MRowID = c.MRowID WHERE c.CashAcctID = '111T9M'")
        OnDialog(Of Welvotro.PM.PM_frmReceiveCP)(Sub(f)
                                                     Session.Enter(f, "cmbCashAcctID", "111T9M")
                                                     Session.Enter(f, "cmbPRTypeID", "T9MC")
                                                     Session.Enter(f, "slkPayerID", Vendor)
                                                     If Session.Find(Of Control)(f, "txtDocumentID").Enabled Then Session.Enter(f, "txtDocumentID", "T9MCP1")
                                                     Session.Press(f, "btnSave")
                                                     Assert.Equal("Số dư tài khoản tiền không đủ để chi.", Session.Find(Of Control)(f, "lblMsg").Text)
                                                     Assert.Empty(saved())
                                                     Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit) VALUES ('T9MCASH', '" & receipt & "', '111T9M', 50000)")
                                                     Session.Press(f, "btnSave")
                                                 End Sub, Sub() Click(screen, "btnCP"))
        Dim voucher = saved().Single()
        Assert.EndsWith(" Nhà cung cấp thử 50000", voucher)
        Assert.Contains("Nhà cung cấp thử", Preview(screen, "CP"))
        Dim list = Session.Find(Of GridView)(Session.Open("CP"), "dgvList")
        Dim row = Enumerable.Range(0, list.RowCount).Single(Function(n) CStr(list.GetRowCellValue(n, "DocumentID")) = voucher.Split(" "c)(0))
        Assert.Equal("Nhà cung cấp thử", list.GetRowCellValue(row, "Payer"))
        ' The payment settles the receipt's debt (posted on its own document) in DM.
        Exec("CALL DM_spDebtBal_Calc1('" & receipt & "')")
        Assert.Equal({"0"}, Rows("SELECT CAST(BaseBal AS SIGNED) FROM DM_tblDebtBal WHERE DebtID = '" & receipt & "'"))
    End Sub

    ' A bank payment's list of beneficiaries (BP's print, UList) shows whom it pays, into the bank account the vendor uses.
    <Fact>
    Public Sub BankPayment_PrintsItsListOfBeneficiaries()
        Clear()
        Exec("DELETE FROM CL_tblObjectBank WHERE ObjectID = '" & Vendor & "'")
        Exec("INSERT INTO CL_tblObjectBank (MRowID, ObjectID, BankNo, BankName, IsDefault) VALUES ('T9MBANK', '" & Vendor & "', '0199T9M', 'Ngân hàng mua thử', 1)")
        Exec("DELETE FROM GA_tblEntry WHERE DocumentID = 'T9MBP1'")
        Dim receipt = SavedDoc("PI", 3D, 10000D)
        Exec("CALL PM_spReceive_CP('BP', '" & receipt & "', '112T9M', 'T9MBP1', CURDATE(), 30000, '', '" & Vendor & "', '', 'Trả thử', '', 'ADMIN', '', 0, 0, 0)")
        Dim screen = Session.Open("BP")
        Pick(screen, "DocumentID", "T9MBP1")
        OnDialog(Of Welvotro.CB.CB_prtVoucherBP)(Sub(f)
                                                     Session.Enter(f, "optPrint", "UList")
                                                     Session.Press(f, "btnPrint")
                                                 End Sub, Sub() Session.Press(screen, "btnPrint"))
        Assert.Contains("T9MBP1 " & Today.ToString("d") & " Nhà cung cấp thử 0199T9M Ngân hàng mua thử Trả thử 30", Preview(screen, "UList"))
    End Sub

    ' A production plan's line offers a request and an order what the requests, or the orders, have not yet taken of it.
    <Fact>
    Public Sub Plan_OffersWhatIsLeftOfItsLine()
        Exec("REPLACE INTO MM_tblMaster (MRowID, MasterID, MasterDate, TransID) VALUES ('T9MMP', 'T9MMP1', CURDATE(), 'MP')")
        Exec("REPLACE INTO MM_tblMasterR (RowID, MRowID, ItemID, QtyUM1) VALUES ('T9MMPR', 'T9MMP', '" & Item & "', 10)")
        Exec("REPLACE INTO PM_tblRequestItem (RowID, MRowID, MPMRowID, ItemID, QtyUM1) VALUES ('T9MMPQ', 'T9MMPQ', 'T9MMP', '" & Item & "', 4)")
        Exec("REPLACE INTO PM_tblOrderItem (RowID, MRowID, MPMRowID, ItemID, QtyUM1) VALUES ('T9MMPO', 'T9MMPO', 'T9MMP', '" & Item & "', 3)")
        Using request = GetTable("CALL PM_spRequestItem_GMP('T9MMP1', 1)"), order = GetTable("CALL PM_spOrderItem_GMP('T9MMP1', 1, 0)")
            Assert.Equal("6 7", CDec(request.Rows.Cast(Of DataRow).Single()("QtyUM1")).ToString("0") & " " & CDec(order.Rows.Cast(Of DataRow).Single()("QtyUM")).ToString("0"))
        End Using
    End Sub

    ' A sales order's materials (its lines' norms) offer an order what the orders have not yet taken, and load the quantity chosen.
    <Fact>
    Public Sub SalesOrderMaterials_OfferTheNormLessWhatIsOrdered()
        Exec("REPLACE INTO SM_tblOrder (MRowID, OrderID, OrderDate) VALUES ('T9MSO', 'T9MSO', CURDATE())")
        Exec("DELETE FROM WM_tblNormSO WHERE SOMRowID = 'T9MSO'")
        Exec("INSERT INTO WM_tblNormSO (SOMRowID, SODRowID, ItemID, QtyUM1) VALUES ('T9MSO', 'T9MSOD', '" & Item & "', 8)")
        Exec("REPLACE INTO PM_tblOrderItem (RowID, MRowID, SODRowID, ItemID, QtyUM1) VALUES ('T9MSOO', 'T9MSOO', 'T9MSOD', '" & Item & "', 5)")
        Exec("DELETE FROM CZ_tblSelectedList WHERE SessionID = 'T9MCSO'")
        Exec("DELETE FROM CZ_tblItemList WHERE SessionID = 'T9MCSO'")
        Exec("INSERT INTO CZ_tblSelectedList (SessionID, MRowID) VALUES ('T9MCSO', 'T9MSO')")
        Assert.Equal({"3"}, GetTable("CALL PM_spOrderItem_CSO('T9MCSO', 1)").Rows.Cast(Of DataRow).Select(Function(r) CDec(r("QtyUM1RM")).ToString("0")))
        Exec("INSERT INTO CZ_tblItemList (SessionID, SODRowID, ViewI3ID, QtyUM1) VALUES ('T9MCSO', 'T9MSOD', '" & Item & "||', 2)")
        Assert.Equal({"2"}, GetTable("CALL PM_spOrderItem_CSO('T9MCSO', 0)").Rows.Cast(Of DataRow).Select(Function(r) CDec(r("QtyUM")).ToString("0")))
    End Sub

    ' A picker of the new document's header (its box's button) brings in the lines of the source document of the vendor's that its list
    ' offers: the list found, every document and line ticked, and chosen, as the user does. The sources are each listed for the
    ' picking document's own TransID, and each line chosen keeps its item. The source's number typed in the box (Enter) brings the
    ' same lines.
    <Theory>
    <InlineData("PO", "txtPRID", "6")>
    <InlineData("PO", "txtPCID", "6")>
    <InlineData("PO", "txtMPID", "10")>
    <InlineData("PI", "txtPOID", "10")>
    <InlineData("PT", "txtPIID", "5")>
    <InlineData("PR", "txtSOID", "8")>
    <InlineData("PR", "txtIPID", "4")>
    <InlineData("PI", "txtPOID", "10", True)>
    <InlineData("PT", "txtPIID", "5", True)>
    Public Sub Picker_BringsTheSourcesLines(code As String, box As String, qty As String, Optional typed As Boolean = False)
        Clear()
        Dim d = "CURDATE() - INTERVAL 1 DAY"
        Exec("DELETE FROM PM_tblRequestItem WHERE RowID = 'T9XPRD'")
        Exec("DELETE FROM PM_tblOrderItem WHERE PRDRowID = 'T9XPRD' OR MPMRowID = 'T9XMP' OR SODRowID = 'T9XSOD' OR RowID = 'T9XPOD'")
        Exec("DELETE FROM PM_tblReceiveItem WHERE PODRowID = 'T9XPOD'")
        Exec("DELETE FROM PM_tblCompareItem WHERE PRDRowID = 'T9XPRD'")
        Exec("DELETE FROM PM_tblRequestItem WHERE IPMRowID = 'T9XIP' OR SODRowID = 'T9XSOD'")
        Exec("REPLACE INTO PM_tblRequest (MRowID, RequestID, RequestDate, StaffID, BranchID, TransID, iApp, iClosed) VALUES ('T9XPR', 'T9XPR', " & d & ", '" & Vendor & "', '" & JS_BranchID & "', 'PR', 3, 0)")
        Exec("INSERT INTO PM_tblRequestItem (RowID, MRowID, ItemID, StoreID, QtyUM1, DevDate) VALUES ('T9XPRD', 'T9XPR', '" & Item & "', '" & Store & "', 6, CURDATE())")
        Exec("REPLACE INTO PM_tblCompare (MRowID, EntryID, EntryDate, StaffID, BranchID, TransRQ, TransID, OrglID, iApp, iClosed) VALUES ('T9XPC', 'T9XPC', " & d & ", '" & Vendor & "', '" & JS_BranchID & "', 'PR', 'PC', 'VND', 3, 0)")
        Exec("INSERT INTO PM_tblCompareItem (RowID, MRowID, PRDRowID, UMID, QtyUM, QtyUM1, iVendorGet, Vendor0ID, Vendor1ID, Unit0Cost, Unit1Cost) VALUES ('T9XPCD', 'T9XPC', 'T9XPRD', 'KG', 6, 6, 1, '" & Vendor & "', '" & Vendor & "', 1000, 1000)")
        Exec("REPLACE INTO PM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID, OrglID, iApp, iClosed, IsParent) VALUES ('T9XPO', 'T9XPO', " & d & ", '" & Vendor & "', '" & JS_BranchID & "', 'PO', 'VND', 3, 0, 0)")
        Exec("INSERT INTO PM_tblOrderItem (RowID, MRowID, ItemID, StoreID, UMID, QtyUM, QtyUM1, CostUM, OrglAmt, BaseAmt, OrglAmtBefVat, BaseAmtBefVat, VatID) VALUES ('T9XPOD', 'T9XPO', '" & Item & "', '" & Store & "', 'KG', 10, 10, 1000, 10000, 10000, 10000, 10000, 'T9M10')")
        Exec("REPLACE INTO MM_tblMaster (MRowID, MasterID, MasterDate, BranchID, TransID, iApp, iClosed) VALUES ('T9XMP', 'T9XMP', " & d & ", '" & JS_BranchID & "', 'MP', 3, 0)")
        Exec("REPLACE INTO MM_tblMasterR (RowID, MRowID, ItemID, QtyUM1, DevDate) VALUES ('T9XMPR', 'T9XMP', '" & Item & "', 10, CURDATE())")
        Exec("REPLACE INTO SM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID, OrglID, iApp, iClosed, iSOType) VALUES ('T9XSO', 'T9XSO', " & d & ", '" & Vendor & "', '" & JS_BranchID & "', 'SO', 'VND', 3, 0, 2)")
        Exec("REPLACE INTO SM_tblOrderItem (RowID, MRowID, ItemID, StoreID, UMID, QtyUM, QtyUM1) VALUES ('T9XSOD', 'T9XSO', '" & Item & "', '" & Store & "', 'KG', 8, 8)")
        Exec("REPLACE INTO IM_tblMaster (MRowID, MasterID, MasterDate, BranchID, TransID, iApp, iClosed) VALUES ('T9XIP', 'T9XIP', " & d & ", '" & JS_BranchID & "', 'IP', 3, 0)")
        Exec("REPLACE INTO IM_tblMasterItem (RowID, MRowID, ItemID, StoreID, QtyUM1, DevDate) VALUES ('T9XIPD', 'T9XIP', '" & Item & "', '" & Store & "', 4, CURDATE())")
        If code = "PT" Then SavedDoc("PI", 5D, 20000D)
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnAdd")
        For Each value In {"slkObjectID", "slkDebtObjID", "slkStaffID", "slkDepartID", "cmbPaymentID=T9MT", "txtMemo1=Thử", "cmbOrglID=VND", "slkDevRequirer=ADMIN"}
            Dim name = value.Split("="c)(0)
            If screen.Controls.Find(name, True).Any() Then Session.Enter(screen, name, If(value.Contains("="), value.Split("="c)(1), Vendor))
        Next
        If typed Then
            Session.Enter(screen, box, If(code = "PT", Rows("SELECT DocumentID FROM GA_tblEntry WHERE TransID = 'PI' AND ObjectID = '" & Vendor & "'")(0), "T9X" & box.Substring(3, 2)))
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Session.Find(Of Control)(screen, box), {New KeyEventArgs(Keys.Enter)})
        Else
        OnDialog(Of Form)(Sub(f)
                              Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                              Session.Find(Of GridView)(f, "dgvList").SelectAll()
                              Session.Press(f, "btnGrid")
                              Dim offered = Session.Find(Of JS_GridBand)(f, "dgbItem")
                              For n = 0 To offered.RowCount - 1
                                  offered.CheckSelection.SelectRow(n, True)
                              Next
                              Session.Press(f, "btnPivot")
                              Assert.Equal(DialogResult.OK, f.DialogResult)
                          End Sub, Sub()
                                       Dim pick = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(screen, box)
                                       pick.PerformClick(pick.Properties.Buttons(0))
                                   End Sub)
        End If
        Dim lines = Session.Find(Of GridView)(screen, If(code = "PI" OrElse code = "PT", "dgvItem", "dgbItem"))
        Dim field = If(code = "PR", "QtyUM1", "QtyUM")
        Assert.Contains(Item & " " & qty, Enumerable.Range(0, lines.RowCount).Select(Function(n) String.Format("{0} {1:0}", lines.GetRowCellValue(n, "ItemID"), lines.GetRowCellValue(n, field))))
    End Sub

    ' A line weighed in the scale dialog that PI's F12 opens (saved on the dialog's session) comes onto the receipt as a weighed line of
    ' its item, and saves with it.
    <Fact>
    Public Sub Receipt_TakesALineWeighedOnTheScaleAndSavesIt()
        Clear()
        Call New Welvotro.SS.SS_clsSetup With {.UserID = JS_LoginID, .PortName = ""}.DataSave()
        Dim screen = NewHeader("PI")
        OnDialog(Of Welvotro.SS.SS_frmScaleItem)(Sub(f)
                                                     Assert.True(New Welvotro.SS.SS_clsScaleItem With {.SessionID = f.SessionID, .TransID = "PI", .ViewI3ID = Item & "||", .StoreID = Store, .KgPack1 = 0.5D, .KgNet = 30D, .QtyUM1 = 30D, .QtyUM2 = 30D, .QtyUM3 = 30D}.Save())
                                                     f.ScanCount += 1
                                                 End Sub, Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(Keys.F12)}))
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        For Each cell In {"VatID=T9M10", "IvmAcctID=1561", "CostUM=1000"}
            lines.SetRowCellValue(0, cell.Split("="c)(0), cell.Split("="c)(1))
        Next
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal({Item & " 30 1 30000"}, Rows("SELECT CONCAT(i.ItemID, ' ', ROUND(i.QtyUM), ' ', i.IsScale, ' ', ROUND(i.BaseAmtBefVat)) FROM PM_tblReceiveItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID WHERE e.ObjectID = '" & Vendor & "'"))
    End Sub

    ' The order's line tools (PO's Tools): a tool picked for a line of the order shown saves onto the line.
    <Fact>
    Public Sub OrderTools_SavesALinesTool()
        Clear()
        Exec("DELETE FROM PM_tblOrderItem WHERE MRowID = 'T9MOT'")
        Exec("REPLACE INTO PM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID, Memo1) VALUES ('T9MOT', 'T9MOT', CURDATE(), '" & Vendor & "', '" & JS_BranchID & "', 'PO', 'Công cụ thử')")
        Exec("INSERT INTO PM_tblOrderItem (RowID, MRowID, ItemID, UMID, QtyUM, QtyUM1) VALUES ('T9MOTD', 'T9MOT', '" & Item & "', 'KG', 2, 2)")
        Dim screen = Session.Open("PO")
        Pick(screen, "MRowID", "T9MOT")
        OnDialog(Of Welvotro.PM.PM_frmOrderTools)(Sub(f)
                                                      Session.Press(f, "btnEdit")
                                                      Session.Find(Of GridView)(f, "dgvItem").SetRowCellValue(0, "ToolsID", Item)
                                                      Session.Press(f, "btnSave")
                                                  End Sub, Sub() Click(screen, "btnTool"))
        Assert.Equal({Item}, Rows("SELECT ToolsID FROM PM_tblOrderItem WHERE RowID = 'T9MOTD'"))
    End Sub

    ' A double-click on a row of the purchase journal (PM11) opens the receipt it lists, on its own screen (PI).
    <Fact>
    Public Sub Journal_DoubleClickOpensTheReceipt()
        Clear()
        Dim receipt = SavedDoc("PI", 5D, 20000D)
        Dim screen = Session.Open("PM11")
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        Session.Find(Of Welvotro.AP.AP_ucPrintListed)(screen, "AP_ObjListed1").Text = Vendor
        Session.Press(screen, "btnGrid")
        Dim rows = Session.Find(Of GridView)(screen, "dgbGrid")
        Dim row = Enumerable.Range(0, rows.RowCount).Single(Function(i) CStr(rows.GetRowCellValue(i, "MRowID")) = receipt)
        Using Session.Answer(DialogResult.Cancel)
            GetType(GridView).GetMethod("OnRowCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
                Invoke(rows, {row, rows.Columns("DocumentID"), MouseButtons.Left, 2, Point.Empty})
            Application.DoEvents()
        End Using
        Assert.Single(screen.MdiParent.MdiChildren.OfType(Of Welvotro.PM.PM_frmReceive)())
    End Sub

    ' The PO schedule (PM84) runs from today, so it refuses an end more than 93 days from today, whatever later start is typed.
    <Fact>
    Public Sub POSchedule_RefusesAnEndPast93DaysFromToday()
        Dim screen = Session.Open("PM84")
        Dim period = Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1")
        period.Date1 = Today.AddDays(30)
        period.Date2 = Today.AddDays(110)
        Session.Press(screen, "btnGrid")
        Assert.Equal(Today.AddDays(30), period.Date1)
        Assert.Null(Session.Find(Of DevExpress.XtraGrid.GridControl)(screen, "dgcGrid").DataSource)
    End Sub

    ' PO's list: a row's menu offers PM84, which prints that order's delivery schedule up to its last delivery date.
    <Fact>
    Public Sub Order_RowMenuPrintsTheOrdersDeliverySchedule()
        Clear()
        Exec("DELETE FROM PM_tblOrderItem WHERE MRowID = 'T9MSD'")
        Exec("REPLACE INTO PM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID, OrglID, iApp, iClosed, IsParent) VALUES ('T9MSD', 'T9MSD', CURDATE(), '" & Vendor & "', '" & JS_BranchID & "', 'PO', 'VND', 3, 0, 0)")
        Exec("INSERT INTO PM_tblOrderItem (RowID, MRowID, ItemID, StoreID, UMID, QtyUM, QtyUM1, DevDate) VALUES ('T9MSDD', 'T9MSD', '" & Item & "', '" & Store & "', 'KG', 10, 10, CURDATE() + INTERVAL 2 DAY)")
        Dim screen = Session.Open("PO")
        Dim list = Session.Find(Of JS_GridView)(screen, "dgvList")
        Dim hit As New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo With {.RowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "OrderID")) = "T9MSD")}
        Dim e As New PopupMenuShowingEventArgs(GridMenuType.Row, New DevExpress.XtraGrid.Menu.GridViewMenu(list), hit, Point.Empty)
        list.MenuShowing(e)
        e.Menu.Items.Cast(Of DevExpress.Utils.Menu.DXMenuItem).Single(Function(m) "PM84".Equals(m.Tag)).OnClick()
        Application.DoEvents()
        Assert.Contains("T9MSD", Preview(screen, "PM84"))
        Dim schedule = screen.MdiParent.MdiChildren.OfType(Of Welvotro.PM.PM_rptPOSchd).Single()
        Assert.Equal(Today.AddDays(2), Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(schedule, "AP_PeriodDate1").Date2)
    End Sub

    ' The receipts against orders (PM83) show in their value band a line's amount before VAT, its VAT and its total.
    <Fact>
    Public Sub POLogs_ShowTheTotalInTheValueBand()
        Clear()
        Exec("DELETE FROM PM_tblOrderItem WHERE MRowID = 'T9MLG'")
        Exec("REPLACE INTO PM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID, OrglID, iApp, iClosed, IsParent) VALUES ('T9MLG', 'T9MLG', CURDATE(), '" & Vendor & "', '" & JS_BranchID & "', 'PO', 'VND', 3, 0, 0)")
        Exec("INSERT INTO PM_tblOrderItem (RowID, MRowID, ItemID, StoreID, UMID, QtyUM, QtyUM1, DevDate) VALUES ('T9MLGD', 'T9MLG', '" & Item & "', '" & Store & "', 'KG', 10, 10, CURDATE())")
        Dim receipt = SavedDoc("PI", 5D, 20000D, "T9MLGD")
        Exec("UPDATE PM_tblReceiveItem SET BaseAmtVat = 10000 WHERE MRowID = '" & receipt & "'")
        Dim screen = Session.Open("PM83")
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of DevExpress.XtraGrid.Views.BandedGrid.BandedGridView)(screen, "dgbGrid")
        Dim band = grid.Bands.Single(Function(b) b.Caption = "Giá trị")
        Assert.Equal({"BaseAmtBefVat", "BaseAmtVat", "BaseAmtAftVat"}, band.Columns.Select(Function(c) c.FieldName))
        Dim row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "MRowID")) = receipt)
        Assert.Equal("110000", CDec(grid.GetRowCellValue(row, "BaseAmtAftVat")).ToString("0"))
    End Sub
End Class
