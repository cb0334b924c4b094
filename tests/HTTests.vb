' Drives the timekeeping screens the way a user would, through the Session helper. Each test
' reseeds the database with direct SQL, opens a screen by its menu code, enters or picks values
' and presses buttons. It then checks table rows read back by Scalar, or cells of the screen's
' grids. Exec and Scalar share the JS_SVR command object, so each call sets its command type, text
' and parameters afresh. Every test starts from Rows or ReportRows because all tests work on the
' same database. OnDialog works inside a modal form while the call that opened it is still
' blocked, and results are compared as concatenated strings so one assertion covers several
' columns and rows.
Imports DevExpress.XtraGrid.Views.Grid

' HT's timekeeping: time sheets entered by day rows (HTV) saved and reopened, a line that another sheet already holds refused,
' the clock's scans fetched from an attendance server (a database on this server, as its server row names) and worked into days
' (HT31, HT39), the monthly totals (HT98) and the monthly time sheet (HT62) from the sheets' lines, and the shift list (HTS) with
' the default shifts (HT42), the shift plan (HTW), overtime (HTO), HTH's day columns, piece rates (HTP), series ratios (HTCS), leave
' adjustments and rules (HT58, HT59), HT35's corrected scans, HT36's days worked, item ratios (HTCI), bonus lines (HTB), HTW's and HTO's Excel
' sheets, the reports (HT61, HT68, HT72, HT63-HT81) with their prints and the screens' prints. Employees, the department and the scans
' are put in as rows.
<Collection("Program")>
Public Class HTTests
    ''' <summary>
    ''' Runs one statement that returns no rows. JS_SVR is shared by both helpers, so the command
    ''' type and the parameter list are set on every call; without SqlParaClear a parameter left by
    ''' an earlier command would go along with this text.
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
    ''' Returns the first column of the first row. Callers choose queries that give a row:
    ''' aggregates, or a single row picked by its key. Rows(0) throws on an empty result, and a NULL
    ''' comes back as DBNull, which CStr does not accept; that is why string queries that may match
    ''' nothing wrap GROUP_CONCAT in IFNULL.
    ''' </summary>
    Private Shared Function Scalar(sql As String) As Object
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Return .ReturnDataTable().Rows(0)(0)
        End With
    End Function

    ''' <summary>
    ''' Base date of every line the tests write, computed once when the class is first used, so all
    ''' tests in a run share it. The HTH tests read a line on Day1 back from the Day01 column, so
    ''' the tests take Day1 to be the first day of the current month.
    ''' </summary>
    Private Shared ReadOnly Day1 As Date = JS_Date1(JS_CurrentDate)

    ' Shift HTT8 (08:00-12:00, 13:00-17:00, 8 hours, a day's work), paid rest shift HTTP; employees HTT1 and HTT2 of department HTTD
    ' on time pay; no sheets, scans or results.
    Private Shared Sub Rows()
        ' Empties every table the tests fill, not just the HTT rows. Whole-table checks, such as
        ' COUNT(*) on HT_tblTimeDetail or a GROUP_CONCAT with no WHERE, then see only what the
        ' running test wrote.
        For Each t In {"HT_tblTimeDetail", "HT_tblTime", "HT_tblMachineTime1", "HT_tblMachineWork", "HT_tblMaster", "HT_tblShiftDefault", "HT_tblTimeOver", "HT_tblTimeOverDetail",
                       "HT_tblShiftVert", "HT_tblShiftVertDetail", "HT_tblItem", "HT_tblItemDetail", "HT_tblItemEmp", "HT_tblConvertSeries", "HT_tblConvertItem", "HT_tblSeniorDay", "HT_tblSeniorAdj"}
            Exec("DELETE FROM " & t)
        Next
        ' Only shifts whose IDs start with HTT are removed and other shifts stay; the shift list
        ' test counts the HTT shifts alone for that reason.
        Exec("DELETE FROM HT_tblShiftList WHERE ShiftID LIKE 'HTT%'")
        ' HTT8's four times share a fixed date, and the tests read back only their time of day, as
        ' in the HTS print's 08:00 12:00 13:00 17:00. Nine hours from start to end, less the
        ' one-hour break, match ShiftHour 8.
        Exec("INSERT INTO HT_tblShiftList (ShiftID, ShiftName1, ShiftWork, ShiftHour, Time1, Time2, Time3, Time4, iShift) VALUES " &
             "('HTT8', 'Ca hành chính', 1, 8, '2000-01-01 08:00', '2000-01-01 12:00', '2000-01-01 13:00', '2000-01-01 17:00', 1)")
        ' HTTP has no times, iShift 2 and iSalary1 1. A line on it is what the monthly totals
        ' count as HTT2's paid day off (OffDay 1), and what HT81 takes from the leave left.
        Exec("INSERT INTO HT_tblShiftList (ShiftID, ShiftName1, ShiftWork, ShiftHour, iShift, iSalary1) VALUES ('HTTP', 'Nghỉ phép', 1, 8, 2, 1)")
        ' The department may already exist from an earlier run. ON DUPLICATE KEY keeps that row
        ' and only forces IsDepartment back to 1, and INSERT IGNORE on the branch link likewise
        ' leaves an existing row alone instead of failing on the key.
        Exec("INSERT INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment) VALUES ('HTTD', 'Tổ chấm công', 1) ON DUPLICATE KEY UPDATE IsDepartment = 1")
        Exec("INSERT IGNORE INTO CL_tblObjectDepart (ObjectID, BranchID) VALUES ('HTTD', 'CN01')")
        ' An employee's job and salary rows go first, the employee's list row last.
        Exec("DELETE FROM HR_tblEmpJob WHERE EmpRowID LIKE 'HTT%'") : Exec("DELETE FROM HR_tblEmpSalary WHERE EmpRowID LIKE 'HTT%'")
        Exec("DELETE FROM HR_tblEmpList WHERE EmpRowID LIKE 'HTT%'")
        ' HTT1 and HTT2 each get the three rows an employee needs here: the list entry, a job in
        ' branch CN01 and department HTTD, and salary type TG. The branch is what HT42's branch
        ' right matches. TG comes back as SalaryID on a saved line.
        For Each e In {"1", "2"}
            Exec("INSERT INTO HR_tblEmpList (EmpRowID, EmpID, EmpName, EnterDate) VALUES ('HTT" & e & "', 'HTT" & e & "', 'Nhân viên " & e & "', '2025-01-01')")
            Exec("INSERT INTO HR_tblEmpJob (RowID, EmpRowID, BranchID, DepartID, Date1) VALUES ('HTT" & e & "', 'HTT" & e & "', 'CN01', 'HTTD', '2025-01-01')")
            Exec("INSERT INTO HR_tblEmpSalary (RowID, EmpRowID, SalaryID, Date1) VALUES ('HTT" & e & "', 'HTT" & e & "', 'TG', '2025-01-01')")
        Next
    End Sub

    ''' <summary>
    ''' Runs work on a modal form of type T while the call in open that shows it is still blocked. A
    ''' Windows Forms timer keeps ticking inside the modal message loop, so every 100 ms the tick
    ''' looks for a visible form of type T. Once one is found, work runs once and the form is closed
    ''' if work left it open. An exception from work is carried out and rethrown after open has
    ''' returned. If open returns before any visible T appeared, work does not run.
    ''' </summary>
    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
        Dim failed As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Application.OpenForms can still list hidden forms, so only a
                                   ' visible instance counts; the first one is taken when several
                                   ' are open.
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                   If f Is Nothing Then Return
                                   ' The timer stops before work runs. Work may pump messages
                                   ' itself, as the clock test does with DoEvents while waiting on
                                   ' the progress bar, and a tick fired during that would find the
                                   ' same form and run work again.
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       ' Kept instead of thrown, so the failure surfaces from
                                       ' OnDialog itself once the dialog is closed and open has
                                       ' returned.
                                       failed = ex
                                   End Try
                                   ' Setting DialogResult on a modal form ends its modal loop, so
                                   ' open returns even when work only read the form. A form that
                                   ' is hidden, not modal, or already given a result is left as it
                                   ' is.
                                   If f.Visible AndAlso f.Modal AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                               End Sub
        ' The timer must start before open, because open does not return until the dialog closes.
        timer.Start()
        open()
        timer.Dispose()
        ' Raised only after the timer is disposed, so a failing check leaves no timer running into
        ' the next test.
        If failed IsNot Nothing Then Throw failed
    End Sub

    ' A button the screen shows in a drop-down panel, clicked as the user does once the panel is open.
    Private Shared Sub Click(screen As Control, button As String)
        ' OnClick is protected on Control, so it is reached by reflection with the Instance and
        ' NonPublic flags. Calling it raises the Click event directly, which does not depend on
        ' the drop-down panel being shown or the button being visible.
        Dim b = Session.Find(Of Control)(screen, button)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(b, {EventArgs.Empty})
        ' Lets whatever the click handler posted to the message queue run before the caller reads
        ' the screen or presses the next button.
        Application.DoEvents()
    End Sub

    ' Adds a sheet (HTV time, HTA days off: the whole shift) of the department for this month with a line a (employee, day, shift, time hours,
    ' overtime hours) and presses save.
    Private Shared Function AddSheet(code As String, memo As String, ParamArray lines As (Emp As String, Day As Date, Shift As String, Hours As Decimal, Over As Decimal)()) As Form
        ' btnAdd starts a new sheet, and the department is entered before any line so the sheet
        ' belongs to HTTD.
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkDepartID", "HTTD")
        Session.Enter(screen, "txtMemo1", memo)
        ' Lines are added as rows of the sheet's List object rather than typed into the grid, so
        ' no grid cell handler fills dependent columns; every column the save reads is set here by
        ' hand.
        Dim sheet = Session.Find(Of HT.HT_clsTimeVert)(screen, "List")
        For Each l In lines
            With sheet.EmpNew()
                ' ShiftHour is 8 for every line, the hours of both HTT8 and HTTP. Each total
                ' equals its first part because the second part is 0: Hours 9 gives WorkHour1 9,
                ' WorkHour2 0 and WorkHour 9. The N columns are all 0.
                .Item("EmpRowID") = l.Emp : .Item("EmpID") = l.Emp : .Item("WorkDate") = l.Day : .Item("ShiftID") = l.Shift : .Item("ShiftHour") = 8D
                .Item("iShift") = 1 : .Item("WorkHour1") = l.Hours : .Item("WorkHour2") = 0D : .Item("WorkHour") = l.Hours
                .Item("WorkHourT1") = l.Over : .Item("WorkHourT2") = 0D : .Item("WorkHourT") = l.Over
                .Item("WorkHourN1") = 0D : .Item("WorkHourN2") = 0D : .Item("WorkHourN") = 0D
                ' For HTA the line also carries HalfID 4NC and takes iShift 2, the value the rest
                ' shift HTTP has in the shift list.
                If code = "HTA" Then .Item("HalfID") = "4NC" : .Item("iShift") = 2
            End With
        Next
        ' The screen is returned after save so callers can read its iStatus. The tests expect 1
        ' after a save that went through and another value after one that was refused.
        Session.Press(screen, "btnSave")
        Return screen
    End Function

    <Fact>
    Public Sub TimeVert_SavesItsLinesAndTheyComeBackOnReopen()
        Rows()
        ' HTT1 has two lines on consecutive days and HTT2 one, giving three lines but two distinct
        ' employees, which is what the list's EmpCount must show. HTT1's first line has 9 hours, 1
        ' of them overtime.
        Dim screen = AddSheet("HTV", "Chấm công tổ", ("HTT1", Day1, "HTT8", 9D, 1D), ("HTT2", Day1, "HTT8", 8D, 0D), ("HTT1", Day1.AddDays(1), "HTT8", 8D, 0D))
        Assert.Equal(1, CInt(CType(screen, JS_Form).iStatus))
        ' A new screen reads the sheet back from the database, not from the form that saved it.
        screen = Session.Open("HTV")
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        ' Single also proves the sheet was saved once: Rows emptied HT_tblTime, so a second row
        ' with this memo would throw.
        Dim row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "Memo1")) = "Chấm công tổ")
        Assert.Equal(2, CInt(grid.GetRowCellValue(row, "EmpCount")))
        grid.FocusedRowHandle = row
        ' Selecting the document page while the sheet is focused on the list loads that sheet's
        ' lines into the List object read next.
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageDoc")
        Application.DoEvents()
        Dim lines = Session.Find(Of HT.HT_clsTimeVert)(screen, "List").EmpData.Rows.Cast(Of DataRow)().ToArray()
        Assert.Equal(3, lines.Length)
        Dim first = lines.Single(Function(r) CStr(r("EmpID")) = "HTT1" AndAlso CDate(r("WorkDate")) = Day1)
        ' The four checks are WorkHour 9, WorkHourT 1, ShiftHour 8, and WorkHour1 less WorkHourT1,
        ' 9 - 1 = 8.
        Assert.Equal({9D, 1D, 8D, CDec("8")}, {CDec(first("WorkHour")), CDec(first("WorkHourT")), CDec(first("ShiftHour")), CDec(first("WorkHour1")) - CDec(first("WorkHourT1"))})
        ' AddSheet never set SalaryID on the line, so TG can only come from HTT1's salary row that
        ' Rows seeded, filled in on save or reload.
        Assert.Equal("TG", CStr(first("SalaryID")))
    End Sub

    <Fact>
    Public Sub TimeVert_RefusesALineThatAnotherSheetHoldsAndKeepsNothingOfIt()
        Rows()
        ' The first sheet, holding HTT1 on Day1, must save with status 1 before the clash can be
        ' tried.
        Assert.Equal(1, CInt(CType(AddSheet("HTV", "Lần một", ("HTT1", Day1, "HTT8", 8D, 0D)), JS_Form).iStatus))
        Dim screen As Form
        ' The refusal shows a message box; Session.Answer supplies OK for it inside this block, so
        ' the save returns instead of waiting on the box.
        Using Session.Answer(DialogResult.OK)
            ' HTT2's line is valid and comes first; HTT1's line on Day1 is the one the first sheet
            ' already holds.
            screen = AddSheet("HTV", "Lần hai", ("HTT2", Day1, "HTT8", 8D, 0D), ("HTT1", Day1, "HTT8", 8D, 0D))
        End Using
        ' Any status but 1 counts as refused; the table checks below show what was kept.
        Assert.NotEqual(1, CType(screen, JS_Form).iStatus)
        ' The whole second sheet is dropped, not just the clashing line. Only the first memo
        ' remains and HT_tblTimeDetail holds one line, so HTT2's valid line was not kept either.
        Assert.Equal("Lần một", CStr(Scalar("SELECT GROUP_CONCAT(Memo1) FROM HT_tblTime")))
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM HT_tblTimeDetail")))
    End Sub

    ' The attendance software's database: <this database>_src with its scan table, named by a server row of HT31.
    Private Shared Sub ScanServer(ParamArray scans As (Emp As String, Time As Date)())
        ' The scan database takes the current database's name with _src added, on the same server.
        ' CREATE OR REPLACE drops the scans of any earlier call.
        Dim db = CStr(Scalar("SELECT DATABASE()"))
        Exec("CREATE DATABASE IF NOT EXISTS `" & db & "_src`")
        Exec("CREATE OR REPLACE TABLE `" & db & "_src`.CHECKINOUT (USERID VARCHAR(20), CHECKTIME DATETIME)")
        For Each s In scans
            ' Scan times are written to the minute as yyyy-MM-dd HH:mm, one INSERT per scan.
            Exec("INSERT INTO `" & db & "_src`.CHECKINOUT VALUES ('" & s.Emp & "', '" & s.Time.ToString("yyyy-MM-dd HH:mm") & "')")
        Next
        ' The connection string comes from the config file beside the program's binaries, from the
        ' entry named Default. It is pointed at the _src database by replacing its Database=<db>;
        ' segment, which relies on that segment being written exactly so, trailing semicolon
        ' included.
        Dim config = Xml.Linq.XDocument.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Welvotro.SVR.dll.config"))
        Dim cnn = config.Descendants("add").First(Function(a) CStr(a.Attribute("name")) = "Default").Attribute("connectionString").Value
        ' The server table is emptied so HT31 fetches from this one row only. Its query maps
        ' USERID to EmpID and CHECKTIME to ScanTime, and keeps the scans between the values passed
        ' for @Date1 and @Date2.
        Exec("DELETE FROM HT_tblMachineTimeSvr")
        Exec("INSERT INTO HT_tblMachineTimeSvr (SvrName, SvrSQL, SvrType, SqlQuery) VALUES ('Máy chấm công', '" & cnn.Replace("Database=" & db & ";", "Database=" & db & "_src;") &
             "', 'SQL', 'SELECT USERID AS EmpID, CHECKTIME AS ScanTime FROM CHECKINOUT WHERE CHECKTIME BETWEEN @Date1 AND @Date2')")
    End Sub

    <Fact>
    Public Sub Clock_FetchesTheScansOfTheStaffAndWorksThemIntoDays()
        Rows()
        ' Both employees get HTT8 as their default shift, and their day's work is calculated
        ' against its times.
        Exec("INSERT INTO HT_tblShiftDefault (EmpRowID, ShiftID) VALUES ('HTT1', 'HTT8'), ('HTT2', 'HTT8')")
        ' HTT1 in 08:10, out 18:00: 8:50 less the lunch break, 8 hours and 50 minutes over, 10 minutes late; HTT2 one scan; ZZZ none of the staff.
        ScanServer(("HTT1", Day1.AddHours(8).AddMinutes(10)), ("HTT1", Day1.AddHours(12)), ("HTT1", Day1.AddHours(18)),
                   ("HTT2", Day1.AddHours(7).AddMinutes(55)), ("ZZZ", Day1.AddHours(8)))
        Dim screen = Session.Open("HT31")
        ' btnSQL sits in a drop-down panel, so it is raised through Click. It opens the fetch
        ' dialog, and the dialog's btnPrint runs the fetch.
        OnDialog(Of HT.HT_frmMachineTime1Svr)(Sub(f) Session.Press(f, "btnPrint"), Sub() Click(screen, "btnSQL"))
        ' Five scans go in and four come back: HTT1's three and HTT2's one. ZZZ matches no
        ' employee and is not kept. The screen's list shows the same four.
        Assert.Equal(4L, CLng(Scalar("SELECT COUNT(*) FROM HT_tblMachineTime1")))
        Assert.Equal(4, Session.Find(Of GridView)(screen, "dgvList").RowCount)

        ' HT39 is opened from the menu and shows HT_frmMachineCalc as a dialog. Its btnPrint
        ' starts the calculation, which reports its progress through the print bar.
        OnDialog(Of HT.HT_frmMachineCalc)(Sub(f)
                                               Session.Press(f, "btnPrint")
                                               Dim bar = Session.Find(Of JS_PrintBar)(f, "JS_PrintBar1")
                                               Dim until = Now.AddSeconds(30)
                                               ' Pumps messages for up to 30 seconds until the
                                               ' bar's message holds an opening parenthesis, the
                                               ' sign the wait takes for the end of the run. The
                                               ' message must then contain hoàn thành.
                                               While Not bar.Msg.Contains("(") AndAlso Now < until
                                                   Application.DoEvents()
                                               End While
                                               Assert.Contains("hoàn thành", bar.Msg)
                                           End Sub, Sub() Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = "HT39"}))
        ' HTT1 is in at 08:10 and out at 18:00 on HTT8. 9 h 50 min less the 1 h break is 8 h 50
        ' min: 8.00 work hours, and the 50 minutes over give 50 / 60 = 0.83 overtime. LateMin is
        ' 08:10 - 08:00 = 10, and EarlyMin is 0 because 18:00 is after 17:00.
        Assert.Equal("8.00|0.83|10|0", CStr(Scalar("SELECT CONCAT(WorkHour, '|', WorkHourT, '|', LateMin, '|', EarlyMin) FROM HT_tblMachineWork WHERE EmpRowID = 'HTT1' AND WorkDate = '" & Day1.ToString("yyyy-MM-dd") & "'")))
        ' HTT2 scanned once, at 07:55; the day row exists but carries 0 hours.
        Assert.Equal(0D, CDec(Scalar("SELECT WorkHour FROM HT_tblMachineWork WHERE EmpRowID = 'HTT2'")))
    End Sub

    <Fact>
    Public Sub MonthlyTotalsAndTimeSheet_CountWorkedDaysAndPaidDaysOff()
        Rows()
        ' Against 8-hour shifts, HTT1's 8 hours and 4 hours make 1 + 0.5 = 1.50 days. HTT2's 10
        ' hours with 2 over make 1 day and 2 overtime hours.
        AddSheet("HTV", "Tháng", ("HTT1", Day1, "HTT8", 8D, 0D), ("HTT1", Day1.AddDays(1), "HTT8", 4D, 0D), ("HTT2", Day1, "HTT8", 10D, 2D))
        ' The HTA sheet puts HTT2's second day on the paid rest shift HTTP, which becomes OffDay
        ' 1.
        Assert.Equal(1, CInt(CType(AddSheet("HTA", "Nghỉ", ("HTT2", Day1.AddDays(1), "HTTP", 8D, 0D)), JS_Form).iStatus))
        ' HT98's calc dialog writes HT_tblMaster when its btnPrint is pressed.
        OnDialog(Of HT.HT_frmMasterCalc)(Sub(f) Session.Press(f, "btnPrint"), Sub() Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = "HT98"}))
        ' HTT1 took no day off, so OffDay is 0.00.
        Assert.Equal("1.50|0.00", CStr(Scalar("SELECT CONCAT(WorkDay, '|', OffDay) FROM HT_tblMaster WHERE EmpRowID = 'HTT1'")))
        Assert.Equal("1.00|1.00|2.00", CStr(Scalar("SELECT CONCAT(WorkDay, '|', OffDay, '|', WorkHourT) FROM HT_tblMaster WHERE EmpRowID = 'HTT2'")))

        ' HT62 reads the same month from the sheets' lines. For HTT2 it shows WorkDayO 1, OffDay2
        ' 1 and WorkHourT 2, matching the totals above.
        Dim report = Session.Open("HT62")
        Session.Press(report, "btnGrid")
        Dim grid = Session.Find(Of GridView)(report, "dgbGrid")
        ' The report covers all staff, so rows are narrowed to the HTT employees before counting.
        Dim found = Enumerable.Range(0, grid.RowCount).Where(Function(i) CStr(grid.GetRowCellValue(i, "EmpID")).StartsWith("HTT")).ToArray()
        Assert.Equal(2, found.Length)
        Dim second = found.Single(Function(i) CStr(grid.GetRowCellValue(i, "EmpID")) = "HTT2")
        Assert.Equal({1D, 1D, 2D}, {CDec(grid.GetRowCellValue(second, "WorkDayO")), CDec(grid.GetRowCellValue(second, "OffDay2")), CDec(grid.GetRowCellValue(second, "WorkHourT"))})
    End Sub

    <Fact>
    Public Sub ShiftList_SavesAShiftAndKeepsOneInUse()
        Rows()
        Dim screen = Session.Open("HTS")
        Session.Press(screen, "btnAdd")
        ' A new shift HTTN gets only an ID, a name and 7 hours; the save must store those hours.
        Session.Enter(screen, "txtShiftID", "HTTN")
        Session.Enter(screen, "txtShiftName1", "Ca đêm")
        Session.Enter(screen, "nudShiftHour", 7D)
        Session.Press(screen, "btnSave")
        Assert.Equal(7D, CDec(Scalar("SELECT ShiftHour FROM HT_tblShiftList WHERE ShiftID = 'HTTN'")))

        Dim defaults = Session.Open("HT42")
        ' After btnEdit, HTT1's row is found in the list's data table and changed there directly;
        ' btnSave writes it to HT_tblShiftDefault.
        Dim list = Session.Find(Of HT.HT_clsShiftDefault)(defaults, "List")
        Session.Press(defaults, "btnEdit")
        list.ListData.Rows.Cast(Of DataRow).Single(Function(r) CStr(r("EmpRowID")) = "HTT1")("ShiftID") = "HTTN"
        Session.Press(defaults, "btnSave")
        Assert.Equal("HTTN", CStr(Scalar("SELECT ShiftID FROM HT_tblShiftDefault WHERE EmpRowID = 'HTT1'")))

        ' A shift in use stays; one not in use goes.
        For Each shift In {"HTTN", "HTTP"}
            ' The screen is opened anew on each pass, so its list reflects the previous pass's
            ' delete.
            screen = Session.Open("HTS")
            Dim grid = Session.Find(Of GridView)(screen, "dgvList")
            grid.FocusedRowHandle = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "ShiftID")) = shift)
            Application.DoEvents()
            ' btnDel asks for confirmation, and Answer supplies Yes.
            Using Session.Answer(DialogResult.Yes)
                Session.Press(screen, "btnDel")
            End Using
        Next
        ' HTTN, now HTT1's default shift, is refused and stays. HTTP, which nothing here uses, is
        ' deleted. HTT8 was never tried.
        Assert.Equal("HTT8,HTTN", CStr(Scalar("SELECT GROUP_CONCAT(ShiftID ORDER BY ShiftID) FROM HT_tblShiftList WHERE ShiftID LIKE 'HTT%'")))
    End Sub

    ' HT42 for a user who is not an administrator, with the right to run it in CN01: its filter on that right (A.IsRun) lists the branch's staff.
    <Fact>
    Public Sub ShiftDefault_ListsTheStaffForAUserWithTheRight()
        Rows()
        ' THTN1 is added with False as its last argument and receives only the HT42 run right
        ' below.
        Session.UserAdd("THTN1", "pw", False)
        ' REPLACE overwrites a row left by an earlier run instead of failing on its key.
        Exec("REPLACE INTO AD_tblMenuAllow (UserID, BranchID, MenuID, IsRun) VALUES ('THTN1', 'CN01', 'HT42', 1)")
        ' The login changes the program's current user for everything after it. That is why the
        ' Finally block logs back in as ADMIN even when the check fails.
        Assert.True(frmLogin.LogIn("THTN1", "pw"))
        Try
            Dim list = Session.Find(Of HT.HT_clsShiftDefault)(Session.Open("HT42"), "List")
            ' HTT1 works in department HTTD of branch CN01, the branch the right was given for.
            Assert.Contains("HTT1", list.ListData.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("EmpID"))))
        Finally
            frmLogin.LogIn("ADMIN", "admin123")
        End Try
    End Sub

    ' Reads the sheets already put as z<OutputName>_<sheet> tables through the screen's find-bar Excel import (HT_frmImport on this period),
    ' answering the workbook dialog and any list of refused lines with OK.
    Private Shared Sub Import(screen As Form)
        ' The Excel item lives in btnTool's menu strip and is performed directly; the dialog it
        ' opens is the one OnDialog waits for. The Answer block wraps btnPrint because the boxes
        ' appear while the import runs.
        OnDialog(Of HT.HT_frmImport)(Sub(f)
                                         Using Session.Answer(DialogResult.OK)
                                             Session.Press(f, "btnPrint")
                                         End Using
                                     End Sub, Sub() Session.Find(Of JS_Button)(screen, "btnTool").MenuStrip.Items("btnExcel").PerformClick())
    End Sub

    ' HTV's Excel import (HT_frmImport, the sheet read into z<OutputName>_HT_tmpTimeVert): a sheet a department, and nothing at all while
    ' one line names an employee not on the list.
    <Fact>
    Public Sub TimeVertImport_MakesTheDepartmentsSheetAndNothingWhileALineIsWrong()
        Rows()
        ' sheet is the backtick-quoted name of the table the import reads, built from
        ' JS_OutputName; day is Day1 as a SQL date literal.
        Dim sheet = "`z" & JS_OutputName & "_HT_tmpTimeVert`", day = "'" & Day1.ToString("yyyy-MM-dd") & "'"
        Dim screen = Session.Open("HTV")
        ' The wrong pass runs first. It adds a line for HTTX, who is not an employee, and must
        ' leave nothing behind. The right pass must then show exactly one sheet, which also proves
        ' the failed pass kept none.
        For Each wrong In {True, False}
            ' The table is recreated on each pass, so the second pass does not read the wrong line
            ' again.
            Exec("CREATE OR REPLACE TABLE " & sheet & " (EmpID VARCHAR(20), WorkDate DATE, ShiftID VARCHAR(20), WorkHour1 DECIMAL(18,2), WorkHour2 DECIMAL(18,2))")
            Exec("INSERT INTO " & sheet & " VALUES ('HTT1', " & day & ", 'HTT8', 8, 0), ('HTT2', " & day & ", 'HTT8', 6, 0)" & If(wrong, ", ('HTTX', " & day & ", 'HTT8', 8, 0)", ""))
            Import(screen)
            ' The right pass gives one sheet for HTTD, menu HTV and memo Nhập từ Excel, with lines
            ' HTT1:8.00 and HTT2:6.00. On the wrong pass COUNT is 0 and the MAX and GROUP_CONCAT
            ' parts are NULL, so CONCAT is NULL and IFNULL returns 0.
            Assert.Equal(If(wrong, "0", "1|HTTD|HTV|Nhập từ Excel|HTT1:8.00,HTT2:6.00"), CStr(Scalar("SELECT IFNULL(CONCAT(COUNT(DISTINCT h.MRowID), '|', MAX(h.DepartID), '|', MAX(h.MenuID), '|', " &
                "MAX(h.Memo1), '|', GROUP_CONCAT(d.EmpRowID, ':', d.WorkHour1 ORDER BY d.EmpRowID)), '0') FROM HT_tblTime h JOIN HT_tblTimeDetail d ON d.MRowID = h.MRowID")))
        Next
    End Sub

    ' HT21's pieces by day columns, a line a day with pieces, and nothing while a line names a series not on the list; HT25's group sheet of a
    ' department for the month with the staff that share its pieces.
    <Fact>
    Public Sub PieceImports_SpreadTheDayColumnsAndMakeTheGroupSheetWithItsStaff()
        Rows()
        ' Series HTTS must exist for the import to accept its lines; HTTX does not exist.
        Exec("INSERT IGNORE INTO CL_tblItemSeries (SeriesID, SeriesName1) VALUES ('HTTS', 'Dòng thử')")
        ' z ends before the closing backtick; each use appends the table's suffix and the
        ' backtick, as in z & "Hori`". days declares the 31 columns Day01 to Day31.
        Dim z = "`z" & JS_OutputName & "_HT_tmpItem", days = String.Join(", ", Enumerable.Range(1, 31).Select(Function(i) "Day" & i.ToString("00") & " DECIMAL(18,2)"))
        ' A line's day comes from its own WorkDate or, when that is NULL, from the header's.
        ' IFNULL gives an empty string when no line exists, so CStr never meets a NULL.
        Dim lines = "SELECT IFNULL(GROUP_CONCAT(h.MenuID, ':', d.EmpRowID, ':', DAY(IFNULL(d.WorkDate, h.WorkDate)), ':', d.QtyUM ORDER BY d.EmpRowID, d.WorkDate), '') FROM HT_tblItem h JOIN HT_tblItemDetail d ON d.MRowID = h.MRowID"
        Dim screen = Session.Open("HT21")
        ' As in the HTV import, the wrong pass comes first and must save nothing.
        For Each wrong In {True, False}
            Exec("CREATE OR REPLACE TABLE " & z & "Hori` (EmpID VARCHAR(20), MachineID VARCHAR(20), SeriesID VARCHAR(20), ItemID VARCHAR(20), StepID VARCHAR(20), UMID VARCHAR(20), " & days & ")")
            ' Only Day01 and Day03 are filled. HTT1 gives 5 on day 1 and 7 on day 3. HTT2's 0 on
            ' day 1 makes no line, so only its 2 on day 3 is kept. Unset days are NULL and make no
            ' line either.
            Exec("INSERT INTO " & z & "Hori` (EmpID, SeriesID, Day01, Day03) VALUES ('HTT1', 'HTTS', 5, 7), ('HTT2', 'HTTS', 0, 2)" & If(wrong, ", ('HTT2', 'HTTX', 1, 0)", ""))
            Import(screen)
            ' Three HT21 lines, sorted by employee then date, with QtyUM shown to four decimals.
            Assert.Equal(If(wrong, "", "HT21:HTT1:1:5.0000,HT21:HTT1:3:7.0000,HT21:HTT2:3:2.0000"), CStr(Scalar(lines)))
        Next

        ' The HT21 lines are cleared, details before headers, so the group check sees HT25's sheet
        ' alone.
        Exec("DELETE FROM HT_tblItemDetail") : Exec("DELETE FROM HT_tblItem")
        ' The group import reads two tables: GroupItem holds the department's quantities, and
        ' GroupEmp holds its staff and their hours.
        Exec("CREATE OR REPLACE TABLE " & z & "GroupItem` (DepartID VARCHAR(20), WorkDate DATE, MachineID VARCHAR(20), SeriesID VARCHAR(20), ItemID VARCHAR(20), StepID VARCHAR(20), UMID VARCHAR(20), QtyUM DECIMAL(18,2))")
        ' No WorkDate is given on either table.
        Exec("INSERT INTO " & z & "GroupItem` (DepartID, SeriesID, QtyUM) VALUES ('HTTD', 'HTTS', 100)")
        Exec("CREATE OR REPLACE TABLE " & z & "GroupEmp` (DepartID VARCHAR(20), WorkDate DATE, EmpID VARCHAR(20), WorkHour DECIMAL(18,2))")
        Exec("INSERT INTO " & z & "GroupEmp` (DepartID, EmpID, WorkHour) VALUES ('HTTD', 'HTT1', 100), ('HTTD', 'HTT2', 50)")
        Import(Session.Open("HT25"))
        ' Only GroupEmp is dropped here; GroupItem and Hori stay until a later CREATE OR REPLACE.
        Exec("DROP TABLE " & z & "GroupEmp`")
        ' One header for HTTD dated on the day of JS_Date2(JS_CurrentDate), one detail of 100, and
        ' two staff rows in EmpRowID order: HTT1 with 100 hours and HTT2 with 50.
        Assert.Equal("HT25:HTTD:" & JS_Date2(JS_CurrentDate).Day & ":100.0000|HTT1:100.00,HTT2:50.00", CStr(Scalar("SELECT CONCAT(h.MenuID, ':', h.DepartID, ':', DAY(h.WorkDate), ':', d.QtyUM, '|', " &
            "(SELECT GROUP_CONCAT(e.EmpRowID, ':', e.WorkHour ORDER BY e.EmpRowID) FROM HT_tblItemEmp e WHERE e.MRowID = h.MRowID)) FROM HT_tblItem h JOIN HT_tblItemDetail d ON d.MRowID = h.MRowID")))
    End Sub

    ' HT49 saves the standard days into the period picked on its grid, which shows this year's periods only.
    <Fact>
    Public Sub PeriodList_SavesTheStandardDaysOfThePeriodPicked()
        ' Every period is reset to 0 standard days first, so afterwards a single period holding 22
        ' shows which one was saved. This test calls no Rows because it touches no HT table.
        Exec("UPDATE AD_tblPeriodList SET WorkDay1 = 0")
        ' Period IDs take the form year, slash, two-digit month; March of the current year is
        ' picked.
        Dim period = Today.Year & "/03"
        Dim screen = Session.Open("HT49")
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        ' Single needs the grid to hold this period exactly once.
        grid.FocusedRowHandle = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "PeriodID")) = period)
        Application.DoEvents()
        Session.Press(screen, "btnEdit")
        Session.Enter(screen, "nudWorkDay1", 22D)
        Session.Press(screen, "btnSave")
        ' GROUP_CONCAT over the periods with WorkDay1 = 22 must give just this one.
        Assert.Equal(period, CStr(Scalar("SELECT GROUP_CONCAT(PeriodID) FROM AD_tblPeriodList WHERE WorkDay1 = 22")))
    End Sub
    ' A month's entries for the reports: the clock's day (HTT1 7.5 hours, 30 minutes late), a time sheet (HTT1 on HTT8 with an
    ' overtime hour) and a paid day off (HTT2), overtime registered, a shift plan (HTTP where HTT1 worked HTT8), pieces of one's own and of a
    ' group shared by hours (8:4), a series ratio of 2, a rate sheet, the leave days of HTT1's job title and an adjustment of 2 days.
    Private Shared Sub ReportRows()
        Rows()
        ' d1 and d2 are Day1 and the day after it, as SQL date literals.
        Dim d1 = "'" & Day1.ToString("yyyy-MM-dd") & "'", d2 = "'" & Day1.AddDays(1).ToString("yyyy-MM-dd") & "'"
        ' Only HTT1 gets job title HTTJ. HTT2 has no title, so HT81 finds no leave rule for HTT2.
        Exec("INSERT IGNORE INTO CL_tblJobTitle (JobTitleID, JobTitleName1) VALUES ('HTTJ', 'Thợ')")
        Exec("UPDATE HR_tblEmpJob SET JobTitleID = 'HTTJ' WHERE EmpRowID = 'HTT1'")
        ' Headers and lines are inserted directly, bypassing the screens. HTTR1 is an HTV time
        ' sheet and HTTR2 an HTA days-off sheet, both for HTTD from d1 to d2.
        Exec("INSERT INTO HT_tblTime (MRowID, MenuID, DepartID, Date1, Date2) VALUES ('HTTR1', 'HTV', 'HTTD', " & d1 & ", " & d2 & "), ('HTTR2', 'HTA', 'HTTD', " & d1 & ", " & d2 & ")")
        ' HTT1 works 9 hours with 1 over on HTT8 on d1; HTT2 takes the paid day off HTTP on d2.
        Exec("INSERT INTO HT_tblTimeDetail (MRowID, EmpRowID, ShiftID, WorkDate, WorkHour1, WorkHourT1) VALUES ('HTTR1', 'HTT1', 'HTT8', " & d1 & ", 9, 1), ('HTTR2', 'HTT2', 'HTTP', " & d2 & ", 8, 0)")
        Exec("INSERT INTO HT_tblTimeOver (MRowID, MenuID, DepartID) VALUES ('HTTO', 'HTO', 'HTTD')")
        ' HTT1's registered overtime of 2 hours on d1 is kept apart from the 1 hour on the time
        ' line; HT63 shows both.
        Exec("INSERT INTO HT_tblTimeOverDetail (MRowID, EmpRowID, ShiftID, WorkDate, OverHour) VALUES ('HTTO', 'HTT1', 'HTT8', " & d1 & ", 2)")
        Exec("INSERT INTO HT_tblShiftVert (MRowID, MenuID, DepartID, Date1, Date2) VALUES ('HTTW', 'HTW', 'HTTD', " & d1 & ", " & d2 & ")")
        ' The plan gives HTTP to HTT1 on d1, the day HTT1 actually worked HTT8, so HT67 shows the
        ' planned and the worked shift side by side.
        Exec("INSERT INTO HT_tblShiftVertDetail (MRowID, EmpRowID, WorkDate, ShiftID) VALUES ('HTTW', 'HTT1', " & d1 & ", 'HTTP'), ('HTTW', 'HTT2', " & d2 & ", 'HTTP')")
        Exec("INSERT IGNORE INTO CL_tblItemSeries (SeriesID, SeriesName1) VALUES ('HTTS', 'Dòng thử')")
        ' One unit of HTTS counts as 2 of HTTS2; HT76's QtyConvert is QtyUM times this ratio.
        Exec("INSERT INTO HT_tblConvertSeries (SeriesID1, SeriesID2, Ratio) VALUES ('HTTS', 'HTTS2', 2)")
        ' Three item headers. HTTI (HT22, own pieces) and HTTG (HT24, group pieces) carry WorkDate
        ' d1, while HTTP (the HTP rate sheet) carries Date1 instead. This HTTP is a sheet ID in
        ' HT_tblItem and has nothing to do with the shift of that name.
        Exec("INSERT INTO HT_tblItem (MRowID, MenuID, DepartID, WorkDate, Date1) VALUES ('HTTI', 'HT22', 'HTTD', " & d1 & ", NULL), ('HTTG', 'HT24', 'HTTD', " & d1 & ", NULL), ('HTTP', 'HTP', 'HTTD', NULL, " & d1 & ")")
        ' HTT1 makes 10 pieces of HTTS on his own. The group's 30 pieces and the rate of 1500 name
        ' no employee on the line; their staff come from HT_tblItemEmp.
        Exec("INSERT INTO HT_tblItemDetail (MRowID, EmpRowID, WorkDate, SeriesID, QtyUM, Price1) VALUES ('HTTI', 'HTT1', " & d1 & ", 'HTTS', 10, 0), ('HTTG', '', NULL, 'HTTS', 30, 0), ('HTTP', '', NULL, 'HTTS', 0, 1500)")
        ' The group's 30 pieces are shared by hours, 8 to 4: HTT1 gets 30 × 8 / 12 = 20 and HTT2
        ' gets 30 × 4 / 12 = 10. HTT1 has skill rate 1.2 on the rate sheet.
        Exec("INSERT INTO HT_tblItemEmp (MRowID, EmpRowID, WorkHour, SkillRate) VALUES ('HTTG', 'HTT1', 8, 0), ('HTTG', 'HTT2', 4, 0), ('HTTP', 'HTT1', 0, 1.2)")
        ' Holders of HTTJ get 12 leave days for any seniority from 0 to 999 months, which covers
        ' HTT1.
        Exec("INSERT INTO HT_tblSeniorDay (JobTitleID, Month1, Month2, DayOff) VALUES ('HTTJ', 0, 999, 12)")
        ' HTT1 gets 2 more leave days for the year of Day1.
        Exec("INSERT INTO HT_tblSeniorAdj (EmpID, YearID, DayAdj) VALUES ('HTT1', " & Day1.Year & ", 2)")
        ' The clock's day for HTT1, with two scans, 7.5 hours and 30 minutes late, is what HT72
        ' lists.
        Exec("INSERT INTO HT_tblMachineWork (EmpRowID, WorkDate, ShiftID, ScanCount, WorkHour, LateMin) VALUES ('HTT1', " & d1 & ", 'HTT8', 2, 7.5, 30)")
    End Sub

    ' The time reports (HT61, HT68, HT72) and those on HT_rptBase (HT63-HT81) from the month's entries, opened in turn in one main window.
    <Fact>
    Public Sub Reports_ShowTheRowsOfTheMonthsEntries()
        ReportRows()
        ' main is the MDI parent all the reports share; seen collects one line of text per report.
        Dim main As Form = Nothing, seen As New List(Of String)
        Dim cols = {"EmpID", "WorkHourT", "OverHour", "ShiftID", "OffDay2", "PlanShiftID", "QtyUM", "QtyConvert", "Price1", "SkillRate", "DayLeft", "LateMin", "WorkHour"}
        ' cols names every column any report is checked on; each report contributes only the
        ' columns its grid has.
        For Each code In {"HT61", "HT68", "HT72", "HT63", "HT64", "HT65", "HT66", "HT67", "HT71", "HT73", "HT76", "HT77", "HT78", "HT79", "HT81"}
            ' The first report opens through Session.Open, which also yields the main window; the
            ' others open from the menu into that same window.
            If main Is Nothing Then main = Session.Open(code).MdiParent Else Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = code})
            ' The newest child named HT_rpt is the report just opened.
            Dim report = main.MdiChildren.Last(Function(f) f.Name.StartsWith("HT_rpt"))
            Session.Press(report, "btnGrid")
            Dim grid = Session.Find(Of GridView)(report, "dgbGrid")
            ' The test's own staff alone: other classes' employees stand in the reports over all staff.
            seen.Add(code & ":" & String.Join(";", Enumerable.Range(0, grid.RowCount).Where(Function(i) grid.Columns("EmpID") Is Nothing OrElse CStr(grid.GetRowCellValue(i, "EmpID")).StartsWith("HTT")).Select(Function(i) String.Join(",", cols.Where(Function(c) grid.Columns(c) IsNot Nothing).Select(Function(c) c & "=" & CStr(grid.GetRowCellValue(i, c)))))))
            ' Disposing the report takes it out of MdiChildren, so the next Last finds the next
            ' report rather than this one.
            report.Dispose()
        Next
        ' For the pieces, HT71 gives HTT1 10 own + 20 of the group = 30 and HTT2 10. HT73 keeps
        ' HTT1's 20 and 10 apart, HT76 doubles by the ratio to 60 and 20, and HT77 totals 10 + 30
        ' = 40. HT81 gives HTT1 12 + 2 = 14 days left, and gives HTT2, with no rule and one day
        ' off taken, 0 - 1 = -1.
        Assert.Equal({"HT61:EmpID=HTT1,WorkHourT=1.00,ShiftID=HTT8,OffDay2=0.0000;EmpID=HTT2,WorkHourT=0.00,ShiftID=HTTP,OffDay2=1.0000",
                      "HT68:EmpID=HTT1,WorkHourT=1.00",
                      "HT72:EmpID=HTT1,WorkHourT=0.00,ShiftID=HTT8,LateMin=30,WorkHour=7.50",
                      "HT63:EmpID=HTT1,WorkHourT=1.00,OverHour=2.00",
                      "HT64:EmpID=HTT1,OverHour=2.00,ShiftID=HTT8",
                      "HT65:EmpID=HTT1,ShiftID=HTTP;EmpID=HTT2,ShiftID=HTTP",
                      "HT66:EmpID=HTT2,ShiftID=HTTP,OffDay2=1.0000",
                      "HT67:EmpID=HTT1,WorkHourT=1.00,ShiftID=HTT8,PlanShiftID=HTTP,WorkHour=9.00",
                      "HT71:EmpID=HTT1,QtyUM=30.0000;EmpID=HTT2,QtyUM=10.0000",
                      "HT73:EmpID=HTT1,QtyUM=20.0000;EmpID=HTT1,QtyUM=10.0000;EmpID=HTT2,QtyUM=10.0000",
                      "HT76:EmpID=HTT1,QtyUM=30.0000,QtyConvert=60.0000;EmpID=HTT2,QtyUM=10.0000,QtyConvert=20.0000",
                      "HT77:QtyUM=40.0000",
                      "HT78:Price1=1500.0000",
                      "HT79:EmpID=HTT1,SkillRate=1.2000",
                      "HT81:EmpID=HTT1,DayLeft=14.0000;EmpID=HTT2,DayLeft=-1.0000"}, seen)
    End Sub

    ' HT61 with two job titles picked of three lists the lines of their employees alone.
    <Fact>
    Public Sub TimeSheet_ListsThePickedJobTitlesAlone()
        Rows()
        ' A third employee in the same department lets three job titles be told apart.
        Exec("INSERT INTO HR_tblEmpList (EmpRowID, EmpID, EmpName, EnterDate) VALUES ('HTT3', 'HTT3', 'Nhân viên 3', '2025-01-01')")
        Exec("INSERT INTO HR_tblEmpJob (RowID, EmpRowID, BranchID, DepartID, Date1) VALUES ('HTT3', 'HTT3', 'CN01', 'HTTD', '2025-01-01')")
        Exec("INSERT IGNORE INTO CL_tblJobTitle (JobTitleID, JobTitleName1) VALUES ('HTTJ', 'Thợ'), ('HTTK', 'Thợ phụ'), ('HTTL', 'Thủ kho')")
        ' ELT picks by the last digit of the ID: HTT1 gets HTTJ, HTT2 HTTK and HTT3 HTTL.
        Exec("UPDATE HR_tblEmpJob SET JobTitleID = ELT(RIGHT(EmpRowID, 1), 'HTTJ', 'HTTK', 'HTTL') WHERE EmpRowID LIKE 'HTT%'")
        Dim d1 = "'" & Day1.ToString("yyyy-MM-dd") & "'"
        Exec("INSERT INTO HT_tblTime (MRowID, MenuID, DepartID, Date1, Date2) VALUES ('HTTR1', 'HTV', 'HTTD', " & d1 & ", " & d1 & ")")
        ' Each employee has one 8-hour line on Day1, so each would show in the report without the
        ' filter.
        Exec("INSERT INTO HT_tblTimeDetail (MRowID, EmpRowID, ShiftID, WorkDate, WorkHour1) VALUES ('HTTR1', 'HTT1', 'HTT8', " & d1 & ", 8), " &
             "('HTTR1', 'HTT2', 'HTT8', " & d1 & ", 8), ('HTTR1', 'HTT3', 'HTT8', " & d1 & ", 8)")
        Dim report = Session.Open("HT61")
        ' Two of the three titles are picked in the picker of the AP_Jobtitle1 box through
        ' HRTests.Pick.
        HRTests.Pick(Of Welvotro.AP.AP_frmPrintList)(Session.Find(Of Control)(report, "AP_Jobtitle1"), "HTTJ", "HTTK")
        Session.Press(report, "btnGrid")
        Dim grid = Session.Find(Of GridView)(report, "dgbGrid")
        ' Only HTT1 and HTT2 remain, in that order; HTT3, who holds HTTL, is left out.
        Assert.Equal({"HTT1", "HTT2"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) CStr(grid.GetRowCellValue(i, "EmpID"))).Where(Function(e) e.StartsWith("HTT")).ToArray())
    End Sub

    ' Each report's Print previews the month's entries through its template (FR_frmMaster), the lines of the test's own staff (HT77's and
    ' HT78's of the series HTTS); HT68 prints its first rule (HT681), HT72 the template picked in its list.
    <Fact>
    Public Sub Reports_PrintTheRowsOfTheMonthsEntries()
        ReportRows()
        Dim main As Form = Nothing, seen As New List(Of String)
        ' Each report code maps to text its preview must show on a line that also names HTT. The
        ' key order is the order of the run and of the expected list below.
        Dim shown As New Dictionary(Of String, String) From {
            {"HT62", "1 0 0 0 9 0 1 0"}, {"HT63", "HTT1 Nhân viên 1 Tổ chấm công 1 0 1 2"}, {"HT64", "HTT8    2"}, {"HT65", "HTTP Nghỉ phép 8"},
            {"HT66", "HTT2 Nhân viên 2 Tổ chấm công HTTP Nghỉ phép 1 0 1 8"}, {"HT67", "HTTP HTT8 Ca hành chính 9 1"}, {"HT68", "1 1 Giờ TC/Ngày"},
            {"HT72", "HTT8   7.5 0 0 30 0"}, {"HT73", "HTTS Dòng thử     20"}, {"HT71", "HTT1 Nhân viên 1 Tổ chấm công HTTS Dòng thử     30"},
            {"HT76", "HTT1 Nhân viên 1 Tổ chấm công HTTS Dòng thử 30 HTTS2 2 60"}, {"HT77", "HTTS Dòng thử     40 2"}, {"HT78", "HTTS Dòng thử     1500"},
            {"HT79", "HTT1 Nhân viên 1 Tổ chấm công 1.2 0 False 1"}, {"HT81", "12 2 0 14"}}
        For Each code In shown.Keys
            ' As in the grid test, the first report also yields the main window and the rest open
            ' from the menu.
            If main Is Nothing Then main = Session.Open(code).MdiParent Else Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = code})
            Dim report = main.MdiChildren.Last(Function(f) f.Name.StartsWith("HT_rpt"))
            ' HT72 prints the template picked in cmbReportID, FRHT7201; the other reports print
            ' what they open with.
            If code = "HT72" Then Session.Enter(report, "cmbReportID", "FRHT7201")
            Session.Press(report, "btnPrint")
            ' Print opens an FR_frmMaster preview as a child of the same main window; the newest
            ' one belongs to this report.
            Dim preview = main.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last()
            ' Session.Printed gives the preview's text lines, and only those naming an HTT
            ' employee or series are kept.
            Dim lines = Session.Printed(preview).Where(Function(l) l.Contains("HTT")).ToList()
            ' lblMRowID names the template printed. When a kept line contains the expected text,
            ' the text itself is recorded; otherwise the kept lines are, so a failed comparison
            ' shows what was printed.
            seen.Add(code & ":" & Session.Find(Of Control)(preview, "lblMRowID").Text & ":" & If(lines.Any(Function(l) l.Contains(shown(code))), shown(code), String.Join(";", lines)))
            ' Closing the preview and disposing the report keep the next iteration's Last lookups
            ' on the next report's windows.
            preview.Close()
            report.Dispose()
        Next
        ' Built from the same dictionary, so its order matches seen. Each entry becomes
        ' code:FR<code>01:text, except HT68, whose template is FRHT68101.
        Assert.Equal(shown.Select(Function(x) x.Key & ":FR" & If(x.Key = "HT68", "HT681", x.Key) & "01:" & x.Value), seen)
    End Sub

    ' The screens' Print: a sheet of the code's kind (HTTD's of this month, memo 'In', HTT1's line on the first day; the group and rate
    ' sheets' lines are no one's) picked on the screen's list previews that line through the code's template; HTS prints its shifts.
    <Theory>
    <InlineData("HTV", "HTT8 9 0 1 0 0 0 Ghi in")>
    <InlineData("HTH", "HTT8 9 0 1 0 0 0 Ghi in")>
    <InlineData("HTA", "HTT8 4NC 9 Ghi in")>
    <InlineData("HT21", "HTTS   HTTU 12 Ghi in")>
    <InlineData("HT22", "HTTS   HTTU 12 Ghi in")>
    <InlineData("HT24", "HTTS   HTTU 12 Ghi in")>
    <InlineData("HT25", "HTTS   HTTU 12 Ghi in")>
    <InlineData("HTP", "HTTS   HTTU 250")>
    <InlineData("HTW", "HTT8 TG Ghi in")>
    <InlineData("HTO", "HTT8 2RM   2 Ghi in")>
    <InlineData("HTS", "HTT8 Ca hành chính 1 8 08:00 12:00 13:00 17:00")>
    Public Sub Sheet_PrintsItsLinesIntoThePreview(code As String, shown As String)
        Rows()
        ' head fills the five leading header columns: MRowID HTTQ, the code as MenuID, branch
        ' CN01, department HTTD and memo In. d2 is JS_Date2(Day1) as a literal.
        Dim d1 = "'" & Day1.ToString("yyyy-MM-dd") & "'", d2 = "'" & JS_Date2(Day1).ToString("yyyy-MM-dd") & "'", head = "'HTTQ', '" & code & "', 'CN01', 'HTTD', 'In', "
        ' HTV, HTH and HTA share the time tables, HTW uses the plan tables and HTO the overtime
        ' tables. Every other code except HTS uses the item tables. HTS needs no sheet, since it
        ' prints the shifts Rows made.
        Select Case code
            Case "HTV", "HTH", "HTA"
                Exec("INSERT INTO HT_tblTime (MRowID, MenuID, BranchID, DepartID, Memo1, PeriodID, Date1, Date2) VALUES (" & head & "'" & JS_PeriodID & "', " & d1 & ", " & d2 & ")")
                ' HTT1 on HTT8 works 9 hours with 1 over, HalfID 4NC and remark Ghi in; the three
                ' screens print different columns of this one line.
                Exec("INSERT INTO HT_tblTimeDetail (MRowID, EmpRowID, ShiftID, WorkDate, WorkHour1, WorkHourT1, HalfID, Remark) VALUES ('HTTQ', 'HTT1', 'HTT8', " & d1 & ", 9, 1, '4NC', 'Ghi in')")
            Case "HTW"
                Exec("INSERT INTO HT_tblShiftVert (MRowID, MenuID, BranchID, DepartID, Memo1, Date1, Date2) VALUES (" & head & d1 & ", " & d2 & ")")
                Exec("INSERT INTO HT_tblShiftVertDetail (MRowID, EmpRowID, WorkDate, ShiftID, TimeID, Remark) VALUES ('HTTQ', 'HTT1', " & d1 & ", 'HTT8', 'TG', 'Ghi in')")
            Case "HTO"
                Exec("INSERT INTO HT_tblTimeOver (MRowID, MenuID, BranchID, DepartID, Memo1, PeriodID) VALUES (" & head & "'" & JS_PeriodID & "')")
                ' HTT1 has 2 hours of overtime of kind 2RM on Day1.
                Exec("INSERT INTO HT_tblTimeOverDetail (MRowID, EmpRowID, ShiftID, OverID, WorkDate, OverHour, Remark) VALUES ('HTTQ', 'HTT1', 'HTT8', '2RM', " & d1 & ", 2, 'Ghi in')")
            Case Is <> "HTS"
                ' All three period columns get JS_PeriodID, and the dates run from Day1 to d2.
                Exec("INSERT INTO HT_tblItem (MRowID, MenuID, BranchID, DepartID, Memo1, PeriodID, PeriodID1, PeriodID2, Date1, Date2, WorkDate) VALUES (" & head & "'" &
                     JS_PeriodID & "', '" & JS_PeriodID & "', '" & JS_PeriodID & "', " & d1 & ", " & d2 & ", " & d1 & ")")
                ' The line names HTT1 only for HT21 and HT22; for the group sheets and the rate
                ' sheet it names no one. Every line has series HTTS, unit HTTU, 12 pieces and a
                ' price of 250; HTP prints the 250 rather than the 12.
                Exec("INSERT INTO HT_tblItemDetail (MRowID, EmpRowID, WorkDate, SeriesID, UMID, QtyUM, Price1, Remark) VALUES ('HTTQ', '" & If(code = "HT21" OrElse code = "HT22", "HTT1", "") & "', " &
                     d1 & ", 'HTTS', 'HTTU', 12, 250, 'Ghi in')")
        End Select
        Dim screen = Session.Open(code)
        ' HTS prints its shifts without a sheet being picked.
        If code <> "HTS" Then
            Dim grid = Session.Find(Of GridView)(screen, "dgvList")
            ' The sheet is found by its memo In and focused, so Print takes it.
            grid.FocusedRowHandle = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "Memo1")) = "In")
            Application.DoEvents()
        End If
        Session.Press(screen, "btnPrint")
        ' The preview is the newest FR_frmMaster under the screen's main window, and some printed
        ' line must contain the expected text.
        Assert.Contains(Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last()), Function(l) l.Contains(shown))
    End Sub
    ' The sheet that a screen's list shows with the memo given, after a reopen.
    Private Shared Function Listed(code As String, memo As String) As Boolean
        ' A new screen on each call, so the list shows what reached the database, not what the
        ' form that saved it holds.
        Dim grid = Session.Find(Of GridView)(Session.Open(code), "dgvList")
        Return Enumerable.Range(0, grid.RowCount).Any(Function(i) CStr(grid.GetRowCellValue(i, "Memo1")) = memo)
    End Function

    ' HTW's plan of today and tomorrow (day columns yyyyMMdd; its list opens on the plans still running) saved a line a day, and HTO's overtime registered; both come back on their lists.
    <Fact>
    Public Sub ShiftPlanAndOvertime_SaveTheirLinesAndComeBackOnReopen()
        Rows()
        Dim today = JS_CurrentDate.Date
        Dim sc = Session.Open("HTW")
        Session.Press(sc, "btnAdd")
        Session.Enter(sc, "slkDepartID", "HTTD") : Session.Enter(sc, "txtMemo1", "Lịch ca")
        ' The plan runs from today to tomorrow, so it is still running when HTW reopens and is
        ' listed.
        Session.Enter(sc, "cldDate1", today) : Session.Enter(sc, "cldDate2", today.AddDays(1))
        ' btnRegrid rebuilds the grid's day columns, named yyyyMMdd, for the dates entered; the
        ' day cells written next exist only after it.
        Session.Press(sc, "btnRegrid")
        With Session.Find(Of HT.HT_clsShiftVert)(sc, "List").DetailNew()
            ' One grid row holds both days, and the save turns it into one line per filled day.
            .Item("EmpRowID") = "HTT1" : .Item("TimeID") = "TG" : .Item(today.ToString("yyyyMMdd")) = "HTT8" : .Item(today.AddDays(1).ToString("yyyyMMdd")) = "HTTP"
        End With
        Session.Press(sc, "btnSave")
        ' HTT1 is on HTT8 on today's day number and on HTTP tomorrow, in date order.
        Assert.Equal("HTT1:" & today.Day & ":HTT8,HTT1:" & today.AddDays(1).Day & ":HTTP", CStr(Scalar("SELECT GROUP_CONCAT(d.EmpRowID, ':', DAY(d.WorkDate), ':', d.ShiftID ORDER BY d.WorkDate) " &
            "FROM HT_tblShiftVert h JOIN HT_tblShiftVertDetail d ON d.MRowID = h.MRowID WHERE h.Memo1 = 'Lịch ca'")))
        Assert.True(Listed("HTW", "Lịch ca"))

        sc = Session.Open("HTO")
        Session.Press(sc, "btnAdd")
        Session.Enter(sc, "slkDepartID", "HTTD") : Session.Enter(sc, "txtMemo1", "Tăng ca")
        With Session.Find(Of HT.HT_clsTimeOver)(sc, "List").EmpNew()
            ' Overtime on Day1 from 17:00 to 19:00, 2 hours, on HTT8.
            .Item("EmpRowID") = "HTT1" : .Item("ShiftID") = "HTT8" : .Item("WorkDate") = Day1 : .Item("Date1") = Day1.AddHours(17) : .Item("Date2") = Day1.AddHours(19) : .Item("OverHour") = 2D
        End With
        Session.Press(sc, "btnSave")
        Assert.Equal("HTT1:2.00", CStr(Scalar("SELECT GROUP_CONCAT(d.EmpRowID, ':', d.OverHour) FROM HT_tblTimeOver h JOIN HT_tblTimeOverDetail d ON d.MRowID = h.MRowID WHERE h.Memo1 = 'Tăng ca'")))
        Assert.True(Listed("HTO", "Tăng ca"))
    End Sub

    ' HTH's line of day columns (Day01, Day02 of the month) becomes a time line a day with hours.
    <Fact>
    Public Sub TimeHori_SpreadsItsDayColumnsIntoADayLineEach()
        Rows()
        Dim sc = Session.Open("HTH")
        Session.Press(sc, "btnAdd")
        Session.Enter(sc, "slkDepartID", "HTTD") : Session.Enter(sc, "txtMemo1", "Ngang")
        With Session.Find(Of HT.HT_clsTimeHori)(sc, "List").DetailNew()
            ' Day01 and Day02 are the month's first two days, with 8 and 6 hours.
            .Item("EmpRowID") = "HTT1" : .Item("ShiftID") = "HTT8" : .Item("TimeID") = "TG" : .Item("Day01") = 8D : .Item("Day02") = 6D
        End With
        Session.Press(sc, "btnSave")
        ' Two HTH lines: WorkHour1 8.00 on day 1 and 6.00 on day 2.
        Assert.Equal("HTH:1:8.00,HTH:2:6.00", CStr(Scalar("SELECT GROUP_CONCAT(h.MenuID, ':', DAY(d.WorkDate), ':', d.WorkHour1 ORDER BY d.WorkDate) FROM HT_tblTime h JOIN HT_tblTimeDetail d ON d.MRowID = h.MRowID")))
        Assert.True(Listed("HTH", "Ngang"))
    End Sub

    ' HTP's rate on a series takes the series' unit when the series is picked in the grid, and saves with the staff it is for.
    <Fact>
    Public Sub ItemPrice_SavesARateInTheSeriesUnitWithItsStaff()
        Rows()
        ' JS_dtUnit is set to Nothing right after unit HTTU is added; the series below refers to
        ' HTTU.
        Exec("INSERT IGNORE INTO CL_tblItemUM (UMID, UMName1) VALUES ('HTTU', 'Cái')") : JS_dtUnit = Nothing
        ' The upsert keeps an existing series but binds it to HTTU.
        Exec("INSERT INTO CL_tblItemSeries (SeriesID, SeriesName1, UMID) VALUES ('HTTS', 'Dòng thử', 'HTTU') ON DUPLICATE KEY UPDATE UMID = 'HTTU'")
        Dim sc = Session.Open("HTP")
        Session.Press(sc, "btnAdd")
        Session.Enter(sc, "txtMemo1", "Đơn giá") : Session.Enter(sc, "cmbApplyID", "M01")
        Dim list = Session.Find(Of HT.HT_clsItemPrice)(sc, "List")
        ' ItemNew adds an empty item row. Its values are then set through the grid, not the row,
        ' so the grid's change handlers run, and one of them has to take UMID from the series.
        list.ItemNew()
        Dim items = Session.Find(Of GridView)(sc, "dgvItem")
        items.SetRowCellValue(0, "SeriesID", "HTTS") : items.SetRowCellValue(0, "Price1", 1500D)
        ' The staff row is set directly, since only EmpRowID is needed.
        list.EmpNew()("EmpRowID") = "HTT1"
        Session.Press(sc, "btnSave")
        ' The saved line carries HTTU although no unit was entered.
        Assert.Equal("HTP:HTTS:HTTU:1500.0000|HTT1", CStr(Scalar("SELECT CONCAT(h.MenuID, ':', d.SeriesID, ':', d.UMID, ':', d.Price1, '|', (SELECT GROUP_CONCAT(e.EmpRowID) FROM HT_tblItemEmp e WHERE e.MRowID = h.MRowID)) " &
            "FROM HT_tblItem h JOIN HT_tblItemDetail d ON d.MRowID = h.MRowID")))
        Assert.True(Listed("HTP", "Đơn giá"))
    End Sub

    ' HTCS's ratio of a series, HT58's leave adjustment and HT59's leave rules of a job title, each saved from its grid and read back.
    <Fact>
    Public Sub RatioLeaveAdjustmentAndLeaveRules_SaveFromTheirGrids()
        Rows()
        Exec("INSERT IGNORE INTO CL_tblItemSeries (SeriesID, SeriesName1) VALUES ('HTTS', 'Dòng thử'), ('HTTS2', 'Dòng hai')")
        Exec("INSERT IGNORE INTO CL_tblJobTitle (JobTitleID, JobTitleName1) VALUES ('HTTJ', 'Thợ')")
        Dim sc = Session.Open("HTCS")
        ' Find loads the ratio list, which holds a row for HTTS.
        Session.Find(Of JS_FindBar)(sc, "JS_FindBar1").Find()
        Session.Press(sc, "btnEdit")
        ' ListData is looked up on the screen by name and used as a DataTable.
        Dim series = CType(Session.Find(Of Object)(sc, "ListData"), DataTable).Rows.Cast(Of DataRow).Single(Function(x) CStr(x("SeriesID1")) = "HTTS")
        ' Written to the data row after btnEdit: HTTS converts to HTTS2 at 1.5.
        series("SeriesID2") = "HTTS2" : series("Ratio") = 1.5D
        Session.Press(sc, "btnSave")
        ' Ratio comes back with six decimals.
        Assert.Equal("HTTS:HTTS2:1.500000", CStr(Scalar("SELECT GROUP_CONCAT(SeriesID1, ':', SeriesID2, ':', Ratio) FROM HT_tblConvertSeries")))

        ' Each pass opens a fresh HT58. The first pass adds a row and saves; the second reads the
        ' list again and stops after the check.
        For Each pass In {1, 2}
            sc = Session.Open("HT58")
            Session.Find(Of JS_FindBar)(sc, "JS_FindBar1").Find()
            Dim adj = CType(Session.Find(Of Object)(sc, "ListData"), DataTable)
            ' HTT1 must appear with 3.0000 days, and no other row.
            If pass = 2 Then Assert.Equal("HTT1:3.0000", String.Join(",", adj.Rows.Cast(Of DataRow).Select(Function(r) r("EmpID") & ":" & r("DayAdj")))) : Exit For
            ' The row added carries EmpID, Day1's year and 3 days.
            Dim r1 = adj.NewRow() : r1("EmpID") = "HTT1" : r1("YearID") = Day1.Year : r1("DayAdj") = 3D : adj.Rows.Add(r1)
            Session.Press(sc, "btnSave")
        Next

        ' The same two passes run on HT59, each with job title HTTJ focused on its list.
        For Each pass In {1, 2}
            sc = Session.Open("HT59")
            Dim grid = Session.Find(Of GridView)(sc, "dgvList")
            grid.FocusedRowHandle = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "JobTitleID")) = "HTTJ")
            Application.DoEvents()
            Dim rules = Session.Find(Of HT.HT_clsSeniorDay)(sc, "List")
            ' Two ranges: 0 to 12 months give 12 days and 13 to 999 give 14.
            If pass = 2 Then Assert.Equal("0-12:12.00,13-999:14.00", String.Join(",", rules.DetailData.Rows.Cast(Of DataRow).Select(Function(r) r("Month1") & "-" & r("Month2") & ":" & r("DayOff")))) : Exit For
            Session.Press(sc, "btnEdit")
            ' The rules are added after btnEdit, one per seniority range.
            With rules.DetailNew() : .Item("Month1") = 0 : .Item("Month2") = 12 : .Item("DayOff") = 12 : End With
            With rules.DetailNew() : .Item("Month1") = 13 : .Item("Month2") = 999 : .Item("DayOff") = 14 : End With
            Session.Press(sc, "btnSave")
        Next
    End Sub
    ' HT58's employee cell: F3 opens the picker on the screen's code, and it lists the employees.
    <Fact>
    Public Sub SeniorAdj_EmployeeCellsF3ListsTheEmployees()
        Rows()
        Dim sc = Session.Open("HT58")
        Session.Find(Of JS_FindBar)(sc, "JS_FindBar1").Find()
        Dim adj = CType(Session.Find(Of Object)(sc, "ListData"), DataTable)
        ' An empty row is added at the end of the list, and its EmpID cell is the one edited.
        adj.Rows.Add(adj.NewRow())
        Dim grid = Session.Find(Of GridView)(sc, "dgvList")
        grid.FocusedRowHandle = grid.RowCount - 1
        grid.FocusedColumn = grid.Columns("EmpID")
        ' ShowEditor creates the in-place editor of the focused cell.
        grid.ShowEditor()
        Application.DoEvents()
        ' The editor is a ButtonEdit hosted inside the grid control; the visible one is the active
        ' editor.
        Dim box = Session.Find(Of Control)(sc, "dgcList").Controls(0).Controls.OfType(Of DevExpress.XtraEditors.ButtonEdit).Single(Function(b) b.Visible)
        Dim listed As String = Nothing
        ' F3 reaches the editor by invoking its protected OnKeyDown through reflection, as Click
        ' does for OnClick. It opens the AP_frmPrintList picker that OnDialog waits for.
        OnDialog(Of Welvotro.AP.AP_frmPrintList)(Sub(f)
                                                     Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                                                     Dim list = Session.Find(Of GridView)(f, "dgvList")
                                                     ' Find fills the picker's list; PrintID holds the
                                                     ' employee IDs, and those starting with HTT are
                                                     ' kept.
                                                     listed = String.Join(",", Enumerable.Range(0, list.RowCount).Select(Function(i) CStr(list.GetRowCellValue(i, "PrintID"))).Where(Function(x) x.StartsWith("HTT")))
                                                 End Sub, Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(box, {New KeyEventArgs(Keys.F3)}))
        ' Both seeded employees are listed, HTT1 before HTT2.
        Assert.Equal("HTT1,HTT2", listed)
    End Sub
    ' HT35's scans of an employee found and corrected in their grid: a shift picked gives its hours, and hours worked entered fix the scan (IsFixed).
    <Fact>
    Public Sub MachineTimeEdit_FixesAScanGivenItsHours()
        Rows()
        ' One scan for HTT1 at 08:00 on Day1, with no shift and no hours.
        Exec("INSERT INTO HT_tblMachineTime1 (EmpID, ScanTime, WorkDate) VALUES ('HTT1', '" & Day1.AddHours(8).ToString("yyyy-MM-dd HH:mm") & "', '" & Day1.ToString("yyyy-MM-dd") & "')")
        Dim sc = Session.Open("HT35")
        ' The find bar has its own grid of criteria. The row whose DataFind is EmpID gets HTT1 as
        ' its DataValue before Find runs.
        Dim find = Session.Find(Of JS_FindBar)(sc, "JS_FindBar1"), by = Session.Find(Of GridView)(find, "dgvList")
        by.SetRowCellValue(Enumerable.Range(0, by.RowCount).First(Function(i) CStr(by.GetRowCellValue(i, "DataFind")) = "EmpID"), "DataValue", "HTT1")
        find.Find()
        Session.Press(sc, "btnEdit")
        Dim grid = Session.Find(Of GridView)(sc, "dgvList")
        ' Values go through the grid so its cell handlers run: the shift is picked first, then 7.5
        ' hours are entered.
        grid.SetRowCellValue(0, "ShiftID", "HTT8") : grid.SetRowCellValue(0, "WorkHour", 7.5D)
        Session.Press(sc, "btnSave")
        ' The single scan row now holds HTT8, 7.50 and IsFixed 1.
        Assert.Equal("HTT8:7.50:1", CStr(Scalar("SELECT GROUP_CONCAT(ShiftID, ':', WorkHour, ':', IsFixed) FROM HT_tblMachineTime1")))
    End Sub
    ' HT36's days worked of the employee found: in and out, and the first and last scan between them (lunch out and back).
    <Fact>
    Public Sub MachineTimeView_ShowsTheDaysWorkedWithTheScansBetweenInAndOut()
        Rows()
        Dim d = "'" & Day1.ToString("yyyy-MM-dd") & "'"
        ' HTT1 is in at 08:00 and out at 17:00, with four scans and 8 hours. HTT2 has no in or out
        ' and one scan.
        Exec("INSERT INTO HT_tblMachineWork (EmpRowID, WorkDate, ShiftID, TimeIn, TimeOut, ScanCount, WorkHour, LateMin) VALUES ('HTT1', " & d & ", 'HTT8', " & d & " + INTERVAL 8 HOUR, " &
             d & " + INTERVAL 17 HOUR, 4, 8, 0), ('HTT2', " & d & ", 'HTT8', NULL, NULL, 1, 0, 0)")
        ' The four scans at 08:00, 12:00, 13:00 and 17:00 come from a derived table of hours added
        ' to Day1.
        Exec("INSERT INTO HT_tblMachineTime1 (EmpID, ScanTime, WorkDate) SELECT 'HTT1', " & d & " + INTERVAL h HOUR, " & d & " FROM (SELECT 8 AS h UNION SELECT 12 UNION SELECT 13 UNION SELECT 17) x")
        Dim sc = Session.Open("HT36")
        Dim find = Session.Find(Of JS_FindBar)(sc, "JS_FindBar1"), by = Session.Find(Of GridView)(find, "dgvList")
        by.SetRowCellValue(Enumerable.Range(0, by.RowCount).First(Function(i) CStr(by.GetRowCellValue(i, "DataFind")) = "EmpID"), "DataValue", "HTT1")
        find.Find()
        Dim grid = Session.Find(Of GridView)(sc, "dgvList")
        ' The filter on HTT1 leaves one day.
        Assert.Equal(1, grid.RowCount)
        ' ScanTime1 to ScanTime4 are the scans in order. iWeek is DayOfWeek + 1, so Sunday gives 1
        ' and Monday 2. Date cells are shown as HH:mm and other cells as text.
        Assert.Equal({"08:00", "12:00", "13:00", "17:00", CStr(Day1.DayOfWeek + 1), "8.00"}, {"ScanTime1", "ScanTime2", "ScanTime3", "ScanTime4", "iWeek", "WorkHour"}.Select(
                     Function(c) If(TypeOf grid.GetRowCellValue(0, c) Is Date, CDate(grid.GetRowCellValue(0, c)).ToString("HH:mm"), CStr(grid.GetRowCellValue(0, c)))))
    End Sub

    ' HTCI's item converted to another with its ratio, saved from the grid and shown again with the other item's name.
    <Fact>
    Public Sub ConvertItem_SavesTheRatioToAnotherItem()
        Rows()
        ' Two items; the first is converted into the second.
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1) VALUES ('HTTI1', 'Hàng một'), ('HTTI2', 'Hàng hai')")
        Dim sc = Session.Open("HTCI")
        Session.Find(Of JS_FindBar)(sc, "JS_FindBar1").Find()
        Session.Press(sc, "btnEdit")
        ' After Find the conversion list holds HTTI1, which is changed in its data row after
        ' btnEdit.
        Dim item = CType(Session.Find(Of Object)(sc, "ListData"), DataTable).Rows.Cast(Of DataRow).Single(Function(x) CStr(x("ItemID1")) = "HTTI1")
        item("ItemID2") = "HTTI2" : item("Ratio") = 2.5D
        Session.Press(sc, "btnSave")
        Assert.Equal("HTTI1:HTTI2:2.500000", CStr(Scalar("SELECT GROUP_CONCAT(ItemID1, ':', ItemID2, ':', Ratio) FROM HT_tblConvertItem")))
        ' After the save the same row shows HTTI2's name in ItemName2.
        Assert.Equal("Hàng hai", CStr(CType(Session.Find(Of Object)(sc, "ListData"), DataTable).Rows.Cast(Of DataRow).Single(Function(x) CStr(x("ItemID1")) = "HTTI1")("ItemName2")))
    End Sub

    ' HTB's bonus line: the employee and shift picked in its grid give the employee's row and one unit of the shift, saved and listed.
    <Fact>
    Public Sub TimeBonus_PickedShiftCountsOneUnitAndComesBack()
        Rows()
        Dim sc = Session.Open("HTB")
        Session.Press(sc, "btnAdd")
        Session.Enter(sc, "slkDepartID", "HTTD") : Session.Enter(sc, "txtMemo1", "Công bù")
        ' A line is created with only its date. Employee and shift are then set through the grid,
        ' so its handlers fill the rest.
        Session.Find(Of HT.HT_clsTimeVert)(sc, "List").EmpNew()("WorkDate") = Day1
        Dim grid = Session.Find(Of GridView)(sc, "dgvEmp")
        grid.SetRowCellValue(0, "EmpID", "HTT1") : grid.SetRowCellValue(0, "ShiftID", "HTT8")
        Session.Press(sc, "btnSave")
        ' Picking HTT8 gave WorkHour1 1.00, one unit, and no overtime, under an HTB header.
        Assert.Equal("HTB|HTT1:HTT8:1.00:0.00", CStr(Scalar("SELECT CONCAT(h.MenuID, '|', GROUP_CONCAT(d.EmpRowID, ':', d.ShiftID, ':', d.WorkHour1, ':', d.WorkHourT1)) FROM HT_tblTime h JOIN HT_tblTimeDetail d ON d.MRowID = h.MRowID")))
        Assert.True(Listed("HTB", "Công bù"))
    End Sub

    ' HTW's plan and HTO's overtime read from their Excel sheets (z<OutputName>_HT_tmpShiftVert, _HT_tmpTimeOver) through the tools' Excel button:
    ' the plan keeps the days of its dates and the staff on the list, and each saves what it read.
    <Fact>
    Public Sub ShiftPlanAndOvertimeExcel_ReadTheSheetIntoTheirLines()
        Rows()
        ' z is the common prefix of both sheet tables, again ending before the closing backtick;
        ' d(n) is today plus n days as a SQL date literal.
        Dim z = "`z" & JS_OutputName & "_HT_tmp", today = JS_CurrentDate.Date, d = Function(n As Integer) "'" & today.AddDays(n).ToString("yyyy-MM-dd") & "'"
        ' Four rows: HTT1 on HTT8 today, on HTTP tomorrow and on HTT8 in five days, and HTTX
        ' today. The plan covers only today and tomorrow, and HTTX is no employee.
        Exec("CREATE OR REPLACE TABLE " & z & "ShiftVert` AS SELECT 'HTT1' AS EmpID, " & d(0) & " AS WorkDate, 'HTT8' AS ShiftID, 'TG' AS TimeID UNION ALL " &
             "SELECT 'HTT1', " & d(1) & ", 'HTTP', 'TG' UNION ALL SELECT 'HTT1', " & d(5) & ", 'HTT8', 'TG' UNION ALL SELECT 'HTTX', " & d(0) & ", 'HTT8', 'TG'")
        Dim sc = Session.Open("HTW")
        Session.Press(sc, "btnAdd")
        Session.Enter(sc, "slkDepartID", "HTTD") : Session.Enter(sc, "txtMemo1", "Lịch Excel")
        ' The dates are set before the import, which keeps only the days between them.
        Session.Enter(sc, "cldDate1", today) : Session.Enter(sc, "cldDate2", today.AddDays(1))
        ' Answer supplies OK for the box the import shows.
        Using Session.Answer(DialogResult.OK)
            ' btnExcelV sits in the drop-down panel, so Click raises it.
            Click(sc, "btnExcelV")
        End Using
        Session.Press(sc, "btnSave")
        ' Only HTT1's two days inside the plan are saved.
        Assert.Equal("HTT1:" & today.Day & ":HTT8,HTT1:" & today.AddDays(1).Day & ":HTTP", CStr(Scalar("SELECT GROUP_CONCAT(d.EmpRowID, ':', DAY(d.WorkDate), ':', d.ShiftID ORDER BY d.WorkDate) " &
            "FROM HT_tblShiftVert h JOIN HT_tblShiftVertDetail d ON d.MRowID = h.MRowID WHERE h.Memo1 = 'Lịch Excel'")))

        ' One overtime row: HTT2 on kind 2RM, today from 17:00 to 20:00, 3 hours, with a remark
        ' that must come through to the line.
        Exec("CREATE OR REPLACE TABLE " & z & "TimeOver` AS SELECT 'HTT2' AS EmpID, 'HTT8' AS ShiftID, '2RM' AS OverID, " & d(0) & " AS WorkDate, " & d(0) & " + INTERVAL 17 HOUR AS Date1, " &
             d(0) & " + INTERVAL 20 HOUR AS Date2, 3 AS OverHour, 'Từ Excel' AS Remark")
        sc = Session.Open("HTO")
        Session.Press(sc, "btnAdd")
        Session.Enter(sc, "slkDepartID", "HTTD") : Session.Enter(sc, "txtMemo1", "Tăng ca Excel")
        Using Session.Answer(DialogResult.OK)
            Click(sc, "btnExcel")
        End Using
        Session.Press(sc, "btnSave")
        ' Both sheet tables are dropped once both saves are done.
        Exec("DROP TABLE " & z & "ShiftVert`") : Exec("DROP TABLE " & z & "TimeOver`")
        Assert.Equal("HTT2:3.00:Từ Excel", CStr(Scalar("SELECT GROUP_CONCAT(d.EmpRowID, ':', d.OverHour, ':', d.Remark) FROM HT_tblTimeOver h JOIN HT_tblTimeOverDetail d ON d.MRowID = h.MRowID WHERE h.Memo1 = 'Tăng ca Excel'")))
    End Sub

    ' HT68's first option (Giờ TC/Ngày) lists HTT1's overtime a day from the time lines, a day without overtime left out.
    <Fact>
    Public Sub TimeRule_ListsTheOvertimeHoursADay()
        Rows()
        Exec("INSERT INTO HT_tblTime (MRowID, MenuID, DepartID) VALUES ('HTTR1', 'HTV', 'HTTD')")
        ' Three days on HTT8: 9 hours with 1 over, 8 with none, and 10 with 2.
        For i = 0 To 2
            Exec("INSERT INTO HT_tblTimeDetail (MRowID, EmpRowID, ShiftID, WorkDate, WorkHour1, WorkHourT1) VALUES ('HTTR1', 'HTT1', 'HTT8', '" &
                 Day1.AddDays(i).ToString("yyyy-MM-dd") & "', " & {9, 8, 10}(i) & ", " & {1, 0, 2}(i) & ")")
        Next
        Dim screen = Session.Open("HT68")
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        ' The middle day, with no overtime, is absent; the list shows Day1 with 1.00 and Day1 plus
        ' two days with 2.00.
        Assert.Equal({Day1.ToString("dd") & ":1.00", Day1.AddDays(2).ToString("dd") & ":2.00"},
                     Enumerable.Range(0, grid.RowCount).Select(Function(i) CDate(grid.GetRowCellValue(i, "WorkDate")).ToString("dd") & ":" & CStr(grid.GetRowCellValue(i, "WorkHourT"))))
    End Sub

    ' HT68's year option (Giờ TC/Năm) greys Date1 and counts from January 1 of Date2's year: HTT1's hour on January 1 and his 6 this month make 7.
    <Fact>
    Public Sub TimeRule_YearCountsFromTheYearsFirstDay()
        Rows()
        Exec("INSERT INTO HT_tblTime (MRowID, MenuID, DepartID) VALUES ('HTTR1', 'HTV', 'HTTD')")
        ' 1 overtime hour on January 1 of Day1's year and 6 on the day after Day1.
        Exec("INSERT INTO HT_tblTimeDetail (MRowID, EmpRowID, ShiftID, WorkDate, WorkHour1, WorkHourT1) VALUES ('HTTR1', 'HTT1', 'HTT8', '" &
             Day1.Year & "-01-01', 9, 1), ('HTTR1', 'HTT1', 'HTT8', '" & Day1.AddDays(1).ToString("yyyy-MM-dd") & "', 14, 6)")
        Dim screen = Session.Open("HT68")
        ' optGroup value 4 is the year option, and choosing it disables Date1.
        Session.Enter(screen, "optGroup", CByte(4))
        Assert.False(Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1Enable)
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        ' One row for HTT1, 1 + 6 = 7.00.
        Assert.Equal({"HTT1:7.00"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) grid.GetRowCellValue(i, "EmpID") & ":" & CStr(grid.GetRowCellValue(i, "WorkHourT"))))
    End Sub

    ' HT91's detail page shows the time lines of the employee focused on its list, HTT1's four.
    <Fact>
    Public Sub ViewCheck_DetailShowsTheEmployeesTimeLines()
        Rows()
        Exec("INSERT INTO HT_tblTime (MRowID, MenuID, DepartID) VALUES ('HTTR1', 'HTV', 'HTTD')")
        For i = 0 To 3
            ' Four 8-hour lines on four days from Day1.
            Exec("INSERT INTO HT_tblTimeDetail (MRowID, EmpRowID, ShiftID, WorkDate, WorkHour1) VALUES ('HTTR1', 'HTT1', 'HTT8', '" & Day1.AddDays(i).ToString("yyyy-MM-dd") & "', 8)")
        Next
        Dim screen = Session.Open("HT91")
        ' btnAdd is pressed before the list is read; HTT1 is then focused on it.
        Session.Press(screen, "btnAdd")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "EmpID")) = "HTT1")
        ' Selecting page2 loads the focused employee's lines into dgvDetail.
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabCheck").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "page2")
        Application.DoEvents()
        Assert.Equal(4, Session.Find(Of GridView)(screen, "dgvDetail").RowCount)
    End Sub

    ' HT91: the employee box's picker lists the employees not locked (HRE with IsLocked 0); the one picked fills the box.
    <Fact>
    Public Sub ViewCheck_EmployeePickerFillsTheBox()
        Rows()
        Dim screen = Session.Open("HT91")
        ' txtEmpID is a ButtonEdit whose first button opens the picker.
        Dim box = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(screen, "txtEmpID")
        OnDialog(Of Welvotro.AP.AP_frmPrintList)(Sub(f)
                                                     Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                                                     Dim list = Session.Find(Of JS_GridView)(f, "dgvList")
                                                     ' HTT1 is focused in the picker's list, and btnSave
                                                     ' returns it to the box.
                                                     list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "PrintID")) = "HTT1")
                                                     Session.Press(f, "btnSave")
                                                 End Sub, Sub() box.PerformClick(box.Properties.Buttons(0)))
        Assert.Equal("HTT1", box.Text)
    End Sub
    ' HTV's and HTH's fill from the machine (btnSet): the machine's day for HTT2 comes in and the grid's line for HTT1, a day the machine has none of, stays.
    <Fact>
    Public Sub TimeSheetFills_TakeTheMachinesDaysAndKeepTheGridsOtherLines()
        Rows()
        ' A machine day for HTT2 on Day1 with 7 hours; HTT1 has none.
        Exec("INSERT INTO HT_tblMachineWork (EmpRowID, WorkDate, ShiftID, WorkHour) VALUES ('HTT2', '" & Day1.ToString("yyyy-MM-dd") & "', 'HTT8', 7)")
        Dim sc = Session.Open("HTV")
        Session.Press(sc, "btnAdd")
        Session.Enter(sc, "slkDepartID", "HTTD")
        Dim sheet = Session.Find(Of HT.HT_clsTimeVert)(sc, "List")
        With sheet.EmpNew()
            ' The grid's own line: HTT1 with 8 hours on Day1.
            .Item("EmpRowID") = "HTT1" : .Item("WorkDate") = Day1 : .Item("ShiftID") = "HTT8" : .Item("WorkHour1") = 8D
        End With
        ' btnSet sits in the drop-down panel and brings in the machine's days.
        Click(sc, "btnSet")
        ' HTT1's line keeps 8.00, and HTT2's machine day is added after it with 7.00.
        Assert.Equal("HTT1:8.00,HTT2:7.00", String.Join(",", sheet.EmpData.Rows.Cast(Of DataRow)().Select(Function(r) r("EmpRowID") & ":" & r("WorkHour1"))))
        sc = Session.Open("HTH")
        Session.Press(sc, "btnAdd")
        Session.Enter(sc, "slkDepartID", "HTTD")
        Dim hori = Session.Find(Of HT.HT_clsTimeHori)(sc, "List")
        With hori.DetailNew()
            ' On HTH the grid's line is HTT1 with 8 hours in Day02.
            .Item("EmpRowID") = "HTT1" : .Item("ShiftID") = "HTT8" : .Item("TimeID") = "TG" : .Item("Day02") = 8D
        End With
        Click(sc, "btnSet")
        ' HTT1 keeps Day02 8.00 with Day01 0.00. HTT2 gets the machine's 7.00 in Day01, the column
        ' of Day1.
        Assert.Equal("HTT1:0.00+8.00,HTT2:7.00+0.00", String.Join(",", hori.DetailData.Rows.Cast(Of DataRow)().Select(Function(r) r("EmpRowID") & ":" & r("Day01") & "+" & r("Day02"))))
    End Sub

    ' The item and series pickers of HT22 and HT21 add a line for what is picked and keep the lines the grid holds.
    <Fact>
    Public Sub PiecePickers_AddTheItemsAndSeriesPickedToTheGridsLines()
        Rows()
        ' HTTI belongs to series HTTS; on an existing row the upsert resets IsLocked and iItem to
        ' 0.
        Exec("INSERT INTO CL_tblItemList (ItemID, ItemName1, SeriesID) VALUES ('HTTI', 'Hàng thử', 'HTTS') ON DUPLICATE KEY UPDATE IsLocked = 0, iItem = 0")
        Exec("INSERT INTO CL_tblItemSeries (SeriesID, SeriesName1) VALUES ('HTTS', 'Dòng thử') ON DUPLICATE KEY UPDATE IsLocked = 0")
        ' HT22 then HT21, each on a new sheet for HTTD.
        For Each code In {"HT22", "HT21"}
            Dim sc = Session.Open(code)
            Session.Press(sc, "btnAdd")
            Session.Enter(sc, "slkDepartID", "HTTD")
            ' In the item picker AP_frmItemMulti, HTTI is selected and saved into the sheet.
            OnDialog(Of Welvotro.AP.AP_frmItemMulti)(Sub(f)
                                                         Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                                                         Dim list = Session.Find(Of GridView)(f, "dgvList")
                                                         list.SelectRow(Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "PrintID")) = "HTTI"))
                                                         Session.Press(f, "btnSave")
                                                     End Sub, Sub() Click(sc, "btnItem"))
            ' The series picker then adds HTTS.
            OnDialog(Of Welvotro.AP.AP_frmPrintList)(Sub(f)
                                                         Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                                                         Dim list = Session.Find(Of GridView)(f, "dgvList")
                                                         list.SelectRow(Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "PrintID")) = "HTTS"))
                                                         Session.Press(f, "btnSave")
                                                     End Sub, Sub() Click(sc, "btnSeries"))
            ' The two screens' List objects are reached late bound, through CallByName on
            ' DetailData, so one loop serves both.
            Dim lines = CType(CallByName(Session.Find(Of Object)(sc, "List"), "DetailData", CallType.Get), DataTable)
            ' Sorted, the lines are the series line HTTS/ with no item and the item line
            ' HTTS/HTTI, which carries its series. The series pick did not replace the item line.
            Assert.Equal(code & ":HTTS/,HTTS/HTTI", code & ":" & String.Join(",", lines.Rows.Cast(Of DataRow)().Select(Function(r) r("SeriesID") & "/" & r("ItemID")).OrderBy(Function(x) x)))
        Next
    End Sub
    ' HT24's and HT25's series picker keeps the item lines entered before it (a line holds a series or an item).
    <Fact>
    Public Sub ItemGroupPickers_KeepTheItemLinesWhenSeriesArePicked()
        Rows()
        Exec("INSERT INTO CL_tblItemList (ItemID, ItemName1, SeriesID) VALUES ('HTTI', 'Hàng thử', 'HTTS') ON DUPLICATE KEY UPDATE IsLocked = 0, iItem = 0")
        Exec("INSERT INTO CL_tblItemSeries (SeriesID, SeriesName1) VALUES ('HTTS', 'Dòng thử') ON DUPLICATE KEY UPDATE IsLocked = 0")
        For Each code In {"HT24", "HT25"}
            Dim sc = Session.Open(code)
            Session.Press(sc, "btnAdd")
            Session.Enter(sc, "slkDepartID", "HTTD")
            ' HT25 also needs its period picked before lines are added.
            If code = "HT25" Then Session.Enter(sc, "cmbPeriodID", JS_PeriodID)
            ' The item is picked first and the series second, so the check shows whether the
            ' series pick kept the item line.
            For Each pick In {("btnItem", "HTTI"), ("btnSeries", "HTTS")}
                ' One routine serves both pickers, since each has a find bar, a dgvList and a
                ' btnSave.
                Dim work As Action(Of Form) = Sub(f)
                               Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                               Dim list = Session.Find(Of GridView)(f, "dgvList")
                               list.SelectRow(Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "PrintID")) = pick.Item2))
                               Session.Press(f, "btnSave")
                           End Sub
                ' The item button opens AP_frmItemMulti and the series button AP_frmPrintList, so
                ' OnDialog waits for the matching type.
                If pick.Item1 = "btnItem" Then OnDialog(Of Welvotro.AP.AP_frmItemMulti)(work, Sub() Click(sc, pick.Item1)) Else OnDialog(Of Welvotro.AP.AP_frmPrintList)(work, Sub() Click(sc, pick.Item1))
            Next
            Dim lines = Session.Find(Of HT.HT_clsItemGroup)(sc, "List").ItemData.Rows.Cast(Of DataRow)()
            ' Here the item line holds the item alone (/HTTI), unlike on HT22 and HT21, and the
            ' series line HTTS/ stands beside it.
            Assert.Equal(code & ":/HTTI,HTTS/", code & ":" & String.Join(",", lines.Select(Function(r) r("SeriesID") & "/" & r("ItemID")).OrderBy(Function(x) x)))
        Next
    End Sub

    ' HTS's night-hours button counts from the night's start to its end: 01:00 to 05:00 is 4 hours.
    <Fact>
    Public Sub ShiftList_NightHoursRunFromTheNightsStartToItsEnd()
        ' No Rows call here: the new shift is never saved.
        Dim screen = Session.Open("HTS")
        Session.Press(screen, "btnAdd")
        ' Both times fall on today's date, at 01:00 and 05:00.
        Session.Enter(screen, "tmONTime1", Today.AddHours(1))
        Session.Enter(screen, "tmONTime2", Today.AddHours(5))
        Session.Press(screen, "btnON")
        ' nudONhour shows 5 - 1 = 4 hours.
        Assert.Equal(4D, Session.Find(Of JS_CalcEdit)(screen, "nudONhour").Value)
    End Sub
    ' HT25's shift picker lists the shifts in use (HT41) and the one picked comes onto the sheet's shifts with its name.
    <Fact>
    Public Sub ItemGroup2ShiftPicker_PutsThePickedShiftOnTheSheet()
        Rows()
        Dim sc = Session.Open("HT25")
        Session.Press(sc, "btnAdd")
        ' The period is picked, as for the HT25 import, before lines are added.
        Session.Enter(sc, "slkDepartID", "HTTD") : Session.Enter(sc, "cmbPeriodID", JS_PeriodID)
        ' btnShift opens AP_frmPrintList, where HTT8 is selected and saved.
        OnDialog(Of Welvotro.AP.AP_frmPrintList)(Sub(f)
                                                     Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                                                     Dim list = Session.Find(Of GridView)(f, "dgvList")
                                                     list.SelectRow(Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "PrintID")) = "HTT8"))
                                                     Session.Press(f, "btnSave")
                                                 End Sub, Sub() Click(sc, "btnShift"))
        ' One shift row on the sheet: HTT8, with its name from the shift list.
        Assert.Equal("HTT8:Ca hành chính", String.Join(",", Session.Find(Of HT.HT_clsItemGroup)(sc, "List").ShiftData.Rows.Cast(Of DataRow)().Select(Function(r) r("ShiftID") & ":" & r("ShiftName1"))))
    End Sub
End Class
