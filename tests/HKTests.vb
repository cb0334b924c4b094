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

    ' Two indicators, two employees, the class CL1; no goals.
    Private Shared Sub Rows()
        Exec("DELETE FROM HK_tblGoalIndex4") : Exec("DELETE FROM HK_tblGoalEmp") : Exec("DELETE FROM HK_tblGoalObj") : Exec("DELETE FROM HK_tblGoal")
        Exec("INSERT IGNORE INTO HK_tblClassList (ClassID, ClassName1) VALUES ('CL1', 'Cá nhân')")
        Exec("INSERT IGNORE INTO HK_tblIndex4 (Index4ID, Index4Name1, UMName) VALUES ('HKT1', 'Doanh số', 'đ'), ('HKT2', 'Chuyên cần', 'ngày')")
        Exec("DELETE FROM HR_tblEmpList WHERE EmpRowID LIKE 'HKT%'")
        Exec("INSERT INTO HR_tblEmpList (EmpRowID, EmpID, EmpName, EnterDate) VALUES ('HKT1', 'HKT1', 'Nhân viên 1', '2025-01-01'), ('HKT2', 'HKT2', 'Nhân viên 2', '2025-01-01')")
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
    <Fact>
    Public Sub Goal_PrintsTheSavedSheetsIndicatorsIntoThePreview()
        Rows()
        Dim screen = AddGoal("In mục tiêu", 70, 30, "HKT1")
        Session.Press(screen, "btnPrint")
        Assert.Equal("HKG1", screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single().ParaFR.ReportID)
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT CONCAT(Memo1, ' ', Index4ID, ' ', CAST(ScoreG4 AS SIGNED), ' ', EmpCount) FROM `z" & JS_OutputName & "_HK_prtGoal` ORDER BY Index4ID"
            .SqlParaClear()
            Assert.Equal({"In mục tiêu HKT1 70 1", "In mục tiêu HKT2 30 1"}, .ReturnDataTable().Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        End With
    End Sub
End Class
