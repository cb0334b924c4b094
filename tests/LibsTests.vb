' Exercises the shared library pieces through real screens and bare controls: the find bar that
' builds a list's WHERE text, banded grid layouts, the action bar under user rights and document
' state, delete and undo confirmations, combo lookups, amounts in words, USB-token signing, Excel
' import and export, and captions per language. Most tests open a screen through Session, prepare
' rows in the shared database with Exec, press buttons and read grids, controls or tables back. A
' press that opens a modal dialog blocks until the dialog closes, so WhenShown and Click poll the
' open forms on a WinForms timer and answer the dialog from inside its message loop. Tests that
' log in as another user, switch the language or change a cached layout put it back in Finally so
' later tests see the usual state.
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing

''' <summary>
''' The Program collection is shared with the other test classes, so xUnit runs them one after
''' another rather than in parallel against the one application session and database they all use.
''' </summary>
<Collection("Program")>
Public Class LibsTests

    <Fact>
    Public Sub FindBar_FindsTheRowsOfItsConditionOnTheUserList()
        ' The user the search must find is added first, so the list has a known row whatever other
        ' users the table holds.
        Session.UserAdd("TLIBS1", "p", False)
        Dim screen = Session.Open("ADU")
        Dim bar = Session.Find(Of JS_FindBar)(screen, "JS_FindBar1")
        Dim terms = Session.Find(Of GridView)(bar, "dgvList")
        ' The find bar's terms are a grid of DataField and DataValue rows; RowOf locates the
        ' UserID term by its field name instead of a fixed row index, so a change in the order of
        ' the terms does not break the test.
        terms.SetRowCellValue(RowOf(terms, "DataField", "UserID"), "DataValue", "TLIBS1*")
        ' Find is pressed on the screen, not on the bar, and reloads the screen's own list grid
        ' under the condition the bar builds from its terms.
        Session.Press(screen, "btnFind")
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        ' Exactly one row must match, so any other user whose ID starts the same way would fail
        ' this count.
        Assert.Equal(1, grid.RowCount)
        Assert.Equal("TLIBS1", grid.GetRowCellValue(0, "UserID"))
        ' The detail box shows the found user, proving the screen's focus moved to the row the
        ' search returned.
        Assert.Equal("TLIBS1", Session.Find(Of Control)(screen, "txtUserID").Text)
    End Sub

    <Fact>
    Public Sub FindBar_BlanksAndLeavesOutAValueThatDoesNotFitItsField()
        Session.UserAdd("TLIBS1", "p", False)
        Dim screen = Session.Open("ADU")
        Dim terms = Session.Find(Of GridView)(Session.Find(Of JS_FindBar)(screen, "JS_FindBar1"), "dgvList")
        terms.SetRowCellValue(RowOf(terms, "DataField", "UserID"), "DataValue", "TLIBS1")
        ' IsLocked is given a value its field cannot hold; the find must blank that term in the
        ' grid and leave it out of the condition rather than fail or search on it.
        terms.SetRowCellValue(RowOf(terms, "DataField", "IsLocked"), "DataValue", "x")
        Session.Press(screen, "btnFind")
        Assert.Equal("", terms.GetRowCellValue(RowOf(terms, "DataField", "IsLocked"), "DataValue"))
        ' The WHERE text holds the UserID term alone, compared with Like against a Unicode N''
        ' literal, with no trace of the rejected IsLocked value.
        Assert.Equal(" WHERE (UserID Like N'TLIBS1')", Session.Find(Of JS_FindBar)(screen, "JS_FindBar1").Where)
        Assert.Equal(1, Session.Find(Of GridView)(screen, "dgvList").RowCount)
    End Sub

    <Fact>
    Public Sub GridSelection_IsTheFirstColumnOfTheItemListsBandedGrid()
        Dim screen = Session.Open("CLI")
        Dim grid = Session.Find(Of DevExpress.XtraGrid.Views.BandedGrid.BandedGridView)(screen, "dgbList")
        ' The selection column leads the banded view, whatever band layout the grid has, so
        ' ticking rows stays the first thing on the left.
        Assert.Equal("ColumnSelection", grid.VisibleColumns(0).FieldName)
        ' That column must also belong to the first band, not float outside the bands, which is
        ' what keeps it visible with them.
        Assert.Same(grid.Bands(0), CType(grid.VisibleColumns(0), DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn).OwnerBand)
    End Sub

    ' A layout of one band row puts every column of the item list under that band, the selection column first.
    <Fact>
    Public Sub GridLayout_OneBandRowHoldsAllTheColumns()
        ' A stored band row for grid CLI; JS_dtGridColu is set to Nothing so the next screen
        ' opened reads the layout tables again instead of a cached copy without this band.
        Exec("INSERT INTO AP_tblGridBand (GridID, BandCaption1, BandIndex) VALUES ('CLI', 'Hàng hóa', 1)")
        JS_dtGridColu = Nothing
        Try
            Dim grid = Session.Find(Of DevExpress.XtraGrid.Views.BandedGrid.BandedGridView)(Session.Open("CLI"), "dgbList")
            Assert.Equal("ColumnSelection", grid.VisibleColumns(0).FieldName)
            ' A data column such as ItemName1 lands under the same first band, showing the single
            ' band row collects every column.
            Assert.Same(grid.Bands(0), CType(grid.Columns("ItemName1"), DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn).OwnerBand)
        Finally
            ' Finally removes the band and clears the cache again, so later tests open CLI with
            ' its default layout even if an assertion failed.
            Exec("DELETE FROM AP_tblGridBand WHERE GridID = 'CLI'")
            JS_dtGridColu = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub ActionBar_ButtonsFollowTheFormsStatusAndTheUsersRights()
        Session.UserAdd("TLIBS2", "p", False)
        ' The rights of TLIBS2 in module AD are loaded as a table of rows per branch and menu; the
        ' ADB row of branch CN01 is changed in memory and DataSave writes it back.
        Dim rights As New Welvotro.AD.AD_clsMenuAllow With {.UserID = "TLIBS2", .ModuleID = "AD"}
        rights.DataLoad()
        Dim row = rights.DataList.Select("BranchID='CN01' AND MenuID='ADB'")(0)
        ' Run and edit are granted while add and delete are withheld, so the enabled buttons show
        ' rights and status apart.
        row("IsRun") = True : row("IsEdit") = True : row("IsAdd") = False : row("IsDel") = False
        Assert.True(rights.DataSave())
        Try
            ' Logging in as TLIBS2 makes the screen opened next read these rights; Finally logs
            ' ADMIN back in, since every later test expects the administrator.
            Assert.True(Welvotro.frmLogin.LogIn("TLIBS2", "p"))
            Dim screen = Session.Open("ADB")
            ' Browsing: Edit and Close are enabled, Add and Delete are not for lack of rights,
            ' Undo and Save are not for lack of an edit (Buttons returns Add, Edit, Delete, Undo,
            ' Save, Close).
            Assert.Equal({False, True, False, False, False, True}, Buttons(screen))
            Session.Press(screen, "btnEdit")
            ' Editing turns the set around: Undo and Save are enabled and the rest disabled, Close
            ' included.
            Assert.Equal({False, False, False, True, True, False}, Buttons(screen))
            ' Undo asks for confirmation in a modal box; Click presses its OK from the timer while
            ' Press is still waiting on the box.
            Using Click("btnOK")
                Session.Press(screen, "btnUndo")
            End Using
            ' iStatus returns to 1, the browsing state, and the buttons return to the first
            ' pattern.
            Assert.Equal(1, CType(screen, JS_Form).iStatus)
            Assert.Equal({False, True, False, False, False, True}, Buttons(screen))
        Finally
            Welvotro.frmLogin.LogIn("ADMIN", "admin123")
        End Try
    End Sub

    <Fact>
    Public Sub DeleteConfirm_NoKeepsTheUserAndYesDeletesIt()
        Session.UserAdd("TLIBS3", "p", False)
        ' The user is searched for first so the list's focused row is TLIBS3 when Delete is
        ' pressed; Delete acts on the focused row.
        Dim screen = Session.Open("ADU")
        Dim terms = Session.Find(Of GridView)(Session.Find(Of JS_FindBar)(screen, "JS_FindBar1"), "dgvList")
        terms.SetRowCellValue(RowOf(terms, "DataField", "UserID"), "DataValue", "TLIBS3")
        Session.Press(screen, "btnFind")
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        ' Cancel on the confirmation must leave both the grid row and the user untouched.
        Using Click("btnCancel")
            Session.Press(screen, "btnDel")
        End Using
        Assert.Equal(1, grid.RowCount)
        ' OK on the same confirmation deletes it, and the grid drops the row at once.
        Using Click("btnOK")
            Session.Press(screen, "btnDel")
        End Using
        Assert.Equal(0, grid.RowCount)
        ' A separate user list class reads the table again, so the check covers the database and
        ' not only the grid.
        Dim users As New Welvotro.AD.AD_clsUserList
        users.ListLoad(" WHERE (UserID='TLIBS3')")
        Assert.Equal(0, users.ListData.Rows.Count)
    End Sub

    ' The action bar reads the document under the cursor (AP_spActionBarGet): a user without IsRL can't edit an approved SO, even
    ' their own; nobody deletes an IS whose line an IE carried out.
    <Fact>
    Public Sub ActionBar_RefusesEditingAnApprovedOrderAndDeletingATakenRequisition()
        Session.UserAdd("TLIBS4", "p", False)
        ' TLIBS4 gets every right on SO in the current branch except IsRL; the loop sets each
        ' matching rights row the same way.
        Dim rights As New Welvotro.AD.AD_clsMenuAllow With {.UserID = "TLIBS4", .ModuleID = "SM"}
        rights.DataLoad()
        For Each row In rights.DataList.Select("BranchID='" & JS_BranchID & "' AND MenuID='SO'")
            row("IsRun") = True : row("IsAdd") = True : row("IsEdit") = True : row("IsDel") = True : row("IsRL") = False
        Next
        Assert.True(rights.DataSave())
        Exec("DELETE FROM SM_tblOrder WHERE MRowID = 'TLSO'")
        ' The order is written directly as approved (iApp 3) and created by TLIBS4, so being its
        ' creator does not let the user edit it; the preceding delete lets the test run again.
        Exec("INSERT INTO SM_tblOrder (MRowID, OrderID, OrderDate, BranchID, TransID, iApp, CreatorID) VALUES ('TLSO', 'TLSO-1', CURDATE(), '" & JS_BranchID & "', 'SO', 3, 'TLIBS4')")
        ' INSERT IGNORE keeps item TLI if an earlier run left it, so the requisition line below
        ' always has an existing item.
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID1, Factor1, iItem) VALUES ('TLI', 'Hàng thử', 'KG', 1, 1)")
        ' A requisition IS is built through its class: iSave 2, a fresh SessionID, an empty list
        ' loaded with a condition that matches nothing, then one new header.
        Dim rs As New Welvotro.IM.IM_clsRequire With {.Trans = New JS_clsTrans With {.TransID = "IS"}, .iSave = 2, .SessionID = JS_Funs.JS_NewID}
        rs.ListLoad(" WHERE (1=0)")
        rs.ListAdd()
        ' ItemLoad(True) opens the line table for new lines; ItemNew adds the line of 5 of TLI,
        ' and both the lines and the header are saved.
        rs.ItemLoad(True)
        Dim line = rs.ItemNew()
        line("ItemID") = "TLI" : line("QtyUM1") = 5D
        Assert.True(rs.ItemSave() AndAlso rs.ListSave())
        ' The lines are loaded again from the database so the saved line's RowID can be read for
        ' the next insert.
        rs.ItemLoad(False)
        ' An entry line of document TLIE whose IRSRowID points at the requisition line marks it as
        ' carried out by an IE, which is what blocks the delete.
        Exec("INSERT INTO IM_tblEntryItem (RowID, MRowID, IRSRowID, ItemID, QtyUM1) VALUES ('" & JS_Funs.JS_NewID & "', 'TLIE', '" & CStr(rs.ItemData.Rows(0)("RowID")) & "', 'TLI', 2)")
        Dim screen = Session.Open("IS")
        ' Focus puts the list on the new requisition by its MRowID before Delete, still as ADMIN.
        Focus(screen, "MRowID", CStr(rs.ListPosition()("MRowID")))
        Session.Press(screen, "btnDel")
        ' The refusal is shown in lblMsg and compared word for word with the Vietnamese message.
        Assert.Equal("Chứng từ này đã được thừa hưởng. Anh/Chị không thể XÓA được.", Session.Find(Of Control)(screen, "lblMsg").Text)
        Try
            Assert.True(Welvotro.frmLogin.LogIn("TLIBS4", "p"))
            screen = Session.Open("SO")
            Focus(screen, "OrderID", "TLSO-1")
            Session.Press(screen, "btnEdit")
            ' As TLIBS4, Edit on the approved order is refused with its own message in lblMsg.
            Assert.Equal("Chứng từ Đã (đang) DUYỆT. Anh/Chị không thể SỬA được", Session.Find(Of Control)(screen, "lblMsg").Text)
            ' The screen stays browsing (iStatus 1), so the refused edit leaves nothing half open.
            Assert.Equal(1, CType(screen, JS_Form).iStatus)
        Finally
            Welvotro.frmLogin.LogIn("ADMIN", "admin123")
        End Try
    End Sub

    ' Undo on the first of the rows shown leaves the screen browsing them (status 1), and a save whose handler fails says so.
    <Fact>
    Public Sub ActionBar_UndoOnTheFirstRowKeepsBrowsingAndAFailedSaveIsTold()
        Dim rows As New DataTable
        rows.Columns.Add("ID")
        ' Two rows, A and B, give the bar a data source with a first row to stand on.
        rows.Rows.Add("A") : rows.Rows.Add("B")
        Dim screen As New JS_Form
        ' A bare JS_Form holding a bar named JS_ActionBar1, outside any menu; its save handler
        ' throws, so the bar's error path runs without any real document.
        Dim bar As New JS_ActionBar With {.Name = "JS_ActionBar1"}
        screen.Controls.Add(bar)
        AddHandler bar.ClickSave, Sub() Throw New InvalidOperationException("Lưu thử hỏng")
        Try
            screen.Show()
            bar.DataSource = rows
            ' DoEvents lets the bar bind to its rows, after which its Position must be 0, the
            ' first row.
            Application.DoEvents()
            Assert.Equal(0, bar.Position)
            ' iStatus is set to 3 directly so Undo starts from a state other than browsing, with
            ' no real edit behind it.
            screen.iStatus = 3
            Using Click("btnOK")
                Session.Press(screen, "btnUndo")
            End Using
            ' After OK the screen is browsing again (iStatus 1) though it stands on the first row.
            Assert.Equal(1, screen.iStatus)
            screen.iStatus = 3
            Dim message As String = Nothing
            ' The failed save shows a JS_MsgShow; its Msg is kept and the box closed with Cancel
            ' so Press can return.
            Using WhenShown(Of JS_MsgShow)(Sub(box)
                                               message = box.Msg
                                               box.DialogResult = DialogResult.Cancel
                                           End Sub)
                Session.Press(screen, "btnSave")
            End Using
            ' The message is the exception's own text, passed through unchanged.
            Assert.Equal("Lưu thử hỏng", message)
        Finally
            ' Dispose in Finally closes the form even when an assertion fails.
            screen.Dispose()
        End Try
    End Sub

    ' A combo whose list is loaded again still finds its rows by key.
    <Fact>
    Public Sub Combo_FindsARowByKeyAfterItsListIsLoadedAgain()
        ' Each call builds a new DataTable, so the second assignment gives the combo a different
        ' table object holding the same rows.
        Dim list = Function()
                       Dim t As New DataTable
                       t.Columns.Add("ID") : t.Columns.Add("Name")
                       t.Rows.Add("A", "Một") : t.Rows.Add("B", "Hai")
                       Return t
                   End Function
        Using combo As New JS_Combo
            combo.Properties.ValueMember = "ID"
            combo.DataSource = list()
            combo.DataSource = list()
            ' ItemRow finds row B by its ValueMember key; after the reload it must search the new
            ' table and return the name Hai.
            Assert.Equal("Hai", combo.ItemRow("B")("Name"))
        End Using
    End Sub

    <Fact>
    Public Sub MoneyByWord_EnglishReadsFortyFiveWithAHyphenAndNoDoubleSpace()
        ' 12345 is read with single spaces between its groups and forty-five written with a
        ' hyphen.
        Assert.Equal("Twelve thousand three hundred forty-five USD", JS_Funs.JS_MoneyByWord(12345D, "EG", "USD"))
        ' 1250 ends its hundreds on a round ten, fifty, so no hyphen appears and no double space
        ' is left where a unit word would go.
        Assert.Equal("One thousand two hundred fifty USD", JS_Funs.JS_MoneyByWord(1250D, "EG", "USD"))
    End Sub

    <Fact>
    Public Sub MoneyByWord_VietnameseKeepsTheSignOfTheNumberItIsGiven()
        Dim word As New JS_DocSoVN With {.Number = -5D}
        ' The same object is read twice and both results must carry the negative sign, so a first
        ' call must not alter Number.
        Assert.Equal("Âm năm đồng.", word.ToWord())
        Assert.Equal("Âm năm đồng.", word.ToWord())
        word.Number = 5D
        ' With the number set back to positive, the sign word is gone.
        Assert.Equal("Năm đồng.", word.ToWord())
    End Sub

    ' A combo cell the user empties holds no value (DBNull): the save's ErrorReset writes the shown text, "", and GJ saves.
    <Fact>
    Public Sub ErrorReset_AnEmptiedComboCellTakesItsShownTextAndTheEntrySaves()
        ' Two test accounts; JS_dtAcct is cleared so the screen's account combos load them.
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('TLJ1', 'Nợ thử', 9), ('TLJ2', 'Có thử', 9)")
        JS_dtAcct = Nothing
        ' Entries left by earlier runs are found by their memo and removed, detail lines before
        ' headers.
        Exec("DELETE d FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID WHERE e.Memo1 = 'Công trình xóa'")
        Exec("DELETE FROM GA_tblEntry WHERE Memo1 = 'Công trình xóa'")
        Dim screen = Session.Open("GJ")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMemo1", "Công trình xóa")
        ' The detail grid control takes focus, as the user clicks into it, before the cells are
        ' set.
        Session.Find(Of JS_GridControl)(screen, "dgcDetail").SetFocus()
        Dim lines = Session.Find(Of GridView)(screen, "dgvDetail")
        lines.SetRowCellValue(0, "AccountID", "TLJ1") : lines.SetRowCellValue(0, "Debit", 100) : lines.SetRowCellValue(0, "ProjID", Nothing)
        lines.SetRowCellValue(1, "AccountID", "TLJ2") : lines.SetRowCellValue(1, "Credit", 100)
        ' The dialog the save shows is answered Cancel so Press returns.
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' Both lines must have ProjID equal to '' (a NULL would not match), sorted by account
            ' so the array compares in order.
            .SqlText = "SELECT d.AccountID FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID WHERE e.Memo1 = 'Công trình xóa' AND d.ProjID = '' ORDER BY d.AccountID"
            .SqlParaClear()
            Assert.Equal({"TLJ1", "TLJ2"}, .ReturnDataTable().Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        End With
    End Sub

    ''' <summary>
    ''' Focuses the list row whose field holds value and lets pending events run, so the screen's
    ''' detail and action bar follow that row before the next press; RowOf throws if the value is
    ''' absent.
    ''' </summary>
    Private Shared Sub Focus(screen As Form, field As String, value As String)
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        list.FocusedRowHandle = RowOf(list, field, value)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs one SQL statement on the shared JS_SVR command object outside a transaction;
    ''' SqlParaClear drops parameters left by whatever used the object last.
    ''' </summary>
    Private Shared Sub Exec(sql As String)
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            .ExecNonTrans()
        End With
    End Sub

    <Fact>
    Public Sub GridLayout_ColumnShownOrHiddenInTheColumnSettingsIsSoNextSession()
        Dim screen = Session.Open("CLQ")
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        ' The column's state is read first and its opposite asserted, so the test passes whichever
        ' state an earlier run left saved.
        Dim shown = grid.Columns("ProvinceName").Visible
        Dim menu As New DevExpress.XtraGrid.Menu.GridViewMenu(grid)
        ' MenuShowing is called with a hit on a row cell, building the grid's context menu as a
        ' right-click would.
        CType(grid, JS_GridView).MenuShowing(New DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs(GridMenuType.Row, menu,
            New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo With {.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.RowCell, .RowHandle = 0}, Point.Empty))
        ' The column settings dialog: Edit, flip ProvinceName's IsVisible, Save, then Close, all
        ' done from the timer inside the dialog's loop.
        Using WhenShown(Of AP_GridHide)(Sub(editor)
                                            Session.Press(editor, "btnEdit")
                                            Dim columns = Session.Find(Of GridView)(editor, "dgvDetail")
                                            columns.SetRowCellValue(RowOf(columns, "ColName", "ProvinceName"), "IsVisible", Not shown)
                                            Session.Press(editor, "btnSave")
                                            Session.Press(editor, "btnClose")
                                        End Sub)
            ' The menu item is picked by its Tag mnuHide and clicked; OnClick blocks while the
            ' dialog is open.
            menu.Items.Cast(Of DevExpress.Utils.Menu.DXMenuItem).Single(Function(m) "mnuHide".Equals(m.Tag)).OnClick()
        End Using
        ' SetupLoad reloads the saved settings, as a new session would, before CLQ is opened
        ' again.
        Program.SetupLoad()
        grid = Session.Find(Of GridView)(Session.Open("CLQ"), "dgvList")
        Assert.Equal(Not shown, grid.Columns("ProvinceName").Visible)
    End Sub

    <Fact>
    Public Sub ImportExcel_TheSheetsRowsLandInTheDistrictList()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "CLQ.xlsx")
        Dim districts As New Welvotro.CL.CL_clsDistrictList
        districts.ListLoad(" WHERE (DistrictID='TQLIBS')")
        ' A district TQLIBS left by an earlier run is deleted, so the import adds it afresh and
        ' the row count below means this import.
        If districts.ListData.Rows.Count > 0 Then districts.ListDel()
        ' The workbook's sheet is named CL_tmpDistrictList; its first row holds the column names
        ' and the second the district.
        WriteXlsx(file, "CL_tmpDistrictList", {"DistrictID", "DistrictName", "ProvinceID"}, {"TQLIBS", "Quận thử", ""})
        Dim screen = Session.Open("CLQ")
        ' In the import dialog: the path typed, SaveEnable forced on, a first Save that reads the
        ' file's sheets, the sheet row selected, and a second Save that imports it.
        Using WhenShown(Of AP_ImportExcel)(Sub(import)
                                               Session.Find(Of Control)(import, "txtFile").Text = file
                                               Session.Find(Of JS_ActionBar)(import, "JS_ActionBar1").SaveEnable = True
                                               Session.Press(import, "btnSave")
                                               Session.Find(Of GridView)(import, "dgvSheet").SelectRow(0)
                                               Session.Press(import, "btnSave")
                                           End Sub)
            Dim tool = Session.Find(Of JS_Button)(screen, "btnTool")
            ' The import is reached through the drop-down item btnExcel of the screen's Tool
            ' button.
            tool.MenuStrip.Items("btnExcel").PerformClick()
        End Using
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        ' The list then shows a single row, the imported district with its name.
        Assert.Equal(1, grid.RowCount)
        Assert.Equal("Quận thử", grid.GetRowCellValue(0, "DistrictName"))
    End Sub

    <Fact>
    Public Sub LangForm_EnglishTextSavedThereIsTheScreensCaptionInEnglish()
        ' The language form is opened on the CLQ screen itself, so its rows list that screen's
        ' controls by CtrlName.
        Dim screen = CType(Session.Open("CLQ"), JS_Form)
        Using WhenShown(Of JS_LangForm)(Sub(lang)
                                            Session.Press(lang, "btnEdit")
                                            Dim texts = Session.Find(Of GridView)(lang, "dgvList")
                                            ' The row of the form itself, found by the screen's
                                            ' Name, gets its English text in Text2.
                                            texts.SetRowCellValue(RowOf(texts, "CtrlName", screen.Name), "Text2", "District list")
                                            Session.Press(lang, "btnSave")
                                            Session.Press(lang, "btnClose")
                                        End Sub)
            Call New JS_LangForm With {.Form = screen}.ShowDialog()
        End Using
        ' With JS_LangID set to EG, a newly opened CLQ takes the saved caption; Finally restores
        ' VN for the other tests.
        JS_LangID = "EG"
        Try
            Assert.Equal("District list", Session.Open("CLQ").Text)
        Finally
            JS_LangID = "VN"
        End Try
    End Sub

    <Fact>
    Public Sub DigitalSign_WithoutAUsbTokenSaysSoAndWritesNoSignedFile()
        Dim signed = IO.Path.Combine(IO.Path.GetTempPath(), "TLIBS_Signed.pdf")
        ' The signed file is deleted first, so its absence at the end shows this call wrote
        ' nothing; File.Delete does not complain when the file is missing.
        IO.File.Delete(signed)
        Dim message As String = Nothing
        ' The error box's message is kept and the box closed with OK.
        Using WhenShown(Of JS_MsgShow)(Sub(box)
                                           message = box.Msg
                                           box.DialogResult = DialogResult.OK
                                       End Sub)
            ' USBToken returns False without a token; the input name is the output name with
            ' _Signed removed.
            Assert.False(New JS_DigitalSign With {.PdfFileName1 = signed.Replace("_Signed", ""), .PdfFileName2 = signed, .Signer = "ADMIN", .PinCode = "1234"}.USBToken())
        End Using
        Assert.Contains("USB Token not found", message)
        Assert.False(IO.File.Exists(signed))
    End Sub

    ' Runs the action on the first dialog of that type that opens meanwhile, as the user working in it.
    Private Shared Function WhenShown(Of T As Form)(action As Action(Of T)) As IDisposable
        ' The timer ticks on the UI thread every 100 ms and keeps ticking inside a modal dialog's
        ' message loop, which is how the action reaches a dialog that a blocked press has opened.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' A form of type T counts when it is modal and visible, so one
                                   ' left open in the background is passed over.
                                   Dim dialog = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                   If dialog Is Nothing Then Return
                                   ' The timer stops before the action runs, so a later tick
                                   ' cannot start the action a second time while it works.
                                   timer.Stop()
                                   action(dialog)
                               End Sub
        timer.Start()
        ' The timer itself is the IDisposable; ending the Using disposes it, which also stops it
        ' when no dialog ever came.
        Return timer
    End Function

    ' A workbook of one sheet: a header row and the rows given.
    Private Shared Sub WriteXlsx(file As String, sheet As String, ParamArray rows As String()())
        ' Puts the XML declaration before each part's body.
        Dim xml = Function(body As String) "<?xml version=""1.0"" encoding=""UTF-8""?>" & body
        ' Each value becomes an inline-string cell escaped for XML by SecurityElement.Escape;
        ' cells carry no references, so their order in the row gives their columns.
        Dim cells = String.Concat(rows.Select(Function(r) "<row>" & String.Concat(r.Select(Function(v) "<c t=""inlineStr""><is><t>" & Security.SecurityElement.Escape(v) & "</t></is></c>")) & "</row>"))
        Dim ns = "http://schemas.openxmlformats.org/"
        Dim zips = Reflection.Assembly.Load("System.IO.Compression, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089")
        ' ZipArchive is created late-bound from the assembly loaded by name; value 1 of
        ' ZipArchiveMode is Create, and the archive takes over the new file's stream.
        Dim zip As Object = Activator.CreateInstance(zips.GetType("System.IO.Compression.ZipArchive"), IO.File.Create(file), [Enum].ToObject(zips.GetType("System.IO.Compression.ZipArchiveMode"), 1))
        ' The five parts a minimal workbook needs: content types, the package's link to the
        ' workbook, the workbook naming its one sheet, the workbook's link to that sheet, and the
        ' sheet's rows.
        For Each part In {({"[Content_Types].xml", "<Types xmlns=""" & ns & "package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/><Override PartName=""/xl/worksheets/sheet1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/></Types>"}),
                          ({"_rels/.rels", "<Relationships xmlns=""" & ns & "package/2006/relationships""><Relationship Id=""rId1"" Type=""" & ns & "officeDocument/2006/relationships/officeDocument"" Target=""xl/workbook.xml""/></Relationships>"}),
                          ({"xl/workbook.xml", "<workbook xmlns=""" & ns & "spreadsheetml/2006/main"" xmlns:r=""" & ns & "officeDocument/2006/relationships""><sheets><sheet name=""" & sheet & """ sheetId=""1"" r:id=""rId1""/></sheets></workbook>"}),
                          ({"xl/_rels/workbook.xml.rels", "<Relationships xmlns=""" & ns & "package/2006/relationships""><Relationship Id=""rId1"" Type=""" & ns & "officeDocument/2006/relationships/worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>"}),
                          ({"xl/worksheets/sheet1.xml", "<worksheet xmlns=""" & ns & "spreadsheetml/2006/main""><sheetData>" & cells & "</sheetData></worksheet>"})}
            ' Each entry is written and closed before the next is created, as a Create-mode
            ' archive writes one entry at a time.
            Using w As New IO.StreamWriter(CType(zip.CreateEntry(part(0)).Open(), IO.Stream))
                w.Write(xml(part(1)))
            End Using
        Next
        ' Disposing the archive writes the zip's directory and closes the file, after which the
        ' import can read it.
        zip.Dispose()
    End Sub

    <Fact>
    Public Sub ReportPreview_DataSheetWritesTheSavedAccountIntoAnExcelSheet()
        ' Account T9994 is made again through its class with iSave 2, so the export has a known
        ' row with a known name.
        Dim accounts As New Welvotro.CL.CL_clsAccountList With {.iSave = 2}
        accounts.ListLoad(" WHERE (AccountID='T9994')")
        If accounts.ListData.Rows.Count > 0 Then accounts.ListDel()
        Dim row = accounts.ListAdd()
        row("AccountID") = "T9994" : row("AccountName1") = "Tiền sheet thử" : row("iAccount") = 1
        Assert.True(accounts.ListSave())
        ' The export folder under the temp path is created if missing; the files already there are
        ' noted so only the new workbook is opened.
        Dim folder = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "Excel")).FullName
        Dim before = IO.Directory.GetFiles(folder)
        Session.Press(Session.Open("CLA"), "btnPrint")
        Application.DoEvents()
        ' The preview is the last FR_frmMaster open; its FastReport PreviewControl's ToolBar is
        ' cast to ToolStrip to reach the drop-down items.
        Dim bar = CType(Session.Find(Of FastReport.Preview.PreviewControl)(Application.OpenForms.OfType(Of Welvotro.FR.FR_frmMaster).Last(), "prcFastReport").ToolBar, ToolStrip)
        Using Session.Answer(DialogResult.OK)
            ' The export item is found by its text among every drop-down item, and the dialog it
            ' raises is answered OK.
            bar.Items.OfType(Of ToolStripDropDownItem).SelectMany(Function(i) i.DropDownItems.Cast(Of ToolStripItem)).Single(Function(i) i.Text = "Data Sheet (Excel)").PerformClick()
        End Using
        ' Values are matched with their XML delimiters, >T9994<, so a longer text that merely
        ' contains them does not count.
        Assert.Contains(IO.Directory.GetFiles(folder).Except(before).Select(AddressOf SheetText), Function(s) s.Contains(">T9994<") AndAlso s.Contains(">Tiền sheet thử<"))
    End Sub

    ' Add, Edit, Delete, Undo, Save, Close of the screen's action bar: enabled or not.
    Private Shared Function Buttons(screen As Form) As Boolean()
        ' Each button is looked up on the screen by name, in the fixed order Add, Edit, Delete,
        ' Undo, Save, Close, and its Enabled state read.
        Return {"btnAdd", "btnEdit", "btnDel", "btnUndo", "btnSave", "btnClose"}.Select(Function(b) Session.Find(Of Control)(screen, b).Enabled).ToArray()
    End Function

    ' Clicks that button of the message box or dialog that opens meanwhile, as the user does.
    Private Shared Function Click(button As String) As IDisposable
        ' Unlike WhenShown this timer is not stopped on a hit: each tick presses the named button
        ' on every modal form, so all the confirmations a press raises are answered until the
        ' Using ends.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToArray()
                                       Dim b = f.Controls.Find(button, True)
                                       ' A visible control of that name is pressed; it is cast to
                                       ' a WinForms Button.
                                       If b.Length > 0 AndAlso b(0).Visible Then CType(b(0), Button).PerformClick()
                                   Next
                               End Sub
        timer.Start()
        Return timer
    End Function

    ' The first sheet of an .xlsx (late-bound: the tests reference no zip assembly).
    Private Shared Function SheetText(file As String) As String
        ' ZipFile.OpenRead is found by reflection and invoked on the file; the archive it returns
        ' is late-bound, so GetEntry and Dispose resolve at run time.
        Dim zip As Object = Reflection.Assembly.Load("System.IO.Compression.FileSystem, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089").GetType("System.IO.Compression.ZipFile").GetMethod("OpenRead").Invoke(Nothing, {file})
        Try
            ' Only sheet1.xml is read, as one string of XML.
            Return New IO.StreamReader(CType(zip.GetEntry("xl/worksheets/sheet1.xml").Open(), IO.Stream)).ReadToEnd()
        Finally
            zip.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Compares with the shared Object.Equals, so value must match the cell's type as well as its
    ''' content; when no row matches, an ArgumentException names value and field.
    ''' </summary>
    Private Shared Function RowOf(view As GridView, field As String, value As Object) As Integer
        For i = 0 To view.RowCount - 1
            If Equals(view.GetRowCellValue(i, field), value) Then Return i
        Next
        Throw New ArgumentException(value & " is not in " & field)
    End Function

End Class
