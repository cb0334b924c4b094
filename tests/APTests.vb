' Exercises AP's shared screens and helpers against the running program and database. The areas
' covered are templates and their report, the connection list and backup, the print list picker,
' task and entry panels, content terms, menu routing, language capture, period locking, numbering,
' data checks and voucher rules. Each test seeds or clears its own rows with Exec, then opens
' screens through Session or builds AP forms directly. Results are checked on grids, on dialog
' properties or through Rows. Modal dialogs go through OnDialog, which waits until the dialog has
' settled, runs the given work on it from a timer tick and rethrows any failure after it closes.
Imports DevExpress.XtraGrid.Views.Grid

<Collection("Program")>
Public Class APTests

    ''' <summary>
    ''' Runs one unparameterised statement on the shared JS_SVR, clearing parameters first so none
    ''' carry over from an earlier call.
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
    ''' This version acts on a form only once the same instance is found on two ticks in a row, so
    ''' it has been open for at least one 100 ms interval. Unlike the stock tests' version, it makes
    ''' no visibility check.
    ''' </summary>
    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
        Dim failed As Exception = Nothing
        Dim seen As T = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault()
                                   ' A new or different instance is remembered and waited on
                                   ' again, so a form replaced between ticks restarts the wait.
                                   If f Is Nothing OrElse f IsNot seen Then seen = f : Return
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                       ' On failure, iStatus goes to 0 and the dialog is cancelled
                                       ' so open returns. On success, work must close the dialog
                                       ' itself, as the tests below do by pressing a closing
                                       ' button, calling Close or setting DialogResult.
                                       If TypeOf f Is JS_Form Then CType(CObj(f), JS_Form).iStatus = 0
                                       f.DialogResult = DialogResult.Cancel
                                   End Try
                               End Sub
        timer.Start()
        open()
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    ''' <summary>
    ''' Reads the control through a non-public instance property named field and raises its
    ''' protected OnClick directly. It serves buttons that are reached by member name rather than
    ''' through Session.Press.
    ''' </summary>
    Private Shared Sub Click(screen As Form, field As String)
        Dim button = CType(screen.GetType().GetProperty(field, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(button, {EventArgs.Empty})
    End Sub

    Private Shared Function Rows(sql As String) As String()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Return .ReturnDataTable().Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
        End With
    End Function

    Private Shared Function SheetText(file As String) As String
        ' Loads the compression assembly by name and calls ZipFile.OpenRead late-bound. zip is
        ' therefore an Object, and GetEntry, Open and Dispose are resolved at run time.
        Dim zip As Object = Reflection.Assembly.Load("System.IO.Compression.FileSystem, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089").GetType("System.IO.Compression.ZipFile").GetMethod("OpenRead").Invoke(Nothing, {file})
        ' An .xlsx workbook is a zip archive, and the first sheet's XML is returned as raw text,
        ' which is enough for a Contains check.
        Using data As New IO.StreamReader(CType(zip.GetEntry("xl/worksheets/sheet1.xml").Open(), IO.Stream))
            SheetText = data.ReadToEnd()
        End Using
        zip.Dispose()
    End Function

    <Fact>
    Public Sub Template_AddsARowAndItComesBackOnReopen()
        ' Removed first so the add does not meet the row left by an earlier run.
        Exec("DELETE FROM AP_tblTemplate WHERE TemplateID = 'APT1'")
        Dim screen = Session.Open("TEMP2")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtTemplateID", "APT1")
        Session.Enter(screen, "txtTemplateName", "Mẫu một")
        Session.Enter(screen, "cldEntryDate", JS_CurrentDate)
        Session.Enter(screen, "calAmount", 123.5D)
        Session.Press(screen, "btnSave")
        ' iStatus is expected back at 1 once the save is accepted.
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        ' The list is read from a freshly opened TEMP2, and Single fails on a missing or
        ' duplicated APT1.
        Dim grid = Session.Find(Of GridView)(Session.Open("TEMP2"), "dgvList")
        Dim row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "TemplateID")) = "APT1")
        Assert.Equal(123.5D, CDec(grid.GetRowCellValue(row, "Amount")))
    End Sub

    <Fact>
    Public Sub TemplateReport_ShowsThePeriodsRowsOnTheGridInThePivotAndInPrint()
        Exec("DELETE FROM AP_tblTemplate WHERE TemplateID = 'APR1'")
        ' The row is dated today in the current branch, so it falls in the period the report opens
        ' on.
        Exec("INSERT INTO AP_tblTemplate (TemplateID, TemplateName, EntryDate, Amount, BranchID) VALUES ('APR1', 'Báo cáo', CURDATE(), 77, '" & JS_BranchID & "')")
        Dim screen = Session.Open("TEMP1")
        ' The period picker starts on today's period, which is why no period is entered before
        ' btnGrid.
        Assert.Equal(JS_GetPeriodID(Today), Session.Find(Of AP.AP_ucPeriodDate)(screen, "AP_PeriodDate1").PeriodID)
        Session.Press(screen, "btnGrid")
        Dim grid = Session.Find(Of GridView)(screen, "dgvView")
        Dim row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "TemplateID")) = "APR1")
        Assert.Equal(77D, CDec(grid.GetRowCellValue(row, "Amount")))
        Dim pivot = IO.Path.Combine(IO.Path.GetTempPath(), "AP_rptTemplate.xlsx")
        ' Deleted first so the check reads the file this press writes, not one left by an earlier
        ' run.
        IO.File.Delete(pivot)
        Session.Press(screen, "btnPivot")
        Assert.Contains("APR1", SheetText(pivot))
        Session.Press(screen, "btnPrint")
        ' The preview is the last report form among the MDI children. Its pages are DataGridViews
        ' inside the first child of prcFastReport, and they are searched for any row holding APR1.
        Dim preview = screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last()
        Dim pages = Session.Find(Of Control)(preview, "prcFastReport").Controls(0).Controls.OfType(Of DataGridView)()
        Assert.Contains(pages.SelectMany(Function(g) CType(g.DataSource, DataTable).Rows.Cast(Of DataRow)), Function(r) r.ItemArray.Contains("APR1"))
    End Sub

    <Fact>
    Public Sub DataList_SavesAConnectionAndItComesBackOnReopen()
        ' Cleared first, then added through the screen and read back from a reopened list.
        Exec("DELETE FROM MRP_tblCnn WHERE CustomerID = 'APCNN'")
        Dim screen = Session.Open("CNN")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtCustomerID", "APCNN")
        Session.Enter(screen, "txtSqlData", "welvotro_apcnn")
        Session.Enter(screen, "txtRemark", "Khách một")
        Session.Press(screen, "btnSave")
        Dim grid = Session.Find(Of GridView)(Session.Open("CNN"), "dgvList")
        Dim row = Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, "CustomerID")) = "APCNN")
        Assert.Equal("welvotro_apcnn", grid.GetRowCellValue(row, "SqlData"))
    End Sub

    <Fact>
    Public Sub PrintPicker_SavesThePickedUsersUnderTheReportsSession()
        ' Adds a second user, so the picker has two users to tick.
        Session.UserAdd("APU2", "x", False)
        Dim main = Session.Open("ADLG")
        ' The print screen opens from the btnPrt entry of btnTool's menu. DoEvents lets it show
        ' before it is looked up as the last open report form.
        Session.Find(Of JS_Button)(main, "btnTool").MenuStrip.Items("btnPrt").PerformClick()
        Application.DoEvents()
        Dim report = Application.OpenForms.OfType(Of Welvotro.AD.YY_rptAction).Last()
        Dim picker = Session.Find(Of Welvotro.AP.AP_ucPrintListed)(report, "AP_UserList1")
        ' This is the picker's text box; its first button opens the list dialog.
        Dim box = Session.Find(Of DevExpress.XtraEditors.ButtonEdit)(picker, "txtID")
        OnDialog(Of Welvotro.AP.AP_frmPrintList)(Sub(f)
                                                     ' Find fills the list before any row can be ticked.
                                                     Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                                                     Dim list = Session.Find(Of JS_GridView)(f, "dgvList")
                                                     For i = 0 To list.RowCount - 1
                                                         If {"ADMIN", "APU2"}.Contains(CStr(list.GetRowCellValue(i, "PrintID"))) Then list.CheckSelection.SelectRow(i, True)
                                                     Next
                                                     Session.Press(f, "btnSave")
                                                 End Sub, Sub() box.PerformClick(box.Properties.Buttons(0)))
        ' With a ticked list, the picker shows <Listed> rather than a single ID.
        Assert.Equal("<Listed>", picker.Text)
        Session.Press(report, "btnGrid")
        ' The picks are read back under list ADU and the report's own SessionID, sorted so that
        ' their order is fixed.
        Assert.Equal({"ADMIN", "APU2"}, Rows("SELECT PrintID FROM CZ_tblPrintListed WHERE ListID = 'ADU' AND SessionID = '" & report.ParaFR.SessionID & "' ORDER BY 1"))
    End Sub

    <Fact>
    Public Sub PrintListed_FirstLoadWithoutAFilterListsTheRowsOfItsList()
        Dim listed As New Welvotro.AP.CZ_clsPrintListed With {.ListID = "ADB"}
        ' An empty filter on the first load must still list the rows of ADB, checked here by one
        ' known row, CN01.
        listed.DataLoad("")
        Assert.Contains("CN01", listed.DataList.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("PrintID"))))
    End Sub

    <Fact>
    Public Sub TaskPanel_AddsATaskToTheEntryAndListsIt()
        ' Cleared so that the panel lists only the task added here.
        Exec("DELETE FROM AP_tblTask WHERE MenuID = 'TEMP2' AND MRowID = 'APT9'")
        Dim main = Session.Open("TEMP2").MdiParent
        ' The panel is raised for menu TEMP2 and entry APT9, and is then found by name on the main
        ' form.
        Welvotro.AP.Func.AP_ShowTaskPanel(New Welvotro.AP.AP_clsTasks With {.MenuID = "TEMP2", .MRowID = "APT9", .EntryID = "APT9"})
        Dim panel = Session.Find(Of Welvotro.AP.AP_ucTask)(main, "AP_ucTask")
        OnDialog(Of Welvotro.AP.AP_frmTasks)(Sub(f)
                                                 Session.Enter(f, "slkAssignTo", "ADMIN")
                                                 Session.Enter(f, "txtTaskText", "Gọi lại khách")
                                                 Session.Press(f, "btnSave")
                                             End Sub, Sub() Session.Press(panel, "btnAdd"))
        Dim grid = Session.Find(Of GridView)(panel, "dgvTasks")
        ' Exactly one row is expected, because the delete above removed any earlier task for this
        ' entry.
        Assert.Equal(1, grid.RowCount)
        Assert.Equal("Gọi lại khách", grid.GetRowCellValue(0, "TaskText"))
    End Sub

    <Fact>
    Public Sub ZoomPicture_ShowsTheBranchLogoOnDoubleClick()
        Dim screen = Session.Open("ADB")
        Dim logo = Session.Find(Of DevExpress.XtraEditors.PictureEdit)(screen, "imgLogo")
        ' A fresh 8×8 bitmap gives an image to zoom and a reference to compare with.
        logo.Image = New Bitmap(8, 8)
        Dim shown As Image = Nothing
        ' The double-click is raised through the protected OnDoubleClick. This OnDialog leaves the
        ' dialog open on success, so work closes the zoom dialog itself.
        OnDialog(Of Welvotro.AP.AP_frmZoomPic)(Sub(f)
                                                   shown = Session.Find(Of DevExpress.XtraEditors.PictureEdit)(f, "picZoom").Image
                                                   f.Close()
                                               End Sub, Sub() GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(logo, {EventArgs.Empty}))
        ' Assert.Same requires the zoom dialog to show the very same Image instance, not a copy.
        Assert.Same(logo.Image, shown)
    End Sub

    <Fact>
    Public Sub Content_SavesATermAsDefaultAndAnotherDocumentGetsIt()
        ' The terms of both documents are cleared, so each starts empty.
        Exec("DELETE FROM AP_tblContent WHERE MRowID IN ('APC1', 'APC2')")
        ' Builds the content dialog with JS_MenuAllow for PO, for document doc under transaction
        ' APC, and shows it modally. It then runs work, keeps the dialog's grid and closes it.
        Dim content = Function(doc As String, work As Action(Of Form)) As GridView
                          Dim grid As GridView = Nothing
                          OnDialog(Of Welvotro.AP.AP_frmContent)(Sub(f)
                                                                     work(f)
                                                                     grid = Session.Find(Of GridView)(f, "dgvList")
                                                                     f.Close()
                                                                 End Sub, Sub()
                                                                              Dim screen As New Welvotro.AP.AP_frmContent With {.MenuAllow = New JS_MenuAllow("PO")}
                                                                              screen.Content.TransID = "APC" : screen.Content.MRowID = doc : screen.Content.DocID = doc
                                                                              screen.ShowDialog()
                                                                          End Sub)
                          Return grid
                      End Function
        ' For APC1, a term is added and saved through the action bar, and then the form's own
        ' btnSave is clicked by member name.
        content("APC1", Sub(f)
                            Dim bar = Session.Find(Of Control)(f, "JS_ActionBar1")
                            Session.Press(bar, "btnAdd")
                            Session.Enter(f, "txtRemark", "Điều khoản")
                            Session.Enter(f, "txtMsgTitle", "Thanh toán")
                            Session.Enter(f, "txtMsgText", "Trong 30 ngày")
                            Session.Press(bar, "btnSave")
                            Click(f, "btnSave")
                        End Sub)
        Dim got = content("APC2", Sub(f)
                                      ' For APC2, btnGet opens the term picker as a nested dialog.
                                      ' The outer timer has already stopped, so the inner
                                      ' OnDialog's timer, ticking in the picker's loop, handles
                                      ' it.
                                      OnDialog(Of Welvotro.AP.AP_frmContentGet)(Sub(g)
                                                                                    Dim list = Session.Find(Of GridView)(g, "dgvList")
                                                                                    ' Focuses APC1's term and takes it with btnPrint.
                                                                                    list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "MRowID")) = "APC1")
                                                                                    Session.Press(g, "btnPrint")
                                                                                End Sub, Sub() Click(f, "btnGet"))
                                  End Sub)
        ' APC2 now holds exactly the one term taken from APC1.
        Assert.Equal(1, got.RowCount)
        Assert.Equal("Trong 30 ngày", got.GetRowCellValue(0, "MsgText"))
    End Sub

    <Fact>
    Public Sub MenuTran_OpensTheMenuBeforeTheAtSignAndNothingWithoutIt()
        Dim main = Session.Open("TEMP1").MdiParent
        ' Nothing stands before the @, so no screen opens and only the TEMP1 screen remains
        ' besides the dashboard.
        Welvotro.AP.AP_Menu.FR_Tran(New JS_ParaFR With {.EntryID = "@TEMP2"})
        Assert.Equal(1, main.MdiChildren.Count(Function(f) Not TypeOf f Is Welvotro.AD.AD_frmDashboard))
        ' With TEMP2 before the @, its template screen opens as the newest MDI child.
        Welvotro.AP.AP_Menu.FR_Tran(New JS_ParaFR With {.EntryID = "TEMP2@APT1"})
        Assert.IsType(Of Welvotro.AP.AP_frmTemplate)(main.MdiChildren.Last())
    End Sub

    <Fact>
    Public Sub MenuReport_ReachesTheModulesReportScreen()
        Dim main = Session.Open("TEMP1").MdiParent
        ' Module GA with menu GA12 and a one-day range opens the ledger report, which is found by
        ' form name.
        Welvotro.AP.AP_Menu.FR_Call(New JS_ParaFR With {.ModuleID = "GA", .MenuID = "GA12", .Date1 = Today, .Date2 = Today})
        Assert.Contains(main.MdiChildren, Function(f) f.Name = "GA_rptLedger")
    End Sub

    <Fact>
    Public Sub LangGet_SavesTheTextsOfAPsAndAModulesForms()
        ' Cleared so that any rows found afterwards were written by these two calls.
        Exec("DELETE FROM AP_tblLangForm WHERE FormName IN ('AP_frmRemark', 'HA_frmPayment')")
        ' LGAP captures AP's forms and LGHA another module's; each check looks at one form of
        ' each.
        Welvotro.AP.AP_Menu.LangGet("LGAP")
        Welvotro.AP.AP_Menu.LangGet("LGHA")
        Assert.NotEmpty(Rows("SELECT CtrlName FROM AP_tblLangForm WHERE FormName = 'AP_frmRemark'"))
        Assert.NotEmpty(Rows("SELECT CtrlName FROM AP_tblLangForm WHERE FormName = 'HA_frmPayment'"))
    End Sub

    <Fact>
    Public Sub PeriodLock_RefusesAReversedRangeAndSavesTheOpenPayrollPeriods()
        ' PeriodID3 and PeriodID4 are joined with | and split back, to be restored in Finally
        ' whatever the test does.
        Dim kept = Rows("SELECT CONCAT(PeriodID3, '|', PeriodID4) FROM AD_tblSetup")(0).Split("|"c)
        Try
            ' Opens the lock dialog for module 2, enters the two periods as text and presses
            ' btnPrint. A refused range leaves the result at None, so the dialog is closed, and
            ' Close on a modal form gives Cancel.
            Dim lock = Function(period1 As String, period2 As String) As DialogResult
                           Dim dialog As New Welvotro.AP.AP_frmPeriod_Lock With {.iModule = 2, .PeriodID = ""}
                           OnDialog(Of Welvotro.AP.AP_frmPeriod_Lock)(Sub(f)
                                                                          Session.Find(Of Control)(f, "cmbPeriodID1").Text = period1
                                                                          Session.Find(Of Control)(f, "cmbPeriodID2").Text = period2
                                                                          Session.Press(f, "btnPrint")
                                                                          If f.DialogResult = DialogResult.None Then f.Close()
                                                                      End Sub, Sub() dialog.ShowDialog())
                           Return dialog.DialogResult
                       End Function
            ' A range whose end comes before its start is refused.
            Assert.Equal(DialogResult.Cancel, lock("2026/06", "2026/01"))
            Assert.Equal(DialogResult.OK, lock("2026/02", "2026/05"))
            ' A forward range is saved as the setup's two periods; exactly one setup row is
            ' expected.
            Assert.Equal({"2026/02|2026/05"}, Rows("SELECT CONCAT(PeriodID3, '|', PeriodID4) FROM AD_tblSetup"))
        Finally
            Exec("UPDATE AD_tblSetup SET PeriodID3 = '" & kept(0) & "', PeriodID4 = '" & kept(1) & "'")
        End Try
    End Sub

    <Fact>
    Public Sub ItemMulti_ReturnsTheTickedItemsButNotLockedOnes()
        ' Two open items and one locked item, replaced on each run.
        Exec("DELETE FROM CL_tblItemList WHERE ItemID IN ('API1', 'API2', 'API3')")
        Exec("INSERT INTO CL_tblItemList (ItemID, ItemName1, IsLocked) VALUES ('API1', 'Hàng một', 0), ('API2', 'Hàng hai', 0), ('API3', 'Hàng khóa', 1)")
        Dim picker As New Welvotro.AP.AP_frmItemMulti
        ' Except carries the filter (IsLocked=0) that the list applies, while ListID, FilterID and
        ' MenuID all name CLI.
        picker.List.ListID = "CLI" : picker.List.FilterID = "CLI" : picker.List.MenuID = "CLI" : picker.List.Except = "(IsLocked=0)"
        Dim offered As String() = Nothing
        OnDialog(Of Welvotro.AP.AP_frmItemMulti)(Sub(f)
                                                     Session.Find(Of JS_FindBar)(f, "JS_FindBar1").Find()
                                                     Dim list = Session.Find(Of GridView)(f, "dgvList")
                                                     ' The offered IDs are read before ticking;
                                                     ' Array.IndexOf gives -1 if API2 is not offered.
                                                     offered = Enumerable.Range(0, list.RowCount).Select(Function(i) CStr(list.GetRowCellValue(i, "PrintID"))).ToArray()
                                                     list.FocusedRowHandle = Array.IndexOf(offered, "API2")
                                                     list.SelectRow(list.FocusedRowHandle)
                                                     Session.Press(f, "btnSave")
                                                 End Sub, Sub() Assert.Equal(DialogResult.OK, picker.ShowDialog()))
        ' API1 is offered but not ticked, so it is missing from SelectedList, and API3 is never
        ' offered.
        Assert.Contains("API1", offered)
        Assert.DoesNotContain("API3", offered)
        Assert.Contains("API2", picker.SelectedList)
        Assert.DoesNotContain("API1", picker.SelectedList)
    End Sub

    <Fact>
    Public Sub ItemSum_ShowsAnItemsTotalAndSpreadsAChangedTotalOverItsLines()
        ' Two lines of one item, holding 2 and 6 in the first unit.
        Dim lines As New DataTable
        For Each c In {"RowID", "ItemID", "ItemName1", "ColorID", "SizeID", "UMID1", "UMID2"}
            lines.Columns.Add(c, GetType(String))
        Next
        For Each c In {"QtyUM1", "QtyUM2", "Factor1"}
            lines.Columns.Add(c, GetType(Decimal))
        Next
        lines.Columns.Add("iDecUM1", GetType(Byte)) : lines.Columns.Add("iDecUM2", GetType(Byte))
        lines.Rows.Add("R1", "API1", "Hàng một", "", "", "CAI", "THUNG", 2D, 0D, 1D, 0, 0)
        lines.Rows.Add("R2", "API1", "Hàng một", "", "", "CAI", "THUNG", 6D, 0D, 1D, 0, 0)
        Dim total As Object = Nothing
        OnDialog(Of Welvotro.AP.AP_frmItemSum2)(Sub(f)
                                                    Dim grid = Session.Find(Of GridView)(f, "dgvItem")
                                                    ' The dialog sums by item: 2 + 6 = 8.
                                                    total = grid.GetRowCellValue(0, "QtyUM1")
                                                    ' A total of 16 is spread in proportion: 2/8 × 16 =
                                                    ' 4 and 6/8 × 16 = 12.
                                                    grid.SetRowCellValue(0, "QtyUM1", 16D)
                                                    Session.Press(f, "btnPrint")
                                                End Sub, Sub() Assert.Equal(DialogResult.OK, New Welvotro.AP.AP_frmItemSum2 With {.ItemData = lines, .FldItemName = "ItemName1", .iStatus = 3}.ShowDialog()))
        Assert.Equal(8D, CDec(total))
        Assert.Equal({4D, 12D}, lines.Rows.Cast(Of DataRow).Select(Function(r) CDec(r("QtyUM1"))))
    End Sub

    <Fact>
    Public Sub ItemInherit_RefusesAnEmptyEntryAndReturnsTheTypedOne()
        Dim dialog As New Welvotro.AP.AP_frmItemInherit
        ' Starts as None, so the check shows that the first press left the dialog open without a
        ' result.
        Dim refused = DialogResult.None
        OnDialog(Of Welvotro.AP.AP_frmItemInherit)(Sub(f)
                                                       ' The first press, with an empty entry, must leave
                                                       ' DialogResult at None. The second press, with an
                                                       ' entry typed, closes with OK.
                                                       Session.Press(f, "btnPrint")
                                                       refused = f.DialogResult
                                                       Session.Enter(f, "txtEntryID", "PR0001")
                                                       Session.Press(f, "btnPrint")
                                                   End Sub, Sub() Assert.Equal(DialogResult.OK, dialog.ShowDialog()))
        Assert.Equal(DialogResult.None, refused)
        Assert.Equal("PR0001", dialog.EntryID)
    End Sub

    ''' <summary>
    ''' Delete then insert makes every run start from the same row. iClosed is not set, so it takes
    ''' the column default, which the entry tests expect to be 0.
    ''' </summary>
    Private Shared Sub EntryAdd(mRowID As String, documentID As String)
        Exec("DELETE FROM GA_tblEntry WHERE MRowID = '" & mRowID & "'")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, Memo1, BranchID, TransID, CreatorID) VALUES ('" & mRowID & "', '" & documentID & "', CURDATE(), 'Bút toán', '" & JS_BranchID & "', 'GJ', 'ADMIN')")
    End Sub

    <Fact>
    Public Sub EntryBar_ShowsTheDocumentAndClosesAndReopensIt()
        EntryAdd("APE1", "GJ-APE1")
        Dim main = Session.Open("TEMP1").MdiParent
        ' The entry panel for GJ document APE1 is shown on the main form, where it is found by
        ' name.
        Welvotro.AP.Func.AP_ShowEntryPanel(New JS_ParaFR With {.MenuID = "GJ", .MRowID = "APE1", .BranchID = JS_BranchID}, Nothing)
        Dim bar = Session.Find(Of Welvotro.AP.AP_EntryBar)(main, "AP_EntryBar")
        Assert.Equal("GJ-APE1", Session.Find(Of Control)(bar, "txtDocumentID").Text)
        ' btnCL sets iClosed to 2, and btnOP sets it back to 0.
        Session.Press(bar, "btnCL")
        Assert.Equal({"2"}, Rows("SELECT iClosed FROM GA_tblEntry WHERE MRowID = 'APE1'"))
        Session.Press(bar, "btnOP")
        Assert.Equal({"0"}, Rows("SELECT iClosed FROM GA_tblEntry WHERE MRowID = 'APE1'"))
    End Sub

    <Fact>
    Public Sub EntryClose_ClosesThePickedDocumentsFromTheEntryBar()
        EntryAdd("APE6", "GJ-APE6") : EntryAdd("APE7", "GJ-APE7") : EntryAdd("APE8", "GJ-APE8")
        ' Only APE6 and APE7 are in session APSS1's selection.
        Exec("DELETE FROM CZ_tblSelectedList WHERE SessionID = 'APSS1'")
        Exec("INSERT INTO CZ_tblSelectedList (SessionID, MRowID) VALUES ('APSS1', 'APE6'), ('APSS1', 'APE7')")
        Dim main = Session.Open("TEMP1").MdiParent
        Welvotro.AP.Func.AP_ShowEntryPanel(New JS_ParaFR With {.MenuID = "GJ", .MRowID = "APE6", .BranchID = JS_BranchID, .SessionID = "APSS1"}, Nothing)
        Dim bar = Session.Find(Of Welvotro.AP.AP_EntryBar)(main, "AP_EntryBar")
        ' btnMultiCL opens the close dialog, whose btnAdd closes the selected documents; APE8 is
        ' not selected and stays at 0.
        OnDialog(Of Welvotro.AP.AP_frmEntryClose)(Sub(f) Session.Press(f, "btnAdd"), Sub() Session.Press(bar, "btnMultiCL"))
        Assert.Equal({"APE6 2", "APE7 2", "APE8 0"}, Rows("SELECT CONCAT(MRowID, ' ', iClosed) FROM GA_tblEntry WHERE MRowID IN ('APE6', 'APE7', 'APE8') ORDER BY 1"))
    End Sub

    <Fact>
    Public Sub ReID_RefusesATakenNumberAndRenumbersTheDocument()
        EntryAdd("APE2", "GJ-APE2") : EntryAdd("APE3", "GJ-APE3")
        ' GJ-APE9 is freed so it can be taken below.
        Exec("DELETE FROM GA_tblEntry WHERE DocumentID = 'GJ-APE9'")
        Dim reID As New Welvotro.AP.AP_frmReID With {.TransID = "GJ", .TransName = "Bút toán", .MRowID = "APE2", .EntryID1 = "GJ-APE2", .MaxLen = 20}
        OnDialog(Of Welvotro.AP.AP_frmReID)(Sub(f)
                                                ' GJ-APE3 is held by APE3, so saving it must leave
                                                ' APE2's number unchanged. The free GJ-APE9 is then
                                                ' accepted, and the dialog returns OK.
                                                Session.Enter(f, "txtEntryID2", "GJ-APE3")
                                                Session.Press(f, "btnSave")
                                                Assert.Equal({"GJ-APE2"}, Rows("SELECT DocumentID FROM GA_tblEntry WHERE MRowID = 'APE2'"))
                                                Session.Enter(f, "txtEntryID2", "GJ-APE9")
                                                Session.Press(f, "btnSave")
                                            End Sub, Sub() Assert.Equal(DialogResult.OK, reID.ShowDialog()))
        Assert.Equal({"GJ-APE9"}, Rows("SELECT DocumentID FROM GA_tblEntry WHERE MRowID = 'APE2'"))
    End Sub

    <Fact>
    Public Sub ReID_NextNumberFollowsTheHighestOfItsPattern()
        ' APE4 is removed so that it can hold the first proposed number.
        Exec("DELETE FROM GA_tblEntry WHERE MRowID = 'APE4'")
        Dim reID As New Welvotro.AP.AP_frmReID With {.TransID = "GJ", .TransName = "Bút toán", .MRowID = "APE2", .EntryID1 = "GJ-APE2", .BranchID = JS_BranchID, .EntryDate = Today}
        Dim numbers As New List(Of String)
        OnDialog(Of Welvotro.AP.AP_frmReID)(Sub(f)
                                                ' btnID proposes a number; once a document holds
                                                ' that number, the next proposal must be one higher.
                                                Session.Press(f, "btnID")
                                                numbers.Add(Session.Find(Of Control)(f, "txtEntryID2").Text)
                                                EntryAdd("APE4", numbers(0))
                                                Session.Press(f, "btnID")
                                                numbers.Add(Session.Find(Of Control)(f, "txtEntryID2").Text)
                                                ' Nothing is saved: iStatus is set to 1 and the
                                                ' dialog is closed.
                                                f.iStatus = 1
                                                f.Close()
                                            End Sub, Sub() reID.ShowDialog())
        ' The last three characters are the counter. For AB-0007 the prefix is AB-0, so the next
        ' number must be AB-0008.
        Dim prefix = numbers(0).Substring(0, numbers(0).Length - 3)
        Assert.Equal(prefix & (CInt(numbers(0).Substring(prefix.Length)) + 1).ToString("000"), numbers(1))
    End Sub

    <Fact>
    Public Sub Remark_ReturnsTheEditedTextPlain()
        Dim remark As New Welvotro.AP.AP_frmRemark With {.Remark = "Giao hàng"}
        OnDialog(Of Welvotro.AP.AP_frmRemark)(Sub(f)
                                                  ' A tab becomes a comma and a space, and the double
                                                  ' space collapses, giving Giao, hàng sáng.
                                                  Session.Enter(f, "txtRemark", "Giao" & vbTab & "hàng  sáng")
                                                  Session.Press(f, "btnSave")
                                              End Sub, Sub() Assert.Equal(DialogResult.OK, remark.ShowDialog()))
        Assert.Equal("Giao, hàng sáng", remark.Remark)
    End Sub

    <Fact>
    Public Sub AutoNumber_FollowsTheSavedRuleAndTheLastNumber()
        ' Sets up the rule for GJ with a full length of 10.
        Dim rule As New Welvotro.AP.AP_clsAuto With {.AutoID = "GJ", .AutoName = "Bút toán", .iLenFull = 10}
        ' Deleted and saved afresh so that only the details set here apply.
        rule.ListDel()
        rule.ListSave()
        ' Two parts: the fixed text PK, then iAuto 4 with YYMM for the year and month. That makes
        ' a 6-character prefix, so a 10-character number leaves a 4-digit counter.
        rule.DetailLoad() : rule.DetailAdd() : rule.DetailAdd()
        rule.DetailData.Rows(0)("FixText") = "PK"
        rule.DetailData.Rows(1)("iAuto") = 4 : rule.DetailData.Rows(1)("FixText") = "YYMM"
        Assert.True(rule.DetailSave())
        Dim prefix = "PK" & Today.ToString("yyMM")
        ' Earlier documents with this prefix are removed, so 0041 is the highest and the next
        ' number is 0042.
        Exec("DELETE FROM GA_tblEntry WHERE DocumentID LIKE '" & prefix & "%'")
        EntryAdd("APE5", prefix & "0041")
        Dim number As New Welvotro.AP.AD_clsTransAuto With {.TransID = "GJ", .EntryDate = Today, .iData = 1, .BranchID = JS_BranchID, .BankAcnoID = "", .ObjectID = ""}
        number.GetNextID()
        ' The rule is removed again before the check.
        rule.ListDel()
        Assert.Equal(prefix & "0042", number.NextID)
    End Sub

    <Fact>
    Public Sub DataErr_FlagsUnknownAccountsAndAMissingProject()
        Exec("DELETE FROM GA_tblEntryDetail WHERE SessionID = 'APS1'")
        ' APA1 requires a project, and APZZ is not in the account list.
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, IsProj) VALUES ('APA1', 'Chi phí công trình', 1)")
        ' APR1 is on APA1 without a project, and APR2 is on the unknown account. APR3 is on APA1
        ' with project P1, set below, so it gives no error.
        Exec("INSERT INTO GA_tblEntryDetail (RowID, SessionID, AccountID, Debit) VALUES ('APR1', 'APS1', 'APA1', 5), ('APR2', 'APS1', 'APZZ', 0), ('APR3', 'APS1', 'APA1', 1)")
        Exec("UPDATE GA_tblEntryDetail SET ProjID = 'P1' WHERE RowID = 'APR3'")
        Dim errors = Welvotro.AP.Func.AP_DataErr("APS1", "GJ", JS_BranchID, Today)
        ' Sorted, so the order of the returned rows does not matter.
        Assert.Equal({"APR1 ProjID", "APR2 AccountID"}, errors.Rows.Cast(Of DataRow).Select(Function(r) r("RowID") & " " & r("ColID")).OrderBy(Function(x) x))
    End Sub

    <Fact>
    Public Sub DataView_ShowsTheDocumentsThatHoldTheSameInvoiceNumber()
        Exec("DELETE FROM GA_tblEntryDev WHERE MRowID = 'APV1'")
        ' Seeds one line carrying the invoice series and number looked up below.
        Exec("INSERT INTO GA_tblEntryDev (MRowID, SessionID, InvSeri, InvNo, InvName) VALUES ('APV1', '', 'AP/26E', '0000777', 'Khách lẻ')")
        Dim found As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            ' The lookup returns the documents holding this series and number; only the seeded one
            ' is expected.
            .SqlText = "GA_spEntryDev_Inv2"
            .SqlParaClear()
            .SqlParaAdd("@InvSeri", "AP/26E")
            .SqlParaAdd("@InvNo", "0000777")
            found = .ReturnDataTable()
        End With
        Dim view As New Welvotro.AP.AP_frmShowData With {.GridID = "INVDUP", .Msg = "Số hóa đơn bị trùng.", .Data = found}
        Dim shown As String() = Nothing
        OnDialog(Of Welvotro.AP.AP_frmShowData)(Sub(f)
                                                    ' The grid view here is named dgbData, and btnAdd
                                                    ' closes the dialog with OK.
                                                    Dim grid = Session.Find(Of DevExpress.XtraGrid.Views.Base.ColumnView)(f, "dgbData")
                                                    shown = Enumerable.Range(0, grid.RowCount).Select(Function(i) CStr(grid.GetRowCellValue(i, "InvName"))).ToArray()
                                                    Session.Press(f, "btnAdd")
                                                End Sub, Sub() Assert.Equal(DialogResult.OK, view.ShowDialog()))
        Assert.Equal({"Khách lẻ"}, shown)
    End Sub

    <Fact>
    Public Sub DataList_BacksUpTheCustomersDatabaseIntoItsFolder()
        ' Uses a unique temporary folder for each run, named by clock ticks.
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "APBAK" & Now.Ticks)
        IO.Directory.CreateDirectory(folder)
        Process.Start("chmod", "777 " & folder).WaitForExit()   ' the database server writes the file
        Exec("DELETE FROM MRP_tblCnn WHERE CustomerID = 'SVR1'")
        Try
            Dim screen = Session.Open("CNN")
            Session.Press(screen, "btnAdd")
            Session.Enter(screen, "txtCustomerID", "SVR1")
            Session.Enter(screen, "txtSqlData", "welvotro")
            Session.Enter(screen, "txtBakFolder", folder)
            ' The connection is saved before the backup, so the dump already holds its row.
            Session.Press(screen, "btnSave")
            Session.Press(screen, "btnBackup")
            ' Exactly one .Bak file is expected. Its name starts with the database name and
            ' today's date, and it holds the SVR1 row as an INSERT.
            Dim bak = IO.Directory.GetFiles(folder, "*.Bak").Single()
            Assert.StartsWith(JS_SVR.Svr.DataName & "_" & Today.ToString("yyyyMMdd"), IO.Path.GetFileName(bak))
            Assert.Contains("INSERT INTO `MRP_tblCnn` VALUES ('SVR1'", IO.File.ReadAllText(bak))
        Finally
            ' The folder and its dump are removed even when the test fails.
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    ' A voucher's rules are its start-up rows (AP_tblFrame2Sub): the order's Setup lists PO's codes; PO1 ticked off there and saved
    ' comes back on reopen, and the order then takes no line typed in by hand (DetailAdd's IsDisable("PO1")).
    <Fact>
    Public Sub VoucherRules_SetOnTheOrdersSetupComeBackAndTheOrderHonoursThem()
        Dim screen = Session.Open("PO")
        Dim group = Session.Find(Of JS_GroupControl)(screen, "grbList")
        ' The Setup button is the group's custom header button tagged Setup, and the same action
        ' opens the rules dialog both times.
        Dim setup As Action = Sub() group.PerformCustomButtonClick(group.CustomHeaderButtons.Cast(Of DevExpress.XtraEditors.ButtonPanel.IBaseButton).First(Function(b) "Setup".Equals(b.Properties.Tag)))
        Dim codes = "", disabled = ""
        Try
            ' The first pass records the codes, ticks IsDisable on the first row (PO1) and saves.
            ' This OnDialog does not close the dialog, so work cancels it.
            OnDialog(Of Welvotro.PM.PM_frmFrameworkPO)(Sub(f)
                                                           Dim grid = Session.Find(Of GridView)(f, "dgbList")
                                                           codes = String.Join(" ", Enumerable.Range(0, grid.RowCount).Select(Function(i) grid.GetRowCellValue(i, "CodeID")))
                                                           Session.Press(f, "btnEdit")
                                                           grid.SetRowCellValue(0, "IsDisable", True)
                                                           Session.Press(f, "btnSave")
                                                           f.DialogResult = DialogResult.Cancel
                                                       End Sub, setup)
            ' The second pass reads the first row again to see that the tick was kept.
            OnDialog(Of Welvotro.PM.PM_frmFrameworkPO)(Sub(f)
                                                           Dim grid = Session.Find(Of GridView)(f, "dgbList")
                                                           disabled = grid.GetRowCellValue(0, "CodeID") & " " & CBool(grid.GetRowCellValue(0, "IsDisable"))
                                                           f.DialogResult = DialogResult.Cancel
                                                       End Sub, setup)
            ' A new order followed by F8, the key that adds a line, gives no line while PO1 is
            ' disabled.
            Session.Press(screen, "btnAdd")
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(Keys.F8)})
            Assert.Equal("PO1 PO2 PO3 PO4 PO5 PO6 PO7", codes)
            Assert.Equal("PO1 True", disabled)
            Assert.Equal(0, Session.Find(Of GridView)(screen, "dgbItem").RowCount)
        Finally
            ' PO1 is re-enabled so that later runs and tests start from the default rules.
            Exec("UPDATE AP_tblFrame2Sub SET IsDisable = 0 WHERE CodeID = 'PO1'")
        End Try
    End Sub

End Class
