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
End Class
