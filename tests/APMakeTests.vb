' Drives the MP, MO and MOC production screens through the clicks, menus and dialogs a user
' reaches. It checks both what the dialogs show and what lands in the database. Every test first
' calls Clear, which rebuilds the fixed product, material, norm and sales order and removes any
' plan or order whose memo starts with T9M; Order then seeds a saved order when a test needs one.
' Exec and Rows send plain SQL through the shared JS_SVR, while OnDialog acts on a modal dialog
' from a timer as the call that opened it stays blocked. Plans and orders a test creates must keep
' the T9M memo prefix, or later runs will not remove them.
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP

' AP's screens and checks as MM's plan (MP), order (MO) and material clearing (MOC) screens open them, on a product T9MF
' whose approved norm takes 2 of material T9MM a unit, and a sales order T9M-SO1 of 10 T9MF.
<Collection("Program")>
Public Class APMakeTests
    Private Const Product = "T9MF", Material = "T9MM"

    ''' <summary>
    ''' Runs one statement without a transaction; parameters are cleared first so none left on the
    ''' shared JS_SVR by an earlier call go out with it.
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
    ''' Returns the first column of every result row as text, so each query here selects one column,
    ''' and that column must not be NULL because CStr fails on DBNull.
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
    ''' Lets a test act inside a modal dialog: open blocks in the dialog's message loop, and the
    ''' timer ticks that loop still dispatches find the first visible modal form of type T and run
    ''' work on it once, guarded by seen. If work leaves no DialogResult, the form is cancelled so
    ''' open can return, after iStatus is set to 0 when it is a JS_Form. A failure in work is kept
    ''' and rethrown only after open returns, and the final assert fails when no such dialog ever
    ''' showed.
    ''' </summary>
    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
        Dim failed As Exception = Nothing, seen As Boolean = False
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Modal AndAlso x.Visible)
                                   If f Is Nothing OrElse seen Then Return
                                   seen = True
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                   End Try
                                   If f.DialogResult = DialogResult.None Then
                                       If TypeOf f Is JS_Form Then CType(CObj(f), JS_Form).iStatus = 0
                                       f.DialogResult = DialogResult.Cancel
                                   End If
                               End Sub
        timer.Start()
        open()
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
        Assert.True(seen, GetType(T).Name & " did not open")
    End Sub

    ''' <summary>
    ''' Rebuilds the data every test starts from: product T9MF (iItem 7) and material T9MM (iItem
    ''' 2), both in store T9MK, are upserted, and the store, department T9MD and stage T9MS are
    ''' added only if missing. The norm T9MN1 is replaced with iApp 3 and one material line of 2 a
    ''' unit, and the sales order T9MSO1 with one line T9MSD1 of 10, due in 30 days.
    ''' </summary>
    Private Shared Sub Clear()
        Exec("INSERT INTO CL_tblItemList (ItemID, ItemName1, UMID1, UMID2, Factor1, iItem, StoreID) VALUES ('" & Product & "', 'Thành phẩm thử', 'CAI', 'HOP', 1, 7, 'T9MK'), ('" & Material & "', 'Nguyên liệu thử', 'MET', 'CUON', 1, 2, 'T9MK') ON DUPLICATE KEY UPDATE iItem = VALUES(iItem), StoreID = VALUES(StoreID)")
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1) VALUES ('T9MK', 'Kho sản xuất thử')")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment) VALUES ('T9MD', 'Xưởng thử', 1)")
        Exec("INSERT IGNORE INTO CL_tblPMStage (StageID, StageName1) VALUES ('T9MS', 'Công đoạn thử')")
        ' Norm lines are deleted by their fixed key, then every norm of the product, so only T9MN1
        ' is left for T9MF.
        Exec("DELETE FROM MM_tblNormM WHERE MRowID = 'T9MN1'")
        Exec("DELETE FROM MM_tblNorm WHERE FItemID = '" & Product & "'")
        Exec("INSERT INTO MM_tblNorm (MRowID, FItemID, VerDate1, iApp) VALUES ('T9MN1', '" & Product & "', CURDATE(), 3)")
        Exec("INSERT INTO MM_tblNormM (RowID, MRowID, MItemID, QtyUM1, QtyUM2, iRow) VALUES ('T9MN1M', 'T9MN1', '" & Material & "', 2, 2, 1)")
        Exec("DELETE FROM SM_tblOrderItem WHERE MRowID = 'T9MSO1'")
        Exec("DELETE FROM SM_tblOrder WHERE MRowID = 'T9MSO1'")
        Exec("INSERT INTO SM_tblOrder (MRowID, OrderID, OrderDate, Memo1, iSOType) VALUES ('T9MSO1', 'T9M-SO1', CURDATE(), 'Đơn hàng sản xuất thử', 1)")
        Exec("INSERT INTO SM_tblOrderItem (RowID, MRowID, ItemID, ColorID, SizeID, QtyUM1, QtyUM2, DevDate) VALUES ('T9MSD1', 'T9MSO1', '" & Product & "', '', '', 10, 10, CURDATE() + INTERVAL 30 DAY)")
        ' In each loop the child tables are emptied before their parent because the subquery reads
        ' the parent's memos; deleting the parent first would leave the child rows of T9M plans
        ' and orders with nothing to match.
        For Each t In {"MM_tblMasterR", "MM_tblMaster"}
            Exec("DELETE FROM " & t & " WHERE MRowID IN (SELECT MRowID FROM MM_tblMaster WHERE Memo1 LIKE 'T9M%')")
        Next
        For Each t In {"MM_tblOrderM", "MM_tblOrderF", "MM_tblOrder"}
            Exec("DELETE FROM " & t & " WHERE MRowID IN (SELECT MRowID FROM MM_tblOrder WHERE Memo1 LIKE 'T9M%')")
        Next
        ' All stock entries of both items go, so the issues and receipts that Order writes start
        ' from zero.
        Exec("DELETE FROM IM_tblEntryItem WHERE ItemID IN ('" & Product & "', '" & Material & "')")
        ' The shared item, store and object tables are dropped so they are not kept from before
        ' the rows above.
        JS_dtItem = Nothing : JS_dtStore = Nothing : JS_dtObject = Nothing
    End Sub


    ''' <summary>
    ''' Returns the first row from 0 to RowCount - 1 whose cell, read as text, equals value, or -1
    ''' when none does; later duplicates are ignored.
    ''' </summary>
    Private Shared Function RowOf(grid As GridView, field As String, value As String) As Integer
        Return Enumerable.Range(0, grid.RowCount).Where(Function(i) CStr(grid.GetRowCellValue(i, field)) = value).DefaultIfEmpty(-1).First()
    End Function

    ''' <summary>
    ''' Clicks the custom header button of tabDetail whose Tag equals tag by invoking the control's
    ''' non-public RaiseHeaderButtonClick. Single throws unless exactly one button carries that tag.
    ''' </summary>
    Private Shared Sub HeaderButton(screen As Form, tag As String)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons.Cast(Of Object).Single(Function(b) tag.Equals(CObj(b).Tag))})
    End Sub

    ' A saved document of screen code (MP plan or MO order) with its key mRowID, opened on its document page from the list.
    Private Shared Function OpenDoc(code As String, mRowID As String) As Form
        Dim screen = Session.Open(code)
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        ' A missing key gives -1, which the assert below reports before the page switch could show
        ' some other document.
        list.FocusedRowHandle = RowOf(list, "MRowID", mRowID)
        Assert.True(list.FocusedRowHandle >= 0, mRowID & " is not listed")
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList")
        ' Index 1 is the second page; DoEvents lets the messages queued by the switch run before
        ' the screen is handed back.
        tabs.SelectedTabPageIndex = 1
        Application.DoEvents()
        Return screen
    End Function

    ' An order T9MO1 of 5 T9MF (material: 10 T9MM) as MO saves it, material T9MM issued to it and receivedQty of T9MF received from it.
    Private Shared Sub Order(issuedQty As Decimal, receivedQty As Decimal)
        ' T9MO1 keeps TransID MO, which the PrintListed test relies on to tell it from an OO
        ' order, and its T9M memo lets Clear remove it.
        Exec("INSERT INTO MM_tblOrder (MRowID, OrderID, OrderDate, Memo1, ObjectID, StageID, BranchID, TransID) VALUES ('T9MO1', 'T9M-MO1', CURDATE(), 'T9M lệnh thử', 'T9MD', 'T9MS', '" & JS_BranchID & "', 'MO')")
        ' Both lines carry the same ViewF3ID, built from the product code and two separators; the
        ' 10 of material for 5 products matches the norm's 2 a unit.
        Exec("INSERT INTO MM_tblOrderF (RowID, MRowID, StoreID, FItemID, QtyUM1, QtyUM2, DateTime1, DateTime2, ViewF3ID, iRow) VALUES ('T9MO1F', 'T9MO1', 'T9MK', '" & Product & "', 5, 5, CURDATE(), CURDATE(), '" & Product & "||', 1)")
        Exec("INSERT INTO MM_tblOrderM (RowID, MRowID, StoreID, MItemID, QtyUM1, QtyUM2, ViewF3ID, iRow) VALUES ('T9MO1M', 'T9MO1', 'T9MK', '" & Material & "', 10, 10, '" & Product & "||', 1)")
        ' Both stock entries point back to the order through MOMRowID: T9MI1 with IsInput 0 holds
        ' issuedQty of material, T9MI2 with IsInput 1 holds receivedQty of product, and a call
        ' with 0 and 0 still writes both rows.
        Exec("INSERT INTO IM_tblEntryItem (RowID, MRowID, MOMRowID, ItemID, StoreID, QtyUM1, IsInput) VALUES ('T9MI1', 'T9MIE', 'T9MO1', '" & Material & "', 'T9MK', " & issuedQty & ", 0), ('T9MI2', 'T9MII', 'T9MO1', '" & Product & "', 'T9MK', " & receivedQty & ", 1)")
    End Sub

    Private Shared Function Bar(screen As Form) As Control
        Return Session.Find(Of Control)(screen, "JS_ActionBar1")
    End Function

    ' Right-clicks a line of a grid and picks the item tagged tag, as the user does.
    Private Shared Sub RowMenu(view As GridView, row As Integer, tag As String)
        ' Builds the menu and hit info that a right-click on a cell of row would give, then raises
        ' the view's non-public RaisePopupMenuShowing so the screen's handler fills the menu;
        ' Single throws unless that handler added exactly one item tagged tag.
        Dim menu As New DevExpress.XtraGrid.Menu.GridViewMenu(view)
        Dim hit As New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo With {.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.RowCell, .RowHandle = row}
        Dim e As New PopupMenuShowingEventArgs(DevExpress.XtraGrid.Views.Grid.GridMenuType.Row, menu, hit, Point.Empty)
        GetType(GridView).GetMethod("RaisePopupMenuShowing", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(view, {e})
        e.Menu.Items.Cast(Of DevExpress.Utils.Menu.DXMenuItem).Single(Function(m) tag.Equals(m.Tag)).OnClick()
    End Sub

    ' A new plan on MP with the lines of sales order T9M-SO1, loaded through the tools as the user does.
    Private Shared Function NewPlan() As Form
        ' Opens MP in add mode with a T9M memo, so Clear can find the plan once it is saved.
        Dim screen = Session.Open("MP")
        Session.Press(Bar(screen), "btnAdd")
        Session.Enter(screen, "txtMemo1", "T9M kế hoạch thử")
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        ' The first header button of tabDetail is clicked by index, not by tag as in HeaderButton;
        ' the sales order code is then entered and its button pressed to load the order's lines.
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
        Session.Enter(screen, "txtSOID", "T9M-SO1")
        Session.Press(screen, "btnSOID")
        Return screen
    End Function

    <Fact>
    Public Sub ShowData2_FromAPlanOverItsSalesOrder_ListsTheLineAndThePlanSavesOnlyWithinIt()
        Clear()
        ' IsOverSO is switched on in the sales setup and reread through SetupSM.DataGet. Finally
        ' switches it off and rereads it even when an assert fails, so other tests see it off.
        Exec("UPDATE SM_tblSetup SET IsOverSO = 1") : AP_Shared.SetupSM.DataGet()
        Try
            Dim screen = NewPlan()
            Dim lines = Session.Find(Of GridView)(screen, "dgvItemR")
            ' The loaded line is the sales order's single line: T9MF, 10.
            Assert.Equal({Product, "10"}, {CStr(lines.GetRowCellValue(0, "ItemID")), CDec(lines.GetRowCellValue(0, "QtyUM1")).ToString("0")})
            ' 12 is 2 over the sales order's 10, so saving opens AP_frmShowData2 with sales order
            ' quantity 10 and plan quantity 12 side by side. The dialog gets no result, OnDialog
            ' cancels it, and no plan reaches MM_tblMaster.
            lines.SetRowCellValue(0, "QtyUM1", 12D)
            OnDialog(Of AP_frmShowData2)(Sub(f)
                                             Dim grid = Session.Find(Of GridView)(f, "dgbData")
                                             Assert.Equal({"T9M-SO1", Product, "10", "12"}, {CStr(grid.GetRowCellValue(0, "SOID")), CStr(grid.GetRowCellValue(0, "ItemID")),
                                                          CDec(grid.GetRowCellValue(0, "QtyUM1SO")).ToString("0"), CDec(grid.GetRowCellValue(0, "QtyUM1")).ToString("0")})
                                         End Sub, Sub() Session.Press(Bar(screen), "btnSave"))
            Assert.Empty(Rows("SELECT MasterID FROM MM_tblMaster WHERE Memo1 LIKE 'T9M%'"))
            ' Back at 10, within the sales order, the save goes through: iStatus 1, the plan lists
            ' last on a reopened MP, and its one saved line keeps quantity 10 and the sales order
            ' line T9MSD1 in SODRowID.
            lines.SetRowCellValue(0, "QtyUM1", 10D)
            Using Session.Answer(DialogResult.Cancel)
                Session.Press(Bar(screen), "btnSave")
            End Using
            Assert.Equal(1, CType(screen, JS_Form).iStatus)
            Dim again = Session.Open("MP")
            Dim list = Session.Find(Of GridView)(again, "dgvList")
            Assert.Equal("T9M kế hoạch thử", CStr(list.GetRowCellValue(list.RowCount - 1, "Memo1")))
            ' CAST AS SIGNED drops the decimals, so the stored quantity reads as 10 in the joined
            ' text.
            Assert.Equal({Product & " 10 T9MSD1"}, Rows("SELECT CONCAT(r.ItemID, ' ', CAST(r.QtyUM1 AS SIGNED), ' ', r.SODRowID) FROM MM_tblMasterR r JOIN MM_tblMaster m ON m.MRowID = r.MRowID WHERE m.Memo1 LIKE 'T9M%'"))
        Finally
            Exec("UPDATE SM_tblSetup SET IsOverSO = 0") : AP_Shared.SetupSM.DataGet()
        End Try
    End Sub
    <Fact>
    Public Sub NormStatus_FromAPlanLinesMenu_ShowsTheProductsNormWaitingAndMarksTheLine()
        Clear()
        ' Setting the norm's iApp to 1 is what separates this test from the next, which keeps the
        ' 3 from Clear: here the dialog shows iNorm 1 and the line gets a RowError, there iNorm 2
        ' and an empty RowError.
        Exec("UPDATE MM_tblNorm SET iApp = 1 WHERE MRowID = 'T9MN1'")
        ' A saved plan T9MP1 with one line of 4 T9MF is written directly, without NewPlan.
        Exec("INSERT INTO MM_tblMaster (MRowID, MasterID, MasterDate, Memo1, BranchID) VALUES ('T9MP1', 'T9M-MP1', CURDATE(), 'T9M kế hoạch có sẵn', '" & JS_BranchID & "')")
        Exec("INSERT INTO MM_tblMasterR (RowID, MRowID, ItemID, QtyUM1, DevDate, iRow) VALUES ('T9MP1R', 'T9MP1', '" & Product & "', 4, CURDATE(), 1)")
        Dim screen = OpenDoc("MP", "T9MP1")
        Dim lines = Session.Find(Of GridView)(screen, "dgvItemR")
        OnDialog(Of AP_frmShowData)(Sub(f)
                                        Dim grid = Session.Find(Of GridView)(f, "dgbData")
                                        Assert.Equal({Product, "1"}, {CStr(grid.GetRowCellValue(0, "ItemID")), CStr(grid.GetRowCellValue(0, "iNorm"))})
                                    End Sub, Sub() RowMenu(lines, 0, "MNS"))
        ' The RowError on the line's DataRow is compared as exact text, so any change to that
        ' wording breaks this test.
        Assert.Equal("Đã có định mức, nhưng Chưa duyệt.", lines.GetDataRow(0).RowError)
    End Sub

    <Fact>
    Public Sub NormStatus_FromANewOrdersProductMenu_ShowsTheNormAndTheOrderSavesWithItsMaterials()
        Clear()
        Dim screen = Session.Open("MO")
        Session.Press(Bar(screen), "btnAdd")
        Session.Enter(screen, "cmbObjectID", "T9MD")
        Session.Enter(screen, "cmbStageID", "T9MS")
        Session.Enter(screen, "txtOrderID", "T9M-MO2")
        Session.Enter(screen, "txtMemo1", "T9M lệnh mới")
        Dim products = Session.Find(Of GridView)(screen, "dgvItemF")
        ' BaseView's non-public OnClick is raised on the empty product grid, as a user's click
        ' would be, before row 0 is filled.
        GetType(DevExpress.XtraGrid.Views.Base.BaseView).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(products, {EventArgs.Empty})
        products.SetRowCellValue(0, "FItemID", Product)
        products.SetRowCellValue(0, "QtyUM1", 5D)
        OnDialog(Of AP_frmShowData)(Sub(f)
                                        Dim grid = Session.Find(Of GridView)(f, "dgbData")
                                        Assert.Equal({Product, "2"}, {CStr(grid.GetRowCellValue(0, "ItemID")), CStr(grid.GetRowCellValue(0, "iNorm"))})
                                    End Sub, Sub() RowMenu(products, 0, "MNS"))
        Assert.Equal("", products.GetDataRow(0).RowError)
        ' CalcM derives the materials from the approved norm: 5 T9MF at 2 T9MM a unit gives the 10
        ' checked below.
        HeaderButton(screen, "CalcM")
        Dim materials = Session.Find(Of GridView)(screen, "dgvItemM")
        Assert.Equal({Material, "10"}, {CStr(materials.GetRowCellValue(0, "MItemID")), CDec(materials.GetRowCellValue(0, "QtyUM1")).ToString("0")})
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(Bar(screen), "btnSave")
        End Using
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        Dim list = Session.Find(Of GridView)(Session.Open("MO"), "dgvList")
        Assert.True(RowOf(list, "Memo1", "T9M lệnh mới") >= 0)
        ' Product and material lines are read back as one list through UNION ALL; ORDER BY 1 sorts
        ' the text, so T9MF 5 comes before T9MM 10.
        Assert.Equal({Product & " 5", Material & " 10"}, Rows("SELECT CONCAT(l.ItemID, ' ', CAST(l.QtyUM1 AS SIGNED)) FROM (SELECT f.MRowID, f.FItemID AS ItemID, f.QtyUM1 FROM MM_tblOrderF f UNION ALL SELECT m.MRowID, m.MItemID, m.QtyUM1 FROM MM_tblOrderM m) l JOIN MM_tblOrder o ON o.MRowID = l.MRowID WHERE o.Memo1 = 'T9M lệnh mới' ORDER BY 1"))
    End Sub

    <Fact>
    Public Sub PrintListed_FromMaterialClearingsOrderButton_ListsTheProductionOrdersAndHandsThePickBack()
        Clear()
        ' T9MO2 differs from T9MO1 in its TransID OO, and the dialog below must not list it.
        Order(10D, 2D)
        Exec("INSERT INTO MM_tblOrder (MRowID, OrderID, OrderDate, Memo1, TransID) VALUES ('T9MO2', 'T9M-OO2', CURDATE(), 'T9M gia công thử', 'OO')")
        Dim screen = Session.Open("MOC")
        Dim box = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(screen, "txtMOID")
        ' The first button of txtMOID opens AP_frmPrintListed. After Find, T9M-MO1 is focused, its
        ' memo is checked as PrintName, and btnSave puts its number in the box.
        OnDialog(Of AP_frmPrintListed)(Sub(f)
                                           Session.Press(f, "btnFind")
                                           Dim grid = Session.Find(Of GridView)(f, "dgvList")
                                           Assert.Equal(-1, RowOf(grid, "PrintID", "T9M-OO2"))
                                           grid.FocusedRowHandle = RowOf(grid, "PrintID", "T9M-MO1")
                                           Assert.Equal("T9M lệnh thử", CStr(grid.GetRowCellValue(grid.FocusedRowHandle, "PrintName")))
                                           Session.Press(f, "btnSave")
                                       End Sub, Sub() box.PerformClick(box.Properties.Buttons(0)))
        Assert.Equal("T9M-MO1", box.Text)
    End Sub

    <Fact>
    Public Sub CloseCheck_FromAnOrdersStatusButton_ShowsTheMaterialLeftAndTheOrderStaysOpen()
        Clear()
        ' Order(10, 2) means 10 T9MM issued and 2 of the 5 T9MF received; the 6 expected below
        ' matches the 10 issued less 4, the 2 received units at the norm's 2 a unit.
        Order(10D, 2D)
        Dim screen = OpenDoc("MO", "T9MO1")
        ' The Status button sits on the group control, reached through its non-public
        ' JS_GroupControl1 property, and is clicked before btnCL on the EntryBar is pressed.
        Dim group = CType(screen.GetType().GetProperty("JS_GroupControl1", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), DevExpress.XtraEditors.GroupControl)
        group.PerformCustomButtonClick(group.CustomHeaderButtons.Cast(Of DevExpress.XtraEditors.ButtonPanel.IBaseButton).First(Function(b) "Status".Equals(b.Properties.Tag)))
        Dim left As New List(Of String)
        ' OnDialog handles one dialog, and the check below expects two AP_frmShowData dialogs in a
        ' row, so this timer records and cancels each one as it comes.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Only dialogs still without a result are taken, so one already
                                   ' cancelled but not yet closed is not counted again.
                                   For Each f In Application.OpenForms.OfType(Of AP_frmShowData).Where(Function(x) x.Modal AndAlso x.Visible AndAlso x.DialogResult = DialogResult.None).ToList()
                                       Dim grid = Session.Find(Of GridView)(f, "dgbData")
                                       left.Add(CStr(grid.GetRowCellValue(0, "ItemID")) & " " & CDec(grid.GetRowCellValue(0, "QtyUM1")).ToString("0"))
                                       f.DialogResult = DialogResult.Cancel
                                   Next
                               End Sub
        timer.Start()
        Session.Press(Session.Find(Of AP_EntryBar)(screen, "EntryBar"), "btnCL")
        timer.Dispose()
        Assert.Equal({Material & " 6", Material & " 6"}, left)
        ' iClosed stays 0: showing the material left does not close the order.
        Assert.Equal({"0"}, Rows("SELECT iClosed FROM MM_tblOrder WHERE MRowID = 'T9MO1'"))
    End Sub

    ' The status bar's btniApp sets the order's approval from its log: an order approved in the dialog stays approved; once the
    ' approval is withdrawn there, it is pending, on the screen too, and its approver can approve it again.
    <Fact>
    Public Sub StatusButton_KeepsAnApprovedOrderApprovedAndAWithdrawnOnePendingForItsApprover()
        Clear()
        Order(0D, 0D)
        ' The order starts pending at iApp 1 with no approval log, and the AD_tblApproval row lets
        ' ADMIN approve MO at level 1.
        Exec("UPDATE MM_tblOrder SET iApp = 1 WHERE MRowID = 'T9MO1'")
        Exec("DELETE FROM AP_tblApprovedLog WHERE MRowID = 'T9MO1'")
        Exec("DELETE FROM AD_tblApproval WHERE MRowID = 'T9MOA1'")
        Exec("INSERT INTO AD_tblApproval (MRowID, BranchID, TransID, UserID, iLevel) VALUES ('T9MOA1', '" & JS_BranchID & "', 'MO', 'ADMIN', 1)")
        Dim screen = OpenDoc("MO", "T9MO1")
        Dim group = CType(screen.GetType().GetProperty("JS_GroupControl1", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), DevExpress.XtraEditors.GroupControl)
        group.PerformCustomButtonClick(group.CustomHeaderButtons.Cast(Of DevExpress.XtraEditors.ButtonPanel.IBaseButton).First(Function(b) "Status".Equals(b.Properties.Tag)))
        Dim bar = Session.Find(Of AP_EntryBar)(screen, "EntryBar")
        Dim offered As Boolean = False
        ' decide opens AP_frmApproval from the entry bar and records in offered whether the option
        ' it is about to pick is enabled, index 0 for AP and index 2 for RL. It then picks that
        ' option and confirms with btnPrint.
        Dim decide = Sub(choice As String)
                         OnDialog(Of AP_frmApproval)(Sub(f)
                                                         offered = Session.Find(Of JS_RadioGroup)(f, "optApp").Properties.Items(If(choice = "AP", 0, 2)).Enabled
                                                         Session.Enter(f, "optApp", choice)
                                                         Session.Press(f, "btnPrint")
                                                     End Sub, Sub() Session.Press(bar, "btnApproval"))
                     End Sub
        decide("AP")
        ' After the first approval, btniApp brings the order to iApp 3.
        Session.Press(bar, "btniApp")
        Assert.Equal({"3"}, Rows("SELECT iApp FROM MM_tblOrder WHERE MRowID = 'T9MO1'"))
        ' After the withdrawal with RL, btniApp must raise nothing and brings the order back to 1,
        ' which the screen's non-public cmbiApp shows too; reopening the document still finds
        ' T9MO1.
        decide("RL")
        Assert.True(offered)
        Assert.Null(Session.Thrown(Sub() Session.Press(bar, "btniApp")))
        Assert.Equal({"1"}, Rows("SELECT iApp FROM MM_tblOrder WHERE MRowID = 'T9MO1'"))
        Assert.Equal("1", CType(screen.GetType().GetProperty("cmbiApp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), JS_Combo).Text)
        Assert.Equal("T9MO1", Session.Find(Of Control)(OpenDoc("MO", "T9MO1"), "txtMRowID").Text)
        ' The second AP brings iApp to 3 without btniApp being pressed.
        decide("AP")
        Assert.True(offered)
        Assert.Equal({"3"}, Rows("SELECT iApp FROM MM_tblOrder WHERE MRowID = 'T9MO1'"))
    End Sub

    ' The print menu's item cards (AP_frmItemCard, IBC.M) of an order: the ticked product line prints with the order's number.
    <Fact>
    Public Sub ItemCard_FromAnOrdersInfoMenu_PrintsTheProductWithTheOrdersNumber()
        Clear()
        Order(0D, 0D)
        Dim screen = OpenDoc("MO", "T9MO1")
        ' mnuInfo is an item of btnPrint's drop-down menu; the dialog ticks the first product line
        ' and prints it with report FRIBCM01.
        Dim info = Session.Find(Of JS_Button)(screen, "btnPrint").MenuStrip.Items("mnuInfo")
        OnDialog(Of AP_frmItemCard)(Sub(f)
                                        Session.Find(Of GridView)(f, "dgvItem").SelectRow(0)
                                        Session.Enter(f, "cmbReportID", "FRIBCM01")
                                        Session.Press(f, "btnPrint")
                                    End Sub, Sub() info.PerformClick())
        ' The printed text is read from the one report form among the MDI children and must
        ' contain the card title followed by the order number T9M-MO1.
        Assert.Contains("THẺ HÀNG T9M-MO1", String.Join(" ", Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single())))
    End Sub
End Class
