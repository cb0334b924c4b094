' Maintains shift-schedule documents: a master list filtered through a find bar, a document page
' bound to the current master row, and a detail grid with one column per day between Date1 and
' Date2 in which each cell picks a shift. Me_Load lays out grids and combos, then binds editors to
' List.ListBind, the same binding source that DataFind gives the list grid and the action bar. A
' change of current row changes the bound txtMRowID, whose handler (or a switch to pageDoc) calls
' DetailLoad, and DetailLoad rebuilds the day columns through ReGrid before loading the detail
' rows. iStatus is the state every handler shares: 0 when the list is empty, 1 when browsing rows,
' 2 after Add or Copy and 3 after Edit, and most handlers branch on it. Saving runs BefSave, then
' DetailSave, DetailErrors1, DetailErrors2 and ListSave, in that order, stopping at the first
' failure.
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraTab
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraTab.Buttons

Public Class HT_frmShiftVert
#Region "Khai bao bien"
    ''' <summary>
    ''' Holds the master binding (ListBind/ListData) and the detail table (DetailData); the grids,
    ''' bound editors and action bar all read from this one object.
    ''' </summary>
    Private Property List As New HT_clsShiftVert
    Private Property Shift As New HT_clsShiftList
#End Region

#Region "Danh sach"
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        ' The layout is keyed by MenuAllow.MenuID, while the detail grid uses MenuID + "D", so the
        ' two grids keep separate saved layouts.
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            ' Checkbox row selection lets several master rows be ticked; CustomButtonClick uses
            ' the ticked rows only when more than one is selected on the list page.
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    Private Sub FindBarLoad()
        Dim tFind As New JS_Find
        With tFind
            ' The default condition keeps only documents whose Date2 is on or after the current
            ' date.
            .DataField = "Date2"
            .DataFunc = ">="
            .DataValue = JS_Common.JS_CurrentDate
        End With

        With JS_FindBar1
            .DockPanel = DockPanel1
            ' The default condition is added before FindLoad and Find, so the first search of the
            ' form already carries it.
            .FindDefaultAdd(tFind)
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
#End Region

#Region "Load combo"
    Private Sub ComboLoad()
        '- SearchLookUp Bộ phận
        With New CL_slkDepartList
            ' The lookup receives a copy of the shared JS_dtDepart table rather than the table
            ' itself.
            .IsAllow = True
            .Search = slkDepartID
            .DataSet(JS_Common.JS_dtDepart.Copy)
        End With
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 2
            ' Only branches with IsLocked = 0 are offered.
            .Where = " WHERE (IsLocked=0)" 'LOAD DU LIEU THEO QUAN LY DON VI
            .DataLoad()
        End With

        With New AP_cmbSystemList
            .Combo = cmbiApp
            ' Both system-list combos draw from the same source and differ only by FilterID; their
            ' TextChanged handlers then show the matching CodeName.
            .FilterID = "iApp"
            .DataLoad()
        End With
        With New AP_cmbSystemList
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With

    End Sub
#End Region

#Region "Bind, Data"
    Private Sub DataBind()
        ' Every binding targets List.ListBind, so moving the position in dgvList refreshes all
        ' these editors together; txtMRowID's change is what triggers detail reloads.
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        slkDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
    End Sub

    Private Sub DataFind(ByVal where As String)
        ' Reassigning DataSource lets dgvList_DataSourceChanged reset iStatus to 0 or 1, which
        ' drops any add or edit mode.
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub DetailLoad()
        ' Does nothing unless IsShowed is true.
        If Not IsShowed Then
            Return
        End If

        ' The day columns must be rebuilt for the current Date1–Date2 range before the detail rows
        ' are loaded into the grid.
        ReGrid()
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
    End Sub
#End Region

