' Exercises the HR screens end to end by seeding rows for fixed test codes straight through
' JS_SVR, opening a screen by its menu code through Session, working its controls and dialogs as a
' user would, then checking the database or the grids. Dispose clears every seeded code and also
' serves as setup: Employee and several tests call it first, so a run starts from none of their
' rows even after a failed run. OnDialog drives modal forms by arming a timer before the call that
' opens them, because that call blocks until the dialog closes. Pick, DoubleClick and RowOf build
' on OnDialog and the grids. Sharing the xUnit collection "Program" keeps these tests from running
' in parallel with the others in it.
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.HR

' HR's screens from the menu: the employee list (HRE) with a tab's editor, the allowances (HRA, HRG) with their settings dialogs,
' and the reports on the tabs' rows. The employee and his rows are put in as rows; the screens save the rest.
<Collection("Program")>
Public Class HRTests
    Implements IDisposable
    ''' <summary>
    ''' Serves as both EmpRowID and EmpID of the main test employee, so queries may filter on either
    ''' column with this one value until a test changes EmpID.
    ''' </summary>
    Private Const Emp = "THR1"

    ''' <summary>
    ''' Runs one text statement on the shared JS_SVR object and returns nothing.
    ''' </summary>
    Private Shared Sub Exec(sql As String)
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            ' JS_SVR is shared by every query here, so parameters left from an earlier call are
            ' cleared before this unparameterised statement runs.
            .SqlParaClear()
            .ExecNonTrans()
        End With
    End Sub

    ''' <summary>
    ''' Set up the same way as Exec, but returns the statement's result set as a DataTable.
    ''' </summary>
    Private Shared Function Rows(sql As String) As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Return .ReturnDataTable()
        End With
    End Function

    ' Each test leaves no employee or allowance of its own behind, for the other parts' tests count the branch's.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Each name becomes a table as "HR_tbl" & t, so "EmpBank" gives HR_tblEmpBank. Every one
        ' of these tables is keyed to an employee by EmpRowID, and all three test employees are
        ' removed from each.
        For Each t In {"EmpList", "EmpJob", "EmpContract", "EmpSalary", "EmpBank", "EmpQuit", "EmpAcciHist", "EmpAddr", "EmpAcciInsur", "EmpFamily",
                         "EmpPunish", "EmpUniform", "FoodsEmp", "Maternity"}
            Exec("DELETE FROM HR_tbl" & t & " WHERE EmpRowID IN ('" & Emp & "', 'THR2', 'THR3')")
        Next
        ' The imported THR3 gets whatever EmpRowID the import assigns, so it is removed by its
        ' code. The loop above only catches the THR3 whose row key is also THR3.
        Exec("DELETE FROM HR_tblEmpList WHERE EmpID = 'THR3'")
        ' These rows hang off other rows through RefRowID or MRowID rather than EmpRowID, so they
        ' are removed by their own RowID.
        Exec("DELETE FROM HR_tblEmpSalaryA WHERE RowID = 'THR1P'")
        Exec("DELETE FROM HR_tblMaternityDetail WHERE RowID = 'THR1P'")
        Exec("DELETE FROM HT_tblShiftList WHERE ShiftID = 'THRS'")
        Exec("DELETE FROM HR_tblFoods WHERE MRowID = 'THR1P'")
        Exec("DELETE FROM HR_tblFoodsList WHERE FoodsID = 'THRF'")
        Exec("DELETE FROM HR_tblFoodsMap WHERE FoodsID = 'THRF'")
        ' Sheets made by the HRF calculation carry their own generated MRowID, so they are matched
        ' by TransID. This removes every HRF sheet in the table.
        Exec("DELETE FROM HR_tblFoods WHERE TransID = 'HRF'")
        ' Removes the second branch that TwoBranches adds, so branch lists in other tests see only
        ' their own branches.
        Exec("DELETE FROM AD_tblBranchList WHERE BranchID = 'CN02'")
        ' Both allowance codes are cleared from all three allowance tables, because the rename
        ' test turns THRA into THRG.
        For Each t In {"Allowance", "AllowanceApply", "AllowanceGift"}
            Exec("DELETE FROM HR_tbl" & t & " WHERE AllowanceID IN ('THRA', 'THRG')")
        Next
    End Sub

    ' The employee at work in CN01 since 2020, with no rows on his tabs.
    Private Sub Employee()
        ' Clearing first means the fixed keys below never collide with rows left by an earlier or
        ' failed run.
        Dispose()
        ' Dating his entry to 2020 places him at work before every report date the tests derive
        ' from the screens. SexID is NAM unless a test overwrites it.
        Exec("INSERT INTO HR_tblEmpList (EmpRowID, EmpID, EmpName, EnterDate, SexID) VALUES ('" & Emp & "', '" & Emp & "', 'Nhân viên HR', '2020-01-01', 'NAM')")
        ' The job row reuses Emp as its RowID. Its CN01 branch and start date are what the lists
        ' and reports use to place him.
        Exec("INSERT INTO HR_tblEmpJob (RowID, EmpRowID, BranchID, Date1) VALUES ('" & Emp & "', '" & Emp & "', 'CN01', '2020-01-01')")
    End Sub

    ' A second employee, THR2, at work in CN01 since 2020, of the sex that the sex list (HRE's combo) names in English as given.
    Private Sub Employee2(sex As String)
        ' SexID is looked up by the list's English name instead of being written as a code. If no
        ' row has that SexName2, no employee is inserted, and the job row on the next line belongs
        ' to no one.
        Exec("INSERT INTO HR_tblEmpList (EmpRowID, EmpID, EmpName, EnterDate, SexID) SELECT 'THR2', 'THR2', 'Nhân viên HR 2', '2020-01-01', x.SexID FROM CL_tblSexList x WHERE x.SexName2 = '" & sex & "'")
        Exec("INSERT INTO HR_tblEmpJob (RowID, EmpRowID, BranchID, Date1) VALUES ('THR2', 'THR2', 'CN01', '2020-01-01')")
    End Sub

    ''' <summary>
    ''' Runs work on the first visible form of type T once it appears. The open action is what shows
    ''' that form, and it may block while the form is modal.
    ''' </summary>
    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
        Dim failed As Exception = Nothing
        ' A WinForms timer ticks on the UI thread's message loop, which a modal dialog keeps
        ' pumping. So the handler runs while open is still blocked inside ShowDialog.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Filtering on Visible skips hidden instances of T left from
                                   ' earlier screens.
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                   ' Returning without stopping keeps polling every 100 ms until
                                   ' the dialog shows.
                                   If f Is Nothing Then Return
                                   ' The timer is stopped before work runs, because work can pump
                                   ' messages (DoEvents, nested dialogs). Otherwise a later tick
                                   ' could run work a second time on the same form.
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       ' An exception thrown inside the Tick handler would not
                                       ' reach the test. It is kept here and rethrown once open
                                       ' returns.
                                       failed = ex
                                   End Try
                                   ' If work left the modal dialog open with no result, setting
                                   ' Cancel closes it so open can return and the test does not
                                   ' hang. A result that work already set, such as Abort, is kept.
                                   If f.Visible AndAlso f.Modal AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                               End Sub
        timer.Start()
        open()
        timer.Dispose()
        ' Rethrows the dialog's failure on the test's own call path, after the timer is disposed.
        If failed IsNot Nothing Then Throw failed
    End Sub

    ' Ticks the codes in a picker's list (the dialog T of its button) and saves them, as the user does: the picker then says <Listed>.
    Public Shared Sub Pick(Of T As Form)(picker As Control, ParamArray codes As String())
        ' The picker control wraps a ButtonEdit named txtID; its first button opens the list
        ' dialog T.
        Dim box = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(picker, "txtID")
        OnDialog(Of T)(Sub(f)
                           ' Runs the dialog's search first, so dgvList holds the rows to tick.
                           Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                           Dim list = Session.Find(Of JS_GridView)(f, "dgvList")
                           For i = 0 To list.RowCount - 1
                               If codes.Contains(CStr(list.GetRowCellValue(i, "PrintID"))) Then list.CheckSelection.SelectRow(i, True)
                           Next
                           Session.Press(f, "btnSave")
                       End Sub, Sub() box.PerformClick(box.Properties.Buttons(0)))
        ' Once codes are saved, the picker's box shows the placeholder <Listed> instead of a
        ' single code.
        Assert.Equal("<Listed>", box.Text)
    End Sub

    Private Shared Sub DoubleClick(view As GridView)
        ' Invokes BaseView's non-public OnDoubleClick through reflection, which raises the view's
        ' double-click handling without a mouse; it is how the tab grids' editors are opened.
        GetType(DevExpress.XtraGrid.Views.Base.BaseView).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
            Invoke(view, {EventArgs.Empty})
    End Sub

    Private Shared Function RowOf(view As GridView, field As String, value As String) As Integer
        ' Single throws when no row or more than one row holds the value, so a missing or
        ' duplicated seeded code fails the test here rather than in a later assertion.
        Return Enumerable.Range(0, view.RowCount).Single(Function(i) CStr(view.GetRowCellValue(i, field)) = value)
    End Function

    ''' <summary>
    ''' Adds a contract on an empty contract tab through the editor that a double click on the tab's
    ''' grid opens, then checks both the saved row and the tab's grid.
    ''' </summary>
    <Fact>
    Public Sub EmpList_ContractTab_SavesThroughItsEditorAndShowsOnTheTab()
        Employee()
        Dim screen = Session.Open("HRE")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        ' Focusing the employee's row is what ties the detail tabs to THR1.
        list.FocusedRowHandle = RowOf(list, "EmpID", Emp)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageContract")
        ' Lets the page switch and its pending messages run, so the contract grid is filled before
        ' it is read.
        Application.DoEvents()
        Dim contracts = Session.Find(Of GridView)(screen, "dgvContract")
        ' The employee starts with no contracts, so the row checked afterwards can only be the one
        ' the editor saves.
        Assert.Equal(0, contracts.RowCount)
        OnDialog(Of HR_frmEmpContract)(Sub(f)
                                           Session.Press(f, "btnAdd")
                                           Session.Enter(f, "txtDocumentID", "HD-THR1")
                                           Session.Enter(f, "cldDate1", #2026-01-01#)
                                           Session.Enter(f, "nudiContractDue", 365D)
                                           Session.Press(f, "btnSave")
                                       End Sub, Sub() DoubleClick(contracts))
        ' A term of 365 days makes the contract one of up to 12 months, ending 365 days after its start.
        Dim saved = Rows("SELECT ContractID, Date2 FROM HR_tblEmpContract WHERE EmpRowID = '" & Emp & "'")
        Assert.Equal(1, saved.Rows.Count)
        Assert.Equal("Y3", CStr(saved.Rows(0)("ContractID")))
        ' 2026 is not a leap year, so 2026-01-01 plus 365 days is exactly 2027-01-01.
        Assert.Equal(#2027-01-01#, CDate(saved.Rows(0)("Date2")))
        ' The tab shows the saved contract as its first row without reopening the screen.
        Assert.Equal("HD-THR1", CStr(contracts.GetRowCellValue(0, "DocumentID")))
    End Sub

    ' Undoing the only contract added on an employee with none leaves the contract editor empty (status 0), not browsing a row.
    <Fact>
    Public Sub EmpList_ContractEditor_UndoOfTheOnlyNewRowLeavesItEmpty()
        Employee()
        Dim screen = Session.Open("HRE")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        list.FocusedRowHandle = RowOf(list, "EmpID", Emp)
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageContract")
        Application.DoEvents()
        ' Starts at 9, a value the editor does not leave after an undo, so the assertion passes
        ' only if the value read from the form is 0.
        Dim status As Byte = 9
        OnDialog(Of HR_frmEmpContract)(Sub(f)
                                           Session.Press(f, "btnAdd")
                                           ' Session.Answer supplies Yes to the confirmation
                                           ' raised by the undo, and only inside the Using block.
                                           Using Session.Answer(DialogResult.Yes)
                                               Session.Press(f, "btnUndo")
                                           End Using
                                           ' Read inside work, before OnDialog closes the dialog
                                           ' with Cancel.
                                           status = f.iStatus
                                       End Sub, Sub() DoubleClick(Session.Find(Of GridView)(screen, "dgvContract")))
        Assert.Equal(CByte(0), status)
    End Sub

    ' HRE's employee import (Nhập nhân viên) lists the sheet's new employee.
    <Fact>
    Public Sub EmpList_Import_ListsTheSheetsNewEmployee()
        ' Clears any earlier THR3, so the import adds him afresh and the list shows exactly one
        ' row.
        Dispose()
        Dim screen = Session.Open("HRE")
        Dim group = Session.Find(Of DevExpress.XtraEditors.GroupControl)(screen, "grbList")
        ' Presses the list group's first custom header button before the import, which is run by
        ' btnImp.
        group.PerformCustomButtonClick(group.CustomHeaderButtons(0))
        ' Builds a one-row sheet for the HR_tmpEmpList template, with EmpID and EmpName columns,
        ' and feeds it to the import that btnImp starts.
        HATests.Import(HATests.Workbook("HR_tmpEmpList", {"EmpID", "EmpName"}, {"THR3", "Nhân viên HR 3"}), Sub() Session.Press(screen, "btnImp"))
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        ' After the import, the list holds only the imported employee.
        Assert.Equal(1, list.RowCount)
        Assert.Equal("THR3", CStr(list.GetRowCellValue(0, "EmpID")))
    End Sub

    ' HRE's editor of the modes' list (Chế độ khác, from the tab's tools) offers the open day shifts in its shift column.
    <Fact>
    Public Sub EmpList_ModesEditorOffersTheShifts()
        Employee()
        ' INSERT IGNORE keeps reruns harmless when shift THRS is left from an earlier run. Dispose
        ' removes it afterwards.
        Exec("INSERT IGNORE INTO HT_tblShiftList (ShiftID, ShiftName1, iShift) VALUES ('THRS', 'Ca HR', 1)")
        Dim screen = Session.Open("HRE")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        list.FocusedRowHandle = RowOf(list, "EmpID", Emp)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageMode")
        Application.DoEvents()
        ' The tab control's header button click is non-public, so it is raised through reflection
        ' on the first custom header button.
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
        ' The modes editor opens as an MDI child rather than a modal dialog, so it is found among
        ' MdiChildren instead of through OnDialog.
        Session.Press(screen, "btnListEdit")
        Dim editor = screen.MdiParent.MdiChildren.OfType(Of HR_frmEmpModeE).Single()
        ' The shift column's editor is a JS_SearchX; its DataSource table holds the shifts
        ' offered.
        Dim shifts = CType(CType(Session.Find(Of GridView)(editor, "dgvList").Columns("ShiftID").ColumnEdit, JS_SearchX).DataSource, DataTable)
        ' Closed before the assertion, so a failure does not leave the editor open for the next
        ' test.
        editor.Close()
        Assert.Contains("THRS", shifts.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("ShiftID"))))
    End Sub

    ' HRE's bank import (Nhập ngân hàng) adds the sheet's account to the employee its EmpID names, shown on the bank tab.
    <Fact>
    Public Sub EmpList_BankImport_AddsTheSheetsAccountToItsEmployee()
        Employee()
        Dim screen = Session.Open("HRE")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        list.FocusedRowHandle = RowOf(list, "EmpID", Emp)
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageBank")
        Application.DoEvents()
        Dim group = Session.Find(Of DevExpress.XtraEditors.GroupControl)(screen, "grbList")
        group.PerformCustomButtonClick(group.CustomHeaderButtons(0))
        ' The sheet names the employee by EmpID, and the import resolves that code to the
        ' employee's row. Here EmpID and EmpRowID are both THR1.
        HATests.Import(HATests.Workbook("HR_tmpEmpBank", {"EmpID", "BankObjID", "AcctNo", "Owner", "Date1"}, {Emp, "VCB", "0071000123", "Nhân viên HR", "2026-01-01"}),
                       Sub() Session.Press(screen, "btnBank"))
        ' The account is read back under the employee's row key, which confirms that the EmpID in
        ' the sheet was resolved.
        Dim saved = Rows("SELECT AcctNo, Date1, CreatorID FROM HR_tblEmpBank WHERE EmpRowID = '" & Emp & "'")
        Assert.Equal(1, saved.Rows.Count)
        Assert.Equal("0071000123", CStr(saved.Rows(0)("AcctNo")))
        Assert.Equal(#2026-01-01#, CDate(saved.Rows(0)("Date1")))
        ' The bank tab's grid shows the new account as its first row without a reload.
        Assert.Equal("0071000123", CStr(Session.Find(Of GridView)(screen, "dgvBank").GetRowCellValue(0, "AcctNo")))
    End Sub

    ' HRE's lock button (CL_frmLock) locks the checked employee, who comes back locked, and unlocks him (his code, THR1K, not his row's key).
    <Fact>
    Public Sub EmpList_LockButtonLocksAndUnlocksTheEmployee()
        Employee()
        ' Making EmpID differ from EmpRowID means the lock works only if it acts on the employee's
        ' code.
        Exec("UPDATE HR_tblEmpList SET EmpID = 'THR1K' WHERE EmpRowID = '" & Emp & "'")
        ' Two passes, lock then unlock, each starting from a freshly opened HRE.
        For Each locked In {True, False}
            Dim screen = Session.Open("HRE")
            Dim list = Session.Find(Of JS_GridView)(screen, "dgvList")
            ' The employee is checked through CheckSelection rather than focused.
            list.CheckSelection.SelectRow(RowOf(list, "EmpID", "THR1K"), True)
            Dim group = Session.Find(Of DevExpress.XtraEditors.GroupControl)(screen, "grbList")
            group.PerformCustomButtonClick(group.CustomHeaderButtons(0))
            OnDialog(Of Welvotro.AP.CL_frmLock)(Sub(f)
                                                   ' Option 1 locks and 0 unlocks.
                                                   Session.Enter(f, "opt", CByte(If(locked, 1, 0)))
                                                   Session.Press(f, "btnSave")
                                               End Sub, Sub() Session.Press(screen, "btnLock"))
            ' A new HRE reads IsLocked back from the database, not from the grid that did the
            ' locking.
            list = Session.Find(Of JS_GridView)(Session.Open("HRE"), "dgvList")
            Assert.Equal(locked, CBool(list.GetRowCellValue(RowOf(list, "EmpID", "THR1K"), "IsLocked")))
        Next
    End Sub

    ' HRE's employee picker (HR_frmEmpMulti, here the introducer's) leaves the locked employee out; HRE itself still lists and edits him.
    <Fact>
    Public Sub EmpPicker_LeavesALockedEmployeeOut()
        Employee()
        Employee2("Female")
        ' The lock is set directly on the row, without going through the lock dialog.
        Exec("UPDATE HR_tblEmpList SET IsLocked = 1 WHERE EmpRowID = '" & Emp & "'")
        Dim screen = Session.Open("HRE")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        list.FocusedRowHandle = RowOf(list, "EmpID", Emp)
        ' The screen is put into editing so the introducer box's picker button is available.
        Session.Press(screen, "btnEdit")
        Dim box = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(screen, "txtIntroducedby")
        Dim offered As String() = Nothing
        OnDialog(Of HR_frmEmpMulti)(Sub(f)
                                        Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                                        Dim picker = Session.Find(Of GridView)(f, "dgvList")
                                        ' The offered codes are copied out inside work, before
                                        ' OnDialog cancels the picker.
                                        offered = Enumerable.Range(0, picker.RowCount).Select(Function(i) CStr(picker.GetRowCellValue(i, "EmpID"))).ToArray()
                                    End Sub, Sub() box.PerformClick(box.Properties.Buttons(0)))
        ' THR2 being offered shows that the picker lists employees at all, so the missing THR1 is
        ' left out rather than the list being empty.
        Assert.Contains("THR2", offered)
        Assert.DoesNotContain(Emp, offered)
    End Sub

    ''' <summary>
    ''' Adds allowance THRA through HRA's editor and checks that it is filed under HRA's menu. Then
    ''' it chooses apply kind A09 in the apply dialog and reopens the dialog to check that the
    ''' choice was saved.
    ''' </summary>
    <Fact>
    Public Sub Allowance_SavesAndItsApplyKindIsKeptOnReopen()
        Dispose()
        Dim screen = Session.Open("HRA")
        Session.Press(screen, "btnAdd")
        ' Each pair is a box name and the value typed into it; the codes are existing branch,
        ' calculation, value, work and print codes.
        For Each box In {({"txtAllowanceID", "THRA"}), ({"txtAllowanceName1", "Phụ cấp thử HR"}), ({"cmbBranchID", "CN01"}), ({"cmbCalcID", "C01"}),
                         ({"cmbValueID", "V01"}), ({"cmbWorkID", "W01"}), ({"cmbPrintID", "P01"}), ({"txtRemark", "Thử"})}
            Session.Enter(screen, box(0), box(1))
        Next
        Session.Press(screen, "btnSave")
        ' MenuID is never typed; the saved row takes it from the menu the screen was opened from.
        Assert.Equal("HRA", CStr(Rows("SELECT MenuID FROM HR_tblAllowance WHERE AllowanceID = 'THRA'").Rows(0)(0)))

        ' Reopening makes the list read the new allowance back from the database.
        screen = Session.Open("HRA")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        list.FocusedRowHandle = RowOf(list, "AllowanceID", "THRA")
        Application.DoEvents()
        ' A kind that names no one (all employees) is kept by Edit, then Select.
        OnDialog(Of HR_frmAllowanceApply)(Sub(f)
                                              Dim kinds = Session.Find(Of GridView)(f, "dgvList")
                                              kinds.FocusedRowHandle = RowOf(kinds, "ApplyID", "A09")
                                              Application.DoEvents()
                                              Session.Press(f, "btnEdit")
                                              Session.Press(f, "btnSelect")
                                          End Sub, Sub() Session.Press(screen, "btnApply"))
        ' Exactly one apply row is saved for A09.
        Assert.Equal(1, Rows("SELECT * FROM HR_tblAllowanceApply WHERE AllowanceID = 'THRA' AND ApplyID = 'A09'").Rows.Count)
        ' A second opening shows the saved state. A09 is selected and A01 is not, so only the
        ' chosen kind is marked. Assertions raised here are rethrown by OnDialog.
        OnDialog(Of HR_frmAllowanceApply)(Sub(f)
                                              Dim kinds = Session.Find(Of GridView)(f, "dgvList")
                                              Assert.True(CBool(kinds.GetRowCellValue(RowOf(kinds, "ApplyID", "A09"), "Selected")))
                                              Assert.False(CBool(kinds.GetRowCellValue(RowOf(kinds, "ApplyID", "A01"), "Selected")))
                                          End Sub, Sub() Session.Press(screen, "btnApply"))
    End Sub

    ' HRA's change of code (CL_frmReID) renames the allowance kind.
    <Fact>
    Public Sub Allowance_ChangeOfCodeRenamesTheKind()
        Dispose()
        ' The allowance is seeded directly, so only the rename is done through the screen.
        Exec("INSERT INTO HR_tblAllowance (AllowanceID, AllowanceName1, BranchID, CalcID, MenuID) VALUES ('THRA', 'Phụ cấp', 'CN01', 'C01', 'HRA')")
        Dim screen = Session.Open("HRA")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        list.FocusedRowHandle = RowOf(list, "AllowanceID", "THRA")
        Application.DoEvents()
        OnDialog(Of Welvotro.AP.CL_frmReID)(Sub(f)
                                               Session.Enter(f, "txtID2", "THRG")
                                               Session.Press(f, "btnSave")
                                               ' A refused rename leaves the dialog editing, which closes on no Cancel.
                                               If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Abort
                                           End Sub, Sub() Session.Press(screen, "btnID"))
        ' After the rename, the screen's code box shows the new code.
        Assert.Equal("THRG", Session.Find(Of Control)(screen, "txtAllowanceID").Text)
        Assert.Equal(1, Rows("SELECT * FROM HR_tblAllowance WHERE AllowanceID = 'THRG'").Rows.Count)
    End Sub

    ' HRG lists only the allowances added under it, and of its gifts one is the default.
    <Fact>
    Public Sub Gifts_ListOnlyTheirOwnAllowancesAndKeepOneDefault()
        Dispose()
        ' Seeds one allowance under each menu: THRA under HRA and THRG under HRG.
        Exec("INSERT INTO HR_tblAllowance (AllowanceID, AllowanceName1, BranchID, CalcID, MenuID) VALUES ('THRA', 'Phụ cấp', 'CN01', 'C01', 'HRA'), ('THRG', 'Quà Tết', 'CN01', 'C99', 'HRG')")
        Dim screen = Session.Open("HRG")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        ' Counts instead of calling RowOf, which would throw when THRA is absent, as it should be
        ' here.
        Assert.Equal(0, Enumerable.Range(0, list.RowCount).Count(Function(i) CStr(list.GetRowCellValue(i, "AllowanceID")) = "THRA"))
        list.FocusedRowHandle = RowOf(list, "AllowanceID", "THRG")
        Application.DoEvents()
        ' Edit gives the first line; the grid's new line gives the second.
        OnDialog(Of HR_frmAllowanceGift)(Sub(f)
                                             Session.Press(f, "btnEdit")
                                             ' ListAdd appends the grid's new line after the line
                                             ' that Edit starts.
                                             f.Gift.ListAdd()
                                             For Each r As DataRow In f.Gift.ListData.Rows
                                                 ' The first row becomes Gạo and every later row Dầu
                                                 ' ăn, each a bag at 100000.
                                                 r("GiftName") = If(r Is f.Gift.ListData.Rows(0), "Gạo", "Dầu ăn") : r("GiftUM") = "Túi" : r("GiftPrice") = 100000D
                                             Next
                                             Session.Press(f, "btnSave")
                                         End Sub, Sub() Session.Press(screen, "btnGift"))
        ' Ordering by RowID puts the first line entered first, which is the one expected to be the
        ' default.
        Dim gifts = Rows("SELECT GiftName, IsDefault FROM HR_tblAllowanceGift WHERE AllowanceID = 'THRG' ORDER BY RowID")
        Assert.Equal(2, gifts.Rows.Count)
        ' Only the first saved gift carries IsDefault.
        Assert.Equal({True, False}, gifts.Rows.Cast(Of DataRow).Select(Function(r) CBool(r("IsDefault"))).ToArray())
    End Sub

    ' HR45 lists the contracts in force that end within the days asked (7) after the report's date; HR47 the raises of the period.
    <Fact>
    Public Sub Reports_ContractsDueAndSalaryRaisesComeFromTheTabsRows()
        Employee()
        Dim screen = Session.Open("HR45")
        ' The report's end date as the screen sets it. Every seeded date is relative to it, so the
        ' test does not depend on today's date.
        Dim d2 = Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2
        ' THR1A ended in 2020, long before the window. THR1B started 300 days before d2 and ends 5
        ' days after it, inside the 7 days asked.
        Exec("INSERT INTO HR_tblEmpContract (RowID, EmpRowID, ContractID, Date1, Date2) VALUES ('THR1A', '" & Emp & "', 'Y3', '2020-01-01', '2020-12-31'), " &
             "('THR1B', '" & Emp & "', 'Y3', '" & d2.AddDays(-300).ToString("yyyy-MM-dd") & "', '" & d2.AddDays(5).ToString("yyyy-MM-dd") & "')")
        Session.Press(screen, "btnGrid")
        Dim view = Session.Find(Of GridView)(screen, "dgvView")
        ' iDueDay counts the days from the report date to the contract's end: d2 + 5 gives 5.
        Assert.Equal(5, CInt(view.GetRowCellValue(RowOf(view, "EmpID", Emp), "iDueDay")))
        ' Moving the end to d2 + 30 puts it beyond the 7-day window.
        Exec("UPDATE HR_tblEmpContract SET Date2 = '" & d2.AddDays(30).ToString("yyyy-MM-dd") & "' WHERE RowID = 'THR1B'")
        Session.Press(screen, "btnGrid")
        ' After the refresh, the employee's row is gone. It is counted instead of looked up with
        ' RowOf, which would throw.
        Assert.Equal(0, Enumerable.Range(0, view.RowCount).Count(Function(i) CStr(view.GetRowCellValue(i, "EmpID")) = Emp))

        ' Basic salary of 5,000,000 from 2020, then 6,500,000 from the day before d2, which falls
        ' inside HR47's period.
        Exec("INSERT INTO HR_tblEmpSalary (RowID, EmpRowID, Date1, SalaryBasic) VALUES ('THR1A', '" & Emp & "', '2020-01-01', 5000000), " &
             "('THR1B', '" & Emp & "', '" & d2.AddDays(-1).ToString("yyyy-MM-dd") & "', 6500000)")
        screen = Session.Open("HR47")
        Session.Press(screen, "btnGrid")
        view = Session.Find(Of GridView)(screen, "dgvView")
        Dim row = RowOf(view, "EmpID", Emp)
        Assert.Equal(5000000D, CDec(view.GetRowCellValue(row, "SalaryBasicOld")))
        ' The increase is the new basic minus the old one: 6,500,000 − 5,000,000 = 1,500,000.
        Assert.Equal(1500000D, CDec(view.GetRowCellValue(row, "SalaryBasicInc")))
    End Sub

    ' HR79 counts a man and a woman of the job title apart, by the codes of the sex list (HRE's combo) named Male and Female.
    <Fact>
    Public Sub HeadCount_CountsAManAndAWoman()
        Employee()
        ' THR1's code is changed to Male through the sex list, as Employee2 does for Female.
        Exec("UPDATE HR_tblEmpList SET SexID = (SELECT x.SexID FROM CL_tblSexList x WHERE x.SexName2 = 'Male') WHERE EmpRowID = '" & Emp & "'")
        Employee2("Female")
        ' Job title THRJ is never removed by Dispose, so INSERT IGNORE lets later runs reuse it.
        Exec("INSERT IGNORE INTO CL_tblJobTitle (JobTitleID, JobTitleName1) VALUES ('THRJ', 'Thợ HR')")
        Exec("UPDATE HR_tblEmpJob SET JobTitleID = 'THRJ' WHERE EmpRowID IN ('" & Emp & "', 'THR2')")
        Dim screen = Session.Open("HR79")
        Session.Press(screen, "btnGrid")
        Dim view = Session.Find(Of GridView)(screen, "dgvView")
        Dim row = RowOf(view, "JobTitleID", "THRJ")
        ' The count, men and women are joined into one string, so a failure shows all three at
        ' once: 2 in all, 1 man and 1 woman.
        Assert.Equal("2 1 1", String.Join(" ", {"iCount", "iMan", "iWoman"}.Select(Function(c) CInt(view.GetRowCellValue(row, c)))))
    End Sub

    ' HR79 with two of three departments picked counts the employees of those two alone.
    <Fact>
    Public Sub HeadCount_CountsThePickedDepartmentsAlone()
        Employee()
        Employee2("Female")
        ' THR3 has no SexID; he is counted only by department here.
        Exec("INSERT INTO HR_tblEmpList (EmpRowID, EmpID, EmpName, EnterDate) VALUES ('THR3', 'THR3', 'Nhân viên HR 3', '2020-01-01')")
        Exec("INSERT INTO HR_tblEmpJob (RowID, EmpRowID, BranchID, Date1) VALUES ('THR3', 'THR3', 'CN01', '2020-01-01')")
        ' Departments are never removed by Dispose, so INSERT IGNORE keeps reruns harmless.
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment) VALUES ('THRDA', 'Phòng A', 1), ('THRDB', 'Phòng B', 1), ('THRDC', 'Phòng C', 1)")
        ' ELT picks by the last digit of EmpRowID: THR1 → THRDA, THR2 → THRDB, THR3 → THRDC.
        Exec("UPDATE HR_tblEmpJob SET DepartID = ELT(RIGHT(EmpRowID, 1), 'THRDA', 'THRDB', 'THRDC') WHERE EmpRowID IN ('THR1', 'THR2', 'THR3')")
        Dim screen = Session.Open("HR79")
        ' Picks THRDA and THRDB in the department list and leaves THRDC out.
        Pick(Of Welvotro.AP.AP_frmPrintList)(Session.Find(Of Control)(screen, "AP_DepartmentList"), "THRDA", "THRDB")
        Session.Press(screen, "btnGrid")
        Dim view = Session.Find(Of GridView)(screen, "dgvView")
        ' Only the test's THRD departments are kept, so other departments' rows do not matter.
        ' THRDA must come before THRDB.
        Assert.Equal({"THRDA", "THRDB"}, Enumerable.Range(0, view.RowCount).Select(Function(i) CStr(view.GetRowCellValue(i, "DepartID"))).Where(Function(d) d.StartsWith("THRD")).ToArray())
    End Sub

    ' THR1 in CN01 and THR2 in a second branch, CN02 (a row of AD's branch list), both of job title THRJ in department THRDA.
    Private Sub TwoBranches()
        Employee()
        Employee2("Female")
        Exec("INSERT IGNORE INTO AD_tblBranchList (BranchID, BranchName1) VALUES ('CN02', 'Chi nhánh 2')")
        Exec("INSERT IGNORE INTO CL_tblJobTitle (JobTitleID, JobTitleName1) VALUES ('THRJ', 'Thợ HR')")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment) VALUES ('THRDA', 'Phòng A', 1)")
        ' IF sends THR2 to CN02 and keeps THR1 in CN01. Both get the same title and department, so
        ' only the branch tells their rows apart.
        Exec("UPDATE HR_tblEmpJob SET JobTitleID = 'THRJ', DepartID = 'THRDA', BranchID = IF(EmpRowID = 'THR2', 'CN02', 'CN01') WHERE EmpRowID IN ('THR1', 'THR2')")
    End Sub

    ' HR79 with a branch pattern typed (CN*) counts both branches' employees; with CN02 typed, CN02's alone.
    <Fact>
    Public Sub HeadCount_TakesTheBranchOrPatternTyped()
        TwoBranches()
        Dim screen = Session.Open("HR79")
        Dim view = Session.Find(Of GridView)(screen, "dgvView")
        ' Both patterns are typed into the same open screen; each press of btnGrid reloads the
        ' grid.
        For Each typed In {"CN*", "CN02"}
            Session.Enter(Session.Find(Of Control)(screen, "AP_Branch1"), "txtID", typed)
            Session.Press(screen, "btnGrid")
            Dim shown = Enumerable.Range(0, view.RowCount).Where(Function(i) CStr(view.GetRowCellValue(i, "JobTitleID")) = "THRJ")
            ' Branches are sorted before joining, so the grid's row order does not matter.
            Assert.Equal(If(typed = "CN*", "CN01 CN02", "CN02"), String.Join(" ", shown.Select(Function(i) CStr(view.GetRowCellValue(i, "BranchID"))).OrderBy(Function(b) b)))
        Next
    End Sub

    ' HRF for both branches (CN* typed) with its per-unit box ticked makes a meal sheet for each branch's department, each with its
    ' own branch's worker.
    <Fact>
    Public Sub FoodsCalc_PerUnitFilesEachWorkerOnHisUnitsSheet()
        TwoBranches()
        ' One meal at 25000, mapped to job title THRJ so that both employees qualify for it.
        Exec("INSERT INTO HR_tblFoodsList (FoodsID, FoodsName, Price) VALUES ('THRF', 'Suất ăn HR', 25000)")
        Exec("INSERT INTO HR_tblFoodsMap (FoodsID, JobTitleID) VALUES ('THRF', 'THRJ')")
        ' Opening HRF from the menu shows HR_frmFoodsCalc modally, so the calculation runs through
        ' OnDialog.
        OnDialog(Of HR_frmFoodsCalc)(Sub(f)
                                         Dim branch = Session.Find(Of Welvotro.AP.AP_ucBranch)(f, "AP_Branch1")
                                         Session.Enter(branch, "txtID", "CN*")
                                         ' IsBranch is the per-unit box: a sheet per branch and
                                         ' department instead of one for all.
                                         branch.IsBranch = True
                                         Session.Press(f, "btnPrint")
                                     End Sub, Sub() Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = "HRF"}))
        ' DISTINCT collapses the per-day meal rows to one line per branch, department and
        ' employee.
        Dim filed = Rows("SELECT DISTINCT CONCAT(f.BranchID, '/', f.DepartID, '/', d.EmpRowID) FROM HR_tblFoods f JOIN HR_tblFoodsEmp d ON d.MRowID = f.MRowID WHERE f.TransID = 'HRF' ORDER BY 1")
        Assert.Equal({"CN01/THRDA/THR1", "CN02/THRDA/THR2"}, filed.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
    End Sub

    ' HRF: THR1, leaving on the period's 11th day, is given his meals for the ten days before it.
    <Fact>
    Public Sub FoodsCalc_GivesALeaverHisDaysBeforeHeLeft()
        TwoBranches()
        Exec("INSERT INTO HR_tblFoodsList (FoodsID, FoodsName, Price) VALUES ('THRF', 'Suất ăn HR', 25000)")
        Exec("INSERT INTO HR_tblFoodsMap (FoodsID, JobTitleID) VALUES ('THRF', 'THRJ')")
        ' The quit date is the current period's start plus 10 days, which is the period's 11th
        ' day. iPause 0 makes it a quit row, as HR62's seeding below also uses it.
        Exec("INSERT INTO HR_tblEmpQuit (RowID, EmpRowID, iPause, Date1) SELECT 'THR1P', 'THR1', 0, p.Date1 + INTERVAL 10 DAY FROM AD_tblPeriodList p WHERE p.PeriodID = '" & JS_PeriodID & "'")
        ' The dialog's defaults are kept, and the sheets are made at once.
        OnDialog(Of HR_frmFoodsCalc)(Sub(f) Session.Press(f, "btnPrint"), Sub() Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = "HRF"}))
        Dim days = Rows("SELECT COUNT(*), DATEDIFF(MAX(d.WorkDate), MIN(d.WorkDate)) FROM HR_tblFoodsEmp d WHERE d.EmpRowID = 'THR1'").Rows(0)
        ' If the period starts on the 1st and he leaves on the 11th, he gets meals on the 1st
        ' through the 10th: 10 rows, whose first and last dates are 9 days apart.
        Assert.Equal("10 9", days(0) & " " & days(1))
    End Sub

    ' Each report's Print previews its template (ReportID the menu code) over the rows its procedure wrote: the employee's row that the
    ' report takes, dated from the report's date ({1} ten days before, {2} on it, {3} five days after, {4} thirty years before), shows in
    ' the preview (HR79's head count by job title, without the employee's code).
    <Theory>
    <InlineData("HR43", "INSERT INTO HR_tblEmpSalary (RowID, EmpRowID, Date1, IsTrial) VALUES ('THR1P', '{0}', '{1}', 1)", "Nhân viên HR")>
    <InlineData("HR45", "INSERT INTO HR_tblEmpContract (RowID, EmpRowID, DocumentID, Date1, Date2) VALUES ('THR1P', '{0}', 'HĐ-THR1', '{1}', '{3}')", "HĐ-THR1")>
    <InlineData("HR61", "INSERT INTO HR_tblEmpQuit (RowID, EmpRowID, DecisionNo, iPause, Date1, Date2) VALUES ('THR1P', '{0}', 'QĐ-THR1', 1, '{1}', '{3}')", "QĐ-THR1")>
    <InlineData("HR62", "INSERT INTO HR_tblEmpQuit (RowID, EmpRowID, DecisionNo, iPause, Date1) VALUES ('THR1P', '{0}', 'QĐ-THR1', 0, '{2}')", "QĐ-THR1")>
    <InlineData("HR65", "INSERT INTO HR_tblEmpAcciHist (RowID, EmpRowID, AcciType, AcciDate) VALUES ('THR1P', '{0}', 'Ngã giàn giáo', '{2}')", "Ngã giàn giáo")>
    <InlineData("HR66", "INSERT INTO HR_tblEmpAddr (RowID, EmpRowID, Addr, Date1, IsRent) VALUES ('THR1P', '{0}', '12 Ngõ Trọ', '{1}', 1)", "12 Ngõ Trọ")>
    <InlineData("HR31", "INSERT INTO HR_tblFoodsEmp (MRowID, EmpRowID, FoodsID, WorkDate, Quantity) VALUES ('THR1P', '{0}', 'THRF', '{2}', 2)", "THRF")>
    <InlineData("HR35", "INSERT INTO HR_tblMaternity (MRowID, EmpRowID, FetusDate) VALUES ('THR1P', '{0}', '{3}'); INSERT INTO HR_tblMaternityDetail (RowID, MRowID, AlertDate, Remark) VALUES ('THR1P', 'THR1P', '{2}', 'Khám thai THR1')", "Khám thai THR1")>
    <InlineData("HR41", "UPDATE HR_tblEmpList SET P_Mobile = '0909THR1' WHERE EmpRowID = '{0}'", "0909THR1")>
    <InlineData("HR42", "UPDATE HR_tblEmpList SET EnterDate = '{2}', P_Mobile = '0909THR1' WHERE EmpRowID = '{0}'", "0909THR1")>
    <InlineData("HR44", "INSERT INTO HR_tblEmpSalary (RowID, EmpRowID, DocumentID, Date1, iDueDay, IsTrial) VALUES ('THR1P', '{0}', 'QĐ-THR1', '{1}', 12, 1)", "QĐ-THR1")>
    <InlineData("HR46", "INSERT INTO HR_tblEmpSalary (RowID, EmpRowID, DocumentID, Date1, iDueDay) VALUES ('THR1P', '{0}', 'QĐ-THR1', '{1}', 12)", "QĐ-THR1")>
    <InlineData("HR47", "INSERT INTO HR_tblEmpSalary (RowID, EmpRowID, DocumentID, Date1) VALUES ('THR1A', '{0}', '', '2020-01-01'), ('THR1P', '{0}', 'QĐ-THR1', '{2}')", "QĐ-THR1")>
    <InlineData("HR48", "INSERT INTO HR_tblEmpContract (RowID, EmpRowID, DocumentID, Date1, Date2) VALUES ('THR1P', '{0}', 'HĐ-THR1', '{2}', '{3}')", "HĐ-THR1")>
    <InlineData("HR49", "INSERT INTO HR_tblEmpContract (RowID, EmpRowID, DocumentID, Date1, Date2) VALUES ('THR1P', '{0}', 'HĐ-THR1', '{1}', '{3}')", "HĐ-THR1")>
    <InlineData("HR51", "INSERT INTO HR_tblEmpBank (RowID, EmpRowID, AcctNo, Date1) VALUES ('THR1P', '{0}', '0071000123', '{1}')", "0071000123")>
    <InlineData("HR63", "INSERT INTO HR_tblEmpSalary (RowID, EmpRowID, DocumentID, Date1, IsSI) VALUES ('THR1P', '{0}', 'QĐ-THR1', '{1}', 1)", "QĐ-THR1")>
    <InlineData("HR64", "INSERT INTO HR_tblEmpAcciInsur (RowID, EmpRowID, Date1, Remark1) VALUES ('THR1P', '{0}', '{1}', 'BH tai nạn THR1')", "BH tai nạn THR1")>
    <InlineData("HR67", "UPDATE HR_tblEmpList SET BirthDay = '1950-01-01' WHERE EmpRowID = '{0}'", "Nhân viên HR")>
    <InlineData("HR71", "", "Nhân viên HR")>
    <InlineData("HR72", "UPDATE HR_tblEmpList SET BirthDay = '{4}' WHERE EmpRowID = '{0}'", "Nhân viên HR")>
    <InlineData("HR73", "INSERT INTO HR_tblEmpFamily (RowID, EmpRowID, FullName, BirthDay) VALUES ('THR1P', '{0}', 'Con THR1', '{1}')", "Con THR1")>
    <InlineData("HR74", "INSERT INTO HR_tblEmpSalary (RowID, EmpRowID, Date1) VALUES ('THR1P', '{0}', '{1}'); INSERT INTO HR_tblEmpSalaryA (RowID, RefRowID, AllowanceID, Remark) VALUES ('THR1P', 'THR1P', 'THRA', 'Phụ cấp THR1')", "Phụ cấp THR1")>
    <InlineData("HR76", "INSERT INTO HR_tblEmpPunish (RowID, EmpRowID, PunishNo, PunishDate) VALUES ('THR1P', '{0}', 'KL-THR1', '{2}')", "KL-THR1")>
    <InlineData("HR77", "INSERT INTO HR_tblEmpUniform (RowID, EmpRowID, DocumentID, DocumentDate) VALUES ('THR1P', '{0}', 'CP-THR1', '{2}')", "CP-THR1")>
    <InlineData("HR79", "INSERT IGNORE INTO CL_tblJobTitle (JobTitleID, JobTitleName1) VALUES ('THRJ', 'Thợ HR'); UPDATE HR_tblEmpJob SET JobTitleID = 'THRJ' WHERE EmpRowID = '{0}'", "Thợ HR")>
    <InlineData("HR80", "INSERT INTO HR_tblEmpJob (RowID, EmpRowID, BranchID, Date1, DecisionNo) VALUES ('THR1P', '{0}', 'CN01', '{2}', 'QĐ-THR1')", "QĐ-THR1")>
    Public Sub Reports_PrintTheRowsTheyReport(code As String, row As String, shown As String)
        ' Each case seeds THR1 and then its own rows, dated from the date shown by the report.
        Employee()
        Dim screen = Session.Open(code)
        Dim d2 = Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2
        ' {0} is Emp, {1} is d2 − 10 days, {2} is d2, {3} is d2 + 5 days, and {4} is d2 − 30
        ' years. Splitting on "; " lets one case run two statements, and HR71's empty text yields
        ' no statement at all.
        For Each statement In String.Format(row, Emp, d2.AddDays(-10).ToString("yyyy-MM-dd"), d2.ToString("yyyy-MM-dd"), d2.AddDays(5).ToString("yyyy-MM-dd"),
                                      d2.AddYears(-30).ToString("yyyy-MM-dd")).Split({"; "}, StringSplitOptions.RemoveEmptyEntries)
            Exec(statement)
        Next
        Session.Press(screen, "btnPrint")
        ' Last takes the preview that Print has just opened, not an earlier one still among the
        ' MDI children.
        Dim preview = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last()
        Dim texts = String.Join(" ", Session.Printed(preview))
        ' Both forms are closed before the assertions, so a failed case does not leave them open
        ' for the next one.
        preview.Close()
        screen.Close()
        If code <> "HR79" Then Assert.Contains(Emp, texts)
        Assert.Contains(shown, texts)
    End Sub

    ' The screens' prints: HRE's record and card (the print dialog's choice), HRM's case, HRFU's meal document (the current row) and
    ' HRFL's meal list each preview their template over the rows the print procedure wrote.
    <Theory>
    <InlineData("HRE1", "Nhân viên HR")>
    <InlineData("HRE2", "Nhân viên HR")>
    <InlineData("HRM", "Khám thai THR1")>
    <InlineData("HRFU", "Suất ăn HR")>
    <InlineData("HRFL", "Suất ăn HR")>
    Public Sub Screens_PrintTheirRows(print As String, shown As String)
        ' Seeds a meal sheet, a maternity case and a check-up, all under THR1 and dated today, so
        ' every print case finds its rows.
        Employee()
        Exec("INSERT INTO HR_tblFoodsList (FoodsID, FoodsName, Price) VALUES ('THRF', 'Suất ăn HR', 25000)")
        ' The sheet is filed under the current period JS_PeriodID, so the HRFU and HRFL screens
        ' list it.
        Exec("INSERT INTO HR_tblFoods (MRowID, BranchID, PeriodID, Memo1) VALUES ('THR1P', 'CN01', '" & JS_PeriodID & "', 'Suất ăn THR1')")
        Exec("INSERT INTO HR_tblFoodsEmp (MRowID, EmpRowID, FoodsID, WorkDate, Quantity, Amount) VALUES ('THR1P', '" & Emp & "', 'THRF', CURDATE(), 1, 25000)")
        Exec("INSERT INTO HR_tblMaternity (MRowID, EmpRowID, FetusDate, Memo1) VALUES ('THR1P', '" & Emp & "', CURDATE(), 'Thai sản THR1')")
        Exec("INSERT INTO HR_tblMaternityDetail (RowID, MRowID, AlertDate, Remark) VALUES ('THR1P', 'THR1P', CURDATE(), 'Khám thai THR1')")
        ' HRE1 and HRE2 both open HRE; the print dialog's choice decides which of the two is
        ' printed.
        Dim screen = Session.Open(If(print.StartsWith("HRE"), "HRE", print))
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        ' HRFL prints the whole list and needs no focus. HRFU's documents are found by MRowID, the
        ' other screens' rows by EmpID.
        If print <> "HRFL" Then list.FocusedRowHandle = RowOf(list, If(print = "HRFU", "MRowID", "EmpID"), If(print = "HRFU", "THR1P", Emp))
        Application.DoEvents()
        ' Print is on the screen's action bar.
        Dim press As Action = Sub() Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnPrint")
        If print.StartsWith("HRE") Then
            OnDialog(Of HR_prtEmpList)(Sub(f)
                                           ' The radio group takes the print code itself (HRE1 or
                                           ' HRE2) as its value.
                                           Session.Enter(f, "JS_RadioGroup1", print)
                                           Session.Press(Session.Find(Of Control)(f, "JS_PrintBar1"), "btnPrint")
                                       End Sub, press)
        Else
            press()
        End If
        Dim preview = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last()
        Dim texts = String.Join(" ", Session.Printed(preview))
        preview.Close()
        ' The meal list shows the meal code rather than the employee, so HRFL checks THRF.
        Assert.Contains(If(print = "HRFL", "THRF", Emp), texts)
        Assert.Contains(shown, texts)
    End Sub

    ' HRA and HRG each print the allowance kinds added under them, not the other's.
    <Fact>
    Public Sub Allowance_PrintsTheKindsOfItsOwnMenu()
        Dispose()
        ' Seeds one allowance under each menu, with different names and calculation codes.
        Exec("INSERT INTO HR_tblAllowance (AllowanceID, AllowanceName1, BranchID, CalcID, MenuID) VALUES ('THRA', 'Phụ cấp', 'CN01', 'C01', 'HRA'), ('THRG', 'Quà Tết', 'CN01', 'C99', 'HRG')")
        For Each code In {"HRA", "HRG"}
            Dim screen = Session.Open(code)
            Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnPrint")
            Dim shown = Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last())
            ' Single requires exactly one printed line starting with THR, so the other menu's
            ' allowance must be missing. The line starts with the code, the name and the
            ' calculation code.
            Assert.StartsWith(If(code = "HRA", "THRA Phụ cấp C01 ", "THRG Quà Tết C99 "), shown.Single(Function(l) l.StartsWith("THR")))
        Next
    End Sub
End Class
