Imports DevExpress.XtraGrid.Views.Grid

' PM's screens opened from the menu: the purchase receipt (PI) and return (PT) saved with their lines and reopened, their stock
' lines, and the report screens' layouts.
<Collection("Program")>
Public Class PMTests
    Private Const Vendor = "T9MV", Item = "T9MI", Store = "T9MK"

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

    ' A vendor (also the staff), an item with its store and unit, the accounts the receipt's header asks for; the vendor's receipts
    ' cleared.
    Private Shared Sub Clear()
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsVendor, IsEmployee) VALUES ('" & Vendor & "', 'Nhà cung cấp thử', 1, 1)")
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, BranchID, iStore) VALUES ('" & Store & "', 'Kho mua thử', '" & JS_BranchID & "', 1)")
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, Factor, Factor1, Factor3, iItem, StoreID) VALUES ('" & Item & "', 'Hàng nhập thử', 'KG', 'KG', 1, 1, 1, 1, '" & Store & "')")
        Exec("INSERT IGNORE INTO CL_tblVatList (VatID, VatName1, VatPer, IsOutput) VALUES ('T9M10', 'Thuế vào 10%', 10, 0)")
        Exec("INSERT IGNORE INTO CL_tblItemUM (UMID, UMName1) VALUES ('KG', 'Ki lô gam')")
        Exec("INSERT IGNORE INTO CL_tblForgList (ForgID, ForgName, FixedRate) VALUES ('VND', 'Đồng', 1)")
        Exec("INSERT IGNORE INTO CL_tblPaymentList (PaymentID, PaymentName1) VALUES ('T9MT', 'Trả sau thử')")
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('331', 'Phải trả người bán', 3), ('1331', 'Thuế GTGT được khấu trừ', 4), ('3333', 'Thuế nhập khẩu', 3), ('33312', 'Thuế GTGT hàng nhập khẩu', 3), ('3332', 'Thuế tiêu thụ đặc biệt', 3), ('1561', 'Hàng hóa', 0)")
        For Each id In Rows("SELECT MRowID FROM GA_tblEntry WHERE ObjectID = '" & Vendor & "'")
            Exec("CALL PM_spReceive_Del('', '" & id & "', '')")
        Next
        JS_dtObject = Nothing : JS_dtItem = Nothing : JS_dtStore = Nothing : JS_dtOrgl = Nothing : JS_dtUnit = Nothing : JS_dtAcct = Nothing : JS_dtVat = Nothing
    End Sub

    ' The screen (PI or PT) in add with its header filled and a line of qty of the item at price, as the user enters them.
    Private Shared Function NewReceipt(code As String, qty As Decimal, price As Decimal) As Form
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnAdd")
        For Each box In {"slkObjectID", "slkDebtObjID", "slkStaffID"}
            Session.Enter(screen, box, Vendor)
        Next
        Session.Enter(screen, "cmbPaymentID", "T9MT")
        Session.Enter(screen, "txtMemo1", "Nhập thử")
        Session.Enter(screen, "chkIsNoneVat", True)
        For Each acct In {"cmbDebtAcctID=331", "cmbVatAcctID=1331", "cmbTaxImpAcctID=3333", "cmbVatImpAcctID=33312", "cmbEcsAcctID=3332"}
            Session.Enter(screen, acct.Split("="c)(0), acct.Split("="c)(1))
        Next
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        If lines.RowCount = 0 Then GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(Keys.F8)})
        lines.SetRowCellValue(0, "ItemID", Item)
        lines.SetRowCellValue(0, "StoreID", Store)
        lines.SetRowCellValue(0, "UMID", "KG")
        lines.SetRowCellValue(0, "VatID", "T9M10")
        lines.SetRowCellValue(0, "IvmAcctID", "1561")
        lines.SetRowCellValue(0, "QtyUM", qty)
        lines.SetRowCellValue(0, "CostUM", price)
        Return screen
    End Function

    ' Saves a document of TransID for the vendor with one line of qty of the item at price through PM_spReceive_Save, as
    ' PM_clsReceive.ItemSave and ListSave send it, and returns its MRowID.
    Private Shared Function SavedDoc(trans As String, qty As Decimal, price As Decimal) As String
        Dim session = "T9M" & trans
        Exec("CALL PM_spReceiveTmp_Save('" & session & "', '', '', '', '', '', '', '', '', '" & Item & "', '', '', '', '', 'KG', " & qty & ", " & qty & ", 0, 0, " & price & ", " & qty * price & ", " & qty * price & ", 0, 0, 0, 0, 0, 0, 0, " & qty * price & ", " & qty * price & ", 'T9M10', 0, 0, '" & Store & "', '', '1561', '', '', '', '', 0, '', 1, 'Added')")
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "CALL PM_spReceive_Save('', '', CURDATE(), NOW(), 'Thử', '', '" & Vendor & "', '" & JS_BranchID & "', '" & trans & "', 'VND', 1, 1, 3, CURDATE(), '" & Vendor & "', '331', '', '', '1331', '', '', '', '', '', '', 0, " & If(trans = "PT", 1, 0) & ", 1, '', 'ADMIN', 2, '" & trans & "', 4, 0, 1, '" & session & "')"
            .SqlParaClear()
            Return CStr(.ReturnDataTable().Rows(0)("MRowID"))
        End With
    End Function

    <Fact>
    Public Sub Receipt_TakesItsHeaderAndLineAndComputesTheLinesAmount()
        Clear()
        Dim screen = NewReceipt("PI", 5D, 20000D)
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        Assert.Equal("KG 100000", lines.GetRowCellValue(0, "UMID") & " " & CDec(lines.GetRowCellValue(0, "BaseAmtBefVat")).ToString("0"))
        Assert.Equal(Vendor, Session.Find(Of Control)(screen, "slkDebtObjID").Text)
    End Sub

    <Fact>
    Public Sub Receipt_ComesBackOnReopenWithItsLine()
        Clear()
        SavedDoc("PI", 5D, 20000D)
        Dim screen = Session.Open("PI")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        Assert.Equal(Vendor & " 100000", list.GetRowCellValue(list.RowCount - 1, "ObjectID") & " " & CDec(list.GetRowCellValue(list.RowCount - 1, "BaseAmt")).ToString("0"))
        Assert.Equal("T9M10 5", String.Join(" ", Rows("SELECT CONCAT(i.VatID, ' ', CAST(i.QtyUM AS UNSIGNED)) FROM PM_tblReceiveItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID WHERE e.ObjectID = '" & Vendor & "'")))
    End Sub

    ' A receipt puts its goods in stock at their cost and a return takes them out; a deleted receipt leaves none.
    <Fact>
    Public Sub ReceiptAndReturn_MoveTheStockAndADeleteTakesItBack()
        Clear()
        Dim receipt = SavedDoc("PI", 5D, 20000D)
        SavedDoc("PT", 2D, 20000D)
        Assert.Equal({"3"}, Rows("SELECT CAST(IM_fnQtyBal('" & Item & "', '', '', '" & Store & "', '', 1) AS SIGNED)"))
        Assert.Equal({"100000"}, Rows("SELECT CAST(CostAmt AS UNSIGNED) FROM IM_tblEntryItem WHERE MRowID = '" & receipt & "'"))
        Exec("CALL PM_spReceive_Del('', '" & receipt & "', 'ADMIN')")
        Assert.Equal({"-2"}, Rows("SELECT CAST(IM_fnQtyBal('" & Item & "', '', '', '" & Store & "', '', 1) AS SIGNED)"))
    End Sub

    ' The screens of PM that lay out their grids from start-up rows open from the menu with no error.
    <Theory>
    <InlineData("PT")>
    <InlineData("PP")>
    <InlineData("PC")>
    <InlineData("PM15")>
    <InlineData("PM29")>
    <InlineData("PM83")>
    <InlineData("PM85")>
    <InlineData("PM89")>
    Public Sub Screen_OpensFromTheMenu(code As String)
        Dim failed As Exception = Nothing
        Dim handler As Threading.ThreadExceptionEventHandler = Sub(s, e) failed = e.Exception
        AddHandler Application.ThreadException, handler
        Try
            Assert.True(Session.Open(code).Visible)
        Finally
            RemoveHandler Application.ThreadException, handler
        End Try
        Assert.Null(failed)
    End Sub
End Class
