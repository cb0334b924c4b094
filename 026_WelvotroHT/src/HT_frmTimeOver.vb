' Maintains documents that each carry a branch, department, period and memos, plus a grid of
' employee rows with shift, overtime code, work date and hours. Me_Load sets up both grids, the
' lookups and the find bar, then binds the header editors. Each find-bar search goes through
' DataFind into the shared List. Moving the current record changes txtMRowID, whose TextChanged
' reloads the employee rows. Action-bar events move iStatus between 0/1 (browse) and 2 (add) or 3
' (edit), and StatusChanged switches editability to match. Saving validates through BefSave and
' then runs List's save steps in a fixed order.
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.HR
Imports Welvotro.Libs
Public Class HT_frmTimeOver
    ''' <summary>
    ''' Single shared holder of the header list (ListBind/ListData) and employee rows (EmpData);
    ''' every grid, bound editor and action-bar handler reads or writes through it, so DataBind ties
    ''' the editors to this instance's ListBind.
    ''' </summary>
    Private Property List As New HT_clsTimeOver
#Region "1. DECLARE VARIABLE"

#End Region
#Region "3. USER DEFINE FUNCTION"
    ''' <summary>
    ''' Fills the container with the header grid, applies the layout saved under the menu ID, and
    ''' enables checkbox row selection, which CustomButtonClick later reads when more than one row
    ''' is checked.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        '----
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        '-----
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With
        '----
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        '-----
    End Sub
    ''' <summary>
    ''' Seeds the find bar with PeriodID Like the current period, so the first search on load lists
    ''' only that period's documents; FindLoad adds this menu's saved conditions and Find runs the
    ''' query, which reaches DataFind through FindClick.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim Find As JS_Find
        Find = New JS_Find
        With Find
            .DataField = "PeriodID"
            .DataFunc = "Like"
            .DataValue = JS_Common.JS_PeriodID
        End With
        '----
        With JS_FindBar1
            .Excel = ""
            .IsLockNoneFind = True
            .DockPanel = DockPanel1
            .FindDefaultAdd(Find)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' Me_Load calls this before DataBind, so the lookup editors already hold their lists when
    ''' bound values arrive.
    ''' </summary>
    Private Sub ComboLoad()
        '----
        With New CL_slkDepartList
            .IsAllow = True
            .Search = Me.slkDepartID
            ' A Copy of the shared department table is handed over, so whatever the loader does
            ' with it leaves JS_Common.JS_dtDepart as it was.
            .DataSet(JS_Common.JS_dtDepart.Copy)
        End With
        '----
        Dim cmbPeriodID_DataLoad As New AD_cmbPeriodList With {.Combo = Me.cmbPeriodID, .iRange = 0, .iPeriodic = 1}
        cmbPeriodID_DataLoad.DataLoad()
        '-------
        cmbPeriodID.Text = JS_Common.JS_PeriodID
        '-------
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = Me.cmbBranchID
            .IsAllow = True
            .iMRP = 2
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        '------
        With New AP_cmbSystemList
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        '--
        With New AP_cmbSystemList
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Binds each header editor to the current record of List.ListBind, so any position change
    ''' (grid row, delete, undo) refreshes them all; the txtMRowID binding is what drives detail
    ''' reloading through txtMRowID_TextChanged.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        slkDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbPeriodID.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        '--
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
    End Sub
    '---Data
    Private Sub DataFind(where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    '----Detail
    Private Sub EmpLoad()
        ' Until the form has been shown nothing is loaded, so events raised during Load and
        ' binding setup do not query details.
        If Not IsShowed Then Return
        List.DetailLoad()
        dgcEmp.DataSource = List.EmpData
    End Sub
    ''' <summary>
    ''' Shared check before saving and before the three tool buttons fill details. ListWrite pushes
    ''' editor values into the record and Saved takes the current mode; _Step=1 stops after the
    ''' header checks, while _Step=0 also validates every detail row.
    ''' </summary>
    Private Function BefSave(_Step As Byte) As Boolean
        JS_ErrorPro.Clear()
        '-----
        List.ListWrite() : List.Saved = iStatus
        ' Or, unlike OrElse, runs all three validations even after one fails, so every empty
        ' control gets its error mark in a single pass.
        If JS_ErrorValidate(cmbBranchID, "") Or JS_ErrorValidate(slkDepartID, "") Or JS_ErrorValidate(cmbPeriodID, "") _
            Then Return False
        '---
        If JS_PeriodLocked(2, cmbPeriodID.Text, cmbPeriodID) Then Return False
        ' Tool buttons pass 1: they only need a valid, unlocked header before adding employee
        ' rows.
        If _Step = 1 Then Return True
        '---
        txtMemo2.Focus()
        If Not IsCheckDetail() Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Runs only when an EntryID was supplied and the form is not adding or editing. It replaces
    ''' the default find conditions with MRowID = EntryID and searches, jumping straight to that
    ''' document.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Return
        If iStatus > 1 Then Return
        '-----
        Dim Find As JS_Find = New JS_Find
        With Find
            .DataField = "MRowID"
            .DataFunc = "="
            .DataValue = MenuAllow.EntryID
        End With
        '----
        With Me.JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(Find)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ''---
        MenuAllow.EntryID = ""
    End Sub
    ''' <summary>
    ''' The layout is stored under the menu ID plus "E", keeping it apart from the header grid's.
    ''' The grid allows in-place editing, adding and deleting rows; sorting starts off and
    ''' StatusChanged re-enables it only when CanClose.
    ''' </summary>
    Private Sub GridEmp()
        dgcEmp.Dock = DockStyle.Fill
        Dim iShift As JS_SearchX, OverID As JS_ComboX
        ''---
        With New JS_GridLayout
            .GridID = Me.MenuAllow.MenuID + "E"
            .GridView = dgvEmp
            .Layout()
        End With
        '------
        With Me.dgvEmp
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
        '-----
        iShift = TryCast(dgvEmp.Columns("ShiftID").ColumnEdit, JS_SearchX)
        With New HT_slkShiftList
            .SearchX = iShift
            ' Only shifts that are not locked and have iShift=1 are offered in the ShiftID column.
            .Where = " WHERE ((IsLocked=0) AND (iShift=1))"
            .DataLoad()
        End With
        '-----
        OverID = TryCast(dgvEmp.Columns("OverID").ColumnEdit, JS_ComboX)
        With New AP_cmbSystemList
            .ComboX = OverID
            .FilterID = "OverID"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Marks every faulty cell instead of stopping at the first, so the user sees all problems at
    ''' once. An empty grid fails at once with a bilingual message. Period bounds come from
    ''' cmbPeriodID's Date1/Date2 columns, falling back to Today.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim Ok As Boolean = True
        Dim mDate1 As Date, mDate2 As Date
        ''----
        dgvEmp.ErrorReset()
        If dgvEmp.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        ''----
        List.EmpData.AcceptChanges()
        mDate1 = cmbPeriodID.GetColumnValue("Date1", Today)
        mDate2 = cmbPeriodID.GetColumnValue("Date2", Today)
        For Each Row As DataRow In List.EmpData.Rows
            ' Clearing first means errors from an earlier failed save vanish once a row is
            ' corrected.
            Row.ClearErrors()
            If Convert.ToString(Row("ShiftID")).Equals("") Then
                Row.SetColumnError("ShiftID", "Ô (Cell) này bắt buộc nhập.")
                dgvEmp.Columns("ShiftID").Visible = True
            End If
            If Row("OverID").Equals("") Then
                Row.SetColumnError("OverID", "Ô (Cell) này bắt buộc nhập.")
                dgvEmp.Columns("OverID").Visible = True
            End If
            '---
            If DateDiff(DateInterval.Day, mDate1, CType(Row!WorkDate, Date)) < 0 Then
                Row.SetColumnError("WorkDate", "Ngày chấm công phải thuộc Kỳ chấm công: " + cmbPeriodID.Text)
            End If
            ' Mirror check against the period end; a WorkDate on Date2 gives 0 and passes, one day
            ' later gives -1.
            If DateDiff(DateInterval.Day, CType(Row!WorkDate, Date), mDate2) < 0 Then
                Row.SetColumnError("WorkDate", "Ngày chấm công phải thuộc Kỳ chấm công: " + cmbPeriodID.Text)
            End If
            If Row!OverHour <= 0 Then
                Row.SetColumnError("OverHour", "Ô (Cell) này bắt buộc nhập.")
            End If
            '--------
            If Row.HasErrors Then Row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        '------
        If List.EmpData.HasErrors Then Ok = False
        Return Ok
    End Function
#End Region
#Region "4. CONTROL EVENT"
    ''' <summary>
    ''' Only in add or edit mode: when the OverID cell changes, finds the chosen code in the column
    ''' editor's data source and copies its CodeName into CodeName1. It stops quietly when the
    ''' editor or the code's row is not found.
    ''' </summary>
    Private Sub dgvEmp_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) _
        Handles dgvEmp.CellValueChanged
        If iStatus <= 1 Then Return
        '-----
        Dim dr As DataRow, ExtCol As JS_ComboX, pCode As String
        '----
        dr = dgvEmp.GetDataRow(e.RowHandle)
        If dr Is Nothing Then Return
        Select Case e.Column.Name
            Case "OverID"
                '----
                ExtCol = TryCast(dgvEmp.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If ExtCol Is Nothing Then Return
                pCode = dgvEmp.GetRowCellValue(e.RowHandle, e.Column.Name)
                '---
                Dim drSys As Object = ExtCol.GetDataSourceRowByKeyValue(pCode)
                If drSys Is Nothing Then Return
                With dr
                    !CodeName1 = drSys.Item("CodeName")
                End With
        End Select
        '---
    End Sub
    '----Me
    Private Sub Me_Activated(sender As Object, e As System.EventArgs) _
       Handles Me.Activated
        Thrilldown()
    End Sub
    ''' <summary>
    ''' Selects every tabList page and, on each, every tabCommon and tabDetail page, last to first,
    ''' so each tab control ends on index 0 after every page has been visited once.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As System.EventArgs) _
        Handles Me.Shown
        For IndexP As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = IndexP
            For IndexC As Integer = Me.tabCommon.TabPages.Count - 1 To 0 Step -1
                Me.tabCommon.SelectedTabPageIndex = IndexC
            Next
            '----
            For IndexD As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = IndexD
            Next
        Next
    End Sub
    ''' <summary>
    ''' MenuID is set before Trans.DataGet reads the menu's settings. Grids and lookups are built
    ''' before the find bar runs its first search and before DataBind. A zero width hides the key
    ''' box while it still raises TextChanged.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID
        List.Trans.DataGet(List.MenuID)
        GridList()
        GridEmp()
        GridEmp()
        ComboLoad()
        FindBarLoad()
        DataBind()
        txtMRowID.Width = 0
        ' Adds a Copy item under the Add button; its "Copy" tag is dispatched by
        ' JS_ActionBar1_MenuClick.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    ''' <summary>
    ''' Binding rewrites txtMRowID on each record move, but details reload only in browse mode with
    ''' the document page open, so scrolling the list page runs no detail queries.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Return
        If Not (tabList.SelectedTabPage Is pageDoc) Then Return
        EmpLoad()
    End Sub
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) _
        Handles tabList.SelectedPageChanged
        ' On the list page the grid's filter applies only while browsing; the document page turns
        ' it off and, when browsing, loads the current record's details.
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Return
                EmpLoad()
        End Select
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Every rebinding resets the mode: 1 when records exist, 0 when the list is empty.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    '---Find
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    '-----Detail
    Private Sub slkDepartID_TextChanged(sender As Object, e As EventArgs) Handles slkDepartID.TextChanged
        ' Copies the department's BranchID into the branch combo, or "" when none. While adding or
        ' editing, the branch stays editable only when no department is chosen, so a department
        ' fixes its branch.
        cmbBranchID.Text = slkDepartID.GetColumnValue("BranchID", "")
        If iStatus <= 1 Then Return
        cmbBranchID.Enabled = slkDepartID.Text.Equals("")
    End Sub
    Private Sub cmbBranchID_TextChanged(sender As Object, e As EventArgs) Handles cmbBranchID.TextChanged
        If iStatus <= 1 Then Return
        cmbBranchID.Enabled = slkDepartID.Text.Equals("")
    End Sub
    '----System
    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        ' Shows the description of the chosen code next to it.
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub
    '----Menu Action
    Private Sub CustomButtonClick(sender As Object, e As BaseButtonEventArgs) _
        Handles grbList.CustomButtonClick
        '------
        If iStatus <> 1 Then Return
        '---
        Dim Tag As Object = e.Button.Properties.Tag
        ' Runs only while browsing. "Task" opens the task panel for the current document; any
        ' other tag opens the entry panel. With more than one row checked on the list page,
        ' SessionID comes from ListPrt over the selected MRowIDs, otherwise it is empty.
        Select Case Tag
            Case "Task"
                Dim Tasks As New AP_clsTasks
                With Tasks
                    .IsRef = False
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = ""
                End With
                '---
                AP_ShowTaskPanel(Tasks)

            Case Else
                Dim Msg As New JS_ParaFR
                With Msg
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Me.Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    '-----
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.SelectedRowsCount > 1 Then
                        .SessionID = ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If
                End With
                '-----
                AP_ShowEntryPanel(Msg, tabList)
        End Select
    End Sub
    '----- Action Bar
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 2
            .IsAllow = True
            '----
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cmbPeriodID.GetColumnValue("Date1", Today)
            '----
            .ActionBarGet()

        End With
    End Sub
    ''' <summary>
    ''' The filter is switched off first so the new record cannot be hidden; mode 2 with the
    ''' document page shown, and EmpLoad reloads the detail grid for the new record.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc
        EmpLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        Me.SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Return
        '----
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, 1, 0)
            '----
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            '-----
            If iStatus = 0 Then EmpLoad()
        End If
        '----
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Return
        '----
        tabList.SelectedTabPage = pageDoc
        ' Mode 3 fires StatusChanged, which unlocks the detail grid and locks the branch.
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' Order matters: full validation, a new SessionID, EmpSave, both detail error checks, then
    ''' ListSave. Any failure returns with the mode unchanged, so the user keeps editing.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Return
        '----
        With List
            .SessionID = JS_NewID()
            If Not .EmpSave Then Return
            If .DetailErrors1 Then Return
            If .DetailErrors2 Then Return
            '----
            If .ListSave Then
                iStatus = 1
                EmpLoad()
                ' After a successful save, Trans.iMsg picks the follow-up: 1 shows the entry
                ' message panel, 2 opens a modal form that is disposed after it closes, anything
                ' else does nothing.
                Select Case List.Trans.iMsg
                    Case 1
                        Dim Msg As New JS_ParaFR
                        With Msg
                            .MenuID = MenuAllow.MenuID
                            .BranchID = JS_BranchID
                            .MRowID = txtMRowID.Text
                        End With
                        AP_ShowEntryMsg(Msg, tabList)
                    Case 2
                        Dim Frm As New AP_frmSmsBrand2
                        With Frm
                            .MenuAllow = MenuAllow.Clone
                            .Receiver = ""
                            .ShowDialog()
                            .Dispose()
                        End With
                End Select
            End If
            '-----
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' In add mode, removes the unsaved row at the current position and returns to 0 or 1 by
        ' the remaining count. In edit mode, rejects every pending change in ListData and calls
        ' ListEdit. Either way details are reloaded, discarding unsaved employee rows.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount() < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        EmpLoad()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Runs on every mode change. The header grid, the find bar and detail sorting are enabled
        ' only when CanClose, and the detail grid is read-only in modes 0 and 1. Clearing filter
        ' and sort shows every detail row, and mode 3 locks the branch.
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        '----
        With dgvEmp
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            '----
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        '----
        Select Case iStatus
            Case 1

            Case 2
                slkDepartID.Focus()
            Case 3
                cmbBranchID.Enabled = False
                '-----
                cmbPeriodID.Focus()
        End Select
        '---
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        ' Menu item and Ctrl+N share Copy, so both obey the same guards.
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            Case Keys.N
                Copy()
        End Select
    End Sub
    ''' <summary>
    ''' Only when Add is allowed and the form is browsing: switches to mode 2 and has ListCopy build
    ''' a new record from the current one.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Return
        If iStatus <> 1 Then Return
        '-----
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
    End Sub
#Region "TabView"
    ''' <summary>
    ''' The "Tool" header button toggles the popup; its three fill buttons are enabled only while
    ''' adding or editing.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Tool"
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True
                If flpTools.IsPopupOpen Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()
                    '---
                    btnExcel.Enabled = iStatus > 1
                    btnEmp1.Enabled = iStatus > 1
                    btnEmp2.Enabled = iStatus > 1
                End If
        End Select
    End Sub
