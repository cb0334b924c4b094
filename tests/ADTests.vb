' Tests for the AD screens: branches, users and their passwords, menu rights, date locks, period
' setup, document numbering, approval rules, managers and the action log. Each test opens its
' screen through Session, edits and saves it as a user would, then checks the result by reopening
' the screen, by logging in as the user, or through the classes the other screens use. Users are
' made with Session.UserAdd and password "pw", which Locked relies on. Any test that logs in as
' another user logs back in as ADMIN in Finally, so later tests keep the administrator's session.
' OnDialog, PickUser, SelectRow and Row are the shared steps for dialogs, the user list and grid
' rows.
Imports Welvotro.AD
Imports DevExpress.XtraGrid.Views.Grid

<Collection("Program")>
Public Class ADTests

    <Fact>
    Public Sub BranchList_EditsTheBranchAndItComesBackOnReopen()
        Dim screen = Session.Open("ADB")
        Session.Press(screen, "btnEdit")
        ' Mod binds tighter than &, so this is "0" followed by the tick count's last nine digits
        ' (ticks ending 123456789 give "0123456789"). The value differs per run, so a value left
        ' from an earlier run cannot pass the check.
        Dim tel = "0" & Now.Ticks Mod 1000000000
        Session.Enter(screen, "txtTel", tel)
        For Each box In {"txtBranchAddr1", "txtPrintLine1", "txtPrintLine2", "txtPrintLine3"}
            Session.Enter(screen, box, "Hà Nội")
        Next
        Session.Press(screen, "btnSave")
        ' An iStatus of 1 is what the tests expect once a save has gone through.
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        Dim grid = Session.Find(Of DevExpress.XtraGrid.Views.Grid.GridView)(Session.Open("ADB"), "dgvList")
        ' Reads row 0, so the edited branch must be the first row of the reopened list.
        Assert.Equal(tel, grid.GetRowCellValue(0, "Tel"))
    End Sub

    <Fact>
    Public Sub UserList_AddsAUserWhoCanLogIn()
        ' Deletes TADU1 through the list class first, so the add does not clash with a user left
        ' by an earlier run.
        Call New AD_clsUserList With {.UserID = "TADU1"}.ListDel()
        Dim screen = Session.Open("ADU")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtUserID", "TADU1")
        Session.Enter(screen, "txtUserName", "Người dùng thử")
        Session.Enter(screen, "txtEmailAddr", "tadu1@example.com")
        Session.Enter(screen, "txtUserPass1", "pw-tadu1")
        Session.Enter(screen, "txtUserPass2", "pw-tadu1")
        Session.Press(screen, "btnSave")
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        Try
            ' Logging in with the new password shows the account was stored, and the user is not
            ' an administrator.
            Assert.True(frmLogin.LogIn("TADU1", "pw-tadu1"))
            Assert.False(JS_IsAdmin)
        Finally
            ' Logs back in as ADMIN whether the checks pass or throw, because the later tests run
            ' on that session.
            frmLogin.LogIn("ADMIN", "admin123")
        End Try
        Dim grid = Session.Find(Of GridView)(Session.Open("ADU"), "dgvList")
        Assert.True(Enumerable.Range(0, grid.RowCount).Any(Function(i) CStr(grid.GetRowCellValue(i, "UserID")) = "TADU1"))
    End Sub

    <Fact>
    Public Sub UserList_PrintsTheAccountsIntoThePreview()
        Session.UserAdd("TADU2", "pw", False)
        Dim screen = Session.Open("ADU")
        Session.Press(screen, "btnPrint")
        ' The print opens a preview as a new MDI child, so the last FR_frmMaster among the
        ' parent's children is this one.
        Dim shown = Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last())
        Assert.Contains(shown, Function(t) t.StartsWith("TADU2 TADU2 "))
    End Sub

    <Fact>
    Public Sub MenuAllow_TakesARightAwayAndTheCodeIsRefused()
        Session.UserAdd("TADP1", "pw", False)
        ' Grants the right and then takes it away, so each direction is checked and the user ends
        ' the test without the right.
        For Each run In {True, False}
            Dim screen = Session.Open("ADP")
            PickUser(screen, "TADP1")
            Session.Enter(screen, "cmbModuleID", "CL")
            Dim grid = Session.Find(Of GridView)(screen, "dgvAllow")
            ' Only the CLA menu in branch CN01 is changed; MayRun checks exactly that pair.
            Dim row = Enumerable.Range(0, grid.RowCount).First(Function(i) grid.GetRowCellValue(i, "MenuID") = "CLA" AndAlso grid.GetRowCellValue(i, "BranchID") = "CN01")
            grid.SetRowCellValue(row, "IsRun", run)
            Session.Press(screen, "btnSave")
            Assert.Equal(run, MayRun("TADP1"))
        Next
    End Sub

    <Fact>
    Public Sub DateLocked_ClosedTransactionRefusesTheUsersEntry()
        Session.UserAdd("TADL1", "pw", False)
        Assert.False(Locked("TADL1", "IT"))
        Dim screen = Session.Open("ADL")
        PickUser(screen, "TADL1")
        Dim grid = Session.Find(Of GridView)(screen, "dgvAllow")
        ' Sets iLocked to 2 on the IT row only; the check on II below shows that a lock applies to
        ' one transaction kind and not to the others.
        grid.SetRowCellValue(Row(grid, "TransID", "IT"), "iLocked", 2)
        Session.Press(screen, "btnSave")
        Assert.True(Locked("TADL1", "IT"))
        Assert.False(Locked("TADL1", "II"))
    End Sub

    <Fact>
    Public Sub DateLockedCopy_GivesTheUsersLocksToAnother()
        Session.UserAdd("TADL2", "pw", False)
        Session.UserAdd("TADL3", "pw", False)
        Dim locks As New AD_clsDateLocked With {.UserID = "TADL2"}
        locks.DataLoad()
        ' The source user's lock is set through the class rather than the screen, so only the copy
        ' dialog is exercised here.
        locks.DataList.Select("TransID='IX'")(0)("iLocked") = 2
        locks.DataSave()
        Dim screen = Session.Open("ADL")
        PickUser(screen, "TADL2")
        ' The dialog opens from the screen's btnCopy while TADL2 is the current user; TADL3 is the
        ' only target selected.
        OnDialog(Of AD_frmDateLockedCopy)(Sub(f)
                                              SelectRow(f, "dgvUser", "UserID", "TADL3")
                                              Session.Press(f, "btnCopy")
                                          End Sub, Sub() Session.Press(screen, "btnCopy"))
        Assert.True(Locked("TADL3", "IX"))
    End Sub

    <Fact>
    Public Sub UserReset_GivesTheUserANewPassword()
        Session.UserAdd("TADR2", "old-pw", False)
        Dim screen = Session.Open("ADU")
        PickUser(screen, "TADR2")
        OnDialog(Of AD_frmUserReset)(Sub(f)
                                         Session.Enter(f, "txtUserPass1", "new-pw")
                                         Session.Enter(f, "txtUserPass2", "new-pw")
                                         Session.Press(f, "btnSave")
                                     End Sub, Sub() Session.Press(screen, "btnReset"))
        Try
            ' Both passwords are tried, so the test shows the old one stopped working and the new
            ' one took its place.
            Assert.False(frmLogin.LogIn("TADR2", "old-pw"))
            Assert.True(frmLogin.LogIn("TADR2", "new-pw"))
        Finally
            frmLogin.LogIn("ADMIN", "admin123")
        End Try
    End Sub

    <Fact>
    Public Sub Setup_ClosesThePeriodsAfterTheSavedEndAndTheEntriesAreRefused()
        ' The period after the current one is expected to be closed once the end is saved as the
        ' current period.
        Dim later = JS_Funs.JS_GetPeriodID(Today.AddMonths(1))
        Try
            Dim screen = Session.Open("ADS")
            Session.Press(screen, "btnEdit")
            Session.Enter(screen, "cmbPeriodID2", JS_PeriodID)
            Session.Press(screen, "btnSave")
            Assert.Equal(1, CType(screen, JS_Form).iStatus)
            ' With the end set to the current period, the current period stays open for kind 1,
            ' the next one is closed for kind 1, and the next one stays open for kind 2.
            Assert.False(JS_Funs.JS_PeriodLocked(1, JS_PeriodID))
            Assert.True(JS_Funs.JS_PeriodLocked(1, later))
            Assert.False(JS_Funs.JS_PeriodLocked(2, later))
        Finally
            ' Saves a distant end period through the setup class again, so the periods of later
            ' tests are not closed by this one.
            With Welvotro.AP.AP_Shared.SetupAD
                .Data_Get()
                .PeriodID2 = "2030/12"
                .Data_Save()
            End With
        End Try
    End Sub

    <Fact>
    Public Sub TransSetup_SavesAndTheDocumentsReadIt()
        Dim screen = Session.Open("ADT")
        Session.Press(screen, "btnEdit")
        Dim grid = Session.Find(Of GridView)(screen, "dgvTrans")
        Dim row = ADTests.Row(grid, "TransID", "IT")
        Dim trans As New JS_clsTrans
        trans.DataGet("IT")
        ' Flips whatever value IT has now, so the save always changes it, whatever an earlier run
        ' left behind.
        Dim isApp = Not trans.IsApp
        grid.SetRowCellValue(row, "IsApp", isApp)
        Session.Press(screen, "btnSave")
        ' Reloaded through JS_clsTrans, the class the documents use, so this checks the stored
        ' value and not the grid's.
        trans.DataGet("IT")
        Assert.Equal(isApp, trans.IsApp)
        grid = Session.Find(Of GridView)(Session.Open("ADT"), "dgvTrans")
        ' Reuses the row index from before the save, so the reopened grid must list the kinds in
        ' the same order.
        Assert.Equal(isApp, CBool(grid.GetRowCellValue(row, "IsApp")))
        ' A kind with no setup of its own (PO) keeps the number it had before the save.
        Assert.Equal("PO" & Today.ToString("yyMM") & "-", NumberOf("PO", ""))
    End Sub

    <Fact>
    Public Sub TransCode_TakesTheCustomPartOfTheNumber()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlParaClear()
            ' REPLACE INTO overwrites any earlier setup of SO and its custom code 1, so the test
            ' starts from known rows each time.
            .SqlText = "REPLACE INTO AD_tblTransSetup (TransID, CodeID, AutoText) VALUES ('SO', 'SO', '[Branch]|[Custom]|-|####');" &
                       "REPLACE INTO AD_tblTransCZ (TransID, CustomID, CodeID) VALUES ('SO', '1', 'SOM')"
            .ExecNonTrans()
        End With
        ' Custom 1 has a row in AD_tblTransCZ and gives SOM; custom 0 has none and gives the
        ' setup's own SO. Neither fixed part contains the #### counter.
        Assert.Equal("SOM-", NumberOf("SO", "1"))
        Assert.Equal("SO-", NumberOf("SO", "0"))
    End Sub

    ''' <summary>The fixed part of the number that a voucher of the kind gets, as its screen asks for it.</summary>
    Private Shared Function NumberOf(trans As String, custom As String) As String
        ' DataID and BranchID are set as a voucher screen sets them; GetFixedID fills FixedID, the
        ' part of the number that comes before the counter.
        Dim code As New Welvotro.AP.AD_clsTransCode With {.TransID = trans, .EntryDate = Today, .DataID = 1, .BranchID = JS_BranchID, .Custom = custom}
        code.GetFixedID()
        Return code.FixedID
    End Function

    <Fact>
    Public Sub AppList_SavesARuleWithItsApproverAndItComesBackOnReopen()
        Dim old As New AD_clsAppList
        old.ListLoad(" WHERE (A.Memo='TADA')")
        ' Deletes each earlier rule marked TADA, removing its row from the binding as well, until
        ' the list loaded with that filter is empty.
        While old.ListCount > 0
            old.ListDel() : old.ListBind.RemoveCurrent()
        End While
        Dim screen = Session.Open("ADA")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMenuID", "PO")
        Session.Enter(screen, "cmbBranchID", "CN01")
        Session.Enter(screen, "txtMemo", "TADA")
        Dim detail = Session.Find(Of GridView)(screen, "dgvDetail")
        ' Row 0 of the detail grid is the new rule's first approver line.
        detail.SetRowCellValue(0, "UserID", "ADMIN")
        detail.SetRowCellValue(0, "AmtMax", 5000000)
        Session.Press(screen, "btnSave")
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        screen = Session.Open("ADA")
        Dim list = Session.Find(Of GridView)(screen, "dgvList")
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "Memo")) = "TADA")
        ' Lets the change of focused row reach the screen's handlers, so the detail grid shows the
        ' chosen rule before it is read.
        Application.DoEvents()
        detail = Session.Find(Of GridView)(screen, "dgvDetail")
        Assert.Equal("ADMIN", detail.GetRowCellValue(0, "UserID"))
        Assert.Equal(5000000D, CDec(detail.GetRowCellValue(0, "AmtMax")))
    End Sub

    <Fact>
    Public Sub MenuAllowCopy_GivesTheUsersRightsToAnother()
        Session.UserAdd("TADC1", "pw", False)
        Session.UserAdd("TADC2", "pw", False)
        ' The source user gets the CLA right in CN01 and the target is checked to lack it, so the
        ' copy is the only thing that can grant it.
        GiveRight("TADC1")
        Assert.False(MayRun("TADC2"))
        Dim screen = Session.Open("ADP")
        PickUser(screen, "TADC1")
        OnDialog(Of AD_frmMenuAllowCopy)(Sub(f)
                                             SelectRow(f, "dgvBranch", "BranchID", "CN01")
                                             SelectRow(f, "dgvModule", "ModuleID", "CL")
                                             SelectRow(f, "dgvUser", "UserID", "TADC2")
                                             Session.Press(f, "btnCopy")
                                             ' The copy dialog is closed here so that the press on
                                             ' btnCopy returns.
                                             f.Close()
                                         End Sub, Sub() Session.Press(screen, "btnCopy"))
        Assert.True(MayRun("TADC2"))
    End Sub

    <Fact>
    Public Sub MenuCopy_CopiesTheChosenModulesRightsToAnotherUser()
        Session.UserAdd("TADB1", "pw", False)
        Session.UserAdd("TADB2", "pw", False)
        GiveRight("TADB1")
        Assert.False(MayRun("TADB2"))
        Dim screen = Session.Open("ADP")
        OnDialog(Of AD_frmMenuCopy)(Sub(f)
                                        Session.Enter(f, "slkUser1ID", "TADB1")
                                        Session.Enter(f, "slkUser2ID", "TADB2")
                                        Session.Enter(f, "cmbBranch1ID", "CN01")
                                        Session.Enter(f, "cmbBranch2ID", "CN01")
                                        SelectRow(f, "dgvModule", "ModuleID", "CL")
                                        ' On this dialog btnPrint is the button that runs the
                                        ' copy, after both users, both branches and module CL are
                                        ' chosen.
                                        Session.Press(f, "btnPrint")
                                        f.Close()
                                    End Sub, Sub() Session.Press(screen, "btnCopyBranch"))
        Assert.True(MayRun("TADB2"))
    End Sub

    <Fact>
    Public Sub UserMng_SavesTheUsersAManagerManages()
        Session.UserAdd("TADM1", "pw", False)
        Session.UserAdd("TADM2", "pw", False)
        Dim screen = Session.Open("ADU")
        PickUser(screen, "TADM1")
        Dim group = Session.Find(Of DevExpress.XtraEditors.GroupControl)(screen, "grbList")
        ' Sets and then clears the managed flag, so each value is saved and read back, and TADM2
        ' is left unmanaged.
        For Each managed In {True, False}
            OnDialog(Of AD_frmUserMng)(Sub(f)
                                           Session.Press(f, "btnEdit")
                                           Dim grid = Session.Find(Of GridView)(f, "dgvList")
                                           grid.SetRowCellValue(Row(grid, "UserID", "TADM2"), "IsSelected", managed)
                                           Session.Press(f, "btnSave")
                                           f.Close()
                                       End Sub, Sub() group.PerformCustomButtonClick(group.CustomHeaderButtons(0)))
            ' A second dialog is opened so the flag is read from saved data, not from the grid
            ' that was just edited.
            OnDialog(Of AD_frmUserMng)(Sub(f)
                                           Dim grid = Session.Find(Of GridView)(f, "dgvList")
                                           Assert.Equal(managed, CBool(grid.GetRowCellValue(Row(grid, "UserID", "TADM2"), "IsSelected")))
                                           f.Close()
                                       End Sub, Sub() group.PerformCustomButtonClick(group.CustomHeaderButtons(0)))
        Next
    End Sub

    <Fact>
    Public Sub ActionReport_ListsOnlyTheTypedUsersActions()
        Dim entry = "TADR" & Now.Ticks Mod 100000000
        ' JS_LoginID is set to TADU1 for the one logged action, so it is recorded under that user,
        ' and it is set back to ADMIN even if the call throws.
        JS_LoginID = "TADU1"
        Try
            Welvotro.AP.Func.YY_ActionLogs(New JS_ParaFR With {.MenuID = "ADB", .MRowID = entry, .EntryID = entry, .CustomText = "Edit"})
        Finally
            JS_LoginID = "ADMIN"
        End Try
        Session.Find(Of JS_Button)(Session.Open("ADLG"), "btnTool").MenuStrip.Items("btnPrt").PerformClick()
        Application.DoEvents()
        Dim report = Application.OpenForms.OfType(Of YY_rptAction).Last()
        ' Types a user into the report's user filter, reloads the grid and returns the distinct
        ' UserIDs in it.
        Dim users = Function(user As String)
                        Session.Find(Of Welvotro.AP.AP_ucPrintListed)(report, "AP_UserList1").Text = user
                        Session.Press(report, "btnGrid")
                        Dim grid = Session.Find(Of GridView)(report, "dgvView")
                        Return Enumerable.Range(0, grid.RowCount).Select(Function(i) CStr(grid.GetRowCellValue(i, "UserID"))).Distinct().ToArray()
                    End Function
        ' Filtered to TADU1, only TADU1 is listed; with an empty filter, both TADU1 and ADMIN
        ' appear.
        Assert.Equal({"TADU1"}, users("TADU1"))
        Assert.Contains("TADU1", users(""))
        Assert.Contains("ADMIN", users(""))
    End Sub

    <Fact>
    Public Sub BranchList_PrintsTheBranchesIntoThePreview()
        Dim screen = Session.Open("ADB")
        ' Here btnPrint belongs to the JS_ActionBar1 control, so that control is the one searched
        ' for the button.
        Session.Press(Session.Find(Of Control)(screen, "JS_ActionBar1"), "btnPrint")
        Dim shown = Session.Printed(screen.MdiParent.MdiChildren.OfType(Of Welvotro.FR.FR_frmMaster).Last())
        Assert.Contains(shown, Function(t) t.StartsWith("CN01 Chi nhánh chính "))
    End Sub

    Private Shared Function Locked(user As String, trans As String) As Boolean
        ' Logs in as the user with "pw", the password these tests give with UserAdd, because the
        ' lock is read for the logged-in user.
        Assert.True(frmLogin.LogIn(user, "pw"))
        Try
            Return JS_Funs.JS_DateLocked(New JS_ParaFR With {.MenuID = trans, .Date1 = Today}).IsTrue
        Finally
            frmLogin.LogIn("ADMIN", "admin123")
        End Try
    End Function

    Private Shared Sub GiveRight(user As String)
        Dim rights As New AD_clsMenuAllow With {.UserID = user, .ModuleID = "CL"}
        rights.DataLoad()
        ' Select(...)(0) throws if the CL rights of the user have no CLA row for CN01.
        rights.DataList.Select("MenuID='CLA' AND BranchID='CN01'")(0)("IsRun") = True
        rights.DataSave()
    End Sub

    Private Shared Function MayRun(user As String) As Boolean
        ' JS_dtAllow is set to Nothing first, so each check starts without rights held from an
        ' earlier call.
        JS_dtAllow = Nothing
        Dim allow As New JS_MenuAllow With {.MenuID = "CLA", .UserID = user, .BranchID = "CN01"}
        allow.AllowGet()
        Return allow.IsRun
    End Function

    Private Shared Function Row(grid As GridView, field As String, value As String) As Integer
        ' First throws when no row matches; RowOf in APCashTests returns -1 instead.
        Return Enumerable.Range(0, grid.RowCount).First(Function(i) CStr(grid.GetRowCellValue(i, field)) = value)
    End Function

    Private Shared Sub SelectRow(screen As Form, view As String, field As String, value As String)
        Dim grid = Session.Find(Of GridView)(screen, view)
        ' Clears the selection first, so the copy dialogs act on this one row only.
        grid.ClearSelection()
        grid.SelectRow(Row(grid, field, value))
    End Sub

    ''' <summary>
    ''' Runs work on the first open form of type T once it appears, while open() shows the dialog.
    ''' The timer polls every 100 ms and fires in the dialog's message loop, so work runs while
    ''' open() has not yet returned. An exception in work closes the form so open() can return, and
    ''' it is thrown again afterwards.
    ''' </summary>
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
                                       f.Close()
                                   End Try
                               End Sub
        timer.Start()
        open()
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    Private Shared Sub PickUser(screen As Form, userID As String)
        ' Moves the screen's current user through the BindingSource behind txtUserID's first
        ' binding, which keeps every bound control on the same row.
        Dim users = CType(Session.Find(Of Control)(screen, "txtUserID").DataBindings(0).DataSource, BindingSource)
        ' FindIndex gives -1 when the user is not in the list.
        users.Position = users.List.Cast(Of DataRowView).ToList().FindIndex(Function(r) CStr(r("UserID")) = userID)
        ' Lets the position change reach the bound controls and the grids that depend on the
        ' current user.
        Application.DoEvents()
    End Sub

End Class
