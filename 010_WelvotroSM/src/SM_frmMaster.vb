' Runs a master/detail document screen with a filtered list grid, a document page bound to the
' current list row, and an item grid and a pattern grid that reload for that row. All data lives
' in the SM_clsMaster instance held in List, and the form binds, validates and dispatches. Action
' bar events move the form through iStatus: 0 when the list is empty, 1 after a search or save, 2
' on Add and 3 on Edit. StatusChanged then re-enables controls for the new value. Saving runs
' BefSave, then item, pattern and master saves in that order, and stops at the first failure.
' Option Compare Text makes = on strings case-insensitive here, but Equals calls stay exact.
Option Compare Text
Imports Welvotro.Libs
Partial Public Class SM_frmMaster
    Inherits JS_Form
    ''' <summary>
    ''' Holds the list, item and pattern tables and their binding sources. Every grid and bound
    ''' control reads from this one instance, so the DataBindings made in DataBind and ItemBind
    ''' depend on it never being replaced.
    ''' </summary>
    Private Property List As New SM_clsMaster
    ''' <summary>
    ''' Shared quantity calculator. Its IsCalculating flag stops a new recalculation from starting
    ''' while another one runs.
    ''' </summary>
    Private Property Calc As New AP.AP_QtyCalc
    ''' <summary>
    ''' Reused by dgvList_CustomDrawCell for every cell drawn, with its inputs reset on each call.
    ''' </summary>
    Private Property iColor As New AP.AP_iColor
    ''' <summary>
    ''' Loaded in ComboLoad for this menu and reloaded after the setup dialog reports a change.
    ''' tChangeQty gates quantity editing in ShowingEditor, and vPrintMenu feeds row printing.
    ''' </summary>
    Private Property Frw As New AP.AP_clsFramework

