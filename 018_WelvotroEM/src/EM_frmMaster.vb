' Runs a maintenance-plan document screen with a header record list and an editable grid of
' machine and work rows. Records live in List, and the form binds its header controls to
' List.ListBind. The find bar loads records through DataFind. Moving between records raises
' txtMRowID.TextChanged, which reloads the detail rows. iStatus drives every handler: 0 means no
' rows, 1 browsing, 2 adding, 3 editing. BefSave validates the header and, at step 0, the detail
' before ClickSave writes detail rows and then the header. Option Compare Text makes = and Select
' Case on strings case-insensitive here, but String.Equals and Contains stay case-sensitive.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraTab
Imports DevExpress.Utils
Imports DevExpress.XtraTab.ViewInfo
Imports Welvotro.FR

Public Class EM_frmMaster
    ''' <summary>
    ''' Holds the header rows, the binding source, the detail table and the transaction settings
    ''' that every handler below reads or changes.
    ''' </summary>
    Private Property List As New EM_clsMaster

#Region "Form"

    ''' <summary>
    ''' Restores the saved column layout of the list grid, keyed by the menu ID.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim Grid As New JS_GridLayout
        With Grid
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        dgvList.IsCustomSelection = True
    End Sub

    ''' <summary>
    ''' Chooses the default filter from List.Trans.iLoad, so Me_Load must set List.Trans before
    ''' calling this. An iLoad of 1 or 2 filters on the current period; any other value shows only
    ''' rows whose iClosed is 0.
    ''' </summary>
    Private Sub FindBarLoad()
        'Filter mặc định
        Dim FindDefault As New JS_Find
        Select Case List.Trans.iLoad
            Case 1, 2
                With FindDefault
                    .DataField = "PeriodID"
                    .DataFunc = "="
                    .DataValue = JS_PeriodID
                End With

            Case Else
                With FindDefault
                    .DataField = "iClosed"
                    .DataFunc = "="
                    .DataValue = 0
                End With
        End Select

        With JS_FindBar1
            .IsCustomImp = True
            .DockPanel = DockPanel1
            .FindDefaultAdd(FindDefault)
            .IsLockNoneFind = True
            ' Loads the saved find setup for this menu on top of the default and runs it at once,
            ' so the list is filled when the form opens.
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' Opens a record requested through MenuAllow.EntryID, and only while browsing, so unsaved
    ''' edits are not lost. Clearing EntryID at the end stops the search from running again on the
    ''' next Activated event.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Return
        If iStatus > 1 Then Return

        Dim FindDefault As New JS_Find
        With FindDefault
            .DataField = "MasterID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            ' Replaces the default filter instead of adding to it, so only the MasterID match
            ' applies.
            .FindDefaultClear()
            .FindDefaultAdd(FindDefault)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        MenuAllow.EntryID = ""
    End Sub

    ''' <summary>
    ''' Fills every header lookup. Branches are limited to unlocked ones that the user may access.
    ''' </summary>
    Private Sub ComboLoad()
        Dim Bran As New AD_cmbBranchList
        With Bran
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim iApp As New AP_cmbSystemList
        With iApp
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        Dim iClosed As New AP_cmbSystemList
        With iClosed
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With

        'Combo Object
        Dim Obj As New CL_slkObjectList
        With Obj
            .Search = slkDepartID
            ' The department search gets only the rows of JS_dtObject flagged IsDepartment.
            .DataSet(JS_Linq2Table((From row In JS_dtObject Where row.Field(Of Boolean)("IsDepartment") Select row), JS_dtObject))
        End With

        Dim Period As New AP_cmbSystemList
        With Period
            .Combo = cmbPeriodic
            .FilterID = "Periodic"
            .DataLoad()
        End With

        Dim PeriodID As New AD_cmbPeriodList
        With PeriodID
            .Combo = cmbPeriodID
            ' Both filters are set to 0 before loading the period list.
            .iRange = 0
            .iPeriodic = 0
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Binds each header control to a column of List.ListBind, so moving the binding position
    ''' updates every control together.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtMasterID.DataBindings.Add(New Binding("Text", List.ListBind, "MasterID", True))
        slkDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))

        cmbPeriodic.DataBindings.Add(New Binding("Text", List.ListBind, "Periodic", True))
        cmbPeriodID.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID", True))


        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))

        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
    End Sub

    ''' <summary>
    ''' Reloads the header rows for the find bar's WHERE text and hands the same binding source to
    ''' the grid and the action bar, so both follow one position.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Does nothing until the form has been shown, which stops detail queries from running while
    ''' Me_Load sets up the grids.
    ''' </summary>
    Private Sub DetailLoad()
        If Not IsShowed Then Exit Sub
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
    End Sub

    ''' <summary>
    ''' Switches to the document page and passes the current mode, record, branch and date to the
    ''' action bar before its own checks run. The delete, edit and save "Bef" events call this.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc

        With JS_ActionBar1
            .iRange = 3
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDate1.DateTime
            .ActionBarGet()
        End With
    End Sub

    ''' <summary>
    ''' With isGetID True, gets the next free number into txtMasterID and writes it to the row at
    ''' once. With False, gets the fixed code and hands it to List for the save.
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim Code As New AD_clsTransCode
        With Code
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDate1.DateTime
            .DataID = 1
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = ""
            If isGetID Then
                .GetNextID()
                txtMasterID.Text = .NextID
                List.ListWrite()
            Else
                .GetFixedID()
                List.Code = Code
            End If
        End With
    End Sub

    ''' <summary>
    ''' Validates in two stages. iStep 1 checks only the header fields and the period format, so the
    ''' detail tools and numbering can demand a valid header first. iStep 0 also checks the memo,
    ''' the detail rows and the document number. Every failure jumps to Done, which shows the
    ''' ErrorSave alert.
    ''' </summary>
    Private Function BefSave(ByVal iStep As Byte) As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        Dim isOK As Boolean = False

        If JS_ErrorValidate(cmbBranchID, "") _
        Or JS_ErrorValidate(slkDepartID, "") _
        Or JS_ErrorValidate(cmbPeriodic, "") _
        Or JS_ErrorValidate(cmbPeriodID, "") Then
            GoTo Done
        End If

        ' The period ID must match the periodicity. For Y it needs exactly 4 characters. For H or
        ' Q it must contain that same letter, and Contains is case-sensitive. For M it needs
        ' exactly 7 characters and must not contain the letter M.
        Select Case cmbPeriodic.Text
            Case "Y"
                If Not cmbPeriodID.Text.Length = 4 Then
                    JS_ErrorPro.SetError(cmbPeriodID, "Giá trị anh/chị chọn không phù hợp.")
                    GoTo Done
                End If

            Case "H", "Q"
                If Not cmbPeriodID.Text.Contains(cmbPeriodic.Text) Then
                    JS_ErrorPro.SetError(cmbPeriodID, "Giá trị anh/chị chọn không phù hợp.")
                    GoTo Done
                End If

            Case "M"
                If Not cmbPeriodID.Text.Length = 7 OrElse cmbPeriodID.Text.Contains(cmbPeriodic.Text) Then
                    JS_ErrorPro.SetError(cmbPeriodID, "Giá trị anh/chị chọn không phù hợp.")
                    GoTo Done
                End If
        End Select
        ' At step 1 the header is valid and the remaining checks are skipped.
        If iStep = 1 Then isOK = True : GoTo Done

        ' Moves focus away from the editors and ends the current edit, so the pending values reach
        ' the row before the memo and duplicate checks.
        txtMemo2.Focus()
        BindingContext(List.ListData).EndCurrentEdit()

        If JS_ErrorValidate(txtMemo1, "") Then
            GoTo Done
        End If

        If Not IsCheckDetail() Then GoTo Done

        ' A new record under automatic numbering takes its number from SetAutoID. Otherwise the
        ' number is required and must not already exist.
        If List.Trans.IsAuto AndAlso iStatus = 2 Then
            SetAutoID(False)
        Else
            If JS_ErrorValidate(txtMasterID, "") Then
                GoTo Done
            End If

            If List.ListExists() Then
                JS_ErrorPro.SetIconAlignment(txtMasterID, Windows.Forms.ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtMasterID, "Số chứng từ bị trùng.")
                GoTo Done
            End If
        End If

        isOK = True
