' Drives the HI screens end to end against the live database: each test seeds rows by raw SQL,
' works the screens through Session as a user would, then checks both the grids and the tables the
' screens write. Employee() deletes before it inserts, so any test can start from it whatever
' earlier runs left behind. Exec and Value send plain SQL; OnDialog handles the modal windows that
' menus and buttons open; Calc runs HI91 or HI92 from the menu. HI92 and the reports rely on
' HI91's sheet, so the tests call HI91 first. The xUnit collection keeps these tests from running
' in parallel with others in "Program", since they share the database and the open forms.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP

' HI's insurance and income tax: a tax table (HIPT), the calculations (HI91, HI92) on an employee whose salary record HR keeps,
' the sheets they write (HII, HIP, HIUF) and the reports on them (HI31, HI41, HI42, HI43), each opened from the menu.
<Collection("Program")>
Public Class HITests
    ''' <summary>
    ''' Emp is used as both EmpRowID and EmpID, and Table as the PITID, so one value ties together
    ''' every seeded row and every lookup.
    ''' </summary>
    Private Const Emp = "THI1", Table = "THIT"

    ''' <summary>
    ''' Clears any parameters left by the previous command on the shared JS_SVR before running the
    ''' text, since the SQL is built by concatenation and takes none.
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
    ''' Reads the first column of the first row; an empty result makes Rows(0) throw, and a NULL
    ''' makes CDec throw, so a missing row fails the test here.
    ''' </summary>
    Private Shared Function Value(sql As String) As Decimal
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Return CDec(.ReturnDataTable().Rows(0)(0))
        End With
    End Function

    ' The employee at work in CN01 since 2020, insured on 30,000,000 (above the social and health insurance's cap of 23,000,000)
    ' and paid 25,000,000 + 5,000,000 taxed on the table THIT: 11,000,000 for the taxpayer, 5% to 5M, 10% to 10M, 15% above.
    Private Shared Sub Employee()
        Exec("DELETE FROM HR_tblEmpList WHERE EmpRowID = '" & Emp & "'")
        Exec("DELETE FROM HR_tblEmpJob WHERE EmpRowID = '" & Emp & "'")
        Exec("DELETE FROM HR_tblEmpSalary WHERE EmpRowID = '" & Emp & "'")
        Exec("DELETE FROM HR_tblEmpFamily WHERE EmpRowID = '" & Emp & "'")
        Exec("DELETE FROM HI_tblPITTable WHERE PITID = '" & Table & "'")
        Exec("DELETE FROM HI_tblPITTableDetail WHERE PITID = '" & Table & "'")
        Exec("INSERT INTO HR_tblEmpList (EmpRowID, EmpID, EmpName, EnterDate, TaxCode) VALUES ('" & Emp & "', '" & Emp & "', 'Nhân viên BH', '2020-01-01', '8001')")
        Exec("INSERT INTO HR_tblEmpJob (RowID, EmpRowID, BranchID, Date1) VALUES ('" & Emp & "', '" & Emp & "', 'CN01', '2020-01-01')")
        Exec("INSERT INTO HR_tblEmpSalary (RowID, EmpRowID, Date1, SalaryInsur, SalaryBasic, SalaryBonus, IsPIT, IsSI, IsHI, IsJL, IsUF, PITID) " &
             "VALUES ('" & Emp & "', '" & Emp & "', '2020-01-01', 30000000, 25000000, 5000000, 1, 1, 1, 1, 1, '" & Table & "')")
        Exec("INSERT INTO HI_tblPITTable (PITID, PITName1, AmtDed1, AmtDed2) VALUES ('" & Table & "', 'Biểu thử', 11000000, 4400000)")
        Exec("INSERT INTO HI_tblPITTableDetail (PITID, Income1, Income2, LevelPer) VALUES ('" & Table & "', 0, 5000000, 5), ('" & Table & "', 5000000, 10000000, 10), ('" & Table & "', 10000000, 0, 15)")
    End Sub

    ' Does the work on the modal window that open shows (the first of type T), then closes it unless the work answered it.
    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
        ' The exception from work is kept here and rethrown after open() returns, so a failed
        ' assertion inside the dialog still fails the test instead of escaping through the modal
        ' message loop.
        Dim failed As Exception = Nothing
        ' A WinForms timer ticks on the UI thread while ShowDialog pumps messages, which is how
        ' this code reaches a dialog that open() is still blocked on.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Modal)
                                   If f Is Nothing Then Return
                                   ' Stopped before work runs, so a later tick cannot start work a
                                   ' second time while work presses buttons and pumps messages.
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                   End Try
                                   ' If work set a DialogResult, the modal loop is already ending;
                                   ' otherwise Close is what lets open() return.
                                   If f.DialogResult = DialogResult.None Then f.Close()
                               End Sub
        timer.Start()
        open()
        ' Disposed whether or not a dialog ever appeared, so a timer that never found one does not
        ' keep ticking into later tests.
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    ' Runs a calculation (HI91, HI92) from the menu on the session's period, as its dialog's run button does.
    Private Shared Sub Calc(code As String)
        ' Of Form matches the first modal window of any type, which is the calculation's dialog
        ' that MenuMdi shows.
        OnDialog(Of Form)(Sub(f)
                              Session.Press(f, "btnPrint")
                              Assert.EndsWith("hoàn thành.", Session.Find(Of JS_PrintBar)(f, "JS_PrintBar1").Msg)
                          End Sub, Sub()
                                       ' The menu opens its screens inside the main window, so one
                                       ' is shown before MenuMdi runs.
                                       Call New Welvotro.frmMain().Show()
                                       AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = code})
                                   End Sub)
    End Sub

    Private Shared Function Detail(column As String) As Decimal
        ' When several lines match, the first row is returned, which is why the test checks the
        ' line count before it uses Detail.
        Return Value("SELECT d." & column & " FROM HI_tblInsurCalcDetail d JOIN HI_tblInsurCalc c ON c.MRowID = d.MRowID WHERE d.EmpRowID = '" & Emp & "' AND c.PeriodID = '" & JS_PeriodID & "'")
    End Function

    ' A report screen's rows for the employee, as its grid button shows them.
    Private Shared Function ReportRow(code As String, grid As String) As Dictionary(Of String, Object)
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnGrid")
        Dim view = Session.Find(Of GridView)(screen, grid)
        ' Single throws when the employee has no row or more than one, so each caller also checks
        ' that the report lists the employee exactly once.
        Dim row = Enumerable.Range(0, view.RowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "EmpID")) = Emp)
        ' Keys are the grid's field names, so callers read cells such as report("AmtEmp") without
        ' knowing the column order.
        Return view.Columns.Cast(Of Columns.GridColumn).ToDictionary(Function(c) c.FieldName, Function(c) view.GetRowCellValue(row, c.FieldName))
    End Function

    <Fact>
    Public Sub PITTable_SavesItsBracketsAndReopensThem()
        ' Only the header is removed, so the test can add THIN again on every run.
        Exec("DELETE FROM HI_tblPITTable WHERE PITID = 'THIN'")
        Dim screen = Session.Open("HIPT")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtPITID", "THIN")
        Session.Enter(screen, "txtPITName1", "Biểu mới")
        Session.Enter(screen, "nudAmtDed1", 11000000D)
        Session.Press(screen, "btnSave")
        ' The first save, made before any bracket exists, leaves the form at status 2; only the
        ' save after rows are added brings it to 1.
        Assert.Equal(2, CType(screen, JS_Form).iStatus)
        Dim lines = CType(Session.Find(Of GridControl)(screen, "dgcDetail").DataSource, DataTable)
        ' Values go in by column position (Income1, Income2, LevelPer), and the fourth column is
        ' filled with 0. The second row's upper bound of 0 leaves that bracket open-ended.
        lines.Rows.Add(0D, 5000000D, 5D, 0D)
        lines.Rows.Add(5000000D, 0D, 10D, 0D)
        Session.Press(screen, "btnSave")
        Assert.Equal(1, CType(screen, JS_Form).iStatus)

        screen = Session.Open("HIPT")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "PITID")) = "THIN")
        ' Lets the focus change load the focused table's brackets into dgvDetail before they are
        ' read.
        Application.DoEvents()
        Assert.Equal(11000000D, CDec(list.GetRowCellValue(list.FocusedRowHandle, "AmtDed1")))
        Dim brackets = Session.Find(Of GridView)(screen, "dgvDetail")
        Assert.Equal(2, brackets.RowCount)
        ' Row 1 is the second bracket, the 10% one entered above.
        Assert.Equal(10D, CDec(brackets.GetRowCellValue(1, "LevelPer")))
        Session.Press(screen, "btnPrint")
        Assert.Contains("BIỂU THUẾ TNCN", String.Join(" ", Session.Printed(Application.OpenForms.OfType(Of Welvotro.FR.FR_frmMaster).Last())))
        ' The pattern accepts either a comma or a dot as the thousands separator, so the check
        ' holds whatever culture formats the preview.
        Assert.Matches("5[,.]000[,.]000", String.Join(" ", Session.Printed(Application.OpenForms.OfType(Of Welvotro.FR.FR_frmMaster).Last())))
    End Sub

    <Fact>
    Public Sub InsurCalc_CapsTheBaseReplacesThePeriodsSheetAndShowsOnHIIAndHI31()
        Employee()
        Calc("HI91")
        ' Running the calculation a second time for the same period is what lets the count below
        ' show that the sheet is replaced rather than added to.
        Calc("HI91")
        Assert.Equal(1D, Value("SELECT COUNT(*) FROM HI_tblInsurCalcDetail d JOIN HI_tblInsurCalc c ON c.MRowID = d.MRowID WHERE d.EmpRowID = '" & Emp & "' AND c.PeriodID = '" & JS_PeriodID & "'"))
        ' The base is capped from 30,000,000 to 23,000,000. The employee's 1,840,000 is 8% of that
        ' and the company's 4,140,000 is 18%; the JL base keeps the full 30,000,000 and the UF
        ' base is 11,500,000.
        Assert.Equal(23000000D, Detail("AmtCalcSI"))
        Assert.Equal(1840000D, Detail("AmtEmpSI"))
        Assert.Equal(4140000D, Detail("AmtComSI"))
        Assert.Equal(30000000D, Detail("AmtCalcJL"))
        Assert.Equal(11500000D, Detail("AmtCalcUF"))

        Dim screen = Session.Open("HII")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "BranchID")) = "CN01")
        ' The detail grid loads only for the sheet focused in the list once the document page is
        ' shown, followed by a message pump.
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageDoc")
        Application.DoEvents()
        Dim lines = Session.Find(Of GridView)(screen, "dgvDetail")
        Dim row = Enumerable.Range(0, lines.RowCount).Single(Function(i) CStr(lines.GetRowCellValue(i, "EmpID")) = Emp)
        ' 345,000 is 1.5% of the capped 23,000,000.
        Assert.Equal(345000D, CDec(lines.GetRowCellValue(row, "AmtEmpHI")))

        Dim report = ReportRow("HI31", "dgvGrid")
        ' 300,000 is 1% of the 30,000,000 JL base and 115,000 is 1% of the 11,500,000 UF base, so
        ' the four employee parts add up to 2,600,000.
        Assert.Equal(1840000D + 345000D + 300000D + 115000D, CDec(report("AmtEmp")))
    End Sub

    <Fact>
    Public Sub InsurSheet_TakesPickedOrWorkedOutLinesAndSavesThem()
        Employee()
        ' Detail lines go first through the join on MRowID, because once the header is gone the
        ' join can no longer find them.
        Exec("DELETE d FROM HI_tblInsurCalcDetail d JOIN HI_tblInsurCalc c ON c.MRowID = d.MRowID WHERE c.Memo1 = 'BH thử'")
        Exec("DELETE FROM HI_tblInsurCalc WHERE Memo1 = 'BH thử'")
        Dim screen = Session.Open("HII")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbBranchID", "CN01")
        Session.Enter(screen, "txtMemo1", "BH thử")
        ' The picker's find button loads the staff, the employee's row is selected, and save
        ' returns the selection to the sheet.
        OnDialog(Of Welvotro.HR.HR_frmEmpMulti)(Sub(f)
                                                    Session.Press(f, "btnFind")
                                                    Dim staff = Session.Find(Of GridView)(f, "dgvList")
                                                    staff.SelectRow(Enumerable.Range(0, staff.RowCount).Single(Function(i) CStr(staff.GetRowCellValue(i, "EmpID")) = Emp))
                                                    Session.Press(f, "btnSave")
                                                End Sub, Sub() Session.Press(screen, "btnSelect"))
        Dim lines = Session.Find(Of GridView)(screen, "dgvDetail")
        ' The picked employee is appended as the sheet's last line, with no amounts until btnGet
        ' works them out.
        Assert.Equal(Emp, CStr(lines.GetRowCellValue(lines.RowCount - 1, "EmpID")))
        Session.Press(screen, "btnGet")
        Dim row = Enumerable.Range(0, lines.RowCount).Single(Function(i) CStr(lines.GetRowCellValue(i, "EmpID")) = Emp)
        Assert.Equal(1840000D, CDec(lines.GetRowCellValue(row, "AmtEmpSI")))
        Session.Press(screen, "btnSave")
        Assert.Equal(1, CType(screen, JS_Form).iStatus)

        Assert.Equal(1840000D, Value("SELECT d.AmtEmpSI FROM HI_tblInsurCalcDetail d JOIN HI_tblInsurCalc c ON c.MRowID = d.MRowID WHERE c.Memo1 = 'BH thử' AND d.EmpRowID = '" & Emp & "'"))
    End Sub

    <Fact>
    Public Sub PITCalc_TaxesPayLessInsuranceAndDeductionOnTheBracketsAndShowsOnHI41AndHI42()
        Employee()
        Exec("DELETE d FROM HI_tblPITCalcDetail d JOIN HI_tblPITCalc c ON c.MRowID = d.MRowID WHERE c.Memo1 = 'TNCN thử'")
        Exec("DELETE FROM HI_tblPITCalc WHERE Memo1 = 'TNCN thử'")
        ' One dependant counted for tax now; one not counted for tax, one whose deduction ended in 2024.
        Exec("INSERT INTO HR_tblEmpFamily (RowID, EmpRowID, FullName, IsPIT, PeriodID1, PeriodID2) VALUES ('THF1', '" & Emp & "', 'Con', 1, '2024/01', ''), " &
             "('THF2', '" & Emp & "', 'Không tính', 0, '', ''), ('THF3', '" & Emp & "', 'Đã hết', 1, '2024/01', '2024/06')")
        ' HI92 takes the employee's insurance from the sheet HI91 writes, so HI91 must run first.
        Calc("HI91")
        Calc("HI92")
        ' 30,000,000 less the employee's insurance (1,840,000 + 345,000 + 300,000), the table's 11,000,000 and 4,400,000 for the one
        ' dependant: 12,115,000, taxed 5% of 5M + 10% of 5M + 15% of 2,115,000.
        Dim monthly = ReportRow("HI41", "dgvGrid")
        Assert.Equal(2485000D, CDec(monthly("InsurDed")))
        ' Only THF1 is counted: THF2 has IsPIT 0 and THF3's deduction ended in 2024/06. One
        ' dependant at AmtDed2 therefore gives 4,400,000.
        Assert.Equal(4400000D, CDec(monthly("FamilyDed")))
        Assert.Equal(12115000D, CDec(monthly("IncomePIT")))
        ' 250,000 + 500,000 + 15% of 2,115,000 (317,250) = 1,067,250.
        Assert.Equal(1067250D, CDec(monthly("AmountPIT")))
        Assert.Equal("8001", monthly("TaxCode"))
        Dim pivot = IO.Path.Combine(IO.Path.GetTempPath(), "HI_rptPitMonthly.xlsx")
        ' Deleting the file first means the check below reads the file that btnPivot writes now;
        ' File.Delete does nothing when the file is absent.
        IO.File.Delete(pivot)
        ' The last HI_rptPitMonthly window is the one ReportRow just opened for HI41.
        Session.Press(Application.OpenForms.OfType(Of Welvotro.HI.HI_rptPitMonthly).Last(), "btnPivot")
        ' The .xlsx file is a zip archive. ZipFile is loaded by reflection and used late-bound
        ' through Object, so OpenRead returns the archive and GetEntry reads the first worksheet's
        ' XML.
        Dim zip As Object = Reflection.Assembly.Load("System.IO.Compression.FileSystem, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089").GetType("System.IO.Compression.ZipFile").GetMethod("OpenRead").Invoke(Nothing, {pivot})
        Using sheet As New IO.StreamReader(CType(zip.GetEntry("xl/worksheets/sheet1.xml").Open(), IO.Stream))
            ' The cell holds the raw number, without grouping separators, so the plain digits are
            ' searched for.
            Assert.Contains("1067250", sheet.ReadToEnd())
        End Using
        ' Releases the archive's hold on the file so the next run can delete it.
        zip.Dispose()
        Dim yearly = ReportRow("HI42", "dgvGrid")
        Assert.Equal(1067250D, CDec(yearly("AmountPIT")))

        ' A sheet entered on HIP: the worked-out lines of the period, saved under the chosen table.
        Dim screen = Session.Open("HIP")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbBranchID", "CN01")
        Session.Enter(screen, "cmbPITID", Table)
        Session.Enter(screen, "txtMemo1", "TNCN thử")
        ' btnGet fills the sheet with the period's worked-out lines, which are then saved under
        ' the table chosen in cmbPITID.
        Session.Press(screen, "btnGet")
        Session.Press(screen, "btnSave")
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        Assert.Equal(1067250D, Value("SELECT d.AmountPIT FROM HI_tblPITCalcDetail d JOIN HI_tblPITCalc c ON c.MRowID = d.MRowID WHERE c.Memo1 = 'TNCN thử' AND c.PITID = '" & Table & "' AND d.EmpRowID = '" & Emp & "'"))
    End Sub

    <Fact>
    Public Sub UnionFee_SavesASheetWithItsExcelLinesRefusesOneWithoutAndDeletesIt()
        Employee()
        Dim screen = Session.Open("HIUF")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbBranchID", "CN01")
        Session.Enter(screen, "txtMemo1", "KPCĐ thử")
        Session.Press(screen, "btnSave")
        ' A save with no lines leaves the form at status 2, with nothing written.
        Assert.Equal(2, CType(screen, JS_Form).iStatus)
        ' The lines from Excel: the sheet as AP_ImportExcel saves it (its dialog answered OK).
        Dim sheet = "`z" & JS_OutputName & "_HI_tmpUnionFee`"
        Exec("DROP TABLE IF EXISTS " & sheet)
        ' The amounts are stored as text, as they come from a spreadsheet.
        Exec("CREATE TABLE " & sheet & " AS SELECT '" & Emp & "' AS EmpID, '11500000' AS AmtCalcUF, '115000' AS AmtEmpUF, '230000' AS AmtComUF")
        ' The dialog is answered OK without importing anything, so the screen takes its lines from
        ' the table prepared above.
        OnDialog(Of AP_ImportExcel)(Sub(f) f.DialogResult = DialogResult.OK, Sub() Session.Press(screen, "btnExcel"))
        Session.Press(screen, "btnSave")
        Assert.Equal(1, CType(screen, JS_Form).iStatus)

        screen = Session.Open("HIUF")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        ' Earlier runs are never cleared and may leave sheets with this memo, so Last picks the
        ' one saved just now.
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Last(Function(i) CStr(list.GetRowCellValue(i, "Memo1")) = "KPCĐ thử")
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageDoc")
        Application.DoEvents()
        Dim detail = Session.Find(Of GridView)(screen, "dgvDetail")
        Assert.Equal(Emp, CStr(detail.GetRowCellValue(0, "EmpID")))
        ' 345,000 is the employee's 115,000 plus the company's 230,000 from the imported line.
        Assert.Equal(345000D, CDec(detail.GetRowCellValue(0, "AmtExpUF")))
        Dim saved = CStr(list.GetRowCellValue(list.FocusedRowHandle, "MRowID"))
        Assert.Equal(1D, Value("SELECT COUNT(*) FROM HI_tblUnionFee u WHERE u.MRowID = '" & saved & "'"))
        ' Answers the delete confirmation with Yes for the length of the press.
        Using Session.Answer(DialogResult.Yes)
            Session.Press(screen, "btnDel")
        End Using
        Assert.Equal(0D, Value("SELECT COUNT(*) FROM HI_tblUnionFee u WHERE u.MRowID = '" & saved & "'"))
    End Sub

    <Fact>
    Public Sub PitFamily_ListsTheDependantsWithTheirWardsDistrictAndProvince()
        Employee()
        ' INSERT IGNORE keeps catalog rows that already exist, so the shared province, district
        ' and ward are created only once.
        Exec("INSERT IGNORE INTO CL_tblProvinceList (ProvinceID, ProvinceName) VALUES ('THP', 'Tỉnh thử')")
        Exec("INSERT IGNORE INTO CL_tblDistrictList (DistrictID, DistrictName, ProvinceID) VALUES ('THD', 'Huyện thử', 'THP')")
        Exec("INSERT IGNORE INTO HI_tblWards (WardsID, WardsName, DistrictID) VALUES ('THW', 'Xã thử', 'THD')")
        ' Employee() has already removed this employee's family rows, so the RowIDs THF1 and THF2
        ' are free again.
        Exec("INSERT INTO HR_tblEmpFamily (RowID, EmpRowID, FullName, IsPIT, WardsID) VALUES ('THF1', '" & Emp & "', 'Con thử', 1, 'THW'), ('THF2', '" & Emp & "', 'Không tính', 0, '')")
        Session.Press(Session.Open("HI43"), "btnPrint")
        Assert.Contains("Con thử", String.Join(" ", Session.Printed(Application.OpenForms.OfType(Of Welvotro.FR.FR_frmMaster).Last())))
        ' ReportRow's Single also shows that THF2, not counted for tax, is left out of the list.
        Dim family = ReportRow("HI43", "dgbGrid")
        Assert.Equal("Con thử", family("FullName"))
        Assert.Equal("Xã thử", family("WardsName"))
        Assert.Equal("Huyện thử", family("DistrictName"))
        Assert.Equal("Tỉnh thử", family("ProvinceName"))
        ' The address picker of HR's family screen lists the open wards with their district.
        Exec("INSERT IGNORE INTO HI_tblWards (WardsID, WardsName, DistrictID, IsLocked) VALUES ('THWX', 'Xã khóa', 'THD', 1)")
        Dim picker As New JS_Combo
        ' DataLoad fills the combo's DataSource, which is read back below as a DataTable.
        Call New Welvotro.HR.HI_cmbWards With {.Combo = picker}.DataLoad()
        Dim wards = CType(picker.DataSource, DataTable)
        Assert.Equal("Huyện thử", wards.Select("WardsID = 'THW'").Single()("DistrictName"))
        Assert.Empty(wards.Select("WardsID = 'THWX'"))
    End Sub

    ' A report whose saved layout has no columns opens, and its grid takes the columns of the data.
    <Theory>
    <InlineData("HI43", "TaxNo")>
    Public Sub PitFamily_WithoutSavedColumnsShowsTheDatasColumns(code As String, column As String)
        ' Each data row names a report code and a column that the grid must show when the report
        ' has no saved layout.
        Session.GridWithoutSavedColumns(code, Sub(grid) Assert.NotNull(grid.Columns(column)))
    End Sub
End Class
