' Drives the EM maintenance screens and their list classes end to end against the shared database,
' then checks what was written with raw SQL. Each test first deletes or inserts its own
' T9-prefixed rows through Exec, acts through the Session helpers or a list class directly, and
' reads results back through Value or Report. ListOf reaches a screen's List member by reflection,
' so a test can move its binding or add lines without clicking the grid. Report runs a report
' class's procedure and reads the output table it fills. The tests share one database, so each one
' cleans up its own keys before acting.
Imports Welvotro.EM

<Collection("Program")>
Public Class EMTests

    ''' <summary>
    ''' Runs plain SQL text with no parameters. The ExecNonTrans result is not checked, so a cleanup
    ''' statement that affects nothing does not stop the test.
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
    ''' Gives the first cell of the query's first row, or Nothing when no row comes back, so a
    ''' caller can compare a single scalar such as a COUNT or a GROUP_CONCAT.
    ''' </summary>
    Private Shared Function Value(sql As String) As Object
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Dim t As DataTable = .ReturnDataTable
            Return If(t.Rows.Count = 0, Nothing, t.Rows(0)(0))
        End With
    End Function

    ''' <summary>The screen's list class (its List member).</summary>
    Private Shared Function ListOf(Of T)(screen As Form) As T
        ' NonPublic is included so that a private or Friend List member is found as well as a
        ' public one.
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic
        Dim f = screen.GetType().GetField("List", flags)
        ' A field named List is tried first. If there is none, the property of that name is read;
        ' if neither exists, GetProperty returns Nothing and the GetValue call throws.
        If f IsNot Nothing Then Return CType(f.GetValue(screen), T)
        Return CType(screen.GetType().GetProperty("List", flags).GetValue(screen), T)
    End Function

    <Fact>
    Public Sub Service_SavedOnItsScreenIsListedOnReopen()
        ' Removes any row left by an earlier run, so the add below does not meet an existing key.
        Exec("DELETE FROM EM_tblService WHERE ServiceID = 'T9SV'")
        Dim screen = Session.Open("EJL")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtServiceID", "T9SV")
        Session.Enter(screen, "txtServiceName1", "Thay dầu thử")
        Session.Press(screen, "btnSave")
        ' The name is read straight from the table, so this proves the save reached the database
        ' and not just the screen's list.
        Assert.Equal("Thay dầu thử", Value("SELECT ServiceName1 FROM EM_tblService WHERE ServiceID = 'T9SV'"))
        ' Opening EJL again builds a new screen and list, so the row can only be there if the list
        ' was loaded from the saved data.
        Dim again = ListOf(Of EM_clsService)(Session.Open("EJL"))
        Assert.Contains(again.ListData.Rows.Cast(Of DataRow), Function(r) CStr(r("ServiceID")) = "T9SV")
    End Sub

    <Fact>
    Public Sub Work_StepsSavedWithTheJobReplaceItsOldStepsOnReopen()
        ' Steps are deleted before their job, child table before parent.
        Exec("DELETE FROM EM_tblWorkDetail WHERE WorkID = 'T9WK'")
        Exec("DELETE FROM EM_tblWork WHERE WorkID = 'T9WK'")
        ' INSERT IGNORE keeps the two services if they are already there, so reruns do not fail on
        ' their keys.
        Exec("INSERT IGNORE INTO EM_tblService (ServiceID, ServiceName1) VALUES ('T9S1', 'Vệ sinh'), ('T9S2', 'Kiểm tra')")
        ' The class is used without its screen, so MenuID and iSave are set by hand here and iSave
        ' is changed again before the second save.
        Dim work As New EM_clsWork With {.MenuID = "EWL", .iSave = 2}
        ' The test job was just deleted, so this filter loads an empty ListData that still has the
        ' table's columns for ListAdd to fill.
        work.ListLoad(" WHERE (WorkID='T9WK')")
        Dim job = work.ListAdd()
        job("WorkID") = "T9WK" : job("WorkName1") = "Bảo dưỡng tháng"
        ' The detail and item tables are loaded for the new job before DetailNew adds its first
        ' step to them.
        work.DetailLoad()
        work.ItemLoad()
        Dim stepRow = work.DetailNew()
        stepRow("ServiceID") = "T9S1" : stepRow("Duration") = 1.5
        ' Each save is given a fresh SessionID. The check below expects the committed step row to
        ' carry an empty SessionID.
        work.SessionID = JS_NewID()
        ' AndAlso runs detail, item and list saves in that order and stops at the first one that
        ' returns False.
        Assert.True(work.DetailSave() AndAlso work.ItemSave() AndAlso work.ListSave())
        Assert.Equal(1, CInt(Value("SELECT COUNT(*) FROM EM_tblWorkDetail WHERE WorkID = 'T9WK' AND ServiceID = 'T9S1' AND SessionID = ''")))

        ' A second save of the job puts the steps on screen in place of the saved ones.
        work.iSave = 3
        ' The step loaded from the first save is edited in place, changing its service from T9S1
        ' to T9S2.
        work.DetailData.Rows(0)("ServiceID") = "T9S2"
        work.SessionID = JS_NewID()
        Assert.True(work.DetailSave() AndAlso work.ItemSave() AndAlso work.ListSave())
        work.DetailLoad()
        ' Exactly one row with T9S2 means the T9S1 step from the first save was replaced, not kept
        ' beside the new one.
        Assert.Equal({"T9S2"}, work.DetailData.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("ServiceID"))).ToArray())
        ' ServiceName1 is not set on the row, so on reload it comes from the service T9S2 inserted
        ' above.
        Assert.Equal("Kiểm tra", work.DetailData.Rows(0)("ServiceName1"))
    End Sub
    <Fact>
    Public Sub Work_AddedOnItsScreenIsSavedWithItsKind()
        Exec("DELETE FROM EM_tblWork WHERE WorkID = 'T9WA'")
        Dim screen = Session.Open("EWL")
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnAdd")
            Session.Enter(screen, "txtWorkID", "T9WA")
            Session.Enter(screen, "txtWorkName1", "Tra dầu máy")
            Session.Press(screen, "btnSave")
        End Using
        ' The job is matched on both ID and name, and the test expects the screen to have stored
        ' iWork as 0.
        Assert.Equal(0, CInt(Value("SELECT iWork FROM EM_tblWork WHERE WorkID = 'T9WA' AND WorkName1 = 'Tra dầu máy'")))
    End Sub

    ' EWL deletes a job no order uses, and refuses one that an order (EO) keeps as its template or a plan's line (EM) names.
    <Fact>
    Public Sub Work_DeletedOnItsScreenUnlessAnOrderOrPlanUsesIt()
        ' Setup for the three cases: T9WU is the WorkID of order T9WO, T9WP is named by plan line
        ' T9WM, and T9WN is used by neither.
        Exec("DELETE FROM EM_tblOrder WHERE MRowID = 'T9WO'")
        Exec("DELETE FROM EM_tblMasterDetail WHERE MRowID = 'T9WM'")
        ' REPLACE INTO writes the three jobs fresh even if an earlier run left them behind.
        Exec("REPLACE INTO EM_tblWork (WorkID, WorkName1) VALUES ('T9WU', 'Đang dùng'), ('T9WN', 'Không dùng'), ('T9WP', 'Trong kế hoạch')")
        Exec("INSERT INTO EM_tblOrder (MRowID, OrderID, WorkID) VALUES ('T9WO', 'T9WO', 'T9WU')")
        Exec("INSERT INTO EM_tblMasterDetail (MRowID, MachineID, WorkID) VALUES ('T9WM', 'T9M', 'T9WP')")
        Using Session.Answer(DialogResult.Yes)
            For Each id In {"T9WU", "T9WN", "T9WP"}
                ' A fresh EWL screen is opened for each job, so every delete starts from a newly
                ' loaded list.
                Dim screen = Session.Open("EWL")
                Dim list = ListOf(Of EM_clsWork)(screen)
                ' The position is the job's index in ListData, which moves the binding to that job
                ' before btnDel acts on it.
                list.ListBind.Position = list.ListData.Rows.IndexOf(list.ListData.Rows.Cast(Of DataRow).Single(Function(r) CStr(r("WorkID")) = id))
                Session.Press(screen, "btnDel")
            Next
        End Using
        ' Only T9WN is expected to be gone. GROUP_CONCAT sorts the survivors, giving "T9WP,T9WU".
        Assert.Equal("T9WP,T9WU", Value("SELECT GROUP_CONCAT(WorkID ORDER BY WorkID) FROM EM_tblWork WHERE WorkID IN ('T9WU', 'T9WN', 'T9WP')"))
    End Sub

    <Fact>
    Public Sub Plan_CalcDatesFollowTheJobsCycleAfterTheLastResult()
        ' Date1 and Date2 bound the current period, and the expected due dates are built from
        ' them.
        Dim d1 = CDate(Value("SELECT Date1 FROM AD_tblPeriodList WHERE PeriodID = '" & JS_PeriodID & "'"))
        Dim d2 = CDate(Value("SELECT Date2 FROM AD_tblPeriodList WHERE PeriodID = '" & JS_PeriodID & "'"))
        Exec("DELETE FROM EM_tblMachine WHERE MachineID IN ('T9M1', 'T9M2')")
        Exec("DELETE FROM EM_tblWork WHERE WorkID = 'T9WC'")
        Exec("DELETE FROM EM_tblOrder WHERE MRowID = 'T9EO'")
        Exec("DELETE FROM EM_tblResult WHERE MRowID = 'T9ER'")
        ' Both machines have model T9MD but sit in different departments, T9D and T9X.
        Exec("INSERT INTO EM_tblMachine (MachineID, MachineName1, ModelID, DepartID) VALUES ('T9M1', 'Máy 1', 'T9MD', 'T9D'), ('T9M2', 'Máy 2', 'T9MD', 'T9X')")
        ' The job repeats every 10 days (CycleDay) on model T9MD.
        Exec("INSERT INTO EM_tblWork (WorkID, WorkName1, ModelID, CycleDay, iWork) VALUES ('T9WC', 'Bảo dưỡng 10 ngày', 'T9MD', 10, 1)")
        Exec("INSERT INTO EM_tblOrder (MRowID, OrderID, WorkID) VALUES ('T9EO', 'T9EO', 'T9WC')")
        ' The last result on T9M1 is dated 3 days before the period starts. It is tied to the job
        ' through order T9EO.
        Exec("INSERT INTO EM_tblResult (MRowID, ResultID, EOMRowID, MachineID, ResultDate) VALUES ('T9ER', 'T9ER', 'T9EO', 'T9M1', '" & d1.AddDays(-3).ToString("yyyy-MM-dd") & "')")
        ' The plan class is used without its screen, so its Trans is set by hand to TransID EM.
        Dim plan As New EM_clsMaster With {.Trans = New JS_clsTrans With {.TransID = "EM"}}
        ' An empty MRowID loads no plan, which leaves an empty list for ListAdd.
        plan.ListLoad(" WHERE (M.MRowID='')")
        ' The plan's department limits the calculation to machines in T9D.
        plan.ListAdd()("DepartID") = "T9D"
        ' ItemGrpID carries the model T9MD, and a fresh SessionID is passed for the calculation.
        plan.Detail_Calc(New JS_ParaFR With {.SessionID = JS_NewID(), .ItemGrpID = "T9MD"})

        ' Due 10 days after the result of 3 days before the period, then every 10 days; the other department's machine is left out.
        Dim due As New List(Of Date)
        ' The first due date is the result date plus the cycle: (d1 - 3) + 10 = d1 + 7. For a
        ' period of the 1st to the 30th, this gives the 8th, 18th and 28th.
        Dim d = d1.AddDays(7)
        While d <= d2 : due.Add(d) : d = d.AddDays(10) : End While
        ' Only the lines for this test's job are compared, so other jobs in the plan do not count.
        Dim rows = plan.DetailData.Rows.Cast(Of DataRow).Where(Function(r) CStr(r("WorkID")) = "T9WC").ToList()
        Assert.All(rows, Sub(r) Assert.Equal("T9M1", CStr(r("MachineID"))))
        ' The order matters: the plan's lines for the job must come out in date order.
        Assert.Equal(due, rows.Select(Function(r) CDate(r("PlanDate"))).ToList())
    End Sub

    <Fact>
    Public Sub PlanReport_ShowsThePickedMachinesLinesWithTheirOrderAndResult()
        ' Setup for the plan report. Plan T9RM has T9R1 at d1+4 and d1+14, and T9R2 at d1+4. Order
        ' T9LO and result T9KQ cover only T9R1's d1+4 line.
        Dim d1 = CDate(Value("SELECT Date1 FROM AD_tblPeriodList WHERE PeriodID = '" & JS_PeriodID & "'"))
        Exec("DELETE FROM EM_tblMachine WHERE MachineID IN ('T9R1', 'T9R2')")
        Exec("DELETE FROM EM_tblMasterDetail WHERE MRowID = 'T9RM'")
        Exec("DELETE FROM EM_tblMaster WHERE MRowID = 'T9RM'")
        Exec("DELETE FROM EM_tblOrderMac WHERE MRowID = 'T9RO'")
        Exec("DELETE FROM EM_tblOrder WHERE MRowID = 'T9RO'")
        Exec("DELETE FROM EM_tblResult WHERE MRowID = 'T9RR'")
        Exec("INSERT INTO EM_tblMachine (MachineID, MachineName1) VALUES ('T9R1', 'Máy R1'), ('T9R2', 'Máy R2')")
        ' The plan is put in the user's branch, JS_BranchID.
        Exec("INSERT INTO EM_tblMaster (MRowID, MasterID, BranchID) VALUES ('T9RM', 'T9KH', '" & JS_BranchID & "')")
        Dim due = d1.AddDays(4).ToString("yyyy-MM-dd")
        Exec("INSERT INTO EM_tblMasterDetail (MRowID, MachineID, WorkID, PlanDate) VALUES ('T9RM', 'T9R1', 'T9W', '" & due & "'), " &
             "('T9RM', 'T9R1', 'T9W', '" & d1.AddDays(14).ToString("yyyy-MM-dd") & "'), ('T9RM', 'T9R2', 'T9W', '" & due & "')")
        Exec("INSERT INTO EM_tblOrder (MRowID, OrderID, OrderDate, WorkID, BranchID) VALUES ('T9RO', 'T9LO', '" & due & "', 'T9W', '" & JS_BranchID & "')")
        Exec("INSERT INTO EM_tblOrderMac (MRowID, MachineID, PlanDate) VALUES ('T9RO', 'T9R1', '" & due & "')")
        Exec("INSERT INTO EM_tblResult (MRowID, ResultID, ResultDate, EOMRowID, MachineID, BranchID) VALUES ('T9RR', 'T9KQ', '" & due & "', 'T9RO', 'T9R1', '" & JS_BranchID & "')")

        Dim screen = Session.Open("EM41")
        ' The machine picker's inner txtID box is filled so that only T9R1 is picked.
        Session.Enter(Session.Find(Of Control)(screen, "AP_Machine"), "txtID", "T9R1")
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of JS_GridView)(screen, "dgvGrid")
        ' Each grid row is reduced to "MachineID|OrderID".
        Dim rows = Enumerable.Range(0, grid.RowCount).Select(Function(i) CStr(grid.GetRowCellValue(i, "MachineID")) & "|" & CStr(grid.GetRowCellValue(i, "OrderID"))).ToArray()
        ' T9R2 is left out. T9R1's d1+4 line shows order T9LO, and its d1+14 line has no order.
        Assert.Equal({"T9R1|T9LO", "T9R1|"}, rows)

        ' Its print previews the same rows.
        Session.Press(screen, "btnPrint")
        ' The print preview opens as an MDI child of the main window, and Single requires exactly
        ' one such preview.
        Dim lines = Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single())
        ' Lines are split on spaces, so T9R1 has to appear as a whole word. Two lines mean both
        ' plan lines were printed.
        Assert.Equal(2, lines.Count(Function(l) l.Split(" "c).Contains("T9R1")))
        Assert.Contains(lines, Function(l) l.Split(" "c).Contains("T9LO"))
    End Sub

    ''' <summary>A report of EM_rptMaster's screen run for Date1..Date2: the rows it wrote where its pivot and print read them.</summary>
    Private Shared Function Report(Of T As {EM_rptMaster, New})(d1 As String, d2 As String, cols As String, Optional machines As String = "T9A%") As String()
        ' Report creates the report class itself. No screen is shown; RunSP is run with the period
        ' and branch in ParaFR.
        Dim screen As New T
        screen.ParaFR = New JS_ParaFR With {.BranchID = JS_BranchID, .Date1 = CDate(d1), .Date2 = CDate(d2), .IsReturn = False}
        Assert.True(screen.RunSP())
        ' The output table is read after the class is disposed, so the rows must already have been
        ' written to the database.
        screen.Dispose()
        Dim found As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' Each report class writes to its own table, named from JS_OutputName and the class
            ' name. CONCAT_WS joins the chosen columns with "|". The LIKE pattern defaults to the
            ' alert machines (T9A%).
            .SqlText = "SELECT CONCAT_WS('|', " & cols & ") FROM [z" & JS_OutputName & "_" & GetType(T).Name & "] WHERE MachineID LIKE '" & machines & "'"
            .SqlParaClear()
            found = .ReturnDataTable
        End With
        Return found.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
    End Function

    <Fact>
    Public Sub Alerts_LeaveOutLinesDoneAndCountTheDaysLateByISOWeekOrMonth()
        ' Setup: plan lines on 23/12, 30/12, 10/01 and 12/01. Order T9AO1 covers 23/12 and order
        ' T9AO2 covers 30/12. Only T9AO1 has a result, dated 24/12.
        Exec("DELETE FROM EM_tblMasterDetail WHERE MRowID = 'T9AM'")
        Exec("DELETE FROM EM_tblMaster WHERE MRowID = 'T9AM'")
        Exec("DELETE FROM EM_tblOrderMac WHERE MRowID IN ('T9AO1', 'T9AO2')")
        Exec("DELETE FROM EM_tblOrder WHERE MRowID IN ('T9AO1', 'T9AO2')")
        Exec("DELETE FROM EM_tblResult WHERE MRowID = 'T9AR'")
        Exec("INSERT IGNORE INTO EM_tblMachine (MachineID, MachineName1) VALUES ('T9A1', 'Máy A1')")
        Exec("INSERT INTO EM_tblMaster (MRowID, MasterID, BranchID) VALUES ('T9AM', 'T9AM', '" & JS_BranchID & "')")
        Exec("INSERT INTO EM_tblMasterDetail (MRowID, MachineID, WorkID, PlanDate) VALUES ('T9AM', 'T9A1', 'T9AW', '2024-12-23'), " &
             "('T9AM', 'T9A1', 'T9AW', '2024-12-30'), ('T9AM', 'T9A1', 'T9AW', '2025-01-10'), ('T9AM', 'T9A1', 'T9AW', '2025-01-12')")
        Exec("INSERT INTO EM_tblOrder (MRowID, OrderID, OrderDate, WorkID, BranchID) VALUES ('T9AO1', 'T9AO1', '2024-12-20', 'T9AW', '" & JS_BranchID & "'), " &
             "('T9AO2', 'T9AO2', '2024-12-27', 'T9AW', '" & JS_BranchID & "')")
        Exec("INSERT INTO EM_tblOrderMac (MRowID, MachineID, PlanDate) VALUES ('T9AO1', 'T9A1', '2024-12-23'), ('T9AO2', 'T9A1', '2024-12-30')")
        Exec("INSERT INTO EM_tblResult (MRowID, ResultID, ResultDate, EOMRowID, MachineID, BranchID) VALUES ('T9AR', 'T9AR', '2024-12-24', 'T9AO1', 'T9A1', '" & JS_BranchID & "')")

        ' The line of 23/12 is done; 30/12 is ordered, not done, in ISO week 1 of 2025; 12/01 is after the period.
        Assert.Equal({"2025/W01|T9AO2|11", "2025/W02||0"}, Report(Of EM_rptAlertW)("2024-12-20", "2025-01-10", "AlertID, OrderID, LateDays"))
        ' The monthly report groups the same two lines by calendar month, so the 30/12 line falls
        ' under 2024/12.
        Assert.Equal({"2024/12|T9AO2|11", "2025/01||0"}, Report(Of EM_rptAlertM)("2024-12-20", "2025-01-10", "AlertID, OrderID, LateDays"))
    End Sub

    <Fact>
    Public Sub Lifetime_SumsTheHoursRunInThePeriodAndUpToItsEnd()
        ' Setup: four run entries and three results for T9A2, one of each before, inside and after
        ' March 2025.
        Exec("DELETE FROM EM_tblMachineRun WHERE MachineID = 'T9A2'")
        Exec("DELETE FROM EM_tblResult WHERE MRowID IN ('T9AL1', 'T9AL2', 'T9AL3')")
        Exec("INSERT IGNORE INTO EM_tblMachine (MachineID, MachineName1) VALUES ('T9A2', 'Máy A2')")
        Exec("INSERT INTO EM_tblMachineRun (MachineID, WorkDate, RunHour) VALUES ('T9A2', '2025-02-28', 5), ('T9A2', '2025-03-10', 8), " &
             "('T9A2', '2025-03-20', 4), ('T9A2', '2025-04-01', 9)")
        Exec("INSERT INTO EM_tblResult (MRowID, ResultID, ResultDate, MachineID) VALUES ('T9AL1', 'T9AL1', '2025-02-01', 'T9A2'), " &
             "('T9AL2', 'T9AL2', '2025-03-15', 'T9A2'), ('T9AL3', 'T9AL3', '2025-04-03', 'T9A2')")
        ' Worked numbers for March 2025. Hours run in March are 8 + 4 = 12, and hours up to 31/03
        ' are 5 + 8 + 4 = 17. One result falls in March (15/03); the April run and the result on
        ' 03/04 are outside.
        Assert.Equal({"T9A2|12.00|17.00|1|2025-03-15"}, Report(Of EM_rptLifetime)("2025-03-01", "2025-03-31", "MachineID, RunHour, RunHourTotal, iResult, LastResultDate", "T9A2"))
    End Sub

    <Fact>
    Public Sub Plan_SavedOnItsScreenReopensWithItsLines()
        ' A plan's lines are deleted through a subquery on its header first, and then the headers
        ' themselves.
        Exec("DELETE FROM EM_tblMasterDetail WHERE MRowID IN (SELECT MRowID FROM EM_tblMaster WHERE DepartID = 'T9ED')")
        Exec("DELETE FROM EM_tblMaster WHERE DepartID = 'T9ED'")
        ' These INSERT IGNORE rows set up the department, category, model, machine and job the
        ' plan line needs. They are shared with other tests, so existing rows are kept.
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment) VALUES ('T9ED', 'Tổ bảo trì thử', 1)")
        Exec("INSERT IGNORE INTO EM_tblCategory (MacCateID, MacCateName1, IsMaint) VALUES ('T9EC', 'Máy bảo trì thử', 1)")
        Exec("INSERT IGNORE INTO EM_tblModel (ModelID, ModelName1, MacCateID) VALUES ('T9EMD', 'Model thử', 'T9EC')")
        Exec("INSERT IGNORE INTO EM_tblMachine (MachineID, MachineName1, ModelID) VALUES ('T9E1', 'Máy E1', 'T9EMD')")
        Exec("INSERT IGNORE INTO EM_tblWork (WorkID, WorkName1) VALUES ('T9EW', 'Tra dầu')")
        JS_dtObject = Nothing
        Dim d1 = CDate(Value("SELECT Date1 FROM AD_tblPeriodList WHERE PeriodID = '" & JS_PeriodID & "'"))
        Dim screen = Session.Open("EM")
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnAdd")
            Session.Enter(screen, "slkDepartID", "T9ED")
            Session.Enter(screen, "cmbPeriodic", "M")
            Session.Enter(screen, "cmbPeriodID", JS_PeriodID)
            Session.Enter(screen, "txtMemo1", "Kế hoạch thử")
            ' DetailNew is called on the list class to add the line, and the grid then edits it as
            ' row 0.
            ListOf(Of EM_clsMaster)(screen).DetailNew()
            Dim lines = Session.Find(Of JS_GridView)(screen, "dgvDetail")
            ' The plan date is two days into the chosen period.
            lines.SetRowCellValue(0, "MachineID", "T9E1") : lines.SetRowCellValue(0, "WorkID", "T9EW") : lines.SetRowCellValue(0, "PlanDate", d1.AddDays(2))
            Session.Press(screen, "btnSave")
        End Using
        ' The join requires a line with an empty SessionID, so the check covers the committed line
        ' and not one still held in a session.
        Assert.Equal(d1.AddDays(2), CDate(Value("SELECT d.PlanDate FROM EM_tblMaster m JOIN EM_tblMasterDetail d ON d.MRowID = m.MRowID AND d.SessionID = '' " &
                                                "WHERE m.DepartID = 'T9ED' AND d.MachineID = 'T9E1' AND d.WorkID = 'T9EW'")))
        ' A fresh screen is opened, and the plan must appear in its newly loaded list.
        Dim again = ListOf(Of EM_clsMaster)(Session.Open("EM"))
        Assert.Contains(again.ListData.Rows.Cast(Of DataRow), Function(r) CStr(r("DepartID")) = "T9ED")
        ' Numbered by the default pattern: the trans code, the entry month, a dash, then the running number.
        Assert.Matches("EM\d{4}-\d{4}$", CStr(Value("SELECT MAX(MasterID) FROM EM_tblMaster WHERE DepartID = 'T9ED'")))
    End Sub

    ' A plan whose one line is the blank line that a click on the empty grid adds is refused.
    <Fact>
    Public Sub Plan_WithOnlyABlankLineIsNotSaved()
        ' Only headers are cleared, because this test never saves a line.
        Exec("DELETE FROM EM_tblMaster WHERE DepartID = 'T9EB'")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment) VALUES ('T9EB', 'Tổ trống thử', 1)")
        JS_dtObject = Nothing
        Dim screen = Session.Open("EM")
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnAdd")
            Session.Enter(screen, "slkDepartID", "T9EB")
            Session.Enter(screen, "cmbPeriodic", "M")
            Session.Enter(screen, "cmbPeriodID", JS_PeriodID)
            Session.Enter(screen, "txtMemo1", "Kế hoạch trống")
            ' The new line is left with no machine, job or date.
            ListOf(Of EM_clsMaster)(screen).DetailNew()
            Session.Press(screen, "btnSave")
        End Using
        ' No plan header may exist for T9EB, so the blank line stops the whole save and not only
        ' the line.
        Assert.Equal(0, CInt(Value("SELECT COUNT(*) FROM EM_tblMaster WHERE DepartID = 'T9EB'")))
    End Sub

    ' Undoing an add on an empty list leaves no row to edit.
    <Fact>
    Public Sub Category_UndoOfAnAddOnAnEmptyListLeavesNoRowToEdit()
        ' All categories are deleted, so the EMC list opens empty.
        Exec("DELETE FROM EM_tblCategory")
        Dim screen = Session.Open("EMC")
        Session.Press(screen, "btnAdd")
        Using Session.Answer(DialogResult.Yes)
            Session.Press(screen, "btnUndo")
        End Using
        ' A disabled btnEdit is how the test sees that no row is left.
        Assert.False(Session.Find(Of Button)(screen, "btnEdit").Enabled)
    End Sub

    <Fact>
    Public Sub Order_SavedOnItsScreenWithItsMachineReopens()
        ' Orders are found by their staff T9ES and machine lines by T9E2. Both are cleared before
        ' the new order is entered.
        Exec("DELETE FROM EM_tblOrderMac WHERE MachineID = 'T9E2'")
        Exec("DELETE FROM EM_tblOrder WHERE StaffID = 'T9ES'")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment, IsEmployee) VALUES ('T9ED2', 'Tổ bảo trì 2', 1, 0), ('T9ES', 'Thợ thử', 0, 1)")
        Exec("INSERT IGNORE INTO EM_tblCategory (MacCateID, MacCateName1, IsMaint) VALUES ('T9EC', 'Máy bảo trì thử', 1)")
        Exec("INSERT IGNORE INTO EM_tblModel (ModelID, ModelName1, MacCateID) VALUES ('T9EM2', 'Model 2', 'T9EC')")
        Exec("INSERT IGNORE INTO EM_tblMachine (MachineID, MachineName1, ModelID) VALUES ('T9E2', 'Máy E2', 'T9EM2')")
        JS_dtObject = Nothing
        Dim screen = Session.Open("EO")
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnAdd")
            ' A new order starts open, in the user's branch.
            Assert.Equal("Đang mở", Session.Find(Of Control)(screen, "txtiClosedName").Text)
            Assert.Equal(JS_BranchID, Session.Find(Of Control)(screen, "cmbBranchID").Text)
            Session.Enter(screen, "slkObjectID", "T9ED2")
            Session.Enter(screen, "slkModelID", "T9EM2")
            Session.Enter(screen, "txtWorkID", "T9W2")
            Session.Enter(screen, "slkStaffID", "T9ES")
            Session.Enter(screen, "txtMemo1", "Lệnh thử")
            Dim order = ListOf(Of EM_clsOrder)(screen)
            order.DetailNew()
            ' MacNew adds the machine line that the dgvMac grid then fills at row 0.
            order.MacNew()
            Dim macs = Session.Find(Of JS_GridView)(screen, "dgvMac")
            macs.SetRowCellValue(0, "MachineID", "T9E2")
            ' The machine's work date is copied from the order's date box.
            macs.SetRowCellValue(0, "WorkDate", Session.Find(Of JS_DateEdit)(screen, "cldOrderDate").DateTime)
            Session.Press(screen, "btnSave")
        End Using
        ' The join checks that the header fields and the committed machine line (empty SessionID)
        ' were saved together under one MRowID.
        Assert.Equal("T9W2", Value("SELECT o.WorkID FROM EM_tblOrder o JOIN EM_tblOrderMac a ON a.MRowID = o.MRowID AND a.SessionID = '' " &
                                   "WHERE o.StaffID = 'T9ES' AND o.DepartID = 'T9ED2' AND a.MachineID = 'T9E2' AND o.ModelID = 'T9EM2'"))
        Dim again = ListOf(Of EM_clsOrder)(Session.Open("EO"))
        Assert.Contains(again.ListData.Rows.Cast(Of DataRow), Function(r) CStr(r("StaffID")) = "T9ES")
    End Sub

    <Fact>
    Public Sub Order_StepsFromTheWorkAndPickedKeepTheirPositionOnReopen()
        ' Step lines are stored with Kind 'EO' and found through the orders of staff T9ES5. They
        ' are deleted before the orders.
        Exec("DELETE FROM EM_tblDocDetail WHERE Kind = 'EO' AND MRowID IN (SELECT MRowID FROM EM_tblOrder WHERE StaffID = 'T9ES5')")
        Exec("DELETE FROM EM_tblOrder WHERE StaffID = 'T9ES5'")
        Exec("DELETE FROM EM_tblWorkDetail WHERE WorkID = 'T9W5'")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment, IsEmployee) VALUES ('T9ED5', 'Tổ bảo trì 5', 1, 0), ('T9ES5', 'Thợ 5', 0, 1)")
        Exec("INSERT IGNORE INTO EM_tblCategory (MacCateID, MacCateName1, IsMaint) VALUES ('T9EC', 'Máy bảo trì thử', 1)")
        Exec("INSERT IGNORE INTO EM_tblModel (ModelID, ModelName1, MacCateID) VALUES ('T9EM5', 'Model 5', 'T9EC')")
        Exec("INSERT IGNORE INTO EM_tblMachine (MachineID, MachineName1, ModelID) VALUES ('T9E5', 'Máy E5', 'T9EM5')")
        ' The model's structure has two nodes: T9N51 at iRow 1 and T9N52 at iRow 2.
        Exec("INSERT IGNORE INTO EM_tblStructure (ChildID, ModelID, ChildText1, iRow) VALUES ('T9N51', 'T9EM5', 'Trục chính', 1), ('T9N52', 'T9EM5', 'Ổ bi', 2)")
        Exec("INSERT IGNORE INTO EM_tblService (ServiceID, ServiceName1) VALUES ('GSV1', 'Vệ sinh'), ('GSV2', 'Thay dầu')")
        Exec("INSERT IGNORE INTO EM_tblWork (WorkID, WorkName1, ModelID) VALUES ('T9W5', 'Bảo dưỡng 5', 'T9EM5')")
        ' The job's single step is GSV1 at position T9N52. The assertion below expects it as the
        ' order's first step after btnWork.
        Exec("INSERT INTO EM_tblWorkDetail (WorkID, ServiceID, StructureID, iStaff, iRow) VALUES ('T9W5', 'GSV1', 'T9N52', 1, 1)")
        JS_dtObject = Nothing
        Dim screen = Session.Open("EO")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", "T9ED5")
        Session.Enter(screen, "slkModelID", "T9EM5")
        Session.Enter(screen, "txtWorkID", "T9W5")
        Session.Enter(screen, "slkStaffID", "T9ES5")
        Session.Enter(screen, "txtMemo1", "Lệnh hai bước")
        Session.Find(Of DevExpress.Utils.FlyoutPanel)(screen, "flpTools").ShowPopup()
        Session.Press(screen, "btnWork")
        ' The second step is typed, its position picked from the model's structure (its first node).
        Dim steps = Session.Find(Of JS_GridView)(screen, "dgvDetail")
        Dim order = ListOf(Of EM_clsOrder)(screen)
        ' After btnWork fills row 0 with the job's step, DetailNew adds row 1 for the typed step.
        order.DetailNew()
        steps.SetRowCellValue(1, "ServiceID", "GSV2")
        ' Focusing row 1 on StructureText and opening its editor creates the in-place ButtonEdit
        ' that holds the picker button.
        steps.FocusedRowHandle = 1
        steps.FocusedColumn = steps.Columns("StructureText")
        steps.ShowEditor()
        ' DoEvents lets pending messages run before the editor control is looked up.
        Application.DoEvents()
        ' The grid control's first child holds the in-place editors, and only the active one is
        ' visible.
        Dim box = Session.Find(Of Control)(screen, "dgcDetail").Controls(0).Controls.OfType(Of DevExpress.XtraEditors.ButtonEdit).Single(Function(b) b.Visible)
        ' A 200 ms timer, started before the click, polls for the visible structure picker and
        ' drives it.
        Dim pick As New Timer With {.Interval = 200}
        AddHandler pick.Tick, Sub()
                                  Dim f = Application.OpenForms.OfType(Of EM_frmStructure).FirstOrDefault(Function(x) x.Visible)
                                  If f Is Nothing Then Return
                                  ' The timer stops before the picker is acted on, so a later tick
                                  ' cannot press its button a second time.
                                  pick.Stop()
                                  ' The picker loads the model's tree when it is activated, as the window system does on showing it.
                                  GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {EventArgs.Empty})
                                  Session.Press(f, "btnSelect")
                              End Sub
        pick.Start()
        ' Buttons(1) is the editor's second button, which the test uses to open the picker.
        box.PerformClick(box.Properties.Buttons(1))
        pick.Dispose()
        ' CloseEditor posts the editor's value into the row before the machine line is added.
        steps.CloseEditor()
        order.MacNew()
        Dim macs = Session.Find(Of JS_GridView)(screen, "dgvMac")
        macs.SetRowCellValue(0, "MachineID", "T9E5")
        macs.SetRowCellValue(0, "WorkDate", Session.Find(Of JS_DateEdit)(screen, "cldOrderDate").DateTime)
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnSave")
        End Using
        ' Steps are concatenated in iRow order. The job's step comes first, and the typed step
        ' second at the first node, T9N51.
        Assert.Equal("GSV1|T9N52 GSV2|T9N51", Value("SELECT GROUP_CONCAT(d.ServiceID, '|', d.StructureID ORDER BY d.iRow SEPARATOR ' ') FROM EM_tblDocDetail d " &
                                                    "JOIN EM_tblOrder o ON o.MRowID = d.MRowID WHERE d.Kind = 'EO' AND o.StaffID = 'T9ES5'"))

        Dim again = ListOf(Of EM_clsOrder)(Session.Open("EO"))
        ' The order is found by its staff and made current, so the detail lines loaded next are
        ' its own.
        again.ListBind.Position = again.ListData.Rows.IndexOf(again.ListData.Rows.Cast(Of DataRow).Single(Function(r) CStr(r("StaffID")) = "T9ES5"))
        again.DetailLoad()
        ' On reopen, StructureText holds the node's name and ModelID holds the order's model for
        ' each step.
        Assert.Equal({"GSV1|Ổ bi|T9EM5", "GSV2|Trục chính|T9EM5"}, again.DetailData.Rows.Cast(Of DataRow).Select(Function(r) r("ServiceID") & "|" & r("StructureText") & "|" & r("ModelID")).ToArray())
    End Sub

    ' A part typed on an order takes its item's colour and size rules; the order saves it at its machine position and reopens with it.
    <Fact>
    Public Sub Order_WithAPartLineSavesItAndReopensWithIt()
        Exec("DELETE FROM EM_tblDocItem WHERE Kind = 'EO' AND MRowID IN (SELECT MRowID FROM EM_tblOrder WHERE StaffID = 'T9ES6')")
        Exec("DELETE FROM EM_tblOrder WHERE StaffID = 'T9ES6'")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment, IsEmployee) VALUES ('T9ED6', 'Tổ bảo trì 6', 1, 0), ('T9ES6', 'Thợ 6', 0, 1)")
        ' The part's item is inserted with unit CAI, factor 1 and iItem 3.
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID1, Factor1, iItem) VALUES ('T9EP', 'Vòng bi thử', 'CAI', 1, 3)")
        Exec("INSERT IGNORE INTO EM_tblCategory (MacCateID, MacCateName1, IsMaint) VALUES ('T9EC', 'Máy bảo trì thử', 1)")
        Exec("INSERT IGNORE INTO EM_tblModel (ModelID, ModelName1, MacCateID) VALUES ('T9EM6', 'Model 6', 'T9EC')")
        Exec("INSERT IGNORE INTO EM_tblMachine (MachineID, MachineName1, ModelID) VALUES ('T9E6', 'Máy E6', 'T9EM6')")
        Exec("INSERT IGNORE INTO EM_tblStructure (ChildID, ModelID, ChildText1, iRow) VALUES ('T9N61', 'T9EM6', 'Ổ bi 6', 1)")
        ' Both cached tables are set to Nothing after the new object and item rows are inserted.
        JS_dtObject = Nothing : JS_dtItem = Nothing
        Dim screen = Session.Open("EO")
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnAdd")
            Session.Enter(screen, "slkObjectID", "T9ED6")
            Session.Enter(screen, "slkModelID", "T9EM6")
            Session.Enter(screen, "txtWorkID", "T9W6")
            Session.Enter(screen, "slkStaffID", "T9ES6")
            Session.Enter(screen, "txtMemo1", "Lệnh thay vòng bi")
            Dim order = ListOf(Of EM_clsOrder)(screen)
            order.DetailNew()
            order.MacNew()
            Dim macs = Session.Find(Of JS_GridView)(screen, "dgvMac")
            macs.SetRowCellValue(0, "MachineID", "T9E6")
            macs.SetRowCellValue(0, "WorkDate", Session.Find(Of JS_DateEdit)(screen, "cldOrderDate").DateTime)
            Dim parts = Session.Find(Of JS_GridView)(screen, "dgvItem")
            ' The view's protected OnClick is invoked by reflection, as a click on the empty parts
            ' grid would be, which adds its blank row 0.
            GetType(DevExpress.XtraGrid.Views.Base.BaseView).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(parts, {EventArgs.Empty})
            parts.SetRowCellValue(0, "ItemID", "T9EP")
            parts.SetRowCellValue(0, "QtyUM1", 2D)
            ' Its position as the structure picker writes it.
            Dim part = parts.GetDataRow(0)
            part("StructureID") = "T9N61" : part("StructureText") = "Ổ bi 6" : part("ModelID") = "T9EM6"
            Session.Press(screen, "btnSave")
        End Using
        ' QtyUM1 is cast to SIGNED so that a quantity of 2 reads as "2", with no decimals.
        Assert.Equal("T9EP|T9N61|2", Value("SELECT CONCAT(i.ItemID, '|', i.StructureID, '|', CAST(i.QtyUM1 AS SIGNED)) FROM EM_tblDocItem i " &
                                           "JOIN EM_tblOrder o ON o.MRowID = i.MRowID WHERE i.Kind = 'EO' AND o.StaffID = 'T9ES6'"))
        Dim again = ListOf(Of EM_clsOrder)(Session.Open("EO"))
        again.ListBind.Position = again.ListData.Rows.IndexOf(again.ListData.Rows.Cast(Of DataRow).Single(Function(r) CStr(r("StaffID")) = "T9ES6"))
        again.ItemLoad()
        ' IsColor comes back False for the reloaded part line.
        Assert.Equal({"T9EP|Vòng bi thử|False"}, again.ItemData.Rows.Cast(Of DataRow).Select(Function(r) r("ItemID") & "|" & r("ItemName1") & "|" & CBool(r("IsColor"))).ToArray())
    End Sub

    <Fact>
    Public Sub Order_RenumberedFromItsScreenTakesTheNextNumber()
        ' GetFixedID fills FixedID, the start of today's EO number for the branch. The test
        ' numbers below are built on it.
        Dim code As New Welvotro.AP.AD_clsTransCode With {.TransID = "EO", .EntryDate = Today, .DataID = 1, .BranchID = JS_BranchID}
        code.GetFixedID()
        ' Earlier test orders are cleared by their MRowIDs and by any number that starts with
        ' FixedID & "904".
        Exec("DELETE FROM EM_tblOrder WHERE MRowID IN ('T9EN', 'T9EN0') OR OrderID LIKE '" & code.FixedID & "904%'")
        ' Two orders are inserted, numbered FixedID & "9040" and FixedID & "9041", so the next
        ' number in that run is FixedID & "9042".
        Exec("INSERT INTO EM_tblOrder (MRowID, OrderID, OrderDate, BranchID, TransID) VALUES ('T9EN0', '" & code.FixedID & "9040', CURDATE(), '" & JS_BranchID & "', 'EO'), " &
             "('T9EN', '" & code.FixedID & "9041', CURDATE(), '" & JS_BranchID & "', 'EO')")
        Dim screen = Session.Open("EO")
        ' The pageDoc tab is selected before the binding is moved.
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageDoc")
        Dim order = ListOf(Of EM_clsOrder)(screen)
        ' The loop leaves the binding on T9EN, the order that is renumbered below.
        For Each id In {"T9EN0", "T9EN"}
            order.ListBind.Position = order.ListData.Rows.IndexOf(order.ListData.Rows.Cast(Of DataRow).Single(Function(r) CStr(r("MRowID")) = id))
        Next
        Application.DoEvents()
        ' The number dialog offers the kind's next number and gives it to the order.
        Dim renumber As New Timer With {.Interval = 200}
        ' This timer drives the number dialog. It presses btnID, then btnSave, and sets Cancel if
        ' the dialog is still open so that btnAutoID can return.
        AddHandler renumber.Tick, Sub()
                                      Dim f = Application.OpenForms.OfType(Of Welvotro.AP.AP_frmReID).FirstOrDefault(Function(x) x.Visible)
                                      If f Is Nothing Then Return
                                      renumber.Stop()
                                      Session.Press(f, "btnID")
                                      Session.Press(f, "btnSave")
                                      If f.Visible Then f.DialogResult = DialogResult.Cancel
                                  End Sub
        renumber.Start()
        Session.Press(screen, "btnAutoID")
        renumber.Dispose()
        ' T9EN takes FixedID & "9042", one past the 9041 it had.
        Assert.Equal(code.FixedID & "9042", Value("SELECT OrderID FROM EM_tblOrder WHERE MRowID = 'T9EN'"))
    End Sub

    ' A result saved as not finished (iResult 0) is listed when ER reopens, on the unfinished results.
    <Fact>
    Public Sub Result_SavedOnItsScreenForAnOrdersMachineReopens()
        Exec("DELETE FROM EM_tblResult WHERE MachineID = 'T9E3'")
        Exec("INSERT IGNORE INTO EM_tblCategory (MacCateID, MacCateName1, IsMaint) VALUES ('T9EC', 'Máy bảo trì thử', 1)")
        Exec("INSERT IGNORE INTO EM_tblModel (ModelID, ModelName1, MacCateID) VALUES ('T9EM3', 'Model 3', 'T9EC')")
        Exec("INSERT IGNORE INTO EM_tblMachine (MachineID, MachineName1, ModelID) VALUES ('T9E3', 'Máy E3', 'T9EM3')")
        ' The order that the result points to is inserted directly, with model T9EM3 and work
        ' T9W3.
        Exec("INSERT IGNORE INTO EM_tblOrder (MRowID, OrderID, WorkID, ModelID) VALUES ('T9EO3', 'T9EO3', 'T9W3', 'T9EM3')")
        Dim screen = Session.Open("ER")
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnAdd")
            Session.Enter(screen, "slkModelID", "T9EM3")
            Session.Enter(screen, "txtMachineID", "T9E3")
            Session.Enter(screen, "txtEOmRowID", "T9EO3")
            Session.Enter(screen, "cmbiResult", "0")
            Session.Enter(screen, "txtMemo1", "Kết quả thử")
            Dim lines = ListOf(Of EM_clsResult)(screen).DetailData
            ' The result line is built from the list's own table. JS_FixNull is applied to it
            ' before it is added.
            Dim line = lines.NewRow()
            JS_FixNull(line)
            lines.Rows.Add(line)
            Session.Press(screen, "btnSave")
        End Using
        ' The result is found by machine and order, and its iResult must be the 0 entered in
        ' cmbiResult.
        Assert.Equal(0, CInt(Value("SELECT iResult FROM EM_tblResult WHERE MachineID = 'T9E3' AND EOMRowID = 'T9EO3'")))
        Dim again = ListOf(Of EM_clsResult)(Session.Open("ER"))
        Assert.Contains(again.ListData.Rows.Cast(Of DataRow), Function(r) CStr(r("MachineID")) = "T9E3")
    End Sub

    ' EEL's list (a tick column beside its layout) shows each machine's code and name.
    <Fact>
    Public Sub MachineList_ShowsTheMachinesCodesAndNames()
        Exec("DELETE FROM EM_tblMachine WHERE MachineID LIKE 'T9L%'")
        Exec("INSERT INTO EM_tblMachine (MachineID, MachineName1) VALUES ('T9LA', 'Máy dệt A'), ('T9LB', 'Máy dệt B')")
        ' Only the dgvList view of the EEL screen is read. Rows are never clicked.
        Dim grid = Session.Find(Of DevExpress.XtraGrid.Views.Grid.GridView)(Session.Open("EEL"), "dgvList")
        ' Each row's display text is taken from its visible MachineID and MachineName1 columns and
        ' joined with a space, in the grid's column order.
        Dim shown = Enumerable.Range(0, grid.RowCount).Select(Function(i) String.Join(" ", grid.VisibleColumns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn) _
            .Where(Function(c) {"MachineID", "MachineName1"}.Contains(c.FieldName)).Select(Function(c) grid.GetRowCellDisplayText(i, c)))).ToArray()
        Assert.Contains("T9LA Máy dệt A", shown)
        Assert.Contains("T9LB Máy dệt B", shown)
    End Sub

    ' The catalogs' prints list their rows; a job's (EWL) and a model's structure (EMLS, from the model's screen) print the one on screen.
    <Theory>
    <InlineData("EMC", "", "T9PC Máy dệt in")>
    <InlineData("EML", "", "T9PM Model in T9PC Máy dệt in")>
    <InlineData("EMG", "INSERT INTO EM_tblProdLine (ProdLineID, ProdLineName1) VALUES ('T9PG', 'Chuyền in')", "T9PG Chuyền in")>
    <InlineData("EEL", "INSERT INTO EM_tblMachine (MachineID, MachineName1, ModelID, SeriNo) VALUES ('T9PE', 'Máy in', 'T9PM', 'SN-9')", "T9PE Máy in T9PM Model in")>
    <InlineData("EJL", "", "T9PJ Thay dầu in")>
    <InlineData("ESL", "INSERT INTO EM_tblSpot (SpotID, SpotName1) VALUES ('T9PS', 'Xưởng in')", "T9PS Xưởng in")>
    <InlineData("EWL", "INSERT INTO EM_tblWork (WorkID, WorkName1, ModelID) VALUES ('T9PW', 'Bảo dưỡng in', 'T9PM'); " &
                "INSERT INTO EM_tblWorkDetail (WorkID, ServiceID, StructureID, iStaff, Duration, iRow) VALUES ('T9PW', 'T9PJ', 'T9PN', 2, 1.5, 1)", "T9PJ Thay dầu in Trục in 2 1.5")>
    <InlineData("EMLS", "INSERT INTO EM_tblStructureDetail (ChildID, ItemID, PartNo, QtyUM1) VALUES ('T9PN', 'T9PI', 'P-9', 4)", "Trục in T9PI")>
    Public Sub CatalogPrint_PreviewsTheRowsEntered(code As String, sql As String, shown As String)
        ' Child tables come before their parents. Each entry is completed with " LIKE 'T9P%'" to
        ' form the delete.
        For Each t In {"EM_tblStructureDetail WHERE ChildID", "EM_tblStructure WHERE ChildID", "EM_tblWorkDetail WHERE WorkID", "EM_tblWork WHERE WorkID",
                       "EM_tblMachine WHERE MachineID", "EM_tblModel WHERE ModelID", "EM_tblCategory WHERE MacCateID", "EM_tblProdLine WHERE ProdLineID",
                       "EM_tblService WHERE ServiceID", "EM_tblSpot WHERE SpotID"}
            Exec("DELETE FROM " & t & " LIKE 'T9P%'")
        Next
        ' These base rows are shared by all cases: category, model, service and one structure
        ' node. The node's ParentID is its own ChildID.
        Exec("INSERT INTO EM_tblCategory (MacCateID, MacCateName1) VALUES ('T9PC', 'Máy dệt in')")
        Exec("INSERT INTO EM_tblModel (ModelID, ModelName1, MacCateID) VALUES ('T9PM', 'Model in', 'T9PC')")
        Exec("INSERT INTO EM_tblService (ServiceID, ServiceName1) VALUES ('T9PJ', 'Thay dầu in')")
        Exec("INSERT INTO EM_tblStructure (ChildID, ParentID, ModelID, ChildText1) VALUES ('T9PN', 'T9PN', 'T9PM', 'Trục in')")
        ' Each case can add one more SQL statement, and an empty string adds nothing.
        If sql <> "" Then Exec(sql)
        ' EMLS has no screen code of its own here, so it opens EML and reaches the structure from
        ' there.
        Dim screen = Session.Open(If(code = "EMLS", "EML", code))
        If code = "EWL" OrElse code = "EMLS" Then
            ' ListOf(Of Object) leaves the list late-bound, because EWL and EML have different
            ' list classes. Rows are matched on their first column.
            Dim list = ListOf(Of Object)(screen)
            Dim rows As DataTable = list.ListData
            list.ListBind.Position = rows.Rows.IndexOf(rows.Rows.Cast(Of DataRow).Single(Function(r) CStr(r(0)) = If(code = "EWL", "T9PW", "T9PM")))
        End If
        If code = "EMLS" Then
            Session.Press(screen, "btnTree")
            ' btnTree opens the structure window as another MDI child, and that window's print is
            ' the one checked.
            screen = screen.MdiParent.MdiChildren.OfType(Of EM_frmStructure).Single()
        End If
        Session.Press(screen, "btnPrint")
        ' The most recently added preview among the MDI children is the one this print opened.
        Dim lines = Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last())
        ' Runs of spaces in each printed line are collapsed to one, so the expected text matches
        ' however wide the printed columns are.
        Assert.Contains(lines, Function(l) String.Join(" ", l.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)).Contains(shown))
    End Sub
End Class