Done:
        If Not isOK Then AP_ShowAlertPanel("ErrorSave")
        Return isOK
    End Function

    ''' <summary>
    ''' Lays out the detail grid under the menu ID plus "D". It allows in-place editing, adding and
    ''' deleting rows, and cell-range selection.
    ''' </summary>
    Private Sub GridDetail()
        dgcDetail.Dock = DockStyle.Fill
        Dim Grid As New JS_GridLayout
        With Grid
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvDetail
            .Layout()
        End With

        With dgvDetail
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
            .Columns("MachineID").MinWidth = 150
        End With

        Dim MachineID As JS_SearchX = TryCast(dgvDetail.Columns("MachineID").ColumnEdit, JS_SearchX)
        Dim clsMachineID As New CL.EM_slkMachine
        With clsMachineID
            .SearchX = MachineID
            ' Machine choices are limited to unlocked machines flagged IsMaint = 1.
            .Where = " WHERE ((IsLocked=0) AND (IsMaint=1))"
            .DataLoad()
        End With

        Dim WorkID As JS_SearchX = TryCast(dgvDetail.Columns("WorkID").ColumnEdit, JS_SearchX)
        Dim clsWorkID As New EM_slkWork
        With clsWorkID
            .SearchX = WorkID
            .Where = " WHERE (W.IsLocked=0)"
            .DataLoad()
        End With

    End Sub

    ''' <summary>
    ''' Appends a blank detail row only while adding or editing. It adds one when the grid is empty,
    ''' or when the focused row is the last one and already has a MachineID, so at most one blank
    ''' row waits at the end.
    ''' </summary>
    Private Sub DetailAddRow()
        If iStatus <= 1 Then Exit Sub
        If List.DetailData Is Nothing Then Exit Sub

        ' Accepts pending row changes and refreshes the totals before the row count and the
        ' focused row are read.
        List.DetailData.AcceptChanges()
        dgvDetail.UpdateTotalSummary()

        If dgvDetail.RowCount > 0 Then
            If dgvDetail.FocusedRowHandle >= dgvDetail.RowCount - 1 Then
                If dgvDetail.GetRowCellValue(dgvDetail.FocusedRowHandle, "MachineID").Equals("") Then Exit Sub
            Else
                Exit Sub
            End If
        End If

        List.DetailNew()
    End Sub

    ''' <summary>
    ''' Fails when the grid has no rows or when every row has both MachineID and WorkID blank. Fully
    ''' blank rows are skipped. Any other row must have both IDs, and its PlanDate must fall within
    ''' cldDate1 to cldDate2, counted in whole days. Each failing column is made visible, so its
    ''' error mark can be seen.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim isOK As Boolean = True
        List.DetailData.AcceptChanges()

        If Not (dgvDetail.RowCount > 0) _
        OrElse Not List.DetailData.Rows.Cast(Of DataRow)().Any(Function(r) Not (r("MachineID").Equals("") AndAlso r("WorkID").Equals(""))) Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If

        dgvDetail.ErrorReset()
        For Each row As DataRow In List.DetailData.Rows
            row.ClearErrors()
            If row("MachineID").Equals("") AndAlso row("WorkID").Equals("") Then Continue For

            If row("MachineID").Equals("") Then
                row.SetColumnError("MachineID", "Ô (Cell) này bắt buộc nhập.")
                dgvDetail.Columns("MachineID").Visible = True
            End If

            If row("WorkID").Equals("") Then
                row.SetColumnError("WorkID", "Ô (Cell) này bắt buộc nhập.")
                dgvDetail.Columns("WorkID").Visible = True
            End If

            ' A PlanDate one day before cldDate1 gives a DateDiff of 1, which is greater than 0,
            ' so it fails. A PlanDate equal to either bound gives 0 and passes.
            If DateDiff(DateInterval.Day, CDate(row("PlanDate")), cldDate1.DateTime) > 0 _
            OrElse DateDiff(DateInterval.Day, CDate(row("PlanDate")), cldDate2.DateTime) < 0 Then
                row.SetColumnError("PlanDate", "Ngày kế hoạch phải trong khoảng: " & cldDate1.DateTime.ToShortDateString & " - " & cldDate2.DateTime.ToShortDateString)
                dgvDetail.Columns("PlanDate").Visible = True
            End If
            If row.HasErrors Then row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next

        If List.DetailData.HasErrors Then
            isOK = False
        End If

        Return isOK
    End Function

