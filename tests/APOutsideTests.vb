' Drives AP's dialogs through OM's outsourcing requirement and order screens the way a user would,
' then checks both the screens' grids and the database rows behind them. Each test first calls
' Clear to seed reference rows and delete earlier test documents. It then builds a document with
' NewDoc or NewOrder and saves it. Finally it opens an AP dialog through a grid click, a row menu,
' a header button or a menu item. OnDialog arms a timer before the modal dialog opens, runs the
' test's work against the dialog once it is visible, then closes it so the opening call can
' return. Exec and Rows send inline SQL through the shared JS_SVR object, so every test in the
' "Program" collection works on one database state.
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP

' AP's screens as OM's outsourcing documents open them: the requirement OR (OM_frmRequire) and the order OO (OM_frmOrder), entered
' and saved on their screens as the user does.
<Collection("Program")>
Public Class APOutsideTests
    ''' <summary>
    ''' The T9O prefix on these codes is what Clear's deletes and the tests' WHERE clauses match on.
    ''' </summary>
    Private Const Item = "T9OF", Vendor = "T9OV", Store = "T9OK"

    ''' <summary>
    ''' Runs one statement with no parameters on the shared JS_SVR object; values are spliced into
    ''' the SQL text, so the parameter list is cleared before each run.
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
    ''' Returns the first column of each result row as text, in row order; CStr throws on a DBNull,
    ''' so callers select columns that hold values or build them with CONCAT.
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
    ''' A modal dialog blocks open() until it closes, so the work cannot run after open(). A timer
    ''' armed beforehand raises Tick inside the dialog's message loop on the same thread, and that
    ''' handler reaches the form.
    ''' </summary>
    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
        ' An exception from work is kept here rather than left to escape into the message loop; it
        ' is rethrown after open() returns, so the test fails with it.
        Dim failed As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Polls every 100 ms for the first visible form of type T;
                                   ' unlike the purchase tests' version, a visible non-modal T
                                   ' also matches here.
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                   If f Is Nothing Then Return
                                   ' The timer is stopped before work runs, so later ticks during
                                   ' a long work cannot run the handler a second time.
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                   End Try
                                   ' Every JS_Form dialog gets iStatus 1 here, whether or not work
                                   ' already closed it.
                                   If TypeOf f Is JS_Form Then CType(CObj(f), JS_Form).iStatus = 1
                                   ' If work left a modal dialog open with no result, setting
                                   ' DialogResult closes it and ShowDialog returns; without this,
                                   ' open() would never return.
                                   If f.Visible AndAlso f.Modal AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                               End Sub
        timer.Start()
        open()
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    ' A vendor, a product made outside (iItem 7, group T9O) whose norm (waiting for approval) takes 2 m of cloth T9OM a unit, the
    ' stores, stage, VAT and units the screens ask for; the test documents and their lines cleared.
    Private Shared Sub Clear()
        ' INSERT IGNORE keeps existing rows as they are, so seeding can repeat across runs, but a
        ' seeded row changed earlier is not reset.
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsVendor) VALUES ('" & Vendor & "', 'Nhà gia công thử', 1)")
        Exec("INSERT IGNORE INTO CL_tblItemGrp (ItemGrpID, ItemGrpName1) VALUES ('T9O', 'Nhóm gia công thử')")
        ' The product (iItem 7, units CAI and HOP, VAT T9OV0) and the material T9OM (iItem 2, unit
        ' M) both default to store T9OK.
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, ItemGrpID, UMID, UMID1, UMID2, Factor, Factor1, iItem, StoreID, VatID1) VALUES ('" &
             Item & "', 'Áo gia công thử', 'T9O', 'CAI', 'CAI', 'HOP', 1, 1, 7, '" & Store & "', 'T9OV0'), ('T9OM', 'Vải thử', '', 'M', 'M', '', 1, 1, 2, '" & Store & "', '')")
        ' T9OK2 is the store the default-store test assigns; T9OK3 (iStore 2) is the header store
        ' NewOrder enters.
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, iStore) VALUES ('" & Store & "', 'Kho gia công thử', 0), ('T9OK2', 'Kho gia công thử 2', 0), ('T9OK3', 'Kho nhà gia công thử', 2)")
        Exec("INSERT IGNORE INTO CL_tblPMStage (StageID, StageName1) VALUES ('T9OS', 'Công đoạn thử')")
        Exec("INSERT IGNORE INTO CL_tblVatList (VatID, VatName1) VALUES ('T9OV0', 'Không thuế thử')")
        Exec("INSERT IGNORE INTO CL_tblItemUM (UMID, UMName1) VALUES ('CAI', 'Cái'), ('HOP', 'Hộp'), ('M', 'Mét')")
        ' The norm row has iApp 1 and one material line of 2 per unit, so a 40-unit order gives 40
        ' × 2 = 80 of T9OM in the order test.
        Exec("INSERT IGNORE INTO MM_tblNorm (MRowID, FItemID, iApp) VALUES ('T9ON', '" & Item & "', 1)")
        Exec("INSERT IGNORE INTO MM_tblNormM (RowID, MRowID, MItemID, QtyUM1) VALUES ('T9ONM', 'T9ON', 'T9OM', 2)")
        ' The line tables are cleared first because their subquery finds the orders by vendor;
        ' once the headers are deleted, it would match nothing.
        For Each t In {"MM_tblOrderF", "MM_tblOrderM"}
            Exec("DELETE FROM " & t & " WHERE MRowID IN (SELECT MRowID FROM MM_tblOrder WHERE ObjectID = '" & Vendor & "')")
        Next
        Exec("DELETE FROM MM_tblOrder WHERE ObjectID = '" & Vendor & "'")
        ' Also removes, by key, the order that the debt test inserts directly.
        Exec("DELETE FROM MM_tblOrder WHERE MRowID = 'T9OO1'")
        Exec("DELETE FROM MM_tblRequire WHERE ObjectID = '" & Vendor & "'")
        Exec("DELETE FROM MM_tblRequireItem WHERE FItemID = '" & Item & "'")
        Exec("DELETE FROM MM_tmpRequireItem WHERE FItemID = '" & Item & "'")
        Exec("DELETE FROM AP_tblDefaultStore WHERE ItemGrpID = 'T9O'")
        ' The cached lookup tables are reset after seeding, so screens opened next do not start
        ' from lists held from before it.
        JS_dtObject = Nothing : JS_dtItem = Nothing : JS_dtStore = Nothing : JS_dtVat = Nothing : JS_dtUnit = Nothing
    End Sub

    ''' <summary>
    ''' Calls an instance method by name, public or not, to raise protected handlers such as
    ''' OnClick, OnRowCellClick and RaiseHeaderButtonClick. An overloaded name makes GetMethod throw
    ''' AmbiguousMatchException, and an absent name leaves Nothing to invoke.
    ''' </summary>
    Private Shared Sub Invoke(target As Object, method As String, ParamArray args As Object())
        target.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Invoke(target, args)
    End Sub

    ' A new document of the screen (OR, OO) with its header filled and a first line of qty of the product, as the user enters them.
    Private Shared Function NewDoc(code As String, grid As String, qty As Decimal) As Form
        ' Opens the screen by its code and presses Add before entering the vendor, memo and stage
        ' in the header.
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", Vendor)
        Session.Enter(screen, "txtMemo1", "Gia công thử")
        Session.Enter(screen, "cmbStageID", "T9OS")
        Dim lines = Session.Find(Of GridView)(screen, grid)
        ' The grid's click is raised before any cell is set, as a user's click into the lines
        ' would be; then row 0 gets product, store and quantity in that order.
        Invoke(lines, "OnClick", EventArgs.Empty)
        lines.SetRowCellValue(0, "FItemID", Item)
        lines.SetRowCellValue(0, "StoreID", Store)
        lines.SetRowCellValue(0, "QtyUM1", qty)
        Return screen
    End Function

    ' Shows the document page of the screen's current row (its lines loaded), as a double-click on the list does.
    Private Shared Function Lines(screen As Form, grid As String) As GridView
        ' Switches tabList to pageDoc. DoEvents lets the messages queued by the change run before
        ' the grid is read, so it holds the focused document's lines.
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList")
        tabs.SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageDoc")
        Application.DoEvents()
        Return Session.Find(Of GridView)(screen, grid)
    End Function

    ' Saves the document; the mail form that the entry message (iMsg 1) opens after a save is left unsent.
    Private Shared Sub Save(screen As Form)
        ' Using scopes the Cancel answer to this save, so only the message shown during it gets
        ' that answer.
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
    End Sub

    ' A new outsourcing order of qty of the product for the vendor's store, its materials taken from the product's norm (the
    ' materials tab's CalcM button).
    Private Shared Function NewOrder(qty As Decimal) As Form
        ' OO keeps its product lines in dgbItemF, and T9OK3 goes into the header's store box.
        Dim screen = NewDoc("OO", "dgbItemF", qty)
        Session.Enter(screen, "cmbStoreID", "T9OK3")
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        ' Raises the tabDetail header button tagged CalcM. If no button has that tag, nothing is
        ' raised and the materials grid stays unfilled.
        For Each b In tabs.CustomHeaderButtons
            If "CalcM".Equals(b.Tag) Then Invoke(tabs, "RaiseHeaderButtonClick", b)
        Next
        Return screen
    End Function

    ' Right-clicks the line and picks the grid menu's item tagged tag, as the user does.
    Private Shared Sub RowMenu(grid As Welvotro.Libs.JS_GridBand, row As Integer, tag As String)
        ' Builds hit info for a cell of the given row. MenuShowing is then called directly with a
        ' fresh row menu, so the grid adds its own items to it.
        Dim hit As New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo With {.RowHandle = row, .HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.RowCell}
        Dim e As New PopupMenuShowingEventArgs(GridMenuType.Row, New DevExpress.XtraGrid.Menu.GridViewMenu(grid), hit, Point.Empty)
        grid.MenuShowing(e)
        ' Single fails the test if no menu item, or more than one, carries the tag.
        e.Menu.Items.Cast(Of DevExpress.Utils.Menu.DXMenuItem).Single(Function(m) tag.Equals(m.Tag)).OnClick()
    End Sub

    Private Shared Sub HeaderButton(screen As Form, tag As String)
        Dim box = Session.Find(Of DevExpress.XtraEditors.GroupControl)(screen, "grbList")
        ' Clicks the one grbList header button whose Tag equals tag; Single throws if none or
        ' several match.
        box.PerformCustomButtonClick(box.CustomHeaderButtons.Cast(Of DevExpress.XtraEditors.ButtonPanel.IBaseButton).Single(Function(b) tag.Equals(b.Properties.Tag)))
    End Sub

    <Fact>
    Public Sub Require_SavesTheEnteredRequirementAndItComesBackOnReopen()
        Clear()
        Dim screen = NewDoc("OR", "dgbItem", 40D)
        Save(screen)
        ' Single also asserts that exactly one OR requirement exists for the vendor after Clear.
        Dim id = Rows("SELECT RequireID FROM MM_tblRequire WHERE ObjectID = '" & Vendor & "' AND TransID = 'OR'").Single()
        Dim reopened = Session.Open("OR")
        Dim list = Session.Find(Of GridView)(reopened, "dgvList")
        ' Focuses the list row holding the saved RequireID, so Lines loads that document.
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "RequireID")) = id)
        Dim grid = Lines(reopened, "dgbItem")
        ' The "0.##" format turns a stored 40.00 into "40", so a single joined string compares
        ' product, store and quantity.
        Assert.Equal(Item & " " & Store & " 40", grid.GetRowCellValue(0, "FItemID") & " " & grid.GetRowCellValue(0, "StoreID") & " " & CDec(grid.GetRowCellValue(0, "QtyUM1")).ToString("0.##"))
    End Sub

    <Fact>
    Public Sub DevDate_FromARequirementLinesDate_SavesTheNewDeliveryDate()
        Clear()
        Dim screen = NewDoc("OR", "dgbItem", 10D)
        Save(screen)
        Dim grid = Lines(screen, "dgbItem")
        Dim due = Today.AddDays(20)
        ' A double-click (clicks 2) on row 0's DateTime2 cell opens AP_frmDevDate. Work sets
        ' cldDevDate2 and presses btnPrint.
        OnDialog(Of AP_frmDevDate)(Sub(f)
                                       Session.Find(Of DevExpress.XtraEditors.DateEdit)(f, "cldDevDate2").DateTime = due
                                       Session.Press(f, "btnPrint")
                                   End Sub, Sub() Invoke(grid, "OnRowCellClick", 0, grid.Columns("DateTime2"), MouseButtons.Left, 2, Point.Empty))
        ' The new date is checked twice, in the grid cell and in MM_tblRequireItem's stored row.
        Assert.Equal(due, CDate(grid.GetRowCellValue(0, "DateTime2")))
        Assert.Equal({due.ToString("yyyy-MM-dd")}, Rows("SELECT DATE_FORMAT(DateTime2, '%Y-%m-%d') FROM MM_tblRequireItem WHERE FItemID = '" & Item & "'"))
    End Sub

    <Theory>
    <InlineData("OE")>
    <InlineData("OI")>
    <InlineData("OR")>
    Public Sub DefaultStore_FromTheDocumentsHeader_SavesTheGroupsStoreForIt(code As String)
        ' The same check runs for the OE, OI and OR screens; each opens AP_frmDefaultStore from
        ' its list's UDS header button.
        Clear()
        Dim screen = Session.Open(code)
        OnDialog(Of AP_frmDefaultStore)(Sub(f)
                                            Session.Press(f, "btnEdit")
                                            Dim grid = Session.Find(Of GridView)(f, "dgvList")
                                            ' Picks the dialog's one row for group T9O and gives
                                            ' it store T9OK2.
                                            grid.SetRowCellValue(Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "ItemGrpID")) = "T9O"), "StoreID", "T9OK2")
                                            Session.Press(f, "btnSave")
                                        End Sub, Sub() HeaderButton(screen, "UDS"))
        ' Clear deleted the group's defaults, so exactly one row is expected: this screen's
        ' TransID and the current login.
        Assert.Equal({code & " T9OK2"}, Rows("SELECT CONCAT(TransID, ' ', StoreID) FROM AP_tblDefaultStore WHERE ItemGrpID = 'T9O' AND UserID = '" & JS_LoginID & "'"))
    End Sub

    ' AP_frmDebtBal as a payment request's (DP) debt reference opens it for the vendor; its MO button posts the outsourcing order
    ' typed in (PSO_Post "OO", through AP_tblEntryMap's OO row) as a debt document of the vendor.
    <Fact>
    Public Sub DebtBal_MOButton_PostsTheVendorsOutsourcingOrderAsADebtDocument()
        Clear()
        ' Clear does not touch DM_tblDebtList, so debt rows left by an earlier run for this order
        ' are removed here.
        Exec("DELETE FROM DM_tblDebtList WHERE RefID = 'T9OO-1'")
        ' The order is inserted directly, without its screen: MRowID T9OO1 and OrderID T9OO-1. The
        ' asserted debt row carries the first as DebtID and the second as RefID.
        Exec("INSERT INTO MM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID, Memo1) VALUES ('T9OO1', 'T9OO-1', CURDATE(), '" & Vendor & "', '" & JS_BranchID & "', 'OO', 'Gia công thử')")
        Dim screen = Session.Open("DP")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbObjectID", Vendor)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        ' The first tabDetail header button is raised before btnRef is clicked.
        Invoke(tabs, "RaiseHeaderButtonClick", tabs.CustomHeaderButtons(0))
        Dim button = Session.Find(Of Control)(screen, "btnRef")
        OnDialog(Of AP_frmDebtBal)(Sub(f)
                                       Session.Enter(f, "txtMO", "T9OO-1")
                                       Session.Press(f, "btnMO")
                                   End Sub, Sub() Invoke(button, "OnClick", EventArgs.Empty))
        Assert.Equal({"T9OO1 OO " & Vendor}, Rows("SELECT CONCAT(DebtID, ' ', TransID, ' ', DebtObjID) FROM DM_tblDebtList WHERE RefID = 'T9OO-1'"))
    End Sub

    <Fact>
    Public Sub Order_SavesTheOrderWithItsNormsMaterialsAndItComesBackOnReopen()
        Clear()
        Dim screen = NewOrder(40D)
        Save(screen)
        ' Single asserts one OO order for the vendor; its OrderID then picks the list row to
        ' reopen.
        Dim id = Rows("SELECT OrderID FROM MM_tblOrder WHERE ObjectID = '" & Vendor & "' AND TransID = 'OO'").Single()
        Dim reopened = Session.Open("OO")
        Dim list = Session.Find(Of GridView)(reopened, "dgvList")
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "OrderID")) = id)
        Dim products = Lines(reopened, "dgbItemF")
        Assert.Equal(Item & " 40", products.GetRowCellValue(0, "FItemID") & " " & CDec(products.GetRowCellValue(0, "QtyUM1")).ToString("0.##"))
        Dim materials = Session.Find(Of GridView)(reopened, "dgvItemM")
        ' 80 is the 40 ordered units times the norm's 2 of T9OM per unit.
        Assert.Equal("T9OM 80", materials.GetRowCellValue(0, "MItemID") & " " & CDec(materials.GetRowCellValue(0, "QtyUM1")).ToString("0.##"))
    End Sub

    <Fact>
    Public Sub NormStatus_FromAnOrderLinesMenu_ShowsAndMarksTheProductWhoseNormWaitsForApproval()
        Clear()
        Dim screen = NewOrder(10D)
        Save(screen)
        ' RowMenu needs the grid as JS_GridBand.
        Dim products = CType(Lines(screen, "dgbItemF"), Welvotro.Libs.JS_GridBand)
        Dim shown As DataTable = Nothing
        ' The dialog's Data table is kept so it can be checked after OnDialog closes the dialog.
        OnDialog(Of AP_frmShowData)(Sub(f) shown = f.Data, Sub() RowMenu(products, 0, "MNS"))
        ' iNorm 1 is the status shown for the product, whose seeded norm has iApp 1.
        Assert.Equal(Item & " 1", shown.Rows(0)("ItemID") & " " & shown.Rows(0)("iNorm"))
        ' The same status is also left on the product line as that row's RowError text.
        Assert.Equal("Đã có định mức, nhưng Chưa duyệt.", products.GetDataRow(0).RowError)
    End Sub

    <Fact>
    Public Sub DevDate_FromAnOrderLinesDate_SavesTheNewDeadline()
        Clear()
        Dim screen = NewOrder(10D)
        Save(screen)
        Dim grid = Lines(screen, "dgbItemF")
        Dim due = Today.AddDays(9)
        OnDialog(Of AP_frmDevDate)(Sub(f)
                                       Session.Find(Of DevExpress.XtraEditors.DateEdit)(f, "cldDevDate2").DateTime = due
                                       Session.Press(f, "btnPrint")
                                   End Sub, Sub() Invoke(grid, "OnRowCellClick", 0, grid.Columns("DateTime2"), MouseButtons.Left, 2, Point.Empty))
        Assert.Equal(due, CDate(grid.GetRowCellValue(0, "DateTime2")))
        ' The line is found through its header's vendor, because MM_tblOrderF has no vendor column
        ' of its own.
        Assert.Equal({due.ToString("yyyy-MM-dd")}, Rows("SELECT DATE_FORMAT(f.DateTime2, '%Y-%m-%d') FROM MM_tblOrderF f JOIN MM_tblOrder o ON o.MRowID = f.MRowID WHERE o.ObjectID = '" & Vendor & "'"))
    End Sub

    ' The print menu's item cards (AP_frmItemCard, IBC.O) of a saved outsourcing order: the ticked line prints as its product.
    <Fact>
    Public Sub ItemCard_FromASavedOrdersInfoMenu_PrintsTheOrderedProduct()
        Clear()
        Dim screen = NewOrder(40D)
        Save(screen)
        ' The item-card dialog is reached through btnPrint's drop-down item mnuInfo.
        Dim info = Session.Find(Of JS_Button)(screen, "btnPrint").MenuStrip.Items("mnuInfo")
        OnDialog(Of AP_frmItemCard)(Sub(f)
                                        Session.Find(Of GridView)(f, "dgvItem").SelectRow(0)
                                        Session.Enter(f, "cmbReportID", "FRIBCO01")
                                        Session.Press(f, "btnPrint")
                                    End Sub, Sub() info.PerformClick())
        ' The printed text is read from the single FR_frmMaster child of the screen's MDI parent;
        ' Single fails if none or several are open.
        Assert.Contains(Item & " - Áo gia công thử", String.Join(" ", Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single())))
    End Sub
End Class