#End Region
#Region "Tool"
    ''' <summary>
    ''' After the header passes, opens the multi-employee picker limited to the chosen branch and
    ''' department. Each picked employee becomes a new detail row holding only its row ID, code and
    ''' name; shift, overtime code and hours are left for the user and checked at save.
    ''' </summary>
    Private Sub btnEmp2_Click(sender As Object, e As EventArgs) Handles btnEmp2.Click
        If Not BefSave(1) Then Return
        '-----
        flpTools.Options.CloseOnOuterClick = False
        With New HR_frmEmpMulti With {.MenuAllow = MenuAllow.Clone, .BranchID = cmbBranchID.Text, .DepartID = slkDepartID.Text}
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                For i As Integer = 0 To .Listed.Count - 1
                    Dim Row As DataRow = List.EmpNew
                    Row!EmpRowID = .Listed(i).EmpRowID
                    Row!EmpID = .Listed(i).EmpID
                    Row!EmpName = .Listed(i).EmpName
                Next
            End If
            .Dispose()
        End With
        '----
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Replaces the detail rows with List.Emp_Get's result and rebinds the grid, with a wait form
    ''' shown meanwhile.
    ''' </summary>
    Private Sub btnEmp1_Click(sender As Object, e As EventArgs) Handles btnEmp1.Click
        If Not BefSave(1) Then Return
        '-----
        flpTools.Options.CloseOnOuterClick = False
        JS_WaitFormShow()
        '---
        List.Emp_Get()
        dgcEmp.DataSource = List.EmpData
        '--
        JS_WaitFormClose()
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then Return
        '-----
        flpTools.Options.CloseOnOuterClick = False
        ' The import template is named after the menu ID plus ".xlsx". Only when the dialog
        ' returns OK are rows loaded through Emp_Excel and the grid rebound.
        With New AP_ImportExcel() With {.Excel = MenuAllow.MenuID + ".xlsx"}
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                JS_WaitFormShow()
                '----
                List.Emp_Excel()
                dgcEmp.DataSource = List.EmpData
                '----
                JS_WaitFormClose()
            End If
        End With
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
#End Region
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
        End Select
    End Sub
#End Region
End Class