#End Region

#Region "dgvDetail"
    ''' <summary>
    ''' A click on an empty grid in add or edit mode first requires a valid header, then adds the
    ''' first row.
    ''' </summary>
    Private Sub dgvDetail_Click(sender As Object, e As EventArgs) Handles dgvDetail.Click
        If iStatus <= 1 Then Exit Sub

        If dgvDetail.RowCount <= 0 Then
            If Not BefSave(1) Then Exit Sub
        End If

        DetailAddRow()
    End Sub

    ''' <summary>
    ''' Keeps each detail row consistent while editing. A chosen machine or work copies its name
    ''' from the lookup row and may append a new blank row. iMonth and PlanDate keep each other in
    ''' step.
    ''' </summary>
    Private Sub dgvDetail_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        If iStatus <= 1 Then Exit Sub

        Dim Row As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        If Row Is Nothing Then Exit Sub

        Select Case e.Column.Name
            Case "MachineID", "WorkID"
                Dim slk As JS_SearchX = TryCast(dgvDetail.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If slk Is Nothing Then Exit Sub

                Dim Str As String = dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim val As Object = slk.GetRowByKeyValue(Str)
                ' A typed key that matches no lookup row leaves the row unchanged.
                If val Is Nothing Then Exit Sub

                Select Case e.Column.Name
                    Case "MachineID"
                        Row("MachineName1") = val.Item("MachineName1")
                    Case "WorkID"
                        Row("WorkName1") = val.Item("WorkName1")
                End Select
                DetailAddRow()

            Case "iMonth"
                With Row
                    ' When iMonth no longer matches PlanDate's month, PlanDate moves to day 1 of
                    ' that month in cldDate1's year. For example, changing iMonth to 3 sets
                    ' PlanDate to day 1 of month 3 of that year.
                    If DatePart(DateInterval.Month, CDate(.Item("PlanDate"))) <> .Item("iMonth") Then
                        .Item("PlanDate") = New DateTime(cldDate1.DateTime.Year, .Item("iMonth"), 1)
                    End If
                End With

            Case "PlanDate"
                Row("iMonth") = DatePart(DateInterval.Month, CDate(Row("PlanDate")))
        End Select
    End Sub
#End Region


#Region "Form"
    ''' <summary>
    ''' Activated fires each time the form regains focus, so a record requested from another screen
    ''' opens even when this form is already open.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub

    ''' <summary>
    ''' Selects every tab page once, from the last to the first, in tabList, tabCommon and
    ''' tabDetail, and ends on the first page of each. Each outer step also raises
    ''' tabList_SelectedPageChanged.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim MasterCount As Integer = tabList.TabPages.Count - 1

        For j As Integer = MasterCount To 0 Step -1
            tabList.SelectedTabPageIndex = j

            Dim j2 As Integer = tabCommon.TabPages.Count - 1
            For i As Integer = j2 To 0 Step -1
                tabCommon.SelectedTabPageIndex = i
            Next

            Dim j3 As Integer = tabDetail.TabPages.Count - 1
            For i As Integer = j3 To 0 Step -1
                tabDetail.SelectedTabPageIndex = i
            Next
        Next
    End Sub

    ''' <summary>
    ''' The order matters. The transaction settings load first because FindBarLoad and the save
    ''' checks read List.Trans. The grids and lookups are set up before the find runs and the
    ''' bindings attach.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        Me.List.Trans = JS_ActionBar1.Info.Trans

        GridList()
        GridDetail()
        ComboLoad()
        FindBarLoad()
        DataBind()

        ' The width is set to 0 rather than hiding the control, so it stays bound and its
        ' TextChanged still marks record moves.
        txtMRowID.Width = 0

