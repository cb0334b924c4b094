Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.SS

' SS's identity labels, containers and truck scale, opened from IM's and YP's menus, and the labels that its scale screens
' issue and weigh again.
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

    ' The label list (IM79), the containers (SSCN) and the truck scale tickets (YPVW) open from their menus with no error.
    <Fact>
    Public Sub ScreensOpenFromTheirMenus()
        For Each code In {"IM79", "SSCN", "YPVW"}
            Dim screen = Session.Open(code)
            Assert.True(screen.Visible, code)
            screen.Close()
        Next
        ' The label screens as the entry screens' F11 (weigh again) and F10 (issue labels) open them, their setup read.
        Dim dialogs As New List(Of JS_Form) From {
            New SS_frmIdentityRget With {.TransIV = "IE", .BranchID = JS_BranchID, .ObjectID1 = "", .ObjectID2 = "", .StageID = "", .SessionID = "T9SSR"},
            New SS_frmIdentityWget With {.TransIV = "IE", .BranchID = JS_BranchID, .ObjectID1 = "", .ObjectID2 = "", .StageID = "", .SessionID = "T9SSG"}}
        For Each dialog In dialogs
            dialog.MenuAllow = New JS_MenuAllow With {.MenuID = "IE"}
            Using Session.Answer(DialogResult.Yes)   ' the setup's port COM1 doesn't open here: its message is answered
                dialog.Show()
                Application.DoEvents()
            End Using
            Assert.True(dialog.Visible, dialog.Name)
            dialog.Close()
        Next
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
        screen.Close()

        again.Del()
        again.Rget()
        Assert.Equal(0, again.ListData.Rows.Count)
    End Sub

    ' The scale screen as the stock issue's F12 opens it (IE, SB_Form "BS"): the weight that the scale stand-in (stubs/Scale)
    ' sends through SerialPort1 is read, the item found by its code is weighed less its packing (packing heavier than the gross
    ' leaves nothing to save), the net is saved on the scale session, and the issue takes it as a line of the item weighed.
    <Fact>
    Public Sub WeightReadFromTheScaleReachesTheIssue()
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, BranchID, iStore) VALUES ('T9SSK', 'Kho cân thử', '" & JS_BranchID & "', 1)")
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID1, UMID2, UMID3, Factor1, Factor3, iDecUM2, iDecUM3) " &
             "VALUES ('T9SSW', 'Cuộn cân thử', 'KG', 'M', 'M', 2, 2, 2, 2)")
        Exec("DELETE FROM SS_tmpItemScale WHERE StoreID = 'T9SSK'")
        Dim link = IO.Path.Combine(IO.Path.GetTempPath(), "welvotro-scale-test")
        Dim exe = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(SSTests).Assembly.Location), "ScaleService.exe")
        Dim scale = Process.Start(New ProcessStartInfo("mono", """" & exe & """ """ & link & """ 25.5") With {
                                  .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardInput = True})
        Dim screen As Form = Nothing
        Try
            scale.StandardOutput.ReadLine()
            Call New SS_clsSetup With {.UserID = JS_LoginID, .PortName = link}.DataSave()
            JS_dtStore = Nothing : Dim stores As New Welvotro.CL.CL_cmbStoreList   ' the stores again, with the one added
            screen = Session.Open("IE")
            Session.Press(screen, "btnAdd")
            ' The scale screen is modal: a timer weighs on it once as the user does, closes it whatever happens, and answers
            ' any other modal window until F12 is done.
            Dim failure As Exception = Nothing, saveOff As Boolean, until As Date = Nothing, weighed As Boolean
            Dim timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each m In Application.OpenForms.Cast(Of Form).Where(Function(o) o.Modal AndAlso Not TypeOf o Is SS_frmScaleItem).ToArray()
                        m.DialogResult = DialogResult.Yes   ' a port that doesn't open is told in a message
                    Next
                    Dim f = Application.OpenForms.OfType(Of SS_frmScaleItem).FirstOrDefault()
                    If f Is Nothing OrElse Not f.Visible OrElse weighed Then Exit Sub
                    If until = Nothing Then until = Now.AddSeconds(20)   ' the weight must come within 20 s of the screen's showing
                    Try
                        If Session.Find(Of JS_CalcEdit)(f, "nudKgGross").Value = 0 Then
                            If Now > until Then failure = New TimeoutException("no weight from the scale") : f.DialogResult = DialogResult.Cancel
                            Exit Sub
                        End If
                        weighed = True
                        Session.Enter(f, "txtBarcode", "T9SSW")
                        KeyPress(Session.Find(Of Control)(f, "txtBarcode"), Keys.Enter)
                        Session.Enter(f, "cmbStoreID", "T9SSK")
                        Session.Enter(f, "nudKgPack1", 26D)   ' packing heavier than the gross: nothing to save
                        Session.Press(f, "btnCalc")
                        saveOff = Not Session.Find(Of Button)(f, "btnSave").Enabled
                        Session.Enter(f, "nudKgPack1", 0.5D)
                        Session.Press(f, "btnCalc")
                        Session.Press(f, "btnSave")
                    Catch ex As Exception
                        failure = ex
                    End Try
                    If f.Visible Then f.DialogResult = DialogResult.Cancel
                End Sub
            timer.Start()
            KeyPress(screen, Keys.F12)
            timer.Dispose()
            If failure IsNot Nothing Then Throw failure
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
            scale.Kill()
            If screen IsNot Nothing Then screen.Close()
        End Try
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
