Imports DevExpress.XtraGrid.Views.Grid

' MM's production screens as the user drives them: the norm MN (a product's materials), the norm margins MNR, the machine
' capacity MMC.
<Collection("Program")>
Public Class MMTests
    Private Const Product = "T38P", Material = "T38M"

    Private Shared Sub Exec(sql As String)
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            .ExecNonTrans()
        End With
    End Sub

    Private Shared Function Rows(sql As String) As String()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Return .ReturnDataTable().Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) CStr(v)))).ToArray()
        End With
    End Function

    Private Shared Function Member(target As Object, name As String) As Object
        Dim f = target.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
        If f IsNot Nothing Then Return f.GetValue(target)
        Return target.GetType().GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).GetValue(target)
    End Function

    ' A product made here (iItem 7) and its material, in unit CAI; the product's norms cleared.
    Private Shared Sub Items()
        Exec("INSERT IGNORE INTO CL_tblItemUM (UMID, UMName1) VALUES ('CAI', 'Cái')")
        Exec("REPLACE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, Factor, Factor1, iItem) VALUES ('" & Product & "', 'Áo thử', 'CAI', 'CAI', 1, 1, 7), ('" & Material & "', 'Vải thử', 'CAI', 'CAI', 1, 1, 2)")
        For Each t In {"MM_tblNormM", "MM_tblNormS", "MM_tblNormJ"}
            Exec("DELETE FROM " & t & " WHERE MRowID IN (SELECT n.MRowID FROM MM_tblNorm n WHERE n.FItemID = '" & Product & "')")
        Next
        Exec("DELETE FROM MM_tblNorm WHERE FItemID = '" & Product & "'")
        JS_dtItem = Nothing : JS_dtUnit = Nothing
    End Sub

    <Fact>
    Public Sub Norm_SavesAProductsMaterialsAndTheyComeBackOnReopen()
        Items()
        Dim screen = Session.Open("MN")
        Dim list = Session.Find(Of DevExpress.XtraGrid.Views.BandedGrid.BandedGridView)(screen, "dgbList")
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "FItemID")) = Product)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList")
        tabs.SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageItem")
        Application.DoEvents()
        Session.Press(screen, "btnAdd")
        Dim lines = CType(Member(screen, "DetailM"), MM.MM_clsNormM)
        lines.DataNewRow()
        Dim grid = Session.Find(Of GridView)(screen, "dgvItemM")
        grid.SetRowCellValue(0, "MItemID", Material)
        grid.SetRowCellValue(0, "QtyUM1", 2.5D)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal({"SX|" & Material & "|2.500000"}, Rows("SELECT n.VerID, m.MItemID, m.QtyUM1 FROM MM_tblNorm n JOIN MM_tblNormM m ON m.MRowID = n.MRowID WHERE n.FItemID = '" & Product & "'"))

        Dim reopened = Session.Open("MN")
        Dim list2 = Session.Find(Of DevExpress.XtraGrid.Views.BandedGrid.BandedGridView)(reopened, "dgbList")
        Assert.Contains(Enumerable.Range(0, list2.RowCount), Function(i) CStr(list2.GetRowCellValue(i, "FItemID")) = Product AndAlso CStr(list2.GetRowCellValue(i, "VerID")) = "SX")
    End Sub

    <Fact>
    Public Sub Margin_SavesAGroupsMarginOverTheNormAndItComesBackOnReopen()
        Exec("INSERT IGNORE INTO CL_tblItemGrp (ItemGrpID, ItemGrpName1) VALUES ('T38G', 'Nhóm thử')")
        Exec("DELETE FROM MM_tblMargin WHERE ItemGrpID = 'T38G'")
        Dim screen = Session.Open("MNR")
        Session.Press(screen, "btnEdit")
        Dim grid = Session.Find(Of GridView)(screen, "dgbList")
        Dim row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "ItemGrpID")) = "T38G")
        grid.SetRowCellValue(row, "OverMF", 5D)
        Session.Press(screen, "btnSave")
        Assert.Equal({"5.0000"}, Rows("SELECT OverMF FROM MM_tblMargin WHERE ItemGrpID = 'T38G'"))

        Dim grid2 = Session.Find(Of GridView)(Session.Open("MNR"), "dgbList")
        Assert.Equal(5D, CDec(grid2.GetRowCellValue(Enumerable.Range(0, grid2.RowCount).Single(Function(i) CStr(grid2.GetRowCellValue(i, "ItemGrpID")) = "T38G"), "OverMF")))
    End Sub

    ' A move takes a material out of an order only up to what the order holds: issued to it less what other moves took out.
    <Fact>
    Public Sub Move_RefusesToTakeMoreOfAMaterialOutOfAnOrderThanItHolds()
        Items()
        Exec("DELETE FROM IM_tblEntryItem WHERE RowID = 'T38I1'")
        Exec("DELETE FROM MM_tmpMoveM WHERE SessionID LIKE 'T38S%'")
        Exec("DELETE FROM MM_tblOrder WHERE MRowID IN ('T38O1', 'T38O2')")
        Exec("INSERT INTO MM_tblOrder (MRowID, OrderID, OrderDate, TransID) VALUES ('T38O1', 'T38O-1', CURDATE(), 'MO'), ('T38O2', 'T38O-2', CURDATE(), 'MO')")
        Exec("INSERT INTO IM_tblEntryItem (RowID, MRowID, MOMRowID, ItemID, QtyUM1, IsInput) VALUES ('T38I1', 'T38E1', 'T38O1', '" & Material & "', 10, 0)")
        Dim move As New MM.MM_clsMove With {.Trans = New JS_clsTrans With {.TransID = "MM"}}
        move.ListLoad(" WHERE 1 = 0")
        move.ListAdd()
        For Each c In {New With {.S = "T38S1", .Qty = 4D, .Over = False}, New With {.S = "T38S2", .Qty = 12D, .Over = True}}
            Exec("INSERT INTO MM_tmpMoveM (SessionID, RowID, MOMRowID1, MOMRowID2, MItemID, QtyUM1) VALUES ('" & c.S & "', 'R1', 'T38O1', 'T38O2', '" & Material & "', " & c.Qty & ")")
            move.SessionID = c.S
            Using Session.Answer(DialogResult.Cancel)
                Assert.Equal(c.Over, move.IsOver1())
            End Using
        Next
    End Sub
End Class