#Region "Menu phải"
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
#End Region
    End Sub

#End Region

#Region "Tabs"
    ''' <summary>
    ''' Acts as the record-changed signal, only while browsing on the document page. It re-reads the
    ''' branch binding so IsEdit comes from the current record before enabling renumbering, then
    ''' reloads the detail.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub

        cmbBranchID.DataBindings("Text").ReadValue()
        btnAutoID.Enabled = CBool(iStatus = 1) AndAlso CBool(cmbBranchID.GetColumnValue("IsEdit", 0))
        DetailLoad()
    End Sub

    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter works only while browsing, so the record being edited cannot be
                ' filtered out of view.
                dgvList.ActiveFilterEnabled = (iStatus <= 1)

            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad()
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any reload of the list resets the mode to 1 when rows exist and to 0 when none do.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

#End Region

#Region "NumberingID - Info - Kiem tra sau khi thay doi cac o TextBox"

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub


    Private Sub cmbiApp_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

    Private Sub slkDepartID_EditValueChanged(sender As Object, e As EventArgs) Handles slkDepartID.EditValueChanged
        txtObjectName.Text = slkDepartID.GetColumnValue("ObjectName1", "")
    End Sub

    ''' <summary>
    ''' The period's Date1 and Date2 set the range that IsCheckDetail enforces and the year that
    ''' iMonth uses. A blank period sets both to the current date.
    ''' </summary>
    Private Sub cmbPeriodID_TextChanged(sender As Object, e As EventArgs) Handles cmbPeriodID.TextChanged
        If cmbPeriodID.Text.Equals("") Then
            cldDate1.DateTime = JS_CurrentDate
            cldDate2.DateTime = JS_CurrentDate
        Else
            cldDate1.DateTime = cmbPeriodID.GetColumnValue("Date1")
            cldDate2.DateTime = cmbPeriodID.GetColumnValue("Date2")
        End If
    End Sub

