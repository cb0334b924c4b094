Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.CL

<Collection("Program")>
Public Class CatalogTests

    Private Shared Sub Exec(sql As String)
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            .ExecNonTrans()
        End With
    End Sub

    Private Shared Function RowOf(grid As GridView, field As String, key As String) As Integer
        For i = 0 To grid.RowCount - 1
            If CStr(grid.GetRowCellValue(i, field)) = key Then Return i
        Next
        Return -1
    End Function

    ''' <summary>Does the work on the dialog of type T that open shows, as the user would, before it closes.</summary>
    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
        Dim failed As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault()
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                       f.DialogResult = DialogResult.Cancel
                                   End Try
                               End Sub
        timer.Start()
        open()
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    ''' <summary>The screen's list: a grid, banded grid or the auto-code screen's view list.</summary>
    Private Shared Function ListGrid(screen As Form) As GridView
        Dim name = {"dgvList", "dgbList", "dgvViewList"}.First(Function(n) screen.GetType().GetProperty(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public) IsNot Nothing)
        Return Session.Find(Of GridView)(screen, name)
    End Function

    ''' <summary>The rows that the catalogs' pickers need (places, stage, unit, accounts, VAT, store, item, object).</summary>
    Private Shared Sub Parents()
        Exec("INSERT IGNORE INTO CL_tblNationList (NationID, NationName1) VALUES ('T9N', 'Nước thử')")
        Exec("INSERT IGNORE INTO CL_tblZoneList (ZoneID, ZoneName1, NationID) VALUES ('T9Z', 'Vùng thử', 'T9N')")
        Exec("INSERT IGNORE INTO CL_tblProvinceList (ProvinceID, ProvinceName, ZoneID) VALUES ('T9P', 'Tỉnh thử', 'T9Z')")
        Exec("INSERT IGNORE INTO CL_tblPMStage (StageID, StageName1) VALUES ('T9S', 'Công đoạn thử')")
        Exec("INSERT IGNORE INTO CL_tblItemUM (UMID, UMName1) VALUES ('T9U', 'Cái')")
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('T91', 'Tài khoản thử', 4), ('T93', 'Phải thu thử', 2), ('T97', 'Chi phí thử', 7)")
        Exec("INSERT IGNORE INTO CL_tblVatList (VatID, VatName1, IsOutput) VALUES ('T9V0', 'Thuế vào', 0), ('T9V1', 'Thuế ra', 1)")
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
    Public Sub Catalog_AddsTheRowAndItComesBackOnReopen(code As String, table As String, keyBox As String, key As String, nameBox As String, more As String)
        Parents()
        Dim keyField = keyBox.Substring(3), nameField = nameBox.Substring(3)
        Exec("DELETE FROM " & table & " WHERE " & keyField & " = '" & key & "'")
        Using Session.Answer(DialogResult.Yes)
            Dim screen = Session.Open(code)
            Session.Press(screen, "btnAdd")
            For Each pair In more.Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
                Session.Enter(screen, pair.Split("="c)(0), pair.Split("="c)(1))
            Next
            Session.Enter(screen, keyBox, key)
            Session.Enter(screen, nameBox, "Tên " & code)
            Session.Press(screen, "btnSave")
            screen = Session.Open(code)
            Dim findBar = Session.Find(Of JS_FindBar)(screen, "JS_FindBar1")
            If findBar.IsLockNoneFind Then
                Session.Find(Of GridView)(findBar, "dgvList").SetRowCellValue(0, "DataValue", key)
                Session.Press(findBar, "btnFind")
                Assert.Equal(1, ListGrid(screen).RowCount)
            End If
            Dim grid = ListGrid(screen)
            Assert.Equal("Tên " & code, grid.GetRowCellValue(RowOf(grid, keyField, key), nameField))
        End Using
    End Sub

    ''' <summary>Deletes the nation under the grid's cursor; a nation that a zone uses stays.</summary>
    Private Shared Function NationAfterDelete(nationID As String) As Boolean
        Using Session.Answer(DialogResult.Yes)
            Dim screen = Session.Open("CLN")
            Dim grid = Session.Find(Of GridView)(screen, "dgvList")
            grid.FocusedRowHandle = RowOf(grid, "NationID", nationID)
            Session.Press(screen, "btnDel")
            Return RowOf(Session.Find(Of GridView)(Session.Open("CLN"), "dgvList"), "NationID", nationID) >= 0
        End Using
    End Function

    <Fact>
    Public Sub NationList_DeletesTheRowButNotOneAZoneUses()
        Parents()
        Exec("INSERT IGNORE INTO CL_tblNationList (NationID, NationName1) VALUES ('T9ND', 'Nước xóa')")
        Assert.False(NationAfterDelete("T9ND"))
        Assert.True(NationAfterDelete("T9N"))
    End Sub

    <Fact>
    Public Sub LastRow_DeletesAndLeavesTheScreenEmpty()
        Exec("DELETE FROM CL_tblItemSize")
        Exec("INSERT INTO CL_tblItemSize (SizeID, SizeName1) VALUES ('T9IZ', 'Cỡ thử')")
        Using Session.Answer(DialogResult.Yes)
            Dim screen = CType(Session.Open("CLIZ"), JS_Form)
            Session.Press(screen, "btnDel")
            Assert.Equal(0, Session.Find(Of GridView)(screen, "dgvList").RowCount)
            Assert.Equal(0, CInt(screen.iStatus))
            Assert.Equal(0, Session.Find(Of GridView)(Session.Open("CLIZ"), "dgvList").RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub ZoneList_FindsByTheCodeTypedInTheFindBar()
        Parents()
        Exec("INSERT IGNORE INTO CL_tblZoneList (ZoneID, ZoneName1, NationID) VALUES ('T8X', 'Vùng khác', 'T9N')")
        Dim screen = Session.Open("CLZ")
        Dim findBar = Session.Find(Of JS_FindBar)(screen, "JS_FindBar1")
        Session.Find(Of GridView)(findBar, "dgvList").SetRowCellValue(0, "DataValue", "T9Z")
        Session.Press(findBar, "btnFind")
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        Assert.True(RowOf(grid, "ZoneID", "T9Z") >= 0)
        Assert.Equal(-1, RowOf(grid, "ZoneID", "T8X"))
    End Sub

    <Fact>
    Public Sub AccountList_PrintsTheChartOfAccounts()
        Parents()
        Dim screen = Session.Open("CLA")
        Session.Press(screen, "btnPrint")
        Dim report = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single()
        Assert.Equal("FRCLA01", Session.Find(Of Control)(report, "lblMRowID").Text)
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
        Assert.True(RowOf(Session.Find(Of GridView)(screen, "dgvList"), "SexID", "F") >= 0)
        Assert.False(Session.Find(Of Button)(screen, "btnAdd").Enabled)
    End Sub

    ''' <summary>Opens the mapping screen and finds the finished good A9P7 by its code, as the find bar asks.</summary>
    Private Shared Function MappingOf(code As String) As Form
        Dim screen = Session.Open(code)
        Dim findBar = Session.Find(Of JS_FindBar)(screen, "JS_FindBar1")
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
        Exec("INSERT INTO CL_tblItemList (ItemID, ItemName1, ItemGrpID, iItem, UMID1, UMID2) VALUES ('A9P7', 'Thành phẩm thử', 'A9G0', 7, 'T9U', 'T9U')")
        Dim screen = MappingOf(code)
        Session.Press(screen, "btnEdit")
        Session.Find(Of GridView)(screen, "dgvList").SetRowCellValue(0, column, value)
        Session.Press(screen, "btnSave")
        Assert.Equal(value, Session.Find(Of GridView)(MappingOf(code), "dgvList").GetRowCellValue(0, column))
    End Sub

    <Fact>
    Public Sub Pickers_FillTheSharedListsTheScreensFilter()
        Parents()
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, BranchID, iStore) VALUES ('T9K', 'Kho thử', '" & JS_BranchID & "', 4)")
        JS_dtStore = Nothing : JS_dtAcct = Nothing : JS_dtUnit = Nothing
        Dim stores As New CL_cmbStoreList, accounts As New CL_cmbAccountList, units As New CL_cmbItemUM
        Assert.Equal(4, JS_dtStore.Select("StoreID = 'T9K'").Single().Field(Of Byte)("iStore"))
        Assert.Equal(4, JS_dtAcct.Select("AccountID = 'T91'").Single().Field(Of Byte)("iAccount"))
        Assert.Single(JS_dtUnit.Select("UMID = 'T9U'"))
    End Sub

    <Fact>
    Public Sub ItemIEModePicker_TakesTheCallersFilterOnAliasI()
        Exec("DELETE FROM CL_tblItemIEMode WHERE IEModeID = 'T9E'")
        Exec("INSERT INTO CL_tblItemIEMode (IEModeID, IEModeName1, iIEMode, TransID) VALUES ('T9E', 'Xuất thử', 2, 'IE')")
        Dim combo As New JS_Combo
        Call New CL_cmbItemIEMode With {.Combo = combo, .Where = " WHERE ((I.IsLocked=0) AND (I.iIEMode=2) AND (I.TransID='IE'))"}.DataLoad()
        combo.EditValue = "T9E"
        Assert.Equal("Xuất thử", combo.GetColumnValue("IEModeName1"))
    End Sub

End Class
