' Drives the sales screens that open the AP dialogs (customer change, debt balance, norm status,
' delivery date) and the delivery and barcode screens, the way a user would, then checks the
' result in the database or on the reopened screen. Each test starts with Clear, which puts the
' catalog rows in place and deletes earlier documents of the test customers. NewOrder then Save
' creates a document, and OpenOrder finds it again by its memo. OnDialog lets a test work on a
' modal dialog while the call that opened it is still blocked. The xUnit collection attribute
' keeps these tests from running in parallel with the rest of the "Program" collection, since all
' of them share one database and one set of open forms.
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP

' AP's screens that SM's document screens open (SO orders, SQ quotes, SI delivery notes), on documents entered through those screens.
<Collection("Program")>
Public Class APSalesTests
    ''' <summary>
    ''' Codes of the catalog rows that Clear inserts; Customer2 exists only as the target customer
    ''' of the ReObject test.
    ''' </summary>
    Private Const Customer = "T9MKH", Customer2 = "T9MKH2", Staff = "T9MNV", Item = "T9MI", Product = "T9MSP", Store = "T9MK", Pay = "T9MTM", Vat = "T9MR10"

    ''' <summary>
    ''' Runs one statement outside a transaction and clears the shared JS_SVR parameters first, so
    ''' parameters left by an earlier call are not sent again.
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
    ''' Returns the first column of every result row as text; CStr fails on a NULL value, so queries
    ''' must return non-null values.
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
    ''' Opening a dialog blocks in ShowDialog, so a 100 ms Forms timer ticks inside the dialog's
    ''' message loop, finds the first visible form of type T, stops itself and runs work once on it.
    ''' </summary>
    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
        Dim failed As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       ' Exceptions are kept and rethrown after open returns;
                                       ' thrown from Tick, they would go into the dialog's message
                                       ' loop instead of failing the test.
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                   End Try
                                   ' If work left the dialog open, setting Cancel closes it, so
                                   ' open() returns and the test cannot hang.
                                   If f.Visible AndAlso f.Modal AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                               End Sub
        timer.Start()
        open()
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    ' The catalog rows an order needs (customers, a salesman, a payment term, the currency, an output VAT, units, a store, an item and a product made here) and no
    ' order or quote of the test's customers.
    Private Shared Sub Clear()
        ' INSERT IGNORE leaves rows that already exist untouched, so running the tests again does
        ' not fail on duplicate keys.
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsCustomer, IsEmployee, PaymentID, OrglID) VALUES ('" & Customer & "', 'Khách thử', 1, 0, '" & Pay & "', 'VND'), ('" & Customer2 & "', 'Khách thử 2', 1, 0, '" & Pay & "', 'VND'), ('" & Staff & "', 'Nhân viên thử', 0, 1, '', 'VND')")
        Exec("INSERT IGNORE INTO CL_tblPaymentList (PaymentID, PaymentName1) VALUES ('" & Pay & "', 'Tiền mặt thử')")
        Exec("INSERT IGNORE INTO CL_tblForgList (ForgID, ForgName, FixedRate) VALUES ('VND', 'Đồng', 1)")
        Exec("INSERT IGNORE INTO CL_tblVatList (VatID, VatName1, VatPer, IsOutput) VALUES ('" & Vat & "', 'VAT 10% thử', 10, 1)")
        Exec("INSERT IGNORE INTO CL_tblItemUM (UMID, UMName1) VALUES ('CAI', 'Cái'), ('HOP', 'Hộp')")
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1) VALUES ('" & Store & "', 'Kho bán thử')")
        ' The item and the product rows differ only in their iItem value (1 and 7); the NormStatus
        ' test orders the second one.
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, UMID2, Factor1, iItem, VatID2, StoreID) VALUES ('" & Item & "', 'Hàng bán thử', 'CAI', 'CAI', 'HOP', 10, 1, '" & Vat & "', '" & Store & "'), ('" & Product & "', 'Thành phẩm thử', 'CAI', 'CAI', 'HOP', 10, 7, '" & Vat & "', '" & Store & "')")
        ' Deleting every earlier quote and order of the test customers keeps each memo unique,
        ' which OpenOrder's Single lookup requires.
        Exec("DELETE q, d FROM SM_tblQuote q LEFT JOIN SM_tblQuoteItem d ON d.MRowID = q.MRowID WHERE q.ObjectID = '" & Customer & "'")
        Exec("DELETE o, d, c FROM SM_tblOrder o LEFT JOIN SM_tblOrderItem d ON d.MRowID = o.MRowID LEFT JOIN SM_tblOrderCom c ON c.MRowID = o.MRowID WHERE o.ObjectID IN ('" & Customer & "', '" & Customer2 & "')")
        ' Resets the shared JS_dt tables to Nothing after the catalog rows have been written.
        JS_dtObject = Nothing : JS_dtItem = Nothing : JS_dtOrgl = Nothing : JS_dtVat = Nothing : JS_dtStore = Nothing : JS_dtUnit = Nothing
    End Sub

    ' SO (or SQ) in add, its header filled and a line of 5 of the item at 20,000, as the user enters them.
    Private Shared Function NewOrder(memo As String, Optional code As String = "SO", Optional line As String = Item) As Form
        ' The header fields are entered in the same order a user would fill them; the debt
        ' customer and order type exist only on SO, so an SQ quote skips them.
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", Customer)
        If code = "SO" Then Session.Enter(screen, "slkDebtObjID", Customer) : Session.Enter(screen, "cmbiSOType", "1")
        Session.Enter(screen, "slkStaffID", Staff)
        Session.Enter(screen, "cmbPaymentID", Pay)
        Session.Enter(screen, "txtMemo1", memo)
        ' Calls the form's protected OnKeyDown through reflection, as pressing F8 would, before
        ' the first row of dgbItem is filled.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(Keys.F8)})
        Dim lines = Session.Find(Of GridView)(screen, "dgbItem")
        lines.SetRowCellValue(0, "ItemID", line)
        lines.SetRowCellValue(0, "QtyUM", 5D)
        ' With 5 units at 20,000, the line amount the Order test later reads back is 5 × 20,000 =
        ' 100,000.
        lines.SetRowCellValue(0, "UnitUM", 20000D)
        Return screen
    End Function

    ' Presses Save, leaving the message that the save offers to send unsent.
    Private Shared Sub Save(screen As Form)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
    End Sub

    ' Opens SO (or SQ) and focuses the document of the memo on its list, then shows its page, as the user double-clicks it.
    Private Shared Function OpenOrder(memo As String, Optional code As String = "SO") As Form
        Dim screen = Session.Open(code)
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        ' Single throws when no row or more than one row carries the memo, so it also checks that
        ' the save produced exactly one document.
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(r) CStr(list.GetRowCellValue(r, "Memo1")) = memo)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList")
        tabs.SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageDoc")
        Return screen
    End Function

    <Fact>
    Public Sub Order_EnteredAndSaved_ComesBackOnReopenWithItsNumberAndLine()
        Clear()
        Save(NewOrder("Đơn thử SO"))
        Dim screen = OpenOrder("Đơn thử SO")
        Assert.Equal(Customer, Session.Find(Of Control)(screen, "slkObjectID").Text)
        Dim number = Session.Find(Of Control)(screen, "txtOrderID").Text
        Assert.NotEmpty(number)
        ' Exactly one order row has the memo, and its number matches the one shown on the screen.
        Assert.Equal({number}, Rows("SELECT OrderID FROM SM_tblOrder WHERE Memo1 = 'Đơn thử SO'"))
        Dim lines = Session.Find(Of GridView)(screen, "dgbItem")
        Assert.Equal(1, lines.RowCount)
        ' Quantity and amount are formatted with no decimals, so 5 and 100,000 compare as "5" and
        ' "100000" whatever scale the columns use.
        Assert.Equal({Item, "5", "100000"}, {CStr(lines.GetRowCellValue(0, "ItemID")), CDec(lines.GetRowCellValue(0, "QtyUM")).ToString("0"), CDec(lines.GetRowCellValue(0, "OrglAmt")).ToString("0")})
    End Sub

    <Fact>
    Public Sub ReObject_FromASavedOrdersCustomerButton_MovesTheOrderToTheOtherCustomer()
        Clear()
        Save(NewOrder("Đơn thử đổi khách"))
        Dim screen = OpenOrder("Đơn thử đổi khách")
        ' The dialog opens from the customer button of the saved order; the new customer is
        ' entered and saved inside it.
        OnDialog(Of AP_frmReObject)(Sub(f)
                                        Session.Enter(f, "slkObjectID2", Customer2)
                                        Session.Press(f, "btnSave")
                                    End Sub, Sub() Session.Press(screen, "btnObjID1"))
        Assert.Equal(Customer2, Session.Find(Of Control)(screen, "slkObjectID").Text)
        ' After the move ObjectID holds Customer2 while DebtObjID still holds the original
        ' Customer, and both are checked in one concatenated value.
        Assert.Equal({Customer2 & " " & Customer}, Rows("SELECT CONCAT(ObjectID, ' ', DebtObjID) FROM SM_tblOrder WHERE Memo1 = 'Đơn thử đổi khách'"))
    End Sub

    <Fact>
    Public Sub DebtBal_FromASavedOrdersTools_OpensOnTheOrdersCustomerForViewOnly()
        Clear()
        Save(NewOrder("Đơn thử công nợ"))
        Dim screen = OpenOrder("Đơn thử công nợ")
        Dim shown As String() = Nothing
        ' The values are captured inside the dialog, before OnDialog closes it; btnAdd disabled
        ' ("False") is what the test treats as view-only.
        OnDialog(Of AP_frmDebtBal)(Sub(f) shown = {Session.Find(Of Control)(f, "txtObjectID").Text, CStr(Session.Find(Of Control)(f, "btnAdd").Enabled)},
                                   Sub()
                                       Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
                                       ' Raises the tab control's non-public header-button click
                                       ' for its first custom button, which shows the tools that
                                       ' hold btnDebtBal.
                                       tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
                                       Session.Press(screen, "btnDebtBal")
                                   End Sub)
        Assert.Equal({Customer, "False"}, shown)
    End Sub

    <Fact>
    Public Sub NormStatus_FromASavedOrdersLineMenu_ShowsTheProductWithoutANormAndMarksItsLine()
        Clear()
        Save(NewOrder("Đơn thử định mức", line:=Product))
        Dim screen = OpenOrder("Đơn thử định mức")
        Dim lines = Session.Find(Of Welvotro.Libs.JS_GridBand)(screen, "dgbItem")
        Dim shown As String() = Nothing
        OnDialog(Of AP_frmShowData)(Sub(f)
                                        Dim grid = Session.Find(Of GridView)(f, "dgbData")
                                        shown = {CStr(grid.GetRowCellValue(0, "ItemID")), CStr(grid.GetRowCellValue(0, "iNorm"))}
                                    End Sub,
                                    Sub()
                                        ' Builds the row popup-menu arguments for a click on a
                                        ' cell of row 0 and passes them through MenuShowing, so
                                        ' the grid fills the menu as a right-click would; the item
                                        ' tagged "MNS" is then clicked.
                                        Dim e As New PopupMenuShowingEventArgs(GridMenuType.Row, New DevExpress.XtraGrid.Menu.GridViewMenu(lines),
                                            New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo With {.RowHandle = 0, .HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.RowCell}, Point.Empty)
                                        lines.MenuShowing(e)
                                        e.Menu.Items.Cast(Of DevExpress.Utils.Menu.DXMenuItem).Single(Function(m) "MNS".Equals(m.Tag)).OnClick()
                                    End Sub)
        Assert.Equal({Product, "0"}, shown)
        ' Besides the dialog, the norm check also sets the row error text on the line in the
        ' order's grid.
        Assert.Equal("Sản phẩm chưa có định mức.", lines.GetDataRow(0).RowError)
    End Sub

    <Fact>
    Public Sub DevDate_FromASavedQuotesLineDeliveryDate_SavesTheNewDateOnTheLine()
        Clear()
        Save(NewOrder("Báo giá thử", "SQ"))
        Dim screen = OpenOrder("Báo giá thử", "SQ")
        Dim other = Session.Find(Of GridView)(screen, "dgbOther")
        ' The new date is a week after today. Both sides are compared as yyyy-MM-dd, so any time
        ' part stored with it is ignored.
        Dim later = Today.AddDays(7)
        OnDialog(Of AP_frmDevDate)(Sub(f)
                                       Session.Enter(f, "cldDevDate2", later)
                                       Session.Press(f, "btnPrint")
                                   End Sub, Sub() GetType(GridView).GetMethod("OnRowCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
                                                Invoke(other, {0, other.Columns("DevDate"), MouseButtons.Left, 2, Point.Empty}))
        Assert.Equal({later.ToString("yyyy-MM-dd")}, Rows("SELECT DATE_FORMAT(d.DevDate, '%Y-%m-%d') FROM SM_tblQuote q JOIN SM_tblQuoteItem d ON d.MRowID = q.MRowID WHERE q.Memo1 = 'Báo giá thử'"))
    End Sub

    <Fact>
    Public Sub Delivery_OpensAsTheFirstScreenAfterLogInWithItsCustomers()
        Clear()
        ' SetupLoad runs after Clear, so the customer it inserted is present when SI, as the first
        ' screen, builds its customer lookup.
        Program.SetupLoad()
        Dim customers = CType(Session.Find(Of JS_Search)(Session.Open("SI"), "slkObjectID").DataSource, DataTable)
        Assert.Contains(Customer, customers.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("ObjectID"))))
    End Sub

    <Fact>
    Public Sub Barcode_FromTheDeliveryTools_PutsTheScannedItemAndQuantityOnALine()
        Clear()
        ' The barcode is "89" followed by the item code, and it is scanned below as the barcode,
        ' ";" and a quantity of 4.
        Exec("UPDATE CL_tblItemList SET Barcode = '89" & Item & "' WHERE ItemID = '" & Item & "'")
        Program.SetupLoad()
        Dim screen = Session.Open("SI")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", Customer)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabEntry")
        ' Single picks the one header button tagged "BC" and raises its click, which must open the
        ' barcode flyout checked next.
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons.Cast(Of Object).Single(Function(b) "BC".Equals(CType(b, DevExpress.XtraTab.Buttons.CustomHeaderButton).Tag))})
        Assert.True(Session.Find(Of DevExpress.Utils.FlyoutPanel)(screen, "flpBarcode").IsPopupOpen)
        Dim box = Session.Find(Of Control)(Session.Find(Of Control)(screen, "BarScan1"), "txtItemCode")
        box.Text = "89" & Item & ";4"
        ' Enter on the scan box submits the scanned text as a user's key press would.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(box, {New KeyEventArgs(Keys.Enter)})
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        ' Rows with an empty ItemID turn into strings that start with a space and are filtered
        ' out, so only real lines remain; the one expected line is the item with quantity 4.
        Assert.Equal({Item & " 4"}, Enumerable.Range(0, lines.RowCount).Select(Function(r) CStr(lines.GetRowCellValue(r, "ItemID")) & " " & CDec(lines.GetRowCellValue(r, "QtyUM1")).ToString("0.##")).Where(Function(l) Not l.StartsWith(" ")).ToArray())
    End Sub

    ' A new order saved without a number gets the next one on its rule once saved (SM_frmOrder's worker runs ListEntrySet).
    <Fact>
    Public Sub Order_SavedWithoutANumberGetsTheNextOne()
        Clear()
        ' The order header is inserted with an empty OrderID, so the number can only come from
        ' ListEntrySet.
        Exec("INSERT INTO SM_tblOrder (MRowID, OrderID, ObjectID, TransID) VALUES ('T9MSET', '', '" & Customer & "', 'SO')")
        Dim order As New Welvotro.SM.SM_clsOrder
        order.Trans.DataGet("SO")
        order.Trans.IsAuto = True
        ' With IsAuto on and FixedID as the prefix, the assert expects the prefix followed by a
        ' four-digit counter starting at 0001.
        order.Code.FixedID = "T9MSET-"
        order.ListLoad(" WHERE (S.MRowID='T9MSET')")
        order.ListEntrySet()
        Assert.Equal("T9MSET-0001", order.ListPosition()("OrderID"))
        ' The number is checked both on the loaded row and in the table, which shows that
        ' ListEntrySet also writes it back to the database.
        Assert.Equal({"T9MSET-0001"}, Rows("SELECT OrderID FROM SM_tblOrder WHERE MRowID = 'T9MSET'"))
    End Sub

End Class
