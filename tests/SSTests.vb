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

    ' The scale screen as the stock voucher's F12 opens it: the weight that the scale stand-in (stubs/Scale) sends through
    ' SerialPort1 is read, the item found by its code is weighed less its packing, and the net is saved on the voucher's
    ' scale session with the quantities it converts to; packing heavier than the gross leaves nothing to save.
    <Fact>
    Public Sub WeightReadFromTheScaleIsSaved()
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, BranchID, iStore) VALUES ('T9SSK', 'Kho cân thử', '" & JS_BranchID & "', 1)")
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID1, UMID2, UMID3, Factor1, Factor3, iDecUM2, iDecUM3) " &
             "VALUES ('T9SSW', 'Cuộn cân thử', 'KG', 'M', 'M', 2, 2, 2, 2)")
        Exec("DELETE FROM SS_tmpItemScale WHERE StoreID = 'T9SSK'")
        Dim link = IO.Path.Combine(IO.Path.GetTempPath(), "welvotro-scale-test")
        Dim exe = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(SSTests).Assembly.Location), "ScaleService.exe")
        Dim scale = Process.Start(New ProcessStartInfo("mono", """" & exe & """ """ & link & """ 25.5") With {
                                  .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardInput = True})
        Try
            scale.StandardOutput.ReadLine()
            Call New SS_clsSetup With {.UserID = JS_LoginID, .PortName = link}.DataSave()
            JS_dtStore = Nothing : Dim stores As New Welvotro.CL.CL_cmbStoreList   ' the stores again, with the one added
            Dim f As New SS_frmScaleItem With {.SessionID = "T9SSW", .TransIV = "IE", .BranchID = JS_BranchID, .ObjectID1 = "",
                                               .ObjectID2 = "", .MenuAllow = New JS_MenuAllow With {.MenuID = "IE"}}
            Dim gross = Session.Find(Of JS_CalcEdit)(f, "nudKgGross")
            Using Session.Answer(DialogResult.Yes)   ' a port that doesn't open is told in a message
                f.Show()
                Dim until = Now.AddSeconds(10)
                Do While gross.Value = 0 AndAlso Now < until
                    Application.DoEvents() : Threading.Thread.Sleep(50)
                Loop
            End Using
            Assert.Equal(25.5D, gross.Value)
            Session.Enter(f, "txtBarcode", "T9SSW")
            KeyPress(Session.Find(Of Control)(f, "txtBarcode"), Keys.Enter)
            Session.Enter(f, "cmbStoreID", "T9SSK")
            Session.Enter(f, "nudKgPack1", 26D)   ' packing heavier than the gross: nothing to save
            Session.Press(f, "btnCalc")
            Assert.False(Session.Find(Of Button)(f, "btnSave").Enabled)
            Session.Enter(f, "nudKgPack1", 0.5D)
            Session.Press(f, "btnCalc")
            Session.Press(f, "btnSave")
            f.Close()
            Dim saved = Table("SELECT KgNet, KgPack1, QtyUM1, QtyUM2, QtyUM3 FROM SS_tmpItemScale WHERE StoreID = 'T9SSK'")
            Assert.Equal(1, saved.Rows.Count)
            Assert.Equal({25D, 0.5D, 25D, 50D, 50D}, saved.Rows(0).ItemArray.Select(Function(v) CDec(v)).ToArray())
        Finally
            scale.Kill()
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