#Region "Save"
    ''' <summary>
    ''' iStep 1 (tool buttons) checks only the header and date range; iStep 0 (ClickSave) also ends
    ''' pending edits on master and detail and accepts the detail changes.
    ''' </summary>
    Private Function BefSave(ByVal iStep As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()
        ' List.ListWrite runs and List.Saved takes iStatus before any validation, so both happen
        ' even when validation later fails.
        List.ListWrite()

        List.Saved = iStatus
        Dim iBranch, iSearch As Boolean
        ' Both validators run before the result is tested, so branch and department are flagged
        ' together instead of stopping at the first empty one; True means the control failed.
        iBranch = JS_ErrorValidate(cmbBranchID, "")
        iSearch = JS_ErrorValidate(slkDepartID, "")

        If iBranch Or iSearch Then
            Return False
        End If

        If Not IsCheckDate() Then
            Return False
        End If

        If iStep = 1 Then
            Return True
        End If

        ' Focus moves to txtMemo2 before the master and detail bindings end their current edit.
        txtMemo2.Focus()
        BindingContext(List.ListData).EndCurrentEdit()
        BindingContext(List.DetailData).EndCurrentEdit()
        List.DetailData.AcceptChanges()
        Return True
    End Function

    Private Function IsCheckDate() As Boolean
        ' Any message from an earlier check is cleared first, so a passing check leaves the action
        ' bar empty.
        JS_ActionBar1.MsgClear()
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Từ ngày phải <= Đến ngày."
                .Msg2 = "From date must be less than To date"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If

        ' The span is limited to 30 days: Date1 on the 1st and Date2 on the 31st of the same month
        ' gives 30 and passes, while one day later gives 31 and is refused, so at most 31 day
        ' columns are built.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) > 30 Then
            With JS_Common.JS_Msg
                .Msg1 = "An/Chị không được lập phân ca trong khoảng thời gian quá dài."
                .Msg2 = .Msg1
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        Return True
    End Function
#End Region

#Region "Detail"
    Private Sub GridDetail()
        ' Both dates start at the current date, so the first detail grid has a single day column.
        cldDate1.DateTime = JS_Common.JS_CurrentDate
        cldDate2.DateTime = JS_Common.JS_CurrentDate

        dgcDetail.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID + "D"
            .GridView = dgvDetail
            .Layout()
        End With

        ' TryCast gives Nothing when the TimeID column's editor is not a JS_ComboX.
        Dim cmbTimeID As JS_ComboX = TryCast(dgvDetail.Columns("TimeID").ColumnEdit, JS_ComboX)
        With New AP_cmbSystemList
            .ComboX = cmbTimeID
            .FilterID = "TimeID"
            .DataLoad()
        End With
    End Sub

    Private Sub ReGrid()
        'Load các cột ngày
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID + "D"
            .GridView = dgvDetail
            ' DateColAdd adds unbound string columns for the days from cldDate1 to cldDate2 under
            ' the detail layout ID.
            .DateColAdd(cldDate1.DateTime, cldDate2.DateTime, True, UnboundColumnType.String, 10, "", -1, -1, True)
        End With

        With dgvDetail
            .IsCopyRight = True
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True

            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect

            'Load dropdown lịch làm việc hàng ngày
            Dim searchX As JS_SearchX
            ' A column counts as a day column when the first four characters of its name are
            ' numeric; every column name must therefore be at least four characters long, or
            ' Substring throws.
            For i As Integer = 0 To .Columns.Count - 1
                If Not IsNumeric(.Columns(i).Name.Substring(0, 4)) Then
                    Continue For
                End If

                searchX = TryCast(.Columns(i).ColumnEdit, JS_SearchX)
                ' Each day column gets its own lookup loaded with unlocked shifts, so a 31-day
                ' range runs the load 31 times.
                With New HT_slkShiftList
                    .SearchX = searchX
                    .Where = " WHERE (IsLocked=0)" 'LOAD DU LIEU THEO QUAN LY DON VI
                    .DataLoad()
                End With
            Next

            'Đưa cột ghi chú ra cuối cùng
            .Columns("Remark").VisibleIndex = .Columns.Count
        End With
    End Sub

    Private Sub dgvDetail_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvDetail.CustomDrawCell
        ' Negative row handles belong to special grid rows such as the auto-filter row, which is
        ' turned on in StatusChanged, so only data rows are shaded.
        If e.Column Is Nothing Then
            Return
        End If
        If e.RowHandle < 0 Then
            Return
        End If
        If Not IsNumeric(e.Column.Name.Substring(0, 4)) Then
            Return
        End If

        ' JS_Col2Date turns the day column's name into its date; cells of Sundays get a dark gray
        ' background.
        Dim dateDetail As Date = JS_Col2Date(e.Column.Name)
        If DatePart(DateInterval.Weekday, dateDetail) = vbSunday Then
            e.Appearance.BackColor = Color.DarkGray
            e.Appearance.BackColor2 = Color.DarkGray
        End If
    End Sub

    Private Function IsCheckDetail() As Boolean
        Dim iErr = True
        Dim sMsg = ""

        '-- Kiểm tra xem có thông tin lịch biểu hay không
        dgvDetail.ErrorReset()
        ' An empty detail grid fails at once with a message; otherwise the result depends only on
        ' DetailData.HasErrors after AcceptChanges.
        If Not (dgvDetail.RowCount > 0) Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If

        List.DetailData.AcceptChanges()
        If List.DetailData.HasErrors Then
            iErr = False
        End If

        Return iErr
    End Function
#End Region

#Region "Form event"
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Each loop counts down, so every tab page is selected once and each tab control ends on
        ' page 0; passing pageDoc raises tabList_SelectedPageChanged, which may call DetailLoad.
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For j As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next

            For k As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = k
            Next
        Next
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' MenuID must be set before Trans.DataGet, which reads List.MenuID.
        List.MenuID = MenuAllow.MenuID
        List.Trans.DataGet(List.MenuID)
        Shift.ListLoad("")

        ' Grids and combos are prepared before DataBind, so bound values arrive in editors that
        ' already have their layout and items.
        GridList()
        GridDetail()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ' Zero width hides the MRowID box but keeps it bound, so its TextChanged still fires on
        ' every row change.
        txtMRowID.Width = 0


        ' Phím tắt
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
#End Region

#Region "Doc event"
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        ' Only while browsing (iStatus 0 or 1) and on the document page; in add or edit mode the
        ' detail being typed is not replaced, and on the list page the load waits until pageDoc is
        ' opened.
        If iStatus > 1 Then
            Return
        End If
        If Not tabList.SelectedTabPage Is pageDoc Then
            Return
        End If
        DetailLoad()
    End Sub
#End Region

#Region "Danh sach, phan trang"
    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Dim iTabPageName = tabList.SelectedTabPage.Name
        Select Case iTabPageName
            Case pageList.Name
                ' The list filter works only while browsing; on the document page it is always
                ' off.
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                ' In add or edit mode the page switch keeps the detail as it is; Add, Edit and
                ' Copy rely on this by changing iStatus before or after switching pages.
                If iStatus > 1 Then
                    Return
                End If
                DetailLoad()
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' IIf returns Object, which is converted back to the integer status: 1 when rows exist, 0
        ' when the list is empty.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
#End Region

#Region "Common event"
    Private Sub slkDepartID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles slkDepartID.TextChanged
        ' Only in add or edit mode does choosing a department fill the branch and Memo1 from the
        ' lookup's BranchID and ObjectName1 columns; while browsing, bound values are left as
        ' loaded.
        If Not iStatus > 1 Then
            Return
        End If

        cmbBranchID.Text = slkDepartID.GetColumnValue("BranchID", "")
        txtMemo1.Text = slkDepartID.GetColumnValue("ObjectName1", "")
    End Sub

    Private Sub cmbiApp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiApp.TextChanged
        ' Shows the CodeName of the chosen approval code beside the combo.
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    ' Tình trạng cập nhật
    Private Sub cmbiClosed_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub
#End Region

#Region "Detail event"
    Private Sub btnRegrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegrid.Click
        ' Works in any iStatus; an invalid range leaves the grid unchanged and shows the date
        ' message.
        If Not IsCheckDate() Then
            Return
        End If

        DetailLoad()
    End Sub

    Private Sub cldDate_DateTimeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cldDate1.DateTimeChanged, cldDate2.DateTimeChanged
        ' Both date pickers share this handler; only in add or edit mode does a valid change
        ' rebuild the day columns and reload the detail.
        If Not iStatus > 1 Then
            Return
        End If
        If Not IsCheckDate() Then
            Return
        End If

        DetailLoad()
    End Sub
#End Region

#Region "Nut 5 chuc nang"
    Private Sub CustomButtonClick(ByVal sender As System.Object, ByVal e As BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Only while browsing a list that has rows (iStatus = 1).
        If Not iStatus = 1 Then
            Return
        End If
        Select Case e.Button.Properties.Tag
            Case "Task" ' Tasks & Logs
                ' Task panel for the current document's MRowID.
                Dim Task = New AP_clsTasks With {.IsRef = False, .MenuID = MenuAllow.MenuID, .MRowID = txtMRowID.Text, .EntryID = ""}
                AP_ShowTaskPanel(Task)

            Case Else ' Other buttons
                Dim tPara = New JS_ParaFR With {.MenuID = MenuAllow.MenuID, .OptionText = Me.Text, .BranchID = cmbBranchID.Text, .MRowID = txtMRowID.Text}
                ' With more than one row ticked on the list page, ListPrt builds a session from
                ' dgvList's MRowID values; otherwise SessionID stays empty and only the current
                ' MRowID is passed.
                If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.SelectedRowsCount > 1 Then
                    tPara.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, tPara.SessionID, "MRowID")
                Else
                    tPara.SessionID = ""
                End If
                AP_ShowEntryPanel(tPara, tabList)
        End Select
    End Sub
#End Region

#Region "ActionBar"
    Private Sub SetActionBar()
        ' Runs before Delete, Edit and Save; the document page is selected first, then the action
        ' bar takes the document ID, branch and Date2 from the bound editors.
        tabList.SelectedTabPage = pageDoc '- Bắt buộc nhập số Lịch làm việc

        With JS_ActionBar1
            .iRange = 2  ' Xu ly Action Bar (SaveBef)
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDate2.DateTime

            '- Tình trạng chứng từ: Mới, sửa; Tình trạng Duyệt: Lập/sửa; Mở sổ: Sửa/xóa; Tình trạng cập nhật: Mới/sai
            .ActionBarGet()
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The filter is turned off so the new row cannot be hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        ' iStatus becomes 2 before the page switch, so tabList_SelectedPageChanged returns early
        ' and the explicit DetailLoad below builds the grid for the new row.
        iStatus = 2
        tabList.SelectedTabPage = pageDoc '- Bắt buộc nhập số Lịch làm việc
        DetailLoad()
    End Sub

    '- DEL
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' The action bar tags the sender "Deny" when the delete is refused.
        If sender.Tag.Equals("Deny") Then
            Return
        End If

        If Not List.ListDel() Then
            Return
        End If
        ' After the stored delete succeeds, the row is removed from the binding at its old
        ' position and ListData is accepted, so the removal is not left as a pending change.
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()
        iStatus = IIf(List.ListCount > 0, 1, 0)

        ' The position is kept where possible: with 5 rows, deleting position 1 leaves 4 and stays
        ' on 1 (the next row), while deleting position 4 leaves 4 rows, 4 is not below 4, and the
        ' binding moves to the last row, 3.
        If JS_ActionBar1.PositionOld < List.ListBind.Count Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        Else
            List.ListBind.MoveLast()
        End If

        ' With rows left, the position change updates the bound txtMRowID, whose handler reloads
        ' the detail when the document page is shown; only an empty list needs this explicit
        ' reload.
        If Not iStatus = 0 Then
            Return
        End If
        DetailLoad()
    End Sub

    '- EDIT
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then
            Return
        End If

        ' The page switch comes before iStatus = 3, so SelectedPageChanged still sees the browsing
        ' status and loads the current row's detail before editing starts.
        tabList.SelectedTabPage = pageDoc '- Bắt buộc nhập số Lịch làm việc
        iStatus = 3
    End Sub

    '- PRINT
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim iMRowID As String = ""
        ' The current MRowID is passed when at most one row is selected or the document page is
        ' shown; otherwise an empty ID is passed along with dgvList's selection.
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
            iMRowID = txtMRowID.Text
        End If

        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, iMRowID, "MRowID")
        List.ListPrint()
    End Sub

    '- SAVE
    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' BefSave(0) also ends pending edits and accepts the detail changes before anything is
        ' written.
        If Not BefSave(0) Then
            Return
        End If

        With List
            ' A fresh session ID is set before the detail save.
            .SessionID = JS_Funs.JS_NewID

            'rowid chi tiet
            If Not .DetailSave() Then
                Return
            End If

            'Trung Chi tiet
            If .DetailErrors1 Then
                Return
            End If

            'Trung MRowID, luu master
            If Not .DetailErrors2() Then
                If .ListSave() Then
                    ' After a successful save the form returns to browsing and reloads the detail
                    ' for the current row.
                    iStatus = 1
                    DetailLoad()

                    ' Trans.iMsg selects the follow-up: 1 shows the entry message for this
                    ' document, 2 opens the SMS dialog modally and disposes it after it closes.
                    Select Case List.Trans.iMsg
                        Case 1
                            Dim tPara = New JS_ParaFR With {.MenuID = MenuAllow.MenuID, .BranchID = JS_Common.JS_BranchID, .MRowID = txtMRowID.Text}
                            AP_ShowEntryMsg(tPara, tabList)
                        Case 2
                            Dim frm As New AP_frmSmsBrand2() With {.MenuAllow = MenuAllow.Clone, .Receiver = ""}
                            frm.ShowDialog()
                            frm.Dispose()
                    End Select
                End If
            End If
        End With
    End Sub

    '- UNDO
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        '- Them
        Select Case iStatus
            ' Undoing an add removes the new row at the current position; the status falls back to
            ' 0 or 1 depending on the rows left.
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                ' Undoing an edit rejects every pending change in ListData before ListEdit runs.
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        ' In both cases the detail is reloaded for whatever row is now current, so unsaved grid
        ' edits are dropped.
        DetailLoad()
    End Sub

    '- STATUS
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Runs whenever the action bar's status changes; the list grid and find bar follow
        ' CanClose, and the detail grid is editable only when iStatus is above 1.
        JS_Common.JS_ErrorPro.Clear()

        'flpTool
        flpTools.HidePopup()

        'grbDS_iStatusControl
        dgcList.Enabled = CanClose

        'gridDetail
        With dgvDetail
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            '--- Cho phep tu sap xep du lieu
            .OptionsCustomization.AllowSort = True
        End With

        '-fndBar
        JS_FindBar1.Enabled = CanClose

        'Focus
        Select Case iStatus
            ' Browsing needs no focus change; add focuses the department, edit focuses Memo1.
            Case 1
            Case 2
                slkDepartID.Focus()
            Case 3
                txtMemo1.Focus()
        End Select

    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        ' Matches the "Copy" tag of the menu item added in Me_Load.
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select

    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' Only the key code is tested here, so any N reaching this handler runs Copy.
        Select Case e.KeyCode
            Case Keys.N
                Copy()
        End Select
    End Sub

    Private Sub Copy()
        ' Copy needs Add to be enabled on the action bar and the form to be browsing a row.
        If Not JS_ActionBar1.AddEnable Then
            Return
        End If
        If Not iStatus = 1 Then
            Return
        End If

        ' The page switch happens while iStatus is still 1, so the source row's detail is loaded
        ' first; then iStatus becomes 2 and ListCopy runs.
        tabList.SelectedTabPage = pageDoc '- Bắt buộc nhập số Lịch làm việc
        iStatus = 2
        List.ListCopy()
    End Sub
