' Exercises AP's dialogs from PM's purchase order (PO) and purchase request (PR) screens, on
' documents entered and saved as a user would. Each test calls Clear, which seeds two vendors, a
' department, an item, its stores, VAT, currency and payment term, and deletes earlier orders,
' requests, debt rows and default stores. A document is then built with NewOrder or NewRequest, or
' saved with SavedOrder. A dialog is opened by a double-click, a header button, a menu item or a
' toolbar button, and OnDialog runs the test's work on it. The assertions read back both the
' screens and the tables through Rows and OrderField.
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP

' AP's screens as PM's purchase screens open them (PO PM_frmOrder, PR PM_frmRequest), on orders and requests entered there.
<Collection("Program")>
Public Class APPurchaseTests
    ''' <summary>
    ''' The T9P prefix is what Clear's deletes and the tests' queries match on; the second vendor
    ''' and store are T9PV2 and T9PK2.
    ''' </summary>
    Private Const Vendor = "T9PV", Item = "T9PI", Store = "T9PK"

    ''' <summary>
    ''' Runs one inline statement with no parameters on the shared JS_SVR object.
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
    ''' Returns the first column of each result row as text; a DBNull value makes CStr throw.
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
    ''' Polls every 100 ms, on Tick inside the dialog's message loop, for a visible modal form of
    ''' type T; a non-modal form of that type is passed over. Exceptions from work are kept and
    ''' rethrown after open() returns.
    ''' </summary>
    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
        Dim failed As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Modal AndAlso x.Visible)
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                   End Try
                                   ' Only a dialog that work left open without a result is
                                   ' touched: a JS_Form gets iStatus 0, then Cancel closes it so
                                   ' open() can return. A dialog that work closed keeps its own
                                   ' iStatus.
                                   If f.Visible AndAlso f.DialogResult = DialogResult.None Then
                                       If TypeOf f Is JS_Form Then CType(CObj(f), JS_Form).iStatus = 0
                                       f.DialogResult = DialogResult.Cancel
                                   End If
                               End Sub
        timer.Start()
        open()
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    ' A vendor (also the staff), a second vendor, a department, an item of group T9P with its store, unit and input VAT, a second
    ' store, the currency and a payment term; the vendors' orders (and their debt documents), the item's requests and the group's
    ' default stores cleared.
    Private Shared Sub Clear()
        ' The vendor is also an employee, so it can fill the staff box; both vendors share payment
        ' term T9PT and currency VND.
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsVendor, IsEmployee, PaymentID, OrglID) VALUES ('" & Vendor & "', 'Nhà cung cấp thử', 1, 1, 'T9PT', 'VND'), ('T9PV2', 'Nhà cung cấp khác', 1, 0, 'T9PT', 'VND')")
        ' Both stores belong to the login branch and have iStore 1.
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, BranchID, iStore) VALUES ('" & Store & "', 'Kho mua thử', '" & JS_BranchID & "', 1), ('T9PK2', 'Kho mua khác', '" & JS_BranchID & "', 1)")
        ' T9P10 is an input VAT (IsOutput 0) of 10 percent and is the item's VatID1.
        Exec("INSERT IGNORE INTO CL_tblVatList (VatID, VatName1, VatPer, IsOutput) VALUES ('T9P10', 'Thuế vào 10%', 10, 0)")
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, Factor, Factor1, Factor3, iItem, StoreID, VatID1) VALUES ('" & Item & "', 'Hàng mua thử', 'KG', 'KG', 1, 1, 1, 1, '" & Store & "', 'T9P10')")
        Exec("INSERT IGNORE INTO CL_tblItemUM (UMID, UMName1) VALUES ('KG', 'Ki lô gam')")
        Exec("INSERT IGNORE INTO CL_tblForgList (ForgID, ForgName, FixedRate) VALUES ('VND', 'Đồng', 1)")
        Exec("INSERT IGNORE INTO CL_tblPaymentList (PaymentID, PaymentName1) VALUES ('T9PT', 'Trả sau thử')")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment) VALUES ('T9PD', 'Phòng mua thử', 1)")
        Exec("INSERT IGNORE INTO CL_tblItemGrp (ItemGrpID, ItemGrpName1) VALUES ('T9P', 'Nhóm mua thử')")
        ' Clears the group's default stores, the item's request lines and the requests of
        ' department T9PD.
        Exec("DELETE FROM AP_tblDefaultStore WHERE ItemGrpID = 'T9P'")
        Exec("DELETE FROM PM_tblRequestItem WHERE ItemID = '" & Item & "'")
        Exec("DELETE FROM PM_tblRequest WHERE DepartID = 'T9PD'")
        ' Removes the sales order line that the deadline test inserts.
        Exec("DELETE FROM SM_tblOrderItem WHERE RowID = 'T9PSOD'")
        ' The debt rows and order lines go before the orders, since both subqueries find them
        ' through PM_tblOrder. LIKE 'T9PV%' also catches orders that the re-object test moved to
        ' T9PV2.
        Exec("DELETE FROM DM_tblDebtList WHERE DebtID IN (SELECT MRowID FROM PM_tblOrder WHERE ObjectID LIKE 'T9PV%')")
        Exec("DELETE FROM PM_tblOrderItem WHERE MRowID IN (SELECT MRowID FROM PM_tblOrder WHERE ObjectID LIKE 'T9PV%')")
        Exec("DELETE FROM PM_tblOrder WHERE ObjectID LIKE 'T9PV%'")
        JS_dtObject = Nothing : JS_dtItem = Nothing : JS_dtStore = Nothing : JS_dtVat = Nothing : JS_dtOrgl = Nothing : JS_dtUnit = Nothing
    End Sub

    ' PO in add with its header filled and a line of qty of the item at price, as the user enters them.
    Private Shared Function NewOrder(qty As Decimal, price As Decimal) As Form
        ' Fills the vendor, debt vendor and staff boxes all with the same vendor.
        Dim screen = Session.Open("PO")
        Session.Press(screen, "btnAdd")
        For Each box In {"slkObjectID", "slkDebtObjID", "slkStaffID"}
            Session.Enter(screen, box, Vendor)
        Next
        Session.Enter(screen, "cmbPaymentID", "T9PT")
        Session.Enter(screen, "txtMemo1", "Mua thử")
        ' Raises the screen's protected OnKeyDown with F8, as a user's key press would, before any
        ' line cell is set.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(Keys.F8)})
        Dim lines = Session.Find(Of GridView)(screen, "dgbItem")
        ' The line gets item, quantity in QtyUM and unit cost in CostUM. With 5 at 20000 the saved
        ' order's BaseAmt is 100000.
        lines.SetRowCellValue(0, "ItemID", Item)
        lines.SetRowCellValue(0, "QtyUM", qty)
        lines.SetRowCellValue(0, "CostUM", price)
        Return screen
    End Function

    ' PR in add with its header filled and a line of qty of the item, as the user enters them.
    Private Shared Function NewRequest(qty As Decimal) As Form
        Dim screen = Session.Open("PR")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMemo1", "Yêu cầu thử")
        Session.Enter(screen, "slkDepartID", "T9PD")
        Session.Enter(screen, "slkStaffID", Vendor)
        Session.Enter(screen, "slkDevRequirer", "ADMIN")
        ' The request takes the same F8 press; its quantity is set directly in QtyUM1.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(Keys.F8)})
        Dim lines = Session.Find(Of GridView)(screen, "dgbItem")
        lines.SetRowCellValue(0, "ItemID", Item)
        lines.SetRowCellValue(0, "QtyUM1", qty)
        Return screen
    End Function

    ' Presses a header button of the screen's list group (UDS: default stores), as the user does.
    Private Shared Sub PressHeader(screen As Form, tag As String)
        ' Clicks the one grbList header button whose Tag equals tag; Single throws on none or
        ' several.
        Dim group = Session.Find(Of DevExpress.XtraEditors.GroupControl)(screen, "grbList")
        group.PerformCustomButtonClick(group.CustomHeaderButtons.Cast(Of DevExpress.XtraEditors.ButtonPanel.IBaseButton).Single(Function(b) tag.Equals(b.Properties.Tag)))
    End Sub

    ' Sets the user's default store of the item's group in AP_frmDefaultStore.
    Private Shared Sub SetGroupStore(f As AP_frmDefaultStore, groupStore As String)
        ' Edit is pressed before the group's row is changed and saved. Clear seeds group T9P, so
        ' Single expects exactly one row for it.
        Dim grid = Session.Find(Of GridView)(f, "dgvList")
        Session.Press(f, "btnEdit")
        grid.SetRowCellValue(Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "ItemGrpID")) = "T9P"), "StoreID", groupStore)
        Session.Press(f, "btnSave")
    End Sub

    ' A new order of qty at price saved from PO, which stays on it (the message dialog after the save answered Cancel).
    Private Shared Function SavedOrder(qty As Decimal, price As Decimal) As Form
        ' iStatus 1 after the save is asserted, because later steps use this screen as still
        ' showing the saved order.
        Dim screen = NewOrder(qty, price)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        Return screen
    End Function

    ''' <summary>
    ''' Joins the field's values for all T9PV orders with spaces; after Clear and one save, that is
    ''' a single value.
    ''' </summary>
    Private Shared Function OrderField(field As String) As String
        Return String.Join(" ", Rows("SELECT " & field & " FROM PM_tblOrder WHERE ObjectID LIKE 'T9PV%'"))
    End Function

    ' Focuses the list's last document and shows it with its lines, as the user's double-click on it does.
    Private Shared Sub ShowLast(screen As Form)
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        ' Assumes the newest document is the list's last row. Switching to pageDoc shows it with
        ' its lines.
        list.FocusedRowHandle = list.RowCount - 1
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageDoc")
    End Sub

    ' Double-clicks a cell of a line, as the user does.
    Private Shared Sub DoubleClick(lines As GridView, row As Integer, column As String)
        ' Raises GridView's protected OnRowCellClick with a left button and 2 clicks, as a
        ' double-click on that cell.
        GetType(DevExpress.XtraGrid.Views.Grid.GridView).GetMethod("OnRowCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
            Invoke(lines, {row, lines.Columns(column), MouseButtons.Left, 2, Point.Empty})
    End Sub

    <Fact>
    Public Sub Order_SavesTheOrderWithItsLineAndItComesBackOnReopen()
        Clear()
        SavedOrder(5D, 20000D)
        Dim screen = Session.Open("PO")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        ' BaseAmt is 5 × 20000 = 100000, formatted with no decimals.
        Assert.Equal(Vendor & " 100000", list.GetRowCellValue(list.RowCount - 1, "ObjectID") & " " & CDec(list.GetRowCellValue(list.RowCount - 1, "BaseAmt")).ToString("0"))
        ShowLast(screen)
        Dim lines = Session.Find(Of GridView)(screen, "dgbItem")
        ' The line shows the item's own store T9PK and VAT T9P10, with quantity 5 in QtyUM1.
        Assert.Equal(Item & " " & Store & " T9P10 5", lines.GetRowCellValue(0, "ItemID") & " " & lines.GetRowCellValue(0, "StoreID") & " " & lines.GetRowCellValue(0, "VatID") & " " & CDec(lines.GetRowCellValue(0, "QtyUM1")).ToString("0"))
    End Sub

    <Fact>
    Public Sub ReObject_FromASavedOrder_ChangesItsVendorAndThenItsDebtVendor()
        Clear()
        Dim screen = SavedOrder(2D, 1000D)
        ' btnObjID1 opens AP_frmReObject showing the current vendor. Saving T9PV2 there changes
        ' ObjectID only; DebtObjID keeps the first vendor, as the next assert shows.
        OnDialog(Of AP_frmReObject)(Sub(f)
                                        Assert.Equal(Vendor, Session.Find(Of Control)(f, "txtObjectID1").Text)
                                        Session.Enter(f, "slkObjectID2", "T9PV2")
                                        Session.Press(f, "btnSave")
                                    End Sub, Sub() Session.Press(screen, "btnObjID1"))
        Assert.Equal("T9PV2 " & Vendor, OrderField("CONCAT(ObjectID, ' ', DebtObjID)"))
        ' btnObjID2 then changes the debt vendor. The screen's slkDebtObjID box also shows the new
        ' value afterwards.
        OnDialog(Of AP_frmReObject)(Sub(f)
                                        Session.Enter(f, "slkObjectID2", "T9PV2")
                                        Session.Press(f, "btnSave")
                                    End Sub, Sub() Session.Press(screen, "btnObjID2"))
        Assert.Equal("T9PV2 T9PV2", OrderField("CONCAT(ObjectID, ' ', DebtObjID)"))
        Assert.Equal("T9PV2", Session.Find(Of Control)(screen, "slkDebtObjID").Text)
    End Sub

    <Fact>
    Public Sub DevDate_FromASavedOrdersLine_MovesItsDeliveryDate()
        Clear()
        Dim screen = SavedOrder(2D, 1000D)
        Dim taxes = Session.Find(Of GridView)(screen, "dgbTax")
        ' The date dialog is opened from row 0's DevDate cell of the dgbTax grid. The moved date
        ' is then read from PM_tblOrderItem.
        OnDialog(Of AP_frmDevDate)(Sub(f)
                                       Session.Enter(f, "cldDevDate2", Today.AddDays(10))
                                       Session.Press(f, "btnPrint")
                                   End Sub, Sub() DoubleClick(taxes, 0, "DevDate"))
        Assert.Equal({Today.AddDays(10).ToString("yyyy-MM-dd")}, Rows("SELECT DATE_FORMAT(i.DevDate, '%Y-%m-%d') FROM PM_tblOrderItem i JOIN PM_tblOrder o ON o.MRowID = i.MRowID WHERE o.ObjectID = '" & Vendor & "'"))
    End Sub

    <Fact>
    Public Sub DevDate_PastTheSalesOrderLinesDeadlineIsRefused()
        Clear()
        SavedOrder(2D, 1000D)
        ' Inserts a sales order line due in 5 days; the update below links the order's lines to it
        ' through SODRowID.
        Exec("INSERT INTO SM_tblOrderItem (RowID, MRowID, LtdDate) VALUES ('T9PSOD', 'T9PSO', '" & Today.AddDays(5).ToString("yyyy-MM-dd") & "')")
        Exec("UPDATE PM_tblOrderItem i JOIN PM_tblOrder o ON o.MRowID = i.MRowID SET i.SODRowID = 'T9PSOD' WHERE o.ObjectID = '" & Vendor & "'")
        Dim screen = Session.Open("PO")
        ShowLast(screen)
        Dim result As DialogResult
        ' Enters a date 6 days out, past that deadline. The result is read inside work, before
        ' OnDialog cancels the dialog; None means the dialog stayed open.
        OnDialog(Of AP_frmDevDate)(Sub(f)
                                       Session.Enter(f, "cldDevDate2", Today.AddDays(6))
                                       Session.Press(f, "btnPrint")
                                       result = f.DialogResult
                                   End Sub, Sub() DoubleClick(Session.Find(Of GridView)(screen, "dgbTax"), 0, "DevDate"))
        Assert.Equal(DialogResult.None, result)
        ' The stored delivery date stays today's, the date the saved line carried.
        Assert.Equal({Today.ToString("yyyy-MM-dd")}, Rows("SELECT DATE_FORMAT(DevDate, '%Y-%m-%d') FROM PM_tblOrderItem WHERE SODRowID = 'T9PSOD'"))
    End Sub

    <Fact>
    Public Sub DefaultStore_FromTheOrderList_KeepsTheUsersStoreOfAGroupForPO()
        Clear()
        Dim screen = Session.Open("PO")
        OnDialog(Of AP_frmDefaultStore)(Sub(f)
                                            ' The dialog opens preset to transaction PO and the
                                            ' login branch.
                                            Assert.Equal("PO " & JS_BranchID, Session.Find(Of Control)(f, "txtTransID").Text & " " & Session.Find(Of Control)(f, "txtBranchID").Text)
                                            SetGroupStore(f, Store)
                                        End Sub, Sub() PressHeader(screen, "UDS"))
        ' Exactly one default row is expected: user ADMIN, the login branch and store T9PK for
        ' group T9P.
        Assert.Equal({"ADMIN " & JS_BranchID & " " & Store}, Rows("SELECT CONCAT(UserID, ' ', BranchID, ' ', StoreID) FROM AP_tblDefaultStore WHERE TransID = 'PO' AND ItemGrpID = 'T9P'"))
    End Sub

    <Fact>
    Public Sub DevDate_FromASavedRequestsLine_MovesItsDateAndItComesBackOnReopen()
        Clear()
        Dim screen = NewRequest(4D)
        ' The request is saved with the message answered Cancel; the date dialog is then opened
        ' from row 0's DevDate cell.
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        OnDialog(Of AP_frmDevDate)(Sub(f)
                                       Session.Enter(f, "cldDevDate2", Today.AddDays(7))
                                       Session.Press(f, "btnPrint")
                                   End Sub, Sub() DoubleClick(Session.Find(Of GridView)(screen, "dgbItem"), 0, "DevDate"))
        ' Reopening PR and showing its last document checks that the moved date was stored, not
        ' just shown.
        screen = Session.Open("PR")
        ShowLast(screen)
        Dim lines = Session.Find(Of GridView)(screen, "dgbItem")
        Assert.Equal(Item & " 4 " & Today.AddDays(7).ToString("yyyy-MM-dd"), lines.GetRowCellValue(0, "ItemID") & " " & CDec(lines.GetRowCellValue(0, "QtyUM1")).ToString("0") & " " & CDate(lines.GetRowCellValue(0, "DevDate")).ToString("yyyy-MM-dd"))
    End Sub

    <Fact>
    Public Sub DefaultStore_FromARequest_GivesItsLinesTheGroupsStore()
        Clear()
        Dim screen = NewRequest(3D)
        ' The group's default becomes T9PK2. btnDefault then applies it to the request's lines
        ' before the save, so the stored line holds T9PK2 rather than the item's own T9PK.
        OnDialog(Of AP_frmDefaultStore)(Sub(f) SetGroupStore(f, "T9PK2"), Sub() PressHeader(screen, "UDS"))
        Session.Press(screen, "btnDefault")
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal({"T9PK2"}, Rows("SELECT StoreID FROM PM_tblRequestItem WHERE ItemID = '" & Item & "'"))
    End Sub

    ' AP_frmDebtBal as a payment request (DP) opens it for the vendor's debts: its PO button makes the vendor's order typed in a debt
    ' document of the vendor, and the list shows it.
    <Fact>
    Public Sub DebtBal_POButton_PostsTheVendorsSavedOrderAsADebtDocument()
        Clear()
        SavedOrder(3D, 5000D)
        Dim order = OrderField("OrderID")
        Dim screen = Session.Open("DP")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbObjectID", Vendor)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        ' Raises the first tabDetail header button through reflection before btnRef opens
        ' AP_frmDebtBal.
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
        Dim listed As String() = Nothing
        OnDialog(Of AP_frmDebtBal)(Sub(f)
                                       Session.Enter(f, "txtPO", order)
                                       Session.Press(f, "btnPO")
                                       Dim grid = Session.Find(Of GridView)(f, "dgvList")
                                       ' Collects the RefID of each row in the dialog's list after
                                       ' btnPO posts the typed order.
                                       listed = Enumerable.Range(0, grid.RowCount).Select(Function(i) CStr(grid.GetRowCellValue(i, "RefID"))).ToArray()
                                   End Sub, Sub() Session.Press(screen, "btnRef"))
        ' The dialog's list holds only the posted order's OrderID.
        Assert.Equal({order}, listed)
        ' The debt row is tied to the order by DebtID = MRowID and carries TransID PO, the vendor
        ' and the order's memo as InvRemark.
        Assert.Equal({"PO " & Vendor & " Mua thử"}, Rows("SELECT CONCAT(l.TransID, ' ', l.DebtObjID, ' ', l.InvRemark) FROM DM_tblDebtList l JOIN PM_tblOrder o ON o.MRowID = l.DebtID WHERE o.ObjectID = '" & Vendor & "'"))
    End Sub

    ' The print menu's item cards (AP_frmItemCard, IBC.P) of a saved order: the ticked line prints as its item.
    <Fact>
    Public Sub ItemCard_FromASavedOrdersInfoMenu_PrintsTheOrderedItem()
        Clear()
        Dim screen = SavedOrder(5D, 20000D)
        ' The item-card dialog is reached through btnPrint's drop-down item mnuInfo.
        Dim info = Session.Find(Of JS_Button)(screen, "btnPrint").MenuStrip.Items("mnuInfo")
        OnDialog(Of AP_frmItemCard)(Sub(f)
                                        Session.Find(Of GridView)(f, "dgvItem").SelectRow(0)
                                        Session.Enter(f, "cmbReportID", "FRIBCP01")
                                        Session.Press(f, "btnPrint")
                                    End Sub, Sub() info.PerformClick())
        ' The printed text is read from the single FR_frmMaster child of the screen's MDI parent;
        ' Single fails if none or several are open.
        Assert.Contains(Item & " - Hàng mua thử", String.Join(" ", Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single())))
    End Sub
End Class
