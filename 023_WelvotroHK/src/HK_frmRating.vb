' Keeps rating sheets as header rows in List.ListBind, each with a line table in List.DetailData,
' shown on a list page and a document page of tabList. While browsing, lines are loaded through
' DetailLoad when the document page opens or the current sheet changes there. While entering, they
' are fetched with btnGet or imported with btnExcel, and ClickSave stores them together with the
' header. Before delete, edit and save, the action bar's Bef events call SetActionBar, which shows
' the document page and passes the bar the sheet's key, branch and state. All handlers share
' iStatus: 0 empty, 1 browsing, 2 adding, 3 editing.
Imports Welvotro.Libs
Imports Welvotro.CL

''' <summary>
''' Rating sheets (HK_clsRating): one department and period a sheet, with each employee's scores ScoreG1 and ScoreG2.
''' The list page shows the sheets; the document page shows the current sheet's header and its
''' employee lines. Lines are saved under a new SessionID before the header, which takes them over.
''' </summary>
Public Class HK_frmRating
    Private Property List As New HK_clsRating

    ''' <summary>
    ''' The list grid and the line grid keep separate saved layouts: the menu id, and the menu id
    ''' with X appended.
    ''' </summary>
    Private Sub IniForm()
        dgcList.Dock = DockStyle.Fill
        dgcDetail.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "X"
            .GridView = dgvDetail
            .Layout()
        End With
        ' Lines come only from Get, Excel or loading, never typed in as new rows, but the user can
        ' delete them.
        With dgvDetail
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
        End With
        ' Each combo is filled once here; the bound fields later set their text.
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 2
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New AD_cmbDepartList
            .Combo = cmbDepartID
            .DataLoad()
        End With
        With New CL.AP_cmbSystemList
            .Combo = cmbPeriodic : .FilterID = "Periodic" : .DataLoad()
        End With
        With New AD_cmbPeriodList
            .Combo = cmbPeriodID
            .iRange = 0
            .iPeriodic = 0
            .DataLoad()
        End With
        With JS_FindBar1
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' The key box txtMRowID is bound too, because its text changing is what tells the form the
    ''' current sheet has moved.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        cmbPeriodic.DataBindings.Add(New Binding("Text", List.ListBind, "Periodic", True))
        cmbPeriodID.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID", True))
        cldDate1.DataBindings.Add(New Binding("EditValue", List.ListBind, "Date1", True))
        cldDate2.DataBindings.Add(New Binding("EditValue", List.ListBind, "Date2", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
    End Sub

    ''' <summary>
    ''' Loads the sheets and binds both the grid and the action bar again; the grid's new source
    ''' resets iStatus.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Goes through List.DetailLoad and then binds the line grid to the fresh DetailData.
    ''' </summary>
    Private Sub DetailLoad()
        ' Bound text changes before the form is shown must not load lines.
        If Not IsShowed Then Exit Sub
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
    End Sub

    ''' <summary>
    ''' Header checks; with isHead False the lines must be there too.
    ''' </summary>
    Private Function BefSave(ByVal isHead As Boolean) As Boolean
        ' Update List and pass it the state before checking, so ListExists sees the entered
        ' header. Or evaluates every validator, so all empty combos are marked at once.
        JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        If JS_Funs.JS_ErrorValidate(cmbBranchID, "") Or JS_Funs.JS_ErrorValidate(cmbDepartID, "") _
            Or JS_Funs.JS_ErrorValidate(cmbPeriodic, "") Or JS_Funs.JS_ErrorValidate(cmbPeriodID, "") Then Return False
        ' Date2 one day before Date1 is refused; equal dates pass.
        If cldDate2.DateTime < cldDate1.DateTime Then
            JS_Common.JS_ErrorPro.SetError(cldDate2, "Ngày không phù hợp.")
            Return False
        End If
        ' A second sheet for the same department and period is refused (the list of the others shows).
        If List.ListExists() Then Return False
        ' Get and Excel call with isHead True: they need only a valid header before they fill the
        ' lines.
        If isHead Then Return True
        JS_ActionBar1.MsgClear()
        ' Clears earlier bar messages, then refuses a sheet with no lines, showing the message in
        ' both languages.
        If dgvDetail.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        ' DataTable.HasErrors is True when any line carries a row error, and that blocks the save.
        Return Not List.DetailData.HasErrors
    End Function

    ''' <summary>
    ''' Fills the action bar's Info with the state, menu, key, branch and today's date before
    ''' ActionBarGet, so the bar works on the sheet shown on the document page.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 2
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = JS_Common.JS_CurrentDate
            .ActionBarGet()
        End With
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID
        IniForm()
        DataBind()
        ' Zero width hides the key box while its binding keeps raising TextChanged on row moves.
        txtMRowID.Width = 0
    End Sub

    Private Sub cmbDepartID_TextChanged(sender As Object, e As EventArgs) Handles cmbDepartID.TextChanged
        txtDepartName.Text = cmbDepartID.GetColumnValue("ObjectName")
        ' Lines were fetched for the old department.
        If iStatus > 1 AndAlso List.DetailData IsNot Nothing Then List.DetailData.Rows.Clear()
    End Sub

    Private Sub cmbPeriodID_TextChanged(sender As Object, e As EventArgs) Handles cmbPeriodID.TextChanged
        ' Browsing shows the saved dates; while entering, the period sets them.
        If iStatus <= 1 Then Exit Sub
        ' If the period has no value in a column, the second argument gives the current date as
        ' the value.
        cldDate1.DateTime = cmbPeriodID.GetColumnValue("Date1", cldDate1.DateTime)
        cldDate2.DateTime = cmbPeriodID.GetColumnValue("Date2", cldDate2.DateTime)
    End Sub

    ''' <summary>
    ''' Row moves reload lines only while browsing on the document page. On the list page, the lines
    ''' wait until the tab changes.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        DetailLoad()
    End Sub

    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        ' Reloads only while browsing, so lines entered during add or edit are not replaced by
        ' switching tabs.
        If tabList.SelectedTabPage Is pageDoc AndAlso iStatus <= 1 Then DetailLoad()
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' 0 when the list is empty, 1 (browsing) otherwise.
        iStatus = If(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    ''' <summary>
    ''' The header must pass its checks before List.Detail_Get fills the lines; the wait form covers
    ''' the fetch.
    ''' </summary>
    Private Sub btnGet_Click(sender As Object, e As EventArgs) Handles btnGet.Click
        If Not BefSave(True) Then Exit Sub
        JS_Funs.JS_WaitFormShow()
        List.Detail_Get()
        JS_Funs.JS_WaitFormClose()
        dgcDetail.DataSource = List.DetailData
    End Sub

    ''' <summary>
    ''' The import dialog uses the workbook name with X appended, matching the line grid's layout
    ''' id. The lines are read only after the dialog returns OK.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If Not BefSave(True) Then Exit Sub
        Dim frmImp As New AP_ImportExcel With {.Excel = MenuAllow.MenuID & "X.xlsx"}
        If frmImp.ShowDialog() <> DialogResult.OK Then Exit Sub
        JS_Funs.JS_WaitFormShow()
        List.Detail_Excel()
        JS_Funs.JS_WaitFormClose()
        dgcDetail.DataSource = List.DetailData
    End Sub

    ''' <summary>
    ''' The active filter is turned off so the grid shows every row, including the new one. The
    ''' lines are loaded straight from List, bypassing the IsShowed check in DetailLoad.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
    End Sub

    ''' <summary>
    ''' Runs before the bar's delete, edit and save; the matching handlers exit when the sender's
    ''' Tag is "Deny".
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A deny from SetActionBar stops here, and a failed ListDel changes nothing. With 5 rows
        ' and position 4 deleted, PositionOld 4 is no longer below the count of 4, so the last row
        ' is chosen.
        If sender.Tag.Equals("Deny") Then Exit Sub
        If Not List.ListDel() Then Exit Sub
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()
        iStatus = If(List.ListCount > 0, 1, 0)
        If JS_ActionBar1.PositionOld < List.ListBind.Count Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        Else
            List.ListBind.MoveLast()
        End If
        ' With no sheets left, the line grid is refreshed here.
        If iStatus = 0 Then DetailLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' The lines are loaded for the sheet being edited before the state changes to 3.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        List.ListEdit()
        DetailLoad()
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim mRowID As String = ""
        ' One checked row or the document page prints the current sheet; else the checked rows.
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage Is pageDoc Then mRowID = txtMRowID.Text
        ' ListPrt turns the chosen rows, or the single key, into a SessionID that ListPrint uses.
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, mRowID)
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' CloseEditor commits the cell being typed in, so its value counts in the checks and the
        ' save.
        dgvDetail.CloseEditor()
        If Not BefSave(False) Then Exit Sub
        ' The lines are saved first under a new SessionID. If DetailSave fails, the header is not
        ' saved and the state stays unchanged.
        List.SessionID = JS_Funs.JS_NewID
        If Not List.DetailSave() Then Exit Sub
        If List.ListSave() Then
            iStatus = 1
            ' After a good save, the form returns to browsing and reloads the stored lines.
            DetailLoad()
        End If
    End Sub

    ''' <summary>
    ''' For an add, the state is worked out before the new row is removed: with ListCount 1 it
    ''' becomes 0, with 3 it becomes 1. An edit is undone by RejectChanges, and ListEdit then runs
    ''' again on the restored row.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                iStatus = If(List.ListCount > 1, 1, 0)
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select
        ' If the position does not move, no key change fires, so the lines are reloaded here.
        ' Otherwise, moving back lets txtMRowID_TextChanged reload them when the document page is
        ' showing.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The line grid is read-only while browsing or empty, and Get and Excel work only while
        ' adding or editing.
        JS_Common.JS_ErrorPro.Clear()
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        dgvDetail.OptionsBehavior.ReadOnly = iStatus <= 1
        btnGet.Enabled = iStatus > 1
        btnExcel.Enabled = iStatus > 1
        If iStatus > 1 Then cmbBranchID.Focus()
    End Sub

    ''' <summary>
    ''' Both buttons act only while browsing. Task opens the task panel for the sheet's key. Status
    ''' opens the entry panel with the branch and key, placed by tabList.
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        If iStatus <> 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim tasks As New AP.AP_clsTasks
                With tasks
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = ""
                    .IsTask = False
                    .IsRef = False
                End With
                AP.Func.AP_ShowTaskPanel(tasks)
            Case "Status"
                Dim para As New JS_ParaFR
                With para
                    .MenuID = MenuAllow.MenuID
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    .IsChecked = False
                End With
                AP.Func.AP_ShowEntryPanel(para, tabList)
        End Select
    End Sub
End Class
