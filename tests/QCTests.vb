' Drives the QC screens the way a user would: it opens a screen by code through Session, presses
' buttons, enters values and then checks the grids, the saved database rows, the print preview and
' the exported pivot workbooks. Exec and Rows send raw SQL through the shared JS_SVR object.
' Parents and Slip seed fixed rows whose keys start with Q9, and OnDialog drives modal pickers
' from a timer while the call that opened them is still blocked. Every test uses the same
' database, so each seed either uses INSERT IGNORE or deletes and re-inserts, which lets a rerun
' start from known rows.
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' The xUnit collection attribute groups these tests with the other classes in "Program", so they
''' do not run in parallel with them on the shared database and forms.
''' </summary>
<Collection("Program")>
Public Class QCTests

    ''' <summary>
    ''' Each call sets the command type and text again and clears the parameters on the shared
    ''' JS_SVR, so nothing left over from an earlier query carries into this statement.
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
    ''' Turns each result row into one string, with the values joined by single spaces. For example,
    ''' a row holding ItemID Q9I1 and the decimal 100.0000 becomes "Q9I1 100.0000". The invariant
    ''' culture keeps the decimal point as "." whatever the machine's locale, and decimals keep the
    ''' scale the database returns, which is why the assertions expect four places.
    ''' </summary>
    Private Shared Function Rows(sql As String) As String()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Return .ReturnDataTable().Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray.Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)))).ToArray()
        End With
    End Function

    ''' <summary>
    ''' Does a linear scan over row handles 0 to RowCount - 1 and compares each cell as a string. It
    ''' returns -1 when no row matches, and ErrorAfterDelete relies on that value to mean "not
    ''' listed".
    ''' </summary>
    Private Shared Function RowOf(grid As GridView, field As String, key As String) As Integer
        For i = 0 To grid.RowCount - 1
            If CStr(grid.GetRowCellValue(i, field)) = key Then Return i
        Next
        Return -1
    End Function

    ''' <summary>Does the work on the modal dialog of type T that open shows, as the user would, before it closes.</summary>
    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
        ' The work runs inside the timer's Tick while open() is blocked in the dialog's modal
        ' loop, so an exception cannot reach the test from there. It is caught, kept in failed and
        ' rethrown once open() returns.
        Dim failed As Exception = Nothing
        ' Tick is handled on the UI thread. The modal dialog's own message loop keeps pumping
        ' messages, so the timer keeps firing while open() blocks. It polls every 100 ms.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Until the dialog is shown, no modal form of type T exists, so
                                   ' the tick returns and the timer tries again on the next tick.
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Modal)
                                   If f Is Nothing Then Return
                                   ' The timer is stopped before work runs, because work pumps
                                   ' messages itself and a second tick could otherwise run work
                                   ' again on the same dialog.
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                   End Try
                                   ' If work did not close the dialog, for example because an
                                   ' assertion threw partway through, setting DialogResult ends
                                   ' the modal loop. Without this, open() would never return and
                                   ' the test would hang.
                                   If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                               End Sub
        timer.Start()
        ' open must show the dialog modally and return only after it closes. The work happens in
        ' between.
        open()
        timer.Dispose()
        ' Rethrowing after open() returns makes a failed assertion inside the dialog fail the test
        ' itself.
        If failed IsNot Nothing Then Throw failed
    End Sub

    ''' <summary>The catalog rows and a sales order of two items that a slip checks.</summary>
    Private Shared Sub Parents()
        ' INSERT IGNORE leaves any existing catalog row with the same key as it is, so calling
        ' Parents repeatedly is harmless.
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID1) VALUES ('Q9I1', 'Áo thử', 'Cái'), ('Q9I2', 'Quần thử', 'Cái')")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsCustomer) VALUES ('Q9O', 'Khách kiểm', 1)")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsEmployee) VALUES ('Q9S', 'Nhân viên kiểm', 1)")
        Exec("INSERT IGNORE INTO QC_tblQCMode (QCModeID, QCModeName1) VALUES ('Q9M', 'Kiểm thành phẩm')")
        Exec("INSERT IGNORE INTO QC_tblStandard (StandardID, StandardName1) VALUES ('Q9T', 'Tiêu chuẩn may')")
        Exec("INSERT IGNORE INTO QC_tblErrorList (ErrorID, ErrorName1) VALUES ('Q9E', 'Đứt chỉ')")
        ' The order lines are deleted before the header, and both are then re-inserted, so the
        ' quantities are always back at 100 and 40 when a test starts.
        Exec("DELETE FROM SM_tblOrderItem WHERE MRowID = 'Q9SO'")
        Exec("DELETE FROM SM_tblOrder WHERE MRowID = 'Q9SO'")
        ' The order is dated today and carries the session's JS_BranchID.
        Exec("INSERT INTO SM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID) VALUES ('Q9SO', 'Q9-DH1', CURDATE(), 'Q9O', '" & JS_BranchID & "')")
        ' Two lines in iRow order: Q9I1 with color D, size M and quantity 100, then Q9I2 with
        ' color X, size L and quantity 40.
        Exec("INSERT INTO SM_tblOrderItem (RowID, MRowID, ItemID, ColorID, SizeID, QtyUM1, iRow) VALUES ('Q9SO1', 'Q9SO', 'Q9I1', 'D', 'M', 100, 1), ('Q9SO2', 'Q9SO', 'Q9I2', 'X', 'L', 40, 2)")
    End Sub

    ''' <summary>
    ''' Builds a slip by picking one item of order Q9-DH1 in the picker, enters its check counts and
    ''' a defect, then follows the saved slip into the database, the print temp table, the preview
    ''' and the reopened list.
    ''' </summary>
    <Fact>
    Public Sub Check_TakesTheOrdersItemsAndSavesTheDefectsFound()
        Parents()
        Dim screen = Session.Open("QC")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbTransRS", "SO")
        Session.Enter(screen, "cmbObjectID", "Q9O")
        Session.Enter(screen, "cmbStaffID", "Q9S")
        Session.Enter(screen, "cmbQCmodeID", "Q9M")
        Session.Enter(screen, "cmbStandardID", "Q9T")
        Session.Enter(screen, "txtMemo1", "Kiểm đơn hàng")
        Dim box = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(screen, "txtEntryID")
        ' Inside the picker, the test selects the order row, uses btnGrid to load its items (two
        ' are expected), selects only Q9I1 and uses btnPivot to bring it into the slip.
        OnDialog(Of Welvotro.QC.QC_frmCheckGSO)(Sub(f)
                                                    Dim list = Session.Find(Of GridView)(f, "dgvList")
                                                    list.SelectRow(RowOf(list, "OrderID", "Q9-DH1"))
                                                    Session.Press(f, "btnGrid")
                                                    Dim items = Session.Find(Of GridView)(f, "dgvItem")
                                                    Assert.Equal(2, items.RowCount)
                                                    items.SelectRow(RowOf(items, "ItemID", "Q9I1"))
                                                    Session.Press(f, "btnPivot")
                                                End Sub, Sub() box.PerformClick(box.Properties.Buttons(0)))
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        ' Only Q9I1 was selected, so only one line arrives, carrying the order quantity of 100 as
        ' QtyUM1RS.
        Assert.Equal(1, lines.RowCount)
        Assert.Equal(100D, CDec(lines.GetRowCellValue(0, "QtyUM1RS")))
        lines.SetRowCellValue(0, "QtyUM1CK", 20D)
        lines.SetRowCellValue(0, "QtyUM1ER", 5D)
        ' The expected 75 equals 100 received minus 20 checked minus 5 failed.
        Assert.Equal(75D, CDec(lines.GetRowCellValue(0, "QtyUM1PS")))
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        ' RaiseHeaderButtonClick is non-public, so it is invoked through reflection. It is passed
        ' the single custom header button whose Tag is "Detail", as a click on that button would
        ' do. After this, dgvDetail is expected to hold one row.
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons.Cast(Of Object).Single(Function(b) "Detail".Equals(CObj(b).Tag))})
        Dim defects = Session.Find(Of GridView)(screen, "dgvDetail")
        Assert.Equal(1, defects.RowCount)
        ' Only the defect code is set here. The database is then expected to hold a count of 5,
        ' the same as the line's QtyUM1ER.
        defects.SetRowCellValue(0, "ErrorID", "Q9E")
        Session.Press(screen, "btnSave")
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        Dim number = Session.Find(Of Control)(screen, "txtCheckID").Text
        Assert.StartsWith("QC", number)
        ' SOMRowID Q9SO in the saved line ties the checked item back to the header of the sales
        ' order it came from.
        Assert.Equal({"Q9I1 D M 100.0000 20.0000 5.0000 75.0000 Q9SO"}, Rows("SELECT i.ItemID, i.ColorID, i.SizeID, i.QtyUM1RS, i.QtyUM1CK, i.QtyUM1ER, i.QtyUM1PS, i.SOMRowID FROM QC_tblCheckItem i JOIN QC_tblCheck c ON c.MRowID = i.MRowID WHERE c.CheckID = '" & number & "'"))
        Assert.Equal({"Q9E 5.0000"}, Rows("SELECT d.ErrorID, d.iErrorCK FROM QC_tblCheckDetail d JOIN QC_tblCheck c ON c.MRowID = d.MRowID WHERE c.CheckID = '" & number & "'"))
        Session.Press(screen, "btnPrint")
        ' The print step fills a temp table whose name is built from JS_OutputName. The backticks
        ' quote that name for the SQL server.
        Assert.Equal({"Q9I1 Q9E 5.0000"}, Rows("SELECT ItemID, ErrorID, iErrorCK FROM `z" & JS_OutputName & "_QC_tmpCheck`"))
        ' Single fails the test if printing left no preview window or more than one among the MDI
        ' children.
        Dim preview = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single()
        Assert.Equal("QC", preview.ParaFR.ReportID)
        Assert.Contains(Session.Printed(preview), Function(l) l.StartsWith(number & " Q9I1 Áo thử ") AndAlso l.Contains(" Q9E Đứt chỉ "))
        Dim list2 = Session.Find(Of GridView)(Session.Open("QC"), "dgvList")
        ' A freshly opened QC screen must list the saved slip with its failed count of 5.
        Assert.Equal(5D, CDec(list2.GetRowCellValue(RowOf(list2, "CheckID", number), "QtyUM1ER")))
    End Sub

    ''' <summary>
    ''' Each data row gives the screen code, its table, the ID and name boxes and columns, and extra
    ''' "control=value" pairs separated by semicolons for screens that need more fields.
    ''' </summary>
    <Theory>
    <InlineData("QCA", "QC_tblErrorLevel", "txtErrorLevelID", "txtErrorLevelName1", "ErrorLevelID", "ErrorLevelName1", "")>
    <InlineData("QCB", "QC_tblErrorGrp", "txtErrorGrpID", "txtErrorGrpName1", "ErrorGrpID", "ErrorGrpName1", "")>
    <InlineData("QCC", "QC_tblQCMode", "txtQCModeID", "txtQCModeName1", "QCModeID", "QCModeName1", "chkIsErrRatio=True")>
    <InlineData("QCE", "QC_tblErrorList", "txtErrorID", "txtErrorName1", "ErrorID", "ErrorName1", "cmbErrorGrpID=Q9G;cmbErrorLevelID=Q9L")>
    Public Sub Catalog_SavesACodeListsItOnReopenAndPrintsTheList(code As String, table As String, idBox As String, nameBox As String, idField As String, nameField As String, more As String)
        ' The group Q9G and level Q9L must exist before the QCE row can refer to them.
        Exec("INSERT IGNORE INTO QC_tblErrorGrp (ErrorGrpID, ErrorGrpName1) VALUES ('Q9G', 'Nhóm may')")
        Exec("INSERT IGNORE INTO QC_tblErrorLevel (ErrorLevelID, ErrorLevelName1) VALUES ('Q9L', 'Lỗi nặng')")
        Dim key = "Q9" & code
        ' An earlier run's row with the same key is removed first, so adding it again does not
        ' clash.
        Exec("DELETE FROM " & table & " WHERE " & idField & " = '" & key & "'")
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, idBox, key)
        Session.Enter(screen, nameBox, "Tên " & code)
        ' An empty string yields no pairs because of RemoveEmptyEntries. A control whose name
        ' starts with "chk" gets a Boolean, so "chkIsErrRatio=True" enters True. Every other value
        ' is entered as text.
        For Each pair In more.Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
            Dim kv = pair.Split("="c)
            Session.Enter(screen, kv(0), If(kv(0).StartsWith("chk"), CObj(CBool(kv(1))), kv(1)))
        Next
        Session.Press(screen, "btnSave")
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        ' The screen is reopened so that the grid reads what was saved, not what is still in
        ' memory.
        screen = Session.Open(code)
        Dim grid = Session.Find(Of GridView)(screen, "dgvView")
        Assert.Equal("Tên " & code, grid.GetRowCellValue(RowOf(grid, idField, key), nameField))
        Session.Press(screen, "btnPrint")
        ' The printed line must begin with the key and then the name, for example "Q9QCA Tên QCA".
        Assert.Contains(Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single()), Function(l) l.StartsWith(key & " Tên " & code))
    End Sub

    <Fact>
    Public Sub Standard_SavesItsLinesAndBringsThemBackOnReopen()
        ' The detail rows are deleted before their standard header.
        Exec("DELETE FROM QC_tblStandardDetail WHERE StandardID = 'Q9T2'")
        Exec("DELETE FROM QC_tblStandard WHERE StandardID = 'Q9T2'")
        Dim screen = Session.Open("QCS")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtStandardID", "Q9T2")
        Session.Enter(screen, "txtStandardName1", "Tiêu chuẩn vải")
        Dim lines = Session.Find(Of GridView)(screen, "dgvDetail")
        ' Control.OnClick is protected, so it is invoked through reflection on the first
        ' DataGridView inside dgcDetail. The cells set next are in row 0, so the test relies on
        ' this click having given dgvDetail a row.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Session.Find(Of Control)(screen, "dgcDetail").Controls.OfType(Of DataGridView).First(), {EventArgs.Empty})
        lines.SetRowCellValue(0, "Target", "Độ bền màu")
        lines.SetRowCellValue(0, "Method", "So màu")
        lines.SetRowCellValue(0, "Standard", "Cấp 4")
        ' Margin is entered as the text "0.5", while SamplePer below is entered as a decimal.
        lines.SetRowCellValue(0, "Margin", "0.5")
        lines.SetRowCellValue(0, "Frequency", "Mỗi lô")
        lines.SetRowCellValue(0, "SamplePer", 10D)
        Session.Press(screen, "btnSave")
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        screen = Session.Open("QCS")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        ' The row is focused and tab 1 is shown. DoEvents lets the queued UI work run so that
        ' dgvDetail is filled before it is read.
        list.FocusedRowHandle = RowOf(list, "StandardID", "Q9T2")
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList").SelectedTabPageIndex = 1
        Application.DoEvents()
        lines = Session.Find(Of GridView)(screen, "dgvDetail")
        Assert.Equal(1, lines.RowCount)
        Assert.Equal("Cấp 4", lines.GetRowCellValue(0, "Standard"))
        Session.Press(screen, "btnPrint")
        ' The printed line lists the header and detail fields in this order, with a space between
        ' each.
        Assert.Contains(Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single()), Function(l) l.StartsWith("Q9T2 Tiêu chuẩn vải Độ bền màu So màu Cấp 4 0.5 Mỗi lô "))
    End Sub

    Private Shared Function SheetText(file As String) As String
        ' ZipFile is reached through reflection and zip is typed Object, so GetEntry and Dispose
        ' are late-bound calls. Only the raw XML of sheet1 is read, and callers search it as plain
        ' text.
        Dim zip As Object = Reflection.Assembly.Load("System.IO.Compression.FileSystem, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089").GetType("System.IO.Compression.ZipFile").GetMethod("OpenRead").Invoke(Nothing, {file})
        Using data As New IO.StreamReader(CType(zip.GetEntry("xl/worksheets/sheet1.xml").Open(), IO.Stream))
            SheetText = data.ReadToEnd()
        End Using
        ' The zip is disposed only after the reader over its entry stream has closed.
        zip.Dispose()
    End Function

    ''' <summary>A saved slip of this branch, today: item Q9I2, 10 of 50 sampled, 3 failed on defect Q9E.</summary>
    Private Shared Sub Slip(id As String)
        ' Parents runs first so that the customer, staff member, item and defect the slip refers
        ' to all exist.
        Parents()
        ' The multi-table DELETE with LEFT JOINs removes the header together with whatever item
        ' and defect rows it has, even when it has none.
        Exec("DELETE d, i, c FROM QC_tblCheck c LEFT JOIN QC_tblCheckItem i ON i.MRowID = c.MRowID LEFT JOIN QC_tblCheckDetail d ON d.MRowID = c.MRowID WHERE c.MRowID = '" & id & "'")
        Exec("INSERT INTO QC_tblCheck (MRowID, CheckID, CheckDate, TransRS, ObjectID, StaffID, BranchID) VALUES ('" & id & "', '" & id & "', CURDATE(), 'SO', 'Q9O', 'Q9S', '" & JS_BranchID & "')")
        ' Of 50 received, 10 were checked, 3 failed and 7 passed.
        Exec("INSERT INTO QC_tblCheckItem (MRowID, RowID, ViewI3ID, ItemID, QtyUM1RS, QtyUM1CK, QtyUM1ER, QtyUM1OK) VALUES ('" & id & "', 'L1', 'Q9I2||', 'Q9I2', 50, 10, 3, 7)")
        ' PRowID L1 ties this defect row to the item row whose RowID is L1.
        Exec("INSERT INTO QC_tblCheckDetail (MRowID, PRowID, ErrorID, iErrorCK) VALUES ('" & id & "', 'L1', 'Q9E', 3)")
    End Sub

    ''' <summary>
    ''' For QC51, the grid should show defect Q9E with 3 failed. For QC52, it should show item Q9I2
    ''' with ErrRatio 30, which is 3 failed out of 10 checked, times 100.
    ''' </summary>
    <Theory>
    <InlineData("QC51", "QC_rptError", "ErrorID", "Q9E", "iErrorCK", 3)>
    <InlineData("QC52", "QC_rptItem", "ItemID", "Q9I2", "ErrRatio", 30)>
    Public Sub Report_ShowsTheSlipsOnTheGridInThePivotAndInPrint(code As String, name As String, keyField As String, key As String, field As String, value As Integer)
        Slip("Q9-R1")
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgvView")
        Assert.Equal(CDec(value), CDec(grid.GetRowCellValue(RowOf(grid, keyField, key), field)))
        ' The pivot export is expected in the temp folder under the report name. It is deleted
        ' first so that a file left by an earlier run cannot satisfy the check. File.Delete does
        ' not throw when the file is absent.
        Dim pivot = IO.Path.Combine(IO.Path.GetTempPath(), name & ".xlsx")
        IO.File.Delete(pivot)
        Session.Press(screen, "btnPivot")
        Assert.Contains(key, SheetText(pivot))
        Session.Press(screen, "btnPrint")
        ' The spaces around the key make it match a whole field, so " Q9E " does not match inside
        ' Q9EX.
        Assert.Contains(Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single()), Function(l) l.Contains(" " & key & " "))
    End Sub

    ''' <summary>A new slip on its screen, its lines taken from sales order Q9-DH1 by the order's number.</summary>
    Private Shared Function OnOrder() As JS_Form
        ' No customer is entered here. Filling txtEntryID with the order number and invoking the
        ' protected OnClick of btnEntryID loads every line of that order without the picker, and
        ' the refusal test checks that the customer came along with them.
        Parents()
        Dim screen = CType(Session.Open("QC"), JS_Form)
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbTransRS", "SO")
        Session.Enter(screen, "cmbStaffID", "Q9S")
        Session.Enter(screen, "cmbQCmodeID", "Q9M")
        Session.Enter(screen, "cmbStandardID", "Q9T")
        Session.Enter(screen, "txtMemo1", "Kiểm theo số đơn")
        Session.Enter(screen, "txtEntryID", "Q9-DH1")
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Session.Find(Of Control)(screen, "btnEntryID"), {EventArgs.Empty})
        Return screen
    End Function

    ' Two slips saved one after the other: the second takes the number after the first's.
    <Fact>
    Public Sub Check_ASecondSlipTakesTheNextNumber()
        ' Each pass builds a new slip from the order and checks 10 units on every line, so that it
        ' can save.
        Dim numbers As New List(Of String)
        For i = 1 To 2
            Dim screen = OnOrder()
            Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
            For r = 0 To lines.RowCount - 1
                lines.SetRowCellValue(r, "QtyUM1CK", 10D)
            Next
            Session.Press(screen, "btnSave")
            Assert.Equal(1, CInt(screen.iStatus))
            numbers.Add(Session.Find(Of Control)(screen, "txtCheckID").Text)
        Next
        ' Compares the last "-"-separated part of each number as an integer. If the first ends in
        ' 0041, the second must end in a part worth 42.
        Assert.Equal(CInt(numbers(0).Split("-"c).Last()) + 1, CInt(numbers(1).Split("-"c).Last()))
    End Sub

    <Fact>
    Public Sub Check_RefusesSamplesBeyondTheLotAndFailuresBeyondTheirDefects()
        Dim screen = OnOrder()
        Assert.Equal("Q9O", Session.Find(Of Control)(screen, "cmbObjectID").Text)
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        Assert.Equal(2, lines.RowCount)
        lines.SetRowCellValue(0, "QtyUM1CK", 120D)
        lines.SetRowCellValue(1, "QtyUM1CK", 10D)
        Session.Press(screen, "btnSave")
        Assert.Equal(2, CInt(screen.iStatus))
        Assert.True(CType(lines.GetDataRow(0), DataRow).HasErrors)
        ' Now 20 are checked and 4 failed, while the defect line below counts only 3.
        lines.SetRowCellValue(0, "QtyUM1CK", 20D)
        lines.SetRowCellValue(0, "QtyUM1ER", 4D)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons.Cast(Of Object).Single(Function(b) "Detail".Equals(CObj(b).Tag))})
        Dim defects = Session.Find(Of GridView)(screen, "dgvDetail")
        defects.SetRowCellValue(0, "ErrorID", "Q9E")
        defects.SetRowCellValue(0, "iErrorCK", 3D)
        ' Even with Yes supplied to any question during this save, a defect count of 3 against 4
        ' failures still leaves the slip unsaved.
        Using Session.Answer(DialogResult.Yes)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal(2, CInt(screen.iStatus))
        ' Once the defect count equals the 4 failures, the save goes through.
        defects.SetRowCellValue(0, "iErrorCK", 4D)
        Session.Press(screen, "btnSave")
        Assert.Equal(1, CInt(screen.iStatus))
        Dim number = Session.Find(Of Control)(screen, "txtCheckID").Text
        ' Line Q9I2 had no failures entered and is saved with 0.0000.
        Assert.Equal({"Q9I1 20.0000 4.0000", "Q9I2 10.0000 0.0000"}, Rows("SELECT i.ItemID, i.QtyUM1CK, i.QtyUM1ER FROM QC_tblCheckItem i JOIN QC_tblCheck c ON c.MRowID = i.MRowID WHERE c.CheckID = '" & number & "' ORDER BY i.iRow"))
    End Sub

    ''' <summary>Deletes the defect code under the grid's cursor; says whether it is still listed.</summary>
    Private Shared Function ErrorAfterDelete(errorID As String) As Boolean
        ' The Yes answer stays in effect across the open, the delete and the reopen, so any
        ' confirmation asked during the delete is answered. The grid is read from a freshly opened
        ' screen, so the result reflects what was saved.
        Using Session.Answer(DialogResult.Yes)
            Dim screen = Session.Open("QCE")
            Dim grid = Session.Find(Of GridView)(screen, "dgvView")
            grid.FocusedRowHandle = RowOf(grid, "ErrorID", errorID)
            Session.Press(screen, "btnDel")
            Return RowOf(Session.Find(Of GridView)(Session.Open("QCE"), "dgvView"), "ErrorID", errorID) >= 0
        End Using
    End Function

    <Fact>
    Public Sub ErrorList_DeletesACodeButNotOneASlipFound()
        ' Slip Q9-R2 uses defect Q9E, while Q9EX is added unused.
        Slip("Q9-R2")
        Exec("INSERT IGNORE INTO QC_tblErrorList (ErrorID, ErrorName1) VALUES ('Q9EX', 'Lỗi bỏ')")
        ' The unused code disappears, but the code a slip found stays listed.
        Assert.False(ErrorAfterDelete("Q9EX"))
        Assert.True(ErrorAfterDelete("Q9E"))
    End Sub

    <Fact>
    Public Sub ErrorList_ImportsTheWorkbooksCodes()
        Exec("DELETE FROM QC_tblErrorList WHERE ErrorID = 'Q9EI'")
        Dim screen = Session.Open("QCE")
        ' btnTool sits inside JS_FindBar1, and its menu item btnExcel starts the import.
        Dim tool = Session.Find(Of JS_Button)(Session.Find(Of JS_FindBar)(screen, "JS_FindBar1"), "btnTool")
        CatalogTests.Import(CatalogTests.Workbook("QC_tmpErrorList", {"ErrorID", "ErrorName1", "ErrorGrpID"}, {"Q9EI", "Lỗi nhập", "Q9G"}),
                            Sub() tool.MenuStrip.Items("btnExcel").PerformClick())
        Dim grid = Session.Find(Of GridView)(screen, "dgvView")
        Assert.Equal("Lỗi nhập", grid.GetRowCellValue(RowOf(grid, "ErrorID", "Q9EI"), "ErrorName1"))
        ' The group column from the workbook is saved along with the code and name.
        Assert.Equal({"Q9G"}, Rows("SELECT ErrorGrpID FROM QC_tblErrorList WHERE ErrorID = 'Q9EI'"))
    End Sub

    <Fact>
    Public Sub Check_CopiesASlipWithItsItemsAndDefectsAndDeletesTheCopy()
        Slip("Q9-C1")
        Dim screen = Session.Open("QC")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        ' Focusing the slip and showing tab 1, then letting DoEvents run, loads the slip before it
        ' is copied.
        list.FocusedRowHandle = RowOf(list, "CheckID", "Q9-C1")
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList").SelectedTabPageIndex = 1
        Application.DoEvents()
        ' mnuCopy on btnAdd's menu starts a new slip from the loaded one.
        Session.Find(Of JS_Button)(screen, "btnAdd").MenuStrip.Items("mnuCopy").PerformClick()
        Session.Enter(screen, "cmbQCmodeID", "Q9M")
        Session.Enter(screen, "cmbStandardID", "Q9T")
        Session.Enter(screen, "txtMemo1", "Bản sao")
        Session.Press(screen, "btnSave")
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        Dim number = Session.Find(Of Control)(screen, "txtCheckID").Text
        Assert.NotEqual("Q9-C1", number)
        ' The joins require the copied defect's PRowID to match the copied item's RowID, so the
        ' copy must keep each defect tied to its line.
        Assert.Equal({"Q9I2 10.0000 3.0000 Q9E 3.0000"}, Rows("SELECT i.ItemID, i.QtyUM1CK, i.QtyUM1ER, d.ErrorID, d.iErrorCK FROM QC_tblCheck c JOIN QC_tblCheckItem i ON i.MRowID = c.MRowID " &
                                                            "JOIN QC_tblCheckDetail d ON d.MRowID = c.MRowID AND d.PRowID = i.RowID WHERE c.CheckID = '" & number & "'"))
        Using Session.Answer(DialogResult.Yes)
            Session.Press(screen, "btnDel")
        End Using
        ' The second count covers the whole item table: any item row with a non-empty MRowID and
        ' no header, from this test or an earlier one, makes the assertion fail.
        Assert.Equal({"0 0"}, Rows("SELECT (SELECT COUNT(*) FROM QC_tblCheck c WHERE c.CheckID = '" & number & "'), (SELECT COUNT(*) FROM QC_tblCheckItem i WHERE i.MRowID <> '' AND i.MRowID NOT IN (SELECT c.MRowID FROM QC_tblCheck c))"))
    End Sub
    <Fact>
    Public Sub Check_KeepsAFractionalDefectCountOnItsDefectLine()
        Dim screen = OnOrder()
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        lines.SetRowCellValue(0, "QtyUM1CK", 20D)
        lines.SetRowCellValue(0, "QtyUM1ER", 2.5D)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons.Cast(Of Object).Single(Function(b) "Detail".Equals(CObj(b).Tag))})
        Assert.Equal(2.5D, CDec(Session.Find(Of GridView)(screen, "dgvDetail").GetRowCellValue(0, "iErrorCK")))
    End Sub

    <Fact>
    Public Sub Check_ClearedQuantityCellsCountAsNoneAndTheSlipSaves()
        Dim screen = OnOrder()
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        lines.SetRowCellValue(0, "QtyUM1CK", 20D)
        lines.SetRowCellValue(1, "QtyUM1CK", 10D)
        lines.SetRowCellValue(0, "QtyUM1ER", Nothing)
        lines.SetRowCellValue(1, "QtyUM1DM", Nothing)
        Session.Press(screen, "btnSave")
        Assert.Equal(1, CInt(screen.iStatus))
        Dim number = Session.Find(Of Control)(screen, "txtCheckID").Text
        ' Each cleared cell is saved as 0, and the pass counts become 20 - 0 = 20 and 10 - 0 = 10.
        ' Q9I1's untouched QtyUM1DM is saved as 100, while the cleared one on Q9I2 is saved as 0.
        Assert.Equal({"Q9I1 0.0000 20.0000 100.0000", "Q9I2 0.0000 10.0000 0.0000"}, Rows("SELECT i.ItemID, i.QtyUM1ER, i.QtyUM1OK, i.QtyUM1DM FROM QC_tblCheckItem i JOIN QC_tblCheck c ON c.MRowID = i.MRowID WHERE c.CheckID = '" & number & "' ORDER BY i.iRow"))
    End Sub

    <Fact>
    Public Sub Check_AppendingFromThePickerKeepsTheLinesAndDefectsAlreadyEntered()
        Parents()
        Dim screen = Session.Open("QC")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbTransRS", "SO")
        Session.Enter(screen, "cmbObjectID", "Q9O")
        Dim box = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(screen, "txtEntryID")
        ' pick opens the picker on order Q9-DH1 and selects one item. With append set, it uses
        ' mnuAppend from btnPivot's menu; otherwise it presses btnPivot.
        Dim pick = Sub(item As String, append As Boolean)
                       OnDialog(Of Welvotro.QC.QC_frmCheckGSO)(Sub(f)
                                                                   Dim list = Session.Find(Of GridView)(f, "dgvList")
                                                                   list.SelectRow(RowOf(list, "OrderID", "Q9-DH1"))
                                                                   Session.Press(f, "btnGrid")
                                                                   Dim items = Session.Find(Of GridView)(f, "dgvItem")
                                                                   items.SelectRow(RowOf(items, "ItemID", item))
                                                                   If append Then Session.Find(Of JS_Button)(f, "btnPivot").MenuStrip.Items("mnuAppend").PerformClick() Else Session.Press(f, "btnPivot")
                                                               End Sub, Sub() box.PerformClick(box.Properties.Buttons(0)))
                   End Sub
        ' The first pick brings in Q9I1 alone. Its counts and defect are then entered before the
        ' second pick appends Q9I2.
        pick("Q9I1", False)
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        lines.SetRowCellValue(0, "QtyUM1CK", 20D)
        lines.SetRowCellValue(0, "QtyUM1ER", 5D)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons.Cast(Of Object).Single(Function(b) "Detail".Equals(CObj(b).Tag))})
        Session.Find(Of GridView)(screen, "dgvDetail").SetRowCellValue(0, "ErrorID", "Q9E")
        pick("Q9I2", True)
        lines = Session.Find(Of GridView)(screen, "dgvItem")
        ' After appending there are two lines, and Q9I1 still has its 5 failures and its defect
        ' row.
        Assert.Equal(2, lines.RowCount)
        Assert.Equal(5D, CDec(lines.GetRowCellValue(RowOf(lines, "ItemID", "Q9I1"), "QtyUM1ER")))
        Assert.Equal("Q9E", Session.Find(Of GridView)(screen, "dgvDetail").GetRowCellValue(0, "ErrorID"))
    End Sub

    <Fact>
    Public Sub Check_AddingADefectCodeFromItsComboOpensTheDefectList()
        ' ColumnEdit is the editor behind the ErrorID column. Its non-public Me_KeyDown is invoked
        ' with F2 and a sender of Nothing.
        Dim combo As Object = Session.Find(Of GridView)(Session.Open("QC"), "dgvDetail").Columns("ErrorID").ColumnEdit
        ' Any modal JS_Form is accepted by OnDialog, so the assertion is what requires the defect
        ' list form in particular. The dialog is then closed with Cancel.
        OnDialog(Of JS_Form)(Sub(f) Assert.IsType(Of Welvotro.QC.QC_frmErrorList)(f),
                             Sub() combo.GetType().GetMethod("Me_KeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(combo, {Nothing, New KeyEventArgs(Keys.F2)}))
    End Sub

    <Theory>
    <InlineData("cmbQCmodeID", GetType(Welvotro.QC.QC_frmQCMode))>
    <InlineData("cmbStandardID", GetType(Welvotro.QC.QC_frmStandard))>
    Public Sub Check_AddingFromTheModeOrStandardComboOpensItsOwnList(combo As String, form As Type)
        Dim box = Session.Find(Of Control)(Session.Open("QC"), combo)
        ' Control.OnKeyDown is protected, so F2 is delivered through reflection, and each combo
        ' must open its own form type.
        OnDialog(Of JS_Form)(Sub(f) Assert.IsType(form, f),
                             Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(box, {New KeyEventArgs(Keys.F2)}))
    End Sub

    <Fact>
    Public Sub Standard_UndoingTheAddOnAnEmptyListLeavesNoRowToShow()
        ' This deletes every standard, including Q9T. The next call to Parents inserts Q9T again.
        Exec("DELETE FROM QC_tblStandard")
        Dim screen = Session.Open("QCS")
        Session.Press(screen, "btnAdd")
        Using Session.Answer(DialogResult.Yes)
            ' Undoing the add with Yes answered must leave the screen at iStatus 0 even though the
            ' list has no row to show.
            Session.Press(screen, "btnUndo")
        End Using
        Assert.Equal(0, CInt(CType(screen, JS_Form).iStatus))
    End Sub
End Class
