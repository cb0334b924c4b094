' Shows a grid of logged user actions that a stored procedure returns, filtered by a where clause
' built in the find bar. The default filter is today's RunDate. Load sets up the grid and the find
' bar first, then runs the search. ListData and ListBind hold the results, and the grid reads
' them. From a row's context menu, the ADLG item opens a log viewer for that entry. The find bar's
' menu item opens a report form.
Option Compare Text
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Public Class AP_frmAuditLog
    Property ListData As New DataTable
    Property ListBind As New BindingSource

    ''' <summary>
    ''' Applies the saved layout for this menu's ID to dgvList and fills the form with the grid
    ''' control.
    ''' </summary>
    Private Sub GridView()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
    End Sub

    Public Sub DataLoad(ByVal where As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YY_svAction_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub

    Private Sub DataFind(ByVal [where] As String)
        DataLoad([where])
        dgcList.DataSource = ListBind
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' New instances are created here before the find bar runs its first search.
        ListData = New DataTable
        ListBind = New BindingSource


        '---Khai báo các sự kiện của lưới-----------------------
        GridView()
        '-------------------------------------------------------

        Dim findDefault As New JS_Find
        ' The default filter is RunDate equal to today, formatted in the current culture's short
        ' date.
        With findDefault
            .DataField = "RunDate"
            .DataFunc = "="
            .DataValue = Today.ToShortDateString()
        End With
        With JS_FindBar1
            .FindDefaultAdd(findDefault)
            .FindLoad(MenuAllow.MenuID)
            .IsCustomImp = True
            .IsLockNoneFind = True
            ' Find is called only after the default filter, the saved filters and the options are
            ' all in place.
            .Find()
            .MenuItemAdd("btnPrt", "In thống kê truy cập", "Print", My.Resources.Notes2)
        End With


    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick

        ' Any find-bar menu item opens the report. If that form is already open, the new instance
        ' is thrown away.
        With New YY_rptAction
            If JS_IsOpenedForm(.Name) Then
                JS_WaitFormClose()
                .Dispose()
            Else
                .MenuAllow = MenuAllow.Clone
                .MdiParent = JS_MainForm
                .Show()
            End If
        End With


    End Sub

    Private Sub dgvList_PopupMenuShowed(e As PopupMenuShowingEventArgs) Handles dgvList.PopupMenuShowed

        ' When no data row is focused, no changes are made to the menu.
        Dim row As DataRow = dgvList.GetDataRow(dgvList.FocusedRowHandle)
        If row Is Nothing Then Return

        ' This starts as True, and each failed check sets it to False. For example, a non-admin on
        ' another user's Modified SO row gets False.
        Dim enAdmin As Boolean = True
        If Not JS_IsAdmin AndAlso Not row("UserID").Equals(JS_LoginID) Then enAdmin = False
        If Not {"Deleted", "Modified"}.Contains(row("Action")) Then enAdmin = False
        If Not {"SO", "SI", "ST", "PO", "PI", "PT", "CR", "CP", "BR", "BP", "GJ", "IA", "II", "IE", "IT", "IX", "IN", "IR", "IS", "DP", "DR", "MP", "MR", "OR", "MO", "OO", "ME", "OE", "MI", "OI", "MF", "OF", "OT", "MN"}.Contains(row("MenuID")) Then enAdmin = False
        For Each Item As JS_DXMenuItem In CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items
            Select Case Item.Tag
                Case "ADLG"
                    Item.Visible = enAdmin
            End Select
        Next
    End Sub

    Private Sub dgvList_MenuClick(sender As System.Object, e As System.EventArgs) Handles dgvList.MenuClick
        ' The sender is late-bound, so Tag and RowIndex are resolved at run time.
        If Not sender.Tag.Equals("ADLG") Then Return
        If sender.RowIndex < 0 Then Return

        Dim dr As DataRow = dgvList.GetDataRow(sender.RowIndex)
        ' Rows with an empty EntryID have no log to show.
        If dr("EntryID").Equals("") Then Return

        With New YY_rptViewLogs
            .MenuAllow.ParaFR.MenuID = dr("MenuID")
            .MenuAllow.ParaFR.MRowID = dr("MRowID")
            .ShowDialog()
            .Dispose()
        End With
    End Sub

End Class
