' UI tests drive the journal screen GJ and the debt dialogs it opens, then check both the grid
' line and the database. Each test calls Clear to seed the fixed TDB fixtures and delete TDB debt
' documents. It may seed a balance with Debt, builds a journal line with JournalLine, and opens a
' dialog through PressRef or Click inside OnDialog. OnDialog waits for the modal form on a timer
' because the call that opens it returns only once that form closes, and it rethrows any exception
' from the work once the dialog is gone. The last test uses the same pattern on the Excel update
' dialog of a size list.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP

<Collection("Program")>
Public Class APDebtTests

    ''' <summary>
    ''' Runs literal SQL through the shared JS_SVR, with any parameters from an earlier call cleared
    ''' so none of them bind to this statement.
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
    ''' Returns the first column of every result row as a string, in result order. CStr throws on a
    ''' NULL, so the queries select non-null values or CONCAT them into one column. Tests compare
    ''' the whole array, which also checks the row count.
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
    ''' Showing a modal form blocks open() until the form closes, so a 100 ms timer looks for the
    ''' first visible modal T and stops itself. It runs work on that form, and if work left
    ''' DialogResult at None it cancels, which closes the form and lets open() return. An exception
    ''' from work is held and rethrown after the timer is disposed, so an assertion inside the
    ''' dialog fails the test instead of escaping from a Tick handler.
    ''' </summary>
    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
        Dim failed As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Modal AndAlso x.Visible)
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                   End Try
                                   If f.DialogResult = DialogResult.None Then
                                       If TypeOf f Is JS_Form Then CType(CObj(f), JS_Form).iStatus = 0
                                       f.DialogResult = DialogResult.Cancel
                                   End If
                               End Sub
        timer.Start()
        open()
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    ' A debt account (iAccount 3), a currency and an object with its staff; the debt documents TDB* and their journal lines cleared.
    Private Shared Sub Clear()
        ' INSERT IGNORE keeps these fixture inserts from failing when an earlier run left the
        ' rows; existing rows are not changed.
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('TDB1', 'Phải thu thử', 3)")
        Exec("INSERT IGNORE INTO CL_tblForgList (ForgID, ForgName, FixedRate) VALUES ('VND', 'Đồng', 1)")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, StaffID, IsCustomer, IsEmployee) VALUES ('TDBO', 'Khách công nợ', 'TDBO', 1, 1)")
        ' Detail lines and balances are found through DM_tblDebtList, so they are deleted before
        ' the debt list rows that the subqueries read. Deleting the list first would leave them
        ' behind.
        Exec("DELETE FROM GA_tblEntryDetail WHERE DebtID IN (SELECT DebtID FROM DM_tblDebtList WHERE RefID LIKE 'TDB%')")
        Exec("DELETE FROM GA_tblEntry WHERE MRowID LIKE 'TDB%'")
        Exec("DELETE FROM DM_tblDebtBal WHERE DebtID IN (SELECT DebtID FROM DM_tblDebtList WHERE RefID LIKE 'TDB%')")
        Exec("DELETE FROM DM_tblDebtList WHERE RefID LIKE 'TDB%'")
        ' Cleared after the inserts, so these shared tables hold nothing read before the fixture
        ' rows existed.
        JS_dtAcct = Nothing : JS_dtObject = Nothing : JS_dtOrgl = Nothing
    End Sub

    ' A saved journal entry whose line on TDB1 carries debt document RefID with Debit - Credit of it.
    Private Shared Sub Debt(refID As String, debit As Decimal, credit As Decimal)
        ' One id serves as DebtID, RefID, entry MRowID and detail RowID, and InvNo is HD followed
        ' by it. Example: Debt("TDB-B2", 700, 700) writes OrglAmt 0, a zero balance, while
        ' Debt("TDB-B4", 0, 450) writes OrglAmt 450 on the credit side.
        Exec("INSERT INTO DM_tblDebtList (DebtID, RefID, RefDate, DebtDate, DebtAcctID, DealObjID, DebtObjID, BranchID, InvNo) VALUES ('" &
             refID & "', '" & refID & "', CURDATE(), CURDATE(), 'TDB1', 'TDBO', 'TDBO', '" & JS_BranchID & "', 'HD" & refID & "')")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentDate, TransID, BranchID) VALUES ('" & refID & "', CURDATE(), 'GJ', '" & JS_BranchID & "')")
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, Credit, OrglAmt, DebtObjID, DebtID) VALUES ('" & refID &
             "', '" & refID & "', 'TDB1', " & debit & ", " & credit & ", " & Math.Abs(debit - credit) & ", 'TDBO', '" & refID & "')")
    End Sub

    ' A new journal entry of GJ with its first line on the debt account and object, the RefID cell focused.
    Private Shared Function JournalLine() As GridView
        Dim screen = Session.Open("GJ")
        Session.Press(screen, "btnAdd")
        ' This memo becomes the InvRemark of a debt document added from the line, as the first
        ' test checks.
        Session.Enter(screen, "txtMemo1", "Công nợ thử")
        ' F8 is sent through the protected Control.OnKeyDown by reflection; the lines below expect
        ' dgvDetail to have a row 0 afterwards.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(Keys.F8)})
        Dim lines = Session.Find(Of GridView)(screen, "dgvDetail")
        lines.SetRowCellValue(0, "AccountID", "TDB1")
        lines.SetRowCellValue(0, "DebtObjID", "TDBO")
        lines.FocusedRowHandle = 0
        lines.FocusedColumn = lines.Columns("RefID")
        Return lines
    End Function

    ' Presses the RefID cell's button tagged tag (Plus: a new debt document, Search: an open balance).
    Private Shared Sub PressRef(lines As GridView, tag As String)
        ' The column must use a RepositoryItemButtonEdit with exactly one button whose Tag equals
        ' tag, or Single throws. ButtonClick is called on the view directly, so lines must be a
        ' JS_GridView.
        Dim edit = CType(lines.Columns("RefID").ColumnEdit, RepositoryItemButtonEdit)
        CType(lines, JS_GridView).ButtonClick(lines, New ButtonPressedEventArgs(edit.Buttons.Cast(Of EditorButton).Single(Function(b) tag.Equals(b.Tag))))
    End Sub

    ' Clicks the screen's own button of that name (one the action bar may also hold, or one in a closed popup).
    Private Shared Sub Click(screen As Form, field As String)
        ' Visual Basic exposes designer controls declared WithEvents as non-public properties,
        ' hence GetProperty. OnClick is invoked directly, so click handlers run even when the
        ' button is hidden; only Enabled is asserted.
        Dim button = CType(screen.GetType().GetProperty(field, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), Control)
        Assert.True(button.Enabled, field & " is disabled")
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(button, {EventArgs.Empty})
    End Sub

    Private Shared Function RowOf(grid As GridView, field As String, value As String) As Integer
        ' Gives the first row whose cell, as a string, equals value, or -1 if none does; a Nothing
        ' cell compares as an empty string.
        Return Enumerable.Range(0, grid.RowCount).Where(Function(i) CStr(grid.GetRowCellValue(i, field)) = value).DefaultIfEmpty(-1).First()
    End Function

    <Fact>
    Public Sub DebtAdd_FromAJournalLine_SavesTheDebtDocumentAndTheLineCarriesIt()
        Clear()
        Dim lines = JournalLine()
        OnDialog(Of AP_frmDebtAdd)(Sub(f)
                                       Session.Enter(f, "txtRefID", "TDB-A1")
                                       Session.Enter(f, "txtInvNo", "0001234")
                                       Session.Press(f, "btnSave")
                                   End Sub, Sub() PressRef(lines, "Plus"))
        Assert.Equal("TDB-A1", lines.GetRowCellValue(0, "RefID"))
        Assert.Equal("0001234", lines.GetRowCellValue(0, "InvNo"))
        ' Expects exactly one debt document, carrying the line's DebtID, account TDB1, object TDBO
        ' and the journal memo as InvRemark.
        Assert.Equal({CStr(lines.GetRowCellValue(0, "DebtID")) & " TDB1 TDBO Công nợ thử"},
                     Rows("SELECT CONCAT(DebtID, ' ', DebtAcctID, ' ', DebtObjID, ' ', InvRemark) FROM DM_tblDebtList WHERE RefID = 'TDB-A1'"))
    End Sub

    <Fact>
    Public Sub DebtAdd_RefusesANumberThatIsTaken()
        Clear()
        Debt("TDB-A2", 100D, 0D)
        Dim lines = JournalLine()
        OnDialog(Of AP_frmDebtAdd)(Sub(f)
                                       Session.Enter(f, "txtRefID", "TDB-A2")
                                       Session.Press(f, "btnSave")
                                       ' A refused save leaves DialogResult at None, and OnDialog
                                       ' then cancels the dialog.
                                       Assert.Equal(DialogResult.None, f.DialogResult)
                                   End Sub, Sub() PressRef(lines, "Plus"))
        ' The line stays without a RefID, and the seeded document remains the only one with that
        ' number.
        Assert.Equal("", lines.GetRowCellValue(0, "RefID"))
        Assert.Single(Rows("SELECT DebtID FROM DM_tblDebtList WHERE RefID = 'TDB-A2'"))
    End Sub

    <Fact>
    Public Sub DebtBal_FromAJournalLine_ListsTheJournalsBalanceAndThePickSettlesIt()
        Clear()
        Debt("TDB-B1", 2500D, 0D)
        Dim lines = JournalLine()
        OnDialog(Of AP_frmDebtBal)(Sub(f)
                                       Dim list = Session.Find(Of GridView)(f, "dgvList")
                                       list.FocusedRowHandle = RowOf(list, "RefID", "TDB-B1")
                                       ' BaseBal is 2500 because Debt wrote a debit of 2500 with
                                       ' no credit.
                                       Assert.Equal(2500D, CDec(list.GetRowCellValue(list.FocusedRowHandle, "BaseBal")))
                                       Session.Press(f, "btnEdit")
                                   End Sub, Sub() PressRef(lines, "Search"))
        Assert.Equal("TDB-B1", lines.GetRowCellValue(0, "RefID"))
        Assert.Equal("HDTDB-B1", lines.GetRowCellValue(0, "InvNo"))
        ' The pick puts the same 2500 on the line's Credit, opposite the document's debit balance,
        ' so the line settles it. InvNo is Debt's HD prefix plus the RefID.
        Assert.Equal(2500D, CDec(lines.GetRowCellValue(0, "Credit")))
    End Sub

    <Fact>
    Public Sub DebtBal_AddsADebtDocumentAndListsIt()
        Clear()
        Dim lines = JournalLine()
        OnDialog(Of AP_frmDebtBal)(Sub(f)
                                       ' In this nested OnDialog, the inner timer finds
                                       ' AP_frmDebtAdd, which the balance list's own btnAdd opens
                                       ' while the outer dialog stays open.
                                       OnDialog(Of AP_frmDebtAdd)(Sub(add)
                                                                      Session.Enter(add, "txtRefID", "TDB-B5")
                                                                      Session.Press(add, "btnSave")
                                                                  End Sub, Sub() Click(f, "btnAdd"))
                                       Dim list = Session.Find(Of GridView)(f, "dgvList")
                                       ' The whole-array comparison requires the refreshed list to
                                       ' show the new document and no other row.
                                       Assert.Equal({"TDB-B5"}, Enumerable.Range(0, list.RowCount).Select(Function(i) CStr(list.GetRowCellValue(i, "RefID"))).ToArray())
                                   End Sub, Sub() PressRef(lines, "Search"))
    End Sub

    <Fact>
    Public Sub DebtBal_ShowsASettledDebtOnlyWhenZeroBalancesAreAsked()
        Clear()
        Debt("TDB-B2", 700D, 700D)
        Dim lines = JournalLine()
        OnDialog(Of AP_frmDebtBal)(Sub(f)
                                       Dim list = Session.Find(Of GridView)(f, "dgvList")
                                       ' A debit of 700 against a credit of 700 leaves a zero
                                       ' balance, hidden by default. The checkbox takes effect
                                       ' only after Find requeries the list.
                                       Assert.Equal(-1, RowOf(list, "RefID", "TDB-B2"))
                                       Session.Find(Of JS_CheckBox)(f, "chkIsShowZero").Checked = True
                                       Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                                       Assert.NotEqual(-1, RowOf(list, "RefID", "TDB-B2"))
                                   End Sub, Sub() PressRef(lines, "Search"))
    End Sub

    <Fact>
    Public Sub DebtBal_TickedDebtsOfTheJournalsObjectBecomeItsLines()
        Clear()
        Debt("TDB-B3", 300D, 0D)
        Debt("TDB-B4", 0D, 450D)
        Dim screen = Session.Open("GJ")
        Session.Press(screen, "btnAdd")
        ' The object is set on the entry header rather than on a line, and the screen's btnDebt
        ' opens the balance list.
        Session.Enter(screen, "cmbObjectID", "TDBO")
        OnDialog(Of AP_frmDebtBal)(Sub(f)
                                       Dim list = Session.Find(Of JS_GridBand)(f, "dgvList")
                                       list.CheckSelection.SelectRow(RowOf(list, "RefID", "TDB-B3"), True)
                                       list.CheckSelection.SelectRow(RowOf(list, "RefID", "TDB-B4"), True)
                                       Session.Press(f, "btnEdit")
                                   End Sub, Sub() Click(screen, "btnDebt"))
        Dim lines = Session.Find(Of GridView)(screen, "dgvDetail")
        ' Each ticked balance becomes a line on the opposite side. TDB-B3 owes a debit of 300 and
        ' gets a credit of 300; TDB-B4 holds a credit of 450 and gets a debit of 450. Only TDB
        ' rows are compared, in grid order.
        Assert.Equal({"TDB-B3 0 300", "TDB-B4 450 0"}, Enumerable.Range(0, lines.RowCount).Where(Function(i) CStr(lines.GetRowCellValue(i, "RefID")).StartsWith("TDB")).
                     Select(Function(i) lines.GetRowCellValue(i, "RefID") & " " & CDec(lines.GetRowCellValue(i, "Debit")).ToString("0") & " " & CDec(lines.GetRowCellValue(i, "Credit")).ToString("0")).ToArray())
    End Sub

    <Fact>
    Public Sub ExcelUpdate_FromASizeList_UpdatesTheTickedColumnFromTheSheet()
        Exec("INSERT IGNORE INTO CL_tblItemSize (SizeID) VALUES ('TDBX')")
        ' The UPDATE after INSERT IGNORE resets the names on every run, so a row changed by an
        ' earlier run starts from the same values.
        Exec("UPDATE CL_tblItemSize SET SizeName1 = 'Tên cũ', SizeName2 = '' WHERE SizeID = 'TDBX'")
        ' The sheet as AP_ImportExcel saves it (its dialog is answered OK), then the screen's Update opens AP_frmExcelUpdate.
        Dim sheet = "`z" & JS_OutputName & "_CL_tmpItemSize`"
        ' The sheet table is dropped and rebuilt with a single row, so the update reads only TDBX.
        Exec("DROP TABLE IF EXISTS " & sheet)
        Exec("CREATE TABLE " & sheet & " AS SELECT 'TDBX' AS SizeID, 'Tên mới' AS SizeName1, 'New' AS SizeName2")
        Dim screen = Session.Open("CLIZ")
        ' The outer call waits for AP_frmExcelUpdate while its open action runs the inner
        ' OnDialog. That inner call answers AP_ImportExcel with OK after the btnUpdate menu item
        ' is clicked.
        OnDialog(Of AP_frmExcelUpdate)(Sub(f)
                                           Dim columns = Session.Find(Of GridView)(f, "dgvColu")
                                           columns.ClearSelection()
                                           ' Only SizeName2 is left selected, so only that column
                                           ' is written from the sheet.
                                           columns.SelectRow(RowOf(columns, "ColField", "SizeName2"))
                                           Session.Press(f, "btnEdit")
                                       End Sub, Sub() OnDialog(Of AP_ImportExcel)(Sub(import) import.DialogResult = DialogResult.OK,
                                                                                 Sub() Session.Find(Of JS_Button)(screen, "btnTool").MenuStrip.Items("btnUpdate").PerformClick()))
        ' SizeName1 keeps its old value while SizeName2 takes the sheet's New.
        Assert.Equal({"Tên cũ New"}, Rows("SELECT CONCAT(SizeName1, ' ', SizeName2) FROM CL_tblItemSize WHERE SizeID = 'TDBX'"))
    End Sub
End Class