#End Region

#Region "Group"
    Private Sub CustomHeaderButtonClick(ByVal sender As System.Object, ByVal e As CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Tool"
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True
                ' The Tool button toggles the flyout; its four buttons are enabled only in add or
                ' edit mode.
                If flpTools.IsPopupOpen Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()
                    btnExcelV.Enabled = iStatus > 1
                    btnExcelH.Enabled = iStatus > 1
                    btnLoad.Enabled = iStatus > 1
                    btnSelect.Enabled = iStatus > 1
                End If
        End Select

    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        ' BefSave(1) checks branch, department and date range without ending the current edits.
        If Not BefSave(1) Then
            Return
        End If

        ' Outer clicks may not close the flyout while the load runs; the setting is restored once
        ' the popup is hidden.
        flpTools.Options.CloseOnOuterClick = False
        JS_Funs.JS_WaitFormShow()
        ' Detail_Get fills DetailData, which is then set again as the grid's source.
        List.Detail_Get()
        dgcDetail.DataSource = List.DetailData
        JS_Funs.JS_WaitFormClose()

        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        If Not BefSave(1) Then
            Return
        End If

        flpTools.Options.CloseOnOuterClick = False
        ' The employee picker is limited to the document's branch and department.
        Dim frm As New HR.HR_frmEmpMulti() With {.MenuAllow = MenuAllow.Clone, .BranchID = cmbBranchID.Text, .DepartID = slkDepartID.Text}
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim tRow As DataRow
            ' Each picked employee, in order, becomes one new detail row with its EmpRowID, EmpID
            ' and EmpName.
            For i As Integer = 0 To frm.Listed.Count - 1
                tRow = List.DetailNew
                tRow.Item("EmpRowID") = frm.Listed(i).EmpRowID
                tRow.Item("EmpID") = frm.Listed(i).EmpID
                tRow.Item("EmpName") = frm.Listed(i).EmpName
            Next
        End If
        frm.Dispose()

        flpTools.Options.CloseOnOuterClick = True

    End Sub

    Private Sub btnExcelV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcelV.Click
        If Not BefSave(1) Then
            Return
        End If

        flpTools.Options.CloseOnOuterClick = False 'Giữ không cho phép tắt flyout bảng tiện ích do đưa dl từ Excel lên.
        With New AP_ImportExcel
            ' The template file name is the menu ID plus "V.xlsx"; the flyout is hidden whether or
            ' not the import dialog returns OK.
            .Excel = MenuAllow.MenuID & "V.xlsx"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                JS_Funs.JS_WaitFormShow()
                List.Detail_ExcelV()
                dgcDetail.DataSource = List.DetailData
                JS_Funs.JS_WaitFormClose()
            End If

            flpTools.HidePopup()
            flpTools.Options.CloseOnOuterClick = True
        End With

    End Sub

    Private Sub btnExcelH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcelH.Click
        If Not BefSave(1) Then
            Return
        End If

        flpTools.Options.CloseOnOuterClick = False 'Giữ không cho phép tắt flyout bảng tiện ích do đưa dl từ Excel lên.
        With New AP_ImportExcel
            ' Same flow as btnExcelV_Click, but with the "H.xlsx" template and Detail_ExcelH.
            .Excel = MenuAllow.MenuID & "H.xlsx"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                JS_Funs.JS_WaitFormShow()
                List.Detail_ExcelH()
                dgcDetail.DataSource = List.DetailData
                JS_Funs.JS_WaitFormClose()
            End If
            flpTools.HidePopup()
            flpTools.Options.CloseOnOuterClick = True
        End With
    End Sub
#End Region

End Class