#Region "Program"
    ''' <summary>
    ''' Each grid keys its saved layout on the menu ID plus a suffix: none for the list, "I" for
    ''' items and "P" for patterns. This keeps the three layouts apart.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout()
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()

        End With

        dgvList.IsCustomSelection = True
    End Sub
    Private Sub FindBarLoad()
        Dim Ser As New JS_Find

        ' Picks the default find filter from Trans.iLoad. 1 shows documents dated the current
        ' date, 2 shows the current period (Like), and any other value shows rows with iClosed =
        ' 0. List.Trans must be set before this runs.
        Select Case List.Trans.iLoad
            Case 1
                With Ser
                    .DataField = "MasterDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate
                End With
            Case 2
                With Ser
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID
                End With
            Case Else
                With Ser
                    .DataField = "iClosed"
                    .DataFunc = "="
                    .DataValue = 0
                End With
        End Select

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(Ser)
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    Private Sub Thrilldown()
        ' Runs on every activation. When another screen has left a document ID in
        ' MenuAllow.EntryID, this replaces the default filter with that MasterID and searches.
        If MenuAllow.EntryID.Equals("") Then Exit Sub ' Chi thay khi MenuAllow.EntryID co xuat hien gia tri
        ' While adding or editing, the jump is skipped and EntryID stays set, so it is retried on
        ' the next activation rather than dropping unsaved work.
        If iStatus > 1 Then Exit Sub

        Dim Ser As New JS_Find
        With Ser
            .DataField = "MasterID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With
        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(Ser)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' Cleared so the same jump does not repeat on later activations.
        MenuAllow.EntryID = ""
    End Sub

    Private Sub ComboLoad()
        ' Frw is loaded here, before any quantity edit or row print reads it.
        Frw.TransID = MenuAllow.MenuID
        Frw.DataLoad()

        With New CL.AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            ' The branch and assignee lookups offer only unlocked records.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New CL.AD_slkUserList
            .Search = slkAssigneeID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New CL.AP_cmbSystemList
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        With New CL.AP_cmbSystemList
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Binds the document page to the current row of List.ListBind, with formatting enabled.
    ''' WinForms rejects a second binding to the same property, so this must run only once; Me_Load
    ''' is its only caller.
    ''' </summary>
    Private Sub DataBind()
        ' txtMRowID follows the current list row, and its TextChanged handler is what reloads
        ' items and patterns when the user moves through the list.
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtMasterID.DataBindings.Add(New Binding("Text", List.ListBind, "MasterID", True))
        cldMasterDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "MasterDate", True))
        cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        slkAssigneeID.DataBindings.Add(New Binding("Text", List.ListBind, "AssigneeID", True))
        prgSM.DataBindings.Add(New Binding("EditValue", List.ListBind, "ProgrSM", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
    End Sub
    ''' <summary>
    ''' Reloads the list with the find bar's WHERE text and points both the grid and the action bar
    ''' at the new binding source. dgvList_DataSourceChanged then resets iStatus to 1 or 0.
    ''' </summary>
    Private Sub DataFind(where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Switches to the document page and hands the action bar the current state, row ID, branch and
    ''' date. Add, delete, edit and save all call it first so the bar works on current values.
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
            .Info.DocumentDate = cldMasterDate.DateTime
            .ActionBarGet()
        End With
    End Sub

    ''' <summary>
    ''' With isGetID True, fetches the next number into txtMasterID and pushes the bound values to
    ''' List with ListWrite. With False, only fixes the code object and stores it on List.Code,
    ''' leaving txtMasterID untouched.
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim TransCode As New AP.AD_clsTransCode
        With TransCode
            .TransID = MenuAllow.MenuID
            .EntryDate = cldMasterDate.Text
            .DataID = 1
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = ""


            If isGetID Then
                .GetNextID()
                txtMasterID.Text = TransCode.NextID
                List.ListWrite()
            Else
                .GetFixedID()
                List.Code = TransCode
            End If
        End With
    End Sub
    ''' <summary>
    ''' Validates in three levels. bStep 1 checks only the branch and the date range. bStep 2 also
    ''' checks memo, assignee, a master date at most 3 days after today, and the item and pattern
    ''' grids. Any other value also settles the document number. Passing checks jump to L0, and any
    ''' failure jumps to L1, which shows the save-error alert.
    ''' </summary>
    Private Function BefSave(ByVal bStep As Byte) As Boolean
        Dim isBefSave As Boolean = False

        JS_ErrorPro.Clear()

        ' Control values are written into List first so List.ListExists and later checks see what
        ' is on screen.
        List.ListWrite()
        List.iSave = iStatus

        ' JS_ErrorValidate returns True when the control fails, so True means stop.
        If JS_ErrorValidate(cmbBranchID, "") Then GoTo L1
        ' DateDiff counts days from Date1 to Date2. For Date1 the 10th and Date2 the 9th it gives
        ' -1, so the error is set on cldDate2.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then JS_ErrorPro.SetError(cldDate2, "Tử ngày phải <= Đến ngày") : GoTo L1

        If bStep = 1 Then GoTo L0


        txtMemo2.Focus()
        ' Or, not OrElse, evaluates both calls, so memo and assignee both get their error marks in
        ' one pass.
        If JS_ErrorValidate(txtMemo1, "") Or JS_ErrorValidate(slkAssigneeID, "") Then GoTo L1

        ' Dieu kien kiem tra CURRENTDATE
        If DateDiff(DateInterval.Day, Today, cldMasterDate.DateTime) > 3 Then JS_ErrorPro.SetError(cldMasterDate, "Ngày sai sai: Bạn đi đến tương lai xa quá rồi.") : GoTo L1

        If Not IsCheckDetail() Then GoTo L1
        If Not IsCheckPattern() Then GoTo L1

        If bStep = 2 Then GoTo L0

        ' Auto-numbered new documents take their code object via SetAutoID(False) and skip the
        ' number checks. Edits and manual numbering require a number that ListExists does not
        ' find.
        If List.Trans.IsAuto AndAlso iStatus = 2 Then
            SetAutoID(False)
        Else
            If JS_ErrorValidate(txtMasterID, "") Then GoTo L1

            If List.ListExists() Then
                JS_ErrorPro.SetIconAlignment(txtMasterID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtMasterID, "Số chứng từ bị trùng.") : GoTo L1
            End If
        End If
L0:
        isBefSave = True
L1:
        If Not isBefSave Then AP.Func.AP_ShowAlertPanel("ErrorSave")

        Return isBefSave
    End Function

    ''' <summary>
    ''' DeliLocked, in-place editing and no adding or deleting rows keep the item set fixed to what
    ''' List loads.
    ''' </summary>
    Private Sub GridItem()
        dgcItem.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout()
            .GridID = MenuAllow.MenuID & "I"
            .GridView = dgvItem
            .Layout()
        End With

        With dgvItem
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False

            ' Column T07R stays visible only when the setup CZID equals that one code.
            If Not AP.AP_Shared.SetupAD.CZID.Equals("TDP") Then .Columns("T07R").Visible = False
        End With

        ' Loads the ContNo lookup data once. dgvItem_ShowingEditor narrows it per row each time
        ' the editor opens.
        Dim Ser As Libs.JS_SearchX = TryCast(dgvItem.Columns("ContNo").ColumnEdit, Libs.JS_SearchX)
        Dim cmbDB As New CL.SS_slkContList
        cmbDB.SearchX = Ser
        cmbDB.DataLoad()
    End Sub
    Private Sub ItemBind()
        ' Bound once. Later DetailLoad calls only swap the data, and the bindings keep following
        ' ItemBind's current row.
        If txtItemID.DataBindings.Count > 0 Then Exit Sub

        txtItemID.DataBindings.Add(New Binding("Text", List.ItemBind, "ItemID", True))
        txtUMID1.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID3", True))
        nudFactor1.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))
        nudFactor3.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor3", True))
    End Sub
    ''' <summary>
    ''' Does nothing until the form has been shown. isTemp is True only right after ItemSave in
    ''' ClickSave.
    ''' </summary>
    Private Sub DetailLoad(ByVal isTemp As Boolean)
        If Not IsShowed Then Exit Sub

        List.ItemLoad(isTemp)
        dgcItem.DataSource = List.ItemBind
        ItemBind()
    End Sub
    Private Sub PatternLoad()
        If Not IsShowed Then Exit Sub

        List.PatternLoad()
        dgcPattern.DataSource = List.PatternData
    End Sub
    ''' <summary>
    ''' Requires at least one item row. The empty case posts its message on the action bar and
    ''' returns False without marking any row.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim Valid = True

        dgvItem.ErrorReset()
        If dgvItem.RowCount < 1 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With

            JS_ActionBar1.Msg = JS_Common.JS_Msg : Return False
        End If

        List.ItemData.AcceptChanges()
        With List.ItemData
            For Each Row As DataRow In List.ItemData.Rows
                With Row
                    .ClearErrors()

                    ' DevDate must fall on or after the master date and Date1, and on or before
                    ' Date2. A later failing rule overwrites the column error text. With master
                    ' date the 5th, Date1 the 3rd, Date2 the 20th and DevDate the 25th, only the
                    ' third rule fires. The DevDate column is unhidden so the mark can be seen.
                    If DateDiff(DateInterval.Day, cldMasterDate.DateTime, CDate(Row("DevDate"))) < 0 Then
                        Row.SetColumnError("DevDate", "Thời hạn thực hiện phải sau (>=) Ngày lập yêu cầu.")
                        dgvItem.Columns("DevDate").Visible = True
                    End If
                    If DateDiff(DateInterval.Day, cldDate1.DateTime, CDate(Row("DevDate"))) < 0 Then
                        Row.SetColumnError("DevDate", "Thời hạn thực hiện phải sau (>=) Từ ngày.")
                        dgvItem.Columns("DevDate").Visible = True
                    End If
                    If DateDiff(DateInterval.Day, cldDate2.DateTime, CDate(Row("DevDate"))) > 0 Then
                        Row.SetColumnError("DevDate", "Thời hạn thực hiện phải trước (<=) Đến ngày.")
                        dgvItem.Columns("DevDate").Visible = True
                    End If
                    If Row.HasErrors Then Row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End With
            Next

            ' The table reports HasErrors when any row carries a column or row error, so one bad
            ' row fails the whole check.
            If .HasErrors Then Valid = False
        End With

        Return Valid
    End Function

    Private Sub dgvItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        ' Quantities recalculate only while adding or editing.
        If iStatus <= 1 Then Exit Sub

        Dim row As DataRow = dgvItem.GetDataRow(e.RowHandle)
        If row Is Nothing Then Exit Sub

        Select Case e.Column.Name
            Case "QtyUM1", "QtyUM2", "QtyUM3"
                ' Any error jumps to L0, so the flag is always reset and later edits are not
                ' blocked. The normal path also falls through L0.
                On Error GoTo L0
                ' Exits without touching the flag, because the outer calculation that set it still
                ' owns it.
                If Calc.IsCalculating Then Exit Sub

                Calc.QtyUM3 = "QtyUM3"

                Calc.IsCalculating = True
                Calc.CalcQty(row, e.Column.Name)
                dgvItem.UpdateSummary()
L0:
                Calc.IsCalculating = False
        End Select
    End Sub
    Private Sub dgvItem_ShowingEditor(sender As Object, e As ComponentModel.CancelEventArgs) Handles dgvItem.ShowingEditor
        ' For ContNo, the lookup is filtered to entries whose ObjectID is empty or matches this
        ' row's ObjectID.
        Dim Row As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        If Row Is Nothing Then Exit Sub
        ' Option Compare Text makes these column-name tests case-insensitive.
        Dim Col As String = dgvItem.FocusedColumn.Name
        If Col = "ContNo" Then
            With TryCast(dgvItem.Columns("ContNo").ColumnEdit, JS_SearchX)
                .Filter = New DevExpress.Data.Filtering.InOperator("ObjectID", New String() {"", Row("ObjectID")})
            End With
        ElseIf Col = "QtyUM1" OrElse Col = "QtyUM2" OrElse Col = "QtyUM3" Then
            ' A quantity cell stays editable when iLocked is 1 or less. Above that, the editor is
            ' cancelled only when Frw.tChangeQty is 0; for example, iLocked 2 with tChangeQty 0
            ' blocks the edit.
            If Row("iLocked") <= 1 Then Exit Sub
            If Frw.tChangeQty = 0 Then GoTo L0
        End If
        Exit Sub
L0:
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Same fixed-row, in-place setup as the item grid, with its own layout key.
    ''' </summary>
    Private Sub GridPattern()
        dgcPattern.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout()
            .GridID = MenuAllow.MenuID & "P"
            .GridView = dgvPattern
            .Layout()
        End With

        With dgvPattern
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub
    ''' <summary>
    ''' Checks that PatternNo and PatternName are filled on every row. A blank PatternNo on the last
    ''' row is skipped: with 3 rows and row 2 blank, only rows 0 and 1 are checked, while a blank in
    ''' row 0 is flagged.
    ''' </summary>
    Private Function IsCheckPattern() As Boolean
        Dim Valid = True

        dgvPattern.ErrorReset()
        List.PatternData.AcceptChanges()
        With List.PatternData
            For I = 0 To .Rows.Count - 1
                .Rows(I).ClearErrors()
                ' The test uses Equals(""), so only an empty string counts as blank; a DBNull cell
                ' does not.
                If .Rows(I)("PatternNo").Equals("") AndAlso I = .Rows.Count - 1 Then Continue For

                If .Rows(I)("PatternNo").Equals("") Then
                    .Rows(I).SetColumnError("PatternNo", "Ô (Cell) này bắt buộc nhập.")
                End If
                If .Rows(I)("PatternName").Equals("") Then
                    .Rows(I).SetColumnError("PatternName", "Ô (Cell) này bắt buộc nhập.")
                    ' PatternName is unhidden so the user can see the mark.
                    dgvPattern.Columns("PatternName").Visible = True
                End If
                If .Rows(I).HasErrors Then .Rows(I).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            If .HasErrors Then Valid = False
        End With

        Return Valid
    End Function
#End Region

    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Selects every tabList page in reverse and, for each, every tabCommon and tabDetail page
        ' in reverse, ending with index 0 selected on all three.
        For i = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For j = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next
            For j = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = j
            Next
        Next
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F8 sends focus straight into the item grid.
        If e.KeyCode = Keys.F8 Then dgcItem.SetFocus()
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Text = MenuAllow.MenuName
        grbList.Text = MenuAllow.MenuName.ToUpper
        ' For that CZID, the pattern page and the first tabDetail header button are hidden.
        If AP.AP_Shared.SetupAD.CZID.Equals("TDP") Then
            page2.PageVisible = False
            tabDetail.CustomHeaderButtons(0).Visible = False
        End If

        ' Nap System Default
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        ' List.Trans must be set before GridList and FindBarLoad, since the default filter reads
        ' Trans.iLoad.
        List.Trans = JS_ActionBar1.Info.Trans
        ' View/Grid
        GridList()
        GridItem()
        GridPattern()

        ComboLoad()

        FindBarLoad()

        ' Databinding
        DataBind()

        ' Zero width hides the row ID, but it stays bound, so its TextChanged still drives detail
        ' reloads.
        txtMRowID.Width = 0
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' Tab or Enter in the last memo moves focus into the item grid.
    ''' </summary>
    Private Sub txtMemo2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            Case Keys.Tab, Keys.Enter
                dgvItem.IsEnterFocus = True
                dgcItem.SetFocus()
        End Select
    End Sub

    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' Reloads only while browsing and only on the document page. tabList_SelectedPageChanged
        ' covers moves made while another page is showing.
        If iStatus > 1 Then Exit Sub
        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub

        DetailLoad(False)
        PatternLoad()

        ' Renumbering is offered only for a saved document.
        btnAutoID.Enabled = (iStatus = 1)
    End Sub
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter works only while not adding or editing. The document page always
                ' turns it off, so a filter cannot hide the row being worked on.
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub

                DetailLoad(False)
                PatternLoad()
        End Select
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any list reload returns the form to browsing (1), or to 0 when nothing matched.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    ''' <summary>
    ''' Colours each MasterID cell from the row's iColor value.
    ''' </summary>
    Private Sub dgvList_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        With iColor
            .GridView = dgvList
            .Cell = e
            .ColorCol = "MasterID"
            .ValueCol = "iColor"
            .DrawColor()
        End With
    End Sub
    Private Sub dgvList_MenuClick(sender As Object, e As EventArgs) Handles dgvList.MenuClick
        ' sender is late-bound here, so RowIndex and Tag are read at run time from whatever raised
        ' the menu.
        If sender.RowIndex < 0 Then Exit Sub

        Dim Row As DataRow = dgvList.GetDataRow(sender.RowIndex)
        Dim Para As New JS_ParaFR
        With Para
            .ReportID = sender.Tag
            .SessionID = JS_NewID()
            .PeriodID = JS_PeriodID
            ' Date1 comes from the form's master date, while BranchID and EntryID come from the
            ' clicked row.
            .Date1 = cldMasterDate.DateTime
            .Date2 = JS_EndDate
            .BranchID = Row("BranchID")
            .EntryID = Row("MasterID")
            .iData = 1
            .iFilter = 0
            .iReport = 1
            .iReturn = Frw.vPrintMenu
            .IsChecked = False
            .IsBranch = False
            .IsReturn = False
            .CanPrt = MenuAllow.IsPrt
            .OptionText = Text & ": " & (.EntryID)
        End With

        ' Only the SM71 tag sends these parameters on, to SM_Print.SMtrial.
        Select Case sender.Tag
            Case "SM71"
                SM_Print.SMtrial(Para)
            Case "SM72"
        End Select
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        ' Shows the CodeName column of the chosen entry beside each combo.
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        ' When browsing, opens the renumber dialog and copies EntryID2 back on OK. When adding or
        ' editing, only branch and dates are checked (BefSave(1)) before a fresh number is
        ' fetched.
        If iStatus = 1 Then
            With New AP.AP_frmReID
                .TransID = MenuAllow.MenuID
                .TransName = Text
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .ObjectID = ""
                .BankAcnoID = ""
                .DataID = 1
                .IsParent = False
                .EntryDate = cldMasterDate.DateTime
                .EntryID1 = txtMasterID.Text
                .IsAuto = List.Trans.IsAuto
                If .ShowDialog = Windows.Forms.DialogResult.OK Then txtMasterID.Text = .EntryID2
                .Dispose()
            End With
        Else
            If Not BefSave(1) Then Exit Sub

            SetAutoID(True)
        End If
    End Sub
    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        ' Only while adding or editing. Recalculates every item row as if QtyUM1 had changed,
        ' holding the flag True for the whole loop.
        If iStatus <= 1 Then Exit Sub

        List.ItemData.AcceptChanges()
        Calc.IsCalculating = True
        For Each row As DataRow In List.ItemData.Rows
            Calc.CalcQty(row, "QtyUM1")
        Next
        Calc.IsCalculating = False
        dgvItem.UpdateSummary()
    End Sub
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Select Case e.Button.Properties.Tag
            Case "Task"
                ' Tasks apply only to a saved, browsed document.
                If Not iStatus = 1 Then Exit Sub

                Dim Tasks As New AP.AP_clsTasks
                With Tasks
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtMasterID.Text
                End With
                AP.Func.AP_ShowTaskPanel(Tasks)

            Case "Setup"
                With New SM_frmFrameworkSM
                    .MenuAllow = MenuAllow.Clone
                    .ShowDialog()
                    ' Frw is reloaded so new setup values take effect on later quantity edits and
                    ' prints.
                    If .IsChanged Then Frw.DataLoad()
                End With
            Case Else
                If iStatus <> 1 Then Exit Sub

                Dim Para As New JS_ParaFR
                With Para
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    ' A session ID is built from the checked rows only when the list page shows
                    ' more than one checked; otherwise it is empty.
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) _
                       AndAlso dgvList.CheckSelection.SelectedCount > 1 Then
                        .SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If

                End With
                AP.Func.AP_ShowEntryPanel(Para, tabList)
        End Select
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        ' iStatus is set before ListAdd, so the TextChanged caused by the new row exits early, and
        ' the details are loaded explicitly below.
        iStatus = 2
        ' Tao dong moi
        List.ListAdd()

        ' Fill du lieu phan Details
        DetailLoad(False)
        PatternLoad()

        ' Set ActionBar
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        ' Refreshes items only when the document page is showing.
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A Tag of "Deny" makes this handler exit without deleting.
        If sender.Tag.Equals("Deny") Then Exit Sub

        ' The number is captured first because the bound text changes once the row is removed.
        Dim MasterID As String = txtMasterID.Text
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, 1, 0)
            ' Keeps the same index when possible, or moves to the last row. With 5 rows, deleting
            ' index 4 leaves 4 rows; 4 < 4 is false, so it moves to index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            ' With the list now empty, items and patterns are cleared explicitly.
            If iStatus = 0 Then
                DetailLoad(False)
                PatternLoad()
            End If

            JS_Funs.JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", MasterID), "Thông báo . . .")
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False) : PatternLoad()
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub

        List.ListEdit()
        iStatus = 3

        Dim Row As DataRow = List.ListPosition()
        ' When Trans.IsApp is False, opening an edit sets the current row's iApp to 3.
        If Not List.Trans.IsApp Then Row("iApp") = 3
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        ' The print session is built from the grid and the current row ID before ListPrint runs.
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint(MenuAllow.Clone)
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Each step must succeed before the next runs. Any failure leaves iStatus unchanged, so
        ' the user stays in add or edit mode with the data still there.
        If Not BefSave(0) Then Exit Sub

        With List
            .SessionID = JS_NewID()
            If Not .ItemSave() Then Exit Sub
            ' Items are reloaded with isTemp True right after ItemSave, before ItemErrors and
            ' ItemLimit are checked.
            DetailLoad(True)
            If .ItemErrors Then Exit Sub
            If .ItemLimit Then Exit Sub
            If Not .PatternSave() Then Exit Sub

            If .ListSave() Then
                iStatus = 1
                .ListEdit()

                ' iMsg 1 shows the entry message panel, using the global JS_BranchID rather than
                ' the document's branch.
                Select Case List.Trans.iMsg
                    Case 1
                        Dim Para As New JS_ParaFR
                        With Para
                            .MenuID = MenuAllow.MenuID
                            .BranchID = JS_BranchID
                            .MRowID = txtMRowID.Text
                        End With
                        AP.Func.AP_ShowEntryMsg(Para, tabList)
                    Case 2

                End Select
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add removes the new row at the current position. Undoing an edit
                ' rejects changes on the whole ListData, then returns to browsing.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount() >= 1 Then iStatus = 1 Else iStatus = 0
            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select

        ' Details are always reloaded so the grids match the row now current.
        DetailLoad(False)
        PatternLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Runs on every state change: clears error marks and closes the tools popup before
        ' re-enabling controls.
        JS_Common.JS_ErrorPro.Clear()
        flpTools.HidePopup()

        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose

        btnCalc.Enabled = Not CanClose
        btnAutoID.Enabled = False

        tabCommon.CustomHeaderButtons(0).Enabled = (iStatus = 1)
        tabDetail.CustomHeaderButtons(0).Enabled = (iStatus > 1)
        '-- Item
        With dgvItem
            ' View
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose

            ' Data
            .ActiveFilter.Clear() : .ClearSorting()
        End With

        '-- Pattern
        With dgvPattern
            ' View
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose

            '-- Data
            .ActiveFilter.Clear() : .ClearSorting()
        End With

        '-- Master
        Select Case iStatus
            Case 1
                ' While browsing, renumbering follows the branch row's IsEdit column, defaulting
                ' to 0.
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit", 0)

            Case 2
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True
                ' A new document's number is typed only when auto-numbering is off; focus goes to
                ' the number or to the date accordingly.
                txtMasterID.Enabled = Not List.Trans.IsAuto
                If txtMasterID.Enabled Then txtMasterID.Focus() Else cldMasterDate.Focus()

            Case 3
                tabList.SelectedTabPage = pageDoc
                ' When editing, the number is locked, and the branch is also locked when Inherited
                ' is above 0.
                If JS_ActionBar1.Info.Inherited > 0 Then cmbBranchID.Enabled = False
                txtMasterID.Enabled = False

                cldMasterDate.Focus()
        End Select
    End Sub

    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Tool"
                ' Toggles the tools popup anchored to the current detail page. SO loading is
                ' allowed only while adding or editing, and item balance for any saved or new
                ' document.
                flpTools.OwnerControl = tabDetail.SelectedTabPage
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True
                If flpTools.IsPopupOpen Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()
                    txtSOID.Enabled = (iStatus >= 2)
                    btnSOID.Enabled = txtSOID.Enabled
                    btnItemBal.Enabled = iStatus >= 1
                End If
            Case "Pattern"
                ' Reloads the patterns through PatternGet and shows page2.
                List.PatternGet()
                dgcPattern.DataSource = List.PatternData
                tabDetail.SelectedTabPage = page2
        End Select
    End Sub

    Private Sub btnItemBal_Click(sender As Object, e As EventArgs) Handles btnItemBal.Click
        ' While adding or editing, the current items are saved under a new session ID first. When
        ' browsing, the saved row ID is used as the session.
        If iStatus > 1 Then
            List.SessionID = JS_Funs.JS_NewID()
            If Not List.ItemSave() Then Exit Sub
        Else
            List.SessionID = txtMRowID.Text
        End If

        ' Outer-click closing is turned off during the call and restored after it.
        flpTools.Options.CloseOnOuterClick = False
        AP.Func.AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnSOID_Click(sender As Object, e As EventArgs) Handles btnSOID.Click
        ' Stops when the SO number field fails validation, then uses that number as the session
        ' ID.
        If JS_ErrorValidate(txtSOID, "") = True Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtSOID.Text
        SO_Load()
        flpTools.Options.CloseOnOuterClick = True

    End Sub
    Private Sub txtSOID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSOID.ButtonClick
        flpTools.Options.CloseOnOuterClick = False
        Dim newOutput As New SM_frmMasterGSO
        With newOutput
            .SODate = cldMasterDate.DateTime
            .Date1 = cldDate1.DateTime
            .Date2 = cldDate2.DateTime
            ' On OK, takes the chosen number and session ID from the picker before loading.
            If .ShowDialog(Me) = DialogResult.OK Then
                txtSOID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                SO_Load()
            End If
            .Dispose()
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Fills items from the SO session and the SO header info. CalcQty is run on every row as if
    ''' QtyUM1 changed, then the items are rebound and page1 is shown.
    ''' </summary>
    Private Sub SO_Load()
        JS_Funs.JS_WaitFormShow()

        List.ItemSO_Get()

        List.InfoSO_Get(txtSOID.Text)

        For Each Row As DataRow In List.ItemData.Rows
            Calc.CalcQty(Row, "QtyUM1")
        Next

        dgcItem.DataSource = List.ItemBind
        tabDetail.SelectedTabPage = page1

        JS_Funs.JS_WaitFormClose()
    End Sub

    Private Sub tabCommon_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabCommon.CustomHeaderButtonClick
        ' Opens the content dialog only for a saved, browsed document.
        If Not iStatus = 1 Then Exit Sub

        Dim Allow As JS_MenuAllow = MenuAllow.Clone
        With New AP.AP_frmContent
            .MenuAllow = Allow
            .Content.TransID = MenuAllow.MenuID
            .Content.MRowID = txtMRowID.Text
            .Content.DocID = txtMasterID.Text
            .ShowDialog(Me)
        End With
    End Sub
End Class
