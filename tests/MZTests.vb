Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.MZ

' MZ's cost screens: the norm price list MZ12 of a product T9ZP (materials 10, labour 5, overhead 2 a unit), the unfinished
' products MZ11 priced by it and the cost-taking factors MZR.
<Collection("Program")>
Public Class MZTests
    Private Const Product = "T9ZP"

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
            Return .ReturnDataTable().Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
        End With
    End Function

    Private Shared Sub Clear()
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, UMID2, Factor, Factor1, iItem) VALUES ('" & Product & "', 'Áo thử', 'CAI', 'CAI', 'HOP', 1, 12, 7)")
        Exec("DELETE FROM MZ_tblInputUnitItem WHERE ItemID = '" & Product & "'")
        Exec("DELETE FROM MZ_tblInputUnit WHERE Memo1 = 'T9Z'")
        Exec("DELETE FROM MZ_tblUnfinishedF WHERE FItemID = '" & Product & "'")
        Exec("DELETE FROM MZ_tblUnfinishedR WHERE ItemID = '" & Product & "'")
        JS_dtItem = Nothing
    End Sub

    Private Shared Sub Invoke(target As Object, method As String, ParamArray args As Object())
        target.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Invoke(target, args)
    End Sub

    ' Entered on MZ12 as the user enters it; its unit cost is the sum of the elements, per box 12 times that.
    <Fact>
    Public Sub InputUnit_SavesTheNormPriceListAndItComesBackOnReopen()
        Clear()
        Dim screen = Session.Open("MZ12")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMemo1", "T9Z")
        Dim items = Session.Find(Of GridView)(screen, "dgvItem")
        Invoke(items, "OnClick", EventArgs.Empty)
        items.SetRowCellValue(0, "ItemID", Product)
        items.SetRowCellValue(0, "CostAmt1", 10D)
        items.SetRowCellValue(0, "CostAmt2", 5D)
        items.SetRowCellValue(0, "CostAmt7", 2D)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal({Product & " 10 5 2"}, Rows("SELECT CONCAT(i.ItemID, ' ', ROUND(i.CostAmt1), ' ', ROUND(i.CostAmt2), ' ', ROUND(i.CostAmt7)) FROM MZ_tblInputUnit u " &
            "JOIN MZ_tblInputUnitItem i ON i.MRowID = u.MRowID WHERE u.Memo1 = 'T9Z'"))
        Dim reopened = Session.Open("MZ12")
        Dim list = Session.Find(Of GridView)(reopened, "dgvList")
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "Memo1")) = "T9Z")
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(reopened, "tabList")
        tabs.SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(reopened, "pageDoc")
        Application.DoEvents()
        items = Session.Find(Of GridView)(reopened, "dgvItem")
        Assert.Equal("Áo thử 17 204", items.GetRowCellValue(0, "ItemName1") & " " & CDec(items.GetRowCellValue(0, "CostUM1")).ToString("0.##") & " " &
                     CDec(items.GetRowCellValue(0, "CostUM2")).ToString("0.##"))
    End Sub

    ' Applying percentages: 4 unfinished units that took 50% of materials and 25% of labour cost 4*10*50% and 4*5*25%.
    <Fact>
    Public Sub UnfinishedF_ApplyingPercentagesPricesTheLinesFromTheNormAndTheSaveKeepsThem()
        Clear()
        Exec("INSERT INTO MZ_tblInputUnit (MRowID, PeriodID, Memo1) VALUES ('T9ZU', '2026/12', 'T9Z')")
        Exec("INSERT INTO MZ_tblInputUnitItem (MRowID, ItemID, CostAmt1, CostAmt2, CostAmt7) VALUES ('T9ZU', '" & Product & "', 10, 5, 2)")
        Dim list As New MZ_clsUnfinishedF With {.SessionID = JS_NewID()}
        list.ListLoad(" WHERE 1=0")
        list.ListAdd()
        list.ItemLoad(True)
        Dim line = list.ItemNew()
        line("FItemID") = Product : line("QtyUM1U") = 4D : line("CostPer1") = 50D : line("CostPer2") = 25D : line("CostPer7") = 0D
        Assert.True(list.ItemSave())
        Assert.True(list.ItemSet())
        list.ItemLoad(True)
        Assert.Equal("20 5 0", String.Join(" ", {"CostAmt1", "CostAmt2", "CostAmt7"}.Select(Function(c) CDec(list.ItemData.Rows(0)(c)).ToString("0.##"))))
        Assert.True(list.ListSave())
        list.ItemLoad(False)
        Assert.Equal("25", CDec(list.ItemData.Rows(0)("CostAmt")).ToString("0.##"))
    End Sub

    <Fact>
    Public Sub UnfinishedR_SavedFactorsComeBackOnReload()
        Clear()
        Dim rates As New MZ_clsUnfinishedR
        rates.ListLoad()
        rates.ListData.Rows.Cast(Of DataRow).Single(Function(r) CStr(r("ItemID")) = Product)("Track02") = 60D
        Assert.True(rates.ListSave())
        rates.ListLoad()
        Assert.Equal(60D, CDec(rates.ListData.Rows.Cast(Of DataRow).Single(Function(r) CStr(r("ItemID")) = Product)("Track02")))
    End Sub
End Class
