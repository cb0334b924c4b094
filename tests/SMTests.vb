Imports DevExpress.XtraGrid.Views.Grid
' SM's screens as the user drives them: the price sheets (SPR, SPS, SPM), the discount and commission policies (SDM, SPC), the
' selling costs worked out from a policy (SRC), the delivery note (SI), the master plan (SM) and the invoice (SV).
<Collection("Program")>
Public Class SMTests
    Private Const Item = "T7SI", Customer = "T7SK", Staff = "T7SN", Pay = "T7ST"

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

    Private Shared Sub Invoke(target As Object, method As String, ParamArray args As Object())
        target.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Invoke(target, args)
    End Sub

    ' A customer, a salesman, a payment term, an item in unit CAI; the test's sheets, policies, costs and notes removed.
    Private Shared Sub Clear()
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsCustomer, IsEmployee, PaymentID, OrglID) VALUES ('" & Customer & "', 'Khách thử', 1, 0, '" & Pay & "', 'VND'), ('" & Staff & "', 'Nhân viên thử', 0, 1, '', 'VND')")
        Exec("INSERT IGNORE INTO CL_tblPaymentList (PaymentID, PaymentName1) VALUES ('" & Pay & "', 'Tiền mặt thử')")
        Exec("INSERT IGNORE INTO CL_tblForgList (ForgID, ForgName, FixedRate) VALUES ('VND', 'Đồng', 1)")
        Exec("INSERT IGNORE INTO CL_tblItemUM (UMID, UMName1) VALUES ('CAI', 'Cái')")
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID, UMID1, Factor, Factor1, iItem) VALUES ('" & Item & "', 'Hàng thử', 'CAI', 'CAI', 1, 1, 1)")
        Exec("DELETE FROM SM_tblPriceMatrixObj WHERE MRowID LIKE 'T7PM%'")
        For Each t In {"PriceRange", "PriceStd", "PriceMatrix", "MatrixDis", "MatrixCom"}
            Exec("DELETE FROM SM_tbl" & t & "Item WHERE MRowID IN (SELECT MRowID FROM SM_tbl" & t & " WHERE Memo1 LIKE 'T7%')")
            Exec("DELETE FROM SM_tbl" & t & " WHERE Memo1 LIKE 'T7%'")
        Next
        Exec("DELETE FROM SM_tblResultCom WHERE Memo1 LIKE 'T7%'")
        Exec("DELETE FROM SM_tblDeliveryTmp WHERE SessionID LIKE 'T7S%'")
        For Each t In {"SM_tblDeliveryItem", "SM_tblDeliverySub", "SM_tblDelivery", "IM_tblEntryItem", "GA_tblEntry"}
            Exec("DELETE FROM " & t & " WHERE MRowID IN (SELECT e.MRowID FROM (SELECT MRowID FROM GA_tblEntry WHERE ObjectID = '" & Customer & "') e)")
        Next
        JS_dtObject = Nothing : JS_dtItem = Nothing : JS_dtOrgl = Nothing : JS_dtUnit = Nothing
    End Sub

    Private Shared Sub Save(screen As Form)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
    End Sub

    ' Shows the document page of the screen's row whose field is value, as a double-click on the list does.
    Private Shared Sub Pick(screen As Form, field As String, value As String)
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, field)) = value)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList")
        tabs.SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageDoc")
        Application.DoEvents()
    End Sub

    ' Fills the first line of a grid of the screen, as the user clicks into it and types.
    Private Shared Sub Line(screen As Form, grid As String, ParamArray cells As Object())
        Dim view = Session.Find(Of GridView)(screen, grid)
        Invoke(view, "OnClick", EventArgs.Empty)
        For i = 0 To cells.Length - 1 Step 2
            view.SetRowCellValue(0, CStr(cells(i)), cells(i + 1))
        Next
    End Sub

    Private Shared Function Cell(screen As Form, grid As String, field As String) As String
        Dim value = Session.Find(Of GridView)(screen, grid).GetRowCellValue(0, field)
        Return If(TypeOf value Is Decimal, CDec(value).ToString("0.##"), CStr(value))
    End Function

    <Fact>
    Public Sub PriceRange_SavesTheItemsLowestAndHighestPriceAndItComesBackOnReopen()
        Clear()
        Dim screen = Session.Open("SPR")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtRangeID", "T7R-1")
        Session.Enter(screen, "txtMemo1", "T7 khung giá")
        Line(screen, "dgvItem", "ItemID", Item, "UMID", "CAI", "UnitMin", 90D, "UnitMax", 120D)
        Save(screen)
        Dim reopened = Session.Open("SPR")
        Pick(reopened, "RangeID", "T7R-1")
        Assert.Equal(Item & " 90 120", Cell(reopened, "dgvItem", "ItemID") & " " & Cell(reopened, "dgvItem", "UnitMin") & " " & Cell(reopened, "dgvItem", "UnitMax"))
    End Sub

    ' A selling cost voucher whose period overlaps an earlier voucher of the same commission policy is refused, also when it
    ' starts before the earlier one.
    <Fact>
    Public Sub ResultCom_RefusesAPeriodOverlappingAnEarlierVoucherOfThePolicy()
        Clear()
        NoteAccounts()
        Stage("T7S11", Item, 4D, 100D)
        SaveNote("T7S11", "")
        Exec("INSERT INTO SM_tblMatrixCom (MRowID, MatrixID, CalcID, Date1, Date2, Memo1, iApp) VALUES ('T7MC2', 'T7C-3', 'C04', CURDATE(), CURDATE(), 'T7 hoa hồng', 3)")
        Exec("INSERT INTO SM_tblMatrixComItem (MRowID, ReceiverID, ItemID, SaleValue, SaleCom) VALUES ('T7MC2', '" & Staff & "', '" & Item & "', 400, 5)")
        Exec("INSERT INTO SM_tblResultCom (MRowID, DocumentID, DocumentDate, Memo1, MComID, BranchID, Date1, Date2) VALUES ('T7RC', 'T7RC-1', CURDATE(), 'T7 đã tính', 'T7MC2', '" & JS_BranchID & "', CURDATE() - INTERVAL 1 DAY, CURDATE() + INTERVAL 1 DAY)")
        Dim screen = Session.Open("SRC")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbMatrixID", "T7C-3")
        Session.Enter(screen, "cldDate1", Today.AddDays(-3))
        Session.Enter(screen, "cmbDebtAcctID", "131T7")
        Session.Enter(screen, "cmbExpAcctID", "641T7")
        Tools(screen)
        Session.Press(screen, "btnCalc")
        Save(screen)
        Assert.Equal({"T7RC"}, Rows("SELECT MRowID FROM SM_tblResultCom WHERE MComID = 'T7MC2'"))
    End Sub

    <Fact>
    Public Sub PriceStd_SavesTheItemsPriceAndItComesBackOnReopenAndPrints()
        Clear()
        Dim screen = Session.Open("SPS")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMemo1", "T7 giá chuẩn")
        Line(screen, "dgvItem", "ItemID", Item, "UMID", "CAI", "UnitUM", 105D)
        Save(screen)
        Dim reopened = Session.Open("SPS")
        Pick(reopened, "Memo1", "T7 giá chuẩn")
        Assert.Equal(Item & " 105", Cell(reopened, "dgvItem", "ItemID") & " " & Cell(reopened, "dgvItem", "UnitUM"))
        ' Printed, the sheet's line goes to the standard prices' template.
        Session.Press(reopened, "btnPrint")
        Assert.Equal({Item & " 105"}, Rows("SELECT CONCAT(ItemID, ' ', ROUND(Price)) FROM `z" & JS_OutputName & "_SM_tmpPriceStd`"))
        Assert.Equal("SPS", reopened.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single().ParaFR.ReportID)
    End Sub

    <Fact>
    Public Sub PriceMatrix_SavesThePolicyWithItsItemAndCustomerAndItComesBackOnReopen()
        Clear()
        Dim screen = Session.Open("SPM")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMatrixID", "T7M-1")
        Session.Enter(screen, "txtMemo1", "T7 chính sách giá")
        Line(screen, "dgvItem", "ItemID", Item, "UMID", "CAI", "QtyUM", 10D, "UnitUM", 95D)
        Line(screen, "dgvObj", "ObjectID", Customer)
        Save(screen)
        Dim reopened = Session.Open("SPM")
        Pick(reopened, "MatrixID", "T7M-1")
        Assert.Equal(Item & " 10 95 " & Customer, Cell(reopened, "dgvItem", "ItemID") & " " & Cell(reopened, "dgvItem", "QtyUM") & " " & Cell(reopened, "dgvItem", "UnitUM") & " " & Cell(reopened, "dgvObj", "ObjectID"))
    End Sub

    <Fact>
    Public Sub MatrixDis_SavesTheDiscountPolicyAndItComesBackOnReopen()
        Clear()
        Dim screen = Session.Open("SDM")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMatrixID", "T7D-1")
        Session.Enter(screen, "txtMemo1", "T7 chiết khấu")
        Line(screen, "dgvItem", "ItemID", Item, "QtyUM1", 5D, "UnitDis1", 3D)
        Save(screen)
        Dim reopened = Session.Open("SDM")
        Pick(reopened, "MatrixID", "T7D-1")
        Assert.Equal(Item & " 5 3", Cell(reopened, "dgvItem", "ItemID") & " " & Cell(reopened, "dgvItem", "QtyUM1") & " " & Cell(reopened, "dgvItem", "UnitDis1"))
    End Sub

    <Fact>
    Public Sub MatrixCom_SavesTheCommissionPolicyAndItComesBackOnReopen()
        Clear()
        Dim screen = Session.Open("SPC")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMatrixID", "T7C-1")
        Session.Enter(screen, "txtMemo1", "T7 hoa hồng")
        Session.Enter(screen, "cmbApplyID", "M01")
        Session.Enter(screen, "cmbCalcID", "C04")
        Line(screen, "dgvItem", "ReceiverID", Staff, "ItemID", Item, "SaleCom", 5D)
        Save(screen)
        Dim reopened = Session.Open("SPC")
        Pick(reopened, "MatrixID", "T7C-1")
        Assert.Equal(Staff & " " & Item & " 5", Cell(reopened, "dgvItem", "ReceiverID") & " " & Cell(reopened, "dgvItem", "ItemID") & " " & Cell(reopened, "dgvItem", "SaleCom"))
    End Sub

    ' The accounts, store and VAT of the notes' lines; the item takes them.
    Private Shared Sub NoteAccounts()
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('131T7', 'Phải thu thử', 3), ('3331T7', 'Thuế thử', 4), ('641T7', 'Chi phí thử', 7), " &
             "('156T7', 'Hàng thử', 5), ('632T7', 'Giá vốn thử', 7), ('511T7', 'Doanh thu thử', 6), ('521T7', 'Chiết khấu thử', 0)")
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, BranchID) VALUES ('T7K', 'Kho thử', '" & JS_BranchID & "')")
        Exec("INSERT IGNORE INTO CL_tblVatList (VatID, VatName1, IsOutput) VALUES ('T7V', 'Không thuế thử', 1)")
        Exec("UPDATE CL_tblItemList SET StoreID = 'T7K', VatID2 = 'T7V', IvmAcctID = '156T7', CostAcctID = '632T7', SaleAcctID = '511T7' WHERE ItemID = '" & Item & "'")
        JS_dtAcct = Nothing : JS_dtStore = Nothing : JS_dtVat = Nothing
    End Sub

    ' A new note or return on its screen with the customer, salesman, payment and accounts entered.
    Private Shared Function NewNote(code As String) As Form
        NoteAccounts()
        Dim screen = Session.Open(code)
        Session.Press(screen, "btnAdd")
        For Each box In {"slkObjectID", "slkDebtObjID"}
            Session.Enter(screen, box, Customer)
        Next
        Session.Enter(screen, "txtMemo1", "T7 phiếu bán")
        Session.Enter(screen, "slkStaffID", Staff)
        Session.Enter(screen, "cmbPaymentID", Pay)
        Session.Enter(screen, "cmbDebtAcctID", "131T7")
        Session.Enter(screen, "cmbVatAcctID", "3331T7")
        Session.Enter(screen, "cmbCostAcctID", "641T7")
        Return screen
    End Function

    ' Enters on the note's or return's screen the customer, salesman, payment, accounts and a line of 2 at 100; saves and reopens it.
    Private Shared Function EnterNote(code As String) As Form
        Dim screen = NewNote(code)
        Line(screen, "dgvItem", "ItemID", Item)
        Session.Find(Of GridView)(screen, "dgvAcct").SetRowCellValue(0, "OffAcctID", "632T7")
        Session.Find(Of GridView)(screen, "dgvAcct").SetRowCellValue(0, "DisAcctID", "521T7")
        Line(screen, "dgvItem", "QtyUM", 2D, "UnitUM", 100D)
        Save(screen)
        Dim reopened = Session.Open(code)
        Pick(reopened, "ObjectID", Customer)
        Assert.Equal(Item & " 2 200 T7K", Cell(reopened, "dgvItem", "ItemID") & " " & Cell(reopened, "dgvItem", "QtyUM") & " " & Cell(reopened, "dgvItem", "BaseAmt") & " " & Cell(reopened, "dgvItem", "StoreID"))
        Return reopened
    End Function

    ' The sales note as the user enters it (store, VAT and accounts from the item, the discount account typed); saved, it comes
    ' back with its line on reopen.
    <Fact>
    Public Sub Delivery_SavesTheNoteEnteredOnTheScreenAndItComesBackOnReopen()
        Clear()
        Dim reopened = EnterNote("SI")
        ' Printed as the sales note template, the note's line goes to the preview.
        Print(reopened, "FRSMSI101")
        Assert.Equal({Item & " 2"}, Rows("SELECT CONCAT(ItemID, ' ', ROUND(QtyUM)) FROM `z" & JS_OutputName & "_SM_tmpDelivery`"))
        Assert.Equal("SI1", reopened.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single().ParaFR.ReportID)
    End Sub

    ' Until disposed, does act once on the dialog T when it opens, then ends it; any other dialog or message is answered Cancel.
    Private Shared Function OnDialog(Of T As Form)(act As Action(Of T)) As IDisposable
        Dim timer As New Timer With {.Interval = 100}, done = False
        AddHandler timer.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToArray()
                                       If TypeOf f Is T AndAlso Not done Then
                                           done = True
                                           Try
                                               act(CType(f, T))
                                           Finally
                                               If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                                           End Try
                                       ElseIf Not TypeOf f Is T Then
                                           f.DialogResult = DialogResult.Cancel
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Return timer
    End Function

    ' The note's discount button: ticked in its picker, the item policy (C01, 10 a unit from 1) discounts the line of 2 by 20 and the
    ' order-value policy (C03, 5% from 100) that the note's 200 reaches adds its discount line of -10.
    <Fact>
    Public Sub Delivery_DisTakesTheTickedItemAndOrderValueDiscounts()
        Clear()
        Dim reopened = EnterNote("SI")
        Exec("INSERT INTO SM_tblMatrixDis (MRowID, MatrixID, CalcID, Date1, Date2, Memo1, iApp) VALUES ('T7MD1', 'T7D-2', 'C01', CURDATE(), CURDATE(), 'T7 ck', 3), ('T7MD2', 'T7D-3', 'C03', CURDATE(), CURDATE(), 'T7 ck đơn', 3)")
        Exec("INSERT INTO SM_tblMatrixDisItem (MRowID, ItemID, QtyUM1, UnitDis1, BaseAmt, PerDis) VALUES ('T7MD1', '" & Item & "', 1, 10, 0, 0), ('T7MD2', '" & Item & "', 0, 0, 100, 5)")
        Dim setup = Welvotro.AP.AP_Shared.SetupSM, used = setup.IsUseSPD
        setup.IsUseSPD = True
        Try
            Session.Press(reopened, "btnEdit")
            Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(reopened, "tabDetail")
            Invoke(tabs, "RaiseHeaderButtonClick", tabs.CustomHeaderButtons(0))
            Using OnDialog(Of Welvotro.SM.SM_frmMatrixDisGet)(Sub(f)
                                                                 Session.Press(f, "btnCalc")
                                                                 Session.Find(Of GridView)(f, "dgvDisC12").SelectAll()
                                                                 Session.Find(Of GridView)(f, "dgvDisC03").SelectAll()
                                                                 Session.Press(f, "btnOK")
                                                             End Sub)
                Session.Press(reopened, "btnDis")
            End Using
        Finally
            setup.IsUseSPD = used
        End Try
        Assert.Equal("20", Cell(reopened, "dgvItem", "BaseAmtDis"))
        Dim view = Session.Find(Of GridView)(reopened, "dgvItem")
        Assert.Equal({"-10"}, Enumerable.Range(0, view.RowCount).Where(Function(i) "C03".Equals(view.GetRowCellValue(i, "Label"))).Select(Function(i) CDec(view.GetRowCellValue(i, "BaseAmt")).ToString("0")).ToArray())
    End Sub

    ' The note's commission button (per item) lists the note's item with its quantity and amount for the receivers to be entered.
    <Fact>
    Public Sub Delivery_Com1ListsTheNotesItemsForTheCommission()
        Clear()
        Dim reopened = EnterNote("SI")
        Session.Press(reopened, "btnEdit")
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(reopened, "tabDetail")
        Invoke(tabs, "RaiseHeaderButtonClick", tabs.CustomHeaderButtons(0))
        Session.Press(reopened, "btnCom1")
        Assert.Equal(Item & " 2 200", Cell(reopened, "dgvCom", "ItemID") & " " & Cell(reopened, "dgvCom", "QtyUM1") & " " & Cell(reopened, "dgvCom", "BaseAmt"))
    End Sub

    ' The note's Setup button opens its rules' dialog with the late-delivery columns named for the note.
    <Fact>
    Public Sub Delivery_SetupOpensTheNotesRules()
        Dim screen = Session.Open("SI")
        Dim group = Session.Find(Of JS_GroupControl)(screen, "grbList")
        Dim caption = ""
        Using OnDialog(Of Welvotro.SM.SM_frmFrameworkSI)(Sub(f) caption = Session.Find(Of GridView)(f, "dgbList").Columns("fFarDevDate").Caption)
            group.PerformCustomButtonClick(group.CustomHeaderButtons.Cast(Of DevExpress.XtraEditors.ButtonPanel.IBaseButton).First(Function(b) "Setup".Equals(b.Properties.Tag)))
        End Using
        Assert.Equal("Cho giao trễ hạn", caption)
    End Sub

    ' The sales return as the user enters it saves through the notes' procedure and comes back with its line on reopen.
    <Fact>
    Public Sub Return_SavesTheReturnEnteredOnTheScreenAndItComesBackOnReopen()
        Clear()
        EnterNote("ST")
    End Sub

    ' A note takes its goods out of their store and a return brings them back: IM12 shows the 10 received less the note's 2, then 10.
    <Fact>
    Public Sub Delivery_TakesTheGoodsOutOfStockAndTheReturnBringsThemBack()
        Clear()
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, ObjectID, BranchID, TransID) VALUES ('T7SII', 'T7II-1', CURDATE() - INTERVAL 1 DAY, '" & Customer & "', '" & JS_BranchID & "', 'II')")
        Exec("INSERT INTO IM_tblEntryItem (RowID, MRowID, ItemID, StoreID, IvmAcctID, QtyUM1, CostAmt) VALUES ('T7SII', 'T7SII', '" & Item & "', 'T7K', '156T7', 10, 700)")
        Dim stock = Function()
                        Dim screen = Session.Open("IM12")
                        Session.Find(Of Welvotro.AP.AP_ucPrintListed)(screen, "AP_ItemListed1").Text = Item
                        Session.Press(screen, "btnGrid")
                        Return Grid(screen, "dgbGrid", "ItemID", "DQtyUM1")
                    End Function
        EnterNote("SI")
        Assert.Equal({Item & " 8"}, stock())
        EnterNote("ST")
        Assert.Equal({Item & " 10"}, stock())
    End Sub

    ' The return's note picker lists the customer's approved note; its line, ticked, comes into the return as the quantity left,
    ' and the return saves it against the note.
    <Fact>
    Public Sub Return_PickingANoteTakesItsLineAndSavesIt()
        Clear()
        Dim note = Session.Find(Of Control)(EnterNote("SI"), "txtDocumentID").Text
        Exec("UPDATE GA_tblEntry SET iApp = 3 WHERE DocumentID = '" & note & "'")
        Dim screen = NewNote("ST")
        PickFrom(Of Welvotro.SM.SM_frmReturnGSI)(screen, "txtSIID", "DocumentID", note)
        Assert.Equal(note & " " & Item & " 2", Session.Find(Of Control)(screen, "txtSIID").Text & " " & Cell(screen, "dgvItem", "ItemID") & " " & Cell(screen, "dgvItem", "QtyUM"))
        Save(screen)
        Assert.Equal({note & " 2"}, Rows("SELECT CONCAT(n.DocumentID, ' ', ROUND(d.QtyUM)) FROM SM_tblDeliveryItem d JOIN GA_tblEntry e ON e.MRowID = d.MRowID AND e.TransID = 'ST' " &
                                        "JOIN SM_tblDeliverySub b ON b.RowID = d.RowID JOIN GA_tblEntry n ON n.MRowID = b.SIMRowID WHERE e.ObjectID = '" & Customer & "'"))
    End Sub

    ' A note saved on its screen posts its lines on its own debt document; deleted from the screen, it leaves neither behind.
    <Fact>
    Public Sub Delivery_DeletedLeavesNoLineNorDebtDocument()
        Clear()
        Dim reopened = EnterNote("SI")
        Dim note = Session.Find(Of Control)(reopened, "txtMRowID").Text
        Dim left = Function() Rows("SELECT AccountID FROM GA_tblEntryDetail WHERE MRowID = '" & note & "' OR DebtID = '" & note & "' UNION ALL SELECT RefID FROM DM_tblDebtList WHERE DebtID = '" & note & "'")
        Assert.NotEmpty(left())
        Using Session.Answer(DialogResult.Yes)
            Session.Press(reopened, "btnDel")
        End Using
        Assert.Empty(left())
    End Sub

    ' The note's immediate receipt (CR in its tools) takes its total into a cash account against its debt document: DM shows it settled.
    <Fact>
    Public Sub Delivery_ImmediateReceiptSettlesTheNotesDebt()
        Clear()
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount, OrglID) VALUES ('1110T7', 'Tiền mặt thử', 1, 'VND')")
        Dim reopened = EnterNote("SI")
        Dim note = Session.Find(Of Control)(reopened, "txtMRowID").Text
        Tools(reopened)
        Using OnDialog(Of Welvotro.SM.SM_frmDeliveryCR)(Sub(f) Session.Press(f, "btnOK"))
            Session.Press(reopened, "btnCR")
        End Using
        Assert.Equal({"111 200", "131T7 -200"}, Rows("SELECT CONCAT(IF(d.AccountID LIKE '111%', '111', d.AccountID), ' ', CAST(d.Debit - d.Credit AS SIGNED)) FROM GA_tblEntryDetail d " &
                                                     "JOIN GA_tblEntry e ON e.MRowID = d.MRowID WHERE e.SysID = '" & note & "' ORDER BY d.iRow"))
        Exec("CALL DM_spDebtBal_Calc1('" & note & "')")
        Assert.Equal({"0"}, Rows("SELECT CAST(BaseBal AS SIGNED) FROM DM_tblDebtBal WHERE DebtID = '" & note & "'"))
    End Sub

    ' Opens the screen's tools flyout from the lines' header, as the user does.
    Private Shared Sub Tools(screen As Form)
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        Invoke(tabs, "RaiseHeaderButtonClick", tabs.CustomHeaderButtons.Cast(Of Object).First(Function(b) {"Tool", "Ultilites"}.Contains(CStr(CObj(b).Tag))))
    End Sub

    ' Presses the button of the tools flyout's box and, in the picker T it opens, ticks the document whose field is value and its first line.
    Private Shared Sub PickFrom(Of T As Form)(screen As Form, box As String, field As String, value As String)
        Tools(screen)
        Using OnDialog(Of T)(Sub(f)
                                 Dim list = Session.Find(Of GridView)(f, "dgvList")
                                 list.SelectRow(Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, field)) = value))
                                 Dim bar = Session.Find(Of Control)(f, "JS_PrintBar1")
                                 Session.Press(bar, "btnGrid")
                                 Session.Find(Of Welvotro.Libs.JS_GridBand)(f, "dgbItem").CheckSelection.SelectRow(0, True)
                                 Session.Press(bar, "btnPivot")
                             End Sub)
            Dim edit = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(screen, box)
            edit.PerformClick(edit.Properties.Buttons(0))
            Application.DoEvents()
        End Using
    End Sub

    ' Types a document number into the screen's tools flyout and takes its lines.
    Private Shared Sub Take(screen As Form, box As String, number As String)
        Tools(screen)
        Session.Enter(screen, box, number)
        Session.Press(screen, "btn" & box.Substring(3))
    End Sub

    ' The master plan takes the lines of the order typed in, what is left of them to plan; saved, it comes back on reopen.
    <Fact>
    Public Sub Master_SavesThePlanOfTheTypedOrdersLinesAndItComesBackOnReopen()
        OrderSixDelivered()
        Exec("DELETE d FROM SM_tblMasterItem d JOIN SM_tblMaster m ON m.MRowID = d.MRowID WHERE m.Memo1 = 'T7 kế hoạch'")
        Exec("DELETE FROM SM_tblMaster WHERE Memo1 = 'T7 kế hoạch'")
        Exec("UPDATE SM_tblOrderItem SET QtyUM1 = 10, DevDate = CURDATE() WHERE RowID = 'T7SOL'")
        Dim screen = Session.Open("SM")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMasterID", "T7P-1")
        Session.Enter(screen, "txtMemo1", "T7 kế hoạch")
        Session.Enter(screen, "slkAssigneeID", JS_LoginID)
        Take(screen, "txtSOID", "T7SO-1")
        Save(screen)
        Dim reopened = Session.Open("SM")
        Pick(reopened, "Memo1", "T7 kế hoạch")
        Assert.Equal(Item & " 10", Cell(reopened, "dgvItem", "ItemID") & " " & Cell(reopened, "dgvItem", "QtyUM1"))
    End Sub

    ' The invoice takes the lines of the sales note typed in, priced and discounted as on the note (10%: 40 off 400); saved, it comes
    ' back on reopen, its list row with the line's amount. Its VAT invoice (InvVat) prints its number and its own line, at 0% VAT, for the note's 360. The customer's
    ' account picked with the bank button, then Sửa + Lưu, keeps both the account and the weight saved with the invoice.
    <Fact>
    Public Sub Invoice_SavesTheTypedNotesLinesAndPrintsThemOnItsVatInvoice()
        Clear()
        Stage("T7S11", Item, 4D, 100D)
        Dim note = SaveNote("T7S11", "")
        Exec("UPDATE GA_tblEntry SET DocumentID = 'T7SI-11' WHERE MRowID = '" & note & "'")
        Exec("UPDATE SM_tblDeliveryItem SET VatID = 'T7V', OffAcctID = '632T7', SaleAcctID = '511T7', DisAcctID = '521T7', PercentDis = 10, OrglAmtDis = 40, BaseAmtDis = 40, OrglAmtBefVat = 360, BaseAmtBefVat = 360 WHERE MRowID = '" & note & "'")
        NoteAccounts()
        Dim screen = Session.Open("SV")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", Customer)
        Session.Enter(screen, "txtMemo1", "T7 hóa đơn")
        Take(screen, "txtSIID", "T7SI-11")
        Session.Enter(screen, "cmbDebtAcctID", "131T7")
        Session.Enter(screen, "cmbVatAcctID", "3331T7")
        Session.Enter(screen, "txtInvNo", "0000711")
        Session.Enter(screen, "txtDevWeigh", "2743 KG")
        Save(screen)
        Dim reopened = Session.Open("SV")
        Pick(reopened, "Memo1", "T7 hóa đơn")
        Dim list = Session.Find(Of GridView)(reopened, "dgvList")
        Assert.Equal(400D, CDec(list.GetRowCellValue(list.FocusedRowHandle, "OrglAmt")))
        Assert.Equal(Item & " 4 400 40 360", String.Join(" ", {"ItemID", "QtyUM", "OrglAmt", "OrglAmtDis", "OrglAmtAftVat"}.Select(Function(f) Cell(reopened, "dgvItem", f))))
        Print(reopened, "FRGAINV01")
        Assert.Equal({"0000711 Hàng thử 360 0 360"}, Rows("SELECT CONCAT(InvNo, ' ', Remark1, ' ', ROUND(BaseAmtBefVat), ' ', ROUND(BaseAmtVat), ' ', ROUND(BaseAmtAftVat)) FROM `z" & JS_OutputName & "_GA_tmpInvoice1`"))
        Exec("REPLACE INTO CL_tblObjectBank (MRowID, ObjectID, BankNo) VALUES ('T7SB', '" & Customer & "', 'KBANK2')")
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(reopened, "tabCommon").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(reopened, "pageInv")
        Using OnDialog(Of Welvotro.CL.CL_frmObjectBank)(Sub(f) Session.Press(f, "btnOK"))
            Session.Press(reopened, "btnBank")
        End Using
        Session.Press(reopened, "btnEdit")
        Save(reopened)
        Dim again = Session.Open("SV")
        Pick(again, "Memo1", "T7 hóa đơn")
        Assert.Equal("2743 KG", Session.Find(Of Control)(again, "txtDevWeigh").Text)
        Assert.Equal({"T7SB"}, Rows("SELECT v.BankRowID FROM GA_tblEntryDev v JOIN GA_tblEntry e ON e.MRowID = v.MRowID WHERE e.Memo1 = 'T7 hóa đơn' AND v.SessionID = ''"))
    End Sub

    ' Prints the reopened document as the template picked in the screen's print dialog, which the timer answers.
    Private Shared Sub Print(reopened As Form, template As String)
        Dim timer As New Timer With {.Interval = 100}, failed As Exception = Nothing
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.Name.StartsWith("SM_prtVoucher"))
                                   If dialog Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       Session.Enter(dialog, "cmbReportID", template)
                                       Session.Press(dialog, "btnPrint")
                                   Catch ex As Exception
                                       failed = ex
                                   Finally
                                       If dialog.DialogResult = DialogResult.None Then dialog.DialogResult = DialogResult.Cancel
                                   End Try
                               End Sub
        timer.Start()
        Session.Press(reopened, "btnPrint")
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    Private Shared Function Proc(name As String, ParamArray paras As Object()) As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = name
            .SqlParaClear()
            For i = 0 To paras.Length - 1 Step 2
                .SqlParaAdd("@" & CStr(paras(i)), paras(i + 1))
            Next
            Return .ReturnDataTable()
        End With
    End Function

    ' A line staged for a note's save (SM_clsDelivery.ItemSave) with only the fields these rules read.
    Private Shared Sub Stage(session As String, item As String, qty As Decimal, unit As Decimal, Optional soLine As String = "")
        Dim paras As New List(Of Object) From {"SessionID", session, "RowID", "", "SODRowID", soLine, "ItemID", item, "UMID", "CAI", "QtyUM", qty, "QtyUM1", qty, "UnitUM", unit, "OrglAmt", qty * unit, "BaseAmt", qty * unit}
        For Each f In {"MRowID", "SOMRowID", "IRSRowID", "SIMRowID", "ColorID", "SizeID", "AbcID", "LotID", "VatID", "StoreID", "LocalID", "IvmAcctID", "OffAcctID", "SaleAcctID", "DisAcctID", "ProjID", "SignalID", "IdentityID", "RdRowID", "Remark1", "Remark2", "Label"}
            paras.AddRange({f, ""})
        Next
        For Each f In {"QtyUM2", "QtyUM3", "PercentDis", "OrglAmtDis", "BaseAmtDis", "OrglAmtBefVat", "BaseAmtBefVat", "OrglAmtVat", "BaseAmtVat", "CostUM1", "CostUM2", "CostAmt", "IsScale", "IsFixed", "IsGift", "iRow"}
            paras.AddRange({f, 0})
        Next
        Proc("SM_spDeliveryTmp_Save", paras.ToArray())
    End Sub

    Private Shared Function SaveNote(session As String, id As String, Optional trans As String = "SI") As String
        Return CStr(Proc("SM_spDelivery_Save", "MRowID", id, "DocumentID", "T7" & trans & "-1", "DocumentDate", Today, "EntryTime", Now, "Memo1", "T7 phiếu bán", "Memo2", "",
                         "ObjectID", Customer, "BranchID", JS_BranchID, "TransID", trans, "OrglID", "VND", "OrglRate", 1D, "iData", 1, "iApp", 3, "DebtDate", Today,
                         "DebtObjID", Customer, "DebtAcctID", "", "PaymentID", Pay, "StaffID", Staff, "DeliverID", "", "VatAcctID", "", "CostAcctID", "", "ProjID", "",
                         "JobID", "", "CostID", "", "IsST", False, "IsNoneVat", False, "IsVatCost", False, "DebtID", "", "CreatorID", JS_LoginID, "iSave", 2,
                         "FixedID", "", "LenNo", 4, "IsFront", False, "IsAutoID", False, "SessionID", session).Rows(0)("MRowID"))
    End Function

    ' A note's save puts the lines staged under its session in place of its old ones and leaves the blank entry line out; the list
    ' shows the note with its amount.
    <Fact>
    Public Sub Delivery_SaveReplacesTheNotesLinesWithTheStagedOnes()
        Clear()
        Stage("T7S1", Item, 4D, 100D)
        Stage("T7S1", "", 0D, 0D)
        Dim id = SaveNote("T7S1", "")
        Stage("T7S2", Item, 3D, 100D)
        SaveNote("T7S2", id)
        Assert.Equal({Item & " 3 300"}, Rows("SELECT CONCAT(d.ItemID, ' ', ROUND(d.QtyUM), ' ', ROUND(d.BaseAmt)) FROM SM_tblDeliveryItem d WHERE d.MRowID = '" & id & "'"))
        Dim note As New Welvotro.SM.SM_clsDelivery With {.Trans = New JS_clsTrans}
        note.Trans.DataGet("SI")
        note.ListLoad(" WHERE (G.MRowID='" & id & "')")
        Assert.Equal(300D, CDec(note.ListPosition()("BaseAmt")))
    End Sub

    ' An order T7SO-1 of 10 of the item, 6 of which a saved note delivers.
    Private Shared Sub OrderSixDelivered()
        Clear()
        Exec("DELETE FROM SM_tblOrderItem WHERE RowID = 'T7SOL' OR MRowID = 'T7SO'")
        Exec("DELETE FROM SM_tblOrder WHERE MRowID = 'T7SO'")
        Exec("INSERT INTO SM_tblOrder (MRowID, OrderID, ObjectID, BranchID) VALUES ('T7SO', 'T7SO-1', '" & Customer & "', '" & JS_BranchID & "')")
        Exec("INSERT INTO SM_tblOrderItem (RowID, MRowID, ItemID, UMID, QtyUM, UnitUM) VALUES ('T7SOL', 'T7SO', '" & Item & "', 'CAI', 10, 100)")
        Stage("T7S3", Item, 6D, 100D, "T7SOL")
        SaveNote("T7S3", "")
    End Sub

    ' SM61: the order line of 10 with 6 delivered shows what is left, in quantity, percent and amount.
    <Fact>
    Public Sub Report61_ShowsWhatIsLeftOfTheOrder()
        OrderSixDelivered()
        Exec("UPDATE SM_tblOrderItem SET QtyUM1 = 10, BaseAmtBefVat = 1000 WHERE RowID = 'T7SOL'")
        Dim screen = Session.Open("SM61")
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        Session.Find(Of Welvotro.AP.AP_ucPrintListed)(screen, "AP_SOListed1").Text = "T7SO-1"
        Session.Press(screen, "btnGrid")
        Dim rows = Session.Find(Of GridView)(screen, "dgbGrid")
        Assert.True(rows.Columns("BaseAmtBefVatRM").Visible)
        Assert.Equal({"T7SO-1 10 6 4 60 1000 600 400"}, Enumerable.Range(0, rows.RowCount).Select(Function(i) rows.GetRowCellValue(i, "SOID") & " " &
            String.Join(" ", {"QtyUM1", "QtyDev", "QtyLeft", "ProgrSO", "BaseAmtBefVatSO", "BaseAmtBefVatSI", "BaseAmtBefVatRM"}.Select(Function(c) CDec(rows.GetRowCellValue(i, c)).ToString("0.##")))).ToArray())
    End Sub

    ' Delivering more of an order line than the order holds, counting the notes already saved, is listed; up to it is not.
    <Fact>
    Public Sub Delivery_LimitListsTheLinesOverTheOrder()
        OrderSixDelivered()
        Stage("T7S4", Item, 4D, 100D, "T7SOL")
        Assert.Equal(0, Proc("SM_spDeliveryItem_LimitSO", "SessionID", "T7S4", "MRowID", "").Rows.Count)
        Stage("T7S5", Item, 5D, 100D, "T7SOL")
        Assert.Equal({"11"}, Proc("SM_spDeliveryItem_LimitSO", "SessionID", "T7S5", "MRowID", "").Rows.Cast(Of DataRow).Select(Function(r) CDec(r("QtyUM")).ToString("0")).ToArray())
    End Sub

    ' SI's order picker lists the customer's approved order and brings in what is left of its line, 4 of 10 (or the order's number
    ' typed does); 5 is refused as more than the order holds, 4 saves.
    <Theory, InlineData(False), InlineData(True)>
    Public Sub Delivery_PickingAnOrderTakesWhatIsLeftAndRefusesMore(typed As Boolean)
        OrderSixDelivered()
        Exec("UPDATE SM_tblOrder SET OrderDate = CURDATE(), DebtObjID = ObjectID, StaffID = '" & Staff & "', PaymentID = '" & Pay & "' WHERE MRowID = 'T7SO'")
        Exec("UPDATE SM_tblOrderItem SET QtyUM1 = 10, VatID = 'T7V' WHERE RowID = 'T7SOL'")
        Dim screen = NewNote("SI")
        If typed Then Take(screen, "txtSOID", "T7SO-1") Else PickFrom(Of Welvotro.SM.SM_frmDeliveryGSO)(screen, "txtSOID", "OrderID", "T7SO-1")
        Assert.Equal(Item & " 4", Cell(screen, "dgvItem", "ItemID") & " " & Cell(screen, "dgvItem", "QtyUM"))
        Session.Find(Of GridView)(screen, "dgvAcct").SetRowCellValue(0, "OffAcctID", "632T7")
        Session.Find(Of GridView)(screen, "dgvAcct").SetRowCellValue(0, "DisAcctID", "521T7")
        Dim delivered = "SELECT ROUND(SUM(d.QtyUM)) FROM SM_tblDeliveryItem d JOIN SM_tblDeliverySub b ON b.RowID = d.RowID WHERE b.SODRowID = 'T7SOL'"
        Line(screen, "dgvItem", "QtyUM", 5D)
        Save(screen)
        Assert.Equal({"6"}, Rows(delivered))
        Line(screen, "dgvItem", "QtyUM", 4D)
        Save(screen)
        Assert.Equal({"10"}, Rows(delivered))
    End Sub

    ' SI's requisition picker (or its number typed) brings in the customer's approved requisition T7IS-1 of 10 of the item, with its
    ' receiver and driver: 15 is refused as more than the requisition line holds, 10 saves.
    <Theory, InlineData(False), InlineData(True)>
    Public Sub Delivery_PickingARequisitionSavesWhatItHoldsAndRefusesMore(typed As Boolean)
        Clear()
        Exec("DELETE FROM IM_tblRequireItem WHERE MRowID = 'T7IS'")
        Exec("DELETE FROM IM_tblRequire WHERE MRowID = 'T7IS'")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, ObjectID, BranchID, TransID, iApp) VALUES ('T7IS', 'T7IS-1', CURDATE(), '" & Customer & "', '" & JS_BranchID & "', 'IS', 3)")
        Exec("INSERT INTO IM_tblRequire (MRowID, TransIV, DevReceiver, DevDriver) VALUES ('T7IS', 'SI', 'T7 nhận', 'T7 lái')")
        Exec("INSERT INTO IM_tblRequireItem (RowID, MRowID, ItemID, QtyUM1) VALUES ('T7ISL', 'T7IS', '" & Item & "', 10)")
        Dim screen = NewNote("SI")
        If typed Then Take(screen, "txtISID", "T7IS-1") Else PickFrom(Of Welvotro.SM.SM_frmDeliveryGIS)(screen, "txtISID", "DocumentID", "T7IS-1")
        Assert.Equal("T7 nhận T7 lái", Session.Find(Of Control)(screen, "txtDevReceiver").Text & " " & Session.Find(Of Control)(screen, "txtDevDriver").Text)
        Session.Find(Of GridView)(screen, "dgvAcct").SetRowCellValue(0, "OffAcctID", "632T7")
        Session.Find(Of GridView)(screen, "dgvAcct").SetRowCellValue(0, "DisAcctID", "521T7")
        Dim delivered = "SELECT ROUND(IFNULL(SUM(d.QtyUM1), 0)) FROM SM_tblDeliveryItem d JOIN SM_tblDeliverySub b ON b.RowID = d.RowID WHERE b.IRSRowID = 'T7ISL'"
        Line(screen, "dgvItem", "VatID", "T7V", "QtyUM", 15D)
        Save(screen)
        Assert.Equal({"0"}, Rows(delivered))
        Line(screen, "dgvItem", "QtyUM", 10D)
        Save(screen)
        Assert.Equal({"10"}, Rows(delivered))
    End Sub

    ' The approved order T7SO-1, 6 of 10 delivered: its approval, which the user gave, is one that a user who is no administrator can't
    ' withdraw (an administrator still can), and on Sửa its branch, customer and currency stay locked.
    <Fact>
    Public Sub Order_DeliveredInPartKeepsItsApprovalFromANonAdministratorAndIsLockedOnEdit()
        OrderSixDelivered()
        Exec("UPDATE SM_tblOrder SET OrderDate = CURDATE(), iApp = 3, CreatorID = '" & JS_LoginID & "' WHERE MRowID = 'T7SO'")
        Exec("UPDATE SM_tblOrderItem SET QtyUM1 = 10 WHERE RowID = 'T7SOL'")
        Exec("REPLACE INTO AD_tblApproval (MRowID, BranchID, TransID, UserID, iLevel) VALUES ('T7SOA', '" & JS_BranchID & "', 'SO', '" & JS_LoginID & "', 1)")
        Exec("DELETE FROM AP_tblApprovedLog WHERE MRowID = 'T7SO'")
        Proc("AP_spApprovedLog_Save", "TransID", "SO", "MRowID", "T7SO", "BranchID", JS_BranchID, "iAppSave", 1, "TaskText", "T7 duyệt", "AssignTo", "", "CreatorID", JS_LoginID)
        Dim screen = Session.Open("SO")
        Pick(screen, "OrderID", "T7SO-1")
        Dim group = Session.Find(Of DevExpress.XtraEditors.GroupControl)(screen, "grbList")
        group.PerformCustomButtonClick(group.CustomHeaderButtons.Cast(Of DevExpress.XtraEditors.ButtonPanel.IBaseButton).First(Function(b) "Status".Equals(b.Properties.Tag)))
        Dim bar = Session.Find(Of Welvotro.AP.AP_EntryBar)(screen.MdiParent, "AP_EntryBar")
        Dim admin = JS_IsAdmin, withdraw As New List(Of Boolean)
        Try
            For Each isAdmin In {False, True}
                JS_IsAdmin = isAdmin
                Using OnDialog(Of Welvotro.AP.AP_frmApproval)(Sub(f) withdraw.Add(Session.Find(Of Welvotro.Libs.JS_RadioGroup)(f, "optApp").Properties.Items(2).Enabled))
                    Session.Press(bar, "btnApproval")
                End Using
            Next
        Finally
            JS_IsAdmin = admin
        End Try
        Assert.Equal({False, True}, withdraw)
        Session.Press(screen, "btnEdit")
        Assert.Equal({False, False, False}, {"cmbBranchID", "slkObjectID", "cmbOrglID"}.Select(Function(c) Session.Find(Of Control)(screen, c).Enabled).ToArray())
    End Sub

    ' T7SO-1 on Sửa: its line that a note delivered keeps its item and its delete is refused ("Dòng này bị khóa: Cấm xóa"); a line that
    ' nothing took stays free and deletes.
    <Fact>
    Public Sub Order_DeliveredLineKeepsItsItemAndCantBeDeleted()
        OrderSixDelivered()
        Exec("INSERT INTO SM_tblOrderItem (RowID, MRowID, ItemID, UMID, QtyUM, UnitUM, iRow) VALUES ('T7SOL2', 'T7SO', '" & Item & "', 'CAI', 3, 100, 1)")
        Exec("UPDATE SM_tblOrder SET OrderDate = CURDATE() WHERE MRowID = 'T7SO'")
        Dim screen = Session.Open("SO")
        Pick(screen, "OrderID", "T7SO-1")
        Session.Press(screen, "btnEdit")
        Dim lines = Session.Find(Of GridView)(screen, "dgbItem")
        ' The editor opens on a cell when no ShowingEditor handler cancels it, as the grid asks on a click.
        Dim opens = GetType(DevExpress.XtraGrid.Views.Base.ColumnView).GetMethod("RaiseShowingEditor", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Dim editable = Enumerable.Range(0, 2).Select(Function(r)
                                                         lines.FocusedRowHandle = r : lines.FocusedColumn = lines.Columns("ItemID")
                                                         Return CBool(opens.Invoke(lines, Nothing))
                                                     End Function).ToArray()
        Assert.Equal({False, True}, editable)
        For Each r In {1, 0}
            Dim hit As New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo With {.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.RowCell, .RowHandle = r}
            Dim e As New PopupMenuShowingEventArgs(GridMenuType.Row, New DevExpress.XtraGrid.Menu.GridViewMenu(lines), hit, Point.Empty)
            CType(lines, Welvotro.Libs.JS_GridBand).MenuShowing(e)
            e.Menu.Items.Cast(Of DevExpress.Utils.Menu.DXMenuItem).Single(Function(m) "mnuDel1".Equals(m.Tag)).OnClick()
        Next
        Assert.Equal({"T7SOL Dòng này bị khóa: Cấm xóa"}, Enumerable.Range(0, lines.RowCount).Select(Function(r) lines.GetDataRow(r)).Where(Function(d) d IsNot Nothing).Select(Function(d) d("RowID") & " " & d.RowError).ToArray())
    End Sub

    ' A staged price under the range's lowest or over its highest is listed; one inside it is not, nor one of another currency's range.
    <Fact>
    Public Sub PriceRange_ListsTheStagedPricesOutsideTheRange()
        Clear()
        Exec("INSERT INTO SM_tblPriceRange (MRowID, RangeID, OrglID, Date1, Date2, Memo1, iApp) VALUES ('T7PR', 'T7R-2', 'VND', CURDATE(), CURDATE(), 'T7 khung', 3)")
        Exec("INSERT INTO SM_tblPriceRangeItem (MRowID, ItemID, UMID, UnitMin, UnitMax) VALUES ('T7PR', '" & Item & "', 'CAI', 90, 120)")
        Stage("T7S6", Item, 1D, 80D)
        Stage("T7S6", Item, 1D, 100D)
        Stage("T7S6", Item, 1D, 130D)
        Dim flagged = Proc("SM_spPriceRange_Set", "SessionID", "T7S6", "TransID", "SI", "SellDate", Today, "BranchID", JS_BranchID, "OrglID", "VND")
        Assert.Equal({"130", "80"}, flagged.Rows.Cast(Of DataRow).Select(Function(r) CDec(r("UnitUM")).ToString("0")).OrderBy(Function(x) x).ToArray())
        Assert.Equal(0, Proc("SM_spPriceRange_Set", "SessionID", "T7S6", "TransID", "SI", "SellDate", Today, "BranchID", JS_BranchID, "OrglID", "USD").Rows.Count)
    End Sub

    ' The selling cost screen works out, on the policy picked there and its dates, the receiver's commission on the period's notes
    ' once their sales reach the policy line's value.
    <Fact>
    Public Sub ResultCom_CalcOnThePickedPolicyPaysTheCommissionOnceTheSalesReachTheValue()
        Clear()
        Stage("T7S7", Item, 4D, 100D)
        SaveNote("T7S7", "")
        Exec("INSERT INTO SM_tblMatrixCom (MRowID, MatrixID, CalcID, Date1, Date2, Memo1, iApp) VALUES ('T7MC', 'T7C-2', 'C04', CURDATE(), CURDATE(), 'T7 hoa hồng', 3)")
        Exec("INSERT INTO SM_tblMatrixComItem (MRowID, ReceiverID, ItemID, SaleValue, SaleCom) VALUES ('T7MC', '" & Staff & "', '" & Item & "', 400, 5), ('T7MC', '" & Customer & "', '" & Item & "', 500, 5)")
        Dim screen = Session.Open("SRC")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbMatrixID", "T7C-2")
        Tools(screen)
        Session.Press(screen, "btnCalc")
        Assert.Equal({Staff & " 400 20"}, Grid(screen, "dgvItem", "ReceiverID", "SaleAmt", "ComAmt"))
    End Sub
    ' The note's price button: of the policies that apply to the customer (those listing it or no one) the price from the largest
    ' quantity the line reaches; the policy listing another customer only is passed over.
    <Fact>
    Public Sub PriceMatrix_PricesTheNotesLinesFromTheQuantityReached()
        Clear()
        Exec("INSERT INTO SM_tblPriceMatrix (MRowID, MatrixID, OrglID, Date1, Date2, Memo1, iApp) VALUES ('T7PM1', 'T7M-2', 'VND', CURDATE(), CURDATE(), 'T7 giá', 3), ('T7PM2', 'T7M-3', 'VND', CURDATE(), CURDATE(), 'T7 giá khác', 3)")
        Exec("INSERT INTO SM_tblPriceMatrixItem (MRowID, ItemID, UMID, QtyUM, UnitUM) VALUES ('T7PM1', '" & Item & "', 'CAI', 0, 100), ('T7PM1', '" & Item & "', 'CAI', 10, 90), ('T7PM2', '" & Item & "', 'CAI', 0, 50)")
        Exec("INSERT INTO SM_tblPriceMatrixObj (MRowID, ObjectID) VALUES ('T7PM2', '" & Staff & "')")
        Stage("T7S8", Item, 1D, 1D)
        Dim note As New Welvotro.SM.SM_clsDelivery With {.Trans = New JS_clsTrans, .SessionID = "T7S9"}
        note.Trans.DataGet("SI")
        note.ListLoad(" WHERE (G.MRowID='" & SaveNote("T7S8", "") & "')")
        Stage("T7S9", Item, 12D, 1D)
        Stage("T7S9", Item, 2D, 1D)
        note.SPM_Load()
        Assert.Equal({"12 90 1080", "2 100 200"}, note.ItemData.Rows.Cast(Of DataRow).Select(Function(r) CDec(r("QtyUM")).ToString("0") & " " & CDec(r("UnitUM")).ToString("0") & " " & CDec(r("OrglAmt")).ToString("0")).OrderBy(Function(x) x).ToArray())
    End Sub
    ' A note picking the order is offered what is left of its line, priced as on the order.
    <Fact>
    Public Sub Delivery_PickingAnOrderOffersWhatIsLeftToDeliver()
        OrderSixDelivered()
        Exec("DELETE FROM CZ_tblSelectedList WHERE SessionID = 'T7S10'")
        Exec("INSERT INTO CZ_tblSelectedList (SessionID, UserID, MenuID, MRowID) VALUES ('T7S10', 'ADMIN', 'SO', 'T7SO')")
        Dim picked = Proc("SM_spDeliveryItem_GSO", "SessionID", "T7S10", "TransID", "SI", "IsLoad", False)
        Assert.Equal({"T7SO-1 4 400"}, picked.Rows.Cast(Of DataRow).Select(Function(r) r("SOID") & " " & CDec(r("QtyUM")).ToString("0") & " " & CDec(r("OrglAmt")).ToString("0")).ToArray())
    End Sub
    ' The re-pricing screen loads the customer's order lines of the period with the policy's price, and applying it writes the new
    ' price and amounts into the order.
    <Fact>
    Public Sub PriceReset_WritesThePolicysPriceIntoTheOrdersLines()
        Clear()
        Exec("DELETE FROM SM_tblOrderItem WHERE RowID = 'T7SZL'")
        Exec("DELETE FROM SM_tblOrder WHERE MRowID = 'T7SZ'")
        Exec("INSERT INTO SM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID) VALUES ('T7SZ', 'T7SZ-1', CURDATE(), '" & Customer & "', '" & JS_BranchID & "')")
        Exec("INSERT INTO SM_tblOrderItem (RowID, MRowID, ItemID, UMID, QtyUM, UnitUM, OrglAmt, BaseAmt, OrglAmtBefVat, BaseAmtBefVat) VALUES ('T7SZL', 'T7SZ', '" & Item & "', 'CAI', 3, 100, 300, 300, 300, 300)")
        Exec("INSERT INTO SM_tblPriceMatrix (MRowID, MatrixID, OrglID, Date1, Date2, Memo1, iApp) VALUES ('T7PM3', 'T7M-4', 'VND', CURDATE(), CURDATE(), 'T7 giá mới', 3)")
        Exec("INSERT INTO SM_tblPriceMatrixItem (MRowID, ItemID, UMID, QtyUM, UnitUM) VALUES ('T7PM3', '" & Item & "', 'CAI', 0, 80)")
        Dim screen = Session.Open("SMZ1")
        Session.Enter(screen, "cmbTransID", "SO")
        Session.Enter(screen, "cmbPeriodID", Today.ToString("yyyy/MM"))
        Session.Enter(screen, "txtObjectID", Customer)
        Session.Press(screen, "btnAdd")
        Session.Press(screen, "btnEdit")
        Session.Press(screen, "btnSave")
        Assert.Equal({"80 240 240"}, Rows("SELECT CONCAT(ROUND(d.UnitUM), ' ', ROUND(d.OrglAmt), ' ', ROUND(d.BaseAmtBefVat)) FROM SM_tblOrderItem d WHERE d.RowID = 'T7SZL'"))
    End Sub
    ' A new order on SO's screen with the customer, salesman, payment and type entered.
    Private Shared Function NewOrder() As Form
        Clear()
        NoteAccounts()
        Exec("DELETE d FROM SM_tblOrderItem d JOIN SM_tblOrder o ON o.MRowID = d.MRowID WHERE o.Memo1 = 'T7 đơn hàng'")
        Exec("DELETE FROM SM_tblOrder WHERE Memo1 = 'T7 đơn hàng'")
        Dim screen = Session.Open("SO")
        Session.Press(screen, "btnAdd")
        For Each box In {"slkObjectID", "slkDebtObjID"}
            Session.Enter(screen, box, Customer)
        Next
        Session.Enter(screen, "txtMemo1", "T7 đơn hàng")
        Session.Enter(screen, "slkStaffID", Staff)
        Session.Enter(screen, "cmbPaymentID", Pay)
        Session.Enter(screen, "cmbiSOType", "0")
        Return screen
    End Function

    ' The sales order as the user enters it: customer, salesman, payment, type and an item line; saved, it comes back on reopen.
    <Fact>
    Public Sub Order_SavesTheOrderEnteredOnTheScreenAndItComesBackOnReopen()
        Dim screen = NewOrder()
        Line(screen, "dgbItem", "ItemID", Item)
        Line(screen, "dgbItem", "QtyUM", 5D, "UnitUM", 100D)
        Save(screen)
        Dim reopened = Session.Open("SO")
        Pick(reopened, "Memo1", "T7 đơn hàng")
        Assert.Equal(Item & " 5 500", Cell(reopened, "dgbItem", "ItemID") & " " & Cell(reopened, "dgbItem", "QtyUM") & " " & Cell(reopened, "dgbItem", "OrglAmt"))
    End Sub
    ' SO's quote picker lists the customer's approved quote; its line, ticked (or the quote's number typed), comes into the order,
    ' which saves it linked to the quote.
    <Theory, InlineData(False), InlineData(True)>
    Public Sub Order_PickingAQuoteTakesItsLine(typed As Boolean)
        Dim screen = NewOrder()
        Exec("DELETE FROM SM_tblQuoteItem WHERE MRowID = 'T7SQ'")
        Exec("DELETE FROM SM_tblQuote WHERE MRowID = 'T7SQ'")
        Exec("INSERT INTO SM_tblQuote (MRowID, QuoteID, QuoteDate, ObjectID, StaffID, PaymentID, BranchID) VALUES ('T7SQ', 'T7SQ-1', CURDATE(), '" & Customer & "', '" & Staff & "', '" & Pay & "', '" & JS_BranchID & "')")
        Exec("INSERT INTO SM_tblQuoteItem (RowID, MRowID, DevDate, StoreID, ItemID, UMID, VatID, QtyUM, QtyUM1, UnitUM) VALUES ('T7SQL', 'T7SQ', CURDATE(), 'T7K', '" & Item & "', 'CAI', 'T7V', 12, 12, 50)")
        If typed Then Take(screen, "txtSQID", "T7SQ-1") Else PickFrom(Of Welvotro.SM.SM_frmOrderGSQ)(screen, "txtSQID", "QuoteID", "T7SQ-1")
        Save(screen)
        Assert.Equal({"T7SQL 12 600"}, Rows("SELECT CONCAT(d.SQDRowID, ' ', ROUND(d.QtyUM), ' ', ROUND(d.OrglAmt)) FROM SM_tblOrderItem d JOIN SM_tblOrder o ON o.MRowID = d.MRowID WHERE o.Memo1 = 'T7 đơn hàng'"))
    End Sub

    ' The quotation as the user enters it: customer, salesman, payment and an item line; saved, it comes back on reopen.
    <Fact>
    Public Sub Quote_SavesTheQuotationEnteredOnTheScreenAndItComesBackOnReopen()
        Clear()
        Exec("DELETE d FROM SM_tblQuoteItem d JOIN SM_tblQuote q ON q.MRowID = d.MRowID WHERE q.Memo1 = 'T7 báo giá'")
        Exec("DELETE FROM SM_tblQuote WHERE Memo1 = 'T7 báo giá'")
        Dim screen = Session.Open("SQ")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", Customer)
        Session.Enter(screen, "txtMemo1", "T7 báo giá")
        Session.Enter(screen, "slkStaffID", Staff)
        Session.Enter(screen, "cmbPaymentID", Pay)
        Line(screen, "dgbItem", "ItemID", Item)
        Line(screen, "dgbItem", "QtyUM", 4D, "UnitUM", 100D)
        Save(screen)
        Dim reopened = Session.Open("SQ")
        Pick(reopened, "Memo1", "T7 báo giá")
        Assert.Equal(Item & " 4 400", Cell(reopened, "dgbItem", "ItemID") & " " & Cell(reopened, "dgbItem", "QtyUM") & " " & Cell(reopened, "dgbItem", "OrglAmt"))
        ' Printed as the quotation template, its line goes to the preview.
        Print(reopened, "FRSMSQ101")
        Assert.Equal({Item & " 4"}, Rows("SELECT CONCAT(ItemID, ' ', ROUND(QtyUM)) FROM `z" & JS_OutputName & "_SM_tmpQuote`"))
        Assert.Equal("SQ1", reopened.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single().ParaFR.ReportID)
    End Sub

    ' The sales by salesman (SM41) show in the grid, for the customer typed, the salesman's note of the day less his return.
    <Fact>
    Public Sub Report41_ShowsTheSalesmansNotesLessHisReturns()
        Clear()
        Stage("T7S41", Item, 4D, 100D)
        SaveNote("T7S41", "")
        Stage("T7S42", Item, 1D, 100D)
        SaveNote("T7S42", "", "ST")
        Dim screen = Session.Open("SM41")
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date1 = Today
        Session.Find(Of Welvotro.AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").Date2 = Today
        Session.Find(Of Welvotro.AP.AP_ucPrintListed)(screen, "AP_ObjListed1").Text = Customer
        Session.Press(screen, "btnGrid")
        Dim rows = Session.Find(Of GridView)(screen, "dgbGrid")
        Assert.Equal({"SI " & Staff & " 4 400", "ST " & Staff & " -1 -100"}, Enumerable.Range(0, rows.RowCount).Select(Function(i) rows.GetRowCellValue(i, "TransID") & " " &
            rows.GetRowCellValue(i, "StaffID") & " " & CDec(rows.GetRowCellValue(i, "QtyUM1")).ToString("0.##") & " " & CDec(rows.GetRowCellValue(i, "BaseAmt")).ToString("0.##")).ToArray())
    End Sub

    ' An order T7SX-1 of 10 of the item, planned by MM's plan T7MP-1; its production orders T7MO-1 (stage T7G1: 10 of a part, all received,
    ' and 3 of scrap) and T7MO-2 (stage T7G2: 8 of the item, 4 received).
    Private Shared Sub OrderInProduction()
        Clear()
        For Each t In {"MM_tblProductF WHERE RowID LIKE 'T7MF%'", "MM_tblOrderF WHERE RowID LIKE 'T7MOF%'", "MM_tblOrder WHERE MRowID LIKE 'T7MO%'",
                       "MM_tblMasterR WHERE RowID = 'T7MPR'", "MM_tblMaster WHERE MRowID = 'T7MP'", "SM_tblOrderItem WHERE RowID = 'T7SXL'",
                       "SM_tblOrder WHERE MRowID = 'T7SX'", "AP_tblAuditLog WHERE MRowID = 'T7SX'", "AP_tblApprovedLog WHERE MRowID = 'T7SX'"}
            Exec("DELETE FROM " & t)
        Next
        Exec("INSERT IGNORE INTO CL_tblPMStage (StageID, StageName1) VALUES ('T7G1', 'Cắt thử'), ('T7G2', 'May thử')")
        Exec("INSERT INTO SM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID) VALUES ('T7SX', 'T7SX-1', CURRENT_DATE, '" & Customer & "', '" & JS_BranchID & "')")
        Exec("INSERT INTO SM_tblOrderItem (RowID, MRowID, ItemID, UMID, QtyUM, QtyUM1, UnitUM) VALUES ('T7SXL', 'T7SX', '" & Item & "', 'CAI', 10, 10, 100)")
        Exec("INSERT INTO MM_tblMaster (MRowID, MasterID, MasterDate) VALUES ('T7MP', 'T7MP-1', CURRENT_DATE)")
        Exec("INSERT INTO MM_tblMasterR (RowID, MRowID, SOMRowID, SODRowID, ItemID, QtyUM1) VALUES ('T7MPR', 'T7MP', 'T7SX', 'T7SXL', '" & Item & "', 10)")
        Exec("INSERT INTO MM_tblOrder (MRowID, OrderID, OrderDate, StageID) VALUES ('T7MO1', 'T7MO-1', CURRENT_DATE, 'T7G1'), ('T7MO2', 'T7MO-2', CURRENT_DATE, 'T7G2')")
        Exec("INSERT INTO MM_tblOrderF (RowID, MRowID, SOMRowID, MPMRowID, SODRowID, FItemID, QtyUM1, IsScrap) VALUES ('T7MOF1', 'T7MO1', 'T7SX', 'T7MP', 'T7SXL', 'T7SB', 10, 0), " &
             "('T7MOF3', 'T7MO1', 'T7SX', 'T7MP', 'T7SXL', 'T7SB', 3, 1), ('T7MOF2', 'T7MO2', 'T7SX', 'T7MP', 'T7SXL', '" & Item & "', 8, 0)")
        Exec("INSERT INTO MM_tblProductF (RowID, MRowID, MOMRowID, FItemID, QtyUM1) VALUES ('T7MF1', 'T7MF', 'T7MO1', 'T7SB', 10), ('T7MF2', 'T7MF', 'T7MO2', '" & Item & "', 4)")
    End Sub

    Private Shared Function Grid(screen As Form, name As String, ParamArray fields As String()) As String()
        Dim view = Session.Find(Of GridView)(screen, name)
        Return Enumerable.Range(0, view.RowCount).Select(Function(i) String.Join(" ", fields.Select(Function(f)
                   Dim v = view.GetRowCellValue(i, f)
                   Return If(TypeOf v Is Decimal, CDec(v).ToString("0.##"), CStr(v))
               End Function))).ToArray()
    End Function

    Private Shared Function Report(code As String) As Form
        Dim screen = Session.Open(code)
        Session.Find(Of Welvotro.AP.AP_ucPrintListed)(screen, "AP_SOListed1").Text = "T7SX-1"
        Session.Press(screen, "btnGrid")
        Return screen
    End Function

    ' SM62 shows the order's line with the plan, what went into production and what came back of its own item, and its production orders.
    <Fact>
    Public Sub Report62_ShowsTheOrderLinesPlanProductionAndReceipts()
        OrderInProduction()
        Dim screen = Report("SM62")
        Assert.Equal({"T7SX-1 10 10 8 4 80 40"}, Grid(screen, "dgbSO", "OrderID", "QtyUM1", "QtyMP", "QtyMO", "QtyMF", "ProgPer", "ProgPer2"))
        Assert.Equal({"T7SX-1 T7MP-1 10 8 4"}, Grid(screen, "dgbMP", "OrderID", "MPID", "QtyUM1", "QtyMO", "QtyMF"))
        Assert.Equal({"T7SX-1 T7MO-1 T7G1 10 10 100", "T7SX-1 T7MO-2 T7G2 8 4 50"}, Grid(screen, "dgbMO", "SOID", "MOID", "StageID", "QtyUM1", "QtyMF", "ProgPer"))
    End Sub

    ' SM67 gives the order's line a pair of columns a stage, put into production and received; the scrap line is left out.
    <Fact>
    Public Sub Report67_ShowsEachStagesProductionAndReceiptsOfTheOrderLine()
        OrderInProduction()
        Dim screen = Report("SM67")
        Assert.Equal({"T7SX-1 10 10 10 8 4"}, Grid(screen, "dgbList", "SOID", "QtyUM1", "DynT7G11", "DynT7G12", "DynT7G21", "DynT7G22"))
        Assert.Equal({"T7G1 T7MO-1", "T7G2 T7MO-2"}, Grid(screen, "dgbDetail", "StageID", "MOID"))
    End Sub

    ' SM68 lists the order that was approved, as the entry bar logs it, and changed, as the audit log's writer logs it, with both lines;
    ' a closed order only with "all orders".
    <Fact>
    Public Sub Report68_ListsTheOrdersApprovalsAndLoggedChanges()
        OrderInProduction()
        Proc("AP_spApprovedLog_Save", "TransID", "SO", "MRowID", "T7SX", "BranchID", JS_BranchID, "iAppSave", 1, "TaskText", "T7 duyệt", "AssignTo", "", "CreatorID", JS_LoginID)
        Welvotro.AP.Func.AP_AuditLog("SO", "Edit", "T7SX", "QtyUM1", "10 -> 12", 12D)
        Dim screen = Report("SM68")
        Assert.Equal({"T7SX-1"}, Grid(screen, "dgbGrid", "OrderID"))
        Assert.Equal({"Approved iApp T7 duyệt", "Edit QtyUM1 10 -> 12"}, Rows("SELECT CONCAT(GroupText, ' ', ProperID, ' ', Notes) FROM [z" & JS_OutputName & "_SM_tmp68Logs2] WHERE OrderID = 'T7SX-1' ORDER BY GroupText"))
        Exec("UPDATE SM_tblOrder SET iClosed = 1 WHERE MRowID = 'T7SX'")
        Dim closed = Function(iSO As Integer) Proc("SM_rpt68Logs", "SessionID", "", "Date1", Today, "Date2", Now.AddMinutes(1), "ObjectID", Customer, "EntrySO", "",
                                                   "ItemID", "", "iSO", iSO, "iObject", 1, "IsReturn", True, "OutputName", JS_OutputName).Rows.Count
        Assert.Equal({1, 0}, {closed(1), closed(2)})
    End Sub

    ' A stage picked on SM67 keeps that stage's production orders and columns alone; the order line stays with them.
    <Fact>
    Public Sub Report67_TheStagePickedKeepsItsColumnsAlone()
        OrderInProduction()
        Dim list = Proc("SM_rpt67Implm", "SessionID", "", "Date1", Today, "Date2", Today, "SOID", "T7SX-1", "CreatorID", "", "ObjectID", "", "RItemID", "",
                        "ItemID", "", "StageID", "T7G2", "iSO", 3, "iObject", 1, "IsBranch", False, "IsReturn", True, "IsAdmin", True, "LoginID", JS_LoginID,
                        "MenuID", "SM67", "OutputName", JS_OutputName)
        Assert.Equal({"DynT7G21", "DynT7G22"}, list.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).Where(Function(n) n.StartsWith("Dyn")).ToArray())
        Assert.Equal({"8 4"}, list.Rows.Cast(Of DataRow).Select(Function(r) CDec(r("DynT7G21")).ToString("0.##") & " " & CDec(r("DynT7G22")).ToString("0.##")).ToArray())
    End Sub

    ' A report's Print previews its template (ReportID the menu code) over the rows the report wrote: the note T7SI-1 of 4 of the item
    ' (SM11 and its screen's codes, SM14, SM41, SM42, SM59), a return T7ST-1 (SM15), the note's commission to the salesman (SM46), the order
    ' T7SX-1 (SM61, SM64, SM66, SM67, SM69, SM72), approved (SM68), a parent order (SM65), its master plan T7SM-1 (SM71, SM73),
    ' the order T7SO-1 that a note delivers (SM63); the discount and commission policies T7D-9 and T7C-9 shown on their screens (SDM, SPC).
    ' SM11's screen and SM64 print with a filter set: the customer.
    <Theory>
    <InlineData("SDM", "T7D-9")>
    <InlineData("SPC", "T7C-9")>
    <InlineData("SM11", "T7SI-1")>
    <InlineData("SM12", "T7SI-1")>
    <InlineData("SM13", Item)>
    <InlineData("SM15", "T7ST-1")>
    <InlineData("SM21", "T7SI-1")>
    <InlineData("SM22", Item)>
    <InlineData("SM43", "T7SI-1")>
    <InlineData("SM46", Staff)>
    <InlineData("SM57", Customer)>
    <InlineData("SM58", Customer)>
    <InlineData("SM81", "T7SI-1")>
    <InlineData("SM14", "T7SI-1")>
    <InlineData("SM41", Customer)>
    <InlineData("SM42", "T7SI-1")>
    <InlineData("SM59", Customer)>
    <InlineData("SM61", "T7SX-1")>
    <InlineData("SM63", "T7SO-1")>
    <InlineData("SM64", "T7SX-1")>
    <InlineData("SM65", "T7SX-1")>
    <InlineData("SM66", "T7SX-1")>
    <InlineData("SM67", "T7SX-1")>
    <InlineData("SM68", "T7SX-1")>
    <InlineData("SM69", "T7SX-1")>
    <InlineData("SM71", "T7SM-1")>
    <InlineData("SM72", "T7SX-1")>
    <InlineData("SM73", "T7SM-1")>
    Public Sub Report_PrintPreviewsTheReportsRows(code As String, expected As String)
        If {"T7SI-1", "T7ST-1", Item, Customer, Staff}.Contains(expected) Then
            Clear()
            Stage("T7SP", Item, 4D, 100D)
            Dim id = SaveNote("T7SP", "")
            If code = "SM15" Then Stage("T7SR", Item, 1D, 100D) : SaveNote("T7SR", "", "ST")
            If code = "SM46" Then Exec("REPLACE INTO SM_tblDeliveryCom (RowID, MRowID, ReceiverID, ItemID, QtyUM1, PerCom, BaseAmt, ComAmt) VALUES ('T7SC', '" & id & "', '" & Staff & "', '" & Item & "', 4, 5, 400, 20)")
        ElseIf code = "SDM" OrElse code = "SPC" Then
            Clear()
            Dim t = If(code = "SDM", "Dis", "Com")
            Exec("INSERT INTO SM_tblMatrix" & t & " (MRowID, MatrixID, CalcID, Date1, Date2, Memo1) VALUES ('T7M9', '" & expected & "', 'C01', CURDATE(), CURDATE(), 'T7 in')")
            Exec("INSERT INTO SM_tblMatrix" & t & "Item (MRowID, ItemID) VALUES ('T7M9', '" & Item & "')")
        ElseIf expected = "T7SO-1" Then
            OrderSixDelivered()
            Exec("UPDATE SM_tblOrder SET OrderDate = CURDATE() WHERE MRowID = 'T7SO'")
        Else
            OrderInProduction()
            Exec("DELETE FROM SM_tblMasterItem WHERE RowID = 'T7SMI'")
            Exec("DELETE FROM SM_tblMaster WHERE MRowID = 'T7SM'")
            Exec("INSERT INTO SM_tblMaster (MRowID, MasterID, MasterDate, BranchID) VALUES ('T7SM', 'T7SM-1', CURDATE(), '" & JS_BranchID & "')")
            Exec("INSERT INTO SM_tblMasterItem (RowID, MRowID, SOMRowID, SODRowID, QtyUM1) VALUES ('T7SMI', 'T7SM', 'T7SX', 'T7SXL', 10)")
            If code = "SM65" Then Exec("UPDATE SM_tblOrder SET IsParent = 1 WHERE MRowID = 'T7SX'")
            If code = "SM68" Then Proc("AP_spApprovedLog_Save", "TransID", "SO", "MRowID", "T7SX", "BranchID", JS_BranchID, "iAppSave", 1, "TaskText", "T7 duyệt", "AssignTo", "", "CreatorID", JS_LoginID)
        End If
        Dim screen = Session.Open(code)
        Dim period = screen.Controls.Find("AP_PeriodDate1", True).OfType(Of Welvotro.AP.AP_ucPeriodDate).SingleOrDefault()
        If period IsNot Nothing Then period.Date1 = Today : period.Date2 = Today
        If TypeOf screen Is Welvotro.SM.SM_rpt11Journal OrElse code = "SM64" Then Session.Find(Of Welvotro.AP.AP_ucPrintListed)(screen, "AP_ObjListed1").Text = Customer
        If code = "SDM" OrElse code = "SPC" Then Pick(screen, "MatrixID", expected)
        Session.Press(screen, "btnPrint")
        Dim preview = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single()
        Assert.Contains(Session.Printed(preview), Function(l) l.Split(" "c).Contains(expected))
    End Sub

    ' A report row's double-click on the order's number opens SO on that order alone (another order of the day, T7SO-2, left out);
    ' SM63's elsewhere on the row opens SI on the note alone (another note of the day, T7SI-2, left out).
    <Theory>
    <InlineData("SM61", "SOID", "OrderID", "T7SO-1")>
    <InlineData("SM63", "OrderID", "OrderID", "T7SO-1")>
    <InlineData("SM63", "DocumentID", "DocumentID", "T7SI-1")>
    <InlineData("SM69", "colSOID", "OrderID", "T7SO-1")>
    <InlineData("SM72", "colSOID", "OrderID", "T7SO-1")>
    Public Sub Report_DoubleClickOpensTheDocument(code As String, column As String, field As String, expected As String)
        TwoOrders()
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, ObjectID, BranchID, TransID) VALUES ('T7SI2', 'T7SI-2', CURDATE(), '" & Customer & "', '" & JS_BranchID & "', 'SI')")
        Exec("INSERT INTO SM_tblDelivery (MRowID) VALUES ('T7SI2')")
        Dim screen = OrdersOfToday(code, "T7SO-1")
        Dim rows = Session.Find(Of GridView)(screen, "dgbGrid")
        GetType(GridView).GetMethod("OnRowCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(rows, {0, rows.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn).Single(Function(c) c.Name = column), MouseButtons.Left, 2, Point.Empty})
        Application.DoEvents()
        Dim opened = screen.MdiParent.MdiChildren.Single(Function(f) f IsNot screen AndAlso Not TypeOf f Is Welvotro.AD.AD_frmDashboard)
        Assert.Equal({expected}, Grid(opened, "dgvList", field))
    End Sub

    ' The orders T7SO-1 (10 of the item, 6 delivered) and T7SO-2 (5 of it), both dated today and open.
    Private Shared Sub TwoOrders()
        OrderSixDelivered()
        Exec("DELETE FROM SM_tblOrderItem WHERE RowID = 'T7SO2L'")
        Exec("DELETE FROM SM_tblOrder WHERE MRowID = 'T7SO2'")
        Exec("INSERT INTO SM_tblOrder (MRowID, OrderID, ObjectID, BranchID) VALUES ('T7SO2', 'T7SO-2', '" & Customer & "', '" & JS_BranchID & "')")
        Exec("INSERT INTO SM_tblOrderItem (RowID, MRowID, ItemID, UMID, QtyUM, UnitUM) VALUES ('T7SO2L', 'T7SO2', '" & Item & "', 'CAI', 5, 100)")
        Exec("UPDATE SM_tblOrder SET OrderDate = CURDATE(), iClosed = 0 WHERE MRowID IN ('T7SO', 'T7SO2')")
    End Sub

    ' The report screen code over today, its order box given orders, shown as a grid.
    Private Shared Function OrdersOfToday(code As String, orders As String) As Form
        Dim screen = Session.Open(code)
        Dim period = screen.Controls.Find("AP_PeriodDate1", True).OfType(Of Welvotro.AP.AP_ucPeriodDate).SingleOrDefault()
        If period IsNot Nothing Then period.Date1 = Today : period.Date2 = Today
        Session.Find(Of Welvotro.AP.AP_ucPrintListed)(screen, "AP_SOListed1").Text = orders
        Session.Press(screen, "btnGrid")
        Return screen
    End Function

    ' SM66 with its status option 3 ("Hiện tại chưa đóng") lists the open order T7SO-1 and not T7SO-2, once closed.
    <Fact>
    Public Sub Report66_Option3ListsTheOpenOrderNotTheClosedOne()
        TwoOrders()
        Exec("UPDATE SM_tblOrder SET iClosed = 1 WHERE MRowID = 'T7SO2'")
        Dim screen = OrdersOfToday("SM66", "")
        Assert.Equal(3, CInt(Session.Find(Of Welvotro.AP.AP_ucOption)(screen, "optSO").Value))
        Dim listed = Grid(screen, "dgbDetail", "SOID")
        Assert.Contains("T7SO-1", listed)
        Assert.DoesNotContain("T7SO-2", listed)
    End Sub

    ' SM61's row menu closes the one order ticked, T7SO-1 ("Đóng đơn hàng"); T7SO-2 stays open.
    <Fact>
    Public Sub Report61_ClosesTheOneTickedOrderOfTwo()
        TwoOrders()
        Dim screen = OrdersOfToday("SM61", "")
        Dim grid = Session.Find(Of Welvotro.Libs.JS_GridBand)(screen, "dgbGrid")
        Dim row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "SOID")) = "T7SO-1")
        grid.CheckSelection.SelectRow(row, True)
        Dim hit As New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo With {.RowHandle = row, .HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.RowCell}
        Dim e As New PopupMenuShowingEventArgs(GridMenuType.Row, New DevExpress.XtraGrid.Menu.GridViewMenu(grid), hit, Point.Empty)
        grid.MenuShowing(e)
        e.Menu.Items.Cast(Of DevExpress.Utils.Menu.DXMenuItem).Single(Function(m) m.Visible).OnClick()
        Assert.Equal({"T7SO-1 2", "T7SO-2 0"}, Rows("SELECT CONCAT(OrderID, ' ', iClosed) FROM SM_tblOrder WHERE MRowID IN ('T7SO', 'T7SO2') ORDER BY OrderID"))
    End Sub

    ' The note's Weigh button links a truck ticket weighed in and out to the saved note, with the weight the user enters there.
    <Fact>
    Public Sub Delivery_WeighLinksTheTruckTicketToTheNote()
        Clear()
        Exec("REPLACE INTO SS_tblWeighing (mRowID, DevDate, DevDate1, Weight1, Weight2) VALUES ('T7SW', CURDATE(), NOW(), 1500, 500)")
        Dim reopened = EnterNote("SI")
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of Welvotro.SS.SS_frmWeighingMap).FirstOrDefault()
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       Session.Enter(f, "txtScanID", "T7SW")
                                       Session.Enter(f, "nudWeight3", 980D)
                                       Session.Press(Session.Find(Of Control)(f, "JS_ActionBar1"), "btnSave")
                                   Finally
                                       If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                                   End Try
                               End Sub
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(reopened, "tabEntry").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(reopened, "pageDev")
        timer.Start()
        Session.Press(reopened, "btnWeigh")
        timer.Dispose()
        Dim note = Session.Find(Of Control)(reopened, "txtMRowID").Text
        Assert.Equal({"SI T7SW 980"}, Rows("SELECT CONCAT(TransGA, ' ', DWmRowID, ' ', ROUND(Weight3)) FROM SS_tblWeighingMap WHERE GAmRowID = '" & note & "'"))
    End Sub

    ' The note's address button on a saved note fills the receiver and the customer's remark from the address picked and stores both.
    <Fact>
    Public Sub Delivery_AddrFillsTheReceiverAndStoresTheAddress()
        Clear()
        Exec("UPDATE CL_tblObjectList SET Remark = 'T7 ghi chú' WHERE ObjectID = '" & Customer & "'")
        Exec("REPLACE INTO CL_tblObjectAddr (MRowID, ObjectID, Name, Addr, Tel) VALUES ('T7SA', '" & Customer & "', 'Chị Hai', '300 Cộng Hòa', '0902')")
        Dim reopened = EnterNote("SI")
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(reopened, "tabEntry").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(reopened, "pageDev")
        Using OnDialog(Of Welvotro.CL.CL_frmObjectAddr)(Sub(f) Session.Press(f, "btnOK"))
            Session.Press(reopened, "btnAddr")
        End Using
        Assert.Equal("Chị Hai T7 ghi chú", Session.Find(Of Control)(reopened, "txtDevReceiver").Text & " " & Session.Find(Of Control)(reopened, "txtDevRemark").Text)
        Dim note = Session.Find(Of Control)(reopened, "txtMRowID").Text
        Assert.Equal({"T7SA 300 Cộng Hòa Chị Hai T7 ghi chú"}, Rows("SELECT CONCAT(DevAddrID, ' ', DevAddr, ' ', DevReceiver, ' ', DevRemark) FROM GA_tblEntryDev WHERE MRowID = '" & note & "' AND SessionID = ''"))
    End Sub

    ' The DM setup's rules bar selling to the customer: first a debt owed 10 days past due with iDenySM1 at 5, then, that rule off
    ' (-1), a balance over the customer's limit with iDenySM2 set; the save checks (SM_Mod.IsDenySelling) then find it barred.
    <Fact>
    Public Sub Delivery_DenyBarsTheCustomerOverdueOrOverItsLimit()
        Clear()
        Exec("INSERT IGNORE INTO DM_tblDebtList (DebtID, DebtAcctID, DebtObjID, DebtDate, DueDate) VALUES ('T7SDEN', '131T7', '" & Customer & "', CURDATE() - INTERVAL 20 DAY, CURDATE() - INTERVAL 10 DAY)")
        Exec("INSERT IGNORE INTO GA_tblEntryDetail (RowID, MRowID, DebtID, Debit) VALUES ('T7SDEN', 'T7SDEN', 'T7SDEN', 100)")
        Dim barred = Rows("SELECT ObjectID FROM CL_tblObjectList WHERE IsDenySelling = 1")
        Try
            For Each rule In {"iDenySM1 = 5, iDenySM2 = 0", "iDenySM1 = -1, iDenySM2 = 1"}
                Exec("UPDATE CL_tblObjectList SET IsDenySelling = 0 WHERE ObjectID = '" & Customer & "'")
                Exec("REPLACE INTO DM_tblObjectLimit (ObjectID, DebtLimitAR) VALUES ('" & Customer & "', " & If(rule.EndsWith("1"), 50, 500) & ")")
                Exec("UPDATE DM_tblSetup SET " & rule)
                Assert.Null(Welvotro.SM.SM_Mod.IsDenySelling(Customer))
                Call New Welvotro.SM.SM_clsDelivery().Object_Deny()
                Assert.Equal(Customer, CStr(Welvotro.SM.SM_Mod.IsDenySelling(Customer)("ObjectID")))
            Next
        Finally
            Exec("UPDATE DM_tblSetup SET iDenySM1 = -1, iDenySM2 = 0")
            Exec("UPDATE CL_tblObjectList SET IsDenySelling = 0 WHERE ObjectID NOT IN ('" & String.Join("', '", barred) & "')")
            Exec("DELETE FROM GA_tblEntryDetail WHERE RowID = 'T7SDEN'")
            Exec("DELETE FROM DM_tblDebtList WHERE DebtID = 'T7SDEN'")
            Exec("DELETE FROM DM_tblObjectLimit WHERE ObjectID = '" & Customer & "'")
        End Try
    End Sub

    ' A note whose invoice date lies in another month than its date is refused while the same-month rule holds (IsMonSVI off).
    <Fact>
    Public Sub Delivery_InvoiceDateInAnotherMonthIsRefused()
        Clear()
        Dim setup = Welvotro.AP.AP_Shared.SetupSM, kept = setup.IsMonSVI
        setup.IsMonSVI = False
        Try
            Dim screen = NewNote("SI")
            Line(screen, "dgvItem", "ItemID", Item)
            Session.Find(Of GridView)(screen, "dgvAcct").SetRowCellValue(0, "OffAcctID", "632T7")
            Session.Find(Of GridView)(screen, "dgvAcct").SetRowCellValue(0, "DisAcctID", "521T7")
            Line(screen, "dgvItem", "QtyUM", 2D, "UnitUM", 100D)
            Session.Enter(screen, "cldInvDate", Session.Find(Of JS_DateEdit)(screen, "cldDocumentDate").DateTime.AddMonths(-1))
            Save(screen)
        Finally
            setup.IsMonSVI = kept
        End Try
        Assert.Empty(Rows("SELECT MRowID FROM GA_tblEntry WHERE ObjectID = '" & Customer & "'"))
    End Sub

    ' The commission base per item (SM_ComGet) adds the lines' quantities and amounts as they are: two lines of 1.5 for 150.4
    ' give 3 for 300.8.
    <Fact>
    Public Sub ComGet_AddsTheLinesQuantitiesAndAmountsUnrounded()
        Dim items As New DataTable, com As New DataTable
        For Each c In {"ItemID", "UMID1", "UMID2"}
            items.Columns.Add(c, GetType(String))
            com.Columns.Add(c, GetType(String))
        Next
        com.Columns.Add("ReceiverID", GetType(String))
        For Each c In {"QtyUM1", "QtyUM2", "BaseAmtBefVat"}
            items.Columns.Add(c, GetType(Decimal))
        Next
        For Each c In {"QtyUM1", "QtyUM2", "BaseAmt", "UnitCom1", "UnitCom2", "PerCom", "ComAmt"}
            com.Columns.Add(c, GetType(Decimal))
        Next
        items.Rows.Add(Item, "CAI", "CAI", 1.5D, 1.5D, 150.4D)
        items.Rows.Add(Item, "CAI", "CAI", 1.5D, 1.5D, 150.4D)
        Dim calc As New Welvotro.SM.SM_ComGet With {.iCom = 1, .ItemData = items, .ComData = com}
        calc.ComGet()
        Assert.Equal({Item & " 3 3 300.8"}, com.Rows.Cast(Of DataRow).Select(Function(r) r("ItemID") & " " & CDec(r("QtyUM1")).ToString("0.##") & " " & CDec(r("QtyUM2")).ToString("0.##") & " " & CDec(r("BaseAmt")).ToString("0.##")).ToArray())
    End Sub
End Class
