Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.YS

' YS, the shoe warehouse by barcode: its catalogs, the cartons (YSP) and packing lists (YSK), the scans of boxes and cartons
' in, out and between stores, and the reports on them. The products, stores and objects are put in as rows.
<Collection("Program")>
Public Class YSTests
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

    ''' <summary>A shoe YT1 (item barcode 701) in red and size 40 (barcodes R, 40: product barcode 701R40), stores YK1, YK2, customer YC1.</summary>
    Private Shared Sub Products()
        Exec("INSERT IGNORE INTO YS_tblItem (ItemID, ItemName1, UMname, Barcode) VALUES ('YT1', 'Giày thử', 'Đôi', '701')")
        Exec("INSERT IGNORE INTO YS_tblColor (ColorID, ColorName1, Barcode) VALUES ('YRED', 'Đỏ', 'R')")
        Exec("INSERT IGNORE INTO YS_tblSize (SizeID, SizeName1, Barcode) VALUES ('Y40', 'Cỡ 40', '40')")
        Exec("INSERT IGNORE INTO YS_tblBarcode (Barcode, ItemID, ColorID, SizeID) VALUES ('701R40', 'YT1', 'YRED', 'Y40')")
        Exec("INSERT IGNORE INTO YS_tblStore (StoreID, StoreName1) VALUES ('YK1', 'Kho thử 1'), ('YK2', 'Kho thử 2')")
        Exec("INSERT IGNORE INTO YS_tblObject (ObjectID, ObjectName1) VALUES ('YC1', 'Khách thử')")
    End Sub

    ''' <summary>A carton of PO po with pairs of 701R40, made as rows.</summary>
    Private Shared Sub Carton(id As String, po As String, pairs As Integer)
        Exec("DELETE FROM YS_tblScan WHERE PackID = '" & id & "'")
        Exec("DELETE FROM YS_tblPackageItem WHERE PackID = '" & id & "'")
        Exec("DELETE FROM YS_tblPackage WHERE PackID = '" & id & "'")
        Exec("INSERT INTO YS_tblPackage (PackID, ObjectID, SONo, PONo, PackNo, KgBag, CreatorID) VALUES ('" & id & "', 'YC1', 'YSO1', '" & po & "', 1, 0.5, 'ADMIN')")
        Exec("INSERT INTO YS_tblPackageItem (RowID, PackID, ItemID, ColorID, SizeID, QtyPair, KgNet, KgGross) VALUES ('" & id & "1', '" & id & "', 'YT1', 'YRED', 'Y40', " & pairs & ", 0.5, 0.6)")
    End Sub

    Private Shared Sub KeyEnter(screen As Control, box As String, text As String)
        Dim ctl = Session.Find(Of Control)(screen, box)
        ctl.Text = text
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(ctl, {New KeyEventArgs(Keys.Enter)})
        Application.DoEvents()
    End Sub

    ''' <summary>Does the work on the dialog of type T that open shows, as the user would, before it closes.</summary>
    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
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
                                       f.Dispose()
                                   End Try
                               End Sub
        timer.Start()
        open()
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    ' Each catalog adds a row from its boxes, and the row comes back in its list on reopening.
    <Theory>
    <InlineData("YSC", "YS_tblColor", "txtColorID", "txtColorName1", "")>
    <InlineData("YSZ", "YS_tblSize", "txtSizeID", "txtSizeName1", "")>
    <InlineData("YSI", "YS_tblItem", "txtItemID", "txtItemName1", "txtUMname")>
    <InlineData("YSS", "YS_tblStore", "txtStoreID", "txtStoreName1", "")>
    <InlineData("YSO", "YS_tblObject", "txtObjectID", "txtObjectName1", "txtAddress1")>
    Public Sub Catalog_SavesAndReopens(code As String, table As String, keyBox As String, nameBox As String, more As String)
        Dim key = "YN" & code
        Exec("DELETE FROM " & table & " WHERE " & keyBox.Substring(3) & " = '" & key & "'")
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, keyBox, key)
        Session.Enter(screen, nameBox, "Tên " & code)
        If more <> "" Then Session.Enter(screen, more, "Đôi")
        Session.Press(screen, "btnSave")
        Assert.Equal(1, CInt(CType(screen, JS_Form).iStatus))
        Dim grid = Session.Find(Of GridView)(Session.Open(code), "dgvList")
        Dim found = Enumerable.Range(0, grid.RowCount).Where(Function(i) CStr(grid.GetRowCellValue(i, keyBox.Substring(3))) = key).ToList()
        Assert.Equal("Tên " & code, grid.GetRowCellValue(found.Single(), nameBox.Substring(3)))
    End Sub

    ' YSB: a product barcode saved with its box left empty takes the item's, colour's and size's barcodes joined.
    <Fact>
    Public Sub Barcode_IsMadeFromItemColourAndSize()
        Products()
        Exec("DELETE FROM YS_tblBarcode WHERE Barcode = '701R40'")
        Dim screen = Session.Open("YSB")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkItemID", "YT1")
        Session.Enter(screen, "slkColorID", "YRED")
        Session.Enter(screen, "slkSizeID", "Y40")
        Session.Press(screen, "btnSave")
        Assert.Equal("YT1", Value("SELECT ItemID FROM YS_tblBarcode WHERE Barcode = '701R40'"))
    End Sub

    ' YSP: a carton entered with a line of 10 pairs is saved under a new carton code with its weights; it reopens with its line.
    <Fact>
    Public Sub Package_SavesTheCartonAndItsLines()
        Products()
        Exec("DELETE i, p FROM YS_tblPackage p LEFT JOIN YS_tblPackageItem i ON i.PackID = p.PackID WHERE p.SONo = 'YSP1'")
        Dim screen = Session.Open("YSP")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", "YC1")
        Session.Enter(screen, "txtSOno", "YSP1")
        Session.Enter(screen, "txtPOno", "YPO1")
        Session.Enter(screen, "nudKgBag", 0.5D)
        Dim items = Session.Find(Of GridView)(screen, "dgbItem")
        items.GetType().GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public,
                                  Nothing, {GetType(EventArgs)}, Nothing)?.Invoke(items, {EventArgs.Empty})
        Assert.True(items.RowCount > 0)
        items.SetRowCellValue(0, "ItemID", "YT1")
        items.SetRowCellValue(0, "ColorID", "YRED")
        items.SetRowCellValue(0, "SizeID", "Y40")
        items.SetRowCellValue(0, "QtyPair", 10D)
        items.SetRowCellValue(0, "KgNet", 0.5D)
        items.SetRowCellValue(0, "KgGross", 0.6D)
        Session.Press(screen, "btnSave")
        Assert.Equal(1, CInt(CType(screen, JS_Form).iStatus))
        Dim id = CStr(Value("SELECT PackID FROM YS_tblPackage WHERE SONo = 'YSP1'"))
        Assert.Equal(id, Session.Find(Of Control)(screen, "txtPackID").Text)
        Dim list = Session.Find(Of GridView)(Session.Open("YSP"), "dgvList")
        Dim row = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "PackID")) = id)
        Assert.Equal({10D, 5D, 6.5D}, {"QtyPair", "KgNet", "KgGross"}.Select(Function(f) CDec(list.GetRowCellValue(row, f))))
    End Sub

    ' YSK: the cartons picked for the customer (Đóng gói) become the packing list's lines; saved, it keeps them, and a carton
    ' on a packing list is offered no more.
    <Fact>
    Public Sub Packing_TakesThePickedCartons()
        Products()
        Carton("YPK1", "YPO2", 6)
        Exec("DELETE FROM YS_tblPackingItem WHERE PackID = 'YPK1'")
        Exec("DELETE FROM YS_tblPacking WHERE InvoiceNo = 'YINV1'")
        Dim screen = Session.Open("YSK")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", "YC1")
        Session.Enter(screen, "cmbBranchID", JS_BranchID)
        Session.Enter(screen, "txtInvoiceNo", "YINV1")
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
        OnDialog(Of YS_frmPackingItem)(Sub(f)
                                           Dim list = Session.Find(Of JS_GridView)(f, "dgvList")
                                           list.CheckSelection.SelectRow(Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "PackID")) = "YPK1"), True)
                                           Session.Press(f, "btnPrint")
                                       End Sub, Sub() Session.Press(screen, "btnPack"))
        Assert.Equal(6D, CDec(Session.Find(Of GridView)(screen, "dgbItem").GetRowCellValue(0, "QtyPair")))
        Session.Press(screen, "btnSave")
        Assert.Equal(1, CInt(CType(screen, JS_Form).iStatus))
        Assert.Equal("YINV1", Value("SELECT g.InvoiceNo FROM YS_tblPacking g JOIN YS_tblPackingItem k ON k.MRowID = g.MRowID WHERE k.PackID = 'YPK1'"))
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", "YC1")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
        OnDialog(Of YS_frmPackingItem)(Sub(f)
                                           Dim list = Session.Find(Of JS_GridView)(f, "dgvList")
                                           Assert.DoesNotContain("YPK1", Enumerable.Range(0, list.RowCount).Select(Function(i) CStr(list.GetRowCellValue(i, "PackID"))))
                                           f.Close()
                                       End Sub, Sub() Session.Press(screen, "btnPack"))
    End Sub

    ' YSP and YSK: undoing an Add on an empty list leaves the screen empty, with nothing to edit.
    <Theory>
    <InlineData("YSP", "YS_tblPackage")>
    <InlineData("YSK", "YS_tblPacking")>
    Public Sub UndoOfAddOnAnEmptyList_LeavesItEmpty(code As String, table As String)
        Exec("UPDATE " & table & " SET CreatorID = ''")
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnAdd")
        Using Session.Answer(DialogResult.Yes)
            Session.Press(screen, "btnUndo")
        End Using
        Assert.Equal(0, CInt(CType(screen, JS_Form).iStatus))
    End Sub

    ' YSV: a product barcode is taken in at once; an item's own barcode waits for the colour and size code; an unknown code is
    ' refused. Each box taken in is a row of the list.
    <Fact>
    Public Sub BoxIn_TakesProductAndTwoPartCodes()
        Products()
        Exec("DELETE FROM YS_tblScan WHERE ItemID = 'YT1' AND PackID = ''")
        Dim screen = Session.Open("YSV")
        Session.Enter(screen, "slkStoreID", "YK1")
        KeyEnter(screen, "txtScan", "701R40")
        KeyEnter(screen, "txtScan", "701")
        Assert.Equal("701", Session.Find(Of Control)(screen, "txtBarcode").Text)
        KeyEnter(screen, "txtScan", "R40")
        KeyEnter(screen, "txtScan", "999")
        Assert.Equal(2, Session.Find(Of GridView)(screen, "dgvList").RowCount)
        Assert.Equal(2L, CLng(Value("SELECT COUNT(*) FROM YS_tblScan WHERE Barcode = '701R40' AND StoreID2 = 'YK1' AND iTrans = 2")))
    End Sub

    ' YSM, then YSR: a box can't be moved into the store it leaves; moved to another, it is taken out of that one.
    <Fact>
    Public Sub BoxMoveAndOut_TakeFromTheirStores()
        Products()
        Exec("DELETE FROM YS_tblScan WHERE ItemID = 'YT1' AND iTrans IN (0, 1)")
        Dim screen = Session.Open("YSM")
        Session.Enter(screen, "slkStoreID1", "YK1")
        Session.Enter(screen, "slkStoreID2", "YK1")
        KeyEnter(screen, "txtScan", "701R40")
        Session.Enter(screen, "slkStoreID2", "YK2")
        KeyEnter(screen, "txtScan", "701R40")
        Assert.Equal("YK1>YK2", Value("SELECT GROUP_CONCAT(StoreID1, '>', StoreID2) FROM YS_tblScan WHERE ItemID = 'YT1' AND iTrans = 0"))
        screen = Session.Open("YSR")
        Session.Enter(screen, "slkStoreID", "YK2")
        KeyEnter(screen, "txtScan", "701R40")
        Assert.Equal(1, Session.Find(Of GridView)(screen, "dgvList").RowCount)
        Assert.Equal("YK2", Value("SELECT StoreID1 FROM YS_tblScan WHERE ItemID = 'YT1' AND iTrans = 1"))
    End Sub

    ' YST, YSN, then YSG: a carton of the PO is taken into a store, not twice, and another PO's carton is refused; moved to
    ' another store, it is taken out of that one only, and the stock report (YS6) follows it.
    <Fact>
    Public Sub CartonInAndOut_MoveTheStock()
        Products()
        Carton("YPC1", "YPO3", 4)
        Carton("YPC2", "YPO9", 4)
        Dim screen = Session.Open("YST")
        Session.Enter(screen, "slkStoreID2", "YK2")
        Session.Enter(screen, "txtPONo", "YPO3")
        For Each code In {"YPC1", "YPC1", "YPC2"}
            KeyEnter(screen, "txtPackID", code)
        Next
        Assert.Equal({"YPC1"}, Listed(screen))
        Assert.Equal({"YPC1"}, Stock())
        screen = Session.Open("YSN")
        Session.Enter(screen, "slkStoreID1", "YK2")
        Session.Enter(screen, "slkStoreID2", "YK1")
        Session.Enter(screen, "txtPONo", "YPO3")
        KeyEnter(screen, "txtPackID", "YPC1")
        Assert.Equal({"YPC1"}, Listed(screen))
        Assert.Empty(Stock())
        screen = Session.Open("YSG")
        Session.Enter(screen, "slkStoreID1", "YK2")
        Session.Enter(screen, "txtPONo", "YPO3")
        KeyEnter(screen, "txtPackID", "YPC1")
        Assert.Empty(Listed(screen))
        Session.Enter(screen, "slkStoreID1", "YK1")
        KeyEnter(screen, "txtPackID", "YPC1")
        Assert.Equal({"YPC1"}, Listed(screen))
        Assert.Equal("", Value("SELECT YS_fnPackStore('YPC1')"))
    End Sub

    ''' <summary>The cartons of this test (YPC*) on a scan screen's list.</summary>
    Private Shared Function Listed(screen As Form) As String()
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        Return Enumerable.Range(0, grid.RowCount).Select(Function(i) CStr(grid.GetRowCellValue(i, "PackID"))).Where(Function(p) p.StartsWith("YPC")).ToArray()
    End Function

    ''' <summary>The cartons of PO YPO3 in store YK2 on YS6's grid (the cartons in store at today's end).</summary>
    Private Shared Function Stock() As String()
        Dim screen = Session.Open("YS6")
        Session.Enter(screen, "txtPONo", "YPO3")
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Return Enumerable.Range(0, grid.RowCount).Where(Function(i) CStr(grid.GetRowCellValue(i, "StoreID")) = "YK2").Select(Function(i) CStr(grid.GetRowCellValue(i, "PackID"))).ToArray()
    End Function

    ' YST's boxes (YSTB): a carton is taken in box by box; it is saved only when every pair of it has been scanned, and one box
    ' too many is refused.
    <Fact>
    Public Sub CartonByBoxes_SavesOnlyWhenFull()
        Products()
        Carton("YPB1", "YPO4", 2)
        Dim screen = Session.Open("YST")
        Session.Enter(screen, "slkStoreID2", "YK1")
        Session.Enter(screen, "txtPONo", "YPO4")
        OnDialog(Of YS_frmScanP2B)(Sub(f)
                                       KeyEnter(f, "txtPackID", "YPB1")
                                       KeyEnter(f, "txtBarcode", "701R40")
                                       Session.Press(f, "btnSave")
                                       Assert.Equal(0L, CLng(Value("SELECT COUNT(*) FROM YS_tblScan WHERE PackID = 'YPB1'")))
                                       KeyEnter(f, "txtBarcode", "701R40")
                                       KeyEnter(f, "txtBarcode", "701R40")
                                       Assert.EndsWith("đã quét đủ 2 hộp.", JS_ErrorPro.GetError(Session.Find(Of Control)(f, "txtBarcode")))
                                       Assert.Equal(2D, CDec(Session.Find(Of GridView)(f, "dgvBox").GetRowCellValue(0, "QtyBox")))
                                       Session.Press(f, "btnSave")
                                       f.Close()
                                   End Sub, Sub() Session.Press(screen, "btnBox"))
        Assert.Equal("YK1", Value("SELECT StoreID2 FROM YS_tblScan WHERE PackID = 'YPB1' AND iTrans = 2"))
    End Sub

    ' YSZ2: the pairs taken in by box and by carton and taken out, by product, over the period.
    <Fact>
    Public Sub ProductSummary_CountsBoxesAndCartons()
        Products()
        Carton("YPZ1", "YPO5", 3)
        Exec("DELETE FROM YS_tblScan WHERE ItemID = 'YT1' OR PackID LIKE 'YP%'")
        Exec("INSERT INTO YS_tblScan (RowID, iTrans, StoreID2, Barcode, ItemID, ColorID, SizeID, QtyBox) VALUES ('YZS1', 2, 'YK1', '701R40', 'YT1', 'YRED', 'Y40', 1)")
        Exec("INSERT INTO YS_tblScan (RowID, iTrans, StoreID2, Barcode, PackID) VALUES ('YZS2', 2, 'YK1', 'YPZ1', 'YPZ1')")
        Exec("INSERT INTO YS_tblScan (RowID, iTrans, StoreID1, Barcode, ItemID, ColorID, SizeID, QtyBox) VALUES ('YZS3', 1, 'YK1', '701R40', 'YT1', 'YRED', 'Y40', 1)")
        Dim screen = Session.Open("YSZ2")
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Dim row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "ItemID")) = "YT1")
        Assert.Equal({4D, 1D, 3D}, {"QtyIn", "QtyOut", "QtyClose"}.Select(Function(f) CDec(grid.GetRowCellValue(row, f))))
    End Sub

    ' YSP's print: the carton picked on the list is printed on its label (YSP1) through YS_prtPackage.
    <Fact>
    Public Sub PackageLabel_PrintsThePickedCarton()
        Products()
        Carton("YPL1", "YPO6", 5)
        Dim screen = Session.Open("YSP")
        Dim list = Session.Find(Of JS_GridView)(screen, "dgvList")
        list.CheckSelection.SelectRow(Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "PackID")) = "YPL1"), True)
        OnDialog(Of YS_prtPackage)(Sub(f)
                                       Session.Enter(f, "cmbReportID", "FRYSP01")
                                       Session.Press(f, "btnPrint")
                                       If f.Visible Then f.Dispose()
                                   End Sub, Sub() Session.Press(screen, "btnPrint"))
        Dim preview = String.Join(" ", Session.Printed(Application.OpenForms.OfType(Of Welvotro.FR.FR_frmMaster).Last()))
        Assert.Contains("YPL1", preview)
        Assert.Contains("YPO6", preview)
    End Sub

    ' YS8 prints the cartons of the PO that no scan has put in a store.
    <Fact>
    Public Sub UnstoredCartons_Print()
        Products()
        Carton("YPU1", "YPO8", 1)
        Dim screen = Session.Open("YS8")
        Session.Enter(screen, "txtPONo", "YPO8")
        Session.Press(screen, "btnPrint")
        Assert.Contains("YPU1", String.Join(" ", Session.Printed(Application.OpenForms.OfType(Of Welvotro.FR.FR_frmMaster).Last())))
    End Sub

    ' YSP's Excel import (YSPL.xlsx, sheet YS_tmpPackage): the lines of one carton (customer, SO, PO, carton number) make one new
    ' carton with all of them, listed after the import.
    <Fact>
    Public Sub Package_ImportGathersACartonsLines()
        Products()
        Exec("DELETE i, p FROM YS_tblPackage p LEFT JOIN YS_tblPackageItem i ON i.PackID = p.PackID WHERE p.SONo = 'YSI1'")
        Dim screen = Session.Open("YSP")
        Dim tool = Session.Find(Of JS_Button)(Session.Find(Of JS_FindBar)(screen, "JS_FindBar1"), "btnTool")
        Dim file = Workbook("YS_tmpPackage", {"ObjectID", "SONo", "PONo", "PackNo", "ItemID", "ColorID", "SizeID", "QtyPair", "KgNet", "KgGross", "KgBag", "DimL", "DimW", "DimH"},
                            {({"YC1", "YSI1", "YPI1", "1", "YT1", "YRED", "Y40", "2", "0.5", "0.6", "0.4", "60", "40", "30"}),
                             ({"YC1", "YSI1", "YPI1", "1", "YT1", "YRED", "Y41", "3", "0.5", "0.6", "0.4", "60", "40", "30"})})
        OnDialog(Of AP_ImportExcel)(Sub(f)
                                        Session.Find(Of Control)(f, "txtFile").Text = file
                                        Session.Find(Of JS_ActionBar)(f, "JS_ActionBar1").SaveEnable = True
                                        Session.Press(f, "btnSave")
                                        Session.Find(Of GridView)(f, "dgvSheet").SelectRow(0)
                                        Session.Press(f, "btnSave")
                                        If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                                    End Sub, Sub() tool.MenuStrip.Items("btnExcel").PerformClick())
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        Assert.Equal(1, grid.RowCount)
        Assert.Equal(5D, CDec(grid.GetRowCellValue(0, "QtyPair")))
        Assert.Equal(2L, CLng(Value("SELECT COUNT(*) FROM YS_tblPackageItem WHERE PackID = '" & CStr(grid.GetRowCellValue(0, "PackID")) & "'")))
    End Sub

    ''' <summary>A workbook of one sheet: a header row and rows of values.</summary>
    Private Shared Function Workbook(sheet As String, header As String(), values As String()()) As String
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), sheet & ".xlsx")
        Dim row = Function(r As String()) "<row>" & String.Concat(r.Select(Function(v) "<c t=""inlineStr""><is><t>" & Security.SecurityElement.Escape(v) & "</t></is></c>")) & "</row>"
        Dim ns = "http://schemas.openxmlformats.org/", rels = " xmlns=""" & ns & "package/2006/relationships""><Relationship Id=""rId1"" Type=""" & ns & "officeDocument/2006/relationships/"
        Dim zips = Reflection.Assembly.Load("System.IO.Compression, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089")
        Dim zip As Object = Activator.CreateInstance(zips.GetType("System.IO.Compression.ZipArchive"), IO.File.Create(file), [Enum].ToObject(zips.GetType("System.IO.Compression.ZipArchiveMode"), 1))
        For Each part In {({"[Content_Types].xml", "<Types xmlns=""" & ns & "package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/><Override PartName=""/xl/worksheets/sheet1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/></Types>"}),
                          ({"_rels/.rels", "<Relationships" & rels & "officeDocument"" Target=""xl/workbook.xml""/></Relationships>"}),
                          ({"xl/workbook.xml", "<workbook xmlns=""" & ns & "spreadsheetml/2006/main"" xmlns:r=""" & ns & "officeDocument/2006/relationships""><sheets><sheet name=""" & sheet & """ sheetId=""1"" r:id=""rId1""/></sheets></workbook>"}),
                          ({"xl/_rels/workbook.xml.rels", "<Relationships" & rels & "worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>"}),
                          ({"xl/worksheets/sheet1.xml", "<worksheet xmlns=""" & ns & "spreadsheetml/2006/main""><sheetData>" & row(header) & String.Concat(values.Select(row)) & "</sheetData></worksheet>"})}
            Using w As New IO.StreamWriter(CType(zip.CreateEntry(part(0)).Open(), IO.Stream))
                w.Write("<?xml version=""1.0"" encoding=""UTF-8""?>" & part(1))
            End Using
        Next
        zip.Dispose()
        Return file
    End Function

    ' Each report's grid lists what the scans and packing lists of the period hold: boxes in (YS1) and out (YS2), a carton in
    ' (YS3) and out (YS4), on a packing list (YS5), its order (YSZ1) and the carton's size (YSZ3).
    <Theory>
    <InlineData("YS1", "Remark", "YRPT-IN")>
    <InlineData("YS2", "Remark", "YRPT-OUT")>
    <InlineData("YS3", "PackID", "YPR1")>
    <InlineData("YS4", "PackID", "YPR1")>
    <InlineData("YS5", "PackID", "YPR1")>
    <InlineData("YSZ1", "PONo", "YPOR")>
    <InlineData("YSZ3", "DimL", "61")>
    Public Sub Report_ListsThePeriodsRows(code As String, field As String, expected As String)
        Products()
        Carton("YPR1", "YPOR", 2)
        Exec("UPDATE YS_tblPackage SET DimL = 61 WHERE PackID = 'YPR1'")
        Exec("DELETE FROM YS_tblScan WHERE RowID LIKE 'YRS%'")
        Exec("DELETE FROM YS_tblPackingItem WHERE MRowID = 'YRP1'")
        Exec("DELETE FROM YS_tblPacking WHERE MRowID = 'YRP1'")
        Exec("INSERT INTO YS_tblScan (RowID, iTrans, StoreID1, StoreID2, Barcode, ItemID, ColorID, SizeID, QtyBox, PackID, Remark) VALUES " &
             "('YRS1', 2, '', 'YK1', '701R40', 'YT1', 'YRED', 'Y40', 1, '', 'YRPT-IN'), ('YRS2', 1, 'YK1', '', '701R40', 'YT1', 'YRED', 'Y40', 1, '', 'YRPT-OUT'), " &
             "('YRS3', 2, '', 'YK1', 'YPR1', '', '', '', 0, 'YPR1', ''), ('YRS4', 1, 'YK1', '', 'YPR1', '', '', '', 0, 'YPR1', '')")
        Exec("INSERT INTO YS_tblPacking (MRowID, ObjectID, InvoiceNo) VALUES ('YRP1', 'YC1', 'YRINV')")
        Exec("INSERT INTO YS_tblPackingItem (RowID, MRowID, PackID) VALUES ('YRP1', 'YRP1', 'YPR1')")
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Assert.Contains(Enumerable.Range(0, grid.RowCount).Select(Function(i) grid.GetRowCellValue(i, field)),
                        Function(v) CStr(v) = expected OrElse (IsNumeric(v) AndAlso CDec(v) = CDec(expected)))
    End Sub

    ' YSP's copy (the header's Copy button): the carton is copied, lines and all, as cartons 2 to 3 of its order, each under a
    ' new code after the day's highest, even when a lower one was freed by a delete.
    <Fact>
    Public Sub Package_CopiesTheCartonAsTheNextNumbers()
        Products()
        Carton("YPY1", "YPO7", 4)
        Exec("DELETE i, p FROM YS_tblPackage p LEFT JOIN YS_tblPackageItem i ON i.PackID = p.PackID WHERE p.PONo = 'YPO7' AND p.PackID <> 'YPY1'")
        Exec("INSERT INTO YS_tblPackage (PackID, PONo) VALUES (CONCAT(DATE_FORMAT(NOW(), '%y%m%d'), '90001'), 'YPO7'), (CONCAT(DATE_FORMAT(NOW(), '%y%m%d'), '90003'), 'YPO7')")
        Exec("DELETE FROM YS_tblPackage WHERE PackID = CONCAT(DATE_FORMAT(NOW(), '%y%m%d'), '90001')")
        Dim screen = Session.Open("YSP")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "PackID")) = "YPY1")
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList")
        tabs.SelectedTabPage = tabs.TabPages(1)
        Dim common = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabCommon")
        OnDialog(Of YS_frmPackageCopy)(Sub(f)
                                           Session.Enter(f, "nudPackNo2", 3D)
                                           Session.Press(f, "btnPrint")
                                       End Sub, Sub() common.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(common,
                                                      {common.CustomHeaderButtons.Cast(Of Object).First(Function(b) "Copy".Equals(b.Tag))}))
        Assert.Equal("2:4 3:4", Value("SELECT GROUP_CONCAT(p.PackNo, ':', (SELECT CAST(SUM(i.QtyPair) AS SIGNED) FROM YS_tblPackageItem i WHERE i.PackID = p.PackID) ORDER BY p.PackNo SEPARATOR ' ') " &
                                      "FROM YS_tblPackage p WHERE p.PONo = 'YPO7' AND p.PackID LIKE CONCAT(DATE_FORMAT(NOW(), '%y%m%d'), '9000_')"))
    End Sub
End Class
