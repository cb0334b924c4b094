' Maintains group goal documents: a master list of headers, each with three detail grids for
' indexes, registered objects and employees who receive the group result. HK_clsGoal owns all
' data, and every grid and header control binds to its ListBind, so moving the current record
' changes txtMRowID and reloads the details. The shared iStatus drives the mode: 0 means no rows,
' 1 browsing, 2 adding and 3 editing. Action-bar events switch modes, and saving validates the
' header, then the details, before the objects, employees, indexes and header are written in that
' order.
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.FR
Imports Welvotro.HR
Imports Welvotro.Libs
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid

Public Class HK_frmGoalG2

    ''' <summary>
    ''' Holds the header list and the three detail tables; all data loading, adding, copying,
    ''' deleting and saving goes through this instance.
    ''' </summary>
    Private WithEvents List As New HK_clsGoal
    ''' <summary>
    ''' Setup values; its ScoreStd is the total that the index scores must reach before a save is
    ''' accepted.
    ''' </summary>
    Private WithEvents HKS As New HK_clsSetup

    ''' <summary>
    ''' Main list grid: checkbox row selection lets several documents be ticked, and ClickPrint
    ''' reads that selection.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill

        '_______________________________________________________Lock Grid
        Dim dHR As New JS_GridLayout
        With dHR
            ' The layout key is the bare menu ID; the detail grids append "X4", "O" or "E" so each
            ' grid keeps its own stored layout.
            .GridID = MenuAllow.MenuID
            .GridView = dgvList : .Layout() : End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With

        '__________________________DockPanel
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    Private Sub FindBarLoad()
        Dim dFB As New JS_Find
        With dFB
            ' Default filter is PeriodID >= JS_PeriodID, so only the current and later periods are
            ' listed at first.
            .DataField = "PeriodID" : .DataFunc = ">=" : .DataValue = JS_PeriodID : End With
        With JS_FindBar1
            .FindDefaultAdd(dFB)
            ' Rows of class CL1 are excluded from every search, matching the class combo, which
            ' also leaves CL1 out.
            .Except = "(H.ClassID<>'CL1')"
            .IsLockNoneFind = False
            .FindLoad(MenuAllow.MenuID)
            ' Runs an initial search as soon as the form loads.
            .Find()
        End With
    End Sub
    Private Sub ComboLoad()
        Dim dBranch As New AD_cmbBranchList
        With dBranch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            ' iMRP and IsAllow are passed to the branch loader as they stand, together with the
            ' menu ID and the unlocked-only filter.
            .iMRP = 2
            .Where = " WHERE (IsLocked=0)"
            .DataLoad() : End With
        Dim dPeriodic As New AP_cmbSystemList
        With dPeriodic
            .Combo = cmbPeriodic
            .FilterID = "Periodic"
            .DataLoad() : End With
        Dim dPeriod As New AD_cmbPeriodList
        With dPeriod
            .Combo = cmbPeriodID
            .iRange = 0
            .iPeriodic = 0
            .DataLoad() : End With
        Dim dClass As New HKcmbClass
        With dClass
            .Combo = cmbClassID
            .Where = " WHERE ((IsLocked=0) AND (ClassID<>'CL1'))"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Every header control binds to the same ListBind, so they all follow its current position;
    ''' the hidden txtMRowID binding is the one that triggers detail reloads.
    ''' </summary>
    Private Sub DataBind()
        With txtMRowID
            .DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True)) : End With

        With cmbBranchID
            .DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True)) : End With
        With cmbPeriodic
            .DataBindings.Add(New Binding("Text", List.ListBind, "Periodic", True)) : End With
        With cmbPeriodID
            .DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID", True)) : End With

        With cmbClassID
            .DataBindings.Add(New Binding("Text", List.ListBind, "ClassID", True)) : End With
        With txtMemo1
            .DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True)) : End With
        With txtMemo2
            .DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True)) : End With
    End Sub
    ''' <summary>
    ''' Assigning the new ListBind to the grid raises dgvList_DataSourceChanged, which resets
    ''' iStatus to 1 or 0 from the row count.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub DetailLoad()
        ' Does nothing until IsShowed is true, so bindings that fire during form load do not query
        ' detail data early.
        If IsShowed = False Then Exit Sub
        ' Only the index table is loaded explicitly here; the object and employee grids are
        ' rebound to the tables List already exposes.
        List.Index4Load() : dgcIndex4.DataSource = List.Index4Data
        dgcObj.DataSource = List.ObjData
        dgcEmp.DataSource = List.EmpData
    End Sub
    ''' <summary>
    ''' _Step 1 checks only the header, for the tool buttons that add detail rows; any other value
    ''' also runs the detail checks in IsCheckIndex before a save.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_ErrorPro.Clear()
        ' Pushes the bound control values into List and hands it the current mode before
        ' validating.
        List.ListWrite() : List.ISave = iStatus
        Dim Err1 As Boolean
        ' Each validation runs, not short-circuited, so every empty required combo gets its error
        ' mark at once.
        Err1 = JS_ErrorValidate(cmbBranchID)
        Err1 = Err1 Or JS_ErrorValidate(cmbPeriodic)
        Err1 = Err1 Or JS_ErrorValidate(cmbPeriodID)
        Err1 = Err1 Or JS_ErrorValidate(cmbClassID)
        If Err1 = True Then Return False

        ' Period format must match the periodicity: for "Y" a period such as "2024" (length 4)
        ' passes; for "H" or "Q" the period text must contain that letter, so a value like
        ' "2024Q1" passes for "Q".
        Select Case cmbPeriodic.Text
            Case "Y"
                If cmbPeriodID.Text.Length <> 4 Then
                    JS_ErrorPro.SetError(cmbPeriodID, "Giá trị anh/chị chọn không phù hợp.")
                    Return False
                End If
            Case "H", "Q"
                If cmbPeriodID.Text.Contains(cmbPeriodic.Text) = False Then
                    JS_ErrorPro.SetError(cmbPeriodID, "Giá trị anh/chị chọn không phù hợp.")
                    Return False
                End If
            Case "M"
                If cmbPeriodID.Text.Length <> 7 OrElse cmbPeriodID.Text.Contains(cmbPeriodic.Text) Then
                    JS_ErrorPro.SetError(cmbPeriodID, "Giá trị anh/chị chọn không phù hợp.")
                    Return False
                End If
        End Select
        If _Step = 1 Then Return True
        ' Moves focus off the detail grids before their row counts and summary totals are read.
        txtMemo2.Focus()
        If IsCheckIndex() = False Then Return False
        Return True
    End Function
    Private Sub GridIndex4()
        dgcIndex4.Dock = DockStyle.Fill
        '_______________________________________________________Lock Grid
        Dim dHR As New JS_GridLayout
        With dHR
            .GridID = MenuAllow.MenuID & "X4"
            .GridView = dgvIndex4 : .Layout() : End With
        With dgvIndex4
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub
    ''' <summary>
    ''' Returns false at the first empty detail grid and switches to its tab with a message; past
    ''' that point both the row-error check and the score-total check run, so each can flag the
    ''' save.
    ''' </summary>
    Private Function IsCheckIndex() As Boolean
        Dim IsCheck As Boolean = True
        JS_ActionBar1.MsgClear()
        dgvIndex4.ErrorReset() : dgvEmp.ErrorReset()

        If dgvIndex4.RowCount <= 0 Then
            tabDetail.SelectedTabPage = pageIndex4
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết Mục tiêu."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If

        '________________________________________________________ObjData
        If dgvObj.RowCount <= 0 Then
            tabDetail.SelectedTabPage = pageObj
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết Đối tượng đăng ký."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If

        '________________________________________________________EmpData
        If dgvEmp.RowCount <= 0 Then
            tabDetail.SelectedTabPage = pageEmp
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết: Nhân viên nhận KQ nhóm."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If

        ' Cell errors set on index rows block the save without stopping the total check below.
        If List.Index4Data.HasErrors Then IsCheck = False
        ' The total is the grid's summary on ScoreG4, so only the rows the view shows count; with
        ' ScoreStd 100, rows of 40 and 50 give 90 and are rejected.
        Dim TotalScore As Decimal = CDec(dgvIndex4.Columns("ScoreG4").SummaryItem.SummaryValue)
        If TotalScore <> HKS.ScoreStd Then
            JS_ActionBar1.MsgSet = "Tổng chỉ số phải là " & HKS.ScoreStd & ""
            IsCheck = False
        End If
        Return IsCheck
    End Function
    Private Sub GridObj()
        dgcObj.Dock = DockStyle.Fill

        '_______________________________________________________Lock Grid
        Dim dHR As New JS_GridLayout
        With dHR
            .GridID = MenuAllow.MenuID & "O"
            .GridView = dgvObj : .Layout() : End With
        With dgvObj
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub
    Private Sub GridEmp()
        dgcEmp.Dock = DockStyle.Fill

        '_______________________________________________________Lock Grid
        Dim dHR As New JS_GridLayout
        With dHR
            .GridID = MenuAllow.MenuID & "E"
            .GridView = dgvEmp : .Layout() : End With
        With dgvEmp
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub
    '________________________________________ME
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        For idx As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = idx
            For idx2 As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = idx2 : Next
            For idx2 As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = idx2 : Next
        Next
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' MenuID must be set before anything loads, and HKS.DataGet runs before any save can read
        ' ScoreStd.
        List.MenuID = MenuAllow.MenuID
        HKS.DataGet()

        GridList()
        GridIndex4() : GridEmp() : GridObj()
        ComboLoad() : FindBarLoad()
        DataBind()

        ' Width 0 hides the record key while keeping its binding, which drives TextChanged.
        txtMRowID.Width = 0
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    ''' <summary>
    ''' Fires when the bound record changes; details load only while browsing on the document page,
    ''' so add and edit modes keep their unsaved detail rows.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        DetailLoad()
    End Sub
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter is active on the list page only when not adding or editing; on
                ' the document page it is always off so the record being edited cannot be filtered
                ' away.
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad()
        End Select
    End Sub
    '_____________________________________dgv
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Every new data source resets the mode: 1 if rows exist, else 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    '_____________________________________Find
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    ''' <summary>
    ''' In add or edit mode a class change deletes all object rows, since btnObj offers different
    ''' pick lists per class (CL2 versus CL3/CL4). ClickAdd's preset to CL2 triggers this too.
    ''' </summary>
    Private Sub cmbClassID_TextChanged(sender As Object, e As EventArgs) Handles cmbClassID.TextChanged
        If iStatus <= 1 Then Exit Sub
        dgvObj.SelectAll()
        dgvObj.DeleteSelectedRows()
    End Sub
    '_____________________________________Log
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Task and status panels open only while browsing a saved record.
        If iStatus <> 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim dTask As New AP_clsTasks
                With dTask
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text : .EntryID = "" : .IsTask = False : .IsRef = False : End With
                AP_ShowTaskPanel(dTask)
            Case "Status"
                Dim dPara As New JS_ParaFR
                With dPara
                    .MenuID = MenuAllow.MenuID
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text : .IsChecked = False : End With
                AP_ShowEntryPanel(dPara, tabList)
        End Select
    End Sub
    ''' <summary>
    ''' Called before delete, edit and save so the action bar gets the current record, branch, mode
    ''' and date before deciding what it allows.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 2 : .IsAllow = True
            .Info.iSave = iStatus : .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text : .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = JS_CurrentDate
            .ActionBarGet() : End With
    End Sub
    '_____________________________________Button Bar
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        ' The new row is added before the mode becomes 2, and the class is set only after that, so
        ' cmbClassID_TextChanged clears the new record's objects.
        List.ListAdd() : iStatus = 2 : tabList.SelectedTabPage = pageDoc
        cmbClassID.Text = "CL2"
        DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' The action bar marks a refused action with the Tag "Deny".
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel() = False Then Exit Sub
        ' Removes the row at the position held before the action and accepts the change, so the
        ' removal stays out of any later save.
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()
        iStatus = IIf(List.ListCount > 0, 1, 0)
        ' Keeps the same index, which now shows the next record; deleting index 2 of 3 rows leaves
        ' 2 rows, so 2 < 2 fails and MoveLast selects index 1.
        If JS_ActionBar1.PositionOld < List.ListBind.Count Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        Else : List.ListBind.MoveLast() : End If
        ' With no rows left, details are reloaded directly so the detail grids follow the empty
        ' list.
        If iStatus = 0 Then DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        ' Details are reloaded before the mode becomes 3, while TextChanged is still allowed to
        ' load them.
        List.ListEdit() : DetailLoad() : iStatus = 3

    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim MRowID As String = ""
        ' With one or no ticked rows, or when on the document page, only the current record is
        ' printed; otherwise MRowID stays empty and ListPrt receives just the grid's selection.
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then MRowID = txtMRowID.Text
        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, MRowID)
        List.MenuID = MenuAllow.MenuID : List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Full validation (step 0) includes the detail checks.
        If BefSave(0) = False Then Exit Sub
        With List
            ' One new session ID is shared by all four saves below.
            .SessionID = JS_NewID()
            ' Objects, then employees, each followed by its error check, then indexes and finally
            ' the header; the first failure stops the chain and the form stays in its current
            ' mode.
            If .ObjSave() = False Then Exit Sub
            If .ObjErrors() = True Then Exit Sub
            If .EmpSave() = False Then Exit Sub
            If .EmpErrors() = True Then Exit Sub

            If .Index4Save() = False Then Exit Sub
            If .ListSave() = False Then Exit Sub
            ' Back to browse mode, and details are reloaded from the saved data.
            iStatus = 1 : DetailLoad()
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' When undoing an add, a count of 1 means the new row was the only one, so the
                ' list becomes empty (mode 0).
                If List.ListCount <= 1 Then
                    iStatus = 0
                Else : iStatus = 1 : End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                ' Discards all pending edits in the table, then lets ListEdit act on the restored
                ' row.
                List.ListData.RejectChanges() : List.ListEdit()
        End Select
        ' If the position did not move, TextChanged will not fire, so details are reloaded here;
        ' otherwise restoring the position reloads them through the binding.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then DetailLoad() Else List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        ' CanClose gates the list grid, sorting and the find bar, so these are disabled while a
        ' record is open for change.
        dgcList.Enabled = CanClose

        With dgvIndex4
            ' Index rows are editable only in add or edit mode, and new rows never come from the
            ' grid itself; they come from the tool buttons or the Excel import.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DefaultBoolean.False
            .ActiveFilter.Clear() : .ClearSorting() : End With
        JS_FindBar1.Enabled = CanClose

        Select Case iStatus
            Case 2 : cmbBranchID.Focus()
            Case 3 : cmbPeriodic.Focus()
        End Select
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    ''' <summary>
    ''' Copy needs the add action allowed and browse mode; ListCopy then builds the new record in
    ''' add mode.
    ''' </summary>
    Private Sub Copy()
        If JS_ActionBar1.AddEnable = False Then Exit Sub
        If iStatus <> 1 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2 : List.ListCopy()
    End Sub
    '_____________________________________Tab detail
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        ' The tool buttons that add detail rows are enabled only in add or edit mode, and their
        ' state is reset each time the popup opens.
        Select Case CType(e.Button, DevExpress.XtraEditors.Controls.EditorButton).Tag
            Case "Tool"
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True
                If flpTools.IsPopupOpen = True Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()
                    btnExcel.Enabled = iStatus > 1
                    btnIndex.Enabled = iStatus > 1
                    btnEmp.Enabled = iStatus > 1
                    btnObj.Enabled = iStatus > 1
                End If
        End Select
    End Sub
    Private Sub btnIndex_Click(sender As Object, e As EventArgs) Handles btnIndex.Click
        If BefSave(1) = False Then Exit Sub
        tabDetail.SelectedTabPage = pageIndex4
        ' Outer-click closing is turned off while the modal picker is open so the tools popup
        ' survives, then restored after.
        flpTools.Options.CloseOnOuterClick = False
        Dim f As New AP_frmPrintList
        With f.Listed
            .FilterID = "HKI4"
            .ListID = "HKI4"
            .Except = "(IsLocked=0)"
            .IsMultiSelect = True
            ' Each picked item becomes a new index row: PrintID goes to Index4ID, PrintName to
            ' Index4Name1, and UMName is copied as is.
            If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                For Each dr As DataRow In .DataSaved.Rows
                    With List
                        Dim drNew As DataRow = .Index4New
                        drNew("Index4ID") = dr("PrintID")
                        drNew("Index4Name1") = dr("PrintName")
                        drNew("UMName") = dr("UMName") : End With
                Next
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnEmp_Click(sender As Object, e As EventArgs) Handles btnEmp.Click
        ' Header must pass step-1 validation first, since the employee picker is filtered by the
        ' chosen branch.
        If BefSave(1) = False Then Exit Sub
        tabDetail.SelectedTabPage = pageEmp
        flpTools.Options.CloseOnOuterClick = False
        '_______________________________________Data
        Dim f As New HR_frmEmpMulti

        With f
            .MenuAllow = MenuAllow.Clone
            .BranchID = cmbBranchID.Text : .DepartID = ""
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                For idx As Integer = 0 To .Listed.Count - 1
                    With List
                        Dim drNew As DataRow = .EmpNew
                        ' Each selected employee is appended as one row carrying its row ID, code
                        ' and name.
                        drNew("EmpRowID") = f.Listed(idx).EmpRowID
                        drNew("EmpID") = f.Listed(idx).EmpID
                        drNew("EmpName") = f.Listed(idx).EmpName : End With
                Next
                tabDetail.SelectedTabPage = pageEmp
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnObj_Click(sender As Object, e As EventArgs) Handles btnObj.Click
        If BefSave(1) = False Then Exit Sub
        tabDetail.SelectedTabPage = pageObj
        flpTools.Options.CloseOnOuterClick = False
        ' The object pick list depends on the class: CL2 lists "CLO" items limited to
        ' IsDepartment=1, CL3 and CL4 list "ADB" items, and any other class opens no picker.
        Select Case cmbClassID.Text
            Case "CL2"

                Dim f As New AP_frmPrintList
                With f.Listed
                    .ListID = "CLO" : .FilterID = "CLO"
                    .Except = "(IsDepartment=1)"
                    .IsMultiSelect = True
                    If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                        For Each dr As DataRow In .DataSaved.Rows
                            With List
                                Dim drNew As DataRow = .ObjNew
                                drNew("ObjectID") = dr("PrintID")
                                ' ObjectID and ObjID both receive the picked PrintID.
                                drNew("ObjID") = dr("PrintID")
                                drNew("ObjName") = dr("PrintName") : End With
                        Next
                        tabDetail.SelectedTabPage = pageObj
                    End If
                End With

            Case "CL3", "CL4"
                Dim f As New AP_frmPrintList
                With f.Listed
                    .ListID = "ADB" : .FilterID = "ADB"
                    .Except = ""
                    .IsMultiSelect = True
                    If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                        For Each dr As DataRow In .DataSaved.Rows
                            With List
                                Dim drNew As DataRow = .ObjNew
                                drNew("ObjectID") = dr("PrintID")
                                drNew("ObjID") = dr("PrintID")
                                drNew("ObjName") = dr("PrintName") : End With
                        Next
                        tabDetail.SelectedTabPage = pageObj
                    End If
                End With
        End Select
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If BefSave(1) = False Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        ' Opens the import dialog with the HKGD.xlsx template; the rows are read only when the
        ' dialog returns OK.
        Dim f As New AP_ImportExcel With {.Excel = "HKGD.xlsx"}
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            JS_WaitFormShow()
            ' List.Index4_Excel fills the index data behind a wait form, and the grid is then
            ' rebound so the imported rows show.
            List.Index4_Excel()
            Me.dgcIndex4.DataSource = List.Index4Data
            JS_WaitFormClose()
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub
End Class
