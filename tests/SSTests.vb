Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.SS

' SS's identity labels, containers and truck scale, opened from IM's and YP's menus; its scale screens, opened from the entry
' screens' F10/F11/F12 and YP's daily reports, weighing with the scale stand-in (stubs/Scale) and saving what they weigh.
<Collection("Program")>
Public Class SSTests
    Private Const Item = "T9SSI"

    Private Shared Sub Exec(sql As String)
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            .ExecNonTrans()
        End With
    End Sub

    ' The containers (SSCN, from YP's menu): a container added and saved is listed when the screen opens again; a second one of
    ' the same number is refused.
    <Fact>
    Public Sub ContainerIsSavedAndListed()
        Exec("DELETE FROM SS_tblContList WHERE ContNo = 'T9SSCONT'")
        For Each again In {False, True}
            Dim screen = Session.Open("SSCN")
            Try
                Session.Press(screen, "btnAdd")
                Session.Enter(screen, "txtContNo", "T9SSCONT")
                Session.Enter(screen, "txtContType", "40HC")
                Session.Press(screen, "btnSave")
                Assert.Equal(again, Session.Find(Of Button)(screen, "btnSave").Enabled)   ' refused: still adding
            Finally
                screen.Close()
            End Try
        Next
        Assert.Equal(1, Table("SELECT ContType FROM SS_tblContList WHERE ContNo = 'T9SSCONT' AND ContType = '40HC'").Rows.Count)
        Dim reopened = Session.Open("SSCN")
        Try
            Dim list = Session.Find(Of GridView)(reopened, "dgvList")
            Assert.Single(Enumerable.Range(0, list.RowCount).Where(Function(r) "T9SSCONT".Equals(list.GetRowCellValue(r, "ContNo"))))
        Finally
            reopened.Close()
        End Try
    End Sub

    ' A label weighed as the Excel screen saves it takes the day's next number; weighed again (Rget) it comes back with its
    ' gross weight and item, and the label list of IM79 shows it; deleted it is gone.
    <Fact>
    Public Sub LabelIssuedIsWeighedAgainAndListed()
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID1, UMID2, Factor1) VALUES ('" & Item & "', 'Cuộn thử', 'KG', 'M', 2)")
        Exec("DELETE FROM SS_tblIdentityList WHERE ItemID = '" & Item & "'")
        Dim label As New SS_clsIdentityList With {.TransIV = "IST", .BranchID = JS_BranchID, .ItemID = Item, .KgNet = 20, .KgPack1 = 1,
                                                 .KgPack2 = 0.5D, .QtyUM1 = 20, .QtyUM2 = 40, .WorkDate = Today, .SessionID = "T9SS"}
        Assert.True(label.Add(""))
        Dim first = label.IdentityID
        Assert.True(label.Add(""))
        Assert.Equal(Today.ToString("yyMMdd") & (CInt(first.Substring(6)) + 1).ToString("00000"), label.IdentityID)

        Dim again As New SS_clsIdentityList With {.TransIV = "IST", .IdentityID = first}
        again.Rget()
        Assert.Equal(1, again.ListData.Rows.Count)
        Assert.Equal(21.5D, CDec(again.ListData.Rows(0)("KgGross")))
        Assert.Equal("Cuộn thử", again.ListData.Rows(0)("ItemName1"))

        Dim screen = Session.Open("IM79")
        Dim grid = Session.Find(Of GridView)(screen, "dgbList")
        Dim ids = Enumerable.Range(0, grid.RowCount).Select(Function(i) CStr(grid.GetRowCellValue(i, "IdentityID"))).ToList()
        Assert.Contains(first, ids)
        ' Its list's Edit button opens the label's details: a store and mistakes entered are saved onto the label.
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, BranchID, iStore) VALUES ('T9SSK', 'Kho nhãn thử', '" & JS_BranchID & "', 1)")
        JS_dtStore = Nothing
        grid.FocusedRowHandle = ids.IndexOf(first)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of SS_frmIdentityEdit).FirstOrDefault(Function(o) o.Visible)
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       Session.Enter(f, "cmbStoreID", "T9SSK")
                                       Session.Enter(f, "nudMistakes", 3D)
                                       Session.Press(Session.Find(Of Control)(f, "JS_ActionBar1"), "btnSave")
                                   Finally
                                       If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                                   End Try
                               End Sub
        timer.Start()
        Dim group = Session.Find(Of JS_GroupControl)(screen, "grbList")
        group.PerformCustomButtonClick(group.CustomHeaderButtons(0))
        timer.Dispose()
        Assert.Equal("T9SSK 3", CStr(Table("SELECT CONCAT(StoreID, ' ', Mistakes) FROM SS_tblIdentityList WHERE IdentityID = '" & first & "'").Rows(0)(0)))
        screen.Close()

        again.Del()
        again.Rget()
        Assert.Equal(0, again.ListData.Rows.Count)
    End Sub

    ' IM79's Print: the labels ticked in the list, staged under a session of their own, print on the label template that the
    ' user's setup names (previewed), the ticked label and not the other.
    <Fact>
    Public Sub LabelsTickedInTheListPrint()
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID1, UMID2, Factor1) VALUES ('" & Item & "', 'Cuộn thử', 'KG', 'M', 2)")
        Dim ids As New List(Of String)
        For Each kg In {30D, 40D}
            Dim label As New SS_clsIdentityList With {.TransIV = "IST", .BranchID = JS_BranchID, .ItemID = Item, .KgNet = kg, .QtyUM1 = kg, .WorkDate = Today}
            Assert.True(label.Add(""))
            ids.Add(label.IdentityID)
        Next
        Dim setup As New SS_clsSetup With {.UserID = JS_LoginID}
        setup.DataGet()
        setup.LabelPrtID = CStr(Table("SELECT MRowID FROM FR_tblFastReport WHERE ReportID = 'SSB'").Rows(0)(0))
        setup.iLabelPrt = 1
        Assert.True(setup.DataSave())
        Dim screen = Session.Open("IM79")
        Try
            Dim grid = Session.Find(Of JS_GridBand)(screen, "dgbList")
            grid.CheckSelection.SelectRow(Enumerable.Range(0, grid.RowCount).First(Function(r) ids(0).Equals(grid.GetRowCellValue(r, "IdentityID"))), True)
            Session.Press(screen, "btnPrint")
            Dim preview = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last()
            Dim printed = Session.Printed(preview).SelectMany(Function(l) l.Split(" "c)).ToList()
            preview.Close()
            Assert.Contains(ids(0), printed)
            Assert.DoesNotContain(ids(1), printed)
        Finally
            screen.Close()
            setup.LabelPrtID = "" : setup.DataSave()
        End Try
    End Sub

    ' The scale screen as the stock issue's F12 opens it (IE, SB_Form "BS"): the weight that the scale stand-in (stubs/Scale)
    ' sends through SerialPort1 is read, the item found by its code is weighed less its packing (packing heavier than the gross
    ' leaves nothing to save), the net is saved on the scale session, and the issue takes it as a line of the item weighed.
    <Fact>
    Public Sub WeightReadFromTheScaleReachesTheIssue()
        Store()
        Exec("DELETE FROM SS_tmpItemScale WHERE StoreID = 'T9SSK'")
        Dim screen = Session.Open("IE")
        Dim saveOff As Boolean
        Try
            Session.Press(screen, "btnAdd")
            Weigh(Of SS_frmScaleItem)(25.5D, Sub() KeyPress(screen, Keys.F12),
                                      Sub(f)
                                          Session.Enter(f, "txtBarcode", "T9SSW")
                                          KeyPress(Session.Find(Of Control)(f, "txtBarcode"), Keys.Enter)
                                          Session.Enter(f, "cmbStoreID", "T9SSK")
                                          Session.Enter(f, "nudKgPack1", 26D)   ' packing heavier than the gross: nothing to save
                                          Session.Press(f, "btnCalc")
                                          saveOff = Not Session.Find(Of Button)(f, "btnSave").Enabled
                                          Session.Enter(f, "nudKgPack1", 0.5D)
                                          Session.Press(f, "btnCalc")
                                          Session.Press(f, "btnSave")
                                      End Sub)
            Assert.True(saveOff)
            Dim saved = Table("SELECT KgNet, KgPack1, QtyUM1, QtyUM2, QtyUM3 FROM SS_tmpItemScale WHERE StoreID = 'T9SSK'")
            Assert.Equal(1, saved.Rows.Count)
            Assert.Equal({25D, 0.5D, 25D, 50D, 50D}, saved.Rows(0).ItemArray.Select(Function(v) CDec(v)).ToArray())
            Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
            Dim line = Enumerable.Range(0, lines.RowCount).Where(Function(r) "T9SSW".Equals(lines.GetRowCellValue(r, "ItemID"))).ToList()
            Assert.Single(line)
            Assert.Equal({25D, 50D, "T9SSK"}, {CDec(lines.GetRowCellValue(line(0), "QtyUM1")), CDec(lines.GetRowCellValue(line(0), "QtyUM2")),
                                              CObj(lines.GetRowCellValue(line(0), "StoreID"))})
        Finally
            screen.Close()
        End Try
    End Sub

    ' The label-issuing screen as an entry screen's F10 opens it (OF): the production order typed lists its finished lines, and
    ' the line picked, weighed on the scale less its packing, is issued as a label of that line and its sales order (Add: saved, and the screen ready for the next), listed among the
    ' session's scans and counted for the opener to take.
    <Fact>
    Public Sub LabelIsWeighedAndIssued()
        Store()
        Exec("DELETE FROM SS_tblIdentityList WHERE RdRowID = 'T9SSF1'")
        Exec("INSERT IGNORE INTO MM_tblOrder (MRowID, OrderID, BranchID) VALUES ('T9SSM', 'T9SSE1', '" & JS_BranchID & "')")
        Exec("INSERT IGNORE INTO MM_tblOrderF (RowID, MRowID, SOMRowID, StoreID, FItemID, QtyUM1, IsScrap) VALUES " &
             "('T9SSF1', 'T9SSM', 'T9SSO', 'T9SSK', 'T9SSW', 100, 0), ('T9SSF2', 'T9SSM', 'T9SSO', 'T9SSK', 'T9SSW', 5, 1)")
        Dim issue As New SS_frmIdentityWget With {.TransIV = "OF", .BranchID = JS_BranchID, .ObjectID1 = "", .ObjectID2 = "", .StageID = "",
                                                 .SessionID = "T9SSG", .MenuAllow = New JS_MenuAllow With {.MenuID = "OF"}}
        Dim listed As Object = Nothing
        Weigh(Of SS_frmIdentityWget)(25.5D, Sub() issue.ShowDialog(),
                                     Sub(f)
                                         Session.Enter(f, "cmbStoreID", "T9SSK")
                                         Session.Enter(f, "nudQuantitative", 250D)
                                         Session.Enter(f, "nudKgPack1", 0.5D)
                                         Session.Press(f, "btnCalc")
                                         Session.Press(f, "btnAdd")
                                         listed = Session.Find(Of GridView)(f, "dgvScan").GetRowCellValue(0, "IdentityID")
                                     End Sub,
                                     Sub(f)
                                         Session.Enter(f, "txtEntryID", "T9SSE1")
                                         KeyPress(Session.Find(Of Control)(f, "txtEntryID"), Keys.Enter)
                                         Dim items = Session.Find(Of GridView)(f, "dgvItem")
                                         Assert.Equal({"T9SSF1"}, Enumerable.Range(0, items.RowCount).Select(Function(r) CStr(items.GetRowCellValue(r, "RdRowID"))))
                                         items.FocusedRowHandle = 0
                                         Click(items, 0, "ItemID", 1)
                                     End Sub)
        Assert.Equal(1, issue.ScanCount)
        Dim label = Table("SELECT IdentityID, TransID, SORowID, ItemID, StoreID, KgNet, QtyUM1, QtyUM2, QtyUM3 FROM SS_tblIdentityList WHERE RdRowID = 'T9SSF1'")
        Assert.Equal(1, label.Rows.Count)
        Assert.Equal({CStr(listed), "OF", "T9SSO", "T9SSW", "T9SSK", "25", "25", "50", "50"},
                     label.Rows(0).ItemArray.Select(Function(v) If(TypeOf v Is Decimal, CDec(v).ToString("0.##"), CStr(v))))
        ' The order's lines count their labels (what the line's cap checks); the scrap line is listed only for a scrap setup.
        For Each scrap In {False, True}
            Dim lines As New SS_clsIdentityList With {.TransIV = "OF", .OrderID = "", .EntryID = "T9SSE1", .IsScrap = scrap}
            lines.Wget()
            Assert.Equal(If(scrap, "T9SSF2 5 0", "T9SSF1 100 25"), String.Join(" ", lines.ListData.Rows.Cast(Of DataRow).Select(
                Function(r) r!RdRowID & " " & CDec(r!QtyUM1MX).ToString("0.##") & " " & CDec(r!QtyUM1SS).ToString("0.##"))))
        Next
    End Sub

    ' The daily list that the label-issuing screen's btnDaily opens: the department's daily report lines of the day and shift,
    ' each picked (double click) with its machine, item, and the production and sales order numbers the labels load by.
    <Fact>
    Public Sub DailyListPicksTheMachinesOrderLine()
        Exec("INSERT IGNORE INTO MM_tblOrder (MRowID, OrderID, BranchID) VALUES ('T9SSM', 'T9SSE1', '" & JS_BranchID & "')")
        Exec("INSERT IGNORE INTO MM_tblOrderF (RowID, MRowID, SOMRowID, StoreID, FItemID, QtyUM1) VALUES ('T9SSF1', 'T9SSM', 'T9SSO', 'T9SSK', 'T9SSW', 100)")
        Exec("INSERT IGNORE INTO SM_tblOrder (MRowID, OrderID, BranchID) VALUES ('T9SSO', 'T9SSSO', '" & JS_BranchID & "')")
        Exec("DELETE FROM YP_tblDailyWork WHERE MRowID = 'T9SSDL'")
        Exec("DELETE FROM YP_tblDailyList WHERE MRowID = 'T9SSDL'")
        Exec("INSERT INTO YP_tblDailyList (MRowID, TransID, DepartID, WorkDate, ShiftCode) VALUES ('T9SSDL', 'YPW', 'T9SSD', CURDATE(), '1N')")
        Exec("INSERT INTO YP_tblDailyWork (RowID, MRowID, ShiftSub, MachineID, ViewI3ID, MOfRowID) VALUES " &
             "('T9SSDW1', 'T9SSDL', '1N1', 'T9SSMC', 'T9SSW||', 'T9SSF1'), ('T9SSDW2', 'T9SSDL', '2N1', 'T9SSMC2', 'T9SSW||', 'T9SSF1')")
        Dim daily As New SS_frmDailyList With {.DepartID = "T9SSD", .WorkDate = Today, .ShiftSub = "1N1", .MenuAllow = New JS_MenuAllow With {.MenuID = "SSWD"}}
        daily.Show()
        Try
            Dim lines = Session.Find(Of GridView)(daily, "dgvList")
            Assert.Equal(1, lines.RowCount)
            Click(lines, 0, "MachineID")
            Assert.Equal({"T9SSMC", "T9SSE1", "T9SSSO", "T9SSW"}, {daily.MachineID, daily.MOID, daily.SOID, daily.ItemID})
        Finally
            daily.Close()
        End Try
    End Sub

    ' The weigh-again screen as an entry screen's F11 opens it (IE): the label scanned comes back with its item, store and
    ' packing; the weight read again from the scale less that packing is saved with its quantities on the scan session, and
    ' the label is counted for the opener to take.
    <Fact>
    Public Sub LabelScannedIsWeighedAgain()
        Store()
        Exec("DELETE FROM SS_tmpIdentity WHERE SessionID = 'T9SSR'")
        Dim label As New SS_clsIdentityList With {.TransIV = "IST", .BranchID = JS_BranchID, .ItemID = "T9SSW", .StoreID = "T9SSK", .RdRowID = "T9SSRD",
                                                 .KgNet = 20, .KgPack1 = 1, .KgPack2 = 0.5D, .QtyUM1 = 20, .QtyUM2 = 40, .QtyUM3 = 40, .WorkDate = Today}
        Assert.True(label.Add(""))
        Dim again As New SS_frmIdentityRget With {.TransIV = "IE", .BranchID = JS_BranchID, .ObjectID1 = "", .ObjectID2 = "", .StageID = "",
                                                 .SessionID = "T9SSR", .MenuAllow = New JS_MenuAllow With {.MenuID = "IE"}}
        Weigh(Of SS_frmIdentityRget)(25.5D, Sub() again.ShowDialog(),
                                     Sub(f)
                                         Session.Press(f, "btnCalc")
                                         Session.Press(f, "btnSave")
                                     End Sub,
                                     Sub(f)
                                         Session.Enter(f, "txtIdentityID", label.IdentityID)
                                         KeyPress(Session.Find(Of Control)(f, "txtIdentityID"), Keys.Enter)
                                     End Sub)
        Assert.Equal(1, again.ScanCount)
        Dim scanned = Table("SELECT IdentityID, StoreID, KgNet, QtyUM1, QtyUM2, QtyUM3 FROM SS_tmpIdentity WHERE SessionID = 'T9SSR'")
        Assert.Equal(1, scanned.Rows.Count)
        Assert.Equal({label.IdentityID, "T9SSK", "24", "24", "48", "48"},
                     scanned.Rows(0).ItemArray.Select(Function(v) If(TypeOf v Is Decimal, CDec(v).ToString("0.##"), CStr(v))))
    End Sub

    ' The receiving scale as IM's receipt opens it (tabEntry's Scale): a label scanned is saved on the session at the weight
    ' read from the scale less its packing, not at the weight it had.
    <Fact>
    Public Sub LabelReceivedIsSavedAtTheWeightRead()
        Store()
        Exec("DELETE FROM SS_tmpIdentity WHERE SessionID = 'T9SSV'")
        Dim label As New SS_clsIdentityList With {.TransIV = "IST", .BranchID = JS_BranchID, .ItemID = "T9SSW", .StoreID = "T9SSK",
                                                 .KgNet = 20, .KgPack1 = 1, .KgPack2 = 0.5D, .QtyUM1 = 20, .QtyUM2 = 40, .QtyUM3 = 40, .WorkDate = Today}
        Assert.True(label.Add(""))
        Dim rec As New SS_frmIdentityRec With {.BranchID = JS_BranchID, .StoreID = "T9SSK", .SessionID = "T9SSV", .MenuAllow = New JS_MenuAllow With {.MenuID = "IR"}}
        Weigh(Of SS_frmIdentityRec)(25.5D, Sub() rec.ShowDialog(), Sub(f) Session.Press(f, "btnSave"),
                                    Sub(f)
                                        Session.Enter(f, "txtIdentityID", label.IdentityID)
                                        KeyPress(Session.Find(Of Control)(f, "txtIdentityID"), Keys.Enter)
                                    End Sub)
        Assert.Equal({"24", "24"}, Table("SELECT KgNet, QtyUM1 FROM SS_tmpIdentity WHERE SessionID = 'T9SSV'").Rows(0).ItemArray.Select(Function(v) CDec(v).ToString("0.##")))
    End Sub

    ' The truck scale (YPVW): a truck checked in (btnCheckin) is weighed on the scale and saved as a ticket of the day, which
    ' the screen lists; the same truck can't check in again while it is in, and checks out (its ticket scanned) weighed again.
    <Fact>
    Public Sub TruckIsWeighedInAndOut()
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsCustomer) VALUES ('T9SSC', 'Khách cân thử', 1)")
        Exec("INSERT IGNORE INTO CL_tblTruckList (TruckID, TruckName1, ObjectID, RegisterNo, Driver) VALUES ('T9SST', 'Xe cân thử', 'T9SSC', '51C-T9', 'Tài xế thử')")
        JS_dtObject = Nothing   ' the objects again, with the customer added
        Exec("DELETE FROM SS_tblWeighing WHERE DevTruckID = 'T9SST'")
        Dim screen = Session.Open("YPVW")
        Try
            For Each again In {False, True}
                Weigh(Of SS_frmWeighing1)(15200D, Sub() Session.Press(screen, "btnCheckin"),
                                          Sub(f)
                                              Session.Enter(f, "optDevCode", "Nhập hàng")
                                              Session.Enter(f, "slkTruckID", "T9SST")
                                              Session.Press(f, "btnSave")
                                          End Sub, gross:="nudSerial")
                Dim tickets = Table("SELECT DevCode, ObjectID, RegisterNo, Driver, Weight1, Weight2 FROM SS_tblWeighing WHERE DevTruckID = 'T9SST'")
                Assert.Equal(1, tickets.Rows.Count)
                Assert.Equal({"Nhập hàng", "T9SSC", "51C-T9", "Tài xế thử", "15200", "0"},
                             tickets.Rows(0).ItemArray.Select(Function(v) If(TypeOf v Is Decimal, CDec(v).ToString("0.##"), CStr(v))))
            Next
            Dim list = Session.Find(Of GridView)(screen, "dgbList")
            Assert.Single(Enumerable.Range(0, list.RowCount).Where(Function(r) "T9SST".Equals(list.GetRowCellValue(r, "DevTruckID"))))
            ' Out (its ticket scanned): with no stock note on the ticket, a truck 100 kg heavier is kept in; 20 kg is let out.
            Dim ticket = CStr(Table("SELECT mRowID FROM SS_tblWeighing WHERE DevTruckID = 'T9SST'").Rows(0)(0))
            For Each weight In {15300D, 15220D}
                Weigh(Of SS_frmWeighing2)(weight, Sub()
                                                      Session.Enter(screen, "txtScanID", ticket)
                                                      KeyPress(Session.Find(Of Control)(screen, "txtScanID"), Keys.Enter)
                                                  End Sub,
                                          Sub(f) Session.Press(f, "btnSave"), gross:="nudSerial")
                Assert.Equal(If(weight = 15220D, 15220D, 0D), CDec(Table("SELECT Weight2 FROM SS_tblWeighing WHERE DevTruckID = 'T9SST'").Rows(0)(0)))
            Next
            ' Its loaders (grbList's Emp button): the worker picked is saved on the ticket by his row and shown again on reopening.
            Exec("INSERT IGNORE INTO HR_tblEmpList (EmpRowID, EmpID, EmpName) VALUES ('T9SER1', 'T9SE1', 'Công nhân cân thử')")
            Call New CL.HR_slkEmp2List().DataGet()
            Dim group = Session.Find(Of DevExpress.XtraEditors.GroupControl)(screen, "grbList")
            ' Found by its truck (typed in the find bar in place of the default "not weighed out yet"), the ticket weighed out is read again.
            Session.Find(Of GridView)(Session.Find(Of JS_FindBar)(screen, "JS_FindBar1"), "dgvList").SetRowCellValue(2, "DataValue", "T9SST")
            Dim shown As String = Nothing
            For Each pick In {"T9SE1", ""}
                Session.Press(Session.Find(Of JS_FindBar)(screen, "JS_FindBar1"), "btnFind")   ' the tickets read again
                Dim timer As New Timer With {.Interval = 100}
                AddHandler timer.Tick, Sub()
                                           Dim f = Application.OpenForms.OfType(Of SS_frmWeighingEmp).FirstOrDefault(Function(o) o.Visible)
                                           If f Is Nothing Then Exit Sub
                                           timer.Stop()
                                           shown = Session.Find(Of Control)(f, "txtEmp1Name").Text
                                           Try
                                               If pick <> "" Then Session.Enter(f, "slkEmp1ID", pick) : Session.Press(f, "btnSave")
                                           Finally
                                               If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                                           End Try
                                       End Sub
                timer.Start()
                group.PerformCustomButtonClick(group.CustomHeaderButtons.Cast(Of DevExpress.XtraEditors.ButtonPanel.IBaseButton).First(Function(b) "Emp".Equals(b.Properties.Tag)))
                timer.Dispose()
            Next
            Assert.Equal("T9SER1", CStr(Table("SELECT EmpRow1ID FROM SS_tblWeighing WHERE DevTruckID = 'T9SST'").Rows(0)(0)))
            Assert.Equal("Công nhân cân thử", shown)
        Finally
            screen.Close()
        End Try
    End Sub

    ' A loaded truck's ticket, only weighed in, is linked to an IT through its btnWeigh (SS_frmWeighingMap): the IT shows the
    ' ticket in its weigh ticket box, also on reopening, and the truck, its ticket now carrying the IT, is weighed out loaded.
    <Fact>
    Public Sub TicketWeighedInIsLinkedToAnITAndWeighedOutLoaded()
        Exec("REPLACE INTO SS_tblWeighing (mRowID, DevCode, DevDate, DevDate1, Weight1) VALUES ('T9SSV', 'Xuất hàng', CURDATE(), NOW(), 15200)")
        Exec("REPLACE INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, BranchID, TransID) VALUES ('T9SSIT', 'T9SSIT', CURDATE(), '" & JS_BranchID & "', 'IT')")
        Exec("REPLACE INTO IM_tblMove (MRowID) VALUES ('T9SSIT')")
        For Each link In {True, False}
            Dim doc = Session.Open("IT")
            Try
                Dim list = Session.Find(Of GridView)(doc, "dgvList")
                list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).First(Function(r) "T9SSIT".Equals(list.GetRowCellValue(r, "MRowID")))
                Session.Find(Of DevExpress.XtraTab.XtraTabControl)(doc, "tabList").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(doc, "pageDoc")
                Session.Find(Of DevExpress.XtraTab.XtraTabControl)(doc, "tabEntry").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(doc, "pageDev")
                If link Then
                    Dim timer As New Timer With {.Interval = 100}
                    AddHandler timer.Tick, Sub()
                                               Dim f = Application.OpenForms.OfType(Of SS_frmWeighingMap).FirstOrDefault(Function(o) o.Visible)
                                               If f Is Nothing Then Exit Sub
                                               timer.Stop()
                                               Try
                                                   Session.Enter(f, "txtScanID", "T9SSV")
                                                   Using Session.Answer(DialogResult.OK)   ' a refusal's message
                                                       Session.Press(Session.Find(Of Control)(f, "JS_ActionBar1"), "btnSave")
                                                   End Using
                                               Finally
                                                   If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                                               End Try
                                           End Sub
                    timer.Start()
                    Session.Press(doc, "btnWeigh")
                    timer.Dispose()
                End If
                Assert.Equal("T9SSV", Session.Find(Of Control)(doc, "txtDevWeigh").Text)
            Finally
                doc.Close()
            End Try
        Next
        Dim screen = Session.Open("YPVW")
        Try
            Weigh(Of SS_frmWeighing2)(18350D, Sub()
                                                  Session.Enter(screen, "txtScanID", "T9SSV")
                                                  KeyPress(Session.Find(Of Control)(screen, "txtScanID"), Keys.Enter)
                                              End Sub,
                                      Sub(f) Session.Press(f, "btnSave"), gross:="nudSerial")
        Finally
            screen.Close()
        End Try
        Assert.Equal(18350D, CDec(Table("SELECT Weight2 FROM SS_tblWeighing WHERE mRowID = 'T9SSV'").Rows(0)(0)))
    End Sub

    ''' <summary>Store T9SSK of the branch, and item T9SSW (KG, M, M; 1 kg = 2 m), in the lists the screens read.</summary>
    Private Shared Sub Store()
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, BranchID, iStore) VALUES ('T9SSK', 'Kho cân thử', '" & JS_BranchID & "', 1)")
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID1, UMID2, UMID3, Factor1, Factor3, iDecUM2, iDecUM3) " &
             "VALUES ('T9SSW', 'Cuộn cân thử', 'KG', 'M', 'M', 2, 2, 2, 2)")
        JS_dtStore = Nothing : Dim stores As New Welvotro.CL.CL_cmbStoreList   ' the stores again, with the one added
    End Sub

    ''' <summary>
    ''' Department T9SD with machine T9SMAC of category T9SCAT; on the daily report code (YPWW, YPPW, YPEW) of today's day
    ''' shift, the machine's line making item (KG, M, M; 1 kg = 2 m) for order T9SMOF, and worker T9SE1. Opens the report read.
    ''' </summary>
    Private Shared Function DailyReport(code As String, item As String) As Form
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment) VALUES ('T9SD', 'Xưởng cân thử', 1)")
        Exec("INSERT IGNORE INTO EM_tblCategory (MacCateID, MacCateName1, IsCap) VALUES ('T9SCAT', 'Máy cân thử', 1)")
        Exec("INSERT IGNORE INTO EM_tblModel (ModelID, ModelName1, MacCateID) VALUES ('T9SMOD', 'Kiểu máy cân thử', 'T9SCAT')")
        Exec("INSERT IGNORE INTO EM_tblMachine (MachineID, MachineName1, ModelID, DepartID) VALUES ('T9SMAC', 'Máy cân thử', 'T9SMOD', 'T9SD')")
        Exec("INSERT IGNORE INTO HR_tblEmpList (EmpRowID, EmpID, EmpName) VALUES ('T9SER1', 'T9SE1', 'Công nhân cân thử')")
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID1, UMID2, UMID3, Factor1, Factor3, iDecUM2, iDecUM3) " &
             "VALUES ('" & item & "', 'Cuộn cân thử', 'KG', 'M', 'M', 2, 2, 2, 2)")
        Exec("DELETE w FROM YP_tblDailyWork w JOIN YP_tblDailyList d ON d.MRowID = w.MRowID WHERE d.DepartID = 'T9SD'")
        Exec("DELETE FROM YP_tblDailyList WHERE DepartID = 'T9SD'")
        Exec("INSERT INTO YP_tblDailyList (MRowID, TransID, DepartID, MacCateID, WorkDate, ShiftCode) VALUES ('T9S" & code & "', '" &
             code.Substring(0, 3) & "', 'T9SD', 'T9SCAT', CURDATE(), '1N')")
        Exec("INSERT INTO YP_tblDailyWork (RowID, MRowID, ShiftSub, MachineID, ViewI3ID, UMID1, UMID2, MOfRowID) VALUES ('T9S" & code & "L', 'T9S" &
             code & "', '1N1', 'T9SMAC', '" & item & "', 'KG', 'M', 'T9SMOF')")
        JS_dtDepart = Nothing : JS_dtEmp2 = Nothing
        Dim screen = Session.Open(code)
        Session.Enter(screen, "slkDepartID", "T9SD")
        Session.Enter(screen, "slkMacCateID", "T9SCAT")
        Session.Enter(screen, "optShift", "1N1")
        Session.Press(Session.Find(Of Control)(screen, "JS_PrintBar1"), "btnPrint")
        Return screen
    End Function

    ' The weaving report (YPWW) opens the weaving scale on a double-click of its line's end-of-shift quantity: the roll's weight
    ' read from the scale less its packing, times the rolls weighed, is saved as the line's end-of-shift and wage quantities;
    ' the report read again shows them, and the scale opened again on the line shows its rolls.
    <Fact>
    Public Sub WeavingRollIsWeighedOntoItsLine()
        Exec("DELETE FROM SS_tblWeaveSave WHERE RowID = 'T9SYPWWL'")
        Dim screen = DailyReport("YPWW", "T9SSW")
        Try
            Dim lines = Session.Find(Of GridView)(screen, "dgbItem")
            Weigh(Of SS_frmScaleWeave)(25.5D, Sub() Click(lines, 0, "QtyUM1EB"),
                                       Sub(f)
                                           Session.Enter(f, "nudRollCount", 2D)
                                           Session.Enter(f, "nudKgPack2", 0.5D)
                                           Session.Press(f, "btnCalc")
                                           Session.Press(f, "btnSave")
                                       End Sub)
            Assert.Equal({25D, 100D}, Table("SELECT KgNet, QtyUM3EB FROM SS_tblWeaveSave WHERE RowID = 'T9SYPWWL'").Rows(0).ItemArray.Select(Function(v) CDec(v)))
            Session.Press(Session.Find(Of Control)(screen, "JS_PrintBar1"), "btnPrint")
            lines = Session.Find(Of GridView)(screen, "dgbItem")
            Assert.Equal({50D, 100D, 50D, 100D}, {"QtyUM1EB", "QtyUM2EB", "SalaQty1", "SalaQty2"}.Select(Function(c) CDec(lines.GetRowCellValue(0, c))))
            Dim rolls As Decimal
            Weigh(Of SS_frmScaleWeave)(25.5D, Sub() Click(lines, 0, "QtyUM1EB"), Sub(f) rolls = Session.Find(Of JS_CalcEdit)(f, "nudRollCount").Value)
            Assert.Equal(2D, rolls)
        Finally
            screen.Close()
        End Try
    End Sub

    ' The packing report (YPPW) opens the packing scale on a double-click of a line of packed goods (item 06...): a package
    ' weighed on the day shift's hours but dated yesterday is refused; dated today it is saved as a label of the line's
    ' machine, shift, worker and production order, its net the weight read less its packing.
    <Fact>
    Public Sub PackageIsWeighedIntoALabel()
        Exec("DELETE FROM SS_tblIdentityList WHERE MachineID = 'T9SMAC' AND TransID = 'YPP'")
        Dim screen = DailyReport("YPPW", "06T9SS")
        Dim refused As Boolean
        Try
            Weigh(Of SS_frmScalePackage)(25.4D, Sub() Click(Session.Find(Of GridView)(screen, "dgbItem"), 0, "ItemID"),
                                         Sub(f)
                                             Session.Enter(f, "slkEmp1ID", "T9SE1")
                                             Session.Enter(f, "nudQuantitative", 250D)
                                             Session.Press(f, "btnCalc")
                                             Session.Enter(f, "cldWorkDate", Today.AddDays(-1))
                                             Session.Press(f, "btnSave")
                                             refused = f.DialogResult = DialogResult.None
                                             Session.Enter(f, "cldWorkDate", Today)
                                             Session.Press(f, "btnSave")
                                         End Sub)
        Finally
            screen.Close()
        End Try
        Assert.True(refused)
        Dim label = Table("SELECT ItemID, ShiftSub, Emp1RowID, RdRowID, DATE_FORMAT(WorkDate, '%Y%m%d'), KgNet, QtyUM1, QtyUM2, QtyUM3 " &
                          "FROM SS_tblIdentityList WHERE MachineID = 'T9SMAC' AND TransID = 'YPP'")
        Assert.Equal(1, label.Rows.Count)
        Assert.Equal({"06T9SS", "1N1", "T9SER1", "T9SMOF", Today.ToString("yyyyMMdd"), "25", "25", "50", "50"},
                     label.Rows(0).ItemArray.Select(Function(v) If(TypeOf v Is Decimal, CDec(v).ToString("0.##"), CStr(v))))
    End Sub

    ' The finishing report (YPEW) opens the finishing scale on a double-click of its line: the roll weighed is saved as a
    ' label of the line's machine and shift, its net the weight read less its packing.
    <Fact>
    Public Sub FinishedRollIsWeighedIntoALabel()
        Exec("DELETE FROM SS_tblIdentityList WHERE MachineID = 'T9SMAC' AND TransID = 'YPE'")
        Dim screen = DailyReport("YPEW", "T9SSW")
        Try
            Weigh(Of SS_frmScaleEnded)(25.4D, Sub() Click(Session.Find(Of GridView)(screen, "dgbItem"), 0, "ItemID"),
                                       Sub(f)
                                           Session.Enter(f, "slkEmp1ID", "T9SE1")
                                           Session.Enter(f, "nudQuantitative", 250D)
                                           Session.Enter(f, "nudKgPack1", 0.4D)
                                           Session.Press(f, "btnCalc")
                                           Session.Press(f, "btnSave")
                                       End Sub)
        Finally
            screen.Close()
        End Try
        Dim label = Table("SELECT ItemID, ShiftSub, KgNet, QtyUM1, QtyUM2 FROM SS_tblIdentityList WHERE MachineID = 'T9SMAC' AND TransID = 'YPE'")
        Assert.Equal(1, label.Rows.Count)
        Assert.Equal({"T9SSW", "1N1", "25", "25", "50"}, label.Rows(0).ItemArray.Select(Function(v) If(TypeOf v Is Decimal, CDec(v).ToString("0.##"), CStr(v))))
    End Sub

    ' The packing list as YP's packing report opens it on a pallet's label (MenuAllow.EntryID): packages scanned onto the pallet
    ' take the next numbers, a label on another pallet is refused, a pallet weight more than 5% off the packages' is not saved,
    ' and the container saved comes back when the list is opened again (a pallet found opens ready to save).
    <Fact>
    Public Sub PackagesArePackedOntoAPallet()
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID1, UMID2, Factor1) VALUES ('" & Item & "', 'Cuộn thử', 'KG', 'M', 2)")
        Exec("INSERT IGNORE INTO SS_tblContList (ContNo) VALUES ('T9SSC')")
        Dim ids As New List(Of String)
        For Each kg In {40D, 20D, 20D, 20D}
            Dim label As New SS_clsIdentityList With {.TransIV = "IST", .BranchID = JS_BranchID, .ItemID = Item, .KgNet = kg, .QtyUM1 = kg,
                                                     .QtyUM2 = kg * 2, .WorkDate = Today, .SessionID = "T9SSP"}
            Assert.True(label.Add(""))
            ids.Add(label.IdentityID)
        Next
        Exec("UPDATE SS_tblIdentityList SET ParentID = 'T9SSOTHER' WHERE IdentityID = '" & ids(3) & "'")   ' on another pallet
        Dim open = Function()
                       Dim f As New SS_frmPackingList With {.MenuAllow = New JS_MenuAllow With {.MenuID = "YP72", .IsRun = True, .IsAdd = True, .IsEdit = True, .IsDel = True}}
                       f.MenuAllow.EntryID = ids(0)
                       f.Show() : Application.DoEvents()
                       Return f
                   End Function
        Dim screen = open()
        Try
            Using Session.Answer(DialogResult.Yes)   ' the refusal of the label on another pallet
                For Each pack In {ids(1), ids(2), ids(3)}
                    Session.Enter(screen, "txtPackID", pack)
                    KeyPress(Session.Find(Of Control)(screen, "txtPackID"), Keys.Enter)
                Next
            End Using
            Dim packs = Session.Find(Of GridView)(screen, "dgvList")
            Assert.Equal({ids(1) & ":1", ids(2) & ":2"}, Enumerable.Range(0, packs.RowCount).Select(Function(r) packs.GetRowCellValue(r, "IdentityID") & ":" & packs.GetRowCellValue(r, "PackNo")))
            Session.Enter(screen, "slkContNo", "T9SSC")
            Session.Enter(screen, "nudKgNet", 43D)   ' packages 40 kg: 43 is more than 5% off
            Session.Press(screen, "btnSave")
            Assert.Equal("", CStr(Table("SELECT ContNo FROM SS_tblIdentityList WHERE IdentityID = '" & ids(0) & "'").Rows(0)(0)))
            Session.Enter(screen, "nudKgNet", 41D)
            Session.Press(screen, "btnSave")
        Finally
            screen.Close()
        End Try
        screen = open()
        Try
            Assert.Equal("T9SSC", Session.Find(Of Control)(screen, "slkContNo").Text)
            Assert.Equal(2, Session.Find(Of GridView)(screen, "dgvList").RowCount)
            Assert.Equal(2, CInt(Table("SELECT COUNT(*) FROM SS_tblIdentityList WHERE ParentID = '" & ids(0) & "' AND ContNo = 'T9SSC'").Rows(0)(0)))
        Finally
            screen.Close()
        End Try
    End Sub

    ' Opens a scale screen (open) with the scale stand-in (stubs/Scale) sending weight on the setup's port; once the weight has
    ' reached the screen's gross box, scan (if any) scans a label on it, and once the weight is there (again), work weighs on it.
    ' The screen is closed whatever happens, and any other modal window (a port that doesn't open is told in a message) is
    ' answered.
    Private Shared Sub Weigh(Of T As Form)(weight As Decimal, open As Action, work As Action(Of T), Optional scan As Action(Of T) = Nothing,
                                           Optional gross As String = "nudKgGross")
        Dim link = IO.Path.Combine(IO.Path.GetTempPath(), "welvotro-scale-test")
        Dim exe = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(SSTests).Assembly.Location), "ScaleService.exe")
        Dim scale = Process.Start(New ProcessStartInfo("mono", """" & exe & """ """ & link & """ " & weight.ToString(Globalization.CultureInfo.InvariantCulture)) With {
                                  .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardInput = True})
        Dim failure As Exception = Nothing, until As Date = Nothing, weighed, scanned As Boolean
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each m In Application.OpenForms.Cast(Of Form).Where(Function(o) o.Modal AndAlso Not TypeOf o Is T).ToArray()
                    m.DialogResult = DialogResult.Yes
                Next
                Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(o) o.Visible)
                If f Is Nothing OrElse weighed Then Exit Sub
                If until = Nothing Then until = Now.AddSeconds(20)   ' the weight must come within 20 s of the screen's showing
                Try
                    If Session.Find(Of JS_CalcEdit)(f, gross).Value <> weight Then
                        If Now < until Then Exit Sub
                        Throw New TimeoutException("no weight from the scale")
                    End If
                    If scan IsNot Nothing AndAlso Not scanned Then scanned = True : scan(f) : Exit Sub
                    weighed = True
                    work(f)
                Catch ex As Exception
                    weighed = True : failure = ex
                End Try
                If f.Visible AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
            End Sub
        Try
            scale.StandardOutput.ReadLine()
            Call New SS_clsSetup With {.UserID = JS_LoginID, .PortName = link}.DataSave()
            timer.Start()
            open()
        Finally
            timer.Dispose()
            scale.Kill()
        End Try
        If failure IsNot Nothing Then Throw failure
        Assert.True(weighed, GetType(T).Name & " didn't open")
    End Sub

    Private Shared Sub Click(lines As GridView, row As Integer, column As String, Optional clicks As Integer = 2)
        GetType(GridView).GetMethod("OnRowCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
            Invoke(lines, {row, lines.Columns(column), MouseButtons.Left, clicks, Point.Empty})
    End Sub

    Private Shared Sub KeyPress(ctl As Control, key As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(ctl, {New KeyEventArgs(key)})
        Application.DoEvents()
    End Sub

    Private Shared Function Table(sql As String) As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Return .ReturnDataTable()
        End With
    End Function
End Class
