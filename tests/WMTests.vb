Imports DevExpress.XtraGrid.Views.Grid

' WM's screens: the material price list WMU (OM_frmOutsidePrice's screen on WM's data), its repricing WMZ1, an order's norm
' (WM_frmNormSO, as SM's order opens it) and the norm reports, on a product T9WP whose MM norm takes 2 m (plus 10% loss) of the
' material T9WM a unit, an order of 10 of it and the vendor T9WV's price list.
<Collection("Program")>
Public Class WMTests
    Private Const Material = "T9WM", Product = "T9WP", Vendor = "T9WV", Order = "T9WO"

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
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsVendor, IsCustomer) VALUES ('" & Vendor & "', 'NCC thử', 1, 0), ('T9WC', 'Khách thử', 0, 1)")
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, UMID2, Factor, Factor1, iItem, iDecUM1) VALUES ('" & Product &
             "', 'Áo thử', 'CAI', 'CAI', 'CAI', 1, 1, 7, 0), ('" & Material & "', 'Vải thử', 'M', 'M', 'KG', 1, 0.5, 2, 2), ('T9WN', 'Chỉ thử', 'M', 'M', 'M', 1, 1, 2, 2)")
        Exec("INSERT IGNORE INTO MM_tblNorm (MRowID, FItemID, iApp) VALUES ('T9WN', '" & Product & "', 3)")
        Exec("INSERT IGNORE INTO MM_tblNormM (RowID, MRowID, MItemID, QtyUM1, LossPer) VALUES ('T9WNM', 'T9WN', '" & Material & "', 2, 10)")
        Exec("DELETE FROM WM_tblNormCostItem WHERE MRowID IN (SELECT MRowID FROM WM_tblNormCost WHERE MatrixID LIKE 'T9%')")
        Exec("DELETE FROM WM_tblNormCostObj WHERE MRowID IN (SELECT MRowID FROM WM_tblNormCost WHERE MatrixID LIKE 'T9%')")
        Exec("DELETE FROM WM_tblNormCost WHERE MatrixID LIKE 'T9%'")
        Exec("DELETE FROM WM_tblNormSO WHERE SOMRowID = '" & Order & "'")
        For Each t In {"WM_tblNormSI WHERE SIMRowID", "GA_tblEntry WHERE MRowID", "SM_tblDeliveryItem WHERE MRowID", "SM_tblDeliverySub WHERE MRowID"}
            Exec("DELETE FROM " & t & " = 'T9WS'")
        Next
        Exec("DELETE FROM SM_tblOrder WHERE MRowID = '" & Order & "'")
        Exec("DELETE FROM SM_tblOrderItem WHERE MRowID = '" & Order & "'")
        Exec("INSERT INTO SM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID) VALUES ('" & Order & "', 'T9WO-1', CURDATE(), 'T9WC', '" & JS_BranchID & "')")
        Exec("INSERT INTO SM_tblOrderItem (RowID, MRowID, ItemID, QtyUM1, iRow) VALUES ('T9WOD', '" & Order & "', '" & Product & "', 10, 1)")
        JS_dtObject = Nothing : JS_dtItem = Nothing
    End Sub

    ' A price list of the vendor's (or, IsBranch, of another branch's own) pricing a material from yesterday to tomorrow.
    Private Shared Sub PriceList(id As String, objectID As String, branchID As String, isBranch As Integer, item As String, cost As Decimal)
        Exec("INSERT INTO WM_tblNormCost (MRowID, MatrixID, BranchID, IsBranch, Date1, Date2) VALUES ('" & id & "', '" & id & "', '" & branchID & "', " & isBranch & ", CURDATE() - INTERVAL 1 DAY, CURDATE() + INTERVAL 1 DAY)")
        Exec("INSERT INTO WM_tblNormCostItem (MRowID, ItemID, CostUM1) VALUES ('" & id & "', '" & item & "', " & cost & ")")
        If objectID <> "" Then Exec("INSERT INTO WM_tblNormCostObj (MRowID, ObjectID) VALUES ('" & id & "', '" & objectID & "')")
    End Sub

    ' A delivery note T9WS of 4 of the order's 10 products (line T9WSD) and 1 more sold without the order (T9WSE).
    Private Shared Sub Invoice()
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, ObjectID, BranchID, TransID) VALUES ('T9WS', 'T9WS-1', CURDATE(), 'T9WC', '" & JS_BranchID & "', 'SI')")
        Exec("INSERT INTO SM_tblDeliveryItem (RowID, MRowID, ItemID, QtyUM1, iRow) VALUES ('T9WSD', 'T9WS', '" & Product & "', 4, 1), ('T9WSE', 'T9WS', '" & Product & "', 1, 2)")
        Exec("INSERT INTO SM_tblDeliverySub (RowID, MRowID, SOMRowID, SODRowID) VALUES ('T9WSD', 'T9WS', '" & Order & "', 'T9WOD')")
    End Sub

    Private Shared Sub Invoke(target As Object, method As String, ParamArray args As Object())
        target.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Invoke(target, args)
    End Sub

    ' A new price list T9BG on the WMU screen, its header entered and a first material line, as the user enters them.
    Private Shared Function NewPriceList(cost As Decimal) As Form
        Dim screen = Session.Open("WMU")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtPriceID", "T9BG")
        Session.Enter(screen, "txtMemo1", "Bảng giá thử")
        Session.Enter(screen, "chkIsBranch", True)
        Dim items = Session.Find(Of GridView)(screen, "dgvItem")
        Invoke(items, "OnClick", EventArgs.Empty)
        items.SetRowCellValue(0, "ItemID", Material)
        items.SetRowCellValue(0, "CostUM1", cost)
        Return screen
    End Function

    Private Shared Sub Save(screen As Form)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
    End Sub

    <Fact>
    Public Sub NormCost_SavesThePriceListWithItsMaterialAndVendorAndItComesBackOnReopenAndPrinted()
        Clear()
        Dim screen = NewPriceList(7D)
        Dim vendors = Session.Find(Of GridView)(screen, "dgvObj")
        Invoke(vendors, "OnClick", EventArgs.Empty)
        vendors.SetRowCellValue(0, "ObjectID", Vendor)
        Save(screen)
        Assert.Equal({"1 " & Material & " 7 " & Vendor}, Rows("SELECT CONCAT(p.IsBranch, ' ', i.ItemID, ' ', ROUND(i.CostUM1), ' ', o.ObjectID) FROM WM_tblNormCost p " &
            "JOIN WM_tblNormCostItem i ON i.MRowID = p.MRowID JOIN WM_tblNormCostObj o ON o.MRowID = p.MRowID WHERE p.MatrixID = 'T9BG'"))
        Dim reopened = Session.Open("WMU")
        Dim list = Session.Find(Of GridView)(reopened, "dgvList")
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "MatrixID")) = "T9BG")
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(reopened, "tabList")
        tabs.SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(reopened, "pageDoc")
        Application.DoEvents()
        Dim items = Session.Find(Of GridView)(reopened, "dgvItem")
        Assert.Equal("Vải thử 7 14", items.GetRowCellValue(0, "ItemName1") & " " & CDec(items.GetRowCellValue(0, "CostUM1")).ToString("0.##") & " " &
                     CDec(items.GetRowCellValue(0, "CostUM2")).ToString("0.##"))
        Session.Press(reopened, "btnPrint")
        Assert.Contains("Vải thử", String.Join(" ", Session.Printed(Application.OpenForms.OfType(Of Welvotro.FR.FR_frmMaster).Last())))
    End Sub

    <Fact>
    Public Sub NormCost_AMaterialWithoutItsPriceIsRefused()
        Clear()
        Dim screen = NewPriceList(0D)
        Save(screen)
        Assert.Empty(Rows("SELECT MRowID FROM WM_tblNormCost WHERE MatrixID = 'T9BG'"))
        Dim items = Session.Find(Of GridView)(screen, "dgvItem")
        Assert.NotEmpty(items.GetDataRow(0).GetColumnError("CostUM1"))
    End Sub

    ' The order's norm: 10 products of 2 m plus 10% loss is 22 m (11 kg), at the vendor's 7 the metre.
    <Fact>
    Public Sub NormSO_CalculatedFromTheProductsNormAndPriceListIsSavedForTheOrder()
        Clear()
        PriceList("T9L1", "", JS_BranchID, 0, Material, 7D)
        Dim screen As New Welvotro.WM.WM_frmNormSO With {.SOMRowID = Order, .SOID = "T9WO-1", .SODate = Today, .ObjectName = "Khách thử",
            .MenuAllow = New JS_MenuAllow With {.MenuID = "WO", .IsEdit = True, .IsAdd = True}}
        screen.Show()
        Application.DoEvents()
        Session.Press(screen, "btnEdit")
        Session.Press(screen, "btnTool")
        Session.Press(screen, "btnNorm")
        Save(screen)
        Assert.Equal({Material & " 22 11 7 154 " & Product}, Rows("SELECT CONCAT(ItemID, ' ', ROUND(QtyUM1), ' ', ROUND(QtyUM2), ' ', ROUND(CostUM1), ' ', ROUND(CostAmt), ' ', Remark1) FROM WM_tblNormSO WHERE SOMRowID = '" & Order & "'"))
        screen.Dispose()
    End Sub

    ' The invoice's norm: the order line's share of the order's norm (4/10 of 22 m at the order's 5) and, for the line sold
    ' without the order, the product's own norm at the price list's 7 (2.2 m); the voucher it goes on is kept.
    <Fact>
    Public Sub NormSI_CalculatedFromTheOrdersNormOrTheProductsIsSavedForTheInvoice()
        Clear()
        Invoice()
        PriceList("T9L1", "", JS_BranchID, 0, Material, 7D)
        Exec("INSERT INTO WM_tblNormSO (SOMRowID, SODRowID, ItemID, QtyUM1, CostUM1, CostAmt) VALUES ('" & Order & "', 'T9WOD', '" & Material & "', 22, 5, 110)")
        Dim screen As New Welvotro.WM.WM_frmNormSI With {.SIMRowID = "T9WS", .SIID = "T9WS-1", .SIDate = Today, .BranchID = JS_BranchID, .iData = 1,
            .DebtID = "T9WD", .RefID = "T9WS-1", .DebtObjID = "T9WC", .ObjectName = "Khách thử",
            .MenuAllow = New JS_MenuAllow With {.MenuID = "WI", .IsEdit = True, .IsAdd = True}}
        screen.Show()
        Application.DoEvents()
        Session.Press(screen, "btnEdit")
        Session.Press(screen, "btnTool")
        Session.Press(screen, "btnNorm")
        Save(screen)
        Assert.Equal({"T9WD T9WOD 8.8 44", "T9WD  2.2 15"}, Rows("SELECT CONCAT(DebtID, ' ', SODRowID, ' ', ROUND(QtyUM1, 1), ' ', ROUND(CostAmt)) FROM WM_tblNormSI WHERE SIMRowID = 'T9WS' ORDER BY iRow"))
        screen.Dispose()
    End Sub

    ' The vendor's list reprices the order's material; the thread, priced only by another vendor's list and by another branch's
    ' own list, keeps its cost.
    <Fact>
    Public Sub NormCostReset_PutsTheVendorsPricesOnTheNormLinesOnlyFromTheListsThatApply()
        Clear()
        PriceList("T9L1", Vendor, JS_BranchID, 0, Material, 7D)
        PriceList("T9L2", "T9WC", JS_BranchID, 0, "T9WN", 9D)
        PriceList("T9L3", "", "T9XX", 1, "T9WN", 8D)
        Exec("INSERT INTO WM_tblNormSO (SOMRowID, SODRowID, ItemID, QtyUM1, QtyUM2, CostUM1, CostAmt) VALUES ('" & Order & "', 'T9WOD', '" & Material & "', 22, 11, 5, 110), ('" & Order & "', 'T9WOD', 'T9WN', 10, 10, 3, 30)")
        Dim screen = Session.Open("WMZ1")
        Session.Enter(screen, "cmbTransID", "SO")
        Session.Enter(screen, "cmbPeriodID", Rows("SELECT PeriodID FROM AD_tblPeriodList WHERE CURDATE() BETWEEN Date1 AND Date2 AND iPeriodic = 1").First())
        Session.Enter(screen, "txtObjectID", Vendor)
        Session.Press(screen, "btnAdd")
        Session.Press(screen, "btnEdit")
        Session.Press(screen, "btnSave")
        Assert.Equal({Material & " 7 154 14", "T9WN 3 30 0"}, Rows("SELECT CONCAT(ItemID, ' ', ROUND(CostUM1), ' ', ROUND(CostAmt), ' ', ROUND(CostUM2)) FROM WM_tblNormSO WHERE SOMRowID = '" & Order & "' ORDER BY ItemID"))
    End Sub

    ' The reports' grids on an order of 10 products whose norm takes 22 m of material and 10 m of thread, and an invoice of 4 of
    ' them (plus 1 more) that took 8.8 m of material and all the thread: each report's row of the key, in its column ("" none), by
    ' the option (2: the order alone); its print previews the same rows.
    <Theory>
    <InlineData("WM11", "ItemID", Material, "QtyUM1B", "13.2")>
    <InlineData("WM13", "ItemID", Material, "QtyOut", "8.8")>
    <InlineData("WM14", "ItemID", Material, "QtyUM1", "8.8")>
    <InlineData("WM15", "ProductID", Product, "CostAmt", "74")>
    <InlineData("WM17", "ItemID", Material, "CostAmt", "44")>
    <InlineData("WM17", "ItemID", Material, "CostAmt", "110", 2)>
    <InlineData("WM18", "ItemID", Material, "QtyUM1I", "8.8")>
    <InlineData("WM18", "ItemID", Material, "QtyUM1O", "22", 2)>
    <InlineData("WM19", "ItemID", Material, "QtyUM1D", "-13.2")>
    <InlineData("WM19", "ItemID", Material, "QtyUM1D", "-13.2", 2)>
    <InlineData("WM19", "ItemID", "T9WN", "QtyUM1D", "")>
    Public Sub Reports_GridShowsTheNormsOfTheOrdersAndInvoicesAndPrintsThem(code As String, keyColumn As String, key As String, column As String, expected As String, Optional opt As Byte = 1)
        Clear()
        Invoice()
        Exec("INSERT INTO WM_tblNormSO (SOMRowID, SODRowID, ItemID, QtyUM1, CostUM1, CostAmt, Remark1) VALUES ('" & Order & "', 'T9WOD', '" & Material & "', 22, 5, 110, '" & Product & "'), ('" & Order & "', 'T9WOD', 'T9WN', 10, 3, 30, '" & Product & "')")
        Exec("INSERT INTO WM_tblNormSI (SIMRowID, SOMRowID, SODRowID, ItemID, QtyUM1, CostUM1, CostAmt, Remark1) VALUES ('T9WS', '" & Order & "', 'T9WOD', '" & Material & "', 8.8, 5, 44, '" & Product & "'), ('T9WS', '" & Order & "', 'T9WOD', 'T9WN', 10, 3, 30, '" & Product & "')")
        Dim screen = Session.Open(code)
        If opt = 2 Then
            Session.Find(Of Welvotro.AP.AP_Option2)(screen, "AP_Option21").Value = opt
            Session.Enter(Session.Find(Of Control)(screen, "AP_SOListed1"), "txtID", "T9WO-1")
        End If
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Dim rows = Enumerable.Range(0, grid.RowCount).Where(Function(i) CStr(grid.GetRowCellValue(i, keyColumn)) = key)
        Assert.Equal(expected, String.Join(" ", rows.Select(Function(i) CDec(grid.GetRowCellValue(i, column)).ToString("0.##"))))
        Session.Press(screen, "btnPrint")
        Assert.Equal(expected <> "", String.Join(" ", Session.Printed(Application.OpenForms.OfType(Of Welvotro.FR.FR_frmMaster).Last())).Contains(key))
    End Sub
End Class
