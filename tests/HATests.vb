Imports DevExpress.XtraGrid.Views.Grid

' HA's payroll screens: the shift list on HT's shifts (HAS), the salary payment batches (HAP) filled from the branch's
' employees and the period's salary results, the leavers' report (HA77) on those batches, and the time and salary runs (HAZ1, HAZ2)
' and time reports on HT's rows.
' Employees, their jobs and the salary results are put in as rows.
<Collection("Program")>
Public Class HATests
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

    ' Two employees of branch CN01 with results in the current period (net 5,000,000 and 7,000,000; allowances 300,000
    ' and none; tax 120,000 and none), a third with no result, and the bank; no batches.
    Private Shared Sub Staff()
        Exec("DELETE FROM HA_tblPaymentDetail") : Exec("DELETE FROM HA_tblPayment")
        Exec("DELETE FROM HR_tblEmpJob WHERE EmpRowID LIKE 'HAT%'") : Exec("DELETE FROM HR_tblEmpQuit WHERE EmpRowID LIKE 'HAT%'")
        Exec("DELETE FROM HR_tblEmpBank WHERE EmpRowID LIKE 'HAT%'") : Exec("DELETE FROM HR_tblEmpList WHERE EmpRowID LIKE 'HAT%'") : Exec("DELETE FROM HS_tblSalary WHERE EmpRowID LIKE 'HAT%'")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsBank) VALUES ('HATB', 'Ngân hàng thử', 1)")
        For Each e In {"1", "2", "3"}
            Exec("INSERT INTO HR_tblEmpList (EmpRowID, EmpID, EmpName, EnterDate) VALUES ('HAT" & e & "', 'HAT" & e & "', 'Nhân viên " & e & "', '2025-01-01')")
            Exec("INSERT INTO HR_tblEmpJob (RowID, EmpRowID, BranchID, Date1) VALUES ('HAT" & e & "', 'HAT" & e & "', 'CN01', '2025-01-01')")
        Next
        Exec("INSERT INTO HS_tblSalary (PeriodID, EmpRowID, Allowance, AmountPIT, RemainAmt) VALUES ('" & JS_PeriodID & "', 'HAT1', 300000, 120000, 5000000), ('" &
             JS_PeriodID & "', 'HAT2', 0, 0, 7000000)")
    End Sub

    ' Two approved allowance kinds of the branch with the period's entries: HATA 200,000 to HAT1 and 150,000 to HAT3, HATK 999 to HAT1.
    Private Shared Sub Allowances()
        Exec("DELETE FROM HS_tblAllowanceDetail") : Exec("DELETE FROM HS_tblAllowance") : Exec("DELETE FROM HR_tblAllowance WHERE AllowanceID LIKE 'HAT%'")
        Exec("INSERT INTO HR_tblAllowance (AllowanceID, AllowanceName1, BranchID, CalcID) VALUES ('HATA', 'Phụ cấp thử', 'CN01', 'C01'), ('HATK', 'Biệt lệ thử', 'CN01', 'C01')")
        Exec("INSERT INTO HS_tblAllowance (MRowID, BranchID, PeriodID, AllowanceID) VALUES ('HATA', 'CN01', '" & JS_PeriodID & "', 'HATA'), ('HATK', 'CN01', '" & JS_PeriodID & "', 'HATK')")
        Exec("INSERT INTO HS_tblAllowanceDetail (MRowID, EmpRowID, Amount) VALUES ('HATA', 'HAT1', 200000), ('HATA', 'HAT3', 150000), ('HATK', 'HAT1', 999)")
    End Sub

    ' HT's time rows of HAT1 today: shift HATW (8 hours, a day's work), a time sheet line of 8 hours on it, two scans of the clock (and
    ' one of a code that is no employee's) and the day the clock worked out of them, 7.5 hours.
    Private Shared Sub TimeRows()
        ' A weekday of the current period: HA52 counts a Sunday's work apart (WorkDayWN).
        Dim d = JS_CurrentDate
        If d.DayOfWeek = DayOfWeek.Sunday Then d = d.AddDays(If(d.Day = 1, 1, -1))
        Dim day = "DATE('" & d.ToString("yyyy-MM-dd") & "')"
        Exec("DELETE FROM HT_tblTimeDetail WHERE MRowID = 'HATT'") : Exec("DELETE FROM HT_tblTime WHERE MRowID = 'HATT'")
        Exec("DELETE FROM HT_tblMachineTime1 WHERE EmpID LIKE 'HAT%'") : Exec("DELETE FROM HT_tblMachineWork WHERE EmpRowID LIKE 'HAT%'")
        Exec("REPLACE INTO HT_tblShiftList (ShiftID, ShiftName1, ShiftWork, ShiftHour, iShift) VALUES ('HATW', 'Ca thử', 1, 8, 1)")
        Exec("INSERT INTO HT_tblTime (MRowID, MenuID, BranchID, PeriodID) VALUES ('HATT', 'HTV', 'CN01', '" & JS_PeriodID & "')")
        Exec("INSERT INTO HT_tblTimeDetail (MRowID, EmpRowID, ShiftID, WorkDate, WorkHour1) SELECT 'HATT', 'HAT1', 'HATW', " & day & ", 8")
        Exec("INSERT INTO HT_tblMachineTime1 (EmpID, ScanTime, WorkDate, ShiftID, WorkHour) SELECT x.EmpID, " & day & " + INTERVAL x.H HOUR, " & day & ", 'HATW', x.W " &
             "FROM (SELECT 'HAT1' AS EmpID, 8 AS H, 0 AS W UNION ALL SELECT 'HAT1', 16, 7.5 UNION ALL SELECT 'HATZ', 9, 0) x")
        Exec("INSERT INTO HT_tblMachineWork (EmpRowID, WorkDate, ShiftID, WorkHour, LateMin) SELECT 'HAT1', " & day & ", 'HATW', 7.5, 30")
    End Sub

    ' Staff() and Allowances(), HAT1's bank account, and the period's batches: HAT1 5,000,000 (4,000,000 the period before), HAT2 7,000,000.
    Private Shared Sub Batches()
        Staff()
        Allowances()
        Exec("INSERT INTO HA_tblPayment (MRowID, BranchID, PeriodID) SELECT 'HATQ', 'CN01', MAX(p.PeriodID) FROM AD_tblPeriodList p WHERE p.PeriodID < '" & JS_PeriodID & "'")
        Exec("INSERT INTO HA_tblPayment (MRowID, BranchID, PeriodID) VALUES ('HATP', 'CN01', '" & JS_PeriodID & "')")
        Exec("INSERT INTO HA_tblPaymentDetail (MRowID, EmpRowID, PayAmt) VALUES ('HATQ', 'HAT1', 4000000), ('HATP', 'HAT1', 5000000), ('HATP', 'HAT2', 7000000)")
        Exec("INSERT INTO HR_tblEmpBank (RowID, EmpRowID, BankObjID, AcctNo, Date1) VALUES ('HAT1', 'HAT1', 'HATB', '0011', '2025-01-01')")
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

    Friend Shared Function Workbook(sheet As String, header As String(), values As String()) As String
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), sheet & ".xlsx")
        Dim row = Function(r As String()) "<row>" & String.Concat(r.Select(Function(v) "<c t=""inlineStr""><is><t>" & Security.SecurityElement.Escape(v) & "</t></is></c>")) & "</row>"
        Dim ns = "http://schemas.openxmlformats.org/", rels = " xmlns=""" & ns & "package/2006/relationships""><Relationship Id=""rId1"" Type=""" & ns & "officeDocument/2006/relationships/"
        Dim zips = Reflection.Assembly.Load("System.IO.Compression, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089")
        Dim zip As Object = Activator.CreateInstance(zips.GetType("System.IO.Compression.ZipArchive"), IO.File.Create(file), [Enum].ToObject(zips.GetType("System.IO.Compression.ZipArchiveMode"), 1))
        For Each part In {({"[Content_Types].xml", "<Types xmlns=""" & ns & "package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/><Override PartName=""/xl/worksheets/sheet1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/></Types>"}),
                          ({"_rels/.rels", "<Relationships" & rels & "officeDocument"" Target=""xl/workbook.xml""/></Relationships>"}),
                          ({"xl/workbook.xml", "<workbook xmlns=""" & ns & "spreadsheetml/2006/main"" xmlns:r=""" & ns & "officeDocument/2006/relationships""><sheets><sheet name=""" & sheet & """ sheetId=""1"" r:id=""rId1""/></sheets></workbook>"}),
                          ({"xl/_rels/workbook.xml.rels", "<Relationships" & rels & "worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>"}),
                          ({"xl/worksheets/sheet1.xml", "<worksheet xmlns=""" & ns & "spreadsheetml/2006/main""><sheetData>" & row(header) & row(values) & "</sheetData></worksheet>"})}
            Using w As New IO.StreamWriter(CType(zip.CreateEntry(part(0)).Open(), IO.Stream))
                w.Write("<?xml version=""1.0"" encoding=""UTF-8""?>" & part(1))
            End Using
        Next
        zip.Dispose()
        Return file
    End Function

    ''' <summary>Picks the workbook in the import dialog that open shows, reads it, ticks its sheet and saves, as the user does.</summary>
    Friend Shared Sub Import(file As String, open As Action)
        OnDialog(Of AP_ImportExcel)(Sub(f)
                                        Session.Find(Of Control)(f, "txtFile").Text = file
                                        Session.Find(Of JS_ActionBar)(f, "JS_ActionBar1").SaveEnable = True
                                        Session.Press(f, "btnSave")
                                        Session.Find(Of GridView)(f, "dgvSheet").SelectRow(0)
                                        Session.Press(f, "btnSave")
                                        If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                                    End Sub, open)
    End Sub

    Private Shared Sub Tools(screen As Form)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
    End Sub

    ' A new batch of branch CN01 with the branch's employees (Lấy nhân viên), their amounts set from the results (Tính số tiền).
    Private Shared Function NewBatch(isAllowance As Boolean) As Form
        Dim screen = Session.Open("HAP")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbBranchID", "CN01")
        Session.Enter(screen, "cmbBankObjID", "HATB")
        Session.Enter(screen, "txtMemo1", "Lương thử")
        Tools(screen)
        Session.Press(screen, "btnGet")
        Session.Enter(screen, "chkIsAllowance", isAllowance)
        Tools(screen)
        Session.Press(screen, "btnSet")
        Return screen
    End Function

    Private Shared Function Amounts(grid As GridView) As String
        ' The branch may hold other tests' employees: only this class's (HAT…) are read.
        Return String.Join(" ", Enumerable.Range(0, grid.RowCount).Where(Function(i) CStr(grid.GetRowCellValue(i, "EmpID")).StartsWith("HAT")).
                           Select(Function(i) grid.GetRowCellValue(i, "EmpID") & "=" & CDec(grid.GetRowCellValue(i, "PayAmt")).ToString("0")))
    End Function

    ' HAS: a shift entered in HT's list shows; its audit code and hours are edited and saved, and come back on reopening,
    ' the hours written to HT's shift.
    <Fact>
    Public Sub ShiftList_SavesTheAuditCodeAndHoursOfHTsShift()
        Exec("DELETE FROM HA_tblShiftList") : Exec("DELETE FROM HT_tblShiftList")
        Exec("INSERT INTO HT_tblShiftList (ShiftID, ShiftName1, ShiftHour, Time1, Time2, Time3, Time4) VALUES ('HATS', 'Ca thử', 8, '2026-01-01 07:00', '2026-01-01 16:00', '2026-01-01 11:00', '2026-01-01 12:00')")
        Dim screen = Session.Open("HAS")
        Assert.Equal("Ca thử", Session.Find(Of GridView)(screen, "dgvList").GetRowCellValue(0, "ShiftName1"))
        Session.Press(screen, "btnEdit")
        Session.Enter(screen, "txtAuditID", "A7")
        Session.Enter(screen, "nudShiftHour", 7.5D)
        Session.Press(screen, "btnSave")
        Dim reopened = Session.Open("HAS")
        Assert.Equal("A7", Session.Find(Of Control)(reopened, "txtAuditID").Text)
        Assert.Equal(7.5D, CDec(Scalar("SELECT ShiftHour FROM HT_tblShiftList WHERE ShiftID = 'HATS'")))
    End Sub

    ' HAP: the branch's employees come in, each gets the period's net pay (none: 0), and the saved batch comes back on
    ' reopening with its lines and total, prints them under its bank (HAP's template), and is deleted with its lines.
    <Fact>
    Public Sub Payment_TakesNetPayOfTheBranchsEmployeesSavesReopensPrintsAndDeletes()
        Staff()
        Dim screen = NewBatch(False)
        Assert.Equal("HAT1=5000000 HAT2=7000000 HAT3=0", Amounts(Session.Find(Of GridView)(screen, "dgvDetail")))
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Dim reopened = Session.Open("HAP")
        Dim list = Session.Find(Of GridView)(reopened, "dgvList")
        Assert.Equal(1, list.RowCount)
        Assert.Equal("HAZ2 " & Scalar("SELECT COUNT(*) FROM HA_tblPaymentDetail").ToString() & " 12000000", list.GetRowCellValue(0, "SysID") & " " & list.GetRowCellValue(0, "EmpCount") & " " & CDec(list.GetRowCellValue(0, "PayAmt")).ToString("0"))
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(reopened, "tabList")
        tabs.SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(reopened, "pageDoc")
        Application.DoEvents()
        Assert.Equal("HAT1=5000000 HAT2=7000000 HAT3=0", Amounts(Session.Find(Of GridView)(reopened, "dgvDetail")))
        Session.Press(reopened, "btnPrint")
        Dim preview = reopened.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last()
        Dim printed = String.Join(" ", Session.Printed(preview))
        preview.Close()
        Assert.Contains("Tài khoản ngân hàng: Ngân hàng thử", printed)
        Assert.Matches("HAT2 Nhân viên 2 7,?000,?000", printed)
        Using Session.Answer(DialogResult.Yes)
            Session.Press(reopened, "btnDel")
        End Using
        Assert.Equal(0, Session.Find(Of GridView)(Session.Open("HAP"), "dgvList").RowCount)
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM HA_tblPaymentDetail")))
    End Sub

    ' HAP's Get: each employee's line comes with his account at the batch's bank.
    <Fact>
    Public Sub Payment_GetGivesEachLineItsAccount()
        Staff()
        Exec("INSERT INTO HR_tblEmpBank (RowID, EmpRowID, BankObjID, AcctNo, Date1) VALUES ('HAT1', 'HAT1', 'HATB', '0011', '2025-01-01')")
        Dim screen = Session.Open("HAP")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbBranchID", "CN01")
        Session.Enter(screen, "cmbBankObjID", "HATB")
        Tools(screen)
        Session.Press(screen, "btnGet")
        Dim lines = Session.Find(Of GridView)(screen, "dgvDetail")
        Assert.Equal("0011", lines.GetRowCellValue(Enumerable.Range(0, lines.RowCount).Single(Function(i) CStr(lines.GetRowCellValue(i, "EmpID")) = "HAT1"), "BankNo"))
    End Sub

    ' HAP's Excel tool: the sheet's lines come in with the employee's name, the bank's and his account there.
    <Fact>
    Public Sub Payment_TakesItsLinesFromExcel()
        Staff()
        Exec("INSERT INTO HR_tblEmpBank (RowID, EmpRowID, BankObjID, AcctNo, Date1) VALUES ('HAT2', 'HAT2', 'HATB', '0022', '2025-01-01')")
        Dim screen = Session.Open("HAP")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbBranchID", "CN01")
        Tools(screen)
        Import(Workbook("HA_tmpPayment", {"EmpID", "PayAmt", "BankFee", "BankObjID", "Remark"}, {"HAT2", "6500000", "11000", "HATB", "Excel"}), Sub() Session.Press(screen, "btnExcel"))
        Dim lines = Session.Find(Of GridView)(screen, "dgvDetail")
        Assert.Equal(1, lines.RowCount)
        Assert.Equal("Nhân viên 2 6500000 Ngân hàng thử 0022", lines.GetRowCellValue(0, "EmpName") & " " & CDec(lines.GetRowCellValue(0, "PayAmt")).ToString("0") & " " & lines.GetRowCellValue(0, "BankObjName") & " " & lines.GetRowCellValue(0, "BankNo"))
    End Sub

    ' HAP's employee picker: the employees picked in it become lines.
    <Fact>
    Public Sub Payment_TakesThePickedEmployees()
        Staff()
        Dim screen = Session.Open("HAP")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbBranchID", "CN01")
        Tools(screen)
        OnDialog(Of Welvotro.HR.HR_frmEmpMulti)(Sub(f)
                                                    Dim staff = Session.Find(Of GridView)(f, "dgvList")
                                                    Session.Press(f, "btnFind")
                                                    staff.SelectRow(Enumerable.Range(0, staff.RowCount).Single(Function(i) CStr(staff.GetRowCellValue(i, "EmpID")) = "HAT3"))
                                                    Session.Press(f, "btnSave")
                                                End Sub, Sub() Session.Press(screen, "btnSelect"))
        Assert.Equal("HAT3=0", Amounts(Session.Find(Of GridView)(screen, "dgvDetail")))
    End Sub

    ' HAP with the allowance box ticked: the amounts are the allowances (HAZ3), and the lines staged for the calculation
    ' don't stay behind unsaved.
    <Fact>
    Public Sub Payment_TakesTheAllowancesWhenTicked()
        Staff()
        Dim screen = NewBatch(True)
        Assert.Equal("HAT1=300000 HAT2=0 HAT3=0", Amounts(Session.Find(Of GridView)(screen, "dgvDetail")))
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM HA_tblPaymentDetail")))
    End Sub

    ' HAZ3: the kinds ticked on the dialog are totalled into each employee's salary result (one with none yet gets a row);
    ' a kind not ticked counts for nothing.
    <Fact>
    Public Sub AllowanceCalc_TotalsTheTickedKindsIntoTheResults()
        Staff()
        Allowances()
        OnDialog(Of Welvotro.HA.HA_frmAllowance_Calc)(Sub(f)
                                                          Dim kinds = Session.Find(Of GridView)(f, "dgvList")
                                                          kinds.SelectRow(Enumerable.Range(0, kinds.RowCount).Single(Function(i) CStr(kinds.GetRowCellValue(i, "AllowanceID")) = "HATA"))
                                                          Session.Press(f, "btnPrint")
                                                      End Sub, Sub() Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = "HAZ3"}))
        Assert.Equal("HAT1=200000 HAT2=0 HAT3=150000", String.Join(" ", {"HAT1", "HAT2", "HAT3"}.Select(Function(e) e & "=" &
            CDec(Scalar("SELECT IFNULL(MAX(Allowance), 0) FROM HS_tblSalary WHERE PeriodID = '" & JS_PeriodID & "' AND EmpRowID = '" & e & "'")).ToString("0"))))
    End Sub

    ' HA77: an employee who quit in the period is listed with what the period's batches paid him; one still working isn't.
    <Fact>
    Public Sub LeaversReport_ListsWhoQuitWithWhatWasPaid()
        Staff()
        Exec("INSERT INTO HA_tblPayment (MRowID, BranchID, PeriodID) VALUES ('HATP', 'CN01', '" & JS_PeriodID & "')")
        Exec("INSERT INTO HA_tblPaymentDetail (MRowID, EmpRowID, PayAmt, BankFee) VALUES ('HATP', 'HAT1', 4000000, 11000), ('HATP', 'HAT2', 6000000, 0)")
        Exec("INSERT INTO HR_tblEmpQuit (RowID, EmpRowID, QuitID, Date1) SELECT 'HAT1', 'HAT1', 'Q1', p.Date1 + INTERVAL 9 DAY FROM AD_tblPeriodList p WHERE p.PeriodID = '" & JS_PeriodID & "'")
        Dim screen = Session.Open("HA77")
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Assert.Equal(1, grid.RowCount)
        Assert.Equal("HAT1 4000000 11000", grid.GetRowCellValue(0, "EmpID") & " " & CDec(grid.GetRowCellValue(0, "PayAmt")).ToString("0") & " " & CDec(grid.GetRowCellValue(0, "BankFee")).ToString("0"))
    End Sub

    ' The reports on the period's salary results: the monthly summary (HA71) and the pay slips (HA75), one row an employee with a result, and the tax
    ' sheet (HA65), only who had tax withheld; the transfer list (HA73) pays who has a bank account, the cash list (HA74) the others;
    ' the changes (HA76) set each one's batches of the period against those of the period before; the allowances (HA64) list
    ' each entry.
    <Theory>
    <InlineData("HA71", "RemainAmt", "HAT1=5000000 HAT2=7000000")>
    <InlineData("HA65", "AmountPIT", "HAT1=120000")>
    <InlineData("HA75", "RemainAmt", "HAT1=5000000 HAT2=7000000")>
    <InlineData("HA73", "RemainAmt", "HAT1=5000000")>
    <InlineData("HA74", "RemainAmt", "HAT2=7000000")>
    <InlineData("HA76", "DiffAmt", "HAT1=1000000 HAT2=7000000")>
    <InlineData("HA64", "AllowanceAmt", "HAT1=200000 HAT1=999 HAT3=150000")>
    Public Sub SalaryReports_ShowThePeriodsResults(code As String, column As String, expected As String)
        Batches()
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Dim rows = Enumerable.Range(0, grid.RowCount).Where(Function(i) CStr(grid.GetRowCellValue(i, "EmpID")).StartsWith("HAT"))
        Assert.Equal(expected, String.Join(" ", rows.Select(Function(i) grid.GetRowCellValue(i, "EmpID") & "=" & CDec(grid.GetRowCellValue(i, column)).ToString("0"))))
    End Sub

    ' HAZ1 then HAZ2: HAT1's 8 hours on the 8-hour shift are one day worked in the period's time totals; the salary run then pays
    ' HAT1, employed the whole period, his basic pay, as the time pay sheet (HA61) shows.
    <Fact>
    Public Sub TimeThenSalaryCalc_TotalTheSheetAndPayThePeriod()
        Staff()
        TimeRows()
        Exec("DELETE FROM HT_tblMaster WHERE EmpRowID LIKE 'HAT%'") : Exec("DELETE FROM HR_tblEmpSalary WHERE EmpRowID LIKE 'HAT%'")
        Exec("INSERT INTO HR_tblEmpSalary (RowID, EmpRowID, Date1, iDayStd, SalaryBasic, IsPIT) VALUES ('HAT1', 'HAT1', '2025-01-01', 26, 9000000, 0)")
        OnDialog(Of Welvotro.HA.HA_frmMaster1_Calc)(Sub(f) Session.Press(f, "btnPrint"), Sub() Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = "HAZ1"}))
        OnDialog(Of Welvotro.HA.HA_frmMaster2_Calc)(Sub(f)
                                                        Session.Enter(f, "chkIsCheck", False)
                                                        Session.Press(f, "btnPrint")
                                                    End Sub, Sub() Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = "HAZ2"}))
        Exec("DELETE FROM HR_tblEmpSalary WHERE EmpRowID LIKE 'HAT%'")
        Assert.Equal(1D, CDec(Scalar("SELECT WorkDay FROM HT_tblMaster WHERE EmpRowID = 'HAT1' AND PeriodID = '" & JS_PeriodID & "'")))
        Dim report = Session.Open("HA61")
        Session.Press(report, "btnGrid")
        Dim grid = Session.Find(Of GridView)(report, "dgbGrid")
        Assert.Equal(9000000D, CDec(grid.GetRowCellValue(Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "EmpID")) = "HAT1"), "SalaryAmt1S")))
    End Sub

    ' The time reports on HT's rows: the clock's scans of the employees (HA41), the clocked hours against the shift's (HA58), the time
    ' sheet's lines with the days they make (HA51) and the period's totals (HA52).
    <Theory>
    <InlineData("HA41", "WorkHour", "HAT1=0 HAT1=7.5")>
    <InlineData("HA58", "DiffHour", "HAT1=-0.5")>
    <InlineData("HA51", "WorkDayO", "HAT1=1")>
    <InlineData("HA52", "WorkDayO", "HAT1=1")>
    Public Sub TimeReports_ShowHTsRows(code As String, column As String, expected As String)
        Staff()
        TimeRows()
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Dim rows = Enumerable.Range(0, grid.RowCount).Where(Function(i) CStr(grid.GetRowCellValue(i, "EmpID")).StartsWith("HAT"))
        Assert.Equal(expected, String.Join(" ", rows.Select(Function(i) grid.GetRowCellValue(i, "EmpID") & "=" & CDec(grid.GetRowCellValue(i, column)).ToString("0.##"))))
    End Sub

    ' Each report's print previews its rows through its template (ReportID = the code and its print option, HA51's under HT61, HA52's
    ' and HA75's the code alone): HAT1's scans and clocked day (HA41, HA58), his time sheet (HA51's lines, option 1, and totals, option 2;
    ' HA52), his salary result, 4,000,000 by time and 1,000,000 by product (HA61-HA63, HA71, HA72, HA75), the allowances (HA64), the
    ' tax (HA65), the transfer and cash lists (HA73, HA74), the leaver's pay (HA77) and the change against the period before (HA76);
    ' option 2 sums an employee's rows (HA41, HA58, HA61-HA64: two scans, 7.5 hours; two allowances, 200,999); HA73's and HA74's
    ' (Tạm ứng) list the advances HS's slip paid (HAT1 1,500,000, HAT2 2,500,000), not the net pay.
    <Theory>
    <InlineData("HA51", 1, "FRHT61101", "HATW 8 0 0 0 0 1 0")>
    <InlineData("HA51", 2, "FRHT61201", "HAT1 Nhân viên 1  8 0 0 0 0 0 1 0")>
    <InlineData("HA41", 1, "FRHA41101", "16:00 HATW 7.5")>
    <InlineData("HA52", 1, "FRHA5201", "HAT1 Nhân viên 1  1 0 1")>
    <InlineData("HA58", 1, "FRHA58101", "HATW   8 7.5 -0.5 30 0")>
    <InlineData("HA61", 1, "FRHA61101", "HAT1 Nhân viên 1  8 0 0 0 4000000 0 0 4000000")>
    <InlineData("HA62", 1, "FRHA62101", "HAT1 Nhân viên 1  0 0 1000000 0 0 0 1000000 1000000")>
    <InlineData("HA63", 1, "FRHA63101", "HAT1 Nhân viên 1  4000000 0 4000000 1000000 0 1000000 5000000")>
    <InlineData("HA64", 1, "FRHA64101", "HATA Phụ cấp thử 200000 200000")>
    <InlineData("HA65", 1, "FRHA65101", "HAT1 Nhân viên 1   0 0 0 120000 5000000")>
    <InlineData("HA71", 1, "FRHA71101", "HAT1 Nhân viên 1  1 5000000 300000 0 0 0 120000 0 5000000")>
    <InlineData("HA72", 1, "FRHA72101", "HAT1 Nhân viên 1  1 5000000 300000 0 0 0 120000 0 5000000")>
    <InlineData("HA75", 1, "FRHA7501", "HAT1 Nhân viên 1  0 1 5000000 300000 0 0 120000 0 5000000")>
    <InlineData("HA73", 1, "FRHA73101", "HAT1 Nhân viên 1  0011  Ngân hàng thử 5000000")>
    <InlineData("HA74", 1, "FRHA74101", "HAT2 Nhân viên 2  7000000")>
    <InlineData("HA77", 1, "FRHA77101", "Q1 5000000 0")>
    <InlineData("HA76", 1, "FRHA76101", "5000000 1000000 HAT2 Nhân viên 2")>
    <InlineData("HA41", 2, "FRHA41201", "HAT1 Nhân viên 1  2 7.5")>
    <InlineData("HA58", 2, "FRHA58201", "HAT1 Nhân viên 1  1 8 7.5 -0.5 30 0")>
    <InlineData("HA61", 2, "FRHA61201", "HAT1 Nhân viên 1  8 0 0 0 4000000 0 0 4000000")>
    <InlineData("HA62", 2, "FRHA62201", "HAT1 Nhân viên 1  0 0 1000000 0 0 0 1000000 1000000")>
    <InlineData("HA63", 2, "FRHA63201", "HAT1 Nhân viên 1  4000000 0 4000000 1000000 0 1000000 5000000")>
    <InlineData("HA64", 2, "FRHA64201", "HAT1 Nhân viên 1  200999 200999")>
    <InlineData("HA73", 2, "FRHA73201", "HAT1 Nhân viên 1  0011  Ngân hàng thử 1500000")>
    <InlineData("HA74", 2, "FRHA74201", "HAT2 Nhân viên 2  2500000")>
    Public Sub Prints_PreviewTheReportsRows(code As String, opt As Byte, template As String, expected As String)
        Batches()
        TimeRows()
        Exec("UPDATE HS_tblSalary SET WorkDayO = 1, SalaryAmt1 = 4000000, SalaryAmt1S = 4000000, SalaryAmt2 = 1000000, SalaryAmt2S = 1000000, SalaryAmt = 5000000 WHERE EmpRowID = 'HAT1'")
        Exec("INSERT INTO HR_tblEmpQuit (RowID, EmpRowID, QuitID, Date1) SELECT 'HAT1', 'HAT1', 'Q1', p.Date1 + INTERVAL 9 DAY FROM AD_tblPeriodList p WHERE p.PeriodID = '" & JS_PeriodID & "'")
        Exec("DELETE FROM HS_tblPaymentDetail WHERE MRowID = 'HATV'") : Exec("DELETE FROM HS_tblPayment WHERE MRowID = 'HATV'")
        Exec("INSERT INTO HS_tblPayment (MRowID, BranchID, PeriodID, IsAdvance) VALUES ('HATV', 'CN01', '" & JS_PeriodID & "', 1)")
        Exec("INSERT INTO HS_tblPaymentDetail (MRowID, EmpRowID, Amount) VALUES ('HATV', 'HAT1', 1500000), ('HATV', 'HAT2', 2500000)")
        Dim screen = Session.Open(code)
        If screen.Controls.Find("AP_Option2Chk1", True).Length > 0 Then
            Session.Find(Of Welvotro.AP.AP_Option2Chk)(screen, "AP_Option2Chk1").ValueGrp = opt
        ElseIf opt = 2 Then
            Session.Find(Of Welvotro.AP.AP_Option2)(screen, "AP_Option21").Value = opt
        End If
        Session.Press(screen, "btnPrint")
        Dim preview = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last()
        Assert.Equal(template, Session.Find(Of Control)(preview, "lblMRowID").Text)
        Assert.Contains(expected, String.Join(" ", Session.Printed(preview)))
        preview.Close()
    End Sub

    ' A report whose saved layout has no columns opens, and its grid takes the columns of the data: HA51 lays out under HT61,
    ' HA73 and HA74 are HS's bank and cash payment sheets.
    <Theory>
    <InlineData("HA51", "HT61", "WorkHour1")>
    <InlineData("HA73", "HA73", "BankNo")>
    <InlineData("HA74", "HA74", "SexName1")>
    Public Sub Reports_WithoutSavedColumnsShowTheDatasColumns(code As String, layout As String, column As String)
        Session.GridWithoutSavedColumns(code, Sub(grid) Assert.NotNull(grid.Columns(column)), layout)
    End Sub
End Class
