Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.YP

' YP, the production lines' daily reports and wages: the settings per user, the wage rate sheets, the production capacity and
' the yarn line's daily report, on a department, machine category, model, machine, line and worker put in as rows.
<Collection("Program")>
Public Class YPTests
    Private Shared Sub Exec(sql As String)
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            .ExecNonTrans()
        End With
    End Sub

    Private Shared Function Value(sql As String) As Object
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Dim t = .ReturnDataTable()
            Return If(t.Rows.Count = 0, Nothing, t.Rows(0)(0))
        End With
    End Function

    ''' <summary>Department YPD1; capacity category YPCAT, model YPMOD, machine YPMAC1 of YPD1 on line YPL1; worker YPE1.</summary>
    Private Shared Sub Plant()
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment) VALUES ('YPD1', 'Xưởng sợi thử', 1)")
        Exec("INSERT IGNORE INTO EM_tblCategory (MacCateID, MacCateName1, IsCap) VALUES ('YPCAT', 'Máy kéo sợi thử', 1)")
        Exec("INSERT IGNORE INTO EM_tblModel (ModelID, ModelName1, MacCateID) VALUES ('YPMOD', 'Kiểu máy sợi thử', 'YPCAT')")
        Exec("INSERT IGNORE INTO EM_tblProdLine (ProdLineID, ProdLineName1) VALUES ('YPL1', 'Dây chuyền thử')")
        Exec("INSERT IGNORE INTO EM_tblMachine (MachineID, MachineName1, ModelID, ProdLineID, DepartID) VALUES ('YPMAC1', 'Máy sợi 1', 'YPMOD', 'YPL1', 'YPD1')")
        Exec("INSERT IGNORE INTO HR_tblEmpList (EmpRowID, EmpID, EmpName) VALUES ('YPER1', 'YPE1', 'Công nhân thử')")
        Exec("INSERT IGNORE INTO CL_tblItemUM (UMID, UMName1) VALUES ('YKG', 'Kg thử')")
        JS_dtDepart = Nothing : JS_dtUnit = Nothing
    End Sub

    Private Shared Sub Click(view As Object)
        view.GetType().GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public,
                                 Nothing, {GetType(EventArgs)}, Nothing)?.Invoke(view, {EventArgs.Empty})
    End Sub

    ' YPZS: the user's own settings are saved and read back; the lock date set for the user stays.
    <Fact>
    Public Sub Setup_SavesTheUsersSettings()
        Exec("DELETE FROM YP_tblSetup WHERE UserID = 'ADMIN'")
        Exec("INSERT INTO YP_tblSetup (UserID, LockedDate) VALUES ('ADMIN', '2001-02-03')")
        Dim screen = Session.Open("YPZS")
        Session.Press(screen, "btnEdit")
        Session.Enter(screen, "txtDepartID", "YPD1;YPD2")
        Session.Press(screen, "btnSave")
        Dim setup As New YP_clsSetup With {.UserID = "ADMIN"}
        setup.DataGet()
        Assert.Equal("YPD1;YPD2", setup.DepartID)
        Assert.Equal(#2/3/2001#, setup.LockedDate)
        Exec("DELETE FROM YP_tblSetup WHERE UserID = 'ADMIN'")
    End Sub

    ' YPYR: a wage rate sheet with a worker's rate is saved with its line and listed on reopening; the grid's blank last row
    ' isn't kept.
    <Fact>
    Public Sub WageRate_SavesTheSheetAndItsLines()
        Plant()
        Exec("DELETE d, w FROM YP_tblWageRate w LEFT JOIN YP_tblWageRateDetail d ON d.MRowID = w.MRowID WHERE w.Memo1 = 'YPT rate'")
        Dim screen = Session.Open("YPYR")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkDepartID", "YPD1")
        Session.Enter(screen, "txtMemo1", "YPT rate")
        Dim detail = Session.Find(Of GridView)(screen, "dgvDetail")
        Click(detail)
        detail.SetRowCellValue(0, "EmpID", "YPE1")
        detail.SetRowCellValue(0, "EmpRowID", "YPER1")
        detail.SetRowCellValue(0, "KindID", "P1")
        detail.SetRowCellValue(0, "EmpRate", 1.25D)
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal(1, CInt(CType(screen, JS_Form).iStatus))
        Assert.Equal(1L, CLng(Value("SELECT COUNT(*) FROM YP_tblWageRate w JOIN YP_tblWageRateDetail d ON d.MRowID = w.MRowID " &
                                     "WHERE w.Memo1 = 'YPT rate' AND w.TransID = 'YPY' AND d.EmpRowID = 'YPER1' AND d.EmpRate = 1.25")))
        Dim list = Session.Find(Of GridView)(Session.Open("YPYR"), "dgvList")
        Assert.Contains("YPD1", Enumerable.Range(0, list.RowCount).Select(Function(i) CStr(list.GetRowCellValue(i, "DepartID"))))
    End Sub

    ' YPMR and YPSR: the membrane line's and the cutting line's wage rate sheets open side by side.
    <Fact>
    Public Sub WageRate_TheCuttingLinesOpensBesideTheMembraneLines()
        Dim main = Session.Open("YPMR").MdiParent
        JS_dtAllow = Nothing
        Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = "YPSR"})
        Application.DoEvents()
        Assert.Equal(2, main.MdiChildren.OfType(Of YP_frmWageRate)().Count())
    End Sub

    ' YPMR and YPMP: a new wage rate or wage price sheet undone on an empty list leaves no sheet to edit.
    <Fact>
    Public Sub WageSheets_AddUndoneOnAnEmptyListLeavesNothingToEdit()
        Exec("DELETE d, w FROM YP_tblWageRate w LEFT JOIN YP_tblWageRateDetail d ON d.MRowID = w.MRowID WHERE w.TransID = 'YPM'")
        Exec("DELETE i, p FROM YP_tblWagePrice p LEFT JOIN YP_tblWagePriceItem i ON i.MRowID = p.MRowID WHERE p.TransID = 'YPM'")
        For Each code In {"YPMR", "YPMP"}
            Dim screen = Session.Open(code)
            Session.Press(screen, "btnAdd")
            Using Session.Answer(DialogResult.Yes)
                Session.Press(screen, "btnUndo")
            End Using
            Assert.False(Session.Find(Of Button)(screen, "btnEdit").Enabled, code)
        Next
    End Sub

    ' YPZC: each capacity category is a row; its daily quantity is saved and shown on reopening. A row whose two units are the
    ' same with two different quantities is refused, and nothing is saved.
    <Fact>
    Public Sub Capacity_SavesTheDailyQuantityAndRefusesUnequalSameUnits()
        Plant()
        Exec("DELETE FROM YP_tblCapacity WHERE TransID = 'YPZ'")
        Dim screen = Session.Open("YPZC")
        Dim grid = Session.Find(Of GridView)(screen, "dgbList")
        Dim row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "CodeID")) = "YPCAT")
        Session.Press(screen, "btnEdit")
        grid.SetRowCellValue(row, "UMID1", "YKG")
        grid.SetRowCellValue(row, "DailyQty1", 500D)
        grid.SetRowCellValue(row, "UMID2", "YKG")
        grid.SetRowCellValue(row, "DailyQty2", 400D)
        Session.Press(screen, "btnSave")
        Assert.Equal(0L, CLng(Value("SELECT COUNT(*) FROM YP_tblCapacity WHERE TransID = 'YPZ'")))
        grid.SetRowCellValue(row, "UMID2", "")
        grid.SetRowCellValue(row, "DailyQty2", 0D)
        Session.Press(screen, "btnSave")
        Assert.Equal(500D, CDec(Value("SELECT DailyQty1 FROM YP_tblCapacity WHERE TransID = 'YPZ' AND CodeID = 'YPCAT'")))
        grid = Session.Find(Of GridView)(Session.Open("YPZC"), "dgbList")
        row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "CodeID")) = "YPCAT")
        Assert.Equal(500D, CDec(grid.GetRowCellValue(row, "DailyQty1")))
    End Sub

    ''' <summary>Opens YPYW on YPD1, YPCAT, today's day shift, and reads the report: one line a machine.</summary>
    Private Shared Function YarnReport() As Form
        Dim screen = Session.Open("YPYW")
        Session.Enter(screen, "slkDepartID", "YPD1")
        Session.Enter(screen, "slkMacCateID", "YPCAT")
        Session.Enter(screen, "optShift", "1N1")
        Session.Press(Session.Find(Of Control)(screen, "JS_PrintBar1"), "btnPrint")
        Return screen
    End Function

    ' YPYW: the yarn report lists the category's machine; its quantity, machine settings and a worker are saved, and the
    ' report read again shows them. A quantity with no machine speed is refused.
    <Fact>
    Public Sub DailyWorkYarn_SavesTheMachineLineAndItsWorker()
        Plant()
        Exec("DELETE w, e FROM YP_tblDailyList d LEFT JOIN YP_tblDailyWork w ON w.MRowID = d.MRowID LEFT JOIN YP_tblDailyEmp e ON e.MRowID = d.MRowID WHERE d.DepartID = 'YPD1'")
        Dim screen = YarnReport()
        Dim items = Session.Find(Of GridView)(screen, "dgbItem")
        Assert.Equal("YPMAC1", items.GetRowCellValue(0, "MachineID"))
        Session.Press(screen, "btnEdit")
        For Each f In {"QtyUM1IV", "DenierWrk", "SpeedRoll", "YarnThrd", "HourRun"}
            items.SetRowCellValue(0, f, 120D)
        Next
        Dim emps = Session.Find(Of GridView)(screen, "dgvEmp")
        Click(emps)
        emps.SetRowCellValue(0, "ProdLineID", "YPL1")
        emps.SetRowCellValue(0, "EmpID", "YPE1")
        emps.SetRowCellValue(0, "EmpRowID", "YPER1")
        emps.SetRowCellValue(0, "KindID", "P1")
        Session.Press(screen, "btnSave")
        Assert.Equal(0L, CLng(Value("SELECT COUNT(*) FROM YP_tblDailyWork w JOIN YP_tblDailyList d ON d.MRowID = w.MRowID WHERE d.DepartID = 'YPD1'")))
        items.SetRowCellValue(0, "SpeedMac", 35D)
        Session.Press(screen, "btnSave")
        Assert.Equal(120D, CDec(Value("SELECT w.QtyUM1IV FROM YP_tblDailyWork w JOIN YP_tblDailyList d ON d.MRowID = w.MRowID " &
                                      "WHERE d.DepartID = 'YPD1' AND d.TransID = 'YPY' AND d.ShiftCode = '1N' AND w.ShiftSub = '1N1' AND w.MachineID = 'YPMAC1'")))
        screen = YarnReport()
        items = Session.Find(Of GridView)(screen, "dgbItem")
        Assert.Equal({120D, 35D}, {"QtyUM1IV", "SpeedMac"}.Select(Function(f) CDec(items.GetRowCellValue(0, f))))
        Assert.Equal("YPE1", Session.Find(Of GridView)(screen, "dgvEmp").GetRowCellValue(0, "EmpID"))
    End Sub

    ' YPSW: the cutting report's "IV" button takes each machine line's scale quantities as the line's quantities.
    <Fact>
    Public Sub DailyWorkSplit_TakesTheScaleQuantities()
        Plant()
        Dim screen = Session.Open("YPSW")
        Session.Enter(screen, "slkDepartID", "YPD1")
        Session.Enter(screen, "slkMacCateID", "YPCAT")
        Session.Enter(screen, "optShift", "1N1")
        Session.Press(Session.Find(Of Control)(screen, "JS_PrintBar1"), "btnPrint")
        Session.Press(screen, "btnEdit")
        Dim items = Session.Find(Of GridView)(screen, "dgbItem")
        items.FocusedRowHandle = 0
        items.GetDataRow(0)("QtyUM1SS") = 45D
        Dim tabs = Session.Find(Of Control)(screen, "tabGrid")
        tabs.Parent.Controls.OfType(Of FlowLayoutPanel).SelectMany(Function(p) p.Controls.OfType(Of Button)).
            Single(Function(b) CStr(CType(b.Tag, DevExpress.XtraEditors.Controls.EditorButton).Tag) = "IV").PerformClick()
        Assert.Equal(45D, CDec(items.GetRowCellValue(0, "QtyUM1IV")))
    End Sub

    ' YPY9: the wage run prices each machine line with the price of its machine before its model's, and shares the amount among
    ' the report's workers by their hours; run again for the same period, it replaces its results.
    <Fact>
    Public Sub WageCalc_PricesTheMachineLineAndSharesItByHours()
        Plant()
        Exec("DELETE w, e FROM YP_tblDailyList d LEFT JOIN YP_tblDailyWork w ON w.MRowID = d.MRowID LEFT JOIN YP_tblDailyEmp e ON e.MRowID = d.MRowID WHERE d.TransID = 'YPY'")
        Exec("DELETE FROM YP_tblDailyList WHERE TransID = 'YPY'")
        Exec("DELETE i, p FROM YP_tblWagePrice p LEFT JOIN YP_tblWagePriceItem i ON i.MRowID = p.MRowID WHERE p.TransID = 'YPY'")
        Exec("DELETE FROM YP_tblWageCalc WHERE TransID = 'YPY'")
        Exec("INSERT INTO YP_tblDailyList (MRowID, TransID, DepartID, MacCateID, WorkDate, ShiftCode) VALUES ('YPT9', 'YPY', 'YPD1', 'YPCAT', CURDATE(), '1N')")
        Exec("INSERT INTO YP_tblDailyWork (RowID, MRowID, ShiftSub, MachineID, QtyUM1IV, AdjQty1, SalaQty1) VALUES ('YPT9W', 'YPT9', '1N1', 'YPMAC1', 90, 10, 100)")
        Exec("INSERT INTO HR_tblEmpList (EmpRowID, EmpID, EmpName) VALUES ('YPER2', 'YPE2', 'Công nhân thử 2') ON DUPLICATE KEY UPDATE EmpID = 'YPE2'")
        Exec("INSERT INTO YP_tblDailyEmp (RowID, MRowID, ShiftSub, EmpRowID, SalaHour) VALUES ('YPT9E1', 'YPT9', '1N1', 'YPER1', 6), ('YPT9E2', 'YPT9', '1N1', 'YPER2', 2)")
        Exec("INSERT INTO YP_tblWagePrice (MRowID, TransID, ApplyDate) VALUES ('YPT9P', 'YPY', DATE_SUB(CURDATE(), INTERVAL 1 DAY))")
        Exec("INSERT INTO YP_tblWagePriceItem (RowID, MRowID, ModelID, PriceStd) VALUES ('YPT9P1', 'YPT9P', 'YPMOD', 1)")
        Exec("INSERT INTO YP_tblWagePriceItem (RowID, MRowID, MachineID, PriceStd) VALUES ('YPT9P2', 'YPT9P', 'YPMAC1', 2)")
        WageRun("YPY9")
        WageRun("YPY9")
        Assert.Equal(150D, CDec(Value("SELECT SUM(SalaAmt) FROM YP_tblWageCalc WHERE TransID = 'YPY' AND EmpRowID = 'YPER1'")))
        Assert.Equal(50D, CDec(Value("SELECT SUM(SalaAmt) FROM YP_tblWageCalc WHERE TransID = 'YPY' AND EmpRowID = 'YPER2'")))
    End Sub

    ''' <summary>Runs the wage calculation of a line's menu code for the period it offers, as its Print button does.</summary>
    Private Shared Sub WageRun(code As String)
        WhileShown(Of YP_frmMaster_Calc)(Sub() Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = code}),
                                         Sub(f) Session.Press(Session.Find(Of Control)(f, "JS_PrintBar1"), "btnPrint"))
    End Sub

    ' YPWW, YPW9, YPW32, YPW31: the weaving line keeps its workers on the machine line and its quantity from the report and the
    ' scale (a roll weighed on the line, SS_frmScaleWeave, the weight typed while the scale is paused); the line takes the scheduled
    ' order line's item and its units (kg), which a save keeps; the wage run pays the line's two workers equally, the period's report
    ' shows the report's and weighed quantity, and the day's report lists the line's weavers.
    <Fact>
    Public Sub WeavingLine_PaysTheLinesWorkersAndReportsTheWeighedQuantity()
        Orders()
        Exec("INSERT INTO HR_tblEmpList (EmpRowID, EmpID, EmpName) VALUES ('YPER2', 'YPE2', 'Công nhân thử 2') ON DUPLICATE KEY UPDATE EmpID = 'YPE2'")
        Exec("INSERT IGNORE INTO HR_tblEmpJob (RowID, EmpRowID, DepartID, Date1) VALUES ('YPTJ1', 'YPER1', 'YPD1', '2020-01-01'), ('YPTJ2', 'YPER2', 'YPD1', '2020-01-01')")
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID1, UMID2, UMID3) VALUES ('YPROLL', 'Cuộn dệt thử', 'KG', 'KG', 'YKG')")
        Exec("INSERT IGNORE INTO MM_tblOrder (MRowID, OrderID, OrderDate, TransID) VALUES ('YPTMOW', 'YPMOW', CURDATE(), 'MO')")
        Exec("INSERT IGNORE INTO MM_tblOrderF (RowID, MRowID, FItemID, QtyUM1) VALUES ('YPTMOFW', 'YPTMOW', 'YPROLL', 3000)")
        Schedule("YPW", "YPTMOFW")
        JS_dtEmp2 = Nothing
        Exec("DELETE w FROM YP_tblDailyList d JOIN YP_tblDailyWork w ON w.MRowID = d.MRowID WHERE d.TransID = 'YPW'")
        Exec("DELETE FROM YP_tblWageCalc WHERE TransID = 'YPW'")
        Exec("DELETE i, p FROM YP_tblWagePrice p LEFT JOIN YP_tblWagePriceItem i ON i.MRowID = p.MRowID WHERE p.TransID = 'YPW'")
        Exec("INSERT INTO YP_tblWagePrice (MRowID, TransID, ApplyDate) VALUES ('YPTWP', 'YPW', DATE_SUB(CURDATE(), INTERVAL 1 DAY))")
        Exec("INSERT INTO YP_tblWagePriceItem (RowID, MRowID, ModelID, PriceStd) VALUES ('YPTWP1', 'YPTWP', 'YPMOD', 25)")
        Dim screen = Session.Open("YPWW")
        Session.Enter(screen, "slkDepartID", "YPD1")
        Session.Enter(screen, "slkMacCateID", "YPCAT")
        Session.Enter(screen, "optShift", "1N1")
        Dim bar = Session.Find(Of Control)(screen, "JS_PrintBar1")
        Session.Press(bar, "btnPrint")
        Session.Press(screen, "btnEdit")
        Dim items = Session.Find(Of GridView)(screen, "dgbItem")
        items.SetRowCellValue(0, "QtyUM1SS", 2210D)
        items.SetRowCellValue(0, "AdjQty1", 35D)
        items.SetRowCellValue(0, "Emp1ID", "YPE1")
        items.SetRowCellValue(0, "Emp2ID", "YPE2")
        Session.Press(screen, "btnSave")
        Session.Press(bar, "btnPrint")
        Call New Welvotro.SS.SS_clsSetup With {.UserID = JS_LoginID, .PortName = "", .IsPause2 = True}.DataSave()
        items = Session.Find(Of GridView)(screen, "dgbItem")
        WhileShown(Of Welvotro.SS.SS_frmScaleWeave)(
            Sub() GetType(GridView).GetMethod("OnRowCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
                      Invoke(items, {0, items.Columns("QtyUM1EB"), MouseButtons.Left, 2, Point.Empty}),
            Sub(f)
                Session.Enter(f, "nudKgGross", 41D)
                Session.Enter(f, "nudKgPack2", 1D)
                Session.Enter(f, "nudQtyUM3", 40D)
                Session.Press(f, "btnSave")
            End Sub)
        Assert.Equal({"2285", "YPTMOFW"}, {"w.SalaQty1", "w.MOfRowID"}.Select(Function(c) String.Format("{0:0.##}", Value("SELECT " & c & " FROM YP_tblDailyWork w JOIN YP_tblDailyList d ON d.MRowID = w.MRowID WHERE d.TransID = 'YPW' AND d.DepartID = 'YPD1'"))))
        WageRun("YPW9")
        Assert.Equal({28562.5D, 28562.5D}, {"YPER1", "YPER2"}.Select(Function(e) CDec(Value("SELECT SUM(SalaAmt) FROM YP_tblWageCalc WHERE TransID = 'YPW' AND EmpRowID = '" & e & "'"))))
        For Each code In {"YPW32", "YPW31"}
            screen = Session.Open(code)
            Session.Press(Session.Find(Of Control)(screen, "JS_PrintBar1"), "btnGrid")
            Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
            Dim row = Enumerable.Range(0, grid.RowCount).Select(Function(i) grid.GetDataRow(i)).Single(Function(r) CStr(r("DepartID")) = "YPD1")
            Assert.Equal({2250D, 2285D}, {CDec(row("QtyUM1IV")), CDec(row("SalaQty1"))})
            If code = "YPW31" Then Assert.Equal({"YPE1", "YPE2"}, row.GetChildRows("Material").Select(Function(r) CStr(r("EmpID"))).OrderBy(Function(x) x))
        Next
    End Sub

    ' YPWW: a roll weighed on a machine line that the report loaded but nobody saved yet writes that line with its item and order
    ' line; the report read again shows the weight on it.
    <Fact>
    Public Sub WeavingLine_KeepsAWeighingOnALineNotSavedYet()
        Orders()
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID1, UMID2, UMID3) VALUES ('YPROLL', 'Cuộn dệt thử', 'KG', 'KG', 'YKG')")
        Exec("INSERT IGNORE INTO MM_tblOrder (MRowID, OrderID, OrderDate, TransID) VALUES ('YPTMOW', 'YPMOW', CURDATE(), 'MO')")
        Exec("INSERT IGNORE INTO MM_tblOrderF (RowID, MRowID, FItemID, QtyUM1) VALUES ('YPTMOFW', 'YPTMOW', 'YPROLL', 3000)")
        Schedule("YPW", "YPTMOFW")
        Exec("DELETE w FROM YP_tblDailyList d JOIN YP_tblDailyWork w ON w.MRowID = d.MRowID WHERE d.TransID = 'YPW'")
        Call New Welvotro.SS.SS_clsSetup With {.UserID = JS_LoginID, .PortName = "", .IsPause2 = True}.DataSave()
        Dim screen = Session.Open("YPWW")
        Session.Enter(screen, "slkDepartID", "YPD1")
        Session.Enter(screen, "slkMacCateID", "YPCAT")
        Session.Enter(screen, "optShift", "1N1")
        Dim bar = Session.Find(Of Control)(screen, "JS_PrintBar1")
        Session.Press(bar, "btnPrint")
        Dim items = Session.Find(Of GridView)(screen, "dgbItem")
        Dim row = Enumerable.Range(0, items.RowCount).Single(Function(i) CStr(items.GetRowCellValue(i, "MachineID")) = "YPMAC1")
        WhileShown(Of Welvotro.SS.SS_frmScaleWeave)(
            Sub() GetType(GridView).GetMethod("OnRowCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
                      Invoke(items, {row, items.Columns("QtyUM1EB"), MouseButtons.Left, 2, Point.Empty}),
            Sub(f)
                Session.Enter(f, "nudKgGross", 21.3D)
                Session.Enter(f, "nudKgPack2", 0.3D)
                Session.Enter(f, "nudQtyUM3", 21D)
                Session.Press(f, "btnSave")
            End Sub)
        Session.Press(bar, "btnPrint")
        items = Session.Find(Of GridView)(screen, "dgbItem")
        row = Enumerable.Range(0, items.RowCount).Single(Function(i) CStr(items.GetRowCellValue(i, "MachineID")) = "YPMAC1")
        Assert.Equal({"YPROLL", "YPTMOFW", "21"}, {"ViewI3ID", "MOfRowID", "QtyUM1EB"}.Select(Function(c) String.Format("{0:0.##}", items.GetRowCellValue(row, c))))
        screen.Close()
    End Sub

    ' YPR31: a daily report with two of the department's three machines picked in its machine picker shows those two only.
    <Fact>
    Public Sub DailyReport_ShowsTheMachinesPicked()
        Plant()
        Exec("INSERT IGNORE INTO EM_tblMachine (MachineID, MachineName1, ModelID, ProdLineID, DepartID) VALUES ('YPMAC2', 'Máy sợi 2', 'YPMOD', 'YPL1', 'YPD1'), ('YPMAC3', 'Máy sợi 3', 'YPMOD', 'YPL1', 'YPD1')")
        Exec("UPDATE EM_tblMachine SET MacCateID = 'YPCAT' WHERE MachineID LIKE 'YPMAC_'")
        Exec("INSERT IGNORE INTO YP_tblDailyList (MRowID, TransID, DepartID, MacCateID, WorkDate, ShiftCode) VALUES ('YPTPK', 'YPR', 'YPD1', 'YPCAT', CURDATE(), '1N')")
        Exec("INSERT IGNORE INTO YP_tblDailyWork (RowID, MRowID, ShiftSub, MachineID, QtyUM1IV) VALUES ('YPTPK1', 'YPTPK', '1N1', 'YPMAC1', 10), ('YPTPK2', 'YPTPK', '1N1', 'YPMAC2', 20), ('YPTPK3', 'YPTPK', '1N1', 'YPMAC3', 30)")
        Dim screen = Session.Open("YPR31")
        Dim box = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(Session.Find(Of Control)(screen, "AP_MacListed1"), "txtID")
        WhileShown(Of Welvotro.AP.AP_frmPrintList)(Sub() box.PerformClick(box.Properties.Buttons(0)),
                                                   Sub(f)
                                                       Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                                                       Dim list = Session.Find(Of JS_GridView)(f, "dgvList")
                                                       For i = 0 To list.RowCount - 1
                                                           If {"YPMAC1", "YPMAC3"}.Contains(CStr(list.GetRowCellValue(i, "PrintID"))) Then list.CheckSelection.SelectRow(i, True)
                                                       Next
                                                       Session.Press(f, "btnSave")
                                                   End Sub)
        Assert.Equal("<Listed>", box.Text)
        Session.Press(Session.Find(Of Control)(screen, "JS_PrintBar1"), "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Assert.Equal({"YPMAC1", "YPMAC3"}, Enumerable.Range(0, grid.RowCount).Where(Function(i) CStr(grid.GetRowCellValue(i, "DepartID")) = "YPD1").
                         Select(Function(i) CStr(grid.GetRowCellValue(i, "MachineID"))).OrderBy(Function(m) m))
    End Sub

    ' YPY34: the wage rate report shows each worker's rate on the latest sheet of the department dated on or before its date.
    <Fact>
    Public Sub RateReport_ShowsTheRateInForce()
        Plant()
        Exec("DELETE d, w FROM YP_tblWageRate w LEFT JOIN YP_tblWageRateDetail d ON d.MRowID = w.MRowID WHERE w.DepartID = 'YPD1'")
        Exec("INSERT INTO YP_tblWageRate (MRowID, TransID, DepartID, ApplyDate) VALUES ('YPT34A', 'YPY', 'YPD1', DATE_SUB(CURDATE(), INTERVAL 60 DAY)), " &
             "('YPT34B', 'YPY', 'YPD1', DATE_SUB(CURDATE(), INTERVAL 40 DAY)), ('YPT34C', 'YPY', 'YPD1', DATE_ADD(CURDATE(), INTERVAL 400 DAY))")
        Exec("INSERT INTO YP_tblWageRateDetail (RowID, MRowID, EmpRowID, EmpRate) VALUES ('YPT34A1', 'YPT34A', 'YPER1', 1.1), ('YPT34B1', 'YPT34B', 'YPER1', 1.3), ('YPT34C1', 'YPT34C', 'YPER1', 1.7)")
        Dim screen = Session.Open("YPY34")
        Session.Press(Session.Find(Of Control)(screen, "JS_PrintBar1"), "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Dim rates = Enumerable.Range(0, grid.RowCount).Where(Function(i) CStr(grid.GetRowCellValue(i, "EmpID")) = "YPE1").Select(Function(i) CDec(grid.GetRowCellValue(i, "EmpRate"))).ToList()
        Assert.Equal({1.3D}, rates)
    End Sub
    ''' <summary>Production order YPMO1 (open) with one line of item YPITEM, 1000 to make; no plan holds a line of machine YPMAC1.</summary>
    Private Shared Sub Orders()
        Plant()
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID1, iItem) VALUES ('YPITEM', 'Sợi thử', 'YKG', 7)")
        Exec("INSERT IGNORE INTO MM_tblOrder (MRowID, OrderID, OrderDate, TransID) VALUES ('YPTMO', 'YPMO1', CURDATE(), 'MO')")
        Exec("INSERT IGNORE INTO MM_tblOrderF (RowID, MRowID, FItemID, QtyUM1, QtyUM2) VALUES ('YPTMOF1', 'YPTMO', 'YPITEM', 1000, 2000)")
        Exec("DELETE FROM YP_tblDailySche WHERE MachineID = 'YPMAC1'")
    End Sub

    ''' <summary>Puts order line mofRowID on machine YPMAC1 in line transID's schedule of today's day shift (YPD1, YPCAT).</summary>
    Private Shared Sub Schedule(transID As String, mofRowID As String)
        Exec("INSERT IGNORE INTO YP_tblDailyList (MRowID, TransID, DepartID, MacCateID, WorkDate, ShiftCode) VALUES ('YPTS" & transID & "', '" & transID & "', 'YPD1', 'YPCAT', CURDATE(), '1N')")
        Exec("INSERT INTO YP_tblDailySche (RowID, MRowID, MachineID, MOfRowID, Time1, Time2, QtyUM1) SELECT 'YPTS" & transID & "', d.MRowID, 'YPMAC1', '" & mofRowID & "', NOW(), NOW(), 100 " &
             "FROM YP_tblDailyList d WHERE d.TransID = '" & transID & "' AND d.DepartID = 'YPD1' AND d.MacCateID = 'YPCAT' AND d.WorkDate = CURDATE() AND d.ShiftCode = '1N'")
    End Sub

    ' YPCW, YPC41: the coating report's new line of a scheduled machine takes the schedule's order line; the day's quantity on it
    ' clears that line of what the coating line owes, and the order's other line stays owed.
    <Fact>
    Public Sub DailyWorkCoated_ClearsTheScheduledOrderLine()
        Orders()
        Exec("INSERT IGNORE INTO MM_tblOrder (MRowID, OrderID, OrderDate, TransID) VALUES ('YPTMO3', 'YPMO3', CURDATE(), 'MO')")
        Exec("INSERT IGNORE INTO MM_tblOrderF (RowID, MRowID, FItemID, QtyUM1) VALUES ('YPTMOF3', 'YPTMO3', 'YPITEM', 500), ('YPTMOF4', 'YPTMO3', 'YPITEM', 400)")
        Exec("DELETE w FROM YP_tblDailyList d JOIN YP_tblDailyWork w ON w.MRowID = d.MRowID WHERE d.TransID = 'YPC' AND d.DepartID = 'YPD1' AND d.ShiftCode = '1N'")
        Schedule("YPC", "YPTMOF3")
        Dim screen = Session.Open("YPCW")
        Session.Enter(screen, "slkDepartID", "YPD1")
        Session.Enter(screen, "slkMacCateID", "YPCAT")
        Session.Enter(screen, "optShift", "1N1")
        Session.Press(Session.Find(Of Control)(screen, "JS_PrintBar1"), "btnPrint")
        Session.Press(screen, "btnEdit")
        Session.Find(Of GridView)(screen, "dgbItem").SetRowCellValue(0, "QtyUM1IV", 500D)
        Click(Session.Find(Of GridView)(screen, "dgvEmp"))
        Session.Press(screen, "btnSave")
        screen = Session.Open("YPC41")
        Session.Press(Session.Find(Of Control)(screen, "JS_PrintBar1"), "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Assert.Equal({"400 400"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) grid.GetDataRow(i)).Where(Function(r) CStr(r("OrderID")) = "YPMO3").
                         Select(Function(r) CDec(r("QtyOrder")).ToString("0") & " " & CDec(r("QtyOwed")).ToString("0")))
    End Sub

    ''' <summary>Runs a press that opens a modal window of type T, and works that window while it is shown.</summary>
    Private Shared Sub WhileShown(Of T As Form)(press As Action, work As Action(Of T))
        Dim failed As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Modal)
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                   End Try
                                   If f.Visible Then f.Close()
                               End Sub
        timer.Start()
        press()
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    ''' <summary>Opens the Tools flyout of the screen's detail tabs, as its header button does.</summary>
    Private Shared Sub Tools(screen As Form)
        Dim tabs = Session.Find(Of Control)(screen, "tabDetail")
        tabs.Parent.Controls.OfType(Of FlowLayoutPanel).SelectMany(Function(p) p.Controls.OfType(Of Button)).
            First(Function(b) CStr(CType(b.Tag, DevExpress.XtraEditors.Controls.EditorButton).Tag) = "Tool").PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Picks the row of code id in a picker's list and accepts it.</summary>
    Private Shared Sub Pick(f As Welvotro.AP.AP_frmPrintList, id As String)
        Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
        Dim list = Session.Find(Of JS_GridView)(f, "dgvList")
        Dim row = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "PrintID")) = id)
        If list.IsCustomSelection Then list.CheckSelection.SelectRow(row, True) Else list.FocusedRowHandle = row
        Session.Press(f, "btnSave")
    End Sub

    ' YPYO, YPY37: on the other work sheet, the first worker put on a line brings the worker's row key and name; saved, the
    ' wages-by-worker report filtered on that worker lists the line with the worker.
    <Fact>
    Public Sub ItemSheet1_TheLinesWorkerBringsTheNameAndReachesTheReport()
        Plant()
        Exec("INSERT IGNORE INTO HR_tblEmpJob (RowID, EmpRowID, DepartID, Date1) VALUES ('YPTJ1', 'YPER1', 'YPD1', '2020-01-01')")
        JS_dtEmp2 = Nothing
        Dim screen = Session.Open("YPYO")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkDepartID", "YPD1")
        Session.Enter(screen, "optShift", "1N1")
        Dim lines = Session.Find(Of GridView)(screen, "dgbDetail")
        Click(lines)
        lines.SetRowCellValue(0, "Emp01ID", "YPE1")
        Assert.Equal({"YPER1", "Công nhân thử"}, {CStr(lines.GetRowCellValue(0, "EmpRow01ID")), CStr(lines.GetRowCellValue(0, "EmpName"))})
        lines.SetRowCellValue(0, "SalaUMID", "YKG")
        lines.SetRowCellValue(0, "SalaQty", 37D)
        Session.Enter(screen, "txtMemo1", "YPT sheet O")
        Session.Press(screen, "btnSave")
        screen = Session.Open("YPY37")
        Session.Find(Of Welvotro.AP.AP_ucPrintListed)(screen, "AP_EmpList1").Text = "YPE1"
        Session.Press(Session.Find(Of Control)(screen, "JS_PrintBar1"), "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Assert.Contains("YPE1 37", Enumerable.Range(0, grid.RowCount).Select(Function(i) CStr(grid.GetRowCellValue(i, "EmpID")) & " " & CDec(grid.GetRowCellValue(i, "SalaQty")).ToString("0")))
    End Sub

    ' YPEO: the finishing line's other work sheet keeps the level-0 norms typed on a line and shows them on reopening.
    <Fact>
    Public Sub ItemSheet1_TheFinishingLinesNormsAreSavedAndReadBack()
        Plant()
        Exec("DELETE d, s FROM YP_tblItemSheet s LEFT JOIN YP_tblItemSheetDetail d ON d.MRowID = s.MRowID WHERE s.Memo1 = 'YPT norms'")
        Exec("INSERT IGNORE INTO HR_tblEmpJob (RowID, EmpRowID, DepartID, Date1) VALUES ('YPTJ1', 'YPER1', 'YPD1', '2020-01-01')")
        JS_dtEmp2 = Nothing
        Dim screen = Session.Open("YPEO")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkDepartID", "YPD1")
        Session.Enter(screen, "optShift", "1N1")
        Dim lines = Session.Find(Of GridView)(screen, "dgbDetail")
        Click(lines)
        lines.SetRowCellValue(0, "Emp01ID", "YPE1")
        lines.SetRowCellValue(0, "SalaUMID", "YKG")
        lines.SetRowCellValue(0, "SalaQty", 5D)
        lines.SetRowCellValue(0, "T01", 2.5D)
        lines.SetRowCellValue(0, "L04", 4D)
        Session.Enter(screen, "txtMemo1", "YPT norms")
        Session.Press(screen, "btnSave")
        screen.Close()
        screen = Session.Open("YPEO")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "Memo1")) = "YPT norms")
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList").SelectedTabPageIndex = 1
        lines = Session.Find(Of GridView)(screen, "dgbDetail")
        Assert.Equal({2.5D, 4D}, {CDec(lines.GetRowCellValue(0, "T01")), CDec(lines.GetRowCellValue(0, "L04"))})
    End Sub

    ' YPYO: a sheet dated on the user's lock date isn't saved.
    <Fact>
    Public Sub ItemSheet1_RefusesToSaveOnTheLockDate()
        Plant()
        Exec("INSERT IGNORE INTO HR_tblEmpJob (RowID, EmpRowID, DepartID, Date1) VALUES ('YPTJ1', 'YPER1', 'YPD1', '2020-01-01')")
        JS_dtEmp2 = Nothing
        Exec("DELETE FROM YP_tblSetup WHERE UserID = 'ADMIN'")
        Exec("INSERT INTO YP_tblSetup (UserID, LockedDate) VALUES ('ADMIN', CURDATE())")
        Try
            Dim screen = Session.Open("YPYO")
            Session.Press(screen, "btnAdd")
            Session.Enter(screen, "slkDepartID", "YPD1")
            Session.Enter(screen, "optShift", "1N1")
            Dim lines = Session.Find(Of GridView)(screen, "dgbDetail")
            Click(lines)
            lines.SetRowCellValue(0, "Emp01ID", "YPE1")
            lines.SetRowCellValue(0, "SalaUMID", "YKG")
            lines.SetRowCellValue(0, "SalaQty", 3D)
            Session.Enter(screen, "txtMemo1", "YPT locked")
            Session.Press(screen, "btnSave")
            Assert.Null(Value("SELECT MRowID FROM YP_tblItemSheet WHERE Memo1 = 'YPT locked'"))
        Finally
            Exec("DELETE FROM YP_tblSetup WHERE UserID = 'ADMIN'")
        End Try
    End Sub

    ' YPCP: the wage price sheet's department picker puts the picked department on the sheet's workers page; saved, the sheet
    ' keeps it.
    <Fact>
    Public Sub WagePrice_DepartPickerAddsTheDepartment()
        Plant()
        Dim screen = Session.Open("YPCP")
        Session.Press(screen, "btnAdd")
        Tools(screen)
        WhileShown(Of Welvotro.AP.AP_frmPrintList)(Sub() Session.Press(screen, "btnDepart"), Sub(f) Pick(f, "YPD1"))
        Assert.Equal("YPD1", CStr(Session.Find(Of GridView)(screen, "dgbEmp").GetRowCellValue(0, "DepartID")))
        Session.Enter(screen, "txtMemo1", "YPT price")
        Click(Session.Find(Of GridView)(screen, "dgbItem"))
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnSave")
        End Using
        Dim again = Session.Open("YPCP")
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(again, "tabList").SelectedTabPageIndex = 1
        Assert.Equal("YPD1", CStr(Session.Find(Of GridView)(again, "dgbEmp").GetRowCellValue(0, "DepartID")))
    End Sub

    ' YPYG: the work sheet's worker picker lists the workers now in the sheet's department who haven't left, and puts the
    ' picked worker with the worker's row key on the sheet.
    <Fact>
    Public Sub ItemSheet3_WorkerPickerAddsTheDepartmentsWorker()
        Plant()
        Exec("INSERT IGNORE INTO HR_tblEmpJob (RowID, EmpRowID, DepartID, Date1) VALUES ('YPTJ1', 'YPER1', 'YPD1', '2020-01-01')")
        Dim screen = Session.Open("YPYG")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkDepartID", "YPD1")
        Session.Enter(screen, "optShift", "1N1")
        Tools(screen)
        WhileShown(Of Welvotro.AP.AP_frmPrintList)(Sub() Session.Press(screen, "btnEmp"), Sub(f) Pick(f, "YPE1"))
        Dim emp = Session.Find(Of GridView)(screen, "dgbEmp")
        Assert.Equal({"YPE1", "YPER1"}, {CStr(emp.GetRowCellValue(0, "EmpID")), CStr(emp.GetRowCellValue(0, "EmpRowID"))})
    End Sub

    ' YPYS: the schedule's model picker lists the models of the chosen capacity category, its machine picker the capacity machines
    ' of the chosen line.
    <Fact>
    Public Sub DailySche_ModelAndMachinePickersListTheCategorysRows()
        Plant()
        Exec("UPDATE EM_tblMachine SET MacCateID = 'YPCAT' WHERE MachineID = 'YPMAC1'")
        Dim screen = Session.Open("YPYS")
        Session.Enter(screen, "slkMacCateID", "YPCAT")
        Session.Find(Of Welvotro.AP.AP_ucPrintListed)(screen, "AP_ProdLine1").Text = "YPL1"
        For Each row In {({"AP_ModelListed1", "YPMOD"}), ({"AP_Machine1", "YPMAC1"})}
            Dim picker = Session.Find(Of Welvotro.AP.AP_ucPrintListed)(screen, row(0))
            Dim box = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(picker, "txtID")
            WhileShown(Of Welvotro.AP.AP_frmPrintList)(Sub() box.PerformClick(box.Properties.Buttons(0)), Sub(f) Pick(f, row(1)))
            Assert.Equal(row(1), picker.Text)
        Next
    End Sub

    ' YPP71 and YPV41: the reports' container and transaction pickers list the open containers and the stock transactions.
    <Fact>
    Public Sub ReportPickers_ListContainersAndStockTransactions()
        Exec("INSERT IGNORE INTO SS_tblContList (ContNo, ContType) VALUES ('YPCONT', '40HC')")
        For Each row In {({"YPP71", "AP_ucCont1", "YPCONT"}), ({"YPV41", "AP_TransListed", "IA"})}
            Dim picker = Session.Find(Of Welvotro.AP.AP_ucPrintListed)(Session.Open(row(0)), row(1))
            Dim box = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(picker, "txtID")
            WhileShown(Of Welvotro.AP.AP_frmPrintList)(Sub() box.PerformClick(box.Properties.Buttons(0)), Sub(f) Pick(f, row(2)))
            Assert.Equal(row(2), picker.Text)
        Next
    End Sub

    ' YPYS: the day shift's schedule lists the category's machine; a line of production order YPMO1 is added on it through the
    ' add window, and the schedule read again shows the item and quantity.
    <Fact>
    Public Sub DailySche_AddsAnOrderLineOnTheMachine()
        Orders()
        Dim screen = Session.Open("YPYS")
        Session.Enter(screen, "slkDepartID", "YPD1")
        Session.Enter(screen, "slkMacCateID", "YPCAT")
        Session.Enter(screen, "optShift", "1N")
        Session.Press(screen, "btnAdd")
        Dim grid = Session.Find(Of GridView)(screen, "dgbItem")
        Assert.Equal({"YPMAC1", ""}, {CStr(grid.GetRowCellValue(0, "MachineID")), CStr(grid.GetRowCellValue(0, "RowID"))})
        Dim tabs = Session.Find(Of Control)(screen, "tabGrid")
        Dim add = tabs.Parent.Controls.OfType(Of FlowLayoutPanel).SelectMany(Function(p) p.Controls.OfType(Of Button)).
            Single(Function(b) CStr(CType(b.Tag, DevExpress.XtraEditors.Controls.EditorButton).Tag) = "Add")
        WhileShown(Of YP_frmDailyScheAdd)(Sub() add.PerformClick(),
            Sub(f)
                Session.Enter(f, "txtMOID", "YPMO1")
                Session.Press(f, "btnData")
                Dim found = Session.Find(Of GridView)(f, "dgbDetail")
                Assert.Equal(1000D, CDec(found.GetRowCellValue(0, "QtyUM1")))
                found.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(found, {New KeyEventArgs(Keys.Return)})
                Session.Enter(f, "nudQtyUM1", 300D)
                Session.Press(f, "btnSave")
            End Sub)
        grid = Session.Find(Of GridView)(screen, "dgbItem")
        Assert.Equal({"YPITEM", "300"}, {CStr(grid.GetRowCellValue(0, "ItemID")), CDec(grid.GetRowCellValue(0, "QtyUM1")).ToString("0")})
        Assert.Equal(300D, CDec(Value("SELECT s.QtyUM1 FROM YP_tblDailySche s JOIN YP_tblDailyList d ON d.MRowID = s.MRowID " &
                                      "WHERE d.DepartID = 'YPD1' AND d.TransID = 'YPY' AND s.MachineID = 'YPMAC1' AND s.MOfRowID = 'YPTMOF1'")))
    End Sub
    ' The add window's capacity: the category's daily quantity (YPZC) over the hours of the line's span.
    <Fact>
    Public Sub DailySche_CapacityIsTheDailyQuantityOverTheHours()
        Orders()
        Exec("DELETE FROM YP_tblCapacity WHERE CodeID = 'YPCAT'")
        Exec("INSERT INTO YP_tblCapacity (TransID, CodeID, DailyQty1) VALUES ('YPZ', 'YPCAT', 480)")
        Dim plan As New YP_clsDailySche
        Dim row = New DataTable().Columns.Add("MachineID").Table.Columns.Add("FItemID").Table.Columns.Add("Time1", GetType(Date)).Table.Columns.Add("Time2", GetType(Date)).Table.NewRow()
        row.ItemArray = {"YPMAC1", "YPITEM", #1/2/2026 6:00:00 AM#, #1/2/2026 12:00:00 PM#}
        Assert.Equal(120D, plan.ItemCapa(row))
        Exec("DELETE FROM YP_tblCapacity WHERE CodeID = 'YPCAT'")
    End Sub

    ' Copy fills an empty plan with the lines of the latest earlier plan of the same line, moved by the time between the shifts'
    ' starts (yesterday's day shift at 06:00 to today's night shift at 18:00).
    <Fact>
    Public Sub DailySche_CopyMovesTheLatestEarlierPlanToTheShift()
        Orders()
        Exec("DELETE FROM YP_tblDailyList WHERE DepartID = 'YPD1' AND TransID = 'YPY'")
        Exec("INSERT INTO YP_tblDailyList (MRowID, TransID, DepartID, MacCateID, WorkDate, ShiftCode) VALUES " &
             "('YPTCA', 'YPY', 'YPD1', 'YPCAT', DATE_SUB(CURDATE(), INTERVAL 1 DAY), '1N'), ('YPTCB', 'YPY', 'YPD1', 'YPCAT', CURDATE(), '2D')")
        Exec("INSERT INTO YP_tblDailySche (RowID, MRowID, MachineID, MOfRowID, Time1, Time2, QtyUM1) VALUES " &
             "('YPTCA1', 'YPTCA', 'YPMAC1', 'YPTMOF1', TIMESTAMPADD(HOUR, -18, CURDATE()), TIMESTAMPADD(HOUR, -14, CURDATE()), 40)")
        Dim plan As New YP_clsDailySche
        plan.Daily.MRowID = "YPTCB"
        Assert.True(plan.ListCopy())
        Assert.Equal(Today.AddHours(18), CDate(Value("SELECT Time1 FROM YP_tblDailySche WHERE MRowID = 'YPTCB' AND QtyUM1 = 40")))
    End Sub
    ''' <summary>Requisition YPRQ1 (IM_tblRequire) of 50 YPITEM, due today.</summary>
    Private Shared Sub Requisition()
        Exec("DELETE FROM IM_tblRequireItem WHERE MRowID = 'YPTRQ'")
        Exec("DELETE FROM IM_tblRequire WHERE MRowID = 'YPTRQ'")
        Exec("DELETE FROM GA_tblEntry WHERE MRowID = 'YPTRQ'")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, TransID) VALUES ('YPTRQ', 'YPRQ1', CURDATE(), 'IS')")
        Exec("INSERT INTO IM_tblRequire (MRowID, TransIV, DevDate) VALUES ('YPTRQ', 'SI', CURDATE())")
        Exec("INSERT INTO IM_tblRequireItem (RowID, MRowID, ItemID, QtyUM1) VALUES ('YPTRQI', 'YPTRQ', 'YPITEM', 50)")
    End Sub

    ''' <summary>Container YPCONT: packages YPTI1 and YPTI2 weighed once, pallet YPTP1 with package YPTI3 on it.</summary>
    Private Shared Sub Container()
        Exec("DELETE FROM SS_tblIdentityList WHERE ContNo = 'YPCONT'")
        Exec("INSERT IGNORE INTO SS_tblContList (ContNo, ContType) VALUES ('YPCONT', '40HC')")
        Exec("INSERT INTO SS_tblIdentityList (IdentityID, ContNo, PackNo, ParentID, ItemID, KgNet) VALUES ('YPTI2', 'YPCONT', 2, '', 'YPITEM', 12), " &
             "('YPTI1', 'YPCONT', 1, '', 'YPITEM', 10), ('YPTP1', 'YPCONT', 3, '', 'YPITEM', 30), ('YPTI3', 'YPCONT', 1, 'YPTP1', 'YPITEM', 15)")
    End Sub

    ' YPVR: the delivery orders list the requisition's line due today; its trip number is saved on the requisition and shown again.
    <Fact>
    Public Sub DeliveryRequire_SavesTheTripOfTheRequisition()
        Orders()
        Requisition()
        Dim screen = Session.Open("YPVR")
        Session.Press(Session.Find(Of Control)(screen, "JS_PrintBar1"), "btnPrint")
        Session.Press(screen, "btnEdit")
        Dim grid = Session.Find(Of GridView)(screen, "dgbItem")
        Dim row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "EntryID")) = "YPRQ1")
        grid.SetRowCellValue(row, "DevShipNo", "3")
        Session.Press(screen, "btnSave")
        Assert.Equal("3", CStr(Value("SELECT DevShipNo FROM IM_tblRequire WHERE MRowID = 'YPTRQ'")))
        grid = Session.Find(Of GridView)(screen, "dgbItem")
        row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "EntryID")) = "YPRQ1")
        Assert.Equal("3", CStr(grid.GetRowCellValue(row, "DevShipNo")))
    End Sub

    ' YPP71: the container's packing list shows the packages weighed once, by package number; a pallet and the packages on it
    ' (weighed again: YPP72) are left out.
    <Fact>
    Public Sub Packing_ListsTheContainersPackagesWeighedOnce()
        Container()
        Dim screen = Session.Open("YPP71")
        Session.Find(Of Welvotro.AP.AP_ucPrintListed)(screen, "AP_ucCont1").Text = "YPCONT"
        Session.Press(Session.Find(Of Control)(screen, "JS_PrintBar1"), "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Assert.Equal({"YPTI1", "YPTI2"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) CStr(grid.GetRowCellValue(i, "IdentityID"))))
    End Sub

    ' YPF51: each open sales order line shows, for each production stage, what its production orders plan at that stage, what the
    ' daily reports made on those order lines and what is left.
    <Fact>
    Public Sub Tracking_ShowsPlannedMadeAndLeftByStage()
        Exec("INSERT IGNORE INTO CL_tblPMStage (StageID, StageName1) VALUES ('YPST', 'Công đoạn thử')")
        Exec("INSERT IGNORE INTO SM_tblOrder (MRowID, OrderID, OrderDate, iClosed) VALUES ('YPTSO', 'YPSO1', CURDATE(), 0)")
        Exec("INSERT IGNORE INTO SM_tblOrderItem (RowID, MRowID, ItemID, QtyUM1, DevDate) VALUES ('YPTSOD', 'YPTSO', 'YPITEM', 500, CURDATE())")
        Exec("INSERT IGNORE INTO MM_tblOrder (MRowID, OrderID, OrderDate, TransID, StageID) VALUES ('YPTMO5', 'YPMO5', CURDATE(), 'MO', 'YPST')")
        Exec("INSERT IGNORE INTO MM_tblOrderF (RowID, MRowID, FItemID, QtyUM1, SODRowID) VALUES ('YPTMOF5', 'YPTMO5', 'YPITEM', 400, 'YPTSOD')")
        Exec("DELETE FROM YP_tblDailyWork WHERE MOfRowID = 'YPTMOF5'")
        Exec("INSERT INTO YP_tblDailyWork (RowID, MRowID, ShiftSub, MachineID, MOfRowID, QtyUM1IV) VALUES ('YPT51W', 'YPT51', '1N1', 'YPMAC1', 'YPTMOF5', 150)")
        Dim screen = Session.Open("YPF51")
        Session.Press(Session.Find(Of Control)(screen, "JS_PrintBar1"), "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbList")
        Assert.NotNull(grid.Columns("DynYPST3"))
        Dim row = Enumerable.Range(0, grid.RowCount).Select(Function(i) grid.GetDataRow(i)).Single(Function(r) CStr(r("SOdRowID")) = "YPTSOD")
        Assert.Equal({400D, 150D, 250D}, {1, 2, 3}.Select(Function(n) CDec(row("DynYPST" & n))))
    End Sub

    ' YPC41, YPW61, YPW63: output counts against the order line that the daily report names: of two lines of one item, the
    ' coating line's 300 made leaves 700 of the first and all 400 of the second. The weaving plan's line has made the weaving
    ' line's end-of-shift, weighed and adjusted quantities; the plan's orders list the order with the quantity put on the plan.
    <Fact>
    Public Sub Orders_SetTheOutputAgainstEachOrderLineAndPlan()
        Orders()
        Exec("INSERT IGNORE INTO MM_tblOrderF (RowID, MRowID, FItemID, QtyUM1) VALUES ('YPTMOF2', 'YPTMO', 'YPITEM', 400)")
        Exec("DELETE w, d FROM YP_tblDailyList d LEFT JOIN YP_tblDailyWork w ON w.MRowID = d.MRowID WHERE d.DepartID = 'YPD1' AND d.ShiftCode = '2D' AND d.TransID IN ('YPC', 'YPW')")
        Exec("INSERT INTO YP_tblDailyList (MRowID, TransID, DepartID, MacCateID, WorkDate, ShiftCode) VALUES ('YPTOC', 'YPC', 'YPD1', 'YPCAT', CURDATE(), '2D'), ('YPTOW', 'YPW', 'YPD1', 'YPCAT', CURDATE(), '2D')")
        Exec("INSERT INTO YP_tblDailyWork (RowID, MRowID, ShiftSub, MachineID, MOfRowID, QtyUM1IV) VALUES ('YPTOC1', 'YPTOC', '2D1', 'YPMAC1', 'YPTMOF1', 300)")
        Exec("INSERT INTO YP_tblDailyWork (RowID, MRowID, ShiftSub, MachineID, ViewI3ID, QtyUM1SS, QtyUM1EB, AdjQty1) VALUES ('YPTOW1', 'YPTOW', '2D1', 'YPMAC1', 'YPITEM', 1200, 300, 20)")
        Exec("INSERT INTO YP_tblDailySche (RowID, MRowID, MachineID, MOfRowID, Time1, Time2, QtyUM1) VALUES ('YPTOW2', 'YPTOW', 'YPMAC1', 'YPTMOF1', NOW(), NOW(), 1600)")
        Dim rows = Function(code As String, grid As String, shift As String)
                       Dim screen = Session.Open(code)
                       If shift <> "" Then
                           Session.Enter(screen, "slkDepartID", "YPD1")
                           Session.Enter(screen, "slkMacCateID", "YPCAT")
                           Session.Enter(screen, "optShift", shift)
                       End If
                       Session.Press(Session.Find(Of Control)(screen, "JS_PrintBar1"), "btnGrid")
                       Dim view = Session.Find(Of GridView)(screen, grid)
                       Return Enumerable.Range(0, view.RowCount).Select(Function(i) view.GetDataRow(i)).Where(Function(r) CStr(r("OrderID")) = "YPMO1").ToList()
                   End Function
        Assert.Equal({"1000 700", "400 400"}, rows("YPC41", "dgbGrid", "").Select(Function(r) CDec(r("QtyOrder")).ToString("0") & " " & CDec(r("QtyOwed")).ToString("0")).OrderBy(Function(x) x))
        Assert.Equal(1520D, CDec(rows("YPW61", "dgbDetail", "").Single(Function(r) CStr(r("StageID")) = "YPW")("QtyDone")))
        Assert.Equal(1600D, CDec(rows("YPW63", "dgbList", "2D").Single()("QtySche")))
    End Sub

    ' YPW61: each row of the order grid shows its order and item beside the quantity that today's weaving plan puts on it.
    <Fact>
    Public Sub PlanReport_ShowsTheOrderAndItemBesideTheDays()
        Orders()
        Schedule("YPW", "YPTMOF1")
        Dim screen = Session.Open("YPW61")
        Session.Press(Session.Find(Of Control)(screen, "JS_PrintBar1"), "btnGrid")
        Dim view = Session.Find(Of GridView)(screen, "dgbDetail")
        Dim row = Enumerable.Range(0, view.RowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "OrderID")) = "YPMO1")
        Dim cols = {"OrderID", "ItemID", JS_Date2Col(Today)}.Select(Function(c) view.Columns(c)).ToList()
        Assert.All(cols, Sub(c) Assert.True(c.Visible))
        Assert.Equal({"YPMO1", "YPITEM", "100"}, cols.Select(Function(c) String.Format("{0:0.##}", view.GetRowCellValue(row, c))))
    End Sub

    ''' <summary>Today's night shift of department YPD2 on every line: a daily report with machine YPMAC1's line of YPITEM and worker YPE1, a schedule line
    ''' of order YPMO1, worker YPE1's wage share, and the line's wage price of YPMAC1 from yesterday.</summary>
    Private Shared Sub Lines()
        Orders()
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment) VALUES ('YPD2', 'Xưởng thử 2', 1)")
        Exec("DELETE FROM YP_tblWageCalc WHERE DRowID LIKE 'YPTP%'")
        For Each t In {"YPY", "YPW", "YPC", "YPF", "YPM", "YPS", "YPE", "YPP", "YPR"}
            Exec("INSERT IGNORE INTO YP_tblDailyList (MRowID, TransID, DepartID, MacCateID, WorkDate, ShiftCode) VALUES ('YPTP" & t & "', '" & t & "', 'YPD2', 'YPCAT', CURDATE(), '2D')")
            Exec("INSERT IGNORE INTO YP_tblDailyWork (RowID, MRowID, ShiftSub, MachineID, ViewI3ID, QtyUM1IV, SalaQty1) VALUES ('YPTP" & t & "W', 'YPTP" & t & "', '2D1', 'YPMAC1', 'YPITEM', 90, 100)")
            Exec("INSERT IGNORE INTO YP_tblDailyEmp (RowID, MRowID, ShiftSub, EmpRowID, SalaHour) VALUES ('YPTP" & t & "E', 'YPTP" & t & "', '2D1', 'YPER1', 8)")
            Exec("INSERT IGNORE INTO YP_tblDailySche (RowID, MRowID, MachineID, MOfRowID, Time1, Time2, QtyUM1) VALUES ('YPTP" & t & "S', 'YPTP" & t & "', 'YPMAC1', 'YPTMOF1', NOW(), NOW(), 300)")
            Exec("INSERT INTO YP_tblWageCalc (TransID, Date1, Date2, WorkDate, ShiftSub, DRowID, MachineID, EmpRowID, SalaQty, SalaAmt) VALUES ('" & t & "', CURDATE(), CURDATE(), CURDATE(), '2D1', 'YPTP" & t & "W', 'YPMAC1', 'YPER1', 100, 150)")
            Exec("INSERT IGNORE INTO YP_tblWagePrice (MRowID, TransID, ApplyDate) VALUES ('YPTP" & t & "P', '" & t & "', DATE_SUB(CURDATE(), INTERVAL 1 DAY))")
            Exec("INSERT IGNORE INTO YP_tblWagePriceItem (RowID, MRowID, MachineID, PriceStd) VALUES ('YPTP" & t & "P1', 'YPTP" & t & "P', 'YPMAC1', 2)")
            Exec("INSERT IGNORE INTO YP_tblWageRate (MRowID, TransID, DepartID, ApplyDate) VALUES ('YPTP" & t & "R', '" & t & "', 'YPD2', DATE_SUB(CURDATE(), INTERVAL 1 DAY))")
            Exec("INSERT IGNORE INTO YP_tblWageRateDetail (RowID, MRowID, MachineID, EmpRowID, EmpRate) VALUES ('YPTP" & t & "R1', 'YPTP" & t & "R', 'YPMAC1', 'YPER1', 1)")
            Exec("INSERT IGNORE INTO YP_tblItemSheet (MRowID, MenuID, DepartID, WorkDate, ShiftSub) VALUES ('YPTP" & t & "K', '" & t & "O', 'YPD2', CURDATE(), '2D1')")
            Exec("INSERT IGNORE INTO YP_tblItemSheetDetail (RowID, MRowID, MachineID, ItemID, SalaQty) VALUES ('YPTP" & t & "K1', 'YPTP" & t & "K', 'YPMAC1', 'YPITEM', 5)")
            Exec("INSERT IGNORE INTO YP_tblItemSheetEmp (RowID, MRowID, EmpRowID, SalaHour) VALUES ('YPTP" & t & "K2', 'YPTP" & t & "K', 'YPER1', 8)")
        Next
        Requisition()
        Exec("UPDATE IM_tblRequire SET DevShipNo = '1' WHERE MRowID = 'YPTRQ'")
        Container()
    End Sub

    ' YPVW: a truck weighed in, with a document loaded on it, prints as each of the print window's forms (gate pass, transport
    ' slip, shipping report, weigh-in and weigh-out tickets).
    <Fact>
    Public Sub Weighing_PrintsTheTicketInEachForm()
        Exec("DELETE FROM SS_tblWeighing WHERE mRowID = 'YPTVW'")
        Exec("INSERT INTO SS_tblWeighing (mRowID, BranchID, DevCode, DevTruckID, DevDate, DevDate1, Weight1) VALUES ('YPTVW', '" & JS_BranchID & "', 'YPVW01', '51C-YPT', CURDATE(), NOW(), 15200)")
        Exec("INSERT IGNORE INTO SS_tblWeighingMap (GAmRowID, TransGA, DWmRowID) VALUES ('YPTVWG', 'SI', 'YPTVW')")
        Dim failed As New List(Of String)
        Dim screen = Session.Open("YPVW")
        Dim list = Session.Find(Of GridView)(screen, "dgbList")
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "mRowID")) = "YPTVW")
        For n = 1 To 5
            WhileShown(Of Welvotro.SS.SS_prtWeighing)(Sub() Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnPrint"),
                                                      Sub(f)
                                                          Session.Enter(f, "optPrint", "YPVW" & n)
                                                          Session.Press(Session.Find(Of Control)(f, "JS_PrintBar1"), "btnPrint")
                                                      End Sub)
            Dim preview = TryCast(screen.MdiParent.ActiveMdiChild, Welvotro.FR.FR_frmMaster)
            If preview Is Nothing OrElse Not String.Join(" ", Session.Printed(preview)).Contains("51C-YPT") Then failed.Add("YPVW" & n)
            preview?.Close()
        Next
        Assert.Empty(failed)
    End Sub

    ''' <summary>The lines that the print preview (FR_frmMaster) shows, as one text.</summary>
    Private Shared Function Printed(preview As Form) As String
        Dim texts As New List(Of String)
        Dim walk As Action(Of Control) = Sub(c)
                                             If TypeOf c Is DataGridView Then texts.AddRange(CType(c, DataGridView).Rows.Cast(Of DataGridViewRow).SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell).Select(Function(x) CStr(If(x.FormattedValue, "")))))
                                             If TypeOf c Is Label Then texts.Add(c.Text)
                                             For Each child As Control In c.Controls
                                                 walk(child)
                                             Next
                                         End Sub
        walk(preview)
        Return String.Join(" ", texts)
    End Function

    ' Each report's print, opened from the menu, previews its template (FR<code>01) over the rows its procedure wrote: a known value
    ' of the data put in (the machine, the worker, the production order, the container's package or pallet, the requisition).
    <Fact>
    Public Sub Reports_PrintPreviewsTheRows()
        Lines()
        Dim main = Session.Open("YPZ82").MdiParent
        Dim failed As New List(Of String)
        Using Session.Answer(DialogResult.OK)
            For Each pair In {"YPY32 YPY38 YPY35 YPW32 YPW35 YPC32 YPC38 YPC35 YPF32 YPF38 YPF35 YPM31 YPM38 YPM35 YPS35 YPE33 YPE35 YPE38 YPP31 YPP35 YPR38 YPR35 YPZ82 " &
                              "YPY31 YPC31 YPF31 YPS31 YPE31 YPR31 YPM32 YPS32 YPE32 YPP32 YPR32 YPZ81=YPMAC1",
                              "YPY33 YPW36 YPW44 YPC33 YPF33 YPM33 YPS36 YPE36 YPE39 YPP36 YPR33 YPZ83 YPY36 YPC36 YPF36 YPM36 YPR36 " &
                              "YPY39 YPC39 YPF39 YPM39 YPR39 YPW39 YPS39 YPP39 YPY34 YPW34 YPC34 YPF34 YPM34 YPS34 YPE34 YPP34 YPR34 " &
                              "YPY37 YPW37 YPC37 YPF37 YPM37 YPS37 YPE37 YPP37 YPR37 YPW31=YPE1",
                              "YPW61 YPW62 YPW63 YPC61 YPC62 YPF61 YPF62 YPM61 YPM62 YPS61 YPS62 YPZ91 YPC41 YPC42 YPC43=YPMO1", "YPP71=YPTI1", "YPP72=YPTP1", "YPP73=YPCONT", "YPV41 YPVR1 YPVR2=YPRQ1"}
                For Each code In pair.Split("="c)(0).Split(" "c)
                    JS_dtAllow = Nothing
                    Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = code.Substring(0, 5 - If(code.StartsWith("YPVR"), 1, 0))})
                    Application.DoEvents()
                    Dim screen = main.ActiveMdiChild
                    Dim bar = "JS_PrintBar1", button = "btnPrint"
                    Select Case code.Substring(3)
                        Case "62", "63"
                            Session.Enter(screen, "slkDepartID", "YPD2")
                            Session.Enter(screen, "slkMacCateID", "YPCAT")
                            Session.Enter(screen, "optShift", "2D")
                        Case "71", "72", "73"
                            Session.Find(Of Welvotro.AP.AP_ucPrintListed)(screen, "AP_ucCont1").Text = "YPCONT"
                        Case "R1", "R2"
                            ' The delivery orders: the print bar's Print loads the lines; its Grid button prints the day's orders
                            ' (YPVR1), the action bar's Print the focused line's trip (YPVR2).
                            Session.Press(Session.Find(Of Control)(screen, bar), button)
                            Dim grid = Session.Find(Of GridView)(screen, "dgbItem")
                            grid.FocusedRowHandle = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "EntryID")) = "YPRQ1")
                            If code = "YPVR1" Then button = "btnGrid" Else bar = "JS_ActionBar1"
                    End Select
                    ' These screens print the template picked in their report list.
                    If "YPP71 YPP72 YPP73 YPS32".Contains(code) Then Session.Enter(Session.Find(Of Control)(screen, "AP_ucReportList1"), "cmbReportID", "FR" & code & "01")
                    Session.Press(Session.Find(Of Control)(screen, bar), button)
                    Dim preview = TryCast(main.ActiveMdiChild, Welvotro.FR.FR_frmMaster)
                    Dim shown = If(preview Is Nothing, "", Session.Find(Of Control)(preview, "lblMRowID").Text & " " & Printed(preview))
                    If Not shown.StartsWith("FR" & code & "01 ") OrElse Not shown.Contains(pair.Split("="c)(1)) Then failed.Add(code)
                    preview?.Close()
                    screen.Close()
                Next
            Next
        End Using
        Assert.Empty(failed)
    End Sub

    ' YPWP's and YPCR's Print preview the sheet in focus: a price sheet's line with its production line, not another sheet's, and a
    ' rate sheet's worker under its department.
    <Fact>
    Public Sub WageSheets_PrintTheLinesOfTheSheetInFocus()
        Plant()
        Dim clear = Sub()
                        For Each t In {"YP_tblWagePriceItem", "YP_tblWagePrice", "YP_tblWageRateDetail", "YP_tblWageRate"}
                            Exec("DELETE FROM " & t & " WHERE MRowID LIKE 'YPT66%'")
                        Next
                    End Sub
        clear()
        ' The sheets' lists open on those the user made.
        Exec("INSERT INTO YP_tblWagePrice (MRowID, TransID, ApplyDate, CreatorID) VALUES ('YPT66P1', 'YPW', CURDATE(), '" & JS_LoginID & "'), ('YPT66P2', 'YPW', CURDATE(), '" & JS_LoginID & "')")
        Exec("INSERT INTO YP_tblWagePriceItem (RowID, MRowID, ModelID, ProdLineID, MachineID, StepID, PriceStd) VALUES ('YPT66P11', 'YPT66P1', 'YPMOD', '', 'YPMAC1', 'YPS1', 25), " &
             "('YPT66P12', 'YPT66P1', '', 'YPL1', '', 'YPS3', 27), ('YPT66P21', 'YPT66P2', 'YPMOD', '', 'YPMAC1', 'YPS2', 30)")
        Exec("INSERT INTO YP_tblWageRate (MRowID, TransID, DepartID, ApplyDate, CreatorID) VALUES ('YPT66R', 'YPC', 'YPD1', CURDATE(), '" & JS_LoginID & "')")
        Exec("INSERT INTO YP_tblWageRateDetail (RowID, MRowID, EmpRowID, EmpRate) VALUES ('YPT66R1', 'YPT66R', 'YPER1', 1.25)")
        Dim printed = Function(code As String, sheet As String)
                          Dim screen = Session.Open(code)
                          Dim list = Session.Find(Of GridView)(screen, "dgvList")
                          list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "MRowID")) = sheet)
                          Application.DoEvents()
                          Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnPrint")
                          Return Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last())
                      End Function
        Try
            Dim prices = printed("YPWP", "YPT66P1")
            Assert.Contains(prices, Function(t) t.Contains(" YPMOD  YPMAC1 Máy sợi 1    YPS1  25"))
            Assert.Contains(prices, Function(t) t.Contains("  YPL1      YPS3  27"))
            Assert.DoesNotContain(prices, Function(t) t.Contains("YPS2"))
            Assert.Contains(printed("YPCR", "YPT66R"), Function(t) t.StartsWith("YPD1 Xưởng sợi thử ") AndAlso t.Contains(" YPE1 Công nhân thử 1.25"))
        Finally
            clear()
        End Try
    End Sub
End Class
