Imports DevExpress.XtraGrid.Views.Grid

' HS's salary screens: the salary run (HS99) on HR's employees and salary records, the advance (HS93), payment (HSP) and
' year-end bonus (HS95) runs and slips on its results, the allowance (HSA/HSG), loan (HSL) and advance amount (HSV) screens, and
' the reports on them. Employees, their jobs and salary records are put in as rows.
<Collection("Program")>
Public Class HSTests
    Implements IDisposable

    ' The employees leave the branch after each test, so other classes' tests on CN01 don't meet them.
    Public Sub Dispose() Implements IDisposable.Dispose
        Leave()
    End Sub

    Private Shared Sub Leave()
        For Each t In {"HR_tblEmpJob", "HR_tblEmpSalary", "HR_tblEmpBank", "HR_tblEmpList", "HS_tblSalary"}
            Exec("DELETE FROM " & t & " WHERE EmpRowID LIKE 'HST%'")
        Next
        Exec("DELETE FROM HT_tblItemDetail WHERE MRowID LIKE 'HST%'") : Exec("DELETE FROM HT_tblItem WHERE MRowID LIKE 'HST%'")
        Exec("DELETE FROM HT_tblItemEmp WHERE MRowID LIKE 'HST%'")
        Exec("DELETE FROM HT_tblTimeDetail WHERE MRowID LIKE 'HST%'") : Exec("DELETE FROM HT_tblTime WHERE MRowID LIKE 'HST%'")
    End Sub

    Private Shared Sub Exec(sql As String)
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            .ExecNonTrans()
        End With
    End Sub

    Private Shared Function Scalar(sql As String) As Object
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Return .ReturnDataTable().Rows(0)(0)
        End With
    End Function

    Private Shared Function Amount(table As String, column As String, where As String) As String
        Return CDec(Scalar("SELECT IFNULL(SUM(" & column & "), 0) FROM " & table & " WHERE " & where)).ToString("0")
    End Function

    ' Branch CN01, department HSTD: HST1 from before the period on 10,000,000 basic and 5,000,000 insurance pay, with social, health
    ' and unemployment insurance and tax on table HSTP (10 % of all, no deduction); HST2 entering on the period's 16th day on
    ' 6,500,000, no insurance or tax. No results, slips or loans.
    Private Shared Sub Staff()
        For Each t In {"HS_tblPaymentDetail", "HS_tblPayment", "HS_tblLoanDetail", "HS_tblLoan", "HS_tblBonusYearDetail", "HS_tblBonusYear",
                       "HS_tblAllowanceGift", "HS_tblAllowanceDetail", "HS_tblAllowance"}
            Exec("DELETE FROM " & t)
        Next
        Leave()
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment) VALUES ('HSTD', 'Bộ phận thử', 1)")
        Exec("REPLACE INTO HI_tblPITTable (PITID, PITName1) VALUES ('HSTP', 'Thuế thử')")
        Exec("DELETE FROM HI_tblPITTableDetail WHERE PITID = 'HSTP'")
        Exec("INSERT INTO HI_tblPITTableDetail (PITID, Income1, Income2, LevelPer) VALUES ('HSTP', 0, 0, 10)")
        Dim d1 = "(SELECT p.Date1 FROM AD_tblPeriodList p WHERE p.PeriodID = '" & JS_PeriodID & "')"
        Exec("INSERT INTO HR_tblEmpList (EmpRowID, EmpID, EmpName, EnterDate) VALUES ('HST1', 'HST1', 'Nhân viên 1', '2025-01-01')")
        Exec("INSERT INTO HR_tblEmpList (EmpRowID, EmpID, EmpName, EnterDate) SELECT 'HST2', 'HST2', 'Nhân viên 2', " & d1 & " + INTERVAL 15 DAY")
        For Each e In {"HST1", "HST2"}
            Exec("INSERT INTO HR_tblEmpJob (RowID, EmpRowID, BranchID, DepartID, Date1) VALUES ('" & e & "', '" & e & "', 'CN01', 'HSTD', '2025-01-01')")
        Next
        Exec("INSERT INTO HR_tblEmpSalary (RowID, EmpRowID, Date1, iDayStd, SalaryBasic, SalaryInsur, IsSI, IsHI, IsJL, IsPIT, PITID) VALUES " &
             "('HST1', 'HST1', '2025-01-01', 26, 10000000, 5000000, 1, 1, 1, 1, 'HSTP'), ('HST2', 'HST2', '2025-01-01', 26, 6500000, 0, 0, 0, 0, 0, '')")
    End Sub

    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
        Dim failed As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                   End Try
                                   If f.Visible AndAlso f.Modal AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                               End Sub
        timer.Start()
        open()
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    ' Runs a calculation dialog from the menu as the user does: Thực hiện, then closed.
    Private Shared Sub Run(Of T As Form)(code As String, Optional before As Action(Of T) = Nothing)
        OnDialog(Of T)(Sub(f)
                           If before IsNot Nothing Then before(f)
                           Session.Press(f, "btnPrint")
                       End Sub, Sub() Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = code}))
    End Sub

    Private Shared Sub Tools(screen As Form)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
    End Sub

    Private Shared Function Cells(grid As GridView, column As String) As String
        ' Other tests' employees may share the branch: only this class's (HST…) are read.
        Return String.Join(" ", Enumerable.Range(0, grid.RowCount).Where(Function(i) CStr(grid.GetRowCellValue(i, "EmpID")).StartsWith("HST")).
                           Select(Function(i) grid.GetRowCellValue(i, "EmpID") & "=" & CDec(grid.GetRowCellValue(i, column)).ToString("0")))
    End Function

    Private Shared Function DocPage(screen As Form) As Form
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageDoc")
        Application.DoEvents()
        Return screen
    End Function

    ' HS99: HST1 earns his basic pay, less 10.5 % of his insurance pay, 10 % tax on the rest and the advance slip of the period;
    ' HST2, entering mid-period, earns his days' share of the standard 26 and pays nothing else. The monthly summary (HS31) shows it.
    <Fact>
    Public Sub MasterCalc_PaysTheDaysLessInsuranceTaxAndAdvances()
        Staff()
        Exec("INSERT INTO HS_tblPayment (MRowID, BranchID, PeriodID, IsAdvance) VALUES ('HSTA', 'CN01', '" & JS_PeriodID & "', 1)")
        Exec("INSERT INTO HS_tblPaymentDetail (MRowID, EmpRowID, Amount) VALUES ('HSTA', 'HST1', 2000000)")
        Run(Of Welvotro.HS.HS_frmMaster_Calc)("HS99", Sub(f) Session.Enter(f, "chkIsCheck", False))
        Dim p = CType(Scalar("SELECT CONCAT(p.Date1, '|', p.Date2) FROM AD_tblPeriodList p WHERE p.PeriodID = '" & JS_PeriodID & "'"), String).Split("|"c)
        Dim days = (CDate(p(1)) - CDate(p(0))).Days + 1
        Dim work = Math.Round(26D * (days - 15) / days, 1)
        Assert.Equal("10000000 525000 947500 2000000 6527500", Amount("HS_tblSalary", "SalaryAmt1", "EmpRowID = 'HST1'") & " " & Amount("HS_tblSalary", "InsurAmt", "EmpRowID = 'HST1'") & " " &
                     Amount("HS_tblSalary", "AmountPIT", "EmpRowID = 'HST1'") & " " & Amount("HS_tblSalary", "AdvanceAmt", "EmpRowID = 'HST1'") & " " & Amount("HS_tblSalary", "RemainAmt", "EmpRowID = 'HST1'"))
        Assert.Equal(Math.Round(6500000D * work / 26).ToString("0"), Amount("HS_tblSalary", "RemainAmt", "EmpRowID = 'HST2'"))
        Dim report = Session.Open("HS31")
        Session.Press(report, "btnGrid")
        Assert.Equal("HST1=6527500 HST2=" & Math.Round(6500000D * work / 26).ToString("0"), Cells(Session.Find(Of GridView)(report, "dgbGrid"), "RemainAmt"))
    End Sub

    ' HST1's pieces of each series on the period's first day (an HT22 sheet), each series at its rate on the period's rate sheet (HTP).
    Private Shared Sub Pieces(ParamArray lines As (Series As String, Qty As Integer, Rate As Integer)())
        Dim p = "'" & JS_PeriodID & "'", d1 = "(SELECT p.Date1 FROM AD_tblPeriodList p WHERE p.PeriodID = " & p & ")"
        Exec("INSERT INTO HT_tblItem (MRowID, MenuID, BranchID, PeriodID, PeriodID1, PeriodID2, WorkDate) SELECT 'HSTI', 'HT22', 'CN01', " & p & ", '', '', " & d1 &
             " UNION ALL SELECT 'HSTR', 'HTP', 'CN01', '', " & p & ", " & p & ", NULL")
        For Each l In lines
            Exec("INSERT INTO HT_tblItemDetail (MRowID, EmpRowID, WorkDate, SeriesID, QtyUM, Price1) SELECT 'HSTI', 'HST1', " & d1 & ", '" & l.Series & "', " & l.Qty &
                 ", 0 UNION ALL SELECT 'HSTR', '', NULL, '" & l.Series & "', 0, " & l.Rate)
        Next
    End Sub

    ' HS98: HST1's 200 pieces of the period (an HT22 sheet) at the rate sheet's (HTP) 2,300 for their series are his piece pay, added to
    ' his pay; HS34 lists it.
    <Fact>
    Public Sub MasterCalc_PaysThePiecesAtTheirRate()
        Staff()
        Pieces(("HSTS", 200, 2300))
        Run(Of Welvotro.HS.HS_frmMaster_Calc)("HS98")
        Assert.Equal("460000 10460000", Amount("HS_tblSalary", "SalaryAmt2", "EmpRowID = 'HST1'") & " " & Amount("HS_tblSalary", "SalaryAmt", "EmpRowID = 'HST1'"))
        Dim report = Session.Open("HS34")
        Session.Press(report, "btnGrid")
        Assert.Equal("HST1=460000", Cells(Session.Find(Of GridView)(report, "dgbGrid"), "SalaryAmt"))
    End Sub

    ' HS98 for two departments picked of three (HSTD, HSTE) pays their employees and leaves HST3's pay, in HSTF, as it was.
    <Fact>
    Public Sub MasterCalc_PaysThePickedDepartmentsAlone()
        Staff()
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment) VALUES ('HSTE', 'Bộ phận E', 1), ('HSTF', 'Bộ phận F', 1)")
        Exec("INSERT INTO HR_tblEmpList (EmpRowID, EmpID, EmpName, EnterDate) VALUES ('HST3', 'HST3', 'Nhân viên 3', '2025-01-01')")
        Exec("INSERT INTO HR_tblEmpJob (RowID, EmpRowID, BranchID, DepartID, Date1) VALUES ('HST3', 'HST3', 'CN01', 'HSTF', '2025-01-01')")
        Exec("INSERT INTO HR_tblEmpSalary (RowID, EmpRowID, Date1, iDayStd, SalaryBasic) VALUES ('HST3', 'HST3', '2025-01-01', 26, 7000000)")
        Exec("UPDATE HR_tblEmpJob SET DepartID = 'HSTE' WHERE EmpRowID = 'HST2'")
        Exec("INSERT INTO HS_tblSalary (PeriodID, EmpRowID, SalaryAmt1, RemainAmt) VALUES ('" & JS_PeriodID & "', 'HST3', 1, 1)")
        Run(Of Welvotro.HS.HS_frmMaster_Calc)("HS98", Sub(f)
                                                         Session.Enter(f, "chkIsCheck", False)
                                                         HRTests.Pick(Of Welvotro.AP.AP_frmPrintListed)(Session.Find(Of Control)(f, "AP_Depart"), "HSTD", "HSTE")
                                                     End Sub)
        Assert.Equal("10000000 1 1", Amount("HS_tblSalary", "SalaryAmt1", "EmpRowID = 'HST1'") & " " & Amount("HS_tblSalary", "SalaryAmt1", "EmpRowID = 'HST3'") & " " &
                     Amount("HS_tblSalary", "RemainAmt", "EmpRowID = 'HST3'"))
        Assert.NotEqual("0", Amount("HS_tblSalary", "SalaryAmt1", "EmpRowID = 'HST2'"))
    End Sub

    ' HS98 with two rate sheets (HTP) of the period for the series, HST1's at 2,300 and HST2's at 1,500: each one's 100 pieces are
    ' paid at his own sheet's rate.
    <Fact>
    Public Sub MasterCalc_PaysEachEmployeeHisOwnSheetsRate()
        Staff()
        Dim p = "'" & JS_PeriodID & "'"
        Exec("INSERT INTO HT_tblItem (MRowID, MenuID, BranchID, PeriodID, PeriodID1, PeriodID2, WorkDate) SELECT 'HSTI', 'HT22', 'CN01', " & p & ", '', '', p.Date2 " &
             "FROM AD_tblPeriodList p WHERE p.PeriodID = " & p & " UNION ALL SELECT 'HSTR', 'HTP', 'CN01', '', " & p & ", " & p & ", NULL UNION ALL SELECT 'HSTQ', 'HTP', 'CN01', '', " & p & ", " & p & ", NULL")
        Exec("INSERT INTO HT_tblItemDetail (MRowID, EmpRowID, SeriesID, QtyUM, Price1) VALUES ('HSTI', 'HST1', 'HSTS', 100, 0), ('HSTI', 'HST2', 'HSTS', 100, 0), " &
             "('HSTR', '', 'HSTS', 0, 2300), ('HSTQ', '', 'HSTS', 0, 1500)")
        Exec("INSERT INTO HT_tblItemEmp (MRowID, EmpRowID) VALUES ('HSTR', 'HST1'), ('HSTQ', 'HST2')")
        Run(Of Welvotro.HS.HS_frmMaster_Calc)("HS98")
        Assert.Equal("230000 150000", Amount("HS_tblSalary", "SalaryAmt2", "EmpRowID = 'HST1'") & " " & Amount("HS_tblSalary", "SalaryAmt2", "EmpRowID = 'HST2'"))
    End Sub

    ' HS98 with its check: HST2's 40 pieces have a rate sheet for their series only for HST1 (its staff), so the check shows them for
    ' HST2 and the run stops before paying anyone.
    <Fact>
    Public Sub MasterCalc_StopsOnAPieceNoSheetPricesForItsWorker()
        Staff()
        Dim p = "'" & JS_PeriodID & "'"
        Exec("INSERT INTO HT_tblItem (MRowID, MenuID, BranchID, PeriodID, PeriodID1, PeriodID2, WorkDate) SELECT 'HSTI', 'HT22', 'CN01', " & p & ", '', '', p.Date2 " &
             "FROM AD_tblPeriodList p WHERE p.PeriodID = " & p & " UNION ALL SELECT 'HSTR', 'HTP', 'CN01', '', " & p & ", " & p & ", NULL")
        Exec("INSERT INTO HT_tblItemDetail (MRowID, EmpRowID, SeriesID, QtyUM, Price1) VALUES ('HSTI', 'HST2', 'HSTS', 40, 0), ('HSTR', '', 'HSTS', 0, 2300)")
        Exec("INSERT INTO HT_tblItemEmp (MRowID, EmpRowID) VALUES ('HSTR', 'HST1')")
        Dim shown As String = Nothing
        OnDialog(Of Welvotro.HS.HS_frmMaster_Calc)(
            Sub(f) OnDialog(Of Welvotro.AP.AP_frmShowData)(Sub(d)
                                                              Dim g = Session.Find(Of GridView)(d, "dgbData")
                                                              shown = String.Join(" ", Enumerable.Range(0, g.RowCount).Select(Function(i) g.GetRowCellValue(i, "EmpID") & "/" & g.GetRowCellValue(i, "SeriesID")))
                                                          End Sub, Sub() Session.Press(f, "btnPrint")),
            Sub() Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = "HS98"}))
        Assert.Equal("HST2/HSTS", shown)
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM HS_tblSalary WHERE EmpRowID LIKE 'HST%'")))
    End Sub

    ' HS99 then HS31, in a month without overtime and again after HST1 works 2 hours over his 8-hour shift (overtime factor 1.5) on the
    ' period's first day: his time pay on normal days is the first month's pay; the 2 hours at his hour's pay (10,000,000 / 26 / 8) are
    ' his extra hours' pay and half of that his overtime's, all within his time pay.
    <Fact>
    Public Sub SalarySumM_ShowsTheTimePayByKind()
        Staff()
        Dim report = Session.Open("HS31")
        Dim grid = Session.Find(Of GridView)(report, "dgbGrid")
        Run(Of Welvotro.HS.HS_frmMaster_Calc)("HS99", Sub(f) Session.Enter(f, "chkIsCheck", False))
        Session.Press(report, "btnGrid")
        Dim plain = Cells(grid, "SalaryAmt1")
        Overtime()
        Run(Of Welvotro.HS.HS_frmMaster_Calc)("HS99", Sub(f) Session.Enter(f, "chkIsCheck", False))
        Session.Press(report, "btnGrid")
        Assert.Equal(plain, Cells(grid, "SalaryAmt1S"))
        Assert.Equal("HST1=96154 HST1=48077 HST1=10144231", Cells(grid, "SalaryAmt1A").Split(" "c)(0) & " " & Cells(grid, "SalaryAmt1T").Split(" "c)(0) & " " &
                     Cells(grid, "SalaryAmt1").Split(" "c)(0))
    End Sub

    ' HST1's time sheet line on the period's first day: 10 hours, 2 of them overtime, on an 8-hour shift with overtime factor 1.5.
    Private Shared Sub Overtime()
        Exec("REPLACE INTO HT_tblShiftList (ShiftID, ShiftName1, ShiftWork, ShiftHour, Factor2) VALUES ('HSTW', 'Ca thử', 1, 8, 1.5)")
        Exec("INSERT INTO HT_tblTime (MRowID, MenuID, BranchID) VALUES ('HSTT', 'HTV', 'CN01')")
        Exec("INSERT INTO HT_tblTimeDetail (MRowID, EmpRowID, ShiftID, WorkDate, WorkHour1, WorkHourT1) SELECT 'HSTT', 'HST1', 'HSTW', p.Date1, 10, 2 " &
             "FROM AD_tblPeriodList p WHERE p.PeriodID = '" & JS_PeriodID & "'")
    End Sub

    ' HS99 then HS33: the sheet's 2 overtime hours of HST1 show with their pay at 100 % and above it, within his time pay.
    <Fact>
    Public Sub SalaryTime_ShowsTheSheetsOvertime()
        Staff()
        Overtime()
        Run(Of Welvotro.HS.HS_frmMaster_Calc)("HS99", Sub(f) Session.Enter(f, "chkIsCheck", False))
        Dim report = Session.Open("HS33")
        Session.Press(report, "btnGrid")
        Dim grid = Session.Find(Of GridView)(report, "dgbGrid")
        Assert.Equal("HST1=2 HST1=96154 HST1=48077 HST1=10144231", String.Join(" ", {"WorkHour1T", "SalaryAmt1A", "SalaryAmt1T", "SalaryAmt"}.Select(Function(c) Cells(grid, c).Split(" "c)(0))))
    End Sub

    ' HS98 then HS34 with series HSTS typed in its box, of HST1's two (100 HSTS pieces at 2,000, 50 HSTU at 1,160): the HSTS pieces and their pay alone.
    <Fact>
    Public Sub SalaryItem_ShowsThePickedSeriesAlone()
        Staff()
        Exec("INSERT IGNORE INTO CL_tblItemSeries (SeriesID, SeriesName1) VALUES ('HSTS', 'Dòng S'), ('HSTU', 'Dòng U')")
        Pieces(("HSTS", 100, 2000), ("HSTU", 50, 1160))
        Run(Of Welvotro.HS.HS_frmMaster_Calc)("HS98")
        Dim report = Session.Open("HS34")
        Session.Enter(Session.Find(Of Control)(report, "AP_SeriesListed1"), "txtID", "HSTS")
        Session.Press(report, "btnGrid")
        Dim grid = Session.Find(Of GridView)(report, "dgbGrid")
        Assert.Equal("HST1=100 HST1=200000", Cells(grid, "QtyUMS") & " " & Cells(grid, "SalaryAmt"))
    End Sub

    ' HS93 with only "Lương trong giờ" ticked advances HST1 his basic pay's share alone; with all four, his bonus pay's share too.
    <Fact>
    Public Sub Advance_PaysTheKindsTicked()
        Staff()
        Exec("UPDATE HR_tblEmpSalary SET SalaryBonus = 2000000 WHERE EmpRowID = 'HST1'")
        Dim paid = Function(kinds As String()) As Decimal
                       Run(Of Welvotro.HS.HS_frmAdvance_Calc)("HS93", Sub(f) Array.ForEach(kinds, Sub(k) Session.Enter(f, k, True)))
                       Return CDec(Amount("HS_tblPaymentDetail", "Amount", "EmpRowID = 'HST1'"))
                   End Function
        Assert.True(paid({"chkOS"}) < paid({"chkOS", "chkOA", "chkOT", "chkBSC"}))
    End Sub

    ' HSV then HS93: the advance amount set for HST1 is what the advance run pays him; HST2, with none, gets his basic pay's share
    ' up to the advance date (the period's end) at 100 %, rounded to thousands, with "Lương trong giờ" ticked. A second run replaces the first's slip.
    <Fact>
    Public Sub Advance_PaysTheAmountSetOrTheShareEarned()
        Staff()
        Dim screen = Session.Open("HSV")
        Session.Press(screen, "btnFind")
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        Session.Press(screen, "btnEdit")
        grid.SetRowCellValue(Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "EmpID")) = "HST1"), "AdvanceAmt", 2500000D)
        Session.Press(screen, "btnSave")
        Assert.Equal("2500000", Amount("HR_tblEmpSalary", "AdvanceAmt", "EmpRowID = 'HST1'"))
        Dim p = CType(Scalar("SELECT CONCAT(p.Date1, '|', p.Date2) FROM AD_tblPeriodList p WHERE p.PeriodID = '" & JS_PeriodID & "'"), String).Split("|"c)
        For i = 1 To 2
            Run(Of Welvotro.HS.HS_frmAdvance_Calc)("HS93", Sub(f)
                                                              Session.Enter(f, "cldDate", CDate(p(1)))
                                                              Session.Enter(f, "chkOS", True)
                                                          End Sub)
        Next
        Dim days = (CDate(p(1)) - CDate(p(0))).Days + 1
        Assert.Equal("2500000", Amount("HS_tblPaymentDetail", "Amount", "EmpRowID = 'HST1'"))
        Assert.Equal(Math.Round(6500000D * (days - 15) / days / 1000) * 1000, CDec(Amount("HS_tblPaymentDetail", "Amount", "EmpRowID = 'HST2'")))
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM HS_tblPayment WHERE IsAdvance")))
    End Sub

    ' HSP: the branch's employees come in with their net pay less what was paid already, the slip saves, comes back on reopening,
    ' prints and is deleted with its lines.
    <Fact>
    Public Sub Payment_TakesNetPayLessPaidSavesReopensPrintsAndDeletes()
        Staff()
        Exec("INSERT INTO HS_tblSalary (PeriodID, EmpRowID, RemainAmt) VALUES ('" & JS_PeriodID & "', 'HST1', 5000000), ('" & JS_PeriodID & "', 'HST2', 3000000)")
        Exec("INSERT INTO HS_tblPayment (MRowID, BranchID, PeriodID) VALUES ('HSTP', 'CN01', '" & JS_PeriodID & "')")
        Exec("INSERT INTO HS_tblPaymentDetail (MRowID, EmpRowID, Amount) VALUES ('HSTP', 'HST2', 1000000)")
        Dim screen = Session.Open("HSP")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbDepartID", "HSTD")
        Session.Enter(screen, "cmbBranchID", "CN01")
        Tools(screen)
        Session.Press(screen, "btnGet")
        Assert.Equal("HST1=5000000 HST2=2000000", Cells(Session.Find(Of GridView)(screen, "dgvDetail"), "Amount"))
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Dim reopened = Session.Open("HSP")
        Dim list = Session.Find(Of GridView)(reopened, "dgvList")
        Dim row = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "MRowID")) <> "HSTP")
        Assert.Equal("7000000", CDec(list.GetRowCellValue(row, "Amount")).ToString("0"))
        list.FocusedRowHandle = row
        Assert.Equal("HST1=5000000 HST2=2000000", Cells(Session.Find(Of GridView)(DocPage(reopened), "dgvDetail"), "Amount"))
        Session.Press(reopened, "btnPrint")
        Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM `z" & JS_OutputName & "_HS_prtPayment`")))
        Using Session.Answer(DialogResult.Yes)
            Session.Press(reopened, "btnDel")
        End Using
        Assert.Equal("1000000", Amount("HS_tblPaymentDetail", "Amount", "TRUE"))
    End Sub

    ' HSA: the kind's fixed amount comes in for each employee of the branch, the batch saves and comes back on reopening; the
    ' allowance run (HS92) then puts it into the results.
    <Fact>
    Public Sub Allowance_TakesTheKindsAmountSavesAndReopens()
        Staff()
        Exec("REPLACE INTO HR_tblAllowance (AllowanceID, AllowanceName1, BranchID, AmtTitular) VALUES ('HSTK', 'Phụ cấp thử', 'CN01', 300000)")
        Dim screen = Session.Open("HSA")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbBranchID", "CN01")
        Session.Enter(screen, "cmbAllowanceID", "HSTK")
        Tools(screen)
        Session.Press(screen, "btnLoad")
        Assert.Equal("HST1=300000 HST2=300000", Cells(Session.Find(Of GridView)(screen, "dgvDetail"), "Amount"))
        Session.Press(screen, "btnSave")
        Dim reopened = Session.Open("HSA")
        Dim list = Session.Find(Of GridView)(reopened, "dgvList")
        Assert.Equal("HSTK HSA", list.GetRowCellValue(0, "AllowanceID") & " " & list.GetRowCellValue(0, "MenuID"))
        Assert.Equal("HST1=300000 HST2=300000", Cells(Session.Find(Of GridView)(DocPage(reopened), "dgvDetail"), "Amount"))
        Assert.Equal(0, Session.Find(Of GridView)(Session.Open("HSG"), "dgvList").RowCount)
    End Sub

    ' HSA for a user who is no administrator lists the menu's own batches, not HSG's.
    <Fact>
    Public Sub Allowance_ListsItsMenusBatchesToAUserWhoIsNoAdministrator()
        Staff()
        Exec("INSERT INTO HS_tblAllowance (MRowID, BranchID, PeriodID, MenuID, CreatorID) VALUES ('HSTA', 'CN01', '" & JS_PeriodID & "', 'HSA', '" & JS_LoginID & "'), " &
             "('HSTG', 'CN01', '" & JS_PeriodID & "', 'HSG', '" & JS_LoginID & "')")
        Dim admin = JS_IsAdmin
        JS_IsAdmin = False
        Try
            Dim list = Session.Find(Of GridView)(Session.Open("HSA"), "dgvList")
            Assert.Equal({"HSTA"}, Enumerable.Range(0, list.RowCount).Select(Function(i) CStr(list.GetRowCellValue(i, "MRowID"))))
        Finally
            JS_IsAdmin = admin
        End Try
    End Sub

    ' Each document screen: a new document undone on an empty list leaves no document to edit.
    <Theory>
    <InlineData("HSA")>
    <InlineData("HSP")>
    <InlineData("HSB")>
    <InlineData("HSL")>
    Public Sub Documents_AddUndoneOnAnEmptyListLeavesNothingToEdit(code As String)
        Staff()
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnAdd")
        Using Session.Answer(DialogResult.Yes)
            Session.Press(screen, "btnUndo")
        End Using
        Assert.False(Session.Find(Of Control)(screen, "btnEdit").Enabled)
    End Sub

    ' HSG: goods worth less than the allowance are refused with the employees they fall short for, and nothing is saved.
    <Fact>
    Public Sub AllowanceGoods_WorthLessThanTheAllowanceAreRefused()
        Staff()
        Exec("REPLACE INTO HR_tblAllowance (AllowanceID, AllowanceName1, BranchID, AmtTitular) VALUES ('HSTK', 'Phụ cấp thử', 'CN01', 300000)")
        Dim screen = Session.Open("HSG")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbBranchID", "CN01")
        Session.Enter(screen, "cmbAllowanceID", "HSTK")
        Tools(screen)
        Session.Press(screen, "btnLoad")
        Tools(screen)
        Session.Press(screen, "btnGift")
        Dim gifts = Session.Find(Of GridView)(screen, "dgvGift")
        Assert.Equal("HST1=300000 HST2=300000", Cells(gifts, "GiftAmt"))
        gifts.SetRowCellValue(Enumerable.Range(0, gifts.RowCount).Single(Function(i) CStr(gifts.GetRowCellValue(i, "EmpID")) = "HST2"), "GiftQty", 0.5D)
        Dim shown As String = Nothing
        OnDialog(Of Welvotro.AP.AP_frmShowData)(Sub(f) shown = Cells(Session.Find(Of GridView)(f, "dgbData"), "DiffAmt"), Sub() Session.Press(screen, "btnSave"))
        Assert.Equal("HST2=150000", shown)
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM HS_tblAllowance")))
    End Sub

    ' HSL then HS82: a loan and a repayment saved on two slips leave the balance; the next period's slip gets the balance as its
    ' repayment, and the salary run takes it off the pay.
    <Fact>
    Public Sub Loan_KeepsTheBalanceAndTheSalaryRunTakesTheRepayment()
        Staff()
        Exec("REPLACE INTO HR_tblAllowance (AllowanceID, AllowanceName1, BranchID, CalcID) VALUES ('HSTK', 'Khấu trừ thử', 'CN01', 'C49')")
        Dim prev = CStr(Scalar("SELECT MAX(p.PeriodID) FROM AD_tblPeriodList p WHERE p.iPeriodic = 1 AND p.PeriodID < '" & JS_PeriodID & "'"))
        Dim screen = Session.Open("HSL")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbDepartID", "HSTD")
        Session.Enter(screen, "cmbBranchID", "CN01")
        Session.Enter(screen, "cmbPeriodID", prev)
        Session.Enter(screen, "cmbAllowanceID", "HSTK")
        Dim lines = CType(Session.Find(Of Control)(screen, "dgcDetail"), DevExpress.XtraGrid.GridControl).DataSource
        Dim line = CType(lines, DataTable).Rows.Add()
        line("EmpRowID") = "HST1" : line("EmpID") = "HST1" : line("LoanAmt") = 3000000D : line("PayAmt") = 1000000D : line("PeriodID1") = prev
        Session.Press(screen, "btnSave")
        Assert.Equal("3000000 1000000", Amount("HS_tblLoanDetail", "LoanAmt", "TRUE") & " " & Amount("HS_tblLoanDetail", "PayAmt", "TRUE"))
        Dim report = Session.Open("HS82")
        Session.Press(report, "btnGrid")
        Assert.Equal("HST1=2000000", Cells(Session.Find(Of GridView)(report, "dgbGrid"), "CloseAmt"))
        Dim loans As New Welvotro.HS.HS_clsLoan
        loans.ListLoad("")
        loans.ListAdd()("BranchID") = "CN01"
        loans.Detail_Get()
        Assert.Equal("2000000", CDec(loans.DetailData.Rows(0)("PayAmt")).ToString("0"))
        Exec("INSERT INTO HS_tblLoan (MRowID, BranchID, PeriodID) VALUES ('HSTL', 'CN01', '" & JS_PeriodID & "')")
        Exec("INSERT INTO HS_tblLoanDetail (MRowID, EmpRowID, PayAmt) VALUES ('HSTL', 'HST1', 2000000)")
        Run(Of Welvotro.HS.HS_frmMaster_Calc)("HS99", Sub(f) Session.Enter(f, "chkIsCheck", False))
        Assert.Equal("2000000", Amount("HS_tblSalary", "AdvanceAmt", "EmpRowID = 'HST1' AND PeriodID = '" & JS_PeriodID & "'"))
    End Sub

    ' HS95 then HS69: each employee's monthly time pay of the year, its overtime above 100 % with it (the box ticked), its average over
    ' the months paid and the bonus at the rate.
    <Fact>
    Public Sub BonusYear_AveragesTheMonthsPaidAndPaysTheRate()
        Staff()
        Dim year = CStr(Today.Year)
        Exec("INSERT INTO HS_tblSalary (PeriodID, EmpRowID, SalaryAmt1, SalaryAmt1T, Allowance) VALUES ('" & year & "/01', 'HST1', 9000000, 0, 500000), ('" & year &
             "/02', 'HST1', 11000000, 1000000, 0), ('" & year & "/02', 'HST2', 6000000, 0, 0)")
        Run(Of Welvotro.HS.HS_frmBonusYear_Calc)("HS95", Sub(f) Session.Enter(f, "chkIsSalaryTN", True))
        Dim report = Session.Open("HS69")
        Session.Press(report, "btnGrid")
        Dim grid = Session.Find(Of GridView)(report, "dgvView")
        Assert.Equal("HST1=10000000 HST2=6000000", Cells(grid, "SalaryAVG"))
        Assert.Equal("HST1=10000000 HST2=6000000", Cells(grid, "BonusAmt"))
        Assert.Equal("HST1=9000000", Cells(grid, "SalaryAmt01").Split(" "c)(0))
    End Sub

    ' HST1's and HST2's results of the period: HST1 on 9,000,000 time pay, 500,000 allowance and 2,000,000 advance; HST2 on 4,000,000.
    Private Shared Sub Results()
        Staff()
        Exec("INSERT INTO HS_tblSalary (PeriodID, EmpRowID, SalaryInsur, SalaryAmt1, SalaryAmt, Allowance, IncomeAmt1, AdvanceAmt, RemainAmt) VALUES ('" & JS_PeriodID &
             "', 'HST1', 5000000, 9000000, 9000000, 500000, 9500000, 2000000, 6000000), ('" & JS_PeriodID & "', 'HST2', 0, 4000000, 4000000, 0, 4000000, 0, 4000000)")
        Exec("UPDATE HS_tblSalary SET SalaryAmt1S = SalaryAmt1 WHERE EmpRowID LIKE 'HST%'")
    End Sub

    ' HS36's Pivot mails each employee his own slip as a PDF, through the company's account (the SMTP stand-in): HST1 at his office
    ' address; HST2, with no address, gets none.
    <Fact>
    Public Sub SalaryCard_PivotMailsEachEmployeeHisSlip()
        Results()
        Exec("UPDATE HR_tblEmpList SET O_Email = 'hst1@example.com', P_Email = 'x@example.com' WHERE EmpRowID = 'HST1'")
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "hs-" & Guid.NewGuid().ToString("N"))
        Assert.True(New Welvotro.AP.AP_clsSender With {.AcctType = 8, .Address = "luong@example.com", .Host = "localhost", .Port = 2536, .IsSSL = False}.User_Save())
        Dim exe = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(HSTests).Assembly.Location), "SmtpService.exe")
        Using smtp = Process.Start(New ProcessStartInfo("mono", """" & exe & """ 2536 """ & folder & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}),
              answers = Session.Answer(DialogResult.OK)
            smtp.StandardOutput.ReadLine()
            Try
                Session.Press(Session.Open("HS36"), "btnPivot")
            Finally
                smtp.Kill()
            End Try
        End Using
        Dim eml = IO.File.ReadAllText(IO.Directory.GetFiles(folder).Single())
        Assert.Contains("Delivered-To: hst1@example.com", eml)
        Dim pdf = IO.File.ReadAllText(IO.Directory.GetFiles(IO.Path.GetTempPath(), "*_HST1.pdf").Single())
        Assert.Contains("9500000", pdf.Replace(",", ""))
        Assert.DoesNotContain("HST2", pdf)
    End Sub

    ' HS94 then HS42: the pay slip's line carries the bank HST1 is paid through, which the list of payments shows.
    <Fact>
    Public Sub PaymentCalc_GivesEachLineTheEmployeesBank()
        Results()
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsBank) VALUES ('HSTK', 'Ngân hàng thử', 1)")
        Exec("INSERT INTO HR_tblEmpBank (RowID, EmpRowID, BankObjID, AcctNo, Date1) VALUES ('HST1', 'HST1', 'HSTK', '0011', '2025-01-01')")
        Run(Of Welvotro.HS.HS_frmPayment_Calc)("HS94")
        Dim screen = Session.Open("HS42")
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Assert.Equal("Ngân hàng thử", grid.GetRowCellValue(Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "EmpID")) = "HST1"), "ObjectName1"))
    End Sub

    ' The reports on the results and slips of the period: time pay (HS33), what was paid (HS37) and is owed (HS40), and the cost of
    ' pay with the company's insurance (HS87).
    <Theory>
    <InlineData("HS33", "SalaryAmt", "HST1=9000000 HST2=4000000")>
    <InlineData("HS37", "PayAmtT", "HST1=2500000")>
    <InlineData("HS40", "DebtAmt", "HST1=5500000 HST2=4000000")>
    <InlineData("HS87", "SalaryExp", "HST1=10650000 HST2=4000000")>
    Public Sub SalaryReports_ShowThePeriodsResults(code As String, column As String, expected As String)
        Results()
        Exec("INSERT INTO HS_tblPayment (MRowID, BranchID, PeriodID, IsAdvance, BankObjID) VALUES ('HSTP', 'CN01', '" & JS_PeriodID & "', 1, 'B')")
        Exec("INSERT INTO HS_tblPaymentDetail (MRowID, EmpRowID, Amount) VALUES ('HSTP', 'HST1', 2500000)")
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnGrid")
        Assert.Equal(expected, Cells(Session.Find(Of GridView)(screen, "dgbGrid"), column))
    End Sub

    ' The reports' prints (their first option, by employee; HS37's and HS42's the pay slips through a bank): Print opens the templates
    ' of the code and previews the period's results, slips, allowances, goods, bonus and loans, HST2's 500,000 of product pay among them;
    ' HS37's advances (its second pay time, Giữa kỳ) the advance slip's 1,200,000.
    <Theory>
    <InlineData("HS31", "HST1", "6000000")>
    <InlineData("HS32", "HST1", "6000000")>
    <InlineData("HS33", "HST2", "3500000")>
    <InlineData("HS34", "HST2", "500000")>
    <InlineData("HS35", "HST2", "3500000")>
    <InlineData("HS36", "HST1", "9500000")>
    <InlineData("HS37", "HST1", "3000000")>
    <InlineData("HS37", "HST1", "1200000", 2)>
    <InlineData("HS40", "HST1", "5000000")>
    <InlineData("HS41", "HST2", "250000")>
    <InlineData("HS42", "HST1", "3000000")>
    <InlineData("HS69", "HST1", "12000000")>
    <InlineData("HS81", "HST2", "120000")>
    <InlineData("HS82", "HST1", "1800000")>
    <InlineData("HS87", "HST1", "10650000")>
    <InlineData("HS88", "HST2", "500000")>
    <InlineData("HS89", "HST1", "9500000")>
    Public Sub SalaryReports_PrintTheResults(code As String, emp As String, amount As String, Optional payTime As Byte = 1)
        Results()
        Exec("UPDATE HS_tblSalary SET SalaryAmt1 = 3500000, SalaryAmt1S = 3500000, SalaryAmt2 = 500000, SalaryAmt2S = 500000 WHERE EmpRowID = 'HST2'")
        Dim p = "'" & JS_PeriodID & "'"
        Exec("INSERT INTO HS_tblPayment (MRowID, BranchID, PeriodID, BankObjID) VALUES ('HSTP', 'CN01', " & p & ", 'B')")
        Exec("INSERT INTO HS_tblPaymentDetail (MRowID, EmpRowID, Amount) VALUES ('HSTP', 'HST1', 3000000)")
        Exec("INSERT INTO HS_tblAllowance (MRowID, BranchID, PeriodID, AllowanceID) VALUES ('HSTA', 'CN01', " & p & ", 'HSTK')")
        Exec("INSERT INTO HS_tblAllowanceDetail (MRowID, EmpRowID, Amount) VALUES ('HSTA', 'HST2', 250000)")
        Exec("INSERT INTO HS_tblAllowanceGift (MRowID, EmpRowID, GiftName, GiftQty, GiftPrice, GiftAmt) VALUES ('HSTA', 'HST2', 'Gạo', 6, 20000, 120000)")
        Exec("INSERT INTO HS_tblBonusYear (MRowID, BranchID, YearID, BonusRate) VALUES ('HSTB', 'CN01', '" & JS_CurrentDate.Year & "', 100)")
        Exec("INSERT INTO HS_tblBonusYearDetail (MRowID, EmpRowID, SalaryAmt, BonusAmt) VALUES ('HSTB', 'HST1', 12000000, 1000000)")
        Exec("INSERT INTO HS_tblLoan (MRowID, BranchID, PeriodID) VALUES ('HSTL', 'CN01', " & p & ")")
        Exec("INSERT INTO HS_tblLoanDetail (MRowID, EmpRowID, LoanAmt, PayAmt) VALUES ('HSTL', 'HST1', 2000000, 200000)")
        Dim screen = Session.Open(code)
        If payTime = 2 Then
            Exec("INSERT INTO HS_tblPayment (MRowID, BranchID, PeriodID, BankObjID, IsAdvance) VALUES ('HSTV', 'CN01', " & p & ", 'B', 1)")
            Exec("INSERT INTO HS_tblPaymentDetail (MRowID, EmpRowID, Amount) VALUES ('HSTV', 'HST1', 1200000)")
            Session.Find(Of Welvotro.AP.AP_Option3)(screen, "optPayTime").Value = payTime
        End If
        Session.Press(screen, "btnPrint")
        Dim preview = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last()
        Dim lines = Session.Printed(preview)
        preview.Close()
        Assert.Contains(lines, Function(l) l.Split(" "c).Contains(emp))
        Assert.Contains(lines, Function(l) l.Split(" "c).Contains(amount))
    End Sub

    ' The documents' prints: an allowance batch (HSA, HSG: HST2's 250,000), a pay slip (HSP: HST1's 3,000,000), a bonus sheet (HSB:
    ' HST1's 1,000,000) and a loan slip (HSL: HST1's 2,000,000), each printed from its screen on the document in hand into the preview.
    <Theory>
    <InlineData("HSA", "HST2", 250000)>
    <InlineData("HSG", "HST2", 250000)>
    <InlineData("HSP", "HST1", 3000000)>
    <InlineData("HSB", "HST1", 1000000)>
    <InlineData("HSL", "HST1", 2000000)>
    Public Sub Documents_PrintTheirLines(code As String, emp As String, amount As Integer)
        Staff()
        Dim p = "'" & JS_PeriodID & "'"
        Exec("INSERT INTO HS_tblAllowance (MRowID, BranchID, PeriodID, AllowanceID, MenuID) VALUES ('HSTA', 'CN01', " & p & ", 'HSTK', '" & code & "')")
        Exec("INSERT INTO HS_tblAllowanceDetail (MRowID, EmpRowID, Amount) VALUES ('HSTA', 'HST2', 250000)")
        Exec("INSERT INTO HS_tblPayment (MRowID, BranchID, PeriodID) VALUES ('HSTP', 'CN01', " & p & ")")
        Exec("INSERT INTO HS_tblPaymentDetail (MRowID, EmpRowID, Amount) VALUES ('HSTP', 'HST1', 3000000)")
        Exec("INSERT INTO HS_tblBonusYear (MRowID, BranchID, YearID, BonusRate) VALUES ('HSTB', 'CN01', '" & JS_CurrentDate.Year & "', 100)")
        Exec("INSERT INTO HS_tblBonusYearDetail (MRowID, EmpRowID, SalaryAmt, BonusAmt) VALUES ('HSTB', 'HST1', 12000000, 1000000)")
        Exec("INSERT INTO HS_tblLoan (MRowID, BranchID, PeriodID) VALUES ('HSTL', 'CN01', " & p & ")")
        Exec("INSERT INTO HS_tblLoanDetail (MRowID, EmpRowID, LoanAmt, PayAmt) VALUES ('HSTL', 'HST1', 2000000, 200000)")
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnPrint")
        Dim preview = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last()
        Dim lines = Session.Printed(preview)
        preview.Close()
        Dim d As Decimal
        Assert.Contains(lines, Function(l) l.Split(" "c).Contains(emp) AndAlso
                            l.Split(" "c).Any(Function(t) Decimal.TryParse(t.Replace(",", ""), Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, d) AndAlso d = amount))
    End Sub

    ' A report whose saved layout has no columns opens, and its grid takes the columns of the data.
    <Theory>
    <InlineData("HS31", "SalaryAmt")>
    <InlineData("HS32", "SalaryAmt")>
    <InlineData("HS33", "SalaryAmt")>
    <InlineData("HS34", "SalaryAmt")>
    <InlineData("HS35", "SalaryAmt")>
    <InlineData("HS36", "SalaryBasic")>
    <InlineData("HS37", "PayAmtT")>
    <InlineData("HS40", "DebtAmt")>
    <InlineData("HS41", "AllowanceAmt")>
    <InlineData("HS82", "ObjectName1")>
    <InlineData("HS87", "SalaryExp")>
    <InlineData("HS88", "SalaryAmt")>
    <InlineData("HS89", "SalaryAmt1")>
    Public Sub Reports_WithoutSavedColumnsShowTheDatasColumns(code As String, column As String)
        Session.GridWithoutSavedColumns(code, Sub(grid) Assert.NotNull(grid.Columns(column)))
    End Sub
End Class
