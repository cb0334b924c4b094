' Checks AP's shared tools across modules: messages and approvals from the entry bar, the task
' panel, the ending flow, catalog dialogs, and helper functions of Func, JS_Funs and a few
' controls. Journal entries are seeded straight into GA_tblEntry through EntryAdd, and the entry
' bar is opened for them with Func.AP_ShowEntryPanel. TaskPanel opens the task panel on a chosen
' page. Dialogs are driven with OnDialog, whose work has to close them through their own buttons
' or Close.
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP

<Collection("Program")>
Public Class APMiscTests

    ''' <summary>
    ''' Runs one SQL statement on the shared JS_SVR without a transaction, clearing any parameters
    ''' left from earlier calls.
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
    ''' Returns the first column of each row as text; a NULL there would make CStr fail.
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
    ''' Takes the first open form of type T with no modal check and waits until the same instance is
    ''' found on two ticks in a row. The colon keeps both the store into seen and the Return inside
    ''' the If, so a first sighting is only stored and a missing form resets seen. The timer stops
    ''' before work runs, so work runs once and may start a nested OnDialog of its own. Only on a
    ''' failure is the form cancelled, after iStatus 0 for a JS_Form; otherwise work must close the
    ''' dialog itself, or open does not return.
    ''' </summary>
    Private Shared Sub OnDialog(Of T As Form)(work As Action(Of T), open As Action)
        Dim failed As Exception = Nothing
        Dim seen As T = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault()
                                   If f Is Nothing OrElse f IsNot seen Then seen = f : Return
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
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
    ''' Reads field from every row in display order; with Array.IndexOf it gives a row's handle, or
    ''' -1 when the value is absent.
    ''' </summary>
    Private Shared Function Column(grid As GridView, field As String) As String()
        Return Enumerable.Range(0, grid.RowCount).Select(Function(i) CStr(grid.GetRowCellValue(i, field))).ToArray()
    End Function

    ''' <summary>
    ''' Replaces the journal entry mRowID by deleting its details and header, then writing a header
    ''' with TransID GJ, creator ADMIN, today's date and the memo that the message test later finds
    ''' as SubjText.
    ''' </summary>
    Private Shared Sub EntryAdd(mRowID As String, documentID As String)
        Exec("DELETE FROM GA_tblEntryDetail WHERE MRowID = '" & mRowID & "'")
        Exec("DELETE FROM GA_tblEntry WHERE MRowID = '" & mRowID & "'")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, Memo1, BranchID, TransID, CreatorID) VALUES ('" & mRowID & "', '" & documentID & "', CURDATE(), 'Bút toán', '" & JS_BranchID & "', 'GJ', 'ADMIN')")
    End Sub

    ''' <summary>
    ''' TEMP1 is opened only to reach the main MDI form; the task panel is then shown for task and
    ''' switched to the tab page named page.
    ''' </summary>
    Private Shared Function TaskPanel(task As AP_clsTasks, page As String) As AP_ucTask
        Dim main = Session.Open("TEMP1").MdiParent
        Func.AP_ShowTaskPanel(task)
        Dim panel = Session.Find(Of AP_ucTask)(main, "AP_ucTask")
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(panel, "tabTask")
        tabs.SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(panel, page)
        Return panel
    End Function

    <Fact>
    Public Sub Msg_SentFromTheEntryBarReachesTheRecipientAndTheTaskPanel()
        ' APM2 is made a user so it can be ticked as recipient, and old messages on APM1 are
        ' removed so the asserts see only this one.
        Session.UserAdd("APM2", "x", False)
        EntryAdd("APM1", "GJ-APM1")
        Exec("DELETE FROM AP_tblMsg WHERE RMRowID = 'APM1'")
        Dim main = Session.Open("TEMP1").MdiParent
        Func.AP_ShowEntryPanel(New JS_ParaFR With {.MenuID = "GJ", .MRowID = "APM1", .BranchID = JS_BranchID}, Nothing)
        Dim bar = Session.Find(Of AP_EntryBar)(main, "AP_EntryBar")
        OnDialog(Of AP_frmMsg)(Sub(f)
                                   Dim users = Session.Find(Of JS_GridView)(f, "dgvUser")
                                   ' Array.IndexOf finds APM2's row among the listed users; mail
                                   ' is unticked before btnEdit, after which the recipient must be
                                   ' stored.
                                   users.CheckSelection.SelectRow(Array.IndexOf(Column(users, "UserID"), "APM2"), True)
                                   Session.Enter(f, "txtMsgText", "Kiểm tra lại số tiền")
                                   Session.Enter(f, "chkIsMail", False)
                                   Session.Press(f, "btnEdit")
                               End Sub, Sub() Session.Press(bar, "btnMsg"))
        Assert.Equal({"APM2"}, Rows("SELECT r.RecipientID FROM AP_tblMsgRec r JOIN AP_tblMsg m ON m.MRowID = r.MRowID WHERE m.RMRowID = 'APM1'"))
        ' The task panel opened for the same entry shows the message on pageMsg, with the entry's
        ' memo as its subject.
        Dim panel = TaskPanel(New AP_clsTasks With {.MenuID = "GJ", .MRowID = "APM1", .EntryID = "GJ-APM1"}, "pageMsg")
        Dim grid = Session.Find(Of GridView)(panel, "dgvMsg")
        Assert.Equal({"Kiểm tra lại số tiền"}, Column(grid, "MsgText"))
        Assert.Equal({"Bút toán"}, Column(grid, "SubjText"))
    End Sub

    ''' <summary>
    ''' Sets up an entry awaiting ADMIN: creator is a user whose manager is ADMIN (INSERT IGNORE
    ''' keeps an existing link), the entry gets the given iApp, and its approval log is emptied. The
    ''' rule APMA1 lets ADMIN approve GJ at level 1, and the entry bar of the shown entry panel is
    ''' returned.
    ''' </summary>
    Private Shared Function EntryBar(mRowID As String, creator As String, iApp As Integer) As AP_EntryBar
        Session.UserAdd(creator, "x", False)
        EntryAdd(mRowID, "GJ-" & mRowID)
        Exec("UPDATE GA_tblEntry SET CreatorID = '" & creator & "', iApp = " & iApp & " WHERE MRowID = '" & mRowID & "'")
        Exec("DELETE FROM AP_tblApprovedLog WHERE MRowID = '" & mRowID & "'")
        Exec("DELETE FROM AD_tblApproval WHERE MRowID = 'APMA1'")
        Exec("INSERT INTO AD_tblApproval (MRowID, BranchID, TransID, UserID, iLevel) VALUES ('APMA1', '" & JS_BranchID & "', 'GJ', 'ADMIN', 1)")
        Exec("INSERT IGNORE INTO AD_tblUserMng (MngerID, UserID) VALUES ('ADMIN', '" & creator & "')")
        Dim main = Session.Open("TEMP1").MdiParent
        Func.AP_ShowEntryPanel(New JS_ParaFR With {.MenuID = "GJ", .MRowID = mRowID, .BranchID = JS_BranchID}, Nothing)
        Return Session.Find(Of AP_EntryBar)(main, "AP_EntryBar")
    End Function

    <Fact>
    Public Sub Approval_ApprovesThePendingEntryFromTheEntryBar()
        ' An entry at iApp 1 approved with a note ends at 3, in the table and on the bar, and the
        ' reopened panel lists the note in dgvApp.
        Dim bar = EntryBar("APM5", "APM6", 1)
        OnDialog(Of AP_frmApproval)(Sub(f)
                                        Session.Enter(f, "optApp", "AP")
                                        Session.Enter(f, "txtTaskText", "Đồng ý")
                                        Session.Press(f, "btnPrint")
                                    End Sub, Sub() Session.Press(bar, "btnApproval"))
        Assert.Equal({"3"}, Rows("SELECT iApp FROM GA_tblEntry WHERE MRowID = 'APM5'"))
        Assert.Equal("3", Session.Find(Of Control)(bar, "cmbiApp").Text)
        Dim main = bar.FindForm()
        Func.AP_ShowEntryPanel(New JS_ParaFR With {.MenuID = "GJ", .MRowID = "APM5", .BranchID = JS_BranchID}, Nothing)
        Assert.Equal({"Đồng ý"}, Column(Session.Find(Of GridView)(Session.Find(Of AP_EntryBar)(main, "AP_EntryBar"), "dgvApp"), "TaskText"))
    End Sub

    <Fact>
    Public Sub Approval_RejectionNeedsANoteAndSendsTheEntryBackWithANoticeToItsCreator()
        ' Starts at iApp 2; the rejection has to bring it back to 1.
        Dim bar = EntryBar("APM7", "APM8", 2)
        Exec("DELETE FROM AP_tblMsg WHERE RMRowID = 'APM7'")
        Dim refused = DialogResult.None
        ' The first btnPrint, with no note yet, must leave the dialog open, so refused stays None.
        ' Once the note is entered, the second btnPrint opens AP_frmMsg, handled by a nested
        ' OnDialog that ticks the creator APM8 and sends. The nesting works because the outer
        ' timer was stopped before work ran.
        OnDialog(Of AP_frmApproval)(Sub(f)
                                        Session.Enter(f, "optApp", "NO")
                                        Session.Press(f, "btnPrint")
                                        refused = f.DialogResult
                                        Session.Enter(f, "txtTaskText", "Sai tài khoản")
                                        OnDialog(Of AP_frmMsg)(Sub(m)
                                                                   Dim users = Session.Find(Of JS_GridView)(m, "dgvUser")
                                                                   users.CheckSelection.SelectRow(Array.IndexOf(Column(users, "UserID"), "APM8"), True)
                                                                   Session.Enter(m, "chkIsMail", False)
                                                                   Session.Press(m, "btnEdit")
                                                               End Sub, Sub() Session.Press(f, "btnPrint"))
                                    End Sub, Sub() Session.Press(bar, "btnApproval"))
        Assert.Equal(DialogResult.None, refused)
        Assert.Equal({"1"}, Rows("SELECT iApp FROM GA_tblEntry WHERE MRowID = 'APM7'"))
        ' The note typed in the approval dialog becomes the message text, and the creator is its
        ' only recipient.
        Assert.Equal({"APM8 Sai tài khoản"}, Rows("SELECT CONCAT(r.RecipientID, ' ', m.MsgText) FROM AP_tblMsg m JOIN AP_tblMsgRec r ON r.MRowID = m.MRowID WHERE m.RMRowID = 'APM7'"))
    End Sub

    ''' <summary>
    ''' Raises the control's protected OnClick through reflection so its Click handlers run, then
    ''' lets the resulting messages be processed.
    ''' </summary>
    Private Shared Sub Click(screen As Control, name As String)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Session.Find(Of Control)(screen, name), {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub EndingFlow_OpensFromTheDashboardAndTheChosenPeriodUnlocksTheSteps()
        ' The ending flow is opened from the dashboard's btnEFlow; btnERP1 stays disabled until a
        ' period is confirmed in AP_frmEndingPeriod, reached through btnERP0.
        Dim main = Session.Open("TEMP1").MdiParent
        Click(main.MdiChildren.OfType(Of Welvotro.AD.AD_frmDashboard).Single(), "btnEFlow")
        Dim flow = main.MdiChildren.OfType(Of AP_frmEndingFlow).Single()
        Assert.False(Session.Find(Of Control)(flow, "btnERP1").Enabled)
        OnDialog(Of AP_frmEndingPeriod)(Sub(f) Session.Press(f, "btnPrint"), Sub() Session.Press(flow, "btnERP0"))
        Assert.True(Session.Find(Of Control)(flow, "btnERP1").Enabled)
        ' The caption of grbGA then carries the branch and the dates that JS_Date1 and JS_Date2
        ' give for JS_CurrentDate, in short date form.
        Assert.Equal(String.Format("Kế toán: {0} : {1} - {2}", JS_BranchID, JS_Funs.JS_Date1(JS_CurrentDate).ToShortDateString, JS_Funs.JS_Date2(JS_CurrentDate).ToShortDateString), Session.Find(Of Control)(flow, "grbGA").Text)
        Dim group = Session.Find(Of DevExpress.XtraEditors.GroupControl)(flow, "grbGA")
        ' No assert follows the group's first header button and btnDelMZ, so these steps only have
        ' to run through.
        group.PerformCustomButtonClick(group.CustomHeaderButtons(0))
        Session.Press(flow, "btnDelMZ")
    End Sub

    ''' <summary>Opens a catalog code, finds its rows and puts the focus on the row whose key is given.</summary>
    Private Shared Function CatalogRow(code As String, grid As String, field As String, key As String) As Form
        Dim screen = Session.Open(code)
        Dim findBar = Session.Find(Of JS_FindBar)(screen, "JS_FindBar1")
        ' When the find bar needs a value before finding, the key goes into DataValue of its first
        ' criteria row.
        If findBar.IsLockNoneFind Then Session.Find(Of GridView)(findBar, "dgvList").SetRowCellValue(0, "DataValue", key)
        findBar.Find()
        Dim list = Session.Find(Of GridView)(screen, grid)
        ' A key that is not found gives -1 as the focused row.
        list.FocusedRowHandle = Array.IndexOf(Column(list, field), key)
        Return screen
    End Function

    <Fact>
    Public Sub ReID_RenamesTheItemAndRefusesATakenCode()
        ' APMI3 is deleted as well, so the rename to it cannot meet a row left by an earlier run.
        Exec("DELETE FROM CL_tblItemList WHERE ItemID IN ('APMI1', 'APMI2', 'APMI3')")
        Exec("INSERT INTO CL_tblItemList (ItemID, ItemName1) VALUES ('APMI1', 'Hàng một'), ('APMI2', 'Hàng hai')")
        Dim screen = CatalogRow("CLI", "dgbList", "ItemID", "APMI1")
        ' refused starts at Cancel, not the expected None, so the assert shows that the dialog's
        ' result was read after the refused save.
        Dim refused = DialogResult.Cancel
        OnDialog(Of CL_frmReID)(Sub(f)
                                    ' APMI2 is taken, so this save must leave the dialog open;
                                    ' APMI3 is free and goes through, leaving APMI2 and APMI3, and
                                    ' the screen shows the new code.
                                    Session.Enter(f, "txtID2", "APMI2")
                                    Session.Press(f, "btnSave")
                                    refused = f.DialogResult
                                    Session.Enter(f, "txtID2", "APMI3")
                                    Session.Press(f, "btnSave")
                                End Sub, Sub() Click(screen, "btnID"))
        Assert.Equal(DialogResult.None, refused)
        Assert.Equal({"APMI2", "APMI3"}, Rows("SELECT ItemID FROM CL_tblItemList WHERE ItemID IN ('APMI1', 'APMI2', 'APMI3') ORDER BY 1"))
        Assert.Equal("APMI3", Session.Find(Of Control)(screen, "txtItemID").Text)
    End Sub

    <Fact>
    Public Sub UserAllow_GivesAUserTheStoreAndItComesBackOnReopen()
        Session.UserAdd("APM2", "x", False)
        ' APMK1's allowances are cleared so the first look shows IsWrite False for APM2.
        Exec("DELETE FROM CL_tblUserAllow WHERE CLID = 'CLS' AND EntryID = 'APMK1'")
        Exec("INSERT IGNORE INTO CL_tblStoreList (StoreID, StoreName1, BranchID, iStore) VALUES ('APMK1', 'Kho một', '" & JS_BranchID & "', 1)")
        Dim screen = CatalogRow("CLS", "dgvList", "StoreID", "APMK1")
        ' allowed opens CL_frmUserAllow, records APM2's EntryID and IsWrite as the dialog first
        ' shows them, runs work and closes the dialog. The text is built before work, so each call
        ' reports the stored state, not its own edit.
        Dim allowed = Function(work As Action(Of Form, GridView)) As String
                          Dim user = ""
                          OnDialog(Of CL_frmUserAllow)(Sub(f)
                                                           Dim grid = Session.Find(Of GridView)(f, "dgvList")
                                                           Dim row = Array.IndexOf(Column(grid, "UserID"), "APM2")
                                                           user = grid.GetRowCellValue(row, "EntryID") & " " & CStr(CBool(grid.GetRowCellValue(row, "IsWrite")))
                                                           work(f, grid)
                                                           f.Close()
                                                       End Sub, Sub() Click(screen, "btnAllow"))
                          Return user
                      End Function
        ' The first call edits: btnEdit, IsWrite ticked for APM2, btnSave. The second call only
        ' reopens the dialog and reads True.
        Assert.Equal("APMK1 False", allowed(Sub(f, grid)
                                                Session.Press(f, "btnEdit")
                                                grid.SetRowCellValue(Array.IndexOf(Column(grid, "UserID"), "APM2"), "IsWrite", True)
                                                Session.Press(f, "btnSave")
                                            End Sub))
        Assert.Equal("APMK1 True", allowed(Sub(f, grid)
                                           End Sub))
    End Sub

    <Fact>
    Public Sub ConfirmAlert_RefusesAWrongCodeAndPassesTheShownOne()
        Session.Open("TEMP1")
        Dim refused = DialogResult.None
        ' The dialog shows a code in txtCode1. 12 typed into txtCode2 is refused and the dialog
        ' stays open, while the copied code closes it with the OK that AP_ConfirmAlert returns.
        OnDialog(Of AP_frmConfirmAlert)(Sub(f)
                                            Session.Enter(f, "txtCode2", "12")
                                            Session.Press(f, "btnPrint")
                                            refused = f.DialogResult
                                            Session.Enter(f, "txtCode2", Session.Find(Of Control)(f, "txtCode1").Text)
                                            Session.Press(f, "btnPrint")
                                        End Sub, Sub() Assert.Equal(DialogResult.OK, Func.AP_ConfirmAlert()))
        Assert.Equal(DialogResult.None, refused)
    End Sub

    <Fact>
    Public Sub UserExec_StopsAJobWhileAnotherUserRunsOne()
        ' With no ERP rows, AP_spExec returns False. Once APM2 holds ERP it returns True, with
        ' Session.Answer supplying OK, while the login user's own HRM row gives False.
        Exec("DELETE FROM AD_tblUserExec WHERE MenuID = 'ERP'")
        Assert.False(Func.AP_spExec("ERP"))
        Exec("INSERT INTO AD_tblUserExec (MenuID, UserID) VALUES ('ERP', 'APM2'), ('HRM', '" & JS_LoginID & "')")
        Using Session.Answer(DialogResult.OK)
            Assert.True(Func.AP_spExec("ERP"))
        End Using
        Assert.False(Func.AP_spExec("HRM"))
        Exec("DELETE FROM AD_tblUserExec WHERE MenuID IN ('ERP', 'HRM')")
    End Sub

    <Fact>
    Public Sub Demo_WritesTheAmountInWordsInEnglishAndVietnamese()
        Dim screen = Session.Open("DEMO")
        ' 1250 is written in words in English (EG) and Vietnamese (VN), both in USD, one per line
        ' split on CrLf; the two lines must differ.
        Session.Enter(screen, "JS_CalcEdit1", 1250D)
        Session.Press(screen, "JS_Button1")
        Dim lines = Session.Find(Of Control)(screen, "JS_MemoText1").Text.Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal({JS_Funs.JS_MoneyByWord(1250D, "EG", "USD"), JS_Funs.JS_MoneyByWord(1250D, "VN", "USD")}, lines)
        Assert.NotEqual(lines(0), lines(1))
    End Sub

    <Fact>
    Public Sub PivotGridEditor_FillsTheFieldsFromTheReportsDataAndTheLayoutRebuildsThem()
        ' With the saved layout of APMPV removed, the first PivotLayout adds no fields.
        Exec("DELETE FROM AP_tblPivotGrid WHERE PivotID = 'APMPV'")
        Dim data As New DataTable
        ' Only three of the four columns are expected to be offered: MRowID is in the data but
        ' must not be listed.
        data.Columns.Add("ItemID", GetType(String)) : data.Columns.Add("QtyUM1", GetType(Decimal)) : data.Columns.Add("BaseAmt", GetType(Decimal)) : data.Columns.Add("MRowID", GetType(String))
        data.Rows.Add("API1", 2D, 100D, "R1")
        Dim pivot As New DevExpress.XtraPivotGrid.PivotGridControl With {.DataSource = data}
        Dim layout As New AP_PivotLayout With {.PivotID = "APMPV", .PivotGrid = pivot}
        layout.PivotLayout()
        Assert.Equal(0, pivot.Fields.Count)
        Dim listed As String() = Nothing
        ' The editor opens from the grid's context menu, and btnAuto fills its tree with the data
        ' fields, read by FieldID before the editor closes.
        OnDialog(Of AP_frmPivotGridEditor)(Sub(f)
                                               Session.Press(f, "btnAuto")
                                               listed = Session.Find(Of DevExpress.XtraTreeList.TreeList)(f, "TreeList1").Nodes.Cast(Of DevExpress.XtraTreeList.Nodes.TreeListNode).Select(Function(n) CStr(n.GetValue("FieldID"))).ToArray()
                                               f.Close()
                                           End Sub, Sub() pivot.ContextMenuStrip.Items("mnuEdit").PerformClick())
        Assert.Equal({"BaseAmt", "ItemID", "QtyUM1"}, listed.OrderBy(Function(x) x))
        ' After the editor closes, the second PivotLayout call places the text column ItemID in
        ' RowArea and the decimal columns BaseAmt and QtyUM1 in DataArea.
        layout.PivotLayout()
        Assert.Equal({"BaseAmt DataArea", "ItemID RowArea", "QtyUM1 DataArea"}, pivot.Fields.Cast(Of DevExpress.XtraPivotGrid.PivotGridField).Select(Function(x) x.FieldName & " " & x.Area.ToString()).OrderBy(Function(x) x))
    End Sub

    <Fact>
    Public Sub Barcode_FindsTheDocumentOfAScannedEntryCode()
        EntryAdd("APM9", "GJ-APM9")
        ' loaded counts the EntryLoad events that the scans below raise.
        Dim bar As New AP_ucBarcode With {.EnableEntry = True}
        Dim loaded = 0
        AddHandler bar.EntryLoad, Sub() loaded += 1
        Dim box = Session.Find(Of Control)(bar, "txtEntryCode")
        ' A scan is played by setting the text and raising the box's protected OnKeyDown with
        ' Enter.
        Dim scan = Sub(code As String)
                       box.Text = code
                       GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(box, {New KeyEventArgs(Keys.Enter)})
                   End Sub
        ' A known code loads once and sets EntryID and TransID1; an unknown one raises no further
        ' load and clears EntryID.
        scan("GJ-APM9")
        Assert.Equal("1 GJ-APM9 GJ", loaded & " " & bar.EntryID & " " & bar.TransID1)
        scan("GJ-NONE")
        Assert.Equal(1, loaded)
        Assert.Equal("", bar.EntryID)
    End Sub

    <Fact>
    Public Sub EntryUpd_SetsAColumnOfTheDocumentByItsType()
        EntryAdd("APM9", "GJ-APM9")
        ' The text lands in the text column Memo1 and the decimal in OrglRate, and an unknown
        ' column returns False; the four decimal places in 2.5000 come from the column.
        Assert.True(Func.AP_EntryUpd("APM9", "GA_tblEntry", "Memo1", "Đã đổi", 0D, Today))
        Assert.True(Func.AP_EntryUpd("APM9", "GA_tblEntry", "OrglRate", "", 2.5D, Today))
        Assert.False(Func.AP_EntryUpd("APM9", "GA_tblEntry", "NoColumn", "x", 0D, Today))
        Assert.Equal({"Đã đổi 2.5000"}, Rows("SELECT CONCAT(Memo1, ' ', OrglRate) FROM GA_tblEntry WHERE MRowID = 'APM9'"))
    End Sub

    <Fact>
    Public Sub Tasks_EditsTheUsersTaskAndDeletesIt()
        Exec("DELETE FROM AP_tblTask WHERE MenuID = 'GJ' AND MRowID = 'APMT1'")
        Exec("INSERT INTO AP_tblTask (MenuID, MRowID, AssignTo, TaskText, TaskDate, CreatorID) VALUES ('GJ', 'APMT1', 'ADMIN', 'Gọi khách', NOW(), '" & JS_LoginID & "')")
        Dim panel = TaskPanel(New AP_clsTasks With {.MenuID = "GJ", .MRowID = "APMT1", .EntryID = "APMT1"}, "pageTask")
        ' btnEdit opens AP_frmTasks for the seeded task, and its new text reaches dgvTasks after
        ' btnSave; btnDel, with Yes as the answer, removes the row from AP_tblTask.
        OnDialog(Of AP_frmTasks)(Sub(f)
                                     Session.Enter(f, "txtTaskText", "Gọi lại khách")
                                     Session.Press(f, "btnSave")
                                 End Sub, Sub() Session.Press(panel, "btnEdit"))
        Assert.Equal({"Gọi lại khách"}, Column(Session.Find(Of GridView)(panel, "dgvTasks"), "TaskText"))
        Using Session.Answer(DialogResult.Yes)
            Session.Press(panel, "btnDel")
        End Using
        Assert.Empty(Rows("SELECT TaskText FROM AP_tblTask WHERE MenuID = 'GJ' AND MRowID = 'APMT1'"))
    End Sub

    <Fact>
    Public Sub TaskPanel_ListsTheDocumentsInheritingTheEntryAndOpensOne()
        EntryAdd("APM3", "GJ-APM3") : EntryAdd("APM4", "GJ-APM4")
        ' A detail line of APM4 points to APM3 through PRMRowID, so the panel for APM3 on pageRef
        ' lists GJ-APM4 with TransID GJ, even though the task's MenuID is PR.
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, PRMRowID) VALUES ('APM4', 'APM4', '111', 'APM3')")
        Dim panel = TaskPanel(New AP_clsTasks With {.MenuID = "PR", .MRowID = "APM3", .EntryID = "GJ-APM3"}, "pageRef")
        Dim grid = Session.Find(Of GridView)(panel, "dgvRef")
        Assert.Equal({"GJ-APM4"}, Column(grid, "EntryID"))
        Assert.Equal({"GJ"}, Column(grid, "TransID"))
    End Sub

End Class
