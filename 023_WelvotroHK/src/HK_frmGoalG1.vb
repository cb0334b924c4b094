' Maintains goal records on one screen: a list grid filled through a find bar, a document page
' whose controls bind to the current list row, and two editable detail grids for Index4 rows and
' employee rows. The HK_clsGoal instance List owns the header binding source and every detail
' table, so moving List.ListBind.Position updates all bound controls at once, and the hidden
' txtMRowID's TextChanged then reloads the details. The inherited iStatus value (None, View, Add,
' Edit) decides which handlers act; the action bar events drive add, edit, delete, save, undo,
' print and copy. Me_Load must run setup, grid layout, combos, find bar and bindings in that
' order. Saving checks the header, then the details, then saves employees, Index4 rows and the
' header, stopping at the first failure.
Imports Welvotro.Libs
Imports Welvotro.AP.Func
Public Class HK_frmGoalG1 : Inherits Libs.JS_Form

#Region " Me.Declare "
    ''' <summary>
    ''' Shared by every handler: loading, binding, detail tables, saving and printing all go through
    ''' this one instance.
    ''' </summary>
    Private WithEvents List As New HK_clsGoal
    ''' <summary>
    ''' Loaded once by DataGet in Me_Load; IsCheckIndex compares the Index4 score total against its
    ''' ScoreStd.
    ''' </summary>
    Private WithEvents HKS As New AP.HK_clsSetup

#End Region

#Region " Private Sub Me.Grid "
    ''' <summary>
    ''' Uses check-box row selection, so several list rows can be ticked; ClickPrint uses the
    ''' selected-row count to decide between printing the current record and printing the selection.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim GridLayout As New Libs.JS_GridLayout
        With GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

        ' Starts the find panel collapsed; FindBarLoad hands this panel to the find bar.
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
#End Region

#Region " Private Sub Me.FindBar "
    ''' <summary>
    ''' The default condition is PeriodID &gt;= the common current period, and Except always limits
    ''' results to class CL1. This matches the only class that ComboLoad offers and that ClickAdd
    ''' presets.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim SF As New Libs.JS_Find
        With SF
            .DataField = "PeriodID"
            .DataFunc = ">="
            .DataValue = JS_Common.JS_PeriodID
        End With

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(SF)
            .Except = "(H.ClassID='CL1')"
            .IsLockNoneFind = False
            .FindLoad(MenuAllow.MenuID)
            ' Runs the find before DataBind, so the bindings attach to a binding source that may
            ' already hold rows.
            .Find()
        End With
    End Sub
#End Region

#Region " Private Sub Me.Combo "
    ''' <summary>
    ''' Each combo gets its own filter; IsLocked=0 keeps locked branches and classes out of the
    ''' choices.
    ''' </summary>
    Private Sub ComboLoad()

        Dim BranchList As New CL.AD_cmbBranchList
        With BranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = CL.ADEnum.iMRP.iMRP
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim SystemList As New CL.AP_cmbSystemList
        With SystemList
            .Combo = cmbPeriodic
            .FilterID = "Periodic" ' Y/H/Q/M
            .DataLoad()
        End With

        Dim PeriodList As New CL.AD_cmbPeriodList
        With PeriodList
            .Combo = cmbPeriodID
            ' Lists periods of every periodicity, so the combo itself does not enforce a match
            ' with cmbPeriodic; BefSave checks that instead.
            .iRange = CL.ADEnum.iRange.iAll
            .iPeriodic = CL.ADEnum.iPeriodic.iAll
            .DataLoad()
        End With

        Dim ClassList As New HK.HKcmbClass
        With ClassList
            .Combo = cmbClassID
            .Where = " WHERE ((IsLocked=0) AND (ClassID='CL1'))"
            .DataLoad()
        End With

    End Sub

#End Region
#Region " Private Sub Me.Data "
    ''' <summary>
    ''' Every binding targets List.ListBind with formatting on, so one Position change refreshes all
    ''' header controls together. The txtMRowID binding is the one whose change triggers the detail
    ''' reload.
    ''' </summary>
    Private Sub DataBind()
        Dim _binding As Binding

        _binding = New Binding("Text", List.ListBind, "MRowID", True)
        txtMRowID.DataBindings.Add(_binding)

        _binding = New Binding("Text", List.ListBind, "BranchID", True)
        cmbBranchID.DataBindings.Add(_binding)

        _binding = New Binding("Text", List.ListBind, "Periodic", True)
        cmbPeriodic.DataBindings.Add(_binding)
        _binding = New Binding("Text", List.ListBind, "PeriodID", True)
        cmbPeriodID.DataBindings.Add(_binding)

        _binding = New Binding("Text", List.ListBind, "ClassID", True)
        cmbClassID.DataBindings.Add(_binding)

        _binding = New Binding("Text", List.ListBind, "Memo1", True)
        txtMemo1.DataBindings.Add(_binding)
        _binding = New Binding("Text", List.ListBind, "Memo2", True)
        txtMemo2.DataBindings.Add(_binding)

    End Sub

    ''' <summary>
    ''' Points both the grid and the action bar at the same binding source, so the grid's focused
    ''' row and the action bar's position are the same current record.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Returns early until the form has been shown, so binding changes during load do not query
    ''' details. Each call reloads the Index4 and employee tables through List and rebinds both
    ''' detail grids.
    ''' </summary>
    Private Sub DetailLoad()
        If (Not IsShowed) Then Exit Sub
        List.Index4Load()
        dgcIndex4.DataSource = List.Index4Data
        dgcEmp.DataSource = List.EmpData
    End Sub

    ''' <summary>
    ''' When _Step is 1, only the header is checked; the tool buttons use this before adding detail
    ''' rows. Any other value also runs the detail checks. Errors are cleared and the form's edits
    ''' are written into List before validation, so List.ISave and the data always reflect the
    ''' current screen.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.ISave = iStatus

        ' Uses Or rather than OrElse, so all four combos are validated and each empty one gets its
        ' own error mark.
        If (JS_Funs.JS_ErrorValidate(cmbBranchID, "") Or JS_Funs.JS_ErrorValidate(cmbPeriodic, "") Or JS_Funs.JS_ErrorValidate(cmbPeriodID, "") Or JS_Funs.JS_ErrorValidate(cmbClassID, "")) Then Return False

        ' Values other than Y, H, Q and M skip the period-format check.
        Select Case cmbPeriodic.Text
            Case "Y"
                ' For periodicity Y, the PeriodID must be exactly 4 characters; an ID of any other
                ' length is marked in error.
                If (cmbPeriodID.Text.Length <> 4) Then
                    JS_Common.JS_ErrorPro.SetError(cmbPeriodID, "Giá trị anh/chị chọn không phù hợp.")
                    Return False
                End If
            Case "H", "Q"
                ' For H or Q, the PeriodID must contain that same letter, e.g. periodic "Q"
                ' rejects an ID with no Q in it.
                If (Not cmbPeriodID.Text.Contains(cmbPeriodic.Text)) Then
                    JS_Common.JS_ErrorPro.SetError(cmbPeriodID, "Giá trị anh/chị chọn không phù hợp.")
                    Return False
                End If
            Case "M"
                ' For M, the ID passes only when it is exactly 7 characters long and does not
                ' contain the letter M; a 7-character ID containing M still fails.
                If (cmbPeriodID.Text.Length <> 7 OrElse cmbPeriodID.Text.Contains(cmbPeriodic.Text)) Then
                    JS_Common.JS_ErrorPro.SetError(cmbPeriodID, "Giá trị anh/chị chọn không phù hợp.")
                    Return False
                End If
        End Select

        ' Step 1 ends after the header checks.
        If (_Step = 1) Then Return True

        txtMemo2.Focus()
        If (Not IsCheckIndex()) Then Return False

        Return True

    End Function

    ' Sub Tasks
    Private Sub GridIndex4()
        ' The layout key MenuID & "X4" keeps this grid's saved columns separate from the list grid
        ' and the employee grid. Rows are edited in place and sorting is off, so rows keep their
        ' entered order.
        dgcIndex4.Dock = DockStyle.Fill
        Dim GridLayout As New Libs.JS_GridLayout
        With GridLayout
            .GridID = MenuAllow.MenuID & "X4"
            .GridView = dgvIndex4
            .Layout()
        End With

        With dgvIndex4
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

    End Sub

    ''' <summary>
    ''' Clears old messages and row error marks first. An empty Index4 or employee grid returns
    ''' False at once and switches tabDetail to the empty page. Otherwise row errors and the score
    ''' total are both evaluated, so one call can report both. Example: if ScoreStd is 100 and the
    ''' ScoreG4 summary is 95, the total message is set and False is returned.
    ''' </summary>
    Private Function IsCheckIndex() As Boolean
        Dim IsCheck As Boolean = True
        JS_ActionBar1.MsgClear()
        dgvIndex4.ErrorReset()
        dgvEmp.ErrorReset()
        If dgvIndex4.RowCount <= 0 Then
            tabDetail.SelectedTabPage = pageIndex4
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết Mục tiêu."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        If dgvEmp.RowCount <= 0 Then
            tabDetail.SelectedTabPage = pageEmp
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết: Nhân viên đăng ký."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        If List.Index4Data.HasErrors Then IsCheck = False
        Dim Total As Decimal
        ' Reads the footer summary of the ScoreG4 column, so the saved layout must define that
        ' summary; an empty summary converts to 0.
        Total = CDec(dgvIndex4.Columns("ScoreG4").SummaryItem.SummaryValue)
        If Total <> HKS.ScoreStd Then
            JS_ActionBar1.MsgSet = "Tổng chỉ số phải là " & HKS.ScoreStd & ""
            IsCheck = False
        End If
        Return IsCheck
    End Function


    ' Sub Tasks
    Private Sub GridEmp()
        ' Uses the same editing settings as the Index4 grid under its own layout key, MenuID &
        ' "E".
        dgcEmp.Dock = DockStyle.Fill
        Dim GridLayout As New Libs.JS_GridLayout
        With GridLayout
            .GridID = MenuAllow.MenuID & "E"
            .GridView = dgvEmp
            .Layout()
        End With

        With dgvEmp
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

    End Sub

#End Region

#Region " Private Sub Me.Form "

    ''' <summary>
    ''' Visits every tabList page from last to first, and on each pass every tabCommon and tabDetail
    ''' page. All three controls end on their first page. Each tabList selection raises
    ''' tabList_SelectedPageChanged along the way.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim Last As Integer = tabList.TabPages.Count - 1
        For I As Integer = Last To 0 Step -1
            tabList.SelectedTabPageIndex = I

            Dim LastCom As Integer = tabCommon.TabPages.Count - 1
            For J As Integer = LastCom To 0 Step -1
                tabCommon.SelectedTabPageIndex = J
            Next

            Dim LastDet As Integer = tabDetail.TabPages.Count - 1
            For J As Integer = LastDet To 0 Step -1
                tabDetail.SelectedTabPageIndex = J
            Next
        Next
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        List.MenuID = MenuAllow.MenuID
        ' Setup data is read before anything else, so ScoreStd is ready for any later save.
        HKS.DataGet()

        GridList()
        GridIndex4()
        GridEmp()

        ComboLoad()
        FindBarLoad()
        ' Bindings are added last, after the combos have their item lists.
        DataBind()

        ' Zero width hides the field, but its binding and TextChanged handler keep working.
        txtMRowID.Width = 0

        ' The added item carries the tag "Copy", which JS_ActionBar1_MenuClick matches.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    ''' <summary>
    ''' Reloads details only in None or View status and only on the document page. During Add or
    ''' Edit, binding changes never replace detail tables that are being edited.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        If (iStatus > AP_Enum.StatusHeader.View) Then Exit Sub
        If (tabList.SelectedTabPage IsNot pageDoc) Then Exit Sub
        DetailLoad()
    End Sub

    Private Sub tabList_SelectedPageChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter is active only when no record is being added or edited; the
                ' document page always turns it off.
                dgvList.ActiveFilterEnabled = (iStatus <= AP_Enum.StatusHeader.View)

            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If (iStatus > AP_Enum.StatusHeader.View) Then Exit Sub
                DetailLoad()

        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Any loaded row gives View status; an empty result gives None.
        iStatus = IIf(List.ListCount > 0, AP_Enum.StatusHeader.View, AP_Enum.StatusHeader.None)
    End Sub

    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    ''' <summary>
    ''' Acts only in View status. The button tag chooses the task panel or the entry-status panel,
    ''' and both receive the current MRowID.
    ''' </summary>
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        If (iStatus <> AP_Enum.StatusHeader.View) Then Exit Sub
        Select Case e.Button.Properties.Tag

            Case "Task"
                Dim Parameter As New AP.AP_clsTasks
                With Parameter
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = ""
                    .IsTask = False
                    .IsRef = False
                End With

                AP_ShowTaskPanel(Parameter)

            Case "Status"
                Dim Parameter As New Libs.JS_ParaFR
                With Parameter
                    .MenuID = MenuAllow.MenuID
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    .IsChecked = False
                End With

                AP_ShowEntryPanel(Parameter, tabList)

        End Select
    End Sub

    ''' <summary>
    ''' DelBef, EditBef and SaveBef all call this before their main event. It switches to the
    ''' document page and gives the action bar the current status, menu, record, branch and today's
    ''' date before ActionBarGet. The matching Click handlers then exit when the sender's Tag is
    ''' "Deny".
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = JS_ActionBar.JS_ActionBarEnum.iRange.iAll
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = Libs.JS_Common.JS_CurrentDate
            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' The filter is turned off so the new row cannot be hidden. The class is preset to CL1, which
    ''' passes BefSave and matches the find bar's Except. DetailLoad still runs here, because it
    ''' checks only IsShowed and not the status.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = AP_Enum.StatusHeader.Add

        tabList.SelectedTabPage = pageDoc
        cmbClassID.Text = "CL1"
        DetailLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' After List deletes the record, its row is removed at PositionOld and the removal is
    ''' accepted. Example: deleting row 4 of 5 leaves 4 rows, so PositionOld 4 is out of range and
    ''' the last row (index 3) is selected. Otherwise the same index now points to the next row.
    ''' DetailLoad is called directly only when no rows remain; a position change reloads through
    ''' TextChanged.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If (sender.Tag.Equals("Deny")) Then Exit Sub
        If (List.ListDel()) Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount > 0, AP_Enum.StatusHeader.View, AP_Enum.StatusHeader.None)
            If (JS_ActionBar1.PositionOld >= List.ListBind.Count) Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If

            If (iStatus = AP_Enum.StatusHeader.None) Then DetailLoad()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' Status is set to Edit after DetailLoad, so the details load for the record before editing
    ''' starts.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If (sender.Tag.Equals("Deny")) Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        List.ListEdit()
        DetailLoad()
        iStatus = AP_Enum.StatusHeader.Edit
    End Sub

    ''' <summary>
    ''' The current MRowID is passed when at most one row is selected or the document page is open.
    ''' Otherwise it stays empty and ListPrt works from the grid's selection; e.g. three ticked rows
    ''' on the list page give an empty MRowID.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim MRowID As String = ""
        If (dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name)) Then
            MRowID = txtMRowID.Text
        End If
        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, MRowID)
        List.MenuID = MenuAllow.MenuID
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' Each save gets a new SessionID. Employees are saved and checked for errors, then Index4
    ''' rows, then the header. Any failure returns with the Add or Edit status unchanged. Only a
    ''' successful header save returns to View and reloads the details.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If (Not BefSave(0)) Then Exit Sub

        With List
            .SessionID = JS_Funs.JS_NewID()

            If (Not .EmpSave()) Then Exit Sub
            If (.EmpErrors()) Then Exit Sub
            If (Not .Index4Save()) Then Exit Sub
            If (.ListSave()) Then
                iStatus = AP_Enum.StatusHeader.View
                DetailLoad()
            End If

        End With

    End Sub

    ''' <summary>
    ''' In Add, the new row is still counted, so ListCount &gt; 1 means other rows exist; e.g. 1
    ''' stored row plus 1 new row gives 2, so View. The new row at the current position is then
    ''' removed. In Edit, changes are rejected and ListEdit runs again. Finally PositionOld is
    ''' restored. If the position is already there, no change event fires, so DetailLoad is called
    ''' directly.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case AP_Enum.StatusHeader.Add
                iStatus = If(List.ListCount > 1, AP_Enum.StatusHeader.View, AP_Enum.StatusHeader.None)
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

            Case AP_Enum.StatusHeader.Edit
                iStatus = AP_Enum.StatusHeader.View
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select

        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    ''' <summary>
    ''' The inherited CanClose value enables the list grid, find bar and Index4 sorting. The Index4
    ''' grid is read-only unless iStatus is above 1. Adding rows in the grid itself is turned off
    ''' here, so new Index4 rows come only through btnIndex and btnExcel.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        Libs.JS_Common.JS_ErrorPro.Clear()
        flpTools.HidePopup()
        dgcList.Enabled = CanClose

        With dgvIndex4
            .OptionsBehavior.ReadOnly = IIf((iStatus > 1), False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        JS_FindBar1.Enabled = CanClose
        Select Case iStatus
            Case AP_Enum.StatusHeader.View
            ' Focus goes to the first field the user is expected to change for that status.
            Case AP_Enum.StatusHeader.Add : cmbBranchID.Focus()
            Case AP_Enum.StatusHeader.Edit : cmbPeriodic.Focus()
        End Select
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If (e.KeyCode = Keys.N) Then Copy()
    End Sub
    ''' <summary>
    ''' Acts only when the action bar allows Add and a record is being viewed. The status switches
    ''' to Add before ListCopy.
    ''' </summary>
    Private Sub Copy()
        If (Not JS_ActionBar1.AddEnable) Then Exit Sub
        If (iStatus <> AP_Enum.StatusHeader.View) Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = AP_Enum.StatusHeader.Add
        List.ListCopy()
    End Sub

    ''' <summary>
    ''' The Tool button toggles the popup. Its import buttons are enabled only in Add or Edit, that
    ''' is, with iStatus above View.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Tool"
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True
                If (flpTools.IsPopupOpen) Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()
                    btnExcel.Enabled = (iStatus > AP_Enum.StatusHeader.View)
                    btnIndex.Enabled = (iStatus > AP_Enum.StatusHeader.View)
                    btnEmp.Enabled = (iStatus > AP_Enum.StatusHeader.View)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Requires a valid header first. Outer-click closing is off while the modal picker is open and
    ''' is restored afterwards. Each selected row becomes a new Index4 row: PrintID maps to
    ''' Index4ID, PrintName to Index4Name1, and UMName is copied.
    ''' </summary>
    Private Sub btnIndex_Click(sender As Object, e As EventArgs) Handles btnIndex.Click
        If (Not BefSave(1)) Then Exit Sub
        tabDetail.SelectedTabPage = pageIndex4
        flpTools.Options.CloseOnOuterClick = False

        Dim From As New AP.AP_frmPrintList
        With From
            .Listed.FilterID = "HKI4"
            .Listed.ListID = "HKI4"
            .Listed.Except = "(IsLocked=0)"
            .Listed.IsMultiSelect = True

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                For Each dr As DataRow In From.Listed.DataSaved.Rows
                    With List.Index4New
                        .Item("Index4ID") = dr("PrintID")
                        .Item("Index4Name1") = dr("PrintName")
                        .Item("UMName") = dr("UMName")
                    End With
                Next
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Requires a valid header, then opens a multi-select employee picker limited to the chosen
    ''' branch with no department. Each picked employee adds one new employee row with its row ID,
    ''' code and name.
    ''' </summary>
    Private Sub btnEmp_Click(sender As Object, e As EventArgs) Handles btnEmp.Click
        If (Not BefSave(1)) Then Exit Sub
        tabDetail.SelectedTabPage = pageEmp
        flpTools.Options.CloseOnOuterClick = False

        Dim From As New HR.HR_frmEmpMulti
        With From
            .MenuAllow = MenuAllow.Clone
            .BranchID = cmbBranchID.Text
            .DepartID = ""
            If (.ShowDialog = Windows.Forms.DialogResult.OK) Then
                For I As Integer = 0 To .Listed.Count - 1
                    Dim dr As DataRow = List.EmpNew
                    dr.Item("EmpRowID") = .Listed(I).EmpRowID
                    dr.Item("EmpID") = .Listed(I).EmpID
                    dr.Item("EmpName") = .Listed(I).EmpName
                Next
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Requires a valid header. After the import dialog confirms, List.Index4_Excel runs behind a
    ''' wait form, and the Index4 grid is then rebound to List.Index4Data.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If (Not BefSave(1)) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        Dim From As New Libs.AP_ImportExcel With {.Excel = "HKGD.xlsx"}
        If (From.ShowDialog = Windows.Forms.DialogResult.OK) Then
            JS_Funs.JS_WaitFormShow()
            List.Index4_Excel()
            JS_Funs.JS_WaitFormClose()
            dgcIndex4.DataSource = List.Index4Data
        End If

        flpTools.Options.CloseOnOuterClick = True
    End Sub

#End Region

End Class