#End Region

#Region "ToolbarMain"
    ''' <summary>
    ''' While browsing, opens the renumber dialog and takes the new number only on OK. While adding
    ''' or editing, the header must pass step 1, and then the next automatic number is assigned.
    ''' </summary>
    Private Sub btnAutoID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAutoID.Click
        If iStatus = 1 Then
            Dim ReID As New AP_frmReID
            With ReID
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .EntryID1 = txtMasterID.Text
                .IsAuto = List.Trans.IsAuto
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then txtMasterID.Text = .EntryID2
            End With
            ReID.Dispose()
        Else
            If Not BefSave(1) Then Exit Sub
            SetAutoID(True)
        End If
    End Sub

    ''' <summary>
    ''' Works only while browsing. The Task button opens the task panel for the current document.
    ''' Any other button opens the entry panel, which gets a SessionID from ListPrt only when the
    ''' list page is showing and more than one row is checked.
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grbList.CustomButtonClick
        If iStatus <> 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim Task As New AP_clsTasks
                With Task
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtMasterID.Text
                End With
                AP_ShowTaskPanel(Task)

            Case Else
                Dim Para As New JS_ParaFR
                With Para
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Me.Text
                    .BranchID = cmbBranchID.Text

                    .MRowID = txtMRowID.Text
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.CheckSelection.SelectedCount > 1 Then
                        .SessionID = ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If
                End With
                AP_ShowEntryPanel(Para, tabList)
        End Select
    End Sub

#End Region

#Region "ToolbarSub"

#Region "Add"
    ''' <summary>
    ''' Turns off the list filter so the new row stays visible, adds it, switches to add mode on the
    ''' document page and loads its empty detail.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc

        DetailLoad()
        SetActionBar()
    End Sub
#End Region

#Region "Del"
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' A "Deny" tag from the action bar means the delete was refused. After a successful delete,
    ''' the row is removed at its old position and the position stays at the same index, or moves to
    ''' the last row. For example, deleting position 4 of 5 rows leaves 4 rows, so MoveLast selects
    ''' position 3.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, 1, 0)
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
            If iStatus = 0 Then DetailLoad()
        End If
    End Sub
#End Region

#Region "Edit"
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' When the transaction does not use approval, the current row's iApp is set to 3 as editing
    ''' starts.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 3

        Dim dr As DataRow = List.ListPosition
        If Not List.Trans.IsApp Then dr.Item("iApp") = 3
    End Sub
#End Region

#Region "Print"

    ''' <summary>
    ''' Prints only the current record when at most one list row is selected or the document page is
    ''' showing. Otherwise an empty ID is passed to ListPrt along with the list grid.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim SelectedID As String = ""
        If dgvList.GetSelectedRows.Count <= 1 _
        OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
            SelectedID = txtMRowID.Text
        End If
        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, SelectedID, "MRowID")

        List.ListPrint()
    End Sub

#End Region

#Region "Save"
    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' Validates everything, then saves under a new session ID. The detail rows are saved first,
    ''' and a detail failure stops the header from being saved. The form returns to browse mode only
    ''' when the header save succeeds.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub

        With List
            .SessionID = JS_NewID()
            If Not .DetailSave() Then Exit Sub
            If .ListSave Then
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub

