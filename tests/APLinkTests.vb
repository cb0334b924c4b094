' UI tests open screens of other modules, reach the AP dialogs they open, and check the result on
' the screen or in the database. Fixtures carry T9L ids: each test deletes what an earlier run
' left, inserts with INSERT IGNORE, then drives the screen through Session. Dialogs opened by a
' blocking call are handled by OnDialog, which matches any visible form of the type, fails the
' test if none appeared, and can be nested for a dialog opened from another dialog. SupportPanel
' and SendRequest form the path to the mail sender setup used by the e-mail test.
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP

' AP screens reached from the module screens that open them (EM's machines, HR's pickers, the dashboard's support panel) and GA's
' ledger on its own layouts, on rows the tests enter.
<Collection("Program")>
Public Class APLinkTests
    Private Shared Sub Exec(sql As String)
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            .ExecNonTrans()
        End With
    End Sub

    Private Shared Function Rows(sql As String) As String()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Return .ReturnDataTable().Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
        End With
    End Function

    ' Does the work on the dialog of type T that open shows, and closes it (out of any edit) if the work left it open; fails if none showed.
    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
        Dim failed As Exception = Nothing, shown = False
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Any visible T matches here, whether modal or not.
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   shown = True
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                   End Try
                                   ' Only a dialog still shown modally without a result is
                                   ' cancelled; one that work already closed, or a non-modal one,
                                   ' is left as it is.
                                   If f.Visible AndAlso f.Modal AndAlso f.DialogResult = DialogResult.None Then
                                       If TypeOf f Is JS_Form Then CType(CObj(f), JS_Form).iStatus = 1
                                       f.DialogResult = DialogResult.Cancel
                                   End If
                               End Sub
        timer.Start()
        open()
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
        ' Checked after the rethrow, so an exception from work is reported first, and a form that
        ' never showed fails the test instead of passing silently.
        Assert.True(shown, GetType(T).Name & " did not open")
    End Sub

    Private Shared Function RowOf(grid As GridView, field As String, value As String) As Integer
        Return Enumerable.Range(0, grid.RowCount).Where(Function(i) CStr(grid.GetRowCellValue(i, field)) = value).DefaultIfEmpty(-1).First()
    End Function

    <Fact>
    Public Sub MachineLock_LocksTheMachineEnteredOnEELAndItShowsLockedOnReopen()
        Exec("DELETE FROM EM_tblMachine WHERE MachineID = 'T9LM'")
        Exec("INSERT IGNORE INTO EM_tblModel (ModelID, ModelName1) VALUES ('T9LMD', 'Mẫu máy thử')")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment) VALUES ('T9LPX', 'Phân xưởng thử', 1)")
        ' The shared department table is set to Nothing after the department insert, so it holds
        ' nothing read before that row existed.
        JS_dtDepart = Nothing
        Dim screen = Session.Open("EEL")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMachineID", "T9LM")
        Session.Enter(screen, "txtMachineName1", "Máy ép thử")
        Session.Enter(screen, "slkModelID", "T9LMD")
        Session.Enter(screen, "slkDepartID", "T9LPX")
        Session.Enter(screen, "cmbBranchID", JS_BranchID)
        Session.Enter(screen, "cmbPeriodID1", JS_PeriodID)
        Session.Enter(screen, "cmbPeriodID2", JS_PeriodID)
        Session.Press(screen, "btnSave")
        Dim list = Session.Find(Of JS_GridView)(screen, "dgvList")
        ' The saved machine's row is ticked before the header button and the lock dialog act.
        list.CheckSelection.SelectRow(RowOf(list, "MachineID", "T9LM"), True)
        Dim group = Session.Find(Of Welvotro.Libs.JS_GroupControl)(screen, "grbList")
        group.PerformCustomButtonClick(group.CustomHeaderButtons(0))
        OnDialog(Of CL_frmLock)(Sub(f)
                                    Session.Enter(f, "opt", CByte(1))
                                    Session.Press(f, "btnSave")
                                End Sub, Sub() Session.Press(screen, "btnLock"))
        ' A fresh EEL screen reads the list again, so IsLocked reflects what was saved.
        list = Session.Find(Of JS_GridView)(Session.Open("EEL"), "dgvList")
        Assert.True(CBool(list.GetRowCellValue(RowOf(list, "MachineID", "T9LM"), "IsLocked")))
    End Sub

    <Fact>
    Public Sub EmployeePicker_F3OnTheMaternityCaseBringsThePickedEmployeeBackAndTheCaseSavesForHer()
        ' Earlier cases are found through a join, since the maternity table is keyed by EmpRowID
        ' rather than EmpID.
        Exec("DELETE m FROM HR_tblMaternity m JOIN HR_tblEmpList e ON e.EmpRowID = m.EmpRowID WHERE e.EmpID = 'T9LE'")
        Exec("INSERT IGNORE INTO HR_tblEmpList (EmpRowID, EmpID, EmpName) VALUES ('T9LE', 'T9LE', 'Nguyễn Thị Thử')")
        ' The job row places the employee in JS_BranchID, which the case screen is later expected
        ' to show as its branch.
        Exec("INSERT IGNORE INTO HR_tblEmpJob (RowID, EmpRowID, BranchID, Date1) VALUES ('T9LE', 'T9LE', '" & JS_BranchID & "', '2020-01-01')")
        Dim screen = Session.Open("HRM")
        Session.Press(screen, "btnAdd")
        ' F3 is sent to this combo through the protected OnKeyDown by reflection, which is
        ' expected to open the picker AP_frmPrintListed.
        Dim combo = Session.Find(Of Control)(screen, "cmbEmpID")
        OnDialog(Of AP_frmPrintListed)(Sub(f)
                                           ' Find loads the picker's list before the row is
                                           ' searched; the employee id sits in its PrintID column.
                                           Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                                           Dim list = Session.Find(Of GridView)(f, "dgvList")
                                           list.FocusedRowHandle = RowOf(list, "PrintID", "T9LE")
                                           Session.Press(f, "btnSave")
                                       End Sub, Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(combo, {New KeyEventArgs(Keys.F3)}))
        Assert.Equal("Nguyễn Thị Thử", Session.Find(Of Control)(screen, "txtEmpName").Text)
        Assert.Equal(JS_BranchID, Session.Find(Of Control)(screen, "cmbBranchID").Text)
        Session.Enter(screen, "dteFetusDate", Today.AddMonths(3))
        Session.Press(screen, "btnSave")
        ' Reopening HRM reloads the case list from the database.
        Dim cases = Session.Find(Of GridView)(Session.Open("HRM"), "dgvList")
        Assert.NotEqual(-1, RowOf(cases, "EmpID", "T9LE"))
    End Sub

    ' The dashboard's support panel (its navigation bar's "Help" item) in a fresh main window, as the user opens it.
    Private Shared Function SupportPanel() As Welvotro.AD.AD_ucSupports
        ' Earlier main windows are disposed so that only one dashboard exists for the Single
        ' below.
        For Each old In Application.OpenForms.OfType(Of Welvotro.frmMain).ToArray()
            old.Dispose()
        Next
        Dim main As New Welvotro.frmMain
        main.Show()
        ' DoEvents lets queued messages run, so the dashboard child is present in MdiChildren.
        Application.DoEvents()
        Dim dashboard = main.MdiChildren.OfType(Of Welvotro.AD.AD_frmDashboard).Single()
        Dim nav = Session.Find(Of DevExpress.XtraBars.Navigation.OfficeNavigationBar)(dashboard, "OfficeNavigationBar1")
        Dim help = nav.Items.Cast(Of DevExpress.XtraBars.Navigation.NavigationBarItem).Single(Function(i) "Help".Equals(i.Tag))
        ' The item is opened by clicking the bar's Button whose Text matches the item tagged Help.
        nav.Controls.OfType(Of Button).Single(Function(b) b.Text = help.Text).PerformClick()
        ' The panel is searched for through all nested controls of the dashboard.
        Return dashboard.Controls.Find("pnlDashboard", True).Single().Controls.OfType(Of Welvotro.AD.AD_ucSupports).Single()
    End Function

    ' A new support request written on the panel and sent; with no mail account set, the sender setup (AP_frmEmailDefault) opens.
    Private Shared Sub SendRequest(subject As String, work As Action(Of AP_frmEmailDefault))
        Dim panel = SupportPanel()
        ' The inner OnDialog asserts that the sender setup shows, on the first request and again
        ' on the second.
        OnDialog(Of Welvotro.AD.AD_frmSupports)(Sub(f)
                                                    Session.Enter(f, "txtSubjects", subject)
                                                    Session.Enter(f, "txtRemark", "Không in được phiếu")
                                                    Session.Enter(f, "txtEmail", "ketoan@example.com")
                                                    OnDialog(work, Sub() Session.Press(f, "btnPrint"))
                                                End Sub, Sub() Session.Press(panel, "btnAdd"))
    End Sub

    <Fact>
    Public Sub EmailDefault_FromASupportRequestSavesTheCompanyAccountAndItComesBackOnTheNextRequest()
        Exec("DELETE FROM AD_tblSupports WHERE Subjects LIKE 'T9L%'")
        ' The sender name ends in a value from the clock, so a name saved by an earlier run cannot
        ' satisfy the second check.
        Dim sender = "Hỗ trợ " & Now.Ticks Mod 100000
        SendRequest("T9L yêu cầu 1", Sub(f)
                                         Session.Press(f, "btnEdit")
                                         Session.Enter(f, "txtEmailSender", sender)
                                         Session.Enter(f, "txtEmailAddr", "hotro@example.com")
                                         Session.Enter(f, "txtEmailPass", "secret")
                                         Session.Enter(f, "txtEmailHost", "localhost")
                                         Session.Press(f, "btnSave")
                                     End Sub)
        ' The first request must be stored under its subject.
        Assert.NotEmpty(Rows("SELECT MRowID FROM AD_tblSupports WHERE Subjects = 'T9L yêu cầu 1'"))
        ' On the second request the setup form must show the sender saved during the first.
        SendRequest("T9L yêu cầu 2", Sub(f) Assert.Equal(sender, Session.Find(Of Control)(f, "txtEmailSender").Text))
    End Sub

    <Fact>
    Public Sub Ledger_ShowsTheEnteredLinesWithTheirOffsetAccountsInBothLayouts()
        ' Detail lines are deleted before their entry, and both are rebuilt so the entry holds
        ' exactly these two balanced lines dated today.
        Exec("DELETE FROM GA_tblEntryDetail WHERE MRowID = 'T9LG1'")
        Exec("DELETE FROM GA_tblEntry WHERE MRowID = 'T9LG1'")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, Memo1, TransID) VALUES ('T9LG1', 'T9-PT01', CURDATE(), 'Thu tiền thử', 'GJ')")
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, Credit, iRow) VALUES ('T9LG1A', 'T9LG1', 'T9L111', 250000, 0, 1), ('T9LG1B', 'T9LG1', 'T9L511', 0, 250000, 2)")
        Dim screen = Session.Open("GA12")
        ' Both period dates are today, matching the entry's CURDATE, and the account filter T9L111
        ' picks one of the two lines.
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today
        Session.Find(Of AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        Session.Find(Of AP_PrintListed)(screen, "AP_AcctListed1").Text = "T9L111"
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        ' The first layout shows one row for the T9L111 line, with its debit of 250000.
        Assert.Equal(1, grid.RowCount)
        Assert.Equal("T9-PT01", grid.GetRowCellValue(0, "DocumentID"))
        Assert.Equal(250000D, CDec(grid.GetRowCellValue(0, "BaseDeb")))
        ' Value 2 switches the layout. The same view then shows T9L511, the entry's other line, as
        ' the offset account, with the amount under DebBase.
        Session.Find(Of AP_Option2)(screen, "AP_Option21").Value = 2
        Session.Press(screen, "btnGrid")
        Assert.Equal("T9L511", grid.GetRowCellValue(0, "OffAcctID"))
        Assert.Equal(250000D, CDec(grid.GetRowCellValue(0, "DebBase")))
    End Sub
End Class
