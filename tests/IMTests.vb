' Tests for IM's stock documents and reports, run against the live database. Each test first calls
' Clear, which seeds the codes in the constants and deletes the documents that hold the test
' items. It then builds documents in one of two ways: through the business classes, with the
' sequence ListLoad(empty filter), ListAdd, ItemLoad(True), ItemNew, ItemSave, ListSave that
' Stock, Move and Record wrap; or by opening screens through Session, typing into their boxes and
' pressing their buttons. Checks read stored rows with Rows, balances with Bal, and report
' procedures with Report. Modal pickers and dialogs block the press that opens them, so Pick,
' OnDialog, Choose and the print tests work those dialogs from a WinForms timer that ticks under
' the dialog's own message loop. The shared JS_SVR object, the cached lookup tables and flags such
' as JS_IsAdmin or IsOnlyQty are global, so tests that change them put them back in a Finally.
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.IM

' IM's screens from the menu and the rules their saves and calculations rest on: transfers write their stock lines out of one
' store and into another, an IN takes what is left of an IX, requisitions keep what vouchers carried out of them, counts give
' their adjustment lines, the average cost goes into the lines going out.
<Collection("Program")>
Public Class IMTests
    ''' <summary>
    ''' Test codes used throughout. Item has no second unit (UMID2 is empty), while Item2 has KG as
    ''' its second unit at Factor1 1, which is why the second-unit tests type Item2. Because Clear
    ''' removes every document found through these codes, fixed expectations such as 10 received
    ''' less 4 moved leaving 6 hold no matter what earlier runs left behind.
    ''' </summary>
    Private Const Item = "T9IMI", Item2 = "T9IMB", S1 = "T9MK1", S2 = "T9MK2", Acct = "T9M152"

    Private Shared Sub Exec(sql As String)
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            .ExecNonTrans()
        End With
    End Sub

    ''' <summary>
    ''' Returns the first column of each row as a string, the form the assertions compare against,
    ''' which is why the queries CAST their numbers. CStr of a NULL cell throws
    ''' InvalidCastException, so every query passed here must give a non-null first column.
    ''' </summary>
    Private Shared Function Rows(sql As String) As String()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Return .ReturnDataTable().Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
        End With
    End Function

    ''' <summary>
    ''' Puts the database into a known state. Master rows are added with INSERT IGNORE, so a row
    ''' that already exists keeps its values; the revaluation tests rely on this for the cost
    ''' account's iAccount. Documents are then deleted header first and lines after, and the lookup
    ''' caches are dropped last.
    ''' </summary>
    Private Shared Sub Clear()
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID1, UMID2, Factor1, iItem) VALUES ('" & Item & "', 'Hàng chuyển thử', 'KG', '', 1, 1), " &
             "('" & Item2 & "', 'Hàng thùng thử', 'KG', 'KG', 1, 1)")
        Exec("INSERT IGNORE INTO CL_tblItemUM (UMID, UMName1) VALUES ('KG', 'Ki lô gam')")
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('" & Acct & "', 'Kho thử', 0)")
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1) VALUES ('" & S1 & "', 'Kho một'), ('" & S2 & "', 'Kho hai')")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsCustomer) VALUES ('T9MO', 'Đối tượng thử', 1)")
        Exec("INSERT IGNORE INTO CL_tblItemIEMode (IEModeID, IEModeName1, iIEMode, TransID) VALUES ('T9MIT', 'Chuyển thử', 3, 'IT'), ('T9MIN', 'Nhận thử', 3, 'IN')")
        ' Headers go first, selected by the MRowIDs that the item tables still hold for the test
        ' items. If the lines were deleted first, this subquery would find nothing and the headers
        ' would remain. Transfers are reached through the stock lines they write into
        ' IM_tblEntryItem.
        For Each t In {"IM_tblEntry", "IM_tblMove", "IM_tblAlter", "IM_tblRequire", "IM_tblRecord", "IM_tblMaster", "IM_tblEvalute", "GA_tblEntry"}
            Exec("DELETE FROM " & t & " WHERE MRowID IN (SELECT MRowID FROM IM_tblEntryItem WHERE ItemID IN ('" & Item & "', '" & Item2 & "') UNION " &
                 "SELECT MRowID FROM IM_tblRequireItem WHERE ItemID = '" & Item & "' UNION SELECT MRowID FROM IM_tblRecordItem WHERE ItemID = '" & Item & "' UNION " &
                 "SELECT MRowID FROM IM_tblMasterItem WHERE ItemID = '" & Item & "' UNION SELECT MRowID FROM IM_tblEvaluteItem WHERE ItemID = '" & Item & "')")
        Next
        ' Fixed document IDs that later tests insert with a plain INSERT; deleting them here keeps
        ' a rerun from hitting a duplicate key.
        Exec("DELETE FROM SM_tblOrder WHERE MRowID = 'T9MSO'") : Exec("DELETE FROM PM_tblOrder WHERE MRowID = 'T9MPO'")
        ' The order's product and material lines (F and M) go before their MM_tblOrder header, for
        ' both fixed production orders.
        For Each t In {"MM_tblOrderF", "MM_tblOrderM", "MM_tblOrder"}
            Exec("DELETE FROM " & t & " WHERE MRowID IN ('T9MMO', 'T9MMC')")
        Next
        ' Item2's stock lines are deleted here because the loop below deletes by Item alone.
        Exec("DELETE FROM IM_tblEntryItem WHERE ItemID = '" & Item2 & "'")
        ' The line tables are cleared by item code once the headers are gone. This covers order
        ' lines, safety-stock limits and cost sheets, whose headers were found above through these
        ' same rows.
        For Each t In {"IM_tblEntryItem", "IM_tblMoveItem", "IM_tblRequireItem", "IM_tblRecordItem", "SM_tblOrderItem", "PM_tblOrderItem", "IM_tblSafetyStockItem", "IM_tblMasterItem", "IM_tblEvaluteItem"}
            Exec("DELETE FROM " & t & " WHERE ItemID = '" & Item & "'")
        Next
        ' Dropping the cached account, store, object, item and unit tables makes the next lookup
        ' reload them, so the codes seeded above appear in the screens' boxes.
        JS_dtAcct = Nothing : JS_dtStore = Nothing : JS_dtObject = Nothing : JS_dtItem = Nothing : JS_dtUnit = Nothing
    End Sub

    ' A receipt (II) or issue (IE) of qty of the item in store at cost, dated day (and the driver typed on its delivery page), saved as
    ' IM's voucher screen saves it.
    Private Shared Function Stock(transID As String, store As String, qty As Decimal, cost As Decimal, day As Date, Optional rsLine As String = "",
                                  Optional driver As String = "") As IM_clsInside
        ' A fresh SessionID ties the document to rows staged under it, such as the delivery page
        ' below or scanned and weighed lines in other tests. Every builder here sets iSave to 2,
        ' and Trans carries the TransID that decides whether the line goes in or out.
        Dim doc As New IM_clsInside With {.Trans = New JS_clsTrans With {.TransID = transID}, .iSave = 2, .SessionID = JS_Funs.JS_NewID}
        ' A filter that matches nothing loads an empty header table that still has its columns.
        ' ListAdd can then append the new header, and ListPosition returns it after the save.
        doc.ListLoad(" WHERE (1=0)")
        doc.ListAdd()("DocumentDate") = day
        ' ItemLoad(True) opens an empty line table for the new header, and ItemNew appends the
        ' single line filled in below.
        doc.ItemLoad(True)
        Dim line = doc.ItemNew(False)
        ' IRSRowID points the line at the requisition line it carries out; it stays empty
        ' otherwise. The requisition tests pass it so that progress counts the quantity. For
        ' example, 3 issued against 6 requested gives ProgrRS 50.
        line("ItemID") = Item : line("StoreID") = store : line("IvmAcctID") = Acct : line("QtyUM1") = qty : line("CostAmt") = cost : line("IRSRowID") = rsLine
        ' The delivery page is saved first, under the document's session, and the voucher's save
        ' picks it up from there. The delivery test reads DevDriver back from the reloaded header
        ' to prove it.
        If driver <> "" Then Assert.True(New AP.GA_clsEntryDev With {.SessionID = doc.SessionID, .iSave = 2, .DevDriver = driver}.DevSave())
        ' AndAlso runs ListSave only after the lines have saved. A failure in either step fails
        ' the test at this point instead of in a later balance check.
        Assert.True(doc.ItemSave() AndAlso doc.ListSave())
        ' Callers read the saved header back through ListPosition, mostly for the MRowID the save
        ' assigned.
        Return doc
    End Function

    ' A transfer of transID (IT, IX, IN) with one line of qty from store s1 to s2, saved as IM's transfer screens save it.
    Private Shared Function Move(transID As String, s1 As String, s2 As String, qty As Decimal, Optional fill As Action(Of IM_clsMove) = Nothing) As IM_clsMove
        ' Built in the same order as Stock: an empty list, a new header, empty lines, then either
        ' the default line or whatever fill puts in.
        Dim doc As New IM_clsMove With {.Trans = New JS_clsTrans With {.TransID = transID}, .iSave = 2, .SessionID = JS_Funs.JS_NewID}
        doc.ListLoad(" WHERE (1=0)")
        ' BranchID2 is the branch the transfer is sent to. The IN picker test overwrites it with
        ' the current branch so its picker lists the issue; B2 matches no branch a test picks
        ' from.
        doc.ListAdd()("BranchID2") = "B2"
        doc.ItemLoad(True)
        ' fill replaces the default line. Examples are an IN whose lines come from an IX through
        ' ItemIX_Get, an IN line pointed at an IX by IXMRowID, or a weighed line from ItemSS_Get.
        ' When fill is given, it supplies all of the document's lines.
        If fill Is Nothing Then
            Dim line = doc.ItemNew()
            ' StoreID1 is the store the goods leave and StoreID2 the store they enter. An IX
            ' passes an empty receiving store, and an IN passes an empty sending store.
            line("ItemID") = Item : line("StoreID1") = s1 : line("StoreID2") = s2 : line("IvmAcctID") = Acct : line("QtyUM1") = qty
        Else
            fill(doc)
        End If
        Assert.True(doc.ItemSave() AndAlso doc.ListSave())
        Return doc
    End Function

    ' A count (IST) of store S1 numbered number (empty: the next number) that found qty of the item, saved as IM's count screen saves it.
    Private Shared Function Record(qty As Decimal, Optional number As String = "") As IM_clsRecord
        ' Unlike the other builders, a count sets no Trans. Both its header store and its line
        ' store are S1, the store the count-adjustment procedure is later run for.
        Dim rec As New IM_clsRecord With {.iSave = 2, .SessionID = JS_Funs.JS_NewID}
        rec.ListLoad(" WHERE (1=0)")
        Dim head = rec.ListAdd()
        head("StoreID") = S1 : head("DocumentID") = number
        rec.ItemLoad(True)
        Dim line = rec.ItemNew()
        ' QtyUM1 is the quantity found, not a change. The adjustment compares it with the books: 7
        ' found against 10 held gives an issue of 3.
        line("ItemID") = Item : line("StoreID") = S1 : line("QtyUM1") = qty
        Assert.True(rec.ItemSave() AndAlso rec.ListSave())
        Return rec
    End Function

    ' The rows that report procedure name gives for the values (in the order of its parameters), as "column column ..." of cols.
    Private Shared Function Report(name As String, cols As String(), ParamArray values As Object()) As String()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' Builds one positional placeholder per value, so three values give CALL name(@p0,
            ' @p1, @p2). The values must therefore follow the procedure's parameter order exactly,
            ' with nothing skipped.
            .SqlText = "CALL " & name & "(" & String.Join(", ", values.Select(Function(v, i) "@p" & i)) & ")"
            .SqlParaClear()
            ' Parameters are added after SqlParaClear, under the same @p names the CALL text uses,
            ' so leftovers from an earlier call cannot mix in.
            For i = 0 To values.Length - 1
                .SqlParaAdd("@p" & i, values(i))
            Next
            ' Each row becomes its chosen columns joined by single spaces. Decimals are written
            ' with at most two decimals in the invariant culture, so 6.50 shows as 6.5 and 300.00
            ' as 300. An empty text column leaves two spaces in a row, as in the count
            ' adjustment's Item2 line.
            Return .ReturnDataTable().Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", cols.Select(Function(c) If(TypeOf r(c) Is Decimal, CDec(r(c)).ToString("0.##", Globalization.CultureInfo.InvariantCulture), CStr(r(c)))))).ToArray()
        End With
    End Function

    ' Presses the button of box (or the button box) on screen and, in the picker it opens, ticks every document listed (or only the
    ' document numbered only; IU/ID's picker lists lines alone) and every line of them and takes them (button: the box's button that opens it).
    Private Shared Sub Pick(screen As Form, box As String, Optional only As String = Nothing, Optional button As Integer = 0)
        ' The press below does not return while the picker is shown modally. The picker is
        ' therefore worked from this timer, whose ticks still run on the UI thread inside the
        ' dialog's message loop.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' ToArray takes a snapshot of the open forms, because taking
                                   ' the picker's lines closes forms while they are being walked.
                                   For Each f In Application.OpenForms.OfType(Of JS_Form).Where(Function(g) g.Modal).ToArray()
                                       ' Stopped at once, so a later tick cannot start working the
                                       ' same dialog a second time while this one is still
                                       ' pressing its buttons.
                                       timer.Stop()
                                       If TypeOf f IsNot IM_frmConfirmGet Then
                                           Dim list = Session.Find(Of GridView)(f, "dgvList")
                                           For i = 0 To list.RowCount - 1
                                               ' With no number given, every listed document is
                                               ' ticked. Otherwise the number is compared with
                                               ' Equals against the DocumentID cell, so a cell of a
                                               ' type other than String never matches.
                                               If only Is Nothing OrElse only.Equals(list.GetRowCellValue(i, "DocumentID")) Then list.SelectRow(i)
                                           Next
                                           ' btnGrid loads the lines of the ticked documents into
                                           ' the lower grid, which is ticked next.
                                           Session.Press(f, "btnGrid")
                                       End If
                                       Dim lines = Session.Find(Of JS_GridBand)(f, "dgbItem")
                                       For i = 0 To lines.RowCount - 1
                                           ' Every line is ticked through the band's check-box
                                           ' selection, so the quantities come in exactly as the
                                           ' picker offers them.
                                           lines.CheckSelection.SelectRow(i, True)
                                       Next
                                       ' btnPivot takes the ticked lines into the screen that
                                       ' opened the picker.
                                       Session.Press(f, "btnPivot")
                                       ' If taking the lines did not close the picker, it is
                                       ' cancelled, so the blocked press returns and the test
                                       ' carries on instead of waiting forever.
                                       If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                                   Next
                               End Sub
        timer.Start()
        ' A box with buttons is clicked on the button requested, because some boxes carry more
        ' than one, as the production-order box does. Anything else, such as btnBOM or btnOSS, is
        ' pressed as a plain button.
        Dim edit = TryCast(Session.Find(Of Control)(screen, box), DevExpress.XtraEditors.ButtonEdit)
        If edit Is Nothing Then Session.Press(screen, box) Else edit.PerformClick(edit.Properties.Buttons(button))
        ' Disposing also stops the timer if no picker ever opened, so it cannot fire during a
        ' later test.
        timer.Dispose()
    End Sub

    Private Shared Function Bal(store As String) As Decimal
        ' Quantity of the item in the given store according to IM_fnQtyBal, with the other filters
        ' left empty. After a receipt of 10 into S1 and a transfer of 4 to S2, it gives 6 for S1
        ' and 4 for S2.
        Return CDec(Rows("SELECT IM_fnQtyBal('" & Item & "', '', '', '" & store & "', '', 1)")(0))
    End Function

    ' Opens IMZB or IMZE (code), enters an issue reason whose offsetting account their lines offer (6...), store S1 and the object,
    ' loads the lines and saves them.
    Private Shared Sub IssueRun(code As String)
        ' INSERT IGNORE leaves an existing 632T9M unchanged. A test that needs a particular
        ' account type on it must therefore insert it before this runs.
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('632T9M', 'Giá vốn thử', 0)")
        ' The issue reason names 632T9M as its offsetting account, and the screen's lines take it
        ' from there.
        Exec("INSERT IGNORE INTO CL_tblItemIEMode (IEModeID, IEModeName1, iIEMode, TransID, OffAcctID) VALUES ('T9MIE', 'Xuất thử', 2, 'IE', '632T9M')")
        ' The account cache is dropped so the screen's boxes list the new account.
        JS_dtAcct = Nothing
        Dim screen = Session.Open(code)
        Session.Enter(screen, "cmbIEModeID", "T9MIE")
        Session.Enter(screen, "cmbStoreID", S1)
        Session.Enter(screen, "slkObjectID", "T9MO")
        ' btnAdd makes the screen load the lines it computes for the store and object entered
        ' above; the save below then posts them.
        Session.Press(screen, "btnAdd")
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
    End Sub

    ' The query of the value of the item that store holds.
    Private Shared Function Value(store As String) As String
        ' Signed value of the item in a store: lines in add their CostAmt and lines out subtract
        ' it. A receipt at 1000 and an issue at 300 leave 700. The CAST to SIGNED lets Rows
        ' compare the result as a whole number.
        Return "SELECT CAST(SUM(IF(IsInput, 1, -1) * CostAmt) AS SIGNED) FROM IM_tblEntryItem WHERE ItemID = '" & Item & "' AND StoreID = '" & store & "'"
    End Function

    <Fact>
    Public Sub Screens_OpenFromTheMenuWithTheirLayouts()
        ' Opening each screen by its menu code checks that it builds and shows. Disposing it
        ' afterwards keeps open screens from piling up in the MDI parent.
        For Each code In {"IN", "IS", "IST", "IX", "IMZB", "IMZE"}
            Dim screen = Session.Open(code)
            Assert.True(screen.Visible, code)
            screen.Dispose()
        Next
    End Sub

    ' Opens IT, adds a transfer and types one line of 4 of the item from S1 to S2, as the user does.
    Private Shared Function TransferTyped() As Form
        ' Leaves a new, unsaved transfer on the screen; callers save it, edit it or inspect it.
        Dim screen = Session.Open("IT")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkIEmodeID", "T9MIT")
        Session.Enter(screen, "slkObjectID", "T9MO")
        Session.Enter(screen, "slkObjectID2", "T9MO")
        Session.Enter(screen, "txtMemo1", "Chuyển kho thử")
        ' F8 is sent straight to the form's non-public OnKeyDown, as if the user had pressed it,
        ' before row 0 of the item grid is filled in below.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(Keys.F8)})
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        ' The values go in through the grid view, so the screen's cell-changed handlers run just
        ' as they do when a user types.
        lines.SetRowCellValue(0, "ItemID", Item)
        lines.SetRowCellValue(0, "StoreID1", S1)
        lines.SetRowCellValue(0, "StoreID2", S2)
        lines.SetRowCellValue(0, "IvmAcctID", Acct)
        lines.SetRowCellValue(0, "QtyUM1", 4D)
        Return screen
    End Function

    <Fact>
    Public Sub Transfer_EnteredOnItsScreen_TakesTheStockOutOfOneStoreIntoTheOtherAndComesBackOnReopen()
        ' A receipt of 10 into S1 gives the transfer of 4 stock to take out.
        Clear()
        Stock("II", S1, 10D, 1000D, Today)
        Dim screen = TransferTyped()
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        ' iStatus 1 is what a save that went through leaves behind. A refused save leaves 2, as
        ' the refusal tests check.
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        ' 10 received less 4 moved leaves 6 in S1, and S2 holds the 4.
        Assert.Equal({6D, 4D}, {Bal(S1), Bal(S2)})
        ' A newly opened IT must list the saved transfer, which is found by its memo.
        Dim list = Session.Find(Of GridView)(Session.Open("IT"), "dgvList")
        Assert.Contains("Chuyển kho thử", Enumerable.Range(0, list.RowCount).Select(Function(i) CStr(list.GetRowCellValue(i, "Memo1"))))
    End Sub

    ' IT: a transfer saved, edited and saved, then typed into and undone before leaving the box: its memo box shows the stored memo,
    ' and the next edit and save keeps it.
    <Fact>
    Public Sub Transfer_UndoAfterASaveShowsTheStoredMemoAndTheNextSaveKeepsIt()
        Clear()
        Stock("II", S1, 10D, 1000D, Today)
        Dim screen = TransferTyped()
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        ' A second edit and save stores the memo that the undo must later bring back.
        Session.Press(screen, "btnEdit")
        Session.Enter(screen, "txtMemo2", "Đã lưu")
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Session.Press(screen, "btnEdit")
        ' The memo editor's inner TextBox is written directly, so the editor never commits the
        ' text to its data before the undo.
        Session.Find(Of Control)(screen, "txtMemo2").Controls.OfType(Of TextBox).Single().Text = "Bỏ đi"
        ' Yes answers the question that the undo asks.
        Using Session.Answer(DialogResult.Yes)
            Session.Press(screen, "btnUndo")
        End Using
        Assert.Equal("Đã lưu", Session.Find(Of Control)(screen, "txtMemo2").Text)
        ' One more edit and save with nothing typed; the stored memo must come through it
        ' unchanged.
        Session.Press(screen, "btnEdit")
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        ' Exactly one header carries this memo, and its Memo2 is the saved text, not the one that
        ' was undone.
        Assert.Equal({"Đã lưu"}, Rows("SELECT Memo2 FROM GA_tblEntry WHERE Memo1 = 'Chuyển kho thử'"))
    End Sub

    ' IT's stock button lists the transfer's line in both its stores with their stock, typed (staged lines) and then saved.
    <Fact>
    Public Sub Transfer_StockButton_ListsItsLineInBothStoresBeforeAndAfterTheSave()
        Clear()
        Stock("II", S1, 10D, 1000D, Today)
        Dim screen = TransferTyped()
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        ' shown opens the stock dialog and checks what it lists. stock1 and stock2 are the stock
        ' that S1 and S2 should show beside the line's quantity of 4.
        Dim shown As Action(Of Decimal, Decimal) =
            Sub(stock1, stock2)
                OnDialog(Of AP.AP_frmItemInstant)(Sub(f)
                                                      Dim grid = Session.Find(Of GridView)(f, "dgvInst")
                                                      ' One row per store of the line, each showing the
                                                      ' line's 4 and that store's stock: 10 and 0 while
                                                      ' the line is only typed, then 6 and 4 once it is
                                                      ' saved.
                                                      Assert.Equal({Item & " " & S1 & " 4 " & stock1, Item & " " & S2 & " 4 " & stock2}, Enumerable.Range(0, grid.RowCount).Select(Function(i) grid.GetRowCellValue(i, "ItemID") & " " & grid.GetRowCellValue(i, "StoreID") & " " & CDec(grid.GetRowCellValue(i, "QtyDoc1")).ToString("0.##") & " " & CDec(grid.GetRowCellValue(i, "QtyUM1")).ToString("0.##")))
                                                      ' The second grid must list two rows as well, one
                                                      ' per store of the typed line.
                                                      Assert.Equal(2, Session.Find(Of GridView)(f, "dgvVirtual").RowCount)
                                                  End Sub, Sub()
                                                               ' The tab control's first header button is raised
                                                               ' through its non-public method, as a click would
                                                               ' raise it. The stock button is then pressed, and
                                                               ' OnDialog works the dialog it opens.
                                                               tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
                                                               Session.Press(screen, "btnItemBal")
                                                           End Sub)
            End Sub
        ' Before the save, S1 still holds all 10 and S2 holds nothing.
        shown(10D, 0D)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        ' After the save the books follow the line: 10 − 4 = 6 in S1 and 4 in S2.
        shown(6D, 4D)
    End Sub

    <Fact>
    Public Sub TransferIn_TakesWhatIsLeftOfTheIssueAndDeletingItGivesTheStockBack()
        Clear()
        Stock("II", S1, 10D, 1000D, Today)
        ' An IX of 8 names no receiving store, and the stock leaves S1 at once: 10 − 8 = 2.
        Dim ix = Move("IX", S1, "", 8D)
        ' The IX's MRowID is what the IN's picker is told to list.
        Dim ixID = CStr(ix.ListPosition()("MRowID"))
        Assert.Equal(2D, Bal(S1))
        ' The IN's picker lists what is left of the IX's lines; the user ticks the line with the quantity to take in.
        Dim left As Decimal = 0
        ' take builds an IN's line the way the picker does. It marks the IX as selected under the
        ' IN's session, reads what is left of the IX's line, stages the quantity to take against
        ' that line's dRowID, and lets ItemIX_Get turn the staged row into the IN's line.
        Dim take = Sub(n As IM_clsMove, qty As Decimal)
                       ' TransID1 and TransID2 name the pair of documents the picker works
                       ' between: the IX going out and the IN coming in.
                       Dim pick As New IM_clsMoveGet With {.TransID1 = "IX", .TransID2 = "IN", .SessionID = n.SessionID}
                       Exec("INSERT INTO CZ_tblSelectedList (SessionID, MRowID) VALUES ('" & n.SessionID & "', '" & ixID & "')")
                       pick.Item_Get()
                       ' left is what the IX's line still has to be taken in, read before this IN
                       ' saves.
                       left = CDec(pick.ItemData.Rows(0)("QtyUM1"))
                       Exec("INSERT INTO CZ_tblItemList (SessionID, ItemID, QtyUM1, dRowID) VALUES ('" & n.SessionID & "', '" & Item & "', " &
                            If(qty = 0, left, qty).ToString(Globalization.CultureInfo.InvariantCulture) & ", '" & CStr(pick.ItemData.Rows(0)("dRowID")) & "')")
                       n.ItemIX_Get()
                       ' The receiving store is set after ItemIX_Get, because the line brought in
                       ' from the IX has none.
                       n.ItemData.Rows(0)("StoreID2") = S2
                   End Sub
        ' The first IN takes 5 of the 8 left.
        Move("IN", "", S2, 0D, Sub(n) take(n, 5D))
        ' left was read before the first IN saved, so it still shows the full 8.
        Assert.Equal(8D, left)
        ' A quantity of 0 makes take stage the whole remainder: 8 − 5 = 3.
        Dim second = Move("IN", "", S2, 0D, Sub(n) take(n, 0D))
        ' The second read happened after the first IN had taken 5, so it shows the 3 that were
        ' left.
        Assert.Equal(3D, left)
        ' The two INs together brought 5 + 3 = 8 into S2.
        Assert.Equal(8D, Bal(S2))
        ix.ListLoad(" WHERE (G.MRowID='" & ixID & "')")
        ' The IX is reloaded by its MRowID to read its computed progress, which is now fully taken
        ' in.
        Assert.Equal(100, CInt(ix.ListData.Rows(0)("ProgrIX")))
        ' Deleting the second IN takes its 3 back out of S2: 8 − 3 = 5.
        Assert.True(second.ListDel())
        Assert.Equal(5D, Bal(S2))
    End Sub

    <Fact>
    Public Sub Requisition_KeepsWhatVouchersCarriedOutAndCanNoLongerBeDeleted()
        Clear()
        Dim rs As New IM_clsRequire With {.Trans = New JS_clsTrans With {.TransID = "IS"}, .iSave = 2, .SessionID = JS_Funs.JS_NewID}
        rs.ListLoad(" WHERE (1=0)")
        rs.ListAdd()
        rs.ItemLoad(True)
        Dim line = rs.ItemNew()
        line("ItemID") = Item : line("StoreID") = S1 : line("QtyUM1") = 6D
        Assert.True(rs.ItemSave() AndAlso rs.ListSave())
        ' The saved lines are reloaded to read the RowID the save gave the line, which the issue
        ' below points at.
        rs.ItemLoad(False)
        Dim rsLine = CStr(rs.ItemData.Rows(0)("RowID"))
        ' Stock to issue from, then an issue of 3 carried out of the requisition's line through
        ' IRSRowID.
        Stock("II", S1, 10D, 1000D, Today)
        Stock("IE", S1, 3D, 0D, Today, rsLine)
        ' Reloaded by MRowID to read the computed progress: 3 issued of 6 requested is 50.
        rs.ListLoad(" WHERE (R.MRowID='" & CStr(rs.ListPosition()("MRowID")) & "')")
        Assert.Equal(50, CInt(rs.ListData.Rows(0)("ProgrRS")))
        ' ListDel's result is not checked here; the line that remains shows the requisition is
        ' still there.
        rs.ListDel()
        Assert.Single(Rows("SELECT RowID FROM IM_tblRequireItem WHERE ItemID = '" & Item & "'"))
    End Sub

    <Fact>
    Public Sub Ledger_ShowsEachLineOfTheItemWithItsRunningBalance()
        Clear()
        ' A receipt of 10 at 1000, then an issue of 4 at 400.
        Stock("II", S1, 10D, 1000D, Today) : Stock("IE", S1, 4D, 400D, Today)
        Dim screen = Session.Open("IM13")
        ' The item is typed into the report's item box before the grid is loaded, so the ledger
        ' holds the test item only.
        Session.Find(Of AP.AP_ucPrintListed)(screen, "AP_ItemListed1").Text = Item
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        ' Running balances: 10 and 1000 after the receipt, then 10 − 4 = 6 and 1000 − 400 = 600
        ' after the issue.
        Assert.Equal({"10 1000", "6 600"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) CInt(grid.GetRowCellValue(i, "QtyEnd")) & " " & CInt(grid.GetRowCellValue(i, "AmtEnd"))))
    End Sub

    <Fact>
    Public Sub Count_GivesTheLinesThatBringTheBooksToWhatWasCounted()
        Clear()
        ' Received yesterday, so the receipt is already on the books at the @Date2 the count is
        ' adjusted to.
        Stock("II", S1, 10D, 1000D, Today.AddDays(-1))
        ' The count found 7 of the 10 held.
        Record(7D)
        With JS_SVR
            ' This switches the shared JS_SVR to stored-procedure mode. Exec, Rows and Report set
            ' it back to text on their next call.
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spInsideItem_IST"
            .SqlParaClear()
            .SqlParaAdd("@StoreID", S1) : .SqlParaAdd("@Date2", Today) : .SqlParaAdd("@iData", 0) : .SqlParaAdd("@iAdj", 9)
            .SqlParaAdd("@IsNoneAmt", False) : .SqlParaAdd("@OutputName", "T9M")
            Dim adj = .ReturnDataTable()
            ' 7 found against 10 held gives an issue of 3, valued at the average cost of 1000 / 10
            ' = 100 each, which is 300.
            Assert.Equal({3D, 300D}, {CDec(adj.Rows(0)("QtyUM1")), CDec(adj.Rows(0)("CostAmt"))})
            Assert.False(CBool(adj.Rows(0)("IsInput")))
        End With
    End Sub

    <Fact>
    Public Sub AverageCost_GoesIntoTheLinesOutAndTheTransferInTakesTheValueOfItsLineOut()
        Clear()
        ' The first of the month, so the costing period set below covers every document this test
        ' makes.
        Dim day = New Date(Today.Year, Today.Month, 1)
        ' Two receipts give 20 units worth 1000 + 3000 = 4000, an average of 200 each.
        Stock("II", S1, 10D, 1000D, day) : Stock("II", S1, 10D, 3000D, day)
        ' An issue of 5 entered with no cost; the costing run fills in its value.
        Stock("IE", S1, 5D, 0D, day)
        ' A transfer of 2 from S1 to S2, whose line out and line in the run also costs.
        Move("IT", S1, S2, 2D)
        With New IM_clsViewAvg
            ' Date2 is the last day of the month, worked out as the first of the month plus one
            ' month less one day.
            .ParaFR.MenuID = "IMZ2" : .ParaFR.Date1 = day : .ParaFR.Date2 = day.AddMonths(1).AddDays(-1) : .ParaFR.iData = 0 : .ParaFR.IsFooterPrt = False
            Assert.True(.RunAVG())
        End With
        ' Sorted ascending: the issue of 5 at 200 gives −1000, the transfer's line out −400, and
        ' its line into S2 +400, which carries the same value as the line out.
        Assert.Equal({"-1000", "-400", "400"}, Rows("SELECT CAST(IF(IsInput, 1, -1) * CostAmt AS SIGNED) FROM IM_tblEntryItem WHERE ItemID = '" & Item & "' AND (NOT IsInput OR StoreID = '" & S2 & "') ORDER BY 1"))
    End Sub

    <Fact>
    Public Sub ProvisionalStock_TakesOffWhatOpenSalesOrdersStillWant()
        Clear()
        Stock("II", S1, 10D, 1000D, Today)
        ' A sales order dated today, whose line reserves 3 of the item.
        Exec("INSERT INTO SM_tblOrder (MRowID, OrderID, OrderDate) VALUES ('T9MSO', 'T9MSO', CURDATE())")
        Exec("INSERT INTO SM_tblOrderItem (RowID, MRowID, ItemID, QtyUM1, IsReserve) VALUES ('T9MSO1', 'T9MSO', '" & Item & "', 3, 1)")
        ' An issue of 1, tied to the order through SOMRowID just below.
        Dim issue = Stock("IE", S1, 1D, 100D, Today)
        Exec("UPDATE IM_tblEntryItem SET SOMRowID = 'T9MSO' WHERE MRowID = '" & CStr(issue.ListPosition()("MRowID")) & "'")
        Dim screen = Session.Open("IM19")
        Session.Find(Of AP.AP_ucPrintListed)(screen, "AP_ItemListed1").Text = Item
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        Assert.Equal(1, grid.RowCount)
        ' Stock is 10 − 1 = 9, the order still wants 3 − 1 = 2, and 9 − 2 = 7 is left free.
        Assert.Equal({9D, 2D, 7D}, {"DQtyUM1", "SOQtyUM1", "VQtyUM1"}.Select(Function(c) CDec(grid.GetRowCellValue(0, c))))
    End Sub

    <Fact>
    Public Sub SafetyStock_ListsWhatFallsUnderItsMinimumOrPassesItsMaximum()
        Clear()
        Stock("II", S1, 10D, 1000D, Today)
        ' The fixed sheet is deleted so that the only limits are the ones inserted below.
        Exec("DELETE FROM IM_tblSafetyStock WHERE MRowID = 'T9MSL'")
        ' Valid from yesterday to tomorrow, so the report run for today falls inside it.
        Exec("INSERT INTO IM_tblSafetyStock (MRowID, MenuID, Date1, Date2) VALUES ('T9MSL', 'IML', CURDATE() - INTERVAL 1 DAY, CURDATE() + INTERVAL 1 DAY)")
        Exec("INSERT INTO IM_tblSafetyStockItem (MRowID, ItemID, MinQty, MaxQty) VALUES ('T9MSL', '" & Item & "', 12, 15)")
        Dim cols = {"ItemID", "ShortValue", "OverValue"}
        ' Under its minimum of 12 by 2; a maximum of 8 passed by 2 shows only when over-maximum rows are asked for.
        Assert.Equal({Item & " 2 0"}, Report("IM_rpt20Safety", cols, "", Today, "", "%", "%", Item, 0, 1, 1, 1, 0, 0, 0, 0, 1, "T9M"))
        ' The limits move to 5 and 8. The 10 held is now 10 − 8 = 2 over the maximum and no longer
        ' short.
        Exec("UPDATE IM_tblSafetyStockItem SET MinQty = 5, MaxQty = 8 WHERE MRowID = 'T9MSL'")
        ' The same arguments as the first call, which do not ask for over-maximum rows, so the
        ' item no longer shows.
        Assert.Empty(Report("IM_rpt20Safety", cols, "", Today, "", "%", "%", Item, 0, 1, 1, 1, 0, 0, 0, 0, 1, "T9M"))
        ' Only the argument after the item's 0 changes, from 1 to 3, and the over-maximum row of 2
        ' appears.
        Assert.Equal({Item & " 0 2"}, Report("IM_rpt20Safety", cols, "", Today, "", "%", "%", Item, 0, 3, 1, 1, 0, 0, 0, 0, 1, "T9M"))
    End Sub

    <Fact>
    Public Sub TransferOutTrial_KeepsWhatTransfersInHaveNotTakenYet()
        Clear()
        Stock("II", S1, 10D, 1000D, Today)
        ' An IX of 8 out of S1.
        Dim ixID = CStr(Move("IX", S1, "", 8D).ListPosition()("MRowID"))
        ' Each call saves an IN whose line points at the IX through IXMRowID, without going
        ' through the picker.
        Dim take = Sub(qty As Decimal)
                       Move("IN", "", S2, 0D, Sub(n)
                                                   Dim line = n.ItemNew()
                                                   line("ItemID") = Item : line("StoreID2") = S2 : line("IvmAcctID") = Acct : line("QtyUM1") = qty : line("IXMRowID") = ixID
                                               End Sub)
                   End Sub
        take(5D)
        Dim cols = {"ItemID", "RQtyUM1", "CQtyUM1", "DQtyUM1"}
        ' 8 issued, 5 taken in, and 8 − 5 = 3 still to take.
        Assert.Equal({Item & " 8 5 3"}, Report("IM_rpt44IXtrial", cols, "", Today, Today, "%", "%", Item, "%", "%", 3, 0, 1, "T9M"))
        ' The remaining 3 are taken in.
        take(3D)
        ' Fully taken in: gone from what is left (3), still there among what was made in the period (2).
        Assert.Empty(Report("IM_rpt44IXtrial", cols, "", Today, Today, "%", "%", Item, "%", "%", 3, 0, 1, "T9M"))
        ' Listing what was made in the period shows the IX with 8 issued, 8 taken in and 0 left.
        Assert.Equal({Item & " 8 8 0"}, Report("IM_rpt44IXtrial", cols, "", Today, Today, "%", "%", Item, "%", "%", 2, 0, 1, "T9M"))
    End Sub

    <Fact>
    Public Sub RequisitionTrial_SplitsWhatWasCarriedOutBeforeAndWithinThePeriod()
        Clear()
        Dim rs As New IM_clsRequire With {.Trans = New JS_clsTrans With {.TransID = "IS"}, .iSave = 2, .SessionID = JS_Funs.JS_NewID}
        rs.ListLoad(" WHERE (1=0)")
        ' Dated three days back, before the period of yesterday to today that the report is run
        ' for.
        rs.ListAdd()("DocumentDate") = Today.AddDays(-3)
        rs.ItemLoad(True)
        Dim line = rs.ItemNew()
        line("ItemID") = Item : line("StoreID") = S1 : line("QtyUM1") = 6D
        Assert.True(rs.ItemSave() AndAlso rs.ListSave())
        rs.ItemLoad(False)
        Dim rsLine = CStr(rs.ItemData.Rows(0)("RowID"))
        ' The stock is received the same day the requisition was made.
        Stock("II", S1, 10D, 1000D, Today.AddDays(-3))
        ' 1 is carried out two days ago, before the period starts.
        Stock("IE", S1, 1D, 0D, Today.AddDays(-2), rsLine)
        ' 2 is carried out today, inside the period.
        Stock("IE", S1, 2D, 0D, Today, rsLine)
        Dim cols = {"ItemID", "RQtyUM1", "AQtyUM1", "CQtyUM1", "DQtyUM1"}
        ' Requested 6, 1 carried out before the period, 2 within it, and 6 − 1 − 2 = 3 still to
        ' carry out.
        Assert.Equal({Item & " 6 1 2 3"}, Report("IM_rpt42IStrial", cols, "", Today.AddDays(-1), Today, "%", "%", "%", "%", "%", "%", Item, "%", "%", 3, 0, 1, "T9M"))
        ' Made before the period: left out when only the requisitions made in it are asked for.
        Assert.Empty(Report("IM_rpt42IStrial", cols, "", Today.AddDays(-1), Today, "%", "%", "%", "%", "%", "%", Item, "%", "%", 2, 0, 1, "T9M"))
    End Sub

    <Fact>
    Public Sub SafetyStock_EnteredOnItsScreen_RefusesAMinimumNotUnderItsMaximumAndComesBackOnReopen()
        Clear()
        Dim screen = Session.Open("IML")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbStoreID", S1)
        Session.Enter(screen, "txtMemo1", "Hạn mức thử")
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        ' A new sheet may open without a line; ItemAddRow gives the grid the row 0 typed below.
        If lines.RowCount = 0 Then CType(screen, IM_frmSafetyStock).ItemAddRow()
        lines.SetRowCellValue(0, "ItemID", Item)
        ' A minimum of 15 above a maximum of 12 is the case the save must refuse.
        lines.SetRowCellValue(0, "MinQty", 15D)
        lines.SetRowCellValue(0, "MaxQty", 12D)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
            ' After the refused save the screen is still editing (2), and the MinQty cell carries
            ' the error.
            Assert.Equal(2, CType(screen, JS_Form).iStatus)
            Assert.NotEmpty(lines.GetDataRow(0).GetColumnError("MinQty"))
            ' 10 is below 12, so the second save goes through.
            lines.SetRowCellValue(0, "MinQty", 10D)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        ' Exactly one stored line holds the corrected limits.
        Assert.Equal({"10 12"}, Rows("SELECT CONCAT(CAST(MinQty AS SIGNED), ' ', CAST(MaxQty AS SIGNED)) FROM IM_tblSafetyStockItem WHERE ItemID = '" & Item & "'"))
        Dim list = Session.Find(Of GridView)(Session.Open("IML"), "dgvList")
        Assert.Contains("Hạn mức thử", Enumerable.Range(0, list.RowCount).Select(Function(i) CStr(list.GetRowCellValue(i, "Memo1"))))
    End Sub

    <Fact>
    Public Sub Margin_KeepsAFactorOnlyWhenItIsZeroOrMoreOrMinusOne()
        ' There is no Clear here because no item is involved. The group's margin row is deleted so
        ' the group starts without one.
        Exec("INSERT IGNORE INTO CL_tblItemGrp (ItemGrpID, ItemGrpName1) VALUES ('T9MG', 'Nhóm thử')")
        Exec("DELETE FROM IM_tblMargin WHERE ItemGrpID = 'T9MG'")
        Dim screen = Session.Open("IMZM")
        Session.Press(screen, "btnEdit")
        Dim grid = Session.Find(Of GridView)(screen, "dgbList")
        ' The new group is listed even though it has no margin row yet; Single fails if it appears
        ' any other number of times.
        Dim row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "ItemGrpID")) = "T9MG")
        ' −0.5 is neither 0 or more nor −1, so the save must refuse the row. The −1 beside it is
        ' therefore not stored either.
        grid.SetRowCellValue(row, "Factor2", -0.5D)
        grid.SetRowCellValue(row, "Factor3", -1D)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
            ' Checked right after the refused save, still inside the answer scope: the group has
            ' no margin row.
            Assert.Empty(Rows("SELECT ItemGrpID FROM IM_tblMargin WHERE ItemGrpID = 'T9MG'"))
            ' 1.05 is allowed, and the second save stores both factors.
            grid.SetRowCellValue(row, "Factor2", 1.05D)
            Session.Press(screen, "btnSave")
        End Using
        ' A fresh screen shows the stored factors, with −1 kept as typed.
        grid = Session.Find(Of GridView)(Session.Open("IMZM"), "dgbList")
        row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "ItemGrpID")) = "T9MG")
        Assert.Equal({1.05D, -1D}, {CDec(grid.GetRowCellValue(row, "Factor2")), CDec(grid.GetRowCellValue(row, "Factor3"))})
    End Sub

    <Fact>
    Public Sub Adjustment_EnteredOnItsScreen_TakesOneItemOutAndAnotherInAndComesBackOnReopen()
        Clear()
        ' Two IA modes, one entered below as the out mode and one as the in mode, both offsetting
        ' the test account.
        Exec("INSERT IGNORE INTO CL_tblItemIEMode (IEModeID, IEModeName1, iIEMode, TransID, OffAcctID) VALUES ('T9MA2', 'Xuất điều chỉnh', 2, 'IA', '" & Acct & "'), ('T9MA1', 'Nhập điều chỉnh', 1, 'IA', '" & Acct & "')")
        Stock("II", S1, 10D, 1000D, Today)
        Dim screen = Session.Open("IA")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", "T9MO")
        Session.Enter(screen, "slkIEmodeID1", "T9MA2")
        Session.Enter(screen, "slkIEmodeID2", "T9MA1")
        Session.Enter(screen, "txtMemo1", "Điều chỉnh thử")
        ' The number is built from the clock's ticks, so a rerun does not type a number that an
        ' earlier run already stored.
        Session.Enter(screen, "txtDocumentID", "T9MA" & Now.Ticks Mod 100000)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(Keys.F8)})
        Dim out = Session.Find(Of GridView)(screen, "dgvExp"), into = Session.Find(Of GridView)(screen, "dgvImp")
        ' The in grid is clicked through its non-public OnClick, as the user would click it,
        ' before row 0 of both grids is typed.
        GetType(DevExpress.XtraGrid.Views.Base.BaseView).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(into, {EventArgs.Empty})
        For Each line In {out, into}
            line.SetRowCellValue(0, "ItemID", Item)
            ' The same item leaves S1 on the out grid and enters S2 on the in grid.
            line.SetRowCellValue(0, "StoreID", If(line Is out, S1, S2))
            line.SetRowCellValue(0, "IvmAcctID", Acct)
            line.SetRowCellValue(0, "QtyUM1", 3D)
        Next
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        ' 10 − 3 = 7 is left in S1, and S2 received the 3.
        Assert.Equal({7D, 3D}, {Bal(S1), Bal(S2)})
        Dim list = Session.Find(Of GridView)(Session.Open("IA"), "dgvList")
        Assert.Contains("Điều chỉnh thử", Enumerable.Range(0, list.RowCount).Select(Function(i) CStr(list.GetRowCellValue(i, "Memo1"))))
    End Sub
    ' The rows a list grid of screen shows in column col.
    Private Shared Function Listed(screen As Form, col As String) As String()
        ' Reads the list grid as it is currently loaded; nothing here refreshes it.
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        Return Enumerable.Range(0, list.RowCount).Select(Function(i) CStr(list.GetRowCellValue(i, col))).ToArray()
    End Function

    <Fact>
    Public Sub Plan_EnteredOnItsScreenWithoutASearch_ComesBackOnReopen()
        Clear()
        ' One object flagged as both department and employee fills the line's department and its
        ' staff.
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsDepartment, IsEmployee) VALUES ('T9IMD', 'Phòng thử', 1, 1)")
        Dim screen = Session.Open("IP")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMemo1", "Kế hoạch thử")
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        ' If the new plan opened without a line, one is added so that row 0 exists.
        If lines.RowCount = 0 Then CType(screen, IM_frmMaster).ItemNew()
        For Each cell In {("ItemID", CObj(Item)), ("DepartID", "T9IMD"), ("StaffID", "T9IMD"), ("DevDate", CObj(Today.AddDays(3))), ("QtyUM1", CObj(5D))}
            lines.SetRowCellValue(0, cell.Item1, cell.Item2)
        Next
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        ' The one saved line of the item holds 5.
        Assert.Equal({"5"}, Rows("SELECT CAST(QtyUM1 AS SIGNED) FROM IM_tblMasterItem WHERE ItemID = '" & Item & "'"))
        Assert.Contains("Kế hoạch thử", Listed(Session.Open("IP"), "Memo1"))
    End Sub

    <Fact>
    Public Sub Confirmation_RefusesMoreThanTheVoucherIssuedAndComesBackOnReopen()
        Clear()
        ' S1 is flagged IsConfirm before the issue to be confirmed is made.
        Exec("UPDATE CL_tblStoreList SET IsConfirm = 1 WHERE StoreID = '" & S1 & "'")
        Stock("II", S1, 10D, 1000D, Today)
        Dim issue = Stock("IE", S1, 4D, 400D, Today)
        ' The issue's single line, which the confirmation line will point at through IVDRowID.
        Dim ieLine = Rows("SELECT RowID FROM IM_tblEntryItem WHERE MRowID = '" & CStr(issue.ListPosition()("MRowID")) & "'")(0)
        ' The voucher's line as the picker leaves it ticked under its session, with the quantity to confirm.
        Dim pick = JS_Funs.JS_NewID
        ' Staged with 5 against an issue of 4, so the first save has to refuse it.
        Exec("INSERT INTO CZ_tblItemList (SessionID, ItemID, QtyUM1, dRowID) VALUES ('" & pick & "', '" & Item & "', 5, '" & ieLine & "')")
        Dim screen = Session.Open("ID")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbTransIV", "IE")
        Session.Enter(screen, "cmbStoreID", S1)
        Session.Enter(screen, "slkObjectID", "T9MO")
        Session.Enter(screen, "txtMemo1", "Xác nhận thử")
        Session.Enter(screen, "txtEntryID", "T9MC" & Now.Ticks Mod 100000)
        ' The staging session's ID is typed into the voucher box. Enter, sent through the box's
        ' non-public OnKeyDown, then loads the staged line.
        Session.Enter(screen, "txtIVID", pick)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Session.Find(Of Control)(screen, "txtIVID"), {New KeyEventArgs(Keys.Enter)})
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        Assert.Equal(Item, CStr(lines.GetRowCellValue(0, "ItemID")))
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
            ' After the refused save the screen is still editing.
            Assert.Equal(2, CType(screen, JS_Form).iStatus)
            ' 4, the quantity issued, is accepted.
            lines.SetRowCellValue(0, "QtyUM1", 4D)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        ' One confirmation line on the issue's line, for 4.
        Assert.Equal({"4"}, Rows("SELECT CAST(QtyUM1 AS SIGNED) FROM IM_tblConfirmItem WHERE IVDRowID = '" & ieLine & "'"))
        Assert.Contains("Xác nhận thử", Listed(Session.Open("ID"), "Memo1"))
    End Sub

    <Fact>
    Public Sub CostSheet_EnteredOnItsScreen_KeepsTheCostOfBothUnitsAndComesBackOnReopen()
        Clear()
        Dim screen = Session.Open("IEV")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMemo1", "Duyệt giá thử")
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        ' The grid is clicked through its non-public OnClick, as a user would click it, before row
        ' 0 is typed.
        GetType(DevExpress.XtraGrid.Views.Base.BaseView).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lines, {EventArgs.Empty})
        lines.SetRowCellValue(0, "ItemID", Item)
        lines.SetRowCellValue(0, "CostUM1", 12.5D)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        ' Item's Factor1 is 1, so the second unit's cost comes out equal to the first: 12.5 and
        ' 12.5.
        Assert.Equal({"12.5 12.5"}, Rows("SELECT CONCAT(CAST(CostUM1 AS DOUBLE), ' ', CAST(CostUM2 AS DOUBLE)) FROM IM_tblEvaluteItem WHERE ItemID = '" & Item & "'"))
        Assert.Contains("Duyệt giá thử", Listed(Session.Open("IEV"), "Memo1"))
    End Sub

    <Fact>
    Public Sub QuantityCheck_ListsTheLinesWhoseSecondUnitStraysPastTheMarginOfTheirGroup()
        Clear()
        Exec("INSERT IGNORE INTO CL_tblItemGrp (ItemGrpID, ItemGrpName1) VALUES ('T9MG', 'Nhóm thử')")
        ' The item gets a second unit M at Factor1 2, shown with two decimals, and joins the test
        ' group whose margin is set next.
        Exec("UPDATE CL_tblItemList SET UMID2 = 'M', Factor1 = 2, iDecUM2 = 2, ItemGrpID = 'T9MG' WHERE ItemID = '" & Item & "'")
        ' REPLACE overwrites any margin row the margin test left, giving 5 for the second unit and
        ' 0 for Factor3.
        Exec("REPLACE INTO IM_tblMargin (ItemGrpID, Factor2, Factor3) VALUES ('T9MG', 5, 0)")
        For Each qty2 In {21D, 22D}
            ' A receipt of 10, whose line is found through its header's MRowID.
            Dim line = Rows("SELECT RowID FROM IM_tblEntryItem WHERE MRowID = '" & CStr(Stock("II", S1, 10D, 1000D, Today).ListPosition()("MRowID")) & "'")(0)
            ' The second quantity is overwritten with 21 on one line and 22 on the other, against
            ' the 10 × 2 = 20 that the factor gives.
            Exec("UPDATE IM_tblEntryItem SET QtyUM2 = " & CInt(qty2) & " WHERE RowID = '" & line & "'")
        Next
        Dim screen = Session.Open("IM74")
        Session.Find(Of AP.AP_ucPrintListed)(screen, "AP_ItemListed1").Text = Item
        Session.Press(screen, "btnGrid")
        ' Diff2 reads as a percentage: 22 against 20 is 10.
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        ' 20 by the factor: 21 is within 5 %, 22 is not; a margin of -1 leaves the unit unchecked.
        Assert.Equal({"22 10"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) CInt(grid.GetRowCellValue(i, "QtyUM2")) & " " & CInt(grid.GetRowCellValue(i, "Diff2"))))
        ' A margin of −1 on Factor2 turns off the check of the second unit for the group.
        Exec("UPDATE IM_tblMargin SET Factor2 = -1 WHERE ItemGrpID = 'T9MG'")
        ' With the check off, the report lists nothing for the item.
        Assert.Empty(Report("IM_rpt74Check", {"ItemID"}, "", Today, Today, "%", "%", "%", "%", "%", Item, 1, "%", "T9M"))
    End Sub

    <Fact>
    Public Sub AdjustmentLinesOut_AreCheckedAgainstTheStock()
        Clear()
        Stock("II", S1, 10D, 1000D, Today)
        Dim doc As New IM_clsAlter With {.Trans = New JS_clsTrans With {.TransID = "IA"}, .iSave = 2, .SessionID = JS_Funs.JS_NewID}
        doc.ListLoad(" WHERE (1=0)")
        doc.ListAdd()
        doc.ItemLoad(True)
        ' An out line from S1 (ItemNew with False) and an in line to S2 (ItemNew with True), each
        ' for 12.
        For Each side In {(S1, 12D, False), (S2, 12D, True)}
            Dim line = doc.ItemNew(side.Item3)
            line("ItemID") = Item : line("StoreID") = side.Item1 : line("IvmAcctID") = Acct : line("QtyUM1") = side.Item2
        Next
        ' Only the lines are saved. The stock check below reads them through the document's
        ' session, and no header is ever stored.
        Assert.True(doc.ItemSave())
        ' 12 out of a store that holds 10: the line out is short by 2; the line in takes nothing out.
        Assert.Equal({S1 & " -2"}, Report("IM_spViewInstant_Get1", {"StoreID", "QtyEnd"}, doc.SessionID, "IA", "", 1))
    End Sub

    <Fact>
    Public Sub TransferLines_AreCheckedAgainstTheStockOfTheStoreTheyLeave()
        Clear()
        Stock("II", S1, 10D, 1000D, Today)
        ' check stages a one-line transfer of 12 from S1 to S2 under the given TransID, then
        ' returns the stock check for its session.
        Dim check = Function(transID As String)
                        Dim doc As New IM_clsMove With {.Trans = New JS_clsTrans With {.TransID = transID}, .iSave = 2, .SessionID = JS_Funs.JS_NewID}
                        doc.ListLoad(" WHERE (1=0)")
                        doc.ListAdd()
                        doc.ItemLoad(True)
                        Dim line = doc.ItemNew()
                        line("ItemID") = Item : line("StoreID1") = S1 : line("StoreID2") = S2 : line("IvmAcctID") = Acct : line("QtyUM1") = 12D
                        Assert.True(doc.ItemSave())
                        Return Report("IM_spViewInstant_Get1", {"StoreID", "QtyEnd"}, doc.SessionID, transID, "", 1)
                    End Function
        ' 12 out of a store that holds 10; a transfer in (IN) only brings the goods into the other store.
        Assert.Equal({S1 & " -2"}, check("IT"))
        ' The IN's line takes nothing out of S1, so no store comes out short.
        Assert.Empty(check("IN"))
    End Sub

    <Fact>
    Public Sub LabelsScanned_ComeIntoVouchersTransfersAdjustmentsAndCountsAsLinesOfTheirItems()
        Clear()
        ' A label of 7 of the item in S1; REPLACE keeps a rerun from failing on its key.
        Exec("REPLACE INTO SS_tblIdentityList (IdentityID, ItemID, StoreID, QtyUM1) VALUES ('T9MID1', '" & Item & "', '" & S1 & "', 7)")
        ' Weighed again (SS_frmIdentityRget) or counted (SS_frmIdentityRec) into S2: the scan screen saves the label under the document's session.
        Dim scan = Function(session As String) New SS.SS_clsIdentityList With {.SessionID = session, .TransID = "IE", .IdentityID = "T9MID1", .StoreID = S2, .QtyUM1 = 6.5D}.Save()
        ' Formats a line as item, store, quantity with at most two decimals, and identity code.
        ' store names the store column, which is StoreID on most documents and StoreID1 on a
        ' transfer.
        Dim lines = Function(rows As IEnumerable(Of DataRow), store As String) rows.Select(Function(r) r("ItemID") & " " & r(store) & " " &
                        CDec(r("QtyUM1")).ToString("0.##", Globalization.CultureInfo.InvariantCulture) & " " & r("IdentityID")).ToArray()
        ' Every document must show the scanned store S2 and quantity 6.5, not the label's own S1
        ' and 7.
        Dim line = Item & " " & S2 & " 6.5 T9MID1"
        Dim voucher As New IM_clsInside With {.Trans = New JS_clsTrans With {.TransID = "IE"}, .iSave = 2, .SessionID = JS_Funs.JS_NewID}
        voucher.ListLoad(" WHERE (1=0)") : voucher.ListAdd() : voucher.ItemLoad(True)
        Assert.True(scan(voucher.SessionID))
        ' An empty string means the voucher took the scanned line without an error message.
        Assert.Equal("", voucher.ItemSS_Get())
        Assert.Equal({line}, lines(voucher.ItemData.Rows.Cast(Of DataRow), "StoreID"))
        Dim move As New IM_clsMove With {.Trans = New JS_clsTrans With {.TransID = "IT"}, .iSave = 2, .SessionID = JS_Funs.JS_NewID}
        move.ListLoad(" WHERE (1=0)") : move.ListAdd() : move.ItemLoad(True)
        Assert.True(scan(move.SessionID))
        ' The transfer's ItemSS_Get returns the new row itself, with the scanned store placed in
        ' StoreID1.
        Assert.Equal({line}, lines({move.ItemSS_Get()}, "StoreID1"))
        Dim adjustment As New IM_clsAlter With {.Trans = New JS_clsTrans With {.TransID = "IA"}, .iSave = 2, .SessionID = JS_Funs.JS_NewID}
        adjustment.ListLoad(" WHERE (1=0)") : adjustment.ListAdd() : adjustment.ItemLoad(True)
        Assert.True(scan(adjustment.SessionID))
        ' With True, the adjustment puts the scanned line on its in side, which is read back from
        ' ItemImp.
        Assert.Equal("", adjustment.ItemSS_Get(True))
        Assert.Equal({line}, lines(adjustment.ItemImp.Cast(Of DataRowView).Select(Function(r) r.Row), "StoreID"))
        Dim count As New IM_clsRecord With {.iSave = 2, .SessionID = JS_Funs.JS_NewID}
        count.ListLoad(" WHERE (1=0)") : count.ListAdd() : count.ItemLoad(True)
        Assert.True(scan(count.SessionID))
        ' The count's return value is not checked here; its line is read from ItemData.
        count.ItemSS_Get()
        Assert.Equal({line}, lines(count.ItemData.Rows.Cast(Of DataRow), "StoreID"))
    End Sub

    <Fact>
    Public Sub CostSheet_TakesItsLinesFromAnExcelSheetAndSavesThem()
        Clear()
        ' The import reads a table named after JS_OutputName. It is rebuilt here with one line of
        ' the item and one blank line.
        Exec("DROP TABLE IF EXISTS `z" & JS_OutputName & "_IM_tmpEvaluteItem`")
        Exec("CREATE TABLE `z" & JS_OutputName & "_IM_tmpEvaluteItem` AS SELECT '" & Item & "' AS ItemID, 12.5 AS CostUM1, 25 AS CostUM2 UNION ALL SELECT '', 0, 0")
        Dim screen = Session.Open("IEV")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMemo1", "Giá từ Excel")
        ' OK answers the import's dialog.
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnExcel")
        End Using
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        ' The sheet gives both costs: its line takes the factor between them, which a change of CostUM1 then applies.
        lines.SetRowCellValue(0, "CostUM1", 10D)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        ' The sheet's costs of 12.5 and 25 give a factor of 2, so a CostUM1 of 10 gives a CostUM2
        ' of 20.
        Assert.Equal({"10 20"}, Rows("SELECT CONCAT(CAST(CostUM1 AS DOUBLE), ' ', CAST(CostUM2 AS DOUBLE)) FROM IM_tblEvaluteItem WHERE ItemID = '" & Item & "'"))
    End Sub

    <Fact>
    Public Sub RequisitionPicker_OfAVoucher_ListsTheApprovedRequisitionsItCarriesOutAndBringsInTheirLines()
        Clear()
        Dim rs As New IM_clsRequire With {.Trans = New JS_clsTrans With {.TransID = "IS"}, .iSave = 2, .SessionID = JS_Funs.JS_NewID}
        rs.ListLoad(" WHERE (1=0)")
        Dim head = rs.ListAdd()
        ' The requisition is made for an IE voucher and the test object, which is what the IE
        ' screen's picker filters by.
        head("TransIV") = "IE" : head("ObjectID") = "T9MO"
        rs.ItemLoad(True)
        Dim line = rs.ItemNew()
        line("ItemID") = Item : line("StoreID") = S1 : line("QtyUM1") = 6D
        Assert.True(rs.ItemSave() AndAlso rs.ListSave())
        ' iApp is set directly on the shared header, as the picker tests do for each document they
        ' need the picker to list.
        Exec("UPDATE GA_tblEntry SET iApp = 3 WHERE MRowID = '" & CStr(rs.ListPosition()("MRowID")) & "'")
        ' The requisitions' own screen opens on the open ones (a number of shipments each) and adds a new one.
        Dim list = Session.Open("IS")
        Session.Press(list, "btnAdd")
        ' After Add, the requisitions' own screen is editing (2).
        Assert.Equal(2, CType(list, JS_Form).iStatus)
        Dim screen = Session.Open("IE")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", "T9MO")
        ' No number is given, so every requisition the picker lists is ticked along with all of
        ' its lines.
        Pick(screen, "txtIRSID")
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        ' One line comes in: the requisition's 6 of the item.
        Assert.Equal({Item & " 6"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) lines.GetRowCellValue(i, "ItemID") & " " & CDec(lines.GetRowCellValue(i, "QtyUM1")).ToString("0.##")))
    End Sub

    <Fact>
    Public Sub TransferInPicker_ListsTheIssuesSentToItsBranchAndBringsInWhatIsLeftOfThem()
        Clear()
        Stock("II", S1, 10D, 1000D, Today)
        ' The issues' own screen adds one before any search.
        Dim issues = Session.Open("IX")
        Session.Press(issues, "btnAdd")
        ' The IX screen is editing after an Add made before any search.
        Assert.Equal(2, CType(issues, JS_Form).iStatus)
        Dim ix = CStr(Move("IX", S1, "", 8D).ListPosition()("MRowID"))
        ' The IX is sent to the current branch, the branch chosen on the IN below.
        Exec("UPDATE IM_tblMove SET BranchID2 = '" & JS_BranchID & "' WHERE MRowID = '" & ix & "'")
        ' The IX gets the object that the IN enters, and is marked through iApp.
        Exec("UPDATE GA_tblEntry SET ObjectID = 'T9MO', iApp = 3 WHERE MRowID = '" & ix & "'")
        Dim screen = Session.Open("IN")
        Session.Press(screen, "btnAdd")
        For Each box In {"slkObjectID", "slkObjectID2"}
            Session.Enter(screen, box, "T9MO")
        Next
        Session.Enter(screen, "slkIEmodeID", "T9MIN")
        Session.Enter(screen, "cmbBranchID1", JS_BranchID)
        Pick(screen, "txtIXID")
        Dim lines = Session.Find(Of JS_GridBand)(screen, "dgbItem")
        ' All 8 of the IX come in, since nothing has been taken in yet.
        Assert.Equal({Item & " 8"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) lines.GetRowCellValue(i, "ItemID") & " " & CDec(lines.GetRowCellValue(i, "QtyUM1")).ToString("0.##")))
    End Sub
    <Fact>
    Public Sub SalesOrderPicker_OfAVoucher_BringsInTheLinesOfTheTickedOrders()
        Clear()
        ' A sales order of the test object in the current branch, whose line below asks for 3 in
        ' S1.
        Exec("INSERT INTO SM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID) VALUES ('T9MSO', 'T9MSO', CURDATE(), 'T9MO', '" & JS_BranchID & "')")
        Exec("INSERT INTO SM_tblOrderItem (RowID, MRowID, ItemID, StoreID, QtyUM1) VALUES ('T9MSO1', 'T9MSO', '" & Item & "', '" & S1 & "', 3)")
        Dim screen = Session.Open("IE")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", "T9MO")
        Pick(screen, "txtSOID", "T9MSO")
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        ' The order's line comes in with its store and quantity.
        Assert.Equal({Item & " " & S1 & " 3"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) lines.GetRowCellValue(i, "ItemID") & " " & lines.GetRowCellValue(i, "StoreID") & " " & CDec(lines.GetRowCellValue(i, "QtyUM1")).ToString("0.##")))
    End Sub

    ' Each report's Print previews its template (FR_frmMaster) over the rows its procedure left: the item entered (IM88: the document) shows in it.
    <Theory>
    <InlineData("IM11")> <InlineData("IM12")> <InlineData("IM24")> <InlineData("IM46")> <InlineData("IM72")>
    <InlineData("IM81")> <InlineData("IM86")> <InlineData("IM89")> <InlineData("IM91")> <InlineData("IM96")>
    <InlineData("IM13")> <InlineData("IM14")> <InlineData("IM15")> <InlineData("IM19")> <InlineData("IM20")> <InlineData("IM25")>
    <InlineData("IM27")> <InlineData("IM29")> <InlineData("IM42")> <InlineData("IM43")> <InlineData("IM44")> <InlineData("IM45")>
    <InlineData("IM71")> <InlineData("IM73")> <InlineData("IM74")> <InlineData("IM77")> <InlineData("IM82")> <InlineData("IM83")>
    <InlineData("IM84")> <InlineData("IM85")> <InlineData("IM88")> <InlineData("IM92")> <InlineData("IM94")> <InlineData("IM28")>
    Public Sub Report_PrintPreviewsItsRows(code As String)
        Clear()
        Stock("II", S1, 10D, 1000D, Today)
        ' Every report gets a receipt of 10 and an issue of 4. doc keeps the issue's header,
        ' because IM88 is checked by document number rather than by item.
        Dim doc = Stock("IE", S1, 4D, 400D, Today).ListPosition()
        Dim issue = CStr(doc("MRowID"))
        Select Case code
            ' IM81 gets a transfer of 2 from S1 to S2.
            Case "IM81" : Move("IT", S1, S2, 2D)
            ' IM44 and IM82 get an IX of 2.
            Case "IM44", "IM82" : Move("IX", S1, "", 2D)
            ' Project, identity code and machine are written straight onto the issue's line for
            ' the reports that filter by them.
            Case "IM86" : Exec("UPDATE IM_tblEntryItem SET ProjID = 'T9MPJ' WHERE MRowID = '" & issue & "'")
            Case "IM77" : Exec("UPDATE IM_tblEntryItem SET IdentityID = 'T9MID' WHERE MRowID = '" & issue & "'")
            Case "IM85" : Exec("UPDATE IM_tblEntryItem SET MachineID = 'T9MMC' WHERE MRowID = '" & issue & "'")
            ' IM83's adjustment comes from changing the issue's header type to IA.
            Case "IM83" : Exec("UPDATE GA_tblEntry SET TransID = 'IA' WHERE MRowID = '" & issue & "'")
            ' A truck is added on the issue's delivery row.
            Case "IM84" : Exec("INSERT INTO GA_tblEntryDev (MRowID, DevTruckID) VALUES ('" & issue & "', 'T9MTR')")
            Case "IM20"
                Exec("DELETE FROM IM_tblSafetyStock WHERE MRowID = 'T9MSL'")
                ' A sheet valid a year either side of today, with a minimum of 12 above the 6
                ' left.
                Exec("INSERT INTO IM_tblSafetyStock (MRowID, MenuID, Date1, Date2) VALUES ('T9MSL', 'IML', CURDATE() - INTERVAL 1 YEAR, CURDATE() + INTERVAL 1 YEAR)")
                Exec("INSERT INTO IM_tblSafetyStockItem (MRowID, ItemID, MinQty, MaxQty) VALUES ('T9MSL', '" & Item & "', 12, 15)")
            Case "IM27", "IM28"
                ' A count of 7 in S1.
                Record(7D)
            Case "IM91", "IM92", "IM94"
                ' A confirmation of 4 on the issue's line, under a fixed ID that is cleared first.
                Exec("DELETE FROM IM_tblConfirmItem WHERE MRowID = 'T9MCF'") : Exec("DELETE FROM IM_tblConfirm WHERE MRowID = 'T9MCF'")
                Exec("INSERT INTO IM_tblConfirm (MRowID, EntryID, EntryDate, TransID, StoreID) VALUES ('T9MCF', 'T9MCF', CURDATE(), 'ID', '" & S1 & "')")
                Exec("INSERT INTO IM_tblConfirmItem (RowID, MRowID, IVDRowID, StoreID, QtyUM1) SELECT 'T9MCF1', 'T9MCF', RowID, StoreID, 4 FROM IM_tblEntryItem WHERE MRowID = '" & issue & "'")
            Case "IM42", "IM43", "IM45", "IM46"
                ' IM43 and IM46 get an IR, and the other two get an IS.
                Dim rs As New IM_clsRequire With {.Trans = New JS_clsTrans With {.TransID = If(code = "IM43" OrElse code = "IM46", "IR", "IS")}, .iSave = 2, .SessionID = JS_Funs.JS_NewID}
                rs.ListLoad(" WHERE (1=0)")
                rs.ListAdd()
                rs.ItemLoad(True)
                Dim line = rs.ItemNew()
                line("ItemID") = Item : line("StoreID") = S1 : line("QtyUM1") = 6D
                Assert.True(rs.ItemSave() AndAlso rs.ListSave())
        End Select
        Dim screen = Session.Open(code)
        ' IM88 lists the documents (no item filter); its action bar's Print prints, its print bar's loads the grid.
        Dim items As Object = If(code = "IM88", Nothing, Session.Find(Of Control)(screen, "AP_ItemListed1"))
        If items IsNot Nothing Then items.Text = Item
        Using Session.Answer(DialogResult.OK)
            Session.Press(If(code = "IM88", Session.Find(Of Control)(screen, "JS_ActionBar1"), screen), "btnPrint")
        End Using
        ' The preview is the single FR_frmMaster among the MDI children. Some printed line, split
        ' at spaces, must hold the item code, or the issue's number for IM88.
        Assert.Contains(Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Single()), Function(l) l.Split(" "c).Contains(If(code = "IM88", CStr(doc("DocumentID")), Item)))
    End Sub

    ' Each document's Print as its screen offers it, on the document focused in its list: the layout chosen in the print dialog
    ' (IM_prtVoucher; the confirmations and the plan print straight) previews its template over the rows the print procedure wrote,
    ' the document's number above the line of its item; IM78 prints the identity code's label on the template SS's setup names.
    <Theory>
    <InlineData("II", "II")> <InlineData("IE", "IE")> <InlineData("IE", "InvIT")> <InlineData("IA", "IA")> <InlineData("IT", "IT")>
    <InlineData("IX", "IX")> <InlineData("IN", "IN")> <InlineData("IS", "IS")> <InlineData("IR", "IR")> <InlineData("IST", "IST")>
    <InlineData("ID", "ID")> <InlineData("IU", "IU")> <InlineData("IP", "IP")> <InlineData("IM78", "SSB")>
    Public Sub Document_PrintPreviewsItsNumberAboveItsLines(code As String, layout As String)
        Clear()
        Stock("II", S1, 10D, 1000D, Today)
        ' An issue is made for every code, since ID and IU confirm it. number is the text that
        ' must show above the lines in the print.
        Dim doc = CStr(Stock("IE", S1, 4D, 400D, Today).ListPosition()("MRowID")), number = "T9MDOC"
        Select Case code
            ' II prints a receipt of its own instead of the one Stock made first.
            Case "II" : doc = CStr(Stock("II", S1, 3D, 300D, Today).ListPosition()("MRowID"))
            ' Transfers of 2 from S1 to S2, printed under their own TransID.
            Case "IT", "IX", "IN" : doc = CStr(Move(code, S1, S2, 2D).ListPosition()("MRowID"))
            Case "IA"
                Dim adj As New IM_clsAlter With {.Trans = New JS_clsTrans With {.TransID = "IA"}, .iSave = 2, .SessionID = JS_Funs.JS_NewID}
                adj.ListLoad(" WHERE (1=0)") : adj.ListAdd() : adj.ItemLoad(True)
                ' True puts the line on the adjustment's in side, here into S2.
                Dim line = adj.ItemNew(True)
                line("ItemID") = Item : line("StoreID") = S2 : line("IvmAcctID") = Acct : line("QtyUM1") = 3D
                Assert.True(adj.ItemSave() AndAlso adj.ListSave())
                doc = CStr(adj.ListPosition()("MRowID"))
            Case "IS", "IR"
                Dim rs As New IM_clsRequire With {.Trans = New JS_clsTrans With {.TransID = code}, .iSave = 2, .SessionID = JS_Funs.JS_NewID}
                rs.ListLoad(" WHERE (1=0)") : rs.ListAdd() : rs.ItemLoad(True)
                Dim line = rs.ItemNew()
                line("ItemID") = Item : line("StoreID") = S1 : line("QtyUM1") = 6D
                Assert.True(rs.ItemSave() AndAlso rs.ListSave())
                doc = CStr(rs.ListPosition()("MRowID"))
            Case "IST"
                doc = CStr(Record(7D).ListPosition()("MRowID"))
            Case "ID", "IU"
                Exec("DELETE FROM IM_tblConfirmItem WHERE MRowID = 'T9MCF'") : Exec("DELETE FROM IM_tblConfirm WHERE MRowID = 'T9MCF'")
                ' The confirmation carries number in its EntryID and points back to an IE voucher.
                Exec("INSERT INTO IM_tblConfirm (MRowID, EntryID, EntryDate, TransID, TransIV, StoreID, BranchID) VALUES ('T9MCF', '" & number & "', CURDATE(), '" & code & "', 'IE', '" & S1 & "', '" & JS_BranchID & "')")
                ' Its line points at the issue's header and line through IVmRowID and IVDRowID.
                Exec("INSERT INTO IM_tblConfirmItem (RowID, MRowID, IVmRowID, IVDRowID, StoreID, QtyUM1) SELECT 'T9MCF1', 'T9MCF', MRowID, RowID, StoreID, 4 FROM IM_tblEntryItem WHERE MRowID = '" & doc & "'")
                doc = "T9MCF"
            Case "IP"
                Exec("DELETE FROM IM_tblMaster WHERE MRowID = 'T9MIP'")
                Exec("INSERT INTO IM_tblMaster (MRowID, MasterID, MasterDate, BranchID, TransID) VALUES ('T9MIP', '" & number & "', CURDATE(), '" & JS_BranchID & "', 'IP')")
                Exec("INSERT INTO IM_tblMasterItem (RowID, MRowID, ItemID, StoreID, QtyUM1) VALUES ('T9MIP1', 'T9MIP', '" & Item & "', '" & S1 & "', 5)")
                doc = "T9MIP"
            Case "IM78"
                ' A label whose identity code is number, with the label template set for the
                ' logged-in user. The Finally below empties that template again.
                Exec("REPLACE INTO SS_tblIdentityList (IdentityID, ItemID, StoreID, QtyUM1) VALUES ('" & number & "', '" & Item & "', '" & S1 & "', 7)")
                Exec("INSERT INTO SS_tblSetup (UserID, LabelPrtID) VALUES ('" & JS_LoginID & "', 'FRIMSSB01') ON DUPLICATE KEY UPDATE LabelPrtID = 'FRIMSSB01'")
        End Select
        ' Writes number onto the document's shared header, so the print has a known number to
        ' show.
        Exec("UPDATE GA_tblEntry SET DocumentID = '" & number & "' WHERE MRowID = '" & doc & "'")
        ' The item lookup is reloaded so the screen knows the test item.
        Call New Welvotro.CL.CL_slkItemList().DataLoad()
        Dim screen = Session.Open(code)
        Try
            If code = "IM78" Then
                Session.Enter(screen, "txtIdentityID", number)
                GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Session.Find(Of Control)(screen, "txtIdentityID"), {New KeyEventArgs(Keys.Enter)})
                Session.Press(screen, "btnPrint")
            Else
                Dim list = Session.Find(Of GridView)(screen, "dgvList")
                ' The document is focused in the list; Single fails if it is listed more or fewer
                ' than once.
                list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "MRowID")) = doc)
                Dim timer As New Timer With {.Interval = 100}
                AddHandler timer.Tick, Sub()
                                           ' IM_prtVoucher is worked from the timer while the
                                           ' print press blocks.
                                           For Each f In Application.OpenForms.OfType(Of IM_prtVoucher).Where(Function(g) g.Modal).ToArray()
                                               timer.Stop()
                                               Session.Enter(f, "optReport", layout)
                                               ' The template is named FRIM, then the layout, then
                                               ' 01, for example FRIMIE01.
                                               Session.Enter(f, "cmbReportID", "FRIM" & layout & "01")
                                               Session.Press(f, "btnPrint")
                                               If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                                           Next
                                       End Sub
                timer.Start()
                Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnPrint")
                timer.Dispose()
            End If
        Finally
            ' LabelPrtID is emptied whatever happened, so the setting does not carry into later
            ' tests.
            Exec("UPDATE SS_tblSetup SET LabelPrtID = '' WHERE UserID = '" & JS_LoginID & "'")
        End Try
        ' The newest preview form, since earlier cases may have left previews open.
        Dim preview = Application.OpenForms.OfType(Of Welvotro.FR.FR_frmMaster).Last()
        ' The preview's ReportID must be the layout that was chosen.
        Assert.Equal(layout, preview.ParaFR.ReportID)
        Dim lines = Session.Printed(preview)
        Assert.Contains(lines, Function(l) l.Contains(number))
        Assert.Contains(lines, Function(l) l.Split(" "c).Contains(Item))
    End Sub

    ' IE's BOM picker lists the approved internal receipts of its object and brings in, for the lines ticked, the materials of their
    ' product by the version of its norm: 5 received at 2 a piece with 10% loss give 11.
    <Fact>
    Public Sub BomPicker_OfAnIssue_BringsInTheMaterialsOfTheReceivedProductByItsNorm()
        Clear()
        ' The material that the norm consumes.
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID1, Factor1, iItem) VALUES ('T9IMM', 'Nguyên liệu thử', 'KG', 1, 1)")
        Exec("DELETE FROM MM_tblNormM WHERE MRowID = 'T9MN'") : Exec("DELETE FROM MM_tblNorm WHERE MRowID = 'T9MN'")
        ' The norm for Item, version T9V, marked through iApp.
        Exec("INSERT INTO MM_tblNorm (MRowID, FItemID, VerID, iApp) VALUES ('T9MN', '" & Item & "', 'T9V', 3)")
        ' 2 of the material per piece of product, with a loss percent of 10.
        Exec("INSERT INTO MM_tblNormM (RowID, MRowID, MItemID, QtyUM1, LossPer) VALUES ('T9MN1', 'T9MN', 'T9IMM', 2, 10)")
        ' A receipt of 5 of the product, given the test object and an iApp on its header, which
        ' are what the BOM picker filters by.
        Exec("UPDATE GA_tblEntry SET ObjectID = 'T9MO', iApp = 3 WHERE MRowID = '" & CStr(Stock("II", S1, 5D, 500D, Today).ListPosition()("MRowID")) & "'")
        Dim screen = Session.Open("IE")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", "T9MO")
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        ' The tab's first header button is raised, as in the stock button test, before btnBOM is
        ' pressed.
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
        Pick(screen, "btnBOM")
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        Assert.Equal({"T9IMM 11"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) lines.GetRowCellValue(i, "ItemID") & " " & CDec(lines.GetRowCellValue(i, "QtyUM1")).ToString("0.##")))
    End Sub

    ' IR's purchase-order picker lists the approved open orders of its object and brings in the lines ticked of those chosen.
    <Fact>
    Public Sub PurchaseOrderPicker_OfAReceiptRequisition_BringsInTheLinesOfTheTickedOrders()
        Clear()
        ' A purchase order of the test object in the current branch, whose line below asks for 4
        ' in S1.
        Exec("INSERT INTO PM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID) VALUES ('T9MPO', 'T9MPO', CURDATE(), 'T9MO', '" & JS_BranchID & "', 'PO')")
        Exec("INSERT INTO PM_tblOrderItem (RowID, MRowID, ItemID, StoreID, QtyUM1) VALUES ('T9MPO1', 'T9MPO', '" & Item & "', '" & S1 & "', 4)")
        Dim screen = Session.Open("IR")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", "T9MO")
        Session.Enter(screen, "slkAssignTo", JS_LoginID)
        ' cmbTransRQ chooses the source document type, PO in this case.
        Session.Enter(screen, "cmbTransRQ", "PO")
        Pick(screen, "txtPOID", "T9MPO")
        ' The order's number lands in the order box.
        Assert.Equal("T9MPO", Session.Find(Of Control)(screen, "txtPOID").Text)
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        Assert.Equal({Item & " 4"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) lines.GetRowCellValue(i, "ItemID") & " " & CDec(lines.GetRowCellValue(i, "QtyUM1")).ToString("0.##")))
    End Sub

    ' IS's sales-order picker brings in the lines ticked of the orders chosen.
    <Fact>
    Public Sub SalesOrderPicker_OfAnIssueRequisition_BringsInTheLinesOfTheTickedOrders()
        Clear()
        ' A sales order of the test object, whose line below asks for 5 in S1.
        Exec("INSERT INTO SM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID) VALUES ('T9MSO', 'T9MSO', CURDATE(), 'T9MO', '" & JS_BranchID & "', 'SO')")
        Exec("INSERT INTO SM_tblOrderItem (RowID, MRowID, ItemID, StoreID, QtyUM1) VALUES ('T9MSO1', 'T9MSO', '" & Item & "', '" & S1 & "', 5)")
        Dim screen = Session.Open("IS")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", "T9MO")
        Session.Enter(screen, "slkAssignTo", JS_LoginID)
        Session.Enter(screen, "cmbTransRQ", "SO")
        Pick(screen, "txtSOID", "T9MSO")
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        Assert.Equal({Item & " 5"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) lines.GetRowCellValue(i, "ItemID") & " " & CDec(lines.GetRowCellValue(i, "QtyUM1")).ToString("0.##")))
    End Sub

    ' The outside-processing picker (a requisition of type IT) brings in the lines ticked of the purchase orders chosen, each with its order.
    <Fact>
    Public Sub OutsideProcessingPicker_OfARequisition_BringsInThePurchaseOrderLinesWithTheirOrder()
        Clear()
        Exec("INSERT INTO PM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID) VALUES ('T9MPO', 'T9MPO', CURDATE(), 'T9MO', '" & JS_BranchID & "', 'PO')")
        Exec("INSERT INTO PM_tblOrderItem (RowID, MRowID, ItemID, StoreID, QtyUM1) VALUES ('T9MPO1', 'T9MPO', '" & Item & "', '" & S1 & "', 4)")
        Dim screen = Session.Open("IS")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", "T9MO")
        Session.Enter(screen, "slkAssignTo", JS_LoginID)
        Session.Enter(screen, "cmbTransRQ", "PO")
        ' The requisition's voucher type is set to IT before the tab's header button and btnOSS
        ' are used.
        Session.Enter(screen, "slkTransIV", "IT")
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabDetail")
        tabs.GetType().GetMethod("RaiseHeaderButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {tabs.CustomHeaderButtons(0)})
        Pick(screen, "btnOSS", "T9MPO")
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        ' POMRowID keeps the order each line came from.
        Assert.Equal({Item & " 4 T9MPO"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) lines.GetRowCellValue(i, "ItemID") & " " & CDec(lines.GetRowCellValue(i, "QtyUM1")).ToString("0.##") & " " & CStr(lines.GetDataRow(i)("POMRowID"))))
    End Sub

    ' IS's production-order picker (materials to issue, TransIV ME) lists the material lines of the orders chosen and brings in those ticked.
    <Fact>
    Public Sub ProductionOrderPicker_OfAnIssueRequisition_BringsInTheMaterialsOfTheOrder()
        Clear()
        Exec("DELETE FROM MM_tblOrderM WHERE MRowID = 'T9MMO'") : Exec("DELETE FROM MM_tblOrder WHERE MRowID = 'T9MMO'")
        Exec("INSERT INTO MM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID) VALUES ('T9MMO', 'T9MMO', CURDATE(), 'T9MO', '" & JS_BranchID & "', 'MO')")
        ' A material line of 7 of the item in S1 on the production order.
        Exec("INSERT INTO MM_tblOrderM (RowID, MRowID, MItemID, StoreID, QtyUM1, QtyUM2) VALUES ('T9MMO1', 'T9MMO', '" & Item & "', '" & S1 & "', 7, 7)")
        Dim screen = Session.Open("IS")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", "T9MO")
        Session.Enter(screen, "slkAssignTo", JS_LoginID)
        Session.Enter(screen, "cmbTransRQ", "MO")
        Session.Enter(screen, "slkTransIV", "ME")
        ' Button 1 of the order box opens this picker; button 0 opens the dialog that the next
        ' test works.
        Pick(screen, "txtMOID", "T9MMO", 1)
        Assert.Equal("T9MMO", Session.Find(Of Control)(screen, "txtMOID").Text)
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        Assert.Equal({Item & " 7 T9MMO"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) lines.GetRowCellValue(i, "ItemID") & " " & CDec(lines.GetRowCellValue(i, "QtyUM1")).ToString("0.##") & " " & CStr(lines.GetDataRow(i)("MOMRowID"))))
    End Sub

    ' IS's production-order dialog (the order box's first button, "Dự trù theo" MO) lists the object's open order, its product and,
    ' for the share of it ticked, the product's materials; the material ticked comes in as IS's line of the order.
    <Fact>
    Public Sub ProductionOrderDialog_OfAnIssueRequisition_BringsInTheMaterialsForTheShareOfTheProductPicked()
        Clear()
        Exec("INSERT INTO MM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID) VALUES ('T9MMC', 'T9MMC', CURDATE(), 'T9MO', '" & JS_BranchID & "', 'MO')")
        ' The product is Item2, with 10 of it on the order.
        Exec("INSERT INTO MM_tblOrderF (RowID, MRowID, FItemID, QtyUM1) VALUES ('T9MMCF', 'T9MMC', '" & Item2 & "', 10)")
        ' 20 of the item as the product's material, with ViewF3ID holding the product's code.
        Exec("INSERT INTO MM_tblOrderM (RowID, MRowID, MItemID, QtyUM1, ViewF3ID) VALUES ('T9MMCM', 'T9MMC', '" & Item & "', 20, '" & Item2 & "||')")
        Dim screen = Session.Open("IS")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", "T9MO")
        Session.Enter(screen, "slkAssignTo", JS_LoginID)
        Session.Enter(screen, "cmbTransRQ", "MO")
        Session.Enter(screen, "slkTransIV", "ME")
        Dim box = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(screen, "txtMOID")
        OnDialog(Of IM_frmRequireCMO)(Sub(f)
                                          Dim orders = Session.Find(Of GridView)(f, "dgvList")
                                          Assert.Equal({"T9MMC"}, Enumerable.Range(0, orders.RowCount).Select(Function(i) CStr(orders.GetRowCellValue(i, "DocumentID"))))
                                          orders.SelectRow(0)
                                          Session.Press(f, "btnGrid")
                                          Dim products = Session.Find(Of JS_GridBand)(f, "dgbProduct")
                                          products.CheckSelection.SelectRow(0, True)
                                          ' 5 of the product's 10 are picked.
                                          products.SetRowCellValue(0, "QtyUM1", 5D)
                                          Session.Press(f, "btnGrid")
                                          Session.Find(Of JS_GridBand)(f, "dgbMaterial").CheckSelection.SelectRow(0, True)
                                          Session.Press(f, "btnPivot")
                                      End Sub, Sub() box.PerformClick(box.Properties.Buttons(0)))
        Assert.Equal("T9MMC", box.Text)
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        ' The material for the share picked is 20 × 5 / 10 = 10, and it keeps its order.
        Assert.Equal({Item & " 10 T9MMC"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) lines.GetRowCellValue(i, "ItemID") & " " & CDec(lines.GetRowCellValue(i, "QtyUM1")).ToString("0.##") & " " & CStr(lines.GetDataRow(i)("MOMRowID"))))
    End Sub

    ' II typed on its screen: each line gets its second unit's quantity, and the empty line the grid keeps after them is not saved.
    <Fact>
    Public Sub Receipt_TypedOnItsScreen_SavesOnlyItsItemLinesWithTheirSecondUnit()
        Clear()
        ' A receipt mode that offsets the test account.
        Exec("INSERT IGNORE INTO CL_tblItemIEMode (IEModeID, IEModeName1, iIEMode, TransID, OffAcctID) VALUES ('T9MII', 'Nhập thử', 1, 'II', '" & Acct & "')")
        Dim docs = "SELECT MRowID FROM GA_tblEntry WHERE Memo1 = 'Nhập hai dòng thử'"
        Dim screen = Session.Open("II")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkIEmodeID", "T9MII")
        Session.Enter(screen, "slkObjectID", "T9MO")
        Session.Enter(screen, "txtMemo1", "Nhập hai dòng thử")
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        ' The grid is clicked through its non-public OnClick before typing, as a user would click
        ' it.
        GetType(DevExpress.XtraGrid.Views.Base.BaseView).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lines, {EventArgs.Empty})
        ' Two lines of Item2 into S2: 12 at 240000 and 7 at 150000. Each row is focused first, as
        ' the user would focus it.
        For Each line In {(0, 12D, 240000D), (1, 7D, 150000D)}
            lines.FocusedRowHandle = line.Item1
            For Each cell In {("ItemID", CObj(Item2)), ("StoreID", S2), ("IvmAcctID", Acct), ("QtyUM1", line.Item2), ("CostUM1", line.Item3)}
                lines.SetRowCellValue(line.Item1, cell.Item1, cell.Item2)
            Next
        Next
        ' The two typed lines plus the empty line the grid keeps after them.
        Assert.Equal(3, lines.RowCount)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        ' Item2's factor of 1 makes QtyUM2 equal to QtyUM1. CostAmt is quantity times unit cost:
        ' 12 × 240000 = 2880000 and 7 × 150000 = 1050000, in line order.
        Assert.Equal({"12 12 2880000", "7 7 1050000"}, Rows("SELECT CONCAT(CAST(QtyUM1 AS SIGNED), ' ', CAST(QtyUM2 AS SIGNED), ' ', CAST(CostAmt AS SIGNED)) " &
                                                             "FROM IM_tblEntryItem WHERE MRowID IN (" & docs & ") ORDER BY iRow"))
    End Sub

    ' The count's adjustment (IE/II's picker IM_frmInsideIST): by each identity code counted (1), by each item counted as a whole (2), or
    ' every item the store holds (9), where one not counted comes to 0.
    <Fact>
    Public Sub CountAdjustment_OptionsAdjustByIdentityCodeByItemOrEveryItemOfTheStore()
        Clear()
        ' Three receipts into S2 yesterday at 100 each: 6 under T9MID1, 4 under T9MID2, and 3 with
        ' no identity code.
        For Each held In {("T9MID1", 6D), ("T9MID2", 4D), ("", 3D)}
            Dim doc = CStr(Stock("II", S2, held.Item2, held.Item2 * 100, Today.AddDays(-1)).ListPosition()("MRowID"))
            ' The third receipt's line is moved to Item2 with an empty identity code.
            Exec("UPDATE IM_tblEntryItem SET IdentityID = '" & held.Item1 & "'" & If(held.Item1 = "", ", ItemID = '" & Item2 & "'", "") & " WHERE MRowID = '" & doc & "'")
        Next
        Dim rec As New IM_clsRecord With {.iSave = 2, .SessionID = JS_Funs.JS_NewID}
        rec.ListLoad(" WHERE (1=0)")
        rec.ListAdd()("StoreID") = S2
        rec.ItemLoad(True)
        ' Both codes are counted at 5, which is 10 of the item in all; Item2 is not counted.
        For Each counted In {"T9MID1", "T9MID2"}
            Dim line = rec.ItemNew()
            line("ItemID") = Item : line("StoreID") = S2 : line("IdentityID") = counted : line("QtyUM1") = 5D
        Next
        Assert.True(rec.ItemSave() AndAlso rec.ListSave())
        ' The rows are sorted so the procedure's own row order does not matter.
        Dim adjust = Function(iAdj As Integer) Report("IM_spInsideItem_IST", {"ItemID", "IdentityID", "QtyUM1", "CostAmt", "IsInput"}, S2, Today, 0, iAdj, False, "T9M").OrderBy(Function(l) l)
        ' By code, T9MID1 goes from 6 to 5, an issue of 1, and T9MID2 from 4 to 5, a receipt of 1,
        ' each valued at 100.
        Assert.Equal({Item & " T9MID1 1 100 0", Item & " T9MID2 1 100 1"}, adjust(1))
        ' By item, 6 + 4 = 10 held against 5 + 5 = 10 counted, so there is nothing to adjust.
        Assert.Empty(adjust(2))
        ' Every item of the store: Item2's 3, not counted, comes down to 0 as an issue valued at
        ' 300. Its empty identity column leaves the double space.
        Assert.Equal({Item2 & "  3 300 0"}, adjust(9))
    End Sub

    ' An issue numbered through the document numbering (as MM's clearing numbers its IE): the next one gets the number after it.
    <Fact>
    Public Sub IssueNumbering_GivesASecondIssueTheNextNumber()
        Clear()
        Dim number = Function()
                         ' Asks the numbering for the next IE number for today in the current
                         ' branch.
                         Dim auto As New Welvotro.AP.AD_clsTransAuto With {.TransID = "IE", .EntryDate = Today, .iData = 1, .BranchID = JS_BranchID, .BankAcnoID = "", .ObjectID = ""}
                         auto.GetNextID()
                         Return auto.NextID
                     End Function
        Dim first = number()
        Stock("II", S1, 10D, 1000D, Today)
        ' The first number is given to a saved issue, so the next request has to move past it.
        Exec("UPDATE GA_tblEntry SET DocumentID = '" & first & "' WHERE MRowID = '" & CStr(Stock("IE", S1, 1D, 100D, Today).ListPosition()("MRowID")) & "'")
        ' Length of the number before its trailing digits, for example 2 for AB0099.
        Dim fixedPart = first.Length - first.Reverse().TakeWhile(Function(c) Char.IsDigit(c)).Count()
        ' The digits plus one, padded with zeros to their old width, so AB0099 becomes AB0100.
        Assert.Equal(first.Substring(0, fixedPart) & (CLng(first.Substring(fixedPart)) + 1).ToString(New String("0"c, first.Length - fixedPart)), number())
    End Sub

    ' IE's count picker (IM_frmInsideIST) brings in what the count found above the books as a line in, and the issue saves it so.
    <Fact>
    Public Sub CountPicker_OfAnIssue_SavesTheSurplusAsALineIn()
        Clear()
        ' An issue mode offsetting the test account, entered on the screen below.
        Exec("INSERT IGNORE INTO CL_tblItemIEMode (IEModeID, IEModeName1, iIEMode, TransID, OffAcctID) VALUES ('T9MIE', 'Xuất thử', 2, 'IE', '" & Acct & "')")
        Stock("II", S1, 10D, 1000D, Today.AddDays(-1))
        ' A count of 15 against the 10 held, which is 5 over the books.
        Record(15D)
        Dim screen = Session.Open("IE")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkIEmodeID", "T9MIE")
        Session.Enter(screen, "slkObjectID", "T9MO")
        Session.Enter(screen, "txtMemo1", "Kiểm kê thừa thử")
        ' Ctrl+U opens the tools, the count's button among them.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(Keys.Control Or Keys.U)})
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f In Application.OpenForms.OfType(Of IM_frmInsideIST).Where(Function(g) g.Modal).ToArray()
                                       timer.Stop()
                                       Session.Enter(f, "cmbStoreID", S1)
                                       ' The picker's Print runs the count for S1 and hands its
                                       ' lines to the issue.
                                       Session.Press(Session.Find(Of Control)(f, "JS_PrintBar1"), "btnPrint")
                                   Next
                               End Sub
        timer.Start()
        Session.Press(screen, "btnIST")
        timer.Dispose()
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        ' 10 held plus the surplus of 5 gives 15.
        Assert.Equal(15D, Bal(S1))
    End Sub

    ' IST's save refuses a number that another count already has.
    <Fact>
    Public Sub Count_EnteredOnItsScreen_RefusesTheNumberOfAnotherCount()
        Clear()
        ' A count already stored under the number T9MKK.
        Record(7D, "T9MKK")
        Call New Welvotro.CL.CL_slkItemList().DataLoad()
        Dim screen = Session.Open("IST")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbStoreID", S1)
        Session.Enter(screen, "txtMemo1", "Kiểm kê trùng số")
        Session.Enter(screen, "txtDocumentID", "T9MKK")
        ' The line grid is clicked, leaving the new count without any item typed.
        GetType(DevExpress.XtraGrid.Views.Base.BaseView).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Session.Find(Of GridView)(screen, "dgvItem"), {EventArgs.Empty})
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        ' The save is refused, so the screen is still editing.
        Assert.Equal(2, CType(screen, JS_Form).iStatus)
        ' Only the first count holds the number.
        Assert.Single(Rows("SELECT MRowID FROM GA_tblEntry WHERE TransID = 'IST' AND DocumentID = 'T9MKK'"))
    End Sub

    ' IS numbered by hand (ADT's auto numbering off) refuses the number of another IS.
    <Fact>
    Public Sub Requisition_NumberedByHand_RefusesTheNumberOfAnotherRequisition()
        Clear()
        Exec("INSERT IGNORE INTO CL_tblItemIEMode (IEModeID, IEModeName1, iIEMode, TransID) VALUES ('T9MIS', 'Xuất theo yêu cầu thử', 2, 'IE')")
        ' IsAuto 0 turns automatic numbering off for IS. The Finally deletes the row again so
        ' other tests keep automatic numbering.
        Exec("REPLACE INTO AD_tblTransSetup (TransID, IsAuto) VALUES ('IS', 0)")
        Dim screen As Form = Nothing
        Try
            ' Two requisitions typed with the same number; the second one must be refused.
            For Each memo In {"Yêu cầu số tay", "Yêu cầu trùng số"}
                screen = Session.Open("IS")
                Session.Press(screen, "btnAdd")
                Session.Enter(screen, "txtDocumentID", "T9MYC")
                Session.Enter(screen, "slkObjectID", "T9MO")
                Session.Enter(screen, "slkAssignTo", JS_LoginID)
                Session.Enter(screen, "slkTransIV", "IE")
                Session.Enter(screen, "slkIEmodeID", "T9MIS")
                Session.Enter(screen, "txtMemo1", memo)
                Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
                GetType(DevExpress.XtraGrid.Views.Base.BaseView).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lines, {EventArgs.Empty})
                lines.SetRowCellValue(0, "ItemID", Item)
                lines.SetRowCellValue(0, "StoreID", S1)
                lines.SetRowCellValue(0, "QtyUM1", 4D)
                Using Session.Answer(DialogResult.Cancel)
                    Session.Press(screen, "btnSave")
                End Using
            Next
        Finally
            Exec("DELETE FROM AD_tblTransSetup WHERE TransID = 'IS'")
        End Try
        ' The refusal shows as the error on the number box, on the screen last opened.
        Assert.Equal("Số chứng từ bị trùng.", JS_ErrorPro.GetError(Session.Find(Of Control)(screen, "txtDocumentID")))
        Assert.Single(Rows("SELECT MRowID FROM GA_tblEntry WHERE TransID = 'IS' AND DocumentID = 'T9MYC'"))
    End Sub

    ' IS's equipment-order picker (source EO) brings in the part lines of the orders chosen, each with its order, and IS saves them.
    <Fact>
    Public Sub EquipmentOrderPicker_OfAnIssueRequisition_BringsInThePartsOfTheOrder()
        Clear()
        Exec("INSERT IGNORE INTO CL_tblItemIEMode (IEModeID, IEModeName1, iIEMode, TransID) VALUES ('T9MIS', 'Xuất theo yêu cầu thử', 2, 'IE')")
        Exec("DELETE FROM EM_tblDocItem WHERE MRowID = 'T9MEO'") : Exec("DELETE FROM EM_tblOrder WHERE MRowID = 'T9MEO'")
        ' An equipment order for the test object as its department, in the current branch.
        Exec("INSERT INTO EM_tblOrder (MRowID, OrderID, OrderDate, DepartID, BranchID, TransID) VALUES ('T9MEO', 'T9MEO', CURDATE(), 'T9MO', '" & JS_BranchID & "', 'EO')")
        ' A part line of 2, with kind EO.
        Exec("INSERT INTO EM_tblDocItem (Kind, MRowID, ItemID, QtyUM1) VALUES ('EO', 'T9MEO', '" & Item & "', 2)")
        Dim screen = Session.Open("IS")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", "T9MO")
        Session.Enter(screen, "slkAssignTo", JS_LoginID)
        Session.Enter(screen, "cmbTransRQ", "EO")
        Session.Enter(screen, "slkIEmodeID", "T9MIS")
        Session.Enter(screen, "txtMemo1", "Vật tư cho lệnh bảo trì")
        Pick(screen, "txtEOID", "T9MEO")
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        Assert.Equal({Item & " 2 T9MEO"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) lines.GetRowCellValue(i, "ItemID") & " " & CDec(lines.GetRowCellValue(i, "QtyUM1")).ToString("0.##") & " " & CStr(lines.GetDataRow(i)("EOMRowID"))))
        ' The store is typed after the pick, before saving.
        lines.SetRowCellValue(0, "StoreID", S1)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        ' The saved line keeps its order and its 2.
        Assert.Equal({"T9MEO 2"}, Rows("SELECT CONCAT(EOMRowID, ' ', CAST(QtyUM1 AS SIGNED)) FROM IM_tblRequireItem WHERE ItemID = '" & Item & "'"))
    End Sub

    ' IS with a truck: the truck brings in its owner, and the requisition saved reopens with its truck and its lines.
    <Fact>
    Public Sub Requisition_WithATruck_ShowsItsOwnerAndReopensWithItsLines()
        Clear()
        Exec("INSERT IGNORE INTO CL_tblItemIEMode (IEModeID, IEModeName1, iIEMode, TransID) VALUES ('T9MIS', 'Xuất theo yêu cầu thử', 2, 'IE')")
        ' REPLACE keeps a rerun from failing on the truck's key. The truck's owner is the test
        ' object.
        Exec("REPLACE INTO CL_tblTruckList (TruckID, TruckName1, ObjectID, Driver) VALUES ('T9MTR', 'Xe thử', 'T9MO', 'Tài xế thử')")
        Dim screen = Session.Open("IS")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "slkObjectID", "T9MO")
        Session.Enter(screen, "slkAssignTo", JS_LoginID)
        Session.Enter(screen, "slkTransIV", "IE")
        Session.Enter(screen, "slkIEmodeID", "T9MIS")
        Session.Enter(screen, "txtMemo1", "Yêu cầu có xe thử")
        Session.Enter(screen, "slkDevTruckID", "T9MTR")
        ' The owner box shows the object's name, taken from the truck.
        Assert.Equal("Đối tượng thử", Session.Find(Of Control)(screen, "txtTruckOwner").Text)
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        GetType(DevExpress.XtraGrid.Views.Base.BaseView).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lines, {EventArgs.Empty})
        lines.SetRowCellValue(0, "ItemID", Item)
        lines.SetRowCellValue(0, "StoreID", S1)
        lines.SetRowCellValue(0, "QtyUM1", 4D)
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        screen = Session.Open("IS")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        ' The saved requisition is focused by its memo.
        list.FocusedRowHandle = Array.IndexOf(Listed(screen, "Memo1"), "Yêu cầu có xe thử")
        ' The document page shows the focused requisition's truck and lines.
        Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList").SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageDoc")
        lines = Session.Find(Of GridView)(screen, "dgvItem")
        Assert.Equal({"T9MTR", Item & " 4"}, {Session.Find(Of Control)(screen, "slkDevTruckID").Text, lines.GetRowCellValue(0, "ItemID") & " " & CDec(lines.GetRowCellValue(0, "QtyUM1")).ToString("0.##")})
    End Sub

    ' An approved IS of which a delivery note (SI) took 4 of 10: a user who is no administrator can't withdraw its approval, an
    ' administrator still can.
    <Fact>
    Public Sub Requisition_TakenByADeliveryKeepsItsApprovalFromANonAdministrator()
        Clear()
        ' Headers of an approved IS and of a delivery (SI) taken from it, inserted directly.
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, BranchID, TransID, iApp, CreatorID) VALUES ('T9MIS', 'T9MIS-1', CURDATE(), '" & JS_BranchID & "', 'IS', 3, '" & JS_LoginID & "'), " &
             "('T9MSI', 'T9MSI-1', CURDATE(), '" & JS_BranchID & "', 'SI', 3, '" & JS_LoginID & "')")
        Exec("INSERT INTO IM_tblRequire (MRowID, TransIV, DevDate, DevDate1, DevDate2, ContDate, DeclDate) VALUES ('T9MIS', 'IE', CURDATE(), NOW(), NOW(), CURDATE(), CURDATE())")
        Exec("INSERT INTO IM_tblRequireItem (RowID, MRowID, ItemID, StoreID, QtyUM1) VALUES ('T9MISL', 'T9MIS', '" & Item & "', '" & S1 & "', 10)")
        ' The SI's line takes 4 of the IS line's 10 through IRSRowID.
        Exec("INSERT INTO IM_tblEntryItem (RowID, MRowID, IRSRowID, ItemID, StoreID, QtyUM1) VALUES ('T9MSIL', 'T9MSI', 'T9MISL', '" & Item & "', '" & S1 & "', 4)")
        ' The logged-in user approves IS at level 1.
        Exec("REPLACE INTO AD_tblApproval (MRowID, BranchID, TransID, UserID, iLevel) VALUES ('T9MISA', '" & JS_BranchID & "', 'IS', '" & JS_LoginID & "', 1)")
        Exec("DELETE FROM AP_tblApprovedLog WHERE MRowID = 'T9MIS'")
        ' An approval log row for the IS.
        Exec("INSERT INTO AP_tblApprovedLog (TransID, MRowID, BranchID, iApp, CreatorID) VALUES ('IS', 'T9MIS', '" & JS_BranchID & "', 1, '" & JS_LoginID & "')")
        Dim screen = Session.Open("IS")
        Session.Find(Of GridView)(screen, "dgvList").FocusedRowHandle = Array.IndexOf(Listed(screen, "DocumentID"), "T9MIS-1")
        Dim group = Session.Find(Of DevExpress.XtraEditors.GroupControl)(screen, "grbList")
        ' The list group's header button tagged Status is clicked before the approval button is
        ' pressed.
        group.PerformCustomButtonClick(group.CustomHeaderButtons.Cast(Of DevExpress.XtraEditors.ButtonPanel.IBaseButton).First(Function(b) "Status".Equals(b.Properties.Tag)))
        Dim bar = Session.Find(Of Welvotro.AP.AP_EntryBar)(screen.MdiParent, "AP_EntryBar")
        ' JS_IsAdmin is saved so the Finally can put it back.
        Dim admin = JS_IsAdmin, withdraw As New List(Of Boolean)
        Try
            For Each isAdmin In {False, True}
                JS_IsAdmin = isAdmin
                ' Item 2 of optApp is the withdraw choice; its Enabled is recorded once as a
                ' non-administrator and once as an administrator.
                OnDialog(Of Welvotro.AP.AP_frmApproval)(Sub(f) withdraw.Add(Session.Find(Of Welvotro.Libs.JS_RadioGroup)(f, "optApp").Properties.Items(2).Enabled),
                                                        Sub() Session.Press(bar, "btnApproval"))
            Next
        Finally
            JS_IsAdmin = admin
        End Try
        Assert.Equal({False, True}, withdraw)
    End Sub

    ' IU's picker lists the lines of the receipts (II) of its branch and store left to confirm, and IU confirms the line ticked.
    <Fact>
    Public Sub ReceiptConfirmation_ItsPickerBringsTheReceiptLinesAndSaves()
        Clear()
        Exec("UPDATE CL_tblStoreList SET IsConfirm = 1 WHERE StoreID = '" & S1 & "'")
        ' A receipt of 10 into the confirming store S1.
        Dim receipt = CStr(Stock("II", S1, 10D, 1000D, Today).ListPosition()("MRowID"))
        Dim screen = Session.Open("IU")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "cmbTransIV", "II")
        Session.Enter(screen, "cmbStoreID", S1)
        Session.Enter(screen, "slkObjectID", "T9MO")
        Session.Enter(screen, "txtMemo1", "Xác nhận nhập thử")
        Session.Enter(screen, "txtEntryID", "T9MU" & Now.Ticks Mod 100000)
        Pick(screen, "txtIVID")
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        ' All 10 of the receipt are confirmed on one line.
        Assert.Equal({"10"}, Rows("SELECT CAST(QtyUM1 AS SIGNED) FROM IM_tblConfirmItem WHERE IVmRowID = '" & receipt & "'"))
    End Sub

    ' IMZE revalues the stock to the cost of the latest cost sheet: its issue takes the difference so the store holds the new value.
    <Fact>
    Public Sub Revaluation_RunOnItsScreen_BringsTheStockToTheCostSheetsValue()
        Clear()
        ' A cost sheet for this month's period in the current branch, replacing one left by an
        ' earlier run.
        Exec("REPLACE INTO IM_tblEvalute (MRowID, PeriodID, BranchID) VALUES ('T9MEV', DATE_FORMAT(CURDATE(), '%Y/%m'), '" & JS_BranchID & "')")
        ' 120 per unit of the item.
        Exec("INSERT INTO IM_tblEvaluteItem (MRowID, ItemID, CostUM1) VALUES ('T9MEV', '" & Item & "', 120)")
        Stock("II", S1, 10D, 1000D, Today)
        IssueRun("IMZE")
        ' 10 at 120 is 1200, so the issue took the difference from 1000.
        Assert.Equal({"1200"}, Rows(Value(S1)))
    End Sub

    ' IMZB brings the store's quantities to 0 and, with its box "no change of value" on, as it opens, leaves the value.
    <Fact>
    Public Sub ClearingRemainders_SavedOnItsScreen_BringsTheQuantityToZeroAndLeavesTheValue()
        Clear()
        ' 6 left, worth 1000 − 300 = 700.
        Stock("II", S1, 10D, 1000D, Today) : Stock("IE", S1, 4D, 300D, Today)
        IssueRun("IMZB")
        ' The quantity left is cleared to 0.
        Assert.Equal(0D, Bal(S1))
        ' The value of 700 stays on the store.
        Assert.Equal({"700"}, Rows(Value(S1)))
    End Sub

    ' IM86 counts what was issued for use: ME's 6 to an order and an issue of 3 typed to 621T9M, not a purchase with an offsetting
    ' account, IMZA's clearing of what the store had left nor MOC's clearing of what the order held; the account typed keeps its lines.
    <Fact>
    Public Sub UsageOfMaterials_CountsTheIssuesForUseNotTheClearingsAndKeepsTheAccountTyped()
        Clear()
        ' REPLACE lets a rerun find the order as this test needs it.
        Exec("REPLACE INTO MM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID) VALUES ('T9MMO', 'T9MMO', CURDATE(), 'T9MO', '" & JS_BranchID & "', 'MO')")
        Stock("II", S1, 10D, 1000D, Today) : Stock("IE", S1, 3D, 300D, Today)
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1) VALUES ('621T9M', 'Chi phí nguyên liệu thử')")
        ' Lines in offset the test account and lines out offset 621T9M.
        Exec("UPDATE IM_tblEntryItem SET OffAcctID = IF(IsInput, '" & Acct & "', '621T9M') WHERE ItemID = '" & Item & "'")
        ' An ME of 6 out of S1, built with the transfer builder and then tied to the order.
        Exec("UPDATE IM_tblEntryItem SET MOMRowID = 'T9MMO' WHERE MRowID = '" & CStr(Move("ME", S1, "", 6D).ListPosition()("MRowID")) & "'")
        ' IMZA clears what S1 has left: 10 − 3 − 6 = 1.
        IssueRun("IMZA")
        Dim screen = Session.Open("MOC")
        Session.Enter(screen, "cmbIEModeID", "T9MIE")
        Session.Enter(screen, "txtMOID", "T9MMO")
        ' No answers the question that Add raises.
        Using Session.Answer(DialogResult.No)
            Session.Press(screen, "btnAdd")
        End Using
        ' The clearing's line is typed to 621T9M.
        Session.Find(Of GridView)(screen, "dgvDetail").SetRowCellValue(0, "OffAcctID", "621T9M")
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnSave")
        End Using
        screen = Session.Open("IM86")
        Session.Find(Of AP.AP_ucPrintListed)(screen, "AP_ItemListed1").Text = Item
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        ' With no account typed, the issue of 3 and ME's 6 show; with the test account typed, only
        ' the 6 shows.
        For Each c In {New With {.Acct = "", .Qty = {3, 6}}, New With {.Acct = Acct, .Qty = {6}}}
            Session.Find(Of AP.AP_ucPrintListed)(screen, "AP_OffAcctListed").Text = c.Acct
            Session.Press(screen, "btnGrid")
            Assert.Equal(c.Qty, Enumerable.Range(0, grid.RowCount).Select(Function(i) CInt(grid.GetRowCellValue(i, "QtyUM1"))))
        Next
    End Sub

    ' Runs work on the dialog of type T once open() shows it; a dialog still open afterwards is cancelled.
    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
        ' An exception thrown in the tick handler would not reach the test, so it is kept here and
        ' thrown once open returns.
        Dim failed As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' The first visible form of type T; ticks that come before it
                                   ' shows do nothing.
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                   End Try
                                   ' A modal dialog still open after work is cancelled so that
                                   ' open returns.
                                   If f.Visible AndAlso f.Modal AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                               End Sub
        timer.Start()
        open()
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    ' Opens the list of picker on screen, finds, ticks codes and saves, as the user picks several codes: the box then reads <Listed>.
    Private Shared Sub Choose(screen As Form, picker As String, ParamArray codes As String())
        ' The picker control holds its own ButtonEdit named txtID.
        Dim box = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(Session.Find(Of Control)(screen, picker), "txtID")
        OnDialog(Of AP.AP_frmPrintList)(Sub(f)
                                            ' Find runs the list's search so the codes are listed
                                            ' before they are ticked.
                                            Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                                            Dim list = Session.Find(Of JS_GridView)(f, "dgvList")
                                            For i = 0 To list.RowCount - 1
                                                If codes.Contains(CStr(list.GetRowCellValue(i, "PrintID"))) Then list.CheckSelection.SelectRow(i, True)
                                            Next
                                            Session.Press(f, "btnSave")
                                        End Sub, Sub() box.PerformClick(box.Properties.Buttons(0)))
        ' After a save with several codes, the box shows <Listed> instead of a code.
        Assert.Equal("<Listed>", box.Text)
    End Sub

    ' IM11 with two of three stores picked in its store box shows the item's stock in those two and not in the third.
    <Fact>
    Public Sub Trial_WithTwoOfThreeStoresPicked_ShowsThoseTwo()
        Clear()
        ' A third store, whose stock lines are deleted because Clear does not cover it.
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1) VALUES ('T9MK3', 'Kho ba')")
        Exec("DELETE FROM IM_tblEntryItem WHERE StoreID = 'T9MK3'")
        JS_dtStore = Nothing
        ' 1, 2 and 3 received into the three stores.
        Stock("II", S1, 1D, 100D, Today) : Stock("II", S2, 2D, 200D, Today) : Stock("II", "T9MK3", 3D, 300D, Today)
        Dim screen = Session.Open("IM11")
        Session.Find(Of AP.AP_ucPrintListed)(screen, "AP_ItemListed1").Text = Item
        ' chkIsStore is ticked before the store box is filled.
        Session.Enter(screen, "chkIsStore", True)
        Choose(screen, "AP_StoreListed1", S1, S2)
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        ' Only S1's 1 and S2's 2 show; T9MK3's 3 is left out.
        Assert.Equal({S1 & " 1", S2 & " 2"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) grid.GetRowCellValue(i, "StoreID") & " " & CInt(grid.GetRowCellValue(i, "DQtyUM1"))))
    End Sub

    ' IM86 with two accounts picked in its account box shows what was issued for use to each of them.
    <Fact>
    Public Sub UsageOfMaterials_WithTwoAccountsPicked_ShowsBothAccountsLines()
        Clear()
        ' Two expense accounts, with the account cache dropped so the box lists them.
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, IsParent, IsProj) VALUES ('6212T9', 'Chi phí một', 0, 1), ('6272T9', 'Chi phí hai', 0, 1)")
        JS_dtAcct = Nothing
        Stock("II", S1, 10D, 1000D, Today)
        For Each x In {New With {.Acct = "6212T9", .Qty = 2D}, New With {.Acct = "6272T9", .Qty = 3D}}
            ' Issues of 2 and 3, each moved onto its own account.
            Exec("UPDATE IM_tblEntryItem SET OffAcctID = '" & x.Acct & "' WHERE MRowID = '" & CStr(Stock("IE", S1, x.Qty, 0D, Today).ListPosition()("MRowID")) & "'")
        Next
        Dim screen = Session.Open("IM86")
        Session.Find(Of AP.AP_ucPrintListed)(screen, "AP_ItemListed1").Text = Item
        Choose(screen, "AP_OffAcctListed", "6212T9", "6272T9")
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        ' One row per account, holding its own issue's quantity.
        Assert.Equal({"6212T9 2", "6272T9 3"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) grid.GetRowCellValue(i, "OffAcctID") & " " & CInt(grid.GetRowCellValue(i, "QtyUM1"))))
    End Sub

    ' IM42 with one of two production orders typed in its order box shows the requisition's line of that order alone.
    <Fact>
    Public Sub RequisitionTrial_WithAnOrderTyped_ShowsThatOrdersLine()
        Clear()
        ' Two production orders, whose numbers end in -01 and -02.
        Exec("REPLACE INTO MM_tblOrder (MRowID, OrderID, OrderDate, TransID) VALUES ('T9MM1', 'T9MOA-01', CURDATE(), 'MO'), ('T9MM2', 'T9MOA-02', CURDATE(), 'MO')")
        Dim rs As New IM_clsRequire With {.Trans = New JS_clsTrans With {.TransID = "IS"}, .iSave = 2, .SessionID = JS_Funs.JS_NewID}
        rs.ListLoad(" WHERE (1=0)")
        rs.ListAdd()
        rs.ItemLoad(True)
        ' Lines of 2 and 3 on one requisition, each tied to its own order.
        For Each x In {New With {.MO = "T9MM1", .Qty = 2D}, New With {.MO = "T9MM2", .Qty = 3D}}
            Dim line = rs.ItemNew()
            line("ItemID") = Item : line("StoreID") = S1 : line("QtyUM1") = x.Qty : line("MOMRowID") = x.MO
        Next
        Assert.True(rs.ItemSave() AndAlso rs.ListSave())
        Dim screen = Session.Open("IM42")
        Session.Find(Of AP.AP_ucPrintListed)(screen, "AP_ItemListed1").Text = Item
        ' The order box takes the order number, not the MRowID.
        Session.Find(Of AP.AP_ucPrintListed)(screen, "AP_MOListed1").Text = "T9MOA-01"
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        ' Only T9MM1's line of 2 shows.
        Assert.Equal({2}, Enumerable.Range(0, grid.RowCount).Select(Function(i) CInt(grid.GetRowCellValue(i, "RQtyUM1"))))
    End Sub

    ' A double-click on an IM86 row opens the issue it comes from on that issue.
    <Fact>
    Public Sub UsageOfMaterials_DoubleClickOnARow_OpensItsIssue()
        Clear()
        Stock("II", S1, 10D, 1000D, Today)
        Dim issue = Stock("IE", S1, 4D, 400D, Today).ListPosition()
        ' The issue's line gets a project, as the IM86 print case also sets one.
        Exec("UPDATE IM_tblEntryItem SET ProjID = 'T9MPJ' WHERE MRowID = '" & CStr(issue("MRowID")) & "'")
        Dim screen = Session.Open("IM86")
        Session.Find(Of AP.AP_ucPrintListed)(screen, "AP_ItemListed1").Text = Item
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgbGrid")
        ' OnRowCellClick on row 0 with a click count of 2 is a left double-click on the quantity
        ' cell.
        GetType(GridView).GetMethod("OnRowCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
            Invoke(grid, {0, grid.Columns("QtyUM1"), MouseButtons.Left, 2, Point.Empty})
        ' The issue screen opens as the single IM_frmInside among the MDI children.
        Dim opened = Session.Find(Of GridView)(screen.MdiParent.MdiChildren.OfType(Of IM_frmInside).Single(), "dgvList")
        ' Its list holds only the issue the row came from.
        Assert.Equal({CStr(issue("DocumentID"))}, Enumerable.Range(0, opened.RowCount).Select(Function(i) CStr(opened.GetRowCellValue(i, "DocumentID"))))
    End Sub

    ' IMZ2 without its per-account box costs the item at one average across its two stock accounts, and its clean-up then finds no
    ' value left on the item's stock of 0 (each account alone holds what the other lacks).
    <Fact>
    Public Sub AverageCost_WithoutThePerAccountBox_GivesOneAverageAcrossTwoAccounts()
        Clear()
        ' A second stock account, and 632T9M with iAccount 7.
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('T9M156', 'Kho thử hai', 0), ('632T9M', 'Giá vốn thử', 7)")
        ' The clean-up runs only when each item group has its cost account (the screen's second page).
        Exec("INSERT IGNORE INTO IM_tblViewScale (ItemGrpID, CostAcctID) SELECT ItemGrpID, '632T9M' FROM CL_tblItemGrp")
        ' Receipts of 1 at 100 and 1 at 200, and two issues of 1 with no cost.
        Dim docs = {Stock("II", S1, 1D, 100D, Today), Stock("II", S1, 1D, 200D, Today), Stock("IE", S1, 1D, 0D, Today), Stock("IE", S1, 1D, 0D, Today)}
        For Each d In {docs(1), docs(3)}
            ' The second receipt and the second issue are moved onto T9M156.
            Exec("UPDATE IM_tblEntryItem SET IvmAcctID = 'T9M156' WHERE MRowID = '" & CStr(d.ListPosition()("MRowID")) & "'")
        Next
        ' A main form is shown if none is open, before the menu opens IMZ2.
        If Not Application.OpenForms.OfType(Of Welvotro.frmMain).Any() Then Call New Welvotro.frmMain().Show()
        Dim msg = ""
        OnDialog(Of IM_frmViewAvg2)(Sub(f)
                                        Session.Enter(f, "nudCount", 1)
                                        Session.Press(Session.Find(Of Control)(f, "JS_PrintBar1"), "btnPrint")
                                        msg = Session.Find(Of JS_PrintBar)(f, "JS_PrintBar1").Msg
                                    End Sub, Sub() AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = "IMZ2"}))
        Assert.StartsWith("Tính giá thành công", msg)
        ' One average of (100 + 200) / 2 = 150 goes onto both issues.
        Assert.Equal({"150", "150"}, Rows("SELECT CAST(i.CostAmt AS SIGNED) FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID WHERE i.ItemID = '" & Item & "' AND e.TransID = 'IE'"))
    End Sub

    ' IMZ2 on a set of several branches with CN02 picked in its branch box: the clean-up takes out the 100 left on CN02's stock of 0
    ' under CN02, the branch that was costed.
    <Fact>
    Public Sub AverageCost_CleansUpTheBranchPickedOnTheScreen()
        Clear()
        ' 632T9M with iAccount 7, plus a cost account for every item group.
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('632T9M', 'Giá vốn thử', 7)")
        Exec("INSERT IGNORE INTO IM_tblViewScale (ItemGrpID, CostAcctID) SELECT ItemGrpID, '632T9M' FROM CL_tblItemGrp")
        ' A receipt of 1 at 100 and an issue of 1 with no cost, both moved to branch CN02.
        For Each d In {Stock("II", S1, 1D, 100D, Today), Stock("IE", S1, 1D, 0D, Today)}
            Exec("UPDATE GA_tblEntry SET BranchID = 'CN02' WHERE MRowID = '" & CStr(d.ListPosition()("MRowID")) & "'")
        Next
        ' IsMultiBranch is saved here and put back in the Finally.
        Dim multi = AP.AP_Shared.SetupAD.IsMultiBranch
        AP.AP_Shared.SetupAD.IsMultiBranch = True
        Try
            If Not Application.OpenForms.OfType(Of Welvotro.frmMain).Any() Then Call New Welvotro.frmMain().Show()
            OnDialog(Of IM_frmViewAvg2)(Sub(f)
                                            Session.Find(Of AP.AP_ucBranch)(f, "AP_Branch1").Text = "CN02"
                                            Session.Press(Session.Find(Of Control)(f, "JS_PrintBar1"), "btnPrint")
                                        End Sub, Sub() AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = "IMZ2"}))
        Finally
            AP.AP_Shared.SetupAD.IsMultiBranch = multi
        End Try
        ' The clean-up line, found by SysID IMZ, sits under CN02 and holds 100.
        Assert.Equal({"CN02 100"}, Rows("SELECT CONCAT(e.BranchID, ' ', ROUND(i.CostAmt)) FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID WHERE e.SysID = 'IMZ' AND i.ItemID = '" & Item & "'"))
    End Sub

    ' IML's Print previews the sheet in focus: its store above its item's and its item group's limits.
    <Fact>
    Public Sub SafetyStock_PrintsTheSheetsItemAndGroupLimits()
        Clear()
        Exec("DELETE FROM IM_tblSafetyStockItem WHERE MRowID = 'T9MSS'")
        Exec("INSERT IGNORE INTO CL_tblItemGrp (ItemGrpID, ItemGrpName1) VALUES ('T9MSG', 'Nhóm hạn mức')")
        ' A sheet for S1 dated today, with one item limit and one group limit inserted below.
        Exec("REPLACE INTO IM_tblSafetyStock (MRowID, MenuID, StoreID, BranchID, Date1, Date2, Memo1) VALUES ('T9MSS', 'IML', '" & S1 & "', '" & JS_BranchID & "', CURDATE(), CURDATE(), 'Hạn mức in')")
        Exec("INSERT INTO IM_tblSafetyStockItem (MRowID, ItemID, UMID, MinQty, MaxQty) VALUES ('T9MSS', '" & Item & "', 'KG', 10, 12)")
        Exec("INSERT INTO IM_tblSafetyStockItem (MRowID, ItemGrpID, UMID, MinQty, MaxQty) VALUES ('T9MSS', 'T9MSG', 'KG', 100, 120)")
        Dim screen = Session.Open("IML")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "MRowID")) = "T9MSS")
        ' DoEvents lets the focus change reach the screen before Print is pressed.
        Application.DoEvents()
        Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnPrint")
        Dim shown = Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last())
        ' The store's header line.
        Assert.Contains(shown, Function(t) t.StartsWith("Kho: Kho một "))
        Assert.Contains(shown, Function(t) t.StartsWith(Item & " Hàng chuyển thử   KG 10 12"))
        Assert.Contains(shown, Function(t) t.StartsWith("T9MSG Nhóm hạn mức   KG 100 120"))
    End Sub

    ' Two sheets ticked and printed together: each sheet's store above its own line.
    <Fact>
    Public Sub SafetyStock_PrintsEachTickedSheetUnderItsOwnHeader()
        Clear()
        Exec("DELETE FROM IM_tblSafetyStockItem WHERE MRowID IN ('T9MSS', 'T9MST')")
        Exec("REPLACE INTO IM_tblSafetyStock (MRowID, MenuID, StoreID, BranchID, Date1, Date2) VALUES ('T9MSS', 'IML', '" & S1 & "', '" & JS_BranchID & "', CURDATE(), CURDATE()), " &
             "('T9MST', 'IML', '" & S2 & "', '" & JS_BranchID & "', CURDATE(), CURDATE())")
        Exec("INSERT INTO IM_tblSafetyStockItem (MRowID, ItemID, UMID, MinQty, MaxQty) VALUES ('T9MSS', '" & Item & "', 'KG', 10, 12), ('T9MST', '" & Item & "', 'KG', 20, 24)")
        Dim screen = Session.Open("IML")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        ' The selection is cleared so that only the two sheets are ticked.
        list.ClearSelection()
        For Each i In Enumerable.Range(0, list.RowCount).Where(Function(r) {"T9MSS", "T9MST"}.Contains(CStr(list.GetRowCellValue(r, "MRowID"))))
            list.SelectRow(i)
        Next
        Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnPrint")
        Dim shown = Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last())
        ' Header lines are cut to their first 12 characters, the length of "Kho: Kho một", and
        ' each store's header must come before its own line.
        Assert.Equal({"Kho: Kho một", Item & " Hàng chuyển thử   KG 10 12 0 0", "Kho: Kho hai", Item & " Hàng chuyển thử   KG 20 24 0 0"},
                     shown.Where(Function(t) t.StartsWith("Kho: ") OrElse t.StartsWith(Item)).Select(Function(t) If(t.StartsWith(Item), t, t.Substring(0, 12))))
    End Sub

    ' The driver typed on the delivery page goes on the voucher: an IT (typed, then edited with another driver) and an II reopen with it.
    <Fact>
    Public Sub Delivery_TypedOnATransferAndAReceipt_ComesBackWithThemOnReopen()
        Clear()
        Stock("II", S1, 10D, 1000D, Today)
        Dim screen = TransferTyped()
        ' The first driver is typed on the new transfer; the second is typed after Edit.
        For Each driver In {"Anh Tài", "Anh Tư"}
            If driver = "Anh Tư" Then Session.Press(screen, "btnEdit")
            Session.Enter(screen, "txtDevDriver", driver)
            Using Session.Answer(DialogResult.Cancel)
                Session.Press(screen, "btnSave")
            End Using
        Next
        Dim reopened = Session.Open("IT")
        Dim list = Session.Find(Of GridView)(reopened, "dgvList")
        ' The transfer is focused by its memo.
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).First(Function(i) CStr(list.GetRowCellValue(i, "Memo1")) = "Chuyển kho thử")
        Assert.Equal("Anh Tư", Session.Find(Of Control)(reopened, "txtDevDriver").Text)
        ' A receipt whose delivery page is saved through Stock.
        Dim receipt = Stock("II", S2, 1D, 100D, Today, driver:="Chị Hoa")
        receipt.ListLoad(" WHERE (G.MRowID='" & CStr(receipt.ListPosition()("MRowID")) & "')")
        Assert.Equal("Chị Hoa", CStr(receipt.ListData.Rows(0)("DevDriver")))
    End Sub

    ' A number typed in a take-from box (Enter; handed on as the session) loads that document's lines as its picker does: IT from an
    ' IS, IS from a sales order.
    <Fact>
    Public Sub NumberTyped_InATakeFromBox_LoadsThatDocumentsLines()
        Clear()
        Dim rs As New IM_clsRequire With {.Trans = New JS_clsTrans With {.TransID = "IS"}, .iSave = 2, .SessionID = JS_Funs.JS_NewID}
        rs.ListLoad(" WHERE (1=0)")
        rs.ListAdd()("DocumentID") = "T9MYS"
        rs.ItemLoad(True)
        Dim line = rs.ItemNew()
        line("ItemID") = Item : line("StoreID") = S1 : line("QtyUM1") = 6D
        Assert.True(rs.ItemSave() AndAlso rs.ListSave())
        Exec("INSERT INTO SM_tblOrder (MRowID, OrderID, OrderDate, ObjectID, BranchID, TransID) VALUES ('T9MSO', 'T9MSO', CURDATE(), 'T9MO', '" & JS_BranchID & "', 'SO')")
        Exec("INSERT INTO SM_tblOrderItem (RowID, MRowID, ItemID, StoreID, QtyUM1) VALUES ('T9MSO1', 'T9MSO', '" & Item & "', '" & S1 & "', 5)")
        ' IT takes an IS by its number, and IS takes a sales order by its number.
        For Each typed In {("IT", "txtISID", "T9MYS", "6"), ("IS", "txtSOID", "T9MSO", "5")}
            Dim screen = Session.Open(typed.Item1)
            Session.Press(screen, "btnAdd")
            If typed.Item1 = "IS" Then
                ' IS needs its object, assignee, source and voucher type before the box takes a
                ' number.
                For Each box In {("slkObjectID", "T9MO"), ("slkAssignTo", JS_LoginID), ("cmbTransRQ", "SO"), ("slkTransIV", "IE")}
                    Session.Enter(screen, box.Item1, box.Item2)
                Next
            End If
            Dim edit = Session.Find(Of Control)(screen, typed.Item2)
            Session.Enter(screen, typed.Item2, typed.Item3)
            ' Enter is sent to the box through its non-public OnKeyDown, as a user would press it.
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(edit, {New KeyEventArgs(Keys.Enter)})
            Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
            ' The empty rows the grid keeps are left out before comparing.
            Assert.Equal({Item & " " & typed.Item4}, Enumerable.Range(0, lines.RowCount).Where(Function(i) CStr(lines.GetRowCellValue(i, "ItemID")) <> "").Select(Function(i) lines.GetRowCellValue(i, "ItemID") & " " & CDec(lines.GetRowCellValue(i, "QtyUM1")).ToString("0.##")))
        Next
    End Sub

    ' A line weighed on IT's scale (under the transfer's session) comes in as a weighed line and is saved with the transfer.
    <Fact>
    Public Sub WeighedLine_ComesIntoATransferAndIsSavedWithIt()
        Clear()
        Dim doc = Move("IT", "", "", 0D, Sub(m)
                                              ' A scale line under the transfer's session: 25 in
                                              ' the first unit and 50 in the second, with KgPack1
                                              ' 0.5 (25 / 0.5 = 50).
                                              Assert.True(New SS.SS_clsScaleItem With {.SessionID = m.SessionID, .TransID = "IT", .StoreID = S1, .ViewI3ID = Item & "||",
                                                                                       .KgPack1 = 0.5D, .KgNet = 25D, .QtyUM1 = 25D, .QtyUM2 = 50D}.Save())
                                              ' ItemSS_Get returns the new line, and the receiving
                                              ' store is set on it.
                                              m.ItemSS_Get()("StoreID2") = S2
                                          End Sub)
        ' The saved line keeps both quantities and is marked IsScale 1.
        Assert.Equal({"25 50 1 " & S1 & " " & S2}, Rows("SELECT CONCAT(CAST(QtyUM1 AS SIGNED), ' ', CAST(QtyUM2 AS SIGNED), ' ', IsScale, ' ', StoreID1, ' ', StoreID2) " &
                                                       "FROM IM_tblMoveItem WHERE MRowID = '" & CStr(doc.ListPosition()("MRowID")) & "'"))
    End Sub

    ' IMZE's issue is saved at the time of its time box (the end of the day, as it opens), not at the start of its day. The cost
    ' account is set up first with the type IMZ2's test gives it (7), which IssueRun's INSERT IGNORE would otherwise hold at 0.
    <Fact>
    Public Sub Revaluation_SavesItsIssueAtTheTimeOfItsTimeBox()
        Clear()
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('632T9M', 'Giá vốn thử', 7)")
        Exec("REPLACE INTO IM_tblEvalute (MRowID, PeriodID, BranchID) VALUES ('T9MEV', DATE_FORMAT(CURDATE(), '%Y/%m'), '" & JS_BranchID & "')")
        Exec("INSERT INTO IM_tblEvaluteItem (MRowID, ItemID, CostUM1) VALUES ('T9MEV', '" & Item & "', 120)")
        Stock("II", S1, 10D, 1000D, Today)
        IssueRun("IMZE")
        ' The revaluation issue, found by SysID IEV, is stored with a time of 23:59.
        Assert.Equal({"23:59"}, Rows("SELECT DATE_FORMAT(EntryTime, '%H:%i') FROM GA_tblEntry WHERE SysID = 'IEV' AND MRowID IN (SELECT MRowID FROM IM_tblEntryItem WHERE ItemID = '" & Item & "')"))
    End Sub

    ' IP's line whose item is cleared while it is typed stays on the screen without its item.
    <Fact>
    Public Sub Plan_ClearingTheItemOfALine_LeavesTheLineWithoutItsItem()
        Clear()
        Dim screen = Session.Open("IP")
        Session.Press(screen, "btnAdd")
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        If lines.RowCount = 0 Then CType(screen, IM_frmMaster).ItemNew()
        lines.SetRowCellValue(0, "ItemID", Item)
        ' Set to Nothing, the cell reads DBNull.
        lines.SetRowCellValue(0, "ItemID", Nothing)
        Assert.True(IsDBNull(lines.GetRowCellValue(0, "ItemID")))
        ' The screen is still editing, with the line still in place.
        Assert.Equal(2, CType(screen, JS_Form).iStatus)
    End Sub

    ' IT's set button puts the store of the mode chosen into the lines (a mode of kind 1 fills the store they go into).
    <Fact>
    Public Sub Transfer_SetButton_PutsTheStoreOfTheModeIntoTheLines()
        Clear()
        ' A transfer mode with store S1.
        Exec("INSERT IGNORE INTO CL_tblItemIEMode (IEModeID, IEModeName1, iIEMode, TransID, StoreID) VALUES ('T9MIY', 'Chuyển vào kho một', 1, 'IT', '" & S1 & "')")
        Dim screen = TransferTyped()
        Session.Enter(screen, "slkIEmodeID", "T9MIY")
        Session.Press(screen, "btnSet")
        ' btnSet writes S1 into the line's StoreID2.
        Assert.Equal(S1, Session.Find(Of GridView)(screen, "dgvItem").GetRowCellValue(0, "StoreID2"))
    End Sub

    ' IS's recalculate button leaves its lines recalculating: a quantity typed afterwards still gives the second unit's.
    <Fact>
    Public Sub Requisition_AfterTheRecalculateButton_ATypedQuantityStillGivesTheSecondUnit()
        Clear()
        Dim screen = Session.Open("IS")
        Session.Press(screen, "btnAdd")
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        GetType(DevExpress.XtraGrid.Views.Base.BaseView).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lines, {EventArgs.Empty})
        lines.SetRowCellValue(0, "ItemID", Item2)
        ' The tools panel is shown so that btnCalc can be pressed.
        Session.Find(Of DevExpress.Utils.FlyoutPanel)(screen, "flpTools").ShowPopup()
        Session.Press(screen, "btnCalc")
        lines.SetRowCellValue(0, "QtyUM1", 5D)
        ' Item2's factor of 1 gives a QtyUM2 equal to the 5 typed.
        Assert.Equal(5D, CDec(lines.GetRowCellValue(0, "QtyUM2")))
    End Sub

    ' IST's line typed on its screen gets its second unit's quantity from the first.
    <Fact>
    Public Sub Count_TypedQuantity_GivesTheSecondUnit()
        Clear()
        ' The item lookup is reloaded so the screen knows the test items.
        Call New Welvotro.CL.CL_slkItemList().DataLoad()
        Dim screen = Session.Open("IST")
        Session.Press(screen, "btnAdd")
        Dim lines = Session.Find(Of GridView)(screen, "dgvItem")
        GetType(DevExpress.XtraGrid.Views.Base.BaseView).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lines, {EventArgs.Empty})
        lines.SetRowCellValue(0, "ItemID", Item2)
        lines.SetRowCellValue(0, "QtyUM1", 3D)
        ' Item2's factor of 1 gives a QtyUM2 equal to the 3 typed.
        Assert.Equal(3D, CDec(lines.GetRowCellValue(0, "QtyUM2")))
    End Sub

    ' A quantity-only user (IM's default IsOnlyQty) opens IM15 and IM92, which have no saved layout, and their grid shows no cost.
    <Theory>
    <InlineData("IM15", "BCostAmt")> <InlineData("IM92", "DCostAmt")>
    Public Sub QuantityOnlyUser_OpensTheReportWithoutALayoutAndItsGridShowsNoCost(code As String, cost As String)
        Clear()
        Stock("II", S1, 10D, 1000D, Today)
        ' IsOnlyQty is set to False again in the Finally so that other tests see costs.
        AP.AP_Shared.DefaultIM.IsOnlyQty = True
        Try
            Dim screen = Session.Open(code)
            Session.Find(Of AP.AP_ucPrintListed)(screen, "AP_ItemListed1").Text = Item
            Session.Press(screen, "btnGrid")
            Dim column = Session.Find(Of GridView)(screen, "dgbGrid").Columns(cost)
            ' The cost column is either absent or hidden.
            Assert.False(column Is Nothing OrElse column.Visible)
        Finally
            AP.AP_Shared.DefaultIM.IsOnlyQty = False
        End Try
    End Sub
End Class
