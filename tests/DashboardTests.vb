' Checks that a notice sent to the signed-in user shows in the dashboard's message grid and drops
' out once marked done. Each test saves a notice with its recipient, opens a fresh main window,
' then reads the grid's EntryID values; the "Program" collection keeps these tests from running in
' parallel.
Imports Welvotro.AD
Imports DevExpress.XtraGrid.Views.Grid

<Collection("Program")>
Public Class DashboardTests

    <Fact>
    Public Sub Dashboard_OpensInTheMainWindowAndShowsANoticeSentToTheUser()
        Dim msg = NoticeSend("Dashboard test")
        Assert.Contains(msg.EntryID, EntryIDs(DashboardOpen()))
    End Sub

    <Fact>
    Public Sub Dashboard_LeavesOutANoticeMarkedDone()
        Dim msg = NoticeSend("Dashboard done test")
        ' Looks up the notice's iRowID in MsgList by EntryID; indexing (0) throws if MsgLoad
        ' returned no such row.
        Dim iRowID As Integer = msg.MsgList.Select("EntryID = '" & msg.EntryID & "'")(0)("iRowID")
        Assert.True(msg.MsgUp(iRowID, 3))
        Assert.DoesNotContain(msg.EntryID, EntryIDs(DashboardOpen()))
    End Sub

    ''' <summary>Sends a notice on a document to the signed-in user through AP_clsMsg, as AP_frmMsg does.</summary>
    Private Shared Function NoticeSend(text As String) As Welvotro.AP.AP_clsMsg
        Dim msg As New Welvotro.AP.AP_clsMsg With {.MenuID = "ADB", .RMRowID = "DASH", .SubjText = text, .MsgText = text}
        msg.EntryID = "D" & msg.MRowID
        ' The message is saved before its recipients; MsgLoad afterwards fills MsgList for the
        ' done test.
        Assert.True(msg.MsgSave())
        msg.UserList = New DataTable
        msg.UserList.Columns.Add("UserID", GetType(String))
        msg.UserList.Columns.Add("Selected", GetType(Boolean))
        msg.UserList.Rows.Add(JS_LoginID, True)
        Assert.True(msg.UserSave())
        msg.MsgLoad()
        Return msg
    End Function

    ''' <summary>A new main window, with the dashboard it opens.</summary>
    Private Shared Function DashboardOpen() As AD_frmDashboard
        ' ToArray copies the list because disposing forms changes OpenForms; clearing old windows
        ' lets Single find one dashboard.
        For Each old In Application.OpenForms.OfType(Of frmMain).ToArray()
            old.Dispose()
        Next
        Dim main As New frmMain
        main.Show()
        ' Pumps pending messages before MdiChildren is read.
        Application.DoEvents()
        Return main.MdiChildren.OfType(Of AD_frmDashboard).Single()
    End Function

    Private Shared Function EntryIDs(dashboard As AD_frmDashboard) As List(Of String)
        Dim grid = Session.Find(Of GridView)(Session.Find(Of AD_ucSch)(dashboard, "UC1"), "dgvMsg")
        ' Reads EntryID from each row index, 0 to RowCount - 1.
        Return Enumerable.Range(0, grid.RowCount).Select(Function(i) CStr(grid.GetRowCellValue(i, "EntryID"))).ToList()
    End Function
End Class
