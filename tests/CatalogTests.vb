' Drives the catalog screens the way a user would, through the Session helpers, and checks the
' results on screen and directly in the database. Tests seed their own rows, mostly under keys
' that begin with T9, through Exec, and they usually delete those keys first so that a rerun
' starts from the same state. Parents lays down the shared rows that the pickers need. Screens are
' opened by menu code, boxes are filled and buttons pressed by control name, and OnDialog handles
' any modal form a press opens. Workbook and Import build a one-sheet xlsx and feed it through the
' import dialog, and Lines reads query results back as strings for comparison.
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.CL

<Collection("Program")>
Public Class CatalogTests

    ''' <summary>
    ''' Runs one complete SQL statement through the shared JS_SVR object. The statement is built as
    ''' plain text, so the parameter list is cleared before it runs.
    ''' </summary>
    Private Shared Sub Exec(sql As String)
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            .ExecNonTrans()
        End With
    End Sub

    ''' <summary>
    ''' Returns the handle of the first row whose field, read as a string, equals key, or -1 when no
    ''' row matches. Callers either test the result against 0 or pass it straight to focus, select
    ''' or read calls.
    ''' </summary>
    Private Shared Function RowOf(grid As GridView, field As String, key As String) As Integer
        For i = 0 To grid.RowCount - 1
            If CStr(grid.GetRowCellValue(i, field)) = key Then Return i
        Next
        Return -1
    End Function

    ''' <summary>Does the work on the dialog of type T that open shows, as the user would, before it closes.</summary>
    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
        ' Holds an exception raised inside work so that it can be rethrown on the test's own call
        ' path once open has returned.
        Dim failed As Exception = Nothing
        ' The Tick event means this is a Windows Forms timer, so the handler runs on the UI thread
        ' while open blocks inside the dialog's message loop. It polls every 100 ms.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Only a form of type T shown modally counts, so a non-modal
                                   ' form of the same type that is already open is ignored.
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Modal)
                                   If f Is Nothing Then Return
                                   ' The timer is stopped before work runs, so work is called at
                                   ' most once even if the dialog stays up. If no modal T appears
                                   ' before open returns, work is never called.
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                       ' Disposing the modal form ends its ShowDialog loop, so
                                       ' open returns instead of hanging on a dialog that failed
                                       ' halfway.
                                       f.Dispose()
                                   End Try
                               End Sub
        timer.Start()
        ' Blocks until the dialog it shows has closed. work must therefore close the dialog,
        ' either by setting DialogResult or through a button that does.
        open()
        ' The timer is disposed whether or not a dialog was found, so no polling outlives the
        ' call.
        timer.Dispose()
        ' Rethrowing here makes an assertion that failed inside work fail the test itself.
        If failed IsNot Nothing Then Throw failed
    End Sub

    ''' <summary>The screen's list: a grid, banded grid or the auto-code screen's view list.</summary>
    Private Shared Function ListGrid(screen As Form) As GridView
        ' Tries the three names in order against the screen type's properties, public or not,
        ' since Visual Basic exposes WithEvents controls as properties. First throws when the
        ' screen has none of them.
        Dim name = {"dgvList", "dgbList", "dgvViewList"}.First(Function(n) screen.GetType().GetProperty(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public) IsNot Nothing)
        Return Session.Find(Of GridView)(screen, name)
    End Function

    ''' <summary>The rows that the catalogs' pickers need (places, stage, unit, accounts, VAT, store, item, object).</summary>
    Private Shared Sub Parents()
        ' Every seed uses INSERT IGNORE, so a row that already exists is left as it is, and reruns
        ' neither fail on duplicate keys nor reset those rows. The nation, zone and province rows
        ' form a chain: T9Z points at T9N and T9P at T9Z.
        Exec("INSERT IGNORE INTO CL_tblNationList (NationID, NationName1) VALUES ('T9N', 'Nước thử')")
        Exec("INSERT IGNORE INTO CL_tblZoneList (ZoneID, ZoneName1, NationID) VALUES ('T9Z', 'Vùng thử', 'T9N')")
        Exec("INSERT IGNORE INTO CL_tblProvinceList (ProvinceID, ProvinceName, ZoneID) VALUES ('T9P', 'Tỉnh thử', 'T9Z')")
        Exec("INSERT IGNORE INTO CL_tblPMStage (StageID, StageName1) VALUES ('T9S', 'Công đoạn thử')")
        Exec("INSERT IGNORE INTO CL_tblItemUM (UMID, UMName1) VALUES ('T9U', 'Cái')")
        ' Three accounts with different iAccount values, so that pickers filtering on the
        ' account's kind each find one. T93 is used later for an object's debt accounts and T97
        ' for an item's accounts.
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('T91', 'Tài khoản thử', 4), ('T93', 'Phải thu thử', 3), ('T97', 'Chi phí thử', 7)")
        Exec("INSERT IGNORE INTO CL_tblVatList (VatID, VatName1, IsOutput) VALUES ('T9V0', 'Thuế vào', 0), ('T9V1', 'Thuế ra', 1)")
        ' The store takes the current branch from JS_BranchID. A store list that filters by branch
        ' will then show it.
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, BranchID, iStore) VALUES ('T9K1', 'Kho vật tư', '" & JS_BranchID & "', 1)")
        Exec("INSERT IGNORE INTO CL_tblItemGrp (ItemGrpID, ItemGrpName1) VALUES ('A9G0', 'Nhóm thử')")
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, IsLotSeri) VALUES ('T9I0', 'Hàng thử', 1)")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsVendor) VALUES ('T9O0', 'Nhà sản xuất thử', 1)")
        Exec("INSERT IGNORE INTO CL_tblPaymentList (PaymentID, PaymentName1) VALUES ('T9M0', 'Trả ngay')")
        Exec("INSERT IGNORE INTO CL_tblForgList (ForgID, ForgName, FixedRate) VALUES ('T9F0', 'Tiền thử', 1)")
    End Sub

    <Theory>
    <InlineData("CLA", "CL_tblAccountList", "txtAccountID", "T92", "txtAccountName1", "cmbiAccount=3")>
    <InlineData("CLB", "CL_tblBankAcno", "txtBankAcNoID", "T9B", "txtBankName", "txtBankNo=0011")>
    <InlineData("CLC", "CL_tblCostList", "txtCostID", "T9C", "txtCostName1", "")>
    <InlineData("CLF", "CL_tblForgList", "txtForgID", "T9F", "txtForgName", "nudFixedRate=1")>
    <InlineData("CLJ", "CL_tblJobList", "txtJobID", "T9J", "txtJobName1", "")>
    <InlineData("CLPR", "CL_tblPRTypeList", "txtPRTypeID", "T9PR", "txtPRTypeName1", "cmbiPRType=1;cmbCFID=02")>
    <InlineData("CLR", "CL_tblProjectList", "txtProjectID", "T9R", "txtProjectName1", "")>
    <InlineData("CLV", "CL_tblVatList", "txtVatID", "T9V", "txtVatName1", "cmbVatAcctID=T91;cmbFormID=01GTKT;cmbGroupID=R1")>
    <InlineData("CLT", "CL_tblTruckList", "txtTruckID", "T9T", "txtTruckName1", "")>
    <InlineData("CLN", "CL_tblNationList", "txtNationID", "T9N2", "txtNationName1", "")>
    <InlineData("CLZ", "CL_tblZoneList", "txtZoneID", "T9Z2", "txtZoneName1", "cmbNationID=T9N")>
    <InlineData("CLP", "CL_tblProvinceList", "txtProvinceID", "T9P2", "txtProvinceName", "cmbZoneID=T9Z")>
    <InlineData("CLQ", "CL_tblDistrictList", "txtDistrictID", "T9Q", "txtDistrictName", "cmbProvinceID=T9P")>
    <InlineData("CLM", "CL_tblPaymentList", "txtPaymentID", "T9M", "txtPaymentName1", "cmbDebtDayCode=D1;cmbDueDayCode=D3")>
    <InlineData("CLOG", "CL_tblObjectGrp", "txtObjGrpID", "T9OG", "txtObjGrpName1", "")>
    <InlineData("CLXMJ", "CL_tblPMStep", "txtStepID", "T9XJ", "txtStepName1", "cmbStageID=T9S")>
    <InlineData("CLXMS", "CL_tblPMStage", "txtStageID", "T9XS", "txtStageName1", "")>
    <InlineData("CLXMV", "CL_tblPMVer", "txtVerID", "T9XV", "txtVerName1", "")>
    <InlineData("CLMP", "CL_tblPMProgr", "txtProgrID", "T9MP", "txtProgrName1", "")>
    <InlineData("CLS", "CL_tblStoreList", "txtStoreID", "T9S", "txtStoreName1", "cmbiStore=1")>
    <InlineData("CLL", "CL_tblLocalList", "txtLocalID", "T9L", "txtLocalName1", "")>
    <InlineData("CLIA", "CL_tblItemAbc", "txtAbcID", "T9IA", "txtAbcName1", "")>
    <InlineData("CLIP", "CL_tblItemPlan", "txtItemPlanID", "T9IP", "txtItemPlanName1", "cmbUMID=T9U")>
    <InlineData("CLIZ", "CL_tblItemSize", "txtSizeID", "T9IZ", "txtSizeName1", "")>
    <InlineData("CLIC", "CL_tblItemColor", "txtColorID", "T9IC", "txtColorName1", "")>
    <InlineData("CLIU", "CL_tblItemUM", "txtUMID", "T9IU", "txtUMName1", "")>
    <InlineData("CLID", "CL_tblItemSeries", "txtSeriesID", "T9ID", "txtSeriesName1", "")>
    <InlineData("CLHM", "CL_tblMaritalList", "txtMaritalID", "T9HM", "txtMaritalName1", "")>
    <InlineData("CLHR", "CL_tblReligionList", "txtReligionID", "T9HR", "txtReligionName1", "")>
    <InlineData("CLHE", "CL_tblEthnicList", "txtEthnicID", "T9HE", "txtEthnicName1", "")>
    <InlineData("CLHJ", "CL_tblJobTitle", "txtJobTitleID", "T9HJ", "txtJobTitleName1", "")>
    <InlineData("CLHQ", "CL_tblQuitList", "txtQuitID", "T9HQ", "txtQuitName1", "")>
    <InlineData("CLHA", "CL_tblAcademic", "txtAcademicID", "T9HA", "txtAcademicName1", "")>
    <InlineData("CLG", "CL_tblSignal", "txtSignalID", "T9G", "txtSignalName1", "")>
    <InlineData("CLO", "CL_tblObjectList", "txtObjectID", "T9O", "txtObjectName1", "cmbDebtPayAcctID=T93;cmbDebtRecAcctID=T93;cmbPaymentID=T9M0;cmbOrglID=T9F0")>
    <InlineData("CLIE", "CL_tblItemIEMode", "txtIEModeID", "T9IE", "txtIEModeName1", "cmbTransID=IE;cmbiIEMode=2")>
    <InlineData("CLI", "CL_tblItemList", "txtItemID", "A9G0I", "txtItemName1", "cmbItemGrpID=A9G0;cmbiItem=0;cmbUMID=T9U;cmbUMID1=T9U;cmbUMID2=T9U;cmbUMID3=T9U;nudFactor=1;nudFactor1=1;nudFactor3=1;cmbStoreID=T9K1;cmbIvmAcctID=T97;cmbOffAcctID=T97;cmbCostAcctID=T97;cmbSaleAcctID=T97;cmbVatID1=T9V0;cmbVatID2=T9V1")>
    <InlineData("CLIG", "CL_tblItemGrp", "txtItemGrpID", "T9IG", "txtItemGrpName1", "cmbiItem=0;cmbUMID=T9U;cmbUMID1=T9U;cmbUMID2=T9U;cmbUMID3=T9U;cmbStoreID=T9K1;cmbIvmAcctID=T97;cmbOffAcctID=T97;cmbCostAcctID=T97;cmbSaleAcctID=T97;cmbVatID1=T9V0;cmbVatID2=T9V1")>
    <InlineData("CLIL", "CL_tblItemLot", "txtLotID", "T9LOT", "txtLotNo", "cmbItemID=T9I0;cmbObjMfdID=T9O0;cldMfdDate=2026-01-01;cldExpDate=2027-01-01")>
    <InlineData("CLHH", "CL_tblHospitalList", "txtHospitalID", "T9HH", "txtHospitalName", "cmbProvinceID=T9P")>
    Public Sub Catalog_AddsTheRowThatComesBackOnReopenAndInItsPrint(code As String, table As String, keyBox As String, key As String, nameBox As String, more As String)
        ' Seeds the parent rows before any deletion, so the pickers named in more have their
        ' values to choose from.
        Parents()
        ' Field names come from the box names by dropping their three-letter prefix, for example
        ' txtAccountID becomes AccountID and txtAccountName1 becomes AccountName1.
        Dim keyField = keyBox.Substring(3), nameField = nameBox.Substring(3)
        ' Removes any row left by an earlier run, so the add below is a genuine insert of key.
        Exec("DELETE FROM " & table & " WHERE " & keyField & " = '" & key & "'")
        Using Session.Answer(DialogResult.Yes)
            Dim screen = Session.Open(code)
            Session.Press(screen, "btnAdd")
            ' more holds box=value pairs separated by semicolons. For example,
            ' "cmbiPRType=1;cmbCFID=02" fills two pickers, and an empty string fills none because
            ' empty entries are dropped. The value is the text between the first and second equals
            ' sign.
            For Each pair In more.Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
                Session.Enter(screen, pair.Split("="c)(0), pair.Split("="c)(1))
            Next
            ' Pickers are filled before the key and name. Choosing a picker value may reset other
            ' boxes, which would otherwise wipe out the key and name.
            Session.Enter(screen, keyBox, key)
            Session.Enter(screen, nameBox, "Tên " & code)
            Session.Press(screen, "btnSave")
            ' The tests read an iStatus of 1 after a save that stores the row, 2 after a refused
            ' save, and 0 after an undo or a delete.
            Assert.Equal(1, CInt(CType(screen, JS_Form).iStatus))
            ' A fresh screen is opened so that the name is read from what the database now holds
            ' rather than from the screen that did the save.
            screen = Session.Open(code)
            Dim findBar = Session.Find(Of JS_FindBar)(screen, "JS_FindBar1")
            ' Some screens list nothing until a search has run. For those, the key goes into the
            ' find bar's first criteria row and must match exactly one row.
            If findBar.IsLockNoneFind Then
                Session.Find(Of GridView)(findBar, "dgvList").SetRowCellValue(0, "DataValue", key)
                Session.Press(findBar, "btnFind")
                Assert.Equal(1, ListGrid(screen).RowCount)
            End If
            Dim grid = ListGrid(screen)
            ' RowOf locates the row by key rather than by position, since the list may hold other
            ' rows.
            Assert.Equal("Tên " & code, grid.GetRowCellValue(RowOf(grid, keyField, key), nameField))
            If code = "CLIL" Then Return ' the lot list prints nothing
            ' The print preview must contain one line that carries both the key and the name
            ' written above.
            Assert.Contains(PrintOf(screen), Function(l) l.Contains(key) AndAlso l.Contains("Tên " & code))
        End Using
    End Sub

    ''' <summary>Presses the action bar's Print and returns the lines that the preview shows.</summary>
    Private Shared Function PrintOf(screen As Form) As String()
        ' Print lives on the screen's action bar rather than on the screen itself, so the press is
        ' aimed at JS_ActionBar1.
        Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnPrint")
        ' The preview is looked for among the MDI parent's children. Single fails if no preview
        ' opened or if more than one is open.
        Return Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single())
    End Function

    <Fact>
    Public Sub ItemList_PrintsTheItemsBarcodeLabelAndProperties()
        ' Both items are deleted and inserted plainly rather than with INSERT IGNORE, so their
        ' names and barcodes are exactly those expected below. T9PA has an empty barcode and T9PB
        ' has one, and only T9PB is listed in CL_tblItemBar.
        Exec("DELETE FROM CL_tblItemList WHERE ItemID IN ('T9PA', 'T9PB')")
        Exec("INSERT INTO CL_tblItemList (ItemID, ItemName1, ItemGrpID, Barcode) VALUES ('T9PA', 'Hàng in A', 'T9PG', ''), ('T9PB', 'Hàng in B', 'T9PG', '8930000000024')")
        Exec("INSERT IGNORE INTO CL_tblItemBar (Barcode, ItemID) VALUES ('8930000000024', 'T9PB')")
        Exec("INSERT IGNORE INTO CL_tblItemGrpV (ItemGrpID, ProperID, IsSelected, iRow) VALUES ('T9PG', 'L1', 1, 1)")
        ' The trailing asterisk makes the find match both test items at once. T9PB is focused
        ' afterwards.
        Dim screen = OpenOn("CLI", "ItemID", "T9P*")
        Dim grid = ListGrid(screen)
        grid.FocusedRowHandle = RowOf(grid, "ItemID", "T9PB")
        ' Lets the focus change be handled before any tab or button is used, so the panes show
        ' T9PB.
        Application.DoEvents()
        ' Selects a named page on a named tab control, for example page("tabItem", "pageProp").
        Dim page = Sub(tabs As String, shown As String) Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, tabs).SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, shown)
        ' Last is used because both presses in this test leave previews open, and the newest one
        ' belongs to the press just made.
        Dim printed = Function(button As String)
                          Session.Press(screen, button)
                          Return Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last())
                      End Function
        page("tabList", "pageItem")
        page("tabItem", "pageBasic")
        Using Session.Answer(DialogResult.OK)
            ' The barcode label line must begin with T9PB's barcode, then its code and its name.
            Assert.Contains(printed("btnBarPrt"), Function(l) l.StartsWith("8930000000024 T9PB Hàng in B"))
        End Using
        page("tabItem", "pageProp")
        ' The property page prints the item followed by property L1 of its group T9PG, which is
        ' seeded with IsSelected = 1 and iRow = 1.
        Assert.Contains(printed("btnPrint"), Function(l) l.StartsWith("T9PB Hàng in B Danh sách 1"))
    End Sub

    <Fact>
    Public Sub ProjectList_SavesAnAmountOfAMillionAndAHalf()
        Exec("DELETE FROM CL_tblProjectList WHERE ProjectID = 'T9RA'")
        Using Session.Answer(DialogResult.Yes)
            Dim screen = Session.Open("CLR")
            Session.Press(screen, "btnAdd")
            Session.Enter(screen, "txtProjectID", "T9RA")
            Session.Enter(screen, "txtProjectName1", "Công trình lớn")
            ' 1500000D is a Decimal of one and a half million. The check below shows whether a
            ' value that large survives the save whole.
            Session.Enter(screen, "nudAmount", 1500000D)
            Session.Press(screen, "btnSave")
        End Using
        ' Casting to SIGNED drops the decimal places, so the stored 1500000.00 comes back as
        ' "1500000".
        Assert.Equal({"1500000"}, Lines("SELECT CAST(Amount AS SIGNED) FROM CL_tblProjectList WHERE ProjectID = 'T9RA'"))
    End Sub

    <Fact>
    Public Sub ZoneList_RefusesAZoneWithNoCode()
        Parents()
        ' Clears any zone with an empty key that might already exist, so that the emptiness check
        ' below reflects only this save.
        Exec("DELETE FROM CL_tblZoneList WHERE ZoneID = ''")
        Using Session.Answer(DialogResult.Yes)
            Dim screen = Session.Open("CLZ")
            Session.Press(screen, "btnAdd")
            Session.Enter(screen, "cmbNationID", "T9N")
            Session.Enter(screen, "txtZoneName1", "Vùng không mã")
            Session.Press(screen, "btnSave")
            ' No ZoneID was entered, and the status must be 2, the status that follows a refused
            ' save.
            Assert.Equal(2, CInt(CType(screen, JS_Form).iStatus))
        End Using
        Assert.Empty(Lines("SELECT ZoneID FROM CL_tblZoneList WHERE ZoneID = ''"))
    End Sub

    <Fact>
    Public Sub ItemLot_EditsTheLotItJustSaved()
        Parents()
        ' Cleared by LotNo, because that is the only value this test sets that identifies its lot.
        Exec("DELETE FROM CL_tblItemLot WHERE LotNo = 'T9L2'")
        Using Session.Answer(DialogResult.Yes)
            Dim screen = Session.Open("CLIL")
            Session.Press(screen, "btnAdd")
            For Each pair In "cmbItemID=T9I0;cmbObjMfdID=T9O0;cldMfdDate=2026-01-01;cldExpDate=2027-01-01;txtLotNo=T9L2".Split(";"c)
                Session.Enter(screen, pair.Split("="c)(0), pair.Split("="c)(1))
            Next
            Session.Press(screen, "btnSave")
            ' Edit follows straight after the save on the same screen, so it acts on the lot that
            ' was just stored.
            Session.Press(screen, "btnEdit")
            Session.Enter(screen, "nudLenght", 90D)
            Session.Press(screen, "btnSave")
            Assert.Equal(1, CInt(CType(screen, JS_Form).iStatus))
        End Using
        ' The CAST turns the stored length into the whole number "90" whatever scale the column
        ' uses.
        Assert.Equal({"90"}, Lines("SELECT CAST(Lenght AS SIGNED) FROM CL_tblItemLot WHERE LotNo = 'T9L2'"))
    End Sub

    ''' <summary>FL names its card by the card's key (CardID) while the code is AssetID: the code changes all the same.</summary>
    <Fact>
    Public Sub ReID_ChangesTheCodeOfTheAssetCardThatTheScreenNames()
        ' Clears the card and both codes, so that the new code T9FB is free and the card starts
        ' under T9FA.
        Exec("DELETE FROM FA_tblAssetList WHERE CardID = 'T9FC' OR AssetID IN ('T9FA', 'T9FB')")
        Exec("INSERT INTO FA_tblAssetList (CardID, AssetID, AssetName1) VALUES ('T9FC', 'T9FA', 'Tài sản đổi mã')")
        Dim screen = OpenOn("FL", "AssetID", "T9FA")
        ' The ReID dialog enters the new code in txtID2 and saves. It is opened from the screen's
        ' btnID, and OnDialog waits for it to appear.
        OnDialog(Of Welvotro.AP.CL_frmReID)(Sub(f)
                                                Session.Enter(f, "txtID2", "T9FB")
                                                Session.Press(f, "btnSave")
                                            End Sub, Sub() Session.Press(screen, "btnID"))
        ' The card is found by CardID, which the code change leaves untouched, and its AssetID
        ' must now be T9FB.
        Assert.Equal({"T9FB"}, Lines("SELECT AssetID FROM FA_tblAssetList WHERE CardID = 'T9FC'"))
    End Sub

    ''' <summary>A workbook of one sheet: a header row and a row of values.</summary>
    Friend Shared Function Workbook(sheet As String, header As String(), values As String()) As String
        ' The file is named after the sheet in the temp folder. File.Create replaces a file of the
        ' same name, so repeated calls with one sheet name reuse it.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), sheet & ".xlsx")
        ' Builds one row of inline-string cells, so no shared-strings part is needed.
        ' SecurityElement.Escape keeps characters such as < and & from breaking the XML.
        Dim row = Function(r As String()) "<row>" & String.Concat(r.Select(Function(v) "<c t=""inlineStr""><is><t>" & Security.SecurityElement.Escape(v) & "</t></is></c>")) & "</row>"
        ' rels holds the part of a Relationship element that the two relationship parts share, and
        ' each appends its own type ending and target.
        Dim ns = "http://schemas.openxmlformats.org/", rels = " xmlns=""" & ns & "package/2006/relationships""><Relationship Id=""rId1"" Type=""" & ns & "officeDocument/2006/relationships/"
        ' System.IO.Compression is loaded at run time and its types are used late-bound through
        ' Object, so the test project needs no compile-time reference to it.
        Dim zips = Reflection.Assembly.Load("System.IO.Compression, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089")
        ' The ZipArchive is built over a new file stream with mode value 1, which is
        ' ZipArchiveMode.Create, so entries can only be written, one after another.
        Dim zip As Object = Activator.CreateInstance(zips.GetType("System.IO.Compression.ZipArchive"), IO.File.Create(file), [Enum].ToObject(zips.GetType("System.IO.Compression.ZipArchiveMode"), 1))
        ' The five parts every package needs: the content types, the root relationship to the
        ' workbook, the workbook with its one sheet named after sheet, the workbook's relationship
        ' to that sheet, and the sheet data with the header and values rows.
        For Each part In {({"[Content_Types].xml", "<Types xmlns=""" & ns & "package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/><Override PartName=""/xl/worksheets/sheet1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/></Types>"}),
                          ({"_rels/.rels", "<Relationships" & rels & "officeDocument"" Target=""xl/workbook.xml""/></Relationships>"}),
                          ({"xl/workbook.xml", "<workbook xmlns=""" & ns & "spreadsheetml/2006/main"" xmlns:r=""" & ns & "officeDocument/2006/relationships""><sheets><sheet name=""" & sheet & """ sheetId=""1"" r:id=""rId1""/></sheets></workbook>"}),
                          ({"xl/_rels/workbook.xml.rels", "<Relationships" & rels & "worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>"}),
                          ({"xl/worksheets/sheet1.xml", "<worksheet xmlns=""" & ns & "spreadsheetml/2006/main""><sheetData>" & row(header) & row(values) & "</sheetData></worksheet>"})}
            ' In Create mode only one entry may be open at a time. Closing the writer at the end
            ' of the Using closes the entry's stream before the next entry is created.
            Using w As New IO.StreamWriter(CType(zip.CreateEntry(part(0)).Open(), IO.Stream))
                w.Write("<?xml version=""1.0"" encoding=""UTF-8""?>" & part(1))
            End Using
        Next
        ' Disposing the archive writes its central directory and closes the file stream. Without
        ' this step the file would not be a readable workbook.
        zip.Dispose()
        Return file
    End Function

    ''' <summary>Picks the workbook in the import dialog that open shows, reads it, ticks its sheet and saves, as the user does.</summary>
    Friend Shared Sub Import(file As String, open As Action)
        OnDialog(Of AP_ImportExcel)(Sub(f)
                                        ' The path is typed straight into txtFile, with no file
                                        ' picker involved.
                                        Session.Find(Of Control)(f, "txtFile").Text = file
                                        ' Save is enabled by hand, because the file was set
                                        ' without the dialog's own browse step.
                                        Session.Find(Of JS_ActionBar)(f, "JS_ActionBar1").SaveEnable = True
                                        ' The first Save reads the workbook, and the sheet list
                                        ' should then hold the one sheet that Workbook wrote.
                                        Session.Press(f, "btnSave")
                                        ' Ticks the first and only sheet, so that the second Save
                                        ' imports it.
                                        Session.Find(Of GridView)(f, "dgvSheet").SelectRow(0)
                                        Session.Press(f, "btnSave")
                                        ' If the second Save did not close the dialog, it is
                                        ' cancelled so that open can return. An import that did
                                        ' not close the dialog still leaves the rows it wrote.
                                        If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                                    End Sub, open)
    End Sub

    <Theory>
    <InlineData("CLA", "CL_tblAccountList", "AccountID", "AccountName1")>
    <InlineData("CLB", "CL_tblBankAcno", "BankAcnoID", "BankName")>
    <InlineData("CLC", "CL_tblCostList", "CostID", "CostName1")>
    <InlineData("CLJ", "CL_tblJobList", "JobID", "JobName1")>
    <InlineData("CLPR", "CL_tblPRTypeList", "PRTypeID", "PRTypeName1")>
    <InlineData("CLR", "CL_tblProjectList", "ProjectID", "ProjectName1")>
    <InlineData("CLT", "CL_tblTruckList", "TruckID", "TruckName1")>
    <InlineData("CLN", "CL_tblNationList", "NationID", "NationName1")>
    <InlineData("CLZ", "CL_tblZoneList", "ZoneID", "ZoneName1")>
    <InlineData("CLP", "CL_tblProvinceList", "ProvinceID", "ProvinceName")>
    <InlineData("CLOG", "CL_tblObjectGrp", "ObjGrpID", "ObjGrpName1")>
    <InlineData("CLO", "CL_tblObjectList", "ObjectID", "ObjectName1")>
    <InlineData("CLXMJ", "CL_tblPMStep", "StepID", "StepName1")>
    <InlineData("CLXMS", "CL_tblPMStage", "StageID", "StageName1")>
    <InlineData("CLXMV", "CL_tblPMVer", "VerID", "VerName1")>
    <InlineData("CLMP", "CL_tblPMProgr", "ProgrID", "ProgrName1")>
    <InlineData("CLS", "CL_tblStoreList", "StoreID", "StoreName1")>
    <InlineData("CLL", "CL_tblLocalList", "LocalID", "LocalName1")>
    <InlineData("CLIA", "CL_tblItemAbc", "AbcID", "AbcName1")>
    <InlineData("CLIP", "CL_tblItemPlan", "ItemPlanID", "ItemPlanName1")>
    <InlineData("CLIZ", "CL_tblItemSize", "SizeID", "SizeName1")>
    <InlineData("CLIC", "CL_tblItemColor", "ColorID", "ColorName1")>
    <InlineData("CLIU", "CL_tblItemUM", "UMID", "UMName1")>
    <InlineData("CLID", "CL_tblItemSeries", "SeriesID", "SeriesName1")>
    <InlineData("CLIG", "CL_tblItemGrp", "ItemGrpID", "ItemGrpName1")>
    <InlineData("CLI", "CL_tblItemList", "ItemID", "ItemName1")>
    <InlineData("CLIE", "CL_tblItemIEMode", "IEModeID", "IEModeName1")>
    <InlineData("CLIL", "CL_tblItemLot", "LotID", "LotNo")>
    <InlineData("CLHJ", "CL_tblJobTitle", "JobTitleID", "JobTitleName1")>
    <InlineData("CLHH", "CL_tblHospitalList", "HospitalID", "HospitalName")>
    <InlineData("CLG", "CL_tblSignal", "SignalID", "SignalName1")>
    Public Sub Catalog_ImportsTheWorkbooksRowAndListsIt(code As String, table As String, keyField As String, nameField As String)
        ' The key is built from the menu code, for example T9ECLA for CLA, so that every catalog
        ' imports a key of its own.
        Dim key = "T9E" & code
        Exec("DELETE FROM " & table & " WHERE " & keyField & " = '" & key & "'")
        Dim screen = Session.Open(code)
        Dim tool = Session.Find(Of JS_Button)(Session.Find(Of JS_FindBar)(screen, "JS_FindBar1"), "btnTool")
        ' The sheet is named after the import table, for example CL_tblAccountList becomes
        ' CL_tmpAccountList. It has two columns, the key field and the name field. The dialog is
        ' opened from the Excel item of the find bar's tool menu.
        Import(Workbook(table.Replace("CL_tbl", "CL_tmp"), {keyField, nameField}, {key, "Nhập " & code}), Sub() tool.MenuStrip.Items("btnExcel").PerformClick())
        Dim grid = ListGrid(screen)
        ' Reads the list of the same screen that was open during the import, so the imported row
        ' must appear without the screen being reopened.
        Assert.Equal("Nhập " & code, grid.GetRowCellValue(RowOf(grid, keyField, key), nameField))
    End Sub

    <Fact>
    Public Sub ItemSize_UpdatesTheTickedColumnFromTheWorkbook()
        Exec("DELETE FROM CL_tblItemSize WHERE SizeID = 'T9EU'")
        ' The row already exists with the old name, so the workbook can only change it and cannot
        ' add it.
        Exec("INSERT INTO CL_tblItemSize (SizeID, SizeName1) VALUES ('T9EU', 'Cỡ cũ')")
        Dim screen = Session.Open("CLIZ")
        Dim tool = Session.Find(Of JS_Button)(Session.Find(Of JS_FindBar)(screen, "JS_FindBar1"), "btnTool")
        ' update opens the update dialog from the tool menu. There it ticks only the SizeName1
        ' column among the columns listed in dgvColu, then presses Edit.
        Dim update = Sub() OnDialog(Of Welvotro.AP.AP_frmExcelUpdate)(Sub(f)
                                                                Dim columns = Session.Find(Of GridView)(f, "dgvColu")
                                                                columns.SelectRow(RowOf(columns, "ColField", "SizeName1"))
                                                                Session.Press(f, "btnEdit")
                                                            End Sub, Sub() tool.MenuStrip.Items("btnUpdate").PerformClick())
        ' Import's timer keeps polling while update runs. Whichever of update's steps shows the
        ' import dialog modally, Import handles it there.
        Import(Workbook("CL_tmpItemSize", {"SizeID", "SizeName1"}, {"T9EU", "Cỡ mới"}), update)
        Dim grid = ListGrid(screen)
        Assert.Equal("Cỡ mới", grid.GetRowCellValue(RowOf(grid, "SizeID", "T9EU"), "SizeName1"))
    End Sub

    ''' <summary>Opens the object list on the object T9O0, picked in its list.</summary>
    Private Shared Function ObjectScreen() As Form
        Dim screen = Session.Open("CLO")
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        ' The object is focused before the header button is clicked, so the tool acts on T9O0.
        grid.FocusedRowHandle = RowOf(grid, "ObjectID", "T9O0")
        Dim tools = Session.Find(Of DevExpress.XtraEditors.GroupControl)(screen, "grbList")
        ' Clicks the first header button whose Tag is not "Task". A button with no Tag also
        ' qualifies, because "Task".Equals(Nothing) is False.
        tools.PerformCustomButtonClick(tools.CustomHeaderButtons.Cast(Of Object).First(Function(b) Not "Task".Equals(b.Properties.Tag)))
        Return screen
    End Function

    <Theory>
    <InlineData("btnObjAddr", "CL_tblObjectAddr", "txtName=Kho thử;txtAddr=1 Phố thử", "txtName")>
    <InlineData("btnObjBank", "CL_tblObjectBank", "txtBankNo=0099;txtBankName=Ngân hàng thử", "txtBankName")>
    <InlineData("btnObjSigner", "CL_tblObjectSigner", "txtSigner=Người ký thử;txtTitle=Giám đốc", "txtSigner")>
    Public Sub ObjectList_ToolSavesTheObjectsRowAndItComesBack(button As String, table As String, boxes As String, shown As String)
        Parents()
        Exec("DELETE FROM " & table & " WHERE ObjectID = 'T9O0'")
        ' value is what the box named by shown must show after reopening. For example, with shown
        ' txtName and boxes "txtName=Kho thử;txtAddr=1 Phố thử", value is "Kho thử". found is
        ' filled by the second dialog.
        Dim value = boxes.Split(";"c).Single(Function(b) b.StartsWith(shown & "=")).Split("="c)(1), found As String = Nothing
        Dim screen = ObjectScreen()
        ' The first dialog adds the row. An assertion that fails here is passed on by OnDialog
        ' after the dialog has been closed.
        OnDialog(Of JS_Form)(Sub(f)
                                 Session.Press(f, "btnAdd")
                                 For Each pair In boxes.Split(";"c)
                                     Session.Enter(f, pair.Split("="c)(0), pair.Split("="c)(1))
                                 Next
                                 Session.Press(f, "btnSave")
                                 Assert.Equal(1, CInt(f.iStatus))
                                 ' Setting DialogResult closes the modal form, which lets the
                                 ' press that opened it return.
                                 f.DialogResult = DialogResult.Cancel
                             End Sub, Sub() Session.Press(screen, button))
        ' A new object screen is used, so the row shown comes back from the database and not from
        ' the first dialog's state.
        OnDialog(Of JS_Form)(Sub(f)
                                 found = Session.Find(Of Control)(f, shown).Text
                                 f.DialogResult = DialogResult.Cancel
                             End Sub, Sub() Session.Press(ObjectScreen(), button))
        Assert.Equal(value, found)
    End Sub

    <Theory>
    <InlineData("btnExcelAddr", "CL_tmpObjectAddr", "Name", "CL_tblObjectAddr")>
    <InlineData("btnExcelBank", "CL_tmpObjectBank", "BankName", "CL_tblObjectBank")>
    <InlineData("btnExcelSign", "CL_tmpObjectSigner", "SNSigner", "CL_tblObjectSigner")>
    Public Sub ObjectList_ImportsTheObjectsRowsFromTheWorkbook(button As String, sheet As String, column As String, table As String)
        Parents()
        Exec("DELETE FROM " & table & " WHERE ObjectID = 'T9O0'")
        Dim screen = ObjectScreen()
        ' The same object is imported twice with different values, which tests whether a second
        ' import adds a row rather than replacing the first.
        Import(Workbook(sheet, {"ObjectID", column}, {"T9O0", "Nhập thử"}), Sub() Session.Press(screen, button))
        ' The second workbook replaces the first file, because both use the same sheet name.
        Import(Workbook(sheet, {"ObjectID", column}, {"T9O0", "Nhập thử 2"}), Sub() Session.Press(screen, button))
        Dim rows As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT " & column & " FROM " & table & " WHERE ObjectID = 'T9O0' ORDER BY " & column
            .SqlParaClear()
            rows = .ReturnDataTable()
        End With
        ' Ordering by the column puts "Nhập thử" before "Nhập thử 2", since a string sorts before
        ' a longer one that begins with it. Both rows must be present.
        Assert.Equal({"Nhập thử", "Nhập thử 2"}, rows.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
    End Sub

    <Fact>
    Public Sub DeliveryAddress_SavedFromAPsPickerIsPickedOnReopen()
        Exec("DELETE FROM CL_tblDevAddr WHERE Name = 'Kho giao thử'")
        Dim allow = Function()
                        ' Builds the menu permissions object for menu PO under the current user
                        ' and branch, and fills it through AllowGet. A fresh one is made for each
                        ' call.
                        Dim order As New JS_MenuAllow With {.MenuID = "PO", .UserID = JS_LoginID, .BranchID = JS_BranchID}
                        order.AllowGet()
                        Return order
                    End Function
        ' The first call adds an address through the picker's own form, then cancels without
        ' picking anything.
        OnDialog(Of CL_frmDevAddr)(Sub(f)
                                       Session.Press(f, "btnAdd")
                                       Session.Enter(f, "txtName", "Kho giao thử")
                                       Session.Enter(f, "txtAddr", "2 Phố thử")
                                       Session.Press(f, "btnSave")
                                       Assert.Equal(1, CInt(f.iStatus))
                                       f.DialogResult = DialogResult.Cancel
                                   End Sub, Sub() Welvotro.AP.Func.AP_DevAddr(allow(), True))
        Dim picked As DataRow = Nothing
        ' The second call finds the saved address by name, focuses it and confirms with OK. The
        ' row that AP_DevAddr returns is stored in picked.
        OnDialog(Of CL_frmDevAddr)(Sub(f)
                                       Dim grid = Session.Find(Of GridView)(f, "dgvView")
                                       grid.FocusedRowHandle = RowOf(grid, "Name", "Kho giao thử")
                                       Session.Press(f, "btnOK")
                                   End Sub, Sub() picked = Welvotro.AP.Func.AP_DevAddr(allow(), True))
        ' The address must be the one typed in the first dialog, so the pick returns the row that
        ' was saved.
        Assert.Equal("2 Phố thử", picked("Addr"))
    End Sub

    <Fact>
    Public Sub ItemProperties_ImportsTheWorkbooksValues()
        Exec("DELETE FROM CL_tblItemProV WHERE ProperID = 'L1' AND ValueID = 'T9EV'")
        ' CLIPR's import is reached from the menu on its Add button, not from the find bar.
        Dim screen = Session.Open("CLIPR")
        ' The workbook holds one value, T9EV, under property L1. Its sheet and column names follow
        ' the CL_tmp naming used by the catalog imports.
        Import(Workbook("CL_tmpItemProV", {"ProperID", "ValueID", "ValueName1"}, {"L1", "T9EV", "Giá trị nhập"}),
               Sub() Session.Find(Of JS_Button)(screen, "btnAdd").MenuStrip.Items("mnuImp").PerformClick())
        Dim values = Session.Find(Of GridView)(screen, "dgvDetail")
        Assert.Equal("Giá trị nhập", values.GetRowCellValue(RowOf(values, "ValueID", "T9EV"), "ValueName1"))
    End Sub

    ''' <summary>Deletes the nation under the grid's cursor; a nation that a zone uses stays.</summary>
    Private Shared Function NationAfterDelete(nationID As String) As Boolean
        Using Session.Answer(DialogResult.Yes)
            Dim screen = Session.Open("CLN")
            Dim grid = Session.Find(Of GridView)(screen, "dgvList")
            ' Deletion acts on the focused row, so the nation is focused first.
            grid.FocusedRowHandle = RowOf(grid, "NationID", nationID)
            Session.Press(screen, "btnDel")
            ' Reopens the list to report whether the nation is still stored after the delete. True
            ' means the delete left it in place.
            Return RowOf(Session.Find(Of GridView)(Session.Open("CLN"), "dgvList"), "NationID", nationID) >= 0
        End Using
    End Function

    <Fact>
    Public Sub NationList_DeletesTheRowButNotOneAZoneUses()
        Parents()
        ' T9ND is used by no zone, so nothing should stop its delete.
        Exec("INSERT IGNORE INTO CL_tblNationList (NationID, NationName1) VALUES ('T9ND', 'Nước xóa')")
        Assert.False(NationAfterDelete("T9ND"))
        ' T9N is the nation of zone T9Z from Parents, so it must survive the delete.
        Assert.True(NationAfterDelete("T9N"))
    End Sub

    <Fact>
    Public Sub LastRow_DeletesAndLeavesTheScreenEmpty()
        ' Empties the whole table, so that the one row inserted next is the only row and the
        ' focused one.
        Exec("DELETE FROM CL_tblItemSize")
        Exec("INSERT INTO CL_tblItemSize (SizeID, SizeName1) VALUES ('T9IZ', 'Cỡ thử')")
        Using Session.Answer(DialogResult.Yes)
            Dim screen = CType(Session.Open("CLIZ"), JS_Form)
            Session.Press(screen, "btnDel")
            ' The grid holds no rows and the status is 0 straight after the delete, before any
            ' reopen.
            Assert.Equal(0, Session.Find(Of GridView)(screen, "dgvList").RowCount)
            Assert.Equal(0, CInt(screen.iStatus))
            Assert.Equal(0, Session.Find(Of GridView)(Session.Open("CLIZ"), "dgvList").RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub ZoneList_FindsByTheCodeTypedInTheFindBar()
        Parents()
        ' T8X sits under the same nation, so it would be listed if the find did not filter by
        ' code.
        Exec("INSERT IGNORE INTO CL_tblZoneList (ZoneID, ZoneName1, NationID) VALUES ('T8X', 'Vùng khác', 'T9N')")
        Dim screen = Session.Open("CLZ")
        Dim findBar = Session.Find(Of JS_FindBar)(screen, "JS_FindBar1")
        Session.Find(Of GridView)(findBar, "dgvList").SetRowCellValue(0, "DataValue", "T9Z")
        Session.Press(findBar, "btnFind")
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        Assert.True(RowOf(grid, "ZoneID", "T9Z") >= 0)
        ' -1 from RowOf means T8X is absent from the found rows.
        Assert.Equal(-1, RowOf(grid, "ZoneID", "T8X"))
    End Sub

    <Fact>
    Public Sub ObjectList_FindsTheObjectsAgainWithARowPicked()
        Parents()
        Dim screen = Session.Open("CLO")
        Dim findBar = Session.Find(Of JS_FindBar)(screen, "JS_FindBar1")
        ' The first find lists the objects, and T9O0 is then ticked in that list.
        Session.Press(findBar, "btnFind")
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        grid.SelectRow(RowOf(grid, "ObjectID", "T9O0"))
        Session.Press(findBar, "btnFind")
        ' A second find with a row ticked must still list T9O0.
        Assert.True(RowOf(grid, "ObjectID", "T9O0") >= 0)
    End Sub

    <Fact>
    Public Sub ItemProperties_AddsAValueToTheFirstListAndItComesBackOnReopen()
        Exec("DELETE FROM CL_tblItemProV WHERE ProperID = 'L1' AND ValueID = 'T9V'")
        Dim screen = Session.Open("CLIPR")
        OnDialog(Of CL_frmItemProV)(Sub(f)
                                        Session.Enter(f, "txtValueID", "T9V")
                                        Session.Enter(f, "txtValueName1", "Giá trị thử")
                                        Session.Press(f, "btnSave")
                                    End Sub, Sub() Session.Press(screen, "btnAdd"))
        Dim values = Session.Find(Of GridView)(Session.Open("CLIPR"), "dgvDetail")
        Assert.Equal("Giá trị thử", values.GetRowCellValue(RowOf(values, "ValueID", "T9V"), "ValueName1"))
    End Sub

    <Fact>
    Public Sub SexList_ListsTheSexesThatOnlyTheVendorEdits()
        Dim screen = Session.Open("CLHS")
        Assert.True(RowOf(Session.Find(Of GridView)(screen, "dgvList"), "SexID", "NU") >= 0)
        Assert.False(Session.Find(Of Button)(screen, "btnAdd").Enabled)
        Assert.Contains(PrintOf(screen), Function(l) l.StartsWith("NU "))
    End Sub

    ''' <summary>Opens the mapping screen and finds the finished good A9P7 by its code, as the find bar asks.</summary>
    Private Shared Function MappingOf(code As String) As Form
        Dim screen = Session.Open(code)
        Dim findBar = Session.Find(Of JS_FindBar)(screen, "JS_FindBar1")
        ' The finished good is searched by code, so the row edited and read below is row 0 of the
        ' found list.
        Session.Find(Of GridView)(findBar, "dgvList").SetRowCellValue(0, "DataValue", "A9P7")
        Session.Press(findBar, "btnFind")
        Return screen
    End Function

    <Theory>
    <InlineData("CLW2", "ItemPlanID", "T9IP0")>
    <InlineData("CLW3", "SeriesID", "T9SR")>
    Public Sub Mapping_SetsTheItemsPlanOrSeriesAndItComesBackOnReopen(code As String, column As String, value As String)
        Parents()
        Exec("INSERT IGNORE INTO CL_tblItemPlan (ItemPlanID, ItemPlanName1, UMID) VALUES ('T9IP0', 'Kế hoạch thử', 'T9U')")
        Exec("INSERT IGNORE INTO CL_tblItemSeries (SeriesID, SeriesName1, ItemGrpID) VALUES ('T9SR', 'Dòng thử', 'A9G0')")
        Exec("DELETE FROM CL_tblItemList WHERE ItemID = 'A9P7'")
        ' iItem 7 and both unit columns are set on A9P7, and it belongs to group A9G0, so the
        ' mapping screens find it as a finished good.
        Exec("INSERT INTO CL_tblItemList (ItemID, ItemName1, ItemGrpID, iItem, UMID1, UMID2) VALUES ('A9P7', 'Thành phẩm thử', 'A9G0', 7, 'T9U', 'T9U')")
        Dim screen = MappingOf(code)
        Session.Press(screen, "btnEdit")
        ' The column name comes from the test data. T9IP0 and T9SR are both seeded just above.
        Session.Find(Of GridView)(screen, "dgvList").SetRowCellValue(0, column, value)
        Session.Press(screen, "btnSave")
        ' MappingOf opens the screen again, so the value is read back from storage.
        Assert.Equal(value, Session.Find(Of GridView)(MappingOf(code), "dgvList").GetRowCellValue(0, column))
    End Sub

    <Fact>
    Public Sub Pickers_FillTheSharedListsTheScreensFilter()
        Parents()
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, BranchID, iStore) VALUES ('T9K', 'Kho thử', '" & JS_BranchID & "', 4)")
        ' Clears the cached store, account and unit tables, so that the pickers built next must
        ' fill them again from the database.
        JS_dtStore = Nothing : JS_dtAcct = Nothing : JS_dtUnit = Nothing
        ' The pickers are only constructed. The assertions below rely on construction alone having
        ' refilled the shared tables.
        Dim stores As New CL_cmbStoreList, accounts As New CL_cmbAccountList, units As New CL_cmbItemUM
        ' Field(Of Byte) reads iStore as a Byte. The value 4 belongs to store T9K, as against the
        ' 1 given to T9K1.
        Assert.Equal(4, JS_dtStore.Select("StoreID = 'T9K'").Single().Field(Of Byte)("iStore"))
        Assert.Equal(4, JS_dtAcct.Select("AccountID = 'T91'").Single().Field(Of Byte)("iAccount"))
        Assert.Single(JS_dtUnit.Select("UMID = 'T9U'"))
    End Sub

    <Theory>
    <InlineData("CL_cmbNationList", "T9N")>
    <InlineData("CL_cmbZoneList", "T9Z")>
    <InlineData("CL_cmbProvinceList", "T9P")>
    <InlineData("CL_cmbPMStage", "T9S")>
    <InlineData("CL_cmbItemUM", "T9U")>
    <InlineData("CL_cmbAccountList", "T91")>
    <InlineData("CL_cmbVatList", "T9V1")>
    <InlineData("CL_cmbItemGrp", "A9G0")>
    <InlineData("CL_cmbItemList", "T9I0")>
    <InlineData("CL_cmbObjectList", "T9O0")>
    <InlineData("CL_cmbPaymentList", "T9M0")>
    <InlineData("CL_cmbForgList", "T9F0")>
    Public Sub Combo_ListsTheRowsItsCatalogHolds(type As String, key As String)
        Parents()
        ' Clears every shared cache that a picker here might read, so each picker loads fresh rows
        ' that include the seeded key.
        JS_dtStore = Nothing : JS_dtAcct = Nothing : JS_dtUnit = Nothing : JS_dtVat = Nothing : JS_dtOrgl = Nothing
        ' The picker type is found by name in the assembly that holds CL_cmbZoneList, then driven
        ' late-bound through Object. A name that matches no type yields Nothing, and
        ' CreateInstance then fails.
        Dim combo As New JS_Combo, picker As Object = Activator.CreateInstance(GetType(CL_cmbZoneList).Assembly.GetType("Welvotro.CL." & type))
        picker.Combo = combo
        picker.DataLoad()
        ' ComboID names the key column of the loaded table. Single requires exactly one row with
        ' the seeded key.
        Assert.Single(CType(combo.DataSource, DataTable).Select(combo.ComboID & " = '" & key & "'"))
    End Sub

    <Fact>
    Public Sub ItemIEModePicker_TakesTheCallersFilterOnAliasI()
        Exec("DELETE FROM CL_tblItemIEMode WHERE IEModeID = 'T9E'")
        Exec("INSERT INTO CL_tblItemIEMode (IEModeID, IEModeName1, iIEMode, TransID) VALUES ('T9E', 'Xuất thử', 2, 'IE')")
        Dim combo As New JS_Combo
        Call New CL_cmbItemIEMode With {.Combo = combo, .Where = " WHERE ((I.IsLocked=0) AND (I.iIEMode=2) AND (I.TransID='IE'))"}.DataLoad()
        combo.EditValue = "T9E"
        ' The name read back through the combo shows that the filtered load included T9E.
        Assert.Equal("Xuất thử", combo.GetColumnValue("IEModeName1"))
    End Sub

    ' Two rules added in turn both save (the second Add moves to a new empty row with the first listed); the first's parts come back.
    <Fact>
    Public Sub AutoCodeRule_SavesTwoRulesAddedInTurnAndTheirPartsComeBackOnReopen()
        ' Detail rows are deleted before their rules, so no parts are left under keys that are
        ' about to be reused.
        Exec("DELETE FROM CL_tblAutoDetail WHERE AutoID IN ('T9W', 'T9W2')")
        Exec("DELETE FROM CL_tblAuto WHERE AutoID IN ('T9W', 'T9W2')")
        Dim screen = Session.Open("CLW1")
        Dim parts As GridView
        ' Both rules go through the same add, fill, parts and save steps on one screen, the second
        ' straight after the first.
        For Each id In {"T9W", "T9W2"}
            Session.Press(screen, "btnAdd")
            Session.Enter(screen, "txtAutoID", id)
            Session.Enter(screen, "txtAutoName1", "Quy tắc thử")
            Session.Enter(screen, "nudiGroup", 2)
            Session.Enter(screen, "nudiChar", 6)
            Session.Press(screen, "btnDetail")
            ' The parts grid is looked up again after Detail for each rule, because its rows
            ' belong to the rule in hand.
            parts = Session.Find(Of GridView)(screen, "dgvViewDetail")
            ' Part 0 is the fixed text VT, and part 1 is given AutoType 3.
            parts.SetRowCellValue(0, "AutoText", "VT")
            parts.SetRowCellValue(1, "AutoType", 3)
            Session.Press(screen, "btnSave")
        Next
        Assert.Equal({"T9W", "T9W2"}, Lines("SELECT AutoID FROM CL_tblAuto WHERE AutoID IN ('T9W', 'T9W2') ORDER BY AutoID"))
        screen = Session.Open("CLW1")
        Dim rules = Session.Find(Of GridView)(screen, "dgvViewList")
        ' Focuses the first rule in the reopened list, then lets events run so that its parts are
        ' loaded.
        rules.FocusedRowHandle = RowOf(rules, "AutoID", "T9W")
        Application.DoEvents()
        parts = Session.Find(Of GridView)(screen, "dgvViewDetail")
        ' Exactly the two parts set before the save must come back, with the same values.
        Assert.Equal(2, parts.RowCount)
        Assert.Equal("VT", parts.GetRowCellValue(0, "AutoText"))
        Assert.Equal(3, CInt(parts.GetRowCellValue(1, "AutoType")))
        Assert.Contains(PrintOf(screen), Function(l) l.StartsWith("T9W Quy tắc thử"))
    End Sub

    ' A plan item of a machine category saves in the unit the category's output is measured in (that of the category's standard
    ' plan item, MMC); in another unit the check refuses it with its own message.
    <Fact>
    Public Sub ItemPlan_SavesInItsCategorysUnitAndRefusesAnother()
        Parents()
        Exec("INSERT IGNORE INTO CL_tblItemUM (UMID, UMName1) VALUES ('T9U2', 'Kg')")
        Exec("INSERT IGNORE INTO EM_tblCategory (MacCateID, MacCateName1) VALUES ('T9MC', 'Loại máy thử')")
        Exec("INSERT IGNORE INTO CL_tblItemPlan (ItemPlanID, ItemPlanName1, UMID) VALUES ('T9IP1', 'Kế hoạch chuẩn', 'T9U')")
        Exec("INSERT IGNORE INTO MM_tblCapacityCate (MacCateID, ItemPlanID, PlanHourStd, PlanMonDay) VALUES ('T9MC', 'T9IP1', 10, 26)")
        Exec("DELETE FROM CL_tblItemPlan WHERE ItemPlanID = 'T9IP2'")
        Using Session.Answer(DialogResult.Yes)
            Dim screen = Session.Open("CLIP")
            Session.Press(screen, "btnAdd")
            Session.Enter(screen, "txtItemPlanID", "T9IP2")
            Session.Enter(screen, "txtItemPlanName1", "Kế hoạch máy")
            Session.Enter(screen, "cmbMacCateID", "T9MC")
            Session.Enter(screen, "cmbUMID", "T9U2")
            Session.Press(screen, "btnSave")
            ' The check's message is read from the error provider set on the unit picker. The ID
            ' T9U2 differs from T9U, the unit of the category's standard plan item T9IP1, though
            ' both are seeded under names meaning kilogram.
            Assert.Equal("Anh/Chị chọn Đvt không khớp với Đvt đo năng suất của Phân loại máy.", JS_ErrorPro.GetError(Session.Find(Of Control)(screen, "cmbUMID")))
            ' Changing to the category's unit on the same screen lets the second save go through.
            Session.Enter(screen, "cmbUMID", "T9U")
            Session.Press(screen, "btnSave")
        End Using
        ' The saved row must carry both the machine category and the unit T9U.
        Assert.Equal({"T9MC T9U"}, Lines("SELECT CONCAT(MacCateID, ' ', UMID) FROM CL_tblItemPlan WHERE ItemPlanID = 'T9IP2'"))
    End Sub

    ' Two lots entered in turn on the lot list are two rows, each under its own key.
    <Fact>
    Public Sub ItemLot_KeepsTwoNewLotsApart()
        Parents()
        Exec("DELETE FROM CL_tblItemLot WHERE LotNo LIKE 'T9GL-%'")
        Using Session.Answer(DialogResult.Yes)
            Dim screen = Session.Open("CLIL")
            For Each lot In {"T9GL-001", "T9GL-002"}
                Session.Press(screen, "btnAdd")
                For Each pair In {"cmbItemID=T9I0", "cmbObjMfdID=T9O0", "txtLotNo=" & lot}
                    Session.Enter(screen, pair.Split("="c)(0), pair.Split("="c)(1))
                Next
                Session.Press(screen, "btnSave")
            Next
        End Using
        ' The LotID <> '' condition counts only lots that were given a key. Two lot numbers coming
        ' back means two separate rows.
        Assert.Equal({"T9GL-001", "T9GL-002"}, Lines("SELECT LotNo FROM CL_tblItemLot WHERE LotNo LIKE 'T9GL-%' AND LotID <> '' ORDER BY LotNo"))
    End Sub

    Private Shared Function Lines(sql As String) As String()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            ' Returns the first column of each row as a string, in query order, so that tests can
            ' compare whole result sets with arrays.
            Return .ReturnDataTable().Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
        End With
    End Function

    ''' <summary>Opens the catalog on the row of key (found through the find bar where the screen asks for one).</summary>
    Private Shared Function OpenOn(code As String, keyField As String, key As String) As Form
        Dim screen = Session.Open(code)
        Dim findBar = Session.Find(Of JS_FindBar)(screen, "JS_FindBar1")
        ' Some screens list nothing until a search has run. Only on those is the key typed into
        ' the find bar first.
        If findBar.IsLockNoneFind Then
            Session.Find(Of GridView)(findBar, "dgvList").SetRowCellValue(0, "DataValue", key)
            Session.Press(findBar, "btnFind")
        End If
        Dim grid = ListGrid(screen)
        ' If the key is not listed, RowOf gives -1 and the focus is set to that handle.
        grid.FocusedRowHandle = RowOf(grid, keyField, key)
        ' Lets the focus change be handled before the caller works with the screen's detail panes.
        Application.DoEvents()
        Return screen
    End Function

    <Fact>
    Public Sub ItemList_MakesTheLinesQuantitiesInUnitsTwoAndThreeAgain()
        Parents()
        ' The changed factors and decimal places stay on T9I0 after the test. Only the line below
        ' is removed in Finally.
        Exec("UPDATE CL_tblItemList SET Factor1 = 2.5, Factor3 = 0.333, iDecUM2 = 2, iDecUM3 = 1 WHERE ItemID = 'T9I0'")
        ' A stock line of 10 in unit 1. Its unit-2 and unit-3 quantities start unset and are
        ' filled by the two buttons.
        Exec("INSERT INTO IM_tblEntryItem (RowID, MRowID, ItemID, QtyUM1) VALUES ('T9QTY', 'T9QTY', 'T9I0', 10)")
        Try
            Using Session.Answer(DialogResult.OK)
                Dim screen = OpenOn("CLI", "ItemID", "T9I0")
                Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageItem")
                Session.Press(screen, "btnQtyUM2")
                Session.Press(screen, "btnQtyUM3")
            End Using
            ' The expected values match 10 × 2.5 = 25 at two places, and 10 × 0.333 = 3.33 cut to
            ' one decimal as iDecUM3 asks, giving 3.3, which the two-place ROUND shows as 3.30.
            Assert.Equal({"25.00|3.30"}, Lines("SELECT CONCAT(ROUND(QtyUM2, 2), '|', ROUND(QtyUM3, 2)) FROM IM_tblEntryItem WHERE RowID = 'T9QTY'"))
        Finally
            ' The line is removed even when an assertion fails, so a rerun's plain INSERT of T9QTY
            ' does not hit a duplicate key.
            Exec("DELETE FROM IM_tblEntryItem WHERE RowID = 'T9QTY'")
        End Try
    End Sub

    ' CLI's unit-1 dialog: cement kept in kg, a bag 50 kg (1 kg = 0.02 bag), moved to grams (1 kg = 1000 g): a gram is 0.00002 bag and 0.001 kg,
    ' so the 50 kg bag still weighs 50,000 g, on the screen and on reopen.
    <Fact>
    Public Sub ItemList_UnitOneChangeKeepsTheSizeOfTheOtherUnits()
        Exec("INSERT IGNORE INTO CL_tblItemUM (UMID, UMName1) VALUES ('T9KG', 'Kg'), ('T9G', 'Gam'), ('T9BAO', 'Bao')")
        ' REPLACE INTO resets the item on every run. It starts with kg as unit 1 and unit 3, bag
        ' as unit 2, Factor 1 and Factor3 1, and Factor1 0.02 bags per kg.
        Exec("REPLACE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, UMID2, UMID3, Factor, Factor1, Factor3) VALUES ('T9XM', 'Xi măng', 'T9KG', 'T9KG', 'T9BAO', 'T9KG', 1, 0.02, 1)")
        Dim screen = OpenOn("CLI", "ItemID", "T9XM")
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageItem")
        ' In the unit-1 dialog the new unit is grams with a factor of 1000, and the dialog's own
        ' action bar saves it.
        OnDialog(Of CL_frmItemListUM)(Sub(f)
                                          Session.Enter(f, "cmbUMID", "T9G")
                                          Session.Enter(f, "nudFactor", 1000D)
                                          Session.Press(Session.Find(Of Control)(f, "JS_ActionBar1"), "btnSave")
                                      End Sub,
                                      Sub() OnDialog(Of Welvotro.AP.AP_frmConfirmAlert)(Sub(c) c.DialogResult = DialogResult.OK, Sub() Session.Press(screen, "btnUM1")))
        ' Taking 1 / factor gives whole numbers: 1 / 0.00002 = 50000 grams to a bag, and 1 / 0.001
        ' = 1000 for Factor and Factor3. ROUND removes floating-point remainders.
        Assert.Equal({"T9G 50000 1000 1000"}, Lines("SELECT CONCAT(UMID1, ' ', ROUND(1 / Factor1), ' ', ROUND(1 / Factor), ' ', ROUND(1 / Factor3)) FROM CL_tblItemList WHERE ItemID = 'T9XM'"))
        ' The expected text is formatted with N2 under the current culture, as the screen's text
        ' is, so the separators match on any machine.
        Assert.Contains("1 T9BAO = " & 50000D.ToString("N2") & " T9G", Session.Find(Of Control)(OpenOn("CLI", "ItemID", "T9XM"), "txtFactor2").Text)
    End Sub

    <Fact>
    Public Sub StoreList_ClearsTheLinesPlacesOnlyWhenTheStoreKeepsNone()
        Parents()
        Exec("INSERT INTO IM_tblEntryItem (RowID, MRowID, ItemID, StoreID, LocalID) VALUES ('T9LOC', 'T9LOC', 'T9I0', 'T9K1', 'T9L')")
        Try
            ' Runs the button once with the store keeping places (1) and once without (0),
            ' checking the same line each time.
            For Each isLocal In {1, 0}
                Exec("UPDATE CL_tblStoreList SET IsLocal = " & isLocal & " WHERE StoreID = 'T9K1'")
                Using Session.Answer(DialogResult.OK)
                    Session.Press(OpenOn("CLS", "StoreID", "T9K1"), "btnLocal")
                End Using
                ' With places kept, the line's LocalID stays T9L. Without them it is cleared to an
                ' empty string.
                Assert.Equal({If(isLocal = 1, "T9L", "")}, Lines("SELECT LocalID FROM IM_tblEntryItem WHERE RowID = 'T9LOC'"))
            Next
        Finally
            Exec("DELETE FROM IM_tblEntryItem WHERE RowID = 'T9LOC'")
        End Try
    End Sub

    <Fact>
    Public Sub JobList_MakesAJobForEachNumberedSalesOrder()
        Exec("DELETE FROM CL_tblJobList WHERE JobID = 'T9SO-01'")
        Exec("DELETE FROM SM_tblOrder WHERE MRowID IN ('T9JSO1', 'T9JSO2')")
        ' One order has a number and one does not. Only the numbered order should produce a job,
        ' keyed by its OrderID and named after its Memo1.
        Exec("INSERT INTO SM_tblOrder (MRowID, OrderID, Memo1) VALUES ('T9JSO1', 'T9SO-01', 'Đơn hàng thử'), ('T9JSO2', '', 'Đơn chưa số')")
        Try
            Dim screen = Session.Open("CLJ")
            Dim group = Session.Find(Of JS_GroupControl)(screen, "grbList")
            ' Clicks the group's header button tagged SO.
            group.PerformCustomButtonClick(group.CustomHeaderButtons.Cast(Of DevExpress.XtraEditors.ButtonPanel.IBaseButton).First(Function(b) "SO".Equals(b.Properties.Tag)))
            Dim grid = ListGrid(screen)
            Assert.Equal("Đơn hàng thử", grid.GetRowCellValue(RowOf(grid, "JobID", "T9SO-01"), "JobName1"))
            ' Only T9JSO1 may be linked. The unnumbered order T9JSO2 must produce no job.
            Assert.Equal({"T9JSO1"}, Lines("SELECT SOMRowID FROM CL_tblJobList WHERE SOMRowID LIKE 'T9JSO%'"))
        Finally
            Exec("DELETE FROM SM_tblOrder WHERE MRowID IN ('T9JSO1', 'T9JSO2')")
        End Try
    End Sub

    ' An add undone on a list that the find bar left empty leaves the screen empty: nothing to edit or delete.
    <Theory>
    <InlineData("CLG")>
    <InlineData("CLC")>
    <InlineData("CLQ")>
    <InlineData("CLF")>
    <InlineData("CLA")>
    <InlineData("CLB")>
    <InlineData("CLHH")>
    Public Sub Catalog_UndoOfAnAddOnAnEmptyListLeavesItEmpty(code As String)
        Using Session.Answer(DialogResult.Yes)
            Dim screen = Session.Open(code)
            Dim findBar = Session.Find(Of JS_FindBar)(screen, "JS_FindBar1")
            ' A key that no row has, so the find leaves the list empty before the add.
            Session.Find(Of GridView)(findBar, "dgvList").SetRowCellValue(0, "DataValue", "T9NONE")
            Session.Press(findBar, "btnFind")
            Assert.Equal(0, ListGrid(screen).RowCount)
            Session.Press(screen, "btnAdd")
            Session.Press(screen, "btnUndo")
            ' After undoing the add, the status is 0.
            Assert.Equal(0, CInt(CType(screen, JS_Form).iStatus))
        End Using
    End Sub

    ' F2 on a picker opens its own catalog's entry form.
    <Theory>
    <InlineData("CL_cmbAcademic", "CL_frmAcademic")>
    <InlineData("CL_cmbItemPlan", "CL_frmItemPlan")>
    <InlineData("CL_cmbSignal", "CL_frmSignal")>
    Public Sub Picker_AddOpensItsOwnCatalog(type As String, form As String)
        ' The picker is built by type name and loaded as in Combo_ListsTheRowsItsCatalogHolds.
        Dim combo As New JS_Combo, picker As Object = Activator.CreateInstance(GetType(CL_cmbZoneList).Assembly.GetType("Welvotro.CL." & type))
        picker.Combo = combo
        picker.DataLoad()
        Dim opened As String = Nothing
        ' Any modal form is accepted, and its type name is recorded before it is cancelled.
        OnDialog(Of Form)(Sub(f)
                              opened = f.GetType().Name
                              f.DialogResult = DialogResult.Cancel
                          End Sub, Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(combo, {New KeyEventArgs(Keys.F2)}))
        Assert.Equal(form, opened)
    End Sub

    ' F5 on the size picker lists a size added since the picker was filled.
    <Fact>
    Public Sub SizePicker_RefreshListsTheSizeAddedMeanwhile()
        Exec("DELETE FROM CL_tblItemSize WHERE SizeID = 'T9SZ'")
        ' Clearing the shared size table makes the picker fill it fresh.
        JS_dtSize = Nothing
        Dim box As New JS_Search
        ' The picker is constructed before its argument is evaluated, so JS_dtSize has been
        ' refilled by the time Copy runs. The copy is taken before T9SZ exists.
        Call New CL_slkItemSize With {.Search = box}.DataSet(JS_dtSize.Copy)
        ' The size is added only after the picker was filled, so it can appear only through a
        ' reload.
        Exec("INSERT INTO CL_tblItemSize (SizeID, SizeName1) VALUES ('T9SZ', 'Cỡ thử')")
        ' Delivers F5 to the search box through its protected OnKeyDown.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(box, {New KeyEventArgs(Keys.F5)})
        Assert.Single(CType(box.DataSource, DataTable).Select("SizeID = 'T9SZ'"))
    End Sub

    ' F3 on the property-value picker lists the values of its own property alone.
    <Fact>
    Public Sub PropertyValuePicker_FindListsItsPropertysValuesAlone()
        Exec("DELETE FROM CL_tblItemProV WHERE ProperID IN ('T9PA', 'T9PB')")
        Exec("INSERT INTO CL_tblItemProV (ProperID, ValueID, ValueName1) VALUES ('T9PA', 'T9VA', 'Đỏ'), ('T9PB', 'T9VB', 'Cỡ lớn')")
        Dim combo As New JS_Combo
        ' The value picker is bound to property T9PA. T9PB's value, seeded alongside, must stay
        ' out of its list.
        Call New CL_cmbItemPro With {.Combo = combo, .ProperID = "T9PA"}.DataLoad()
        Dim listed As String() = Nothing
        OnDialog(Of Welvotro.AP.AP_frmPrintListed)(Sub(f)
                                                       Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                                                       ' Keeps only the two seeded value IDs among the
                                                       ' listed rows, so that values of other properties
                                                       ' already stored do not affect the comparison.
                                                       listed = f.Listed.DataList.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("PrintID"))).Where(Function(id) id = "T9VA" OrElse id = "T9VB").ToArray()
                                                       f.DialogResult = DialogResult.Cancel
                                                   End Sub, Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(combo, {New KeyEventArgs(Keys.F3)}))
        ' Only T9PA's value may be listed.
        Assert.Equal({"T9VA"}, listed)
    End Sub

    <Fact>
    Public Sub ItemList_BalanceOfTheSelectedItemListsThatItemAlone()
        Exec("DELETE FROM CL_tblItemList WHERE ItemID = 'T9BA'")
        Exec("INSERT INTO CL_tblItemList (ItemID, ItemName1, ItemGrpID) VALUES ('T9BA', 'Hàng tồn', 'T9PG')")
        Dim screen = OpenOn("CLI", "ItemID", "T9BA")
        Dim grid = ListGrid(screen)
        ' Ticks the focused item, T9BA, so that the balance acts on that selection.
        grid.SelectRow(grid.FocusedRowHandle)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabItem")
        Dim items As String() = Nothing
        OnDialog(Of Welvotro.AP.AP_frmItemInstant)(Sub(f)
                                                       items = Lines("SELECT ItemID FROM CZ_tblItemList WHERE SessionID = '" & f.SessionID & "'")
                                                       f.DialogResult = DialogResult.Cancel
                                                   End Sub, Sub() tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons.Cast(Of Object).Single(Function(b) "Bal".Equals(CObj(b).Tag))}))
        ' The balance dialog's session table must hold T9BA and no other item.
        Assert.Equal({"T9BA"}, items)
    End Sub

End Class
