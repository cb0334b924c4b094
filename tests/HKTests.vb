Imports DevExpress.XtraGrid.Views.Grid

' HK's goal sheets (HKG1): a sheet of the period with its indicators and staff is saved and comes back; the
' indicators' weights must add up to the setup's standard score, and a staff member stands on one goal a period.
' Indicators and employees are put in as rows; the sheet's lines are added through the screen's own list.
<Collection("Program")>
Public Class HKTests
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

    ' Runs work on the dialog of type T once open() shows it; a dialog still open afterwards is cancelled.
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

    ' Two indicators, two employees, the class CL1; no goals.
    Private Shared Sub Rows()
        Exec("DELETE FROM HK_tblGoalIndex4") : Exec("DELETE FROM HK_tblGoalEmp") : Exec("DELETE FROM HK_tblGoalObj") : Exec("DELETE FROM HK_tblGoal")
        Exec("INSERT IGNORE INTO HK_tblClassList (ClassID, ClassName1) VALUES ('CL1', 'Cá nhân')")
        Exec("INSERT IGNORE INTO HK_tblIndex4 (Index4ID, Index4Name1, UMName) VALUES ('HKT1', 'Doanh số', 'đ'), ('HKT2', 'Chuyên cần', 'ngày')")
        Exec("DELETE FROM HR_tblEmpList WHERE EmpRowID LIKE 'HKT%'")
        Exec("INSERT INTO HR_tblEmpList (EmpRowID, EmpID, EmpName, EnterDate) VALUES ('HKT1', 'HKT1', 'Nhân viên 1', '2025-01-01'), ('HKT2', 'HKT2', 'Nhân viên 2', '2025-01-01')")
        Exec("INSERT IGNORE INTO HK_tblClassList (ClassID, ClassName1) VALUES ('CL2', 'Nhóm')")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment) VALUES ('HKTD', 'Phòng thử', 1)")
    End Sub

    ' Adds a sheet on HKG1 with the two indicators weighted w1 and w2 and the employees, and presses save.
    Private Shared Function AddGoal(memo As String, w1 As Decimal, w2 As Decimal, ParamArray emps As String()) As Form
        Dim screen = Session.Open("HKG1")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMemo1", memo)
        Dim goal = Session.Find(Of HK.HK_clsGoal)(screen, "List")
        For Each line In {("HKT1", w1), ("HKT2", w2)}
            With goal.Index4New() : .Item("Index4ID") = line.Item1 : .Item("ScoreG4") = line.Item2 : .Item("ValueG4") = 10 : End With
        Next
        For Each e In emps
            goal.EmpNew().Item("EmpRowID") = e
        Next
        Session.Press(screen, "btnSave")
        Return screen
    End Function

    <Fact>
    Public Sub Goal_SavesItsIndicatorsAndStaffAndTheyComeBackOnReopen()
        Rows()
        Dim screen = AddGoal("Mục tiêu tháng", 60, 40, "HKT1", "HKT2")
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        screen = Session.Open("HKG1")
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        Dim row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "Memo1")) = "Mục tiêu tháng")
        Assert.Equal(2, CInt(grid.GetRowCellValue(row, "EmpCount")))
        grid.FocusedRowHandle = row
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageDoc")
        Application.DoEvents()
        Dim goal = Session.Find(Of HK.HK_clsGoal)(screen, "List")
        Assert.Equal({"Chuyên cần", "Doanh số"}, goal.Index4Data.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Index4Name1"))).OrderBy(Function(s) s).ToArray())
        Assert.Equal(100D, goal.Index4Data.Rows.Cast(Of DataRow).Sum(Function(r) CDec(r("ScoreG4"))))
        Assert.Equal({"HKT1", "HKT2"}, goal.EmpData.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("EmpID"))).OrderBy(Function(s) s).ToArray())
    End Sub

    <Fact>
    Public Sub Goal_IsRefusedWhenTheWeightsMissTheStandardOrAStaffMemberHasAGoalInThePeriod()
        Rows()
        Dim screen = AddGoal("Thiếu trọng số", 60, 35, "HKT1")
        Assert.NotEqual(1, CType(screen, JS_Form).iStatus)
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM HK_tblGoal")))
        AddGoal("Lần một", 50, 50, "HKT1")
        Using Session.Answer(DialogResult.OK)
            screen = AddGoal("Lần hai", 50, 50, "HKT2", "HKT1")
        End Using
        Assert.NotEqual(1, CType(screen, JS_Form).iStatus)
        Assert.Equal("Lần một", CStr(Scalar("SELECT GROUP_CONCAT(Memo1) FROM HK_tblGoal")))
    End Sub
    ' HKZ3, run on every department and employee (the pickers' '%'): each rating line takes its employee's own result score (class CL1) and its department's group score of the
    ' rating's period; results of other periods don't count.
    <Fact>
    Public Sub RatingCalc_TakesEachStaffMembersAndTheDepartmentsResultScoresOfThePeriod()
        Exec("DELETE FROM HK_tblRatingDetail") : Exec("DELETE FROM HK_tblRating") : Exec("DELETE FROM HK_tblResultIndex4") : Exec("DELETE FROM HK_tblResult")
        Rows()
        Dim p = "'" & JS_PeriodID & "'"
        Exec("INSERT INTO HK_tblRating (MRowID, DepartID, Periodic, PeriodID) VALUES ('HKTR', 'HKD', 'M', " & p & ")")
        Exec("INSERT INTO HK_tblRatingDetail (MRowID, EmpRowID) VALUES ('HKTR', 'HKT1'), ('HKTR', 'HKT2')")
        Exec("INSERT INTO HK_tblResult (MRowID, ClassID, Periodic, PeriodID, ObjectID) VALUES ('HKTR1', 'CL1', 'M', " & p & ", 'HKT1'), " &
             "('HKTR2', 'CL2', 'M', " & p & ", 'HKD'), ('HKTR3', 'CL1', 'M', '2000/01', 'HKT2')")
        Exec("INSERT INTO HK_tblResultIndex4 (MRowID, Index4ID, ScoreR4) VALUES ('HKTR1', 'HKT1', 50), ('HKTR1', 'HKT2', 30), ('HKTR2', 'HKT1', 45), ('HKTR3', 'HKT1', 99)")
        OnDialog(Of HK.HK_frmRating_Calc)(Sub(f) Session.Press(f, "btnPrint"), Sub() Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = "HKZ3"}))
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT CONCAT(EmpRowID, ' ', CAST(ScoreG1 AS SIGNED), ' ', CAST(ScoreG2 AS SIGNED)) FROM HK_tblRatingDetail ORDER BY EmpRowID"
            .SqlParaClear()
            Assert.Equal({"HKT1 80 45", "HKT2 0 45"}, .ReturnDataTable().Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        End With
    End Sub

    ' HKZ1 then HKZ2 on the current period: an advance sheet's bonus is all advanced and none is left for salary, a plain
    ' sheet's bonus all goes to salary; a sheet of another period is left as it was.
    <Fact>
    Public Sub BonusAdvanceThenSalary_SplitEachSheetsBonusOfThePeriod()
        Exec("DELETE FROM HK_tblBonusDetail") : Exec("DELETE FROM HK_tblBonus")
        Rows()
        Dim p = "'" & JS_PeriodID & "'"
        Exec("INSERT INTO HK_tblBonus (MRowID, DepartID, PeriodID1, PeriodID2, IsAdv) VALUES ('HKTA', 'HKD', " & p & ", " & p & ", 1), " &
             "('HKTB', 'HKD', " & p & ", " & p & ", 0), ('HKTC', 'HKD', '2000/01', '2000/01', 0)")
        Exec("INSERT INTO HK_tblBonusDetail (MRowID, EmpRowID, BonusAmt) VALUES ('HKTA', 'HKT1', 400), ('HKTB', 'HKT2', 1000), ('HKTC', 'HKT1', 50)")
        OnDialog(Of HK.HK_frmBonusAdv)(Sub(f) Session.Press(f, "btnPrint"), Sub() Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = "HKZ1"}))
        OnDialog(Of HK.HK_frmBonusCalc)(Sub(f) Session.Press(f, "btnPrint"), Sub() Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = "HKZ2"}))
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT CONCAT(MRowID, ' ', CAST(AdvanceBonus AS SIGNED), ' ', CAST(SalaryBonus AS SIGNED)) FROM HK_tblBonusDetail ORDER BY MRowID"
            .SqlParaClear()
            Assert.Equal({"HKTA 400 0", "HKTB 0 1000", "HKTC 0 0"}, .ReturnDataTable().Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        End With
    End Sub

    ' HKI4 on an empty list: a new indicator is added with its default rules (one changed from the code list), saved, and comes back on reopen.
    <Fact>
    Public Sub Index4_AddsTheFirstIndicatorSavesAndReopensIt()
        Exec("DELETE FROM HK_tblIndex4Val") : Exec("DELETE FROM HK_tblIndex4")
        Exec("INSERT IGNORE INTO HK_tblIndex3 (Index3ID, Index3Name1) VALUES ('HKT3', 'Cấp 3')")
        Dim screen = Session.Open("HKI4")
        Session.Press(screen, "btnAdd")
        For Each box In {("txtIndex4ID", "HKT9"), ("txtIndex4Name1", "Năng suất"), ("cmbIndex3ID", "HKT3"), ("cmbScoreRule", "T")}
            Session.Enter(screen, box.Item1, box.Item2)
        Next
        Session.Press(screen, "btnSave")
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        screen = Session.Open("HKI4")
        Assert.Equal("HKT9 Năng suất M T SUM N T", String.Join(" ", {"txtIndex4ID", "txtIndex4Name1", "cmbPeriodic", "cmbTrend", "cmbMultiRule", "cmbValueRule", "cmbScoreRule"}.Select(Function(n) Session.Find(Of Control)(screen, n).Text)))
    End Sub

    ' HKI4 found by one code from its find bar: the list loads although another indicator, left out, has values.
    <Fact>
    Public Sub Index4_FindsOneIndicatorWhileAnotherHasValues()
        Rows()
        Exec("DELETE FROM HK_tblIndex4Val") : Exec("INSERT INTO HK_tblIndex4Val (ValueID, ValueName1, Index4ID) VALUES ('HKTV', 'Đủ', 'HKT2')")
        Dim screen = Session.Open("HKI4")
        Dim bar = Session.Find(Of JS_FindBar)(screen, "JS_FindBar1")
        Dim cond = Session.Find(Of GridView)(bar, "dgvList")
        cond.SetRowCellValue(Enumerable.Range(0, cond.RowCount).Single(Function(i) CStr(cond.GetRowCellValue(i, "DataFind")) = "I4.Index4ID"), "DataValue", "HKT1")
        Session.Press(bar, "btnFind")
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        Assert.Equal({"HKT1"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) CStr(grid.GetRowCellValue(i, "Index4ID"))).ToArray())
    End Sub

    ' HKI1 on an empty list: undoing the first added row goes back to the empty state, with no row to edit or delete.
    <Fact>
    Public Sub Index1_UndoOfTheOnlyAddedRowLeavesTheListEmpty()
        Exec("DELETE FROM HK_tblIndex1")
        Dim screen = Session.Open("HKI1")
        Session.Press(screen, "btnAdd")
        Using Session.Answer(DialogResult.Yes)
            Session.Press(screen, "btnUndo")
        End Using
        Assert.Equal(0, CType(screen, JS_Form).iStatus)
    End Sub

    ' HKX1's class picker, add (F2) by a user who may run HKC: the class catalog opens.
    <Fact>
    Public Sub Collect_TheClassPickersAddOpensTheClassCatalog()
        Dim box = Session.Find(Of JS_Combo)(Session.Open("HKX1"), "cmbClassID")
        Dim opened As Form = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   opened = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                   If opened IsNot Nothing Then timer.Stop() : opened.DialogResult = DialogResult.Cancel
                               End Sub
        timer.Start()
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(box, {New KeyEventArgs(Keys.F2)})
        timer.Dispose()
        Assert.IsType(Of HK.HK_frmClass)(opened)
    End Sub

    ' HKX1: the staff of the period's goal sheets that carry the indicator come up, take their values and keep them on reopen.
    <Fact>
    Public Sub Collect_SavesEachStaffMembersValueOfTheIndicatorAndReopensIt()
        Rows()
        AddGoal("Thu thập", 50, 50, "HKT1", "HKT2")
        Dim open = Function()
                       Dim s = Session.Open("HKX1")
                       Session.Enter(s, "cmbClassID", "CL1") : Session.Enter(s, "cmbIndex4ID", "HKT1")
                       Session.Press(s, "btnAdd")
                       Return s
                   End Function
        Dim screen = open()
        Session.Press(screen, "btnEdit")
        For Each r As DataRow In Session.Find(Of HK.HK_clsCollect)(screen, "List").ListData.Rows
            r("ValueX") = If(CStr(r("ObjID")) = "HKT1", 7, 9)
        Next
        Session.Press(screen, "btnSave")
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        screen = open()
        Assert.Equal({"HKT1 7", "HKT2 9"}, Session.Find(Of HK.HK_clsCollect)(screen, "List").ListData.Rows.Cast(Of DataRow).Select(Function(r) r("ObjID") & " " & CInt(r("ValueX"))).OrderBy(Function(x) x).ToArray())
    End Sub

    ' The reports' prints: a rating of the period (HKT1 80 + 45), an advance sheet (HKT1 400 all advanced) and a plain one (HKT2 900 to
    ' salary); each report, printed from the menu, previews its template's rows.
    <Theory>
    <InlineData("HK21", "HKT1 Nhân viên 1 80 45 125")>
    <InlineData("HK51", "HKT1 Nhân viên 1 400 400")>
    <InlineData("HK52", "HKP 80 45 0")>
    <InlineData("HK53", "HKT2 Nhân viên 2 0 0 900 900 0")>
    <InlineData("HK58", "HKT2 Nhân viên 2 900 900 0")>
    Public Sub Report_PrintsThePeriodsRowsIntoThePreview(code As String, shown As String)
        Exec("DELETE FROM HK_tblRatingDetail") : Exec("DELETE FROM HK_tblRating") : Exec("DELETE FROM HK_tblBonusDetail") : Exec("DELETE FROM HK_tblBonus")
        Rows()
        Dim p = "'" & JS_PeriodID & "'"
        Exec("INSERT INTO HK_tblRating (MRowID, DepartID, Periodic, PeriodID, Date1, Date2) SELECT 'HKTR', 'HKD', 'M', PeriodID, Date1, Date2 FROM AD_tblPeriodList WHERE PeriodID = " & p)
        Exec("INSERT INTO HK_tblRatingDetail (MRowID, EmpRowID, ScoreG1, ScoreG2) VALUES ('HKTR', 'HKT1', 80, 45)")
        Exec("INSERT INTO HK_tblBonus (MRowID, DepartID, PeriodID1, PeriodID2, IsAdv) VALUES ('HKTA', 'HKD', " & p & ", " & p & ", 1), ('HKTB', 'HKD', " & p & ", " & p & ", 0)")
        Exec("INSERT INTO HK_tblBonusDetail (MRowID, EmpRowID, BonusAmt, AdvanceBonus, SalaryBonus) VALUES ('HKTA', 'HKT1', 400, 400, 0), ('HKTB', 'HKT2', 900, 0, 900)")
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnPrint")
        Assert.Contains(Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last()), Function(t) t.Contains(shown))
    End Sub

    ' A group goal on HKG2 (class CL2): both indicators at 50, the target group HKTD and the staff member HKT2.
    Private Shared Function AddGroupGoal() As Form
        Dim screen = Session.Open("HKG2")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMemo1", "Mục tiêu nhóm")
        Dim goal = Session.Find(Of HK.HK_clsGoal)(screen, "List")
        For Each id In {"HKT1", "HKT2"}
            With goal.Index4New() : .Item("Index4ID") = id : .Item("ScoreG4") = 50 : .Item("ValueG4") = 10 : End With
        Next
        goal.ObjNew().Item("ObjectID") = "HKTD"
        goal.EmpNew().Item("EmpRowID") = "HKT2"
        Session.Press(screen, "btnSave")
        Return screen
    End Function

    ' A result on HKR1 or HKR2 for the goal's object, picked as the user picks it, its goal's indicators taken from the tools (btnGoal);
    ' each reaches 8 and scores 40.
    Private Shared Function AddResult(code As String) As Form
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMemo1", "Kết quả kỳ")
        Dim box = Session.Find(Of JS_TextButton)(screen, "txtObjID")
        OnDialog(Of HK.HK_frmResultGet)(Sub(f) Session.Press(f, "btnPrint"), Sub() box.PerformClick(box.Properties.Buttons(0)))
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
        Session.Press(screen, "btnGoal")
        For Each r As DataRow In Session.Find(Of HK.HK_clsResult)(screen, "List").IndexData.Rows
            r("ValueR4") = 8 : r("ScoreR4") = 40
        Next
        Session.Press(screen, "btnSave")
        Return screen
    End Function

    ' A rating (HKP) or bonus (HKB) sheet of the department HKTD with HKT1's line.
    Private Shared Function AddSheet(code As String) As Form
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbBranchID", JS_BranchID) : Session.Enter(screen, "cmbDepartID", "HKTD") : Session.Enter(screen, "txtMemo1", "Phiếu in")
        Dim lines = CType(CallByName(Session.Find(Of Object)(screen, "List"), "DetailData", CallType.Get), DataTable)
        Dim line = lines.NewRow()
        JS_FixNull(line)
        line("EmpRowID") = "HKT1" : line("EmpID") = "HKT1" : line("EmpName") = "Nhân viên 1"
        lines.Rows.Add(line)
        Session.Press(screen, "btnSave")
        Return screen
    End Function

    ' The catalogs' boxes for a new row: code, name and the parent it hangs under (HKI2-HKI4 under HKT0's levels, HKAZ under CL1).
    Private Shared ReadOnly Catalogs As New Dictionary(Of String, String()) From {
        {"HKI1", {"HK_tblIndex1", "txtIndex1ID", "txtIndex1Name1"}},
        {"HKI2", {"HK_tblIndex2", "txtIndex2ID", "txtIndex2Name1", "cmbIndex1ID"}}, {"HKI3", {"HK_tblIndex3", "txtIndex3ID", "txtIndex3Name1", "cmbIndex2ID"}},
        {"HKI4", {"HK_tblIndex4", "txtIndex4ID", "txtIndex4Name1", "cmbIndex3ID"}}, {"HKAZ", {"HK_tblRankList", "txtRankID", "txtRankName", "cmbClassID"}}}

    ' Each Print a screen offers, on a row entered there (HKC's classes only the maker adds): the preview shows the sheet's header
    ' field (or the list's title) and the row; HKI4's value list (HKI4X) prints from its window over an indicator valued from a list.
    <Theory>
    <InlineData("HKG1", "Diễn giải: Mục tiêu in", "HKT1 Doanh số đ")>
    <InlineData("HKG2", "Tên nhóm: Nhóm", "HKT2 Chuyên cần ngày")>
    <InlineData("HKR1", "Họ tên: Nhân viên 1", "HKT1 Doanh số đ")>
    <InlineData("HKR2", "Tên đối tượng: Phòng thử", "HKT2 Chuyên cần ngày")>
    <InlineData("HKP", "Tên bộ phận: Phòng thử", "HKT1 Nhân viên 1")>
    <InlineData("HKB", "Tên bộ phận: Phòng thử", "HKT1 Nhân viên 1")>
    <InlineData("HKC", "PHÂN LỚP ĐỐI TƯỢNG", "CL2 Nhóm")>
    <InlineData("HKI1", "CHỈ TIÊU ĐÁNH GIÁ: CẤP 1", "HKTP Mục in")>
    <InlineData("HKI2", "CHỈ TIÊU ĐÁNH GIÁ: CẤP 2", "HKTP Mục in HKT0 Cấp 1")>
    <InlineData("HKI3", "CHỈ TIÊU ĐÁNH GIÁ: CẤP 3", "HKTP Mục in HKT0 Cấp 2")>
    <InlineData("HKI4", "CHỈ TIÊU ĐÁNH GIÁ: CẤP 4", "Cấp 1 Cấp 2 Cấp 3 HKTP Mục in")>
    <InlineData("HKAZ", "BẢNG XẾP LOẠI KẾT QUẢ ĐÁNH GIÁ", "CL1 Cá nhân HKTP Mục in")>
    <InlineData("HKI4X", "GIÁ TRỊ ĐÁNH GIÁ", "HKT1 Doanh số HKTP Mục in")>
    Public Sub Print_PreviewsTheRowEnteredOnItsScreen(code As String, head As String, line As String)
        Exec("DELETE FROM HK_tblResultIndex4") : Exec("DELETE FROM HK_tblResult") : Exec("DELETE FROM HK_tblRatingDetail") : Exec("DELETE FROM HK_tblRating")
        Exec("DELETE FROM HK_tblBonusDetail") : Exec("DELETE FROM HK_tblBonus") : Exec("DELETE FROM HK_tblIndex4Val WHERE ValueID = 'HKTP'")
        Rows()
        Exec("INSERT IGNORE INTO HK_tblIndex1 (Index1ID, Index1Name1) VALUES ('HKT0', 'Cấp 1')")
        Exec("INSERT IGNORE INTO HK_tblIndex2 (Index2ID, Index2Name1, Index1ID) VALUES ('HKT0', 'Cấp 2', 'HKT0')")
        Exec("INSERT IGNORE INTO HK_tblIndex3 (Index3ID, Index3Name1, Index2ID) VALUES ('HKT0', 'Cấp 3', 'HKT0')")
        Dim screen As Form
        Select Case code
            Case "HKG1" : screen = AddGoal("Mục tiêu in", 70, 30, "HKT1")
            Case "HKG2" : screen = AddGroupGoal()
            Case "HKR1" : AddGoal("Mục tiêu in", 70, 30, "HKT1") : screen = AddResult(code)
            Case "HKR2" : AddGroupGoal() : screen = AddResult(code)
            Case "HKP", "HKB" : screen = AddSheet(code)
            Case "HKC" : screen = Session.Open(code)
            Case "HKI4X"
                Exec("UPDATE HK_tblIndex4 SET ValueRule = 'L' WHERE Index4ID = 'HKT1'")
                screen = Session.Open("HKI4")
                Dim grid = Session.Find(Of GridView)(screen, "dgvList")
                grid.FocusedRowHandle = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "Index4ID")) = "HKT1")
                OnDialog(Of HK.HK_frmIndex4Val)(Sub(f)
                                                    Session.Press(f, "btnAdd")
                                                    Session.Enter(f, "txtValueID", "HKTP") : Session.Enter(f, "txtValueName1", "Mục in")
                                                    Session.Press(f, "btnSave")
                                                    Session.Press(f, "btnPrint")
                                                End Sub, Sub() Session.Press(screen, "btnValue"))
            Case Else
                Dim boxes = Catalogs(code)
                Exec("DELETE FROM " & boxes(0) & " WHERE " & boxes(1).Substring(3) & " = 'HKTP'")
                screen = Session.Open(code)
                Session.Press(screen, "btnAdd")
                Session.Enter(screen, boxes(1), "HKTP") : Session.Enter(screen, boxes(2), "Mục in")
                If boxes.Length > 3 Then Session.Enter(screen, boxes(3), If(code = "HKAZ", "CL1", "HKT0"))
                Session.Press(screen, "btnSave")
        End Select
        If code <> "HKI4X" Then
            Assert.Equal(1, CType(screen, JS_Form).iStatus)
            Session.Press(screen, "btnPrint")
        End If
        Dim shown = Session.Printed(Application.OpenForms.OfType(Of Welvotro.FR.FR_frmMaster).Last())
        Assert.Contains(shown, Function(t) t.Contains(head))
        Assert.Contains(shown, Function(t) t.Contains(line))
    End Sub
End Class