#End Region

#Region "Undo"
    ''' <summary>
    ''' Undoing an add removes the unsaved row at the current position and falls back to mode 1 or 0
    ''' by row count. Undoing an edit rejects the row changes and reloads the record. Both cases
    ''' then reload the detail.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo

        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount() >= 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If

            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        DetailLoad()
    End Sub

#End Region

#End Region

#Region "StatusChanged"
    ''' <summary>
    ''' Resets the form for the new mode. The list, the find bar and sorting follow CanClose, and
    ''' the detail grid is editable only in modes 2 and 3. Renumbering starts disabled and is
    ''' enabled per mode. In add mode the document number is typed by hand only without automatic
    ''' numbering.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        dgcList.Enabled = CanClose

        With dgvDetail
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        JS_FindBar1.Enabled = CanClose
        btnAutoID.Enabled = False

        Select Case iStatus
            Case 1
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit", 0)

            Case 2
                btnAutoID.Enabled = True
                txtMasterID.Enabled = Not List.Trans.IsAuto
                If txtMasterID.Enabled Then txtMasterID.Focus() Else cmbPeriodic.Focus()

            Case 3
                txtMasterID.Enabled = False
                cmbPeriodic.Focus()
        End Select

    End Sub
#End Region

#Region "MenuClick"

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    ''' <summary>
    ''' Copies the current record into a new one. This works only while browsing and when adding is
    ''' allowed, so it never overwrites a record being edited.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus <> 1 Then Exit Sub

        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
    End Sub

#End Region

#Region "CustomButtonClick"

    ''' <summary>
    ''' Requires a valid header, then opens the machine picker for the branch and department under a
    ''' new session ID. On OK, Detail_Calc fills the detail grid. The popup is kept from closing on
    ''' outer clicks while the dialog is open.
    ''' </summary>
    Private Sub btnEML_Click(sender As Object, e As EventArgs) Handles btnEML.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        List.SessionID = JS_NewID()
        Dim frmGET As New EM_frmMachineGet
        With frmGET
            .ParaFR.SessionID = List.SessionID
            .ParaFR.BranchID = cmbBranchID.Text
            .ParaFR.DepartID = slkDepartID.Text

            If .ShowDialog(Me) = DialogResult.OK Then
                List.Detail_Calc(.ParaFR)
                dgcDetail.DataSource = List.DetailData
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Same as btnEML_Click, but on OK it fills the detail through Detail_Get instead of
    ''' Detail_Calc.
    ''' </summary>
    Private Sub btnEM_Click(sender As Object, e As EventArgs) Handles btnEM.Click
        If Not BefSave(1) Then Exit Sub

        List.SessionID = JS_NewID()
        Dim frmGET As New EM_frmMachineGet
        With frmGET
            .ParaFR.SessionID = List.SessionID
            .ParaFR.BranchID = cmbBranchID.Text
            .ParaFR.DepartID = slkDepartID.Text

            If .ShowDialog(Me) = DialogResult.OK Then
                List.Detail_Get(.ParaFR)
                dgcDetail.DataSource = List.DetailData
            End If
        End With
    End Sub

    ''' <summary>
    ''' Requires a valid header, shows the detail page, and imports from the template named after
    ''' the menu ID with ".xlsx".
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then
            Exit Sub
        End If
        tabDetail.SelectedTabPage = pageDetail
        flpTools.Options.CloseOnOuterClick = False

        Dim Excel As New AP_ImportExcel With {.Excel = MenuAllow.MenuID + ".xlsx"}
        If Excel.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Any error from here jumps to L0, so the wait form is always closed. The error is then
            ' shown from this handler.
            On Error GoTo L0
            JS_WaitFormShow()

            List.Detail_Excel()
            dgcDetail.DataSource = List.DetailData

L0:
            JS_WaitFormClose()
            If Err.Number <> 0 Then XtraMessageBox.Show(Err.Description)
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Opens the tools popup over the selected detail page, or hides it if it is already open. Its
    ''' import buttons are enabled only while adding or editing.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True

        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            btnEML.Enabled = iStatus > 1
            btnEM.Enabled = iStatus > 1
            btnExcel.Enabled = iStatus > 1
        End If
    End Sub
#End Region

End Class
