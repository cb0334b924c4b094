' Lists, edits and saves move documents for vendor objects, each a header row plus item detail
' rows that can be filled from a production order. Header controls are bound to List.ListBind and
' the detail grid to List.ItemBind, and the header list is loaded through the find bar. The shared
' iStatus drives every handler: 0 means no rows, 1 means browsing, 2 means adding and 3 means
' editing. Saving runs BefSave, then ItemSave, a temp detail reload, the item checks and ListSave,
' and only then returns to browsing. Option Compare Text makes the string Select Case tests on
' column names and tags case-insensitive.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.MM
Imports Welvotro.AP
Imports Welvotro.CL

Public Class OM_frmMoveM
    ''' <summary>
    ''' Holds the header list, item data, transaction settings and session id that every handler
    ''' reads and writes; DataBind binds controls to its ListBind at load time.
    ''' </summary>
    Dim _List As New MM_clsMove
    ''' <summary>
    ''' Shared quantity calculator; its IsCalculating flag is what stops the cell-changed handler
    ''' from re-entering while a calculation writes cells.
    ''' </summary>
    Dim _CalcQty As New AP_QtyCalc
    Private Property List As MM_clsMove
        Get
            Return _List
        End Get
        Set(value As MM_clsMove)
            _List = value
        End Set
    End Property
    Private Property CalcQty As AP_QtyCalc
        Get
            Return _CalcQty
        End Get
        Set(value As AP_QtyCalc)
            _CalcQty = value
        End Set
    End Property
#Region " OBJ "
    '============================================== DATA LOAD START ====================================================
    Private Sub Object_DataLoad()
        ' Fills the object lookup with only those JS_dtObject rows whose IsVendor is true.
        Dim _AD As New CL_slkObjectList
        With _AD
            .Search = slkObjectID
            .DataSet(JS_Linq2Table((From row In JS_dtObject Where row.Field(Of Boolean)("IsVendor") Select row), JS_dtObject))
        End With
        ' Once IsShowed is true the sub returns here, so the AftRefresh handler is attached only
        ' by the call made during load; refresh-driven calls just refilter.
        If IsShowed Then Exit Sub
        AddHandler slkObjectID.AftRefresh, AddressOf Object_DataLoad
    End Sub
#End Region
#Region " FORM VIEW START "
    '============================================== FORM VIEW START ====================================================
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        ' Column layout is stored per MenuID; the checkbox multi-select set below is what printing
        ' and the group-box buttons read to collect several documents.
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect

        End With
    End Sub
    Private Sub FindBarLoad()
        Dim _Find As New JS_Find
        ' With iLoad 1 the first search shows documents dated today; any other value searches the
        ' current period with Like.
        Select Case List.Trans.iLoad
            Case 1
                With _Find
                    .DataField = "DocumentDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate
                End With
            Case Else
                With _Find
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID
                End With
        End Select
        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(_Find)
            ' A fixed condition that keeps only header rows of this menu's transaction; with a
            ' MenuID of X1 it reads (M.TransID='X1').
            .Except = "(M." + "TransID=" + "'" + MenuAllow.MenuID + "')"
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    Private Sub Thrilldown()
        ' Runs on every activation; an EntryID left in MenuAllow replaces the default filters with
        ' a DocumentID match, and clearing it afterwards makes that happen once.
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        ' While adding or editing the EntryID stays set, so the jump is applied on a later
        ' activation once the form is back to browsing.
        If iStatus > 1 Then Exit Sub
        Dim _Find As New JS_Find
        With _Find
            .DataField = "DocumentID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With
        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(_Find)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        MenuAllow.EntryID = ""
    End Sub
#End Region
#Region " COMBO DATA SOURCE START "
    Private Sub ComboLoad()
        Dim _AD_Branch As New AD_cmbBranchList
        With _AD_Branch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = ""
            .DataLoad()
        End With
        Dim _AD_Stage As New CL_cmbPMStage
        With _AD_Stage
            .Combo = cmbStageID
            ' Only unlocked stages are offered.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim _cmbiApp As New AP_cmbSystemList
        With _cmbiApp
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        Dim _cmbiXD As New AP_cmbSystemList
        With _cmbiXD
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
    End Sub
#End Region
#Region " FORM CONTROL START "
    ''' <summary>
    ''' Binds each header control to the current ListBind row with formatting on; txtMRowID is bound
    ''' first, and its TextChanged handler serves as the row-changed signal.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        cmbStageID.DataBindings.Add(New Binding("Text", List.ListBind, "StageID", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
    End Sub
#End Region
#Region " FIND LIST START  "
    ''' <summary>
    ''' Reloads the header list for the find-bar condition and points both the list grid and the
    ''' action bar at the new ListBind.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Pushes the current mode and header keys into the action bar before its add, edit, delete and
    ''' save flows; the *Bef handlers call it.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 1
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDocumentDate.DateTime
            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' With isGetID True the next number is fetched, shown in txtDocumentID and written into the
    ''' row by BindWrite; with False a fixed id is fetched and the code object is handed to List for
    ''' saving.
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim _Code As New AD_clsTransCode
        With _Code
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            .DataID = 1
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = slkObjectID.Text
            If isGetID Then
                .GetNextID()
                txtDocumentID.Text = _Code.NextID
                List.BindWrite()
            Else
                .GetFixedID()
                List.Code = _Code
            End If
        End With
    End Sub
#End Region
#Region " FORM EDIT START "
    ''' <summary>
    ''' Step 1 checks only branch and object before an id is generated or the order picker opens;
    ''' step 0 runs the full save check. GoTo L0 means success, GoTo L1 means failure with the
    ''' ErrorSave alert, and Exit Function returns False with no alert, leaving the field or detail
    ''' errors to speak.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        Dim _Return As Boolean = False
        JS_ErrorPro.Clear()
        ' Bound edits are written back to the row before anything is validated.
        List.BindWrite()
        List.iSave = iStatus
        Dim E0 As Boolean = JS_ErrorValidate(cmbBranchID)
        Dim E1 As Boolean = JS_ErrorValidate(slkObjectID)
        If E0 Or E1 Then GoTo L1
        If _Step = 1 Then GoTo L0
        txtMemo2.Focus()
        Dim E2 As Boolean = JS_ErrorValidate(txtMemo1)
        Dim E3 As Boolean = JS_ErrorValidate(cmbStageID)
        If E2 Or E3 Then Exit Function
        ' Future dates up to 7 days ahead pass; today plus 8 days gives 8 and fails, while past
        ' dates of any age pass.
        If DateDiff(DateInterval.Day, Today, cldDocumentDate.DateTime) > 7 Then
            JS_ErrorPro.SetError(cldDocumentDate, "Ngày sai sai: Bạn đi đến tương lai xa quá rồi.")
            GoTo L1
        End If
        If Not IsCheckDetail() Then Exit Function
        ' For an auto-numbered new document the fixed id is taken and the id and duplicate checks
        ' are skipped.
        If List.Trans.IsAuto AndAlso iStatus = 2 Then SetAutoID(False) : GoTo L0
        Dim E4 As Boolean = JS_ErrorValidate(txtDocumentID)
        If E4 Then GoTo L1
        ' A document number already in use fails the save.
        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtDocumentID, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.") : GoTo L1
        End If
L0:     _Return = True
L1:     If _Return = False Then AP_ShowAlertPanel("ErrorSave")
        Return _Return
    End Function
#End Region
#Region " FORM DETAIL START "
    Private Sub GridDetail()
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "MItemID"
        End With

        With New JS_BandLayout
            .GridID = MenuAllow.MenuID & "M"
            .BandGrid = dgbItem
            .Layout()
        End With
        With dgbItem
            .MenuID = "MFM"
            ' Rows may be added and deleted inline, and sorting is kept off while the grid is set
            ' up.
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        ' The store column editor lists only stores whose iStore is 2.
        Dim _Store As New CL_cmbStoreList
        With _Store
            .IsAllow = True
            .ComboX = TryCast(dgbItem.Columns("StoreID").ColumnEdit, JS_ComboX)
            .DataSet(JS_Linq2Table((From row In JS_dtStore Where row.Field(Of Byte)("iStore") = 2 Select row), JS_dtStore))
        End With
    End Sub
    Private Sub ItemBind()
        ' Bindings are added on the first call only; later detail loads reuse them.
        If txtItemID.DataBindings.Count > 0 Then Exit Sub
        txtItemID.DataBindings.Add(New Binding("Text", List.ItemBind, "MItemID", True))
        txtUMID1.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID3", True))
        nudFactor1.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))
    End Sub
    Private Sub DetailLoad(ByVal IsTemp As Boolean)
        ' Returns before the form is shown, so change events raised while Me_Load binds controls
        ' load no detail.
        If Not IsShowed Then Exit Sub

        ' IsTemp is True only on the save path, right after ItemSave.
        List.ItemLoad(IsTemp)
        ItemBind()
        dgcItem.DataSource = List.ItemBind
    End Sub
    Private Function IsCheckDetail() As Boolean
        Dim _Return As Boolean = True
        dgbItem.ErrorReset()
        ' An empty detail grid fails with a message passed through the action bar.
        If dgbItem.RowCount <= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If
        ' AcceptChanges ends any row still in edit so the checks below read the values as typed.
        List.ItemData.AcceptChanges()
        With List.ItemData
            For Row0 As Integer = 0 To .Rows.Count - 1
                .Rows(Row0).ClearErrors()
                ' Rules per row: StoreID must not be empty, QtyUM1 must be above 0 and QtyUM2 may
                ' be 0 but not negative. A row with QtyUM1 0 and QtyUM2 -1 gets two cell errors
                ' and a row error, and each failing column is made visible so the marks can be
                ' seen.
                If .Rows(Row0)("StoreID").Equals("") Then
                    .Rows(Row0).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    dgbItem.Columns("StoreID").Visible = True
                End If

                If .Rows(Row0)("QtyUM1") <= 0 Then
                    .Rows(Row0).SetColumnError("QtyUM1", "Ô (Cell) này bắt buộc nhập.")
                    dgbItem.Columns("QtyUM1").Visible = True
                End If
                If .Rows(Row0)("QtyUM2") < 0 Then
                    .Rows(Row0).SetColumnError("QtyUM2", "Ô (Cell) này bắt buộc nhập.")
                    dgbItem.Columns("QtyUM2").Visible = True
                End If

                If .Rows(Row0).HasErrors Then
                    .Rows(Row0).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next
            If .HasErrors Then _Return = False
        End With
        Return _Return
    End Function
    Private Sub dgvItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) _
        Handles dgbItem.CellValueChanged
        ' Runs only while adding or editing, and only for the QtyUM1 and QtyUM2 columns.
        If iStatus <= 1 Then Exit Sub
        Dim _Row As DataRow = dgbItem.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "QtyUM1", "QtyUM2"
                On Error GoTo L0
                With CalcQty
                    ' CalcQty writes cells of the same row, which raises this event again; the
                    ' flag makes those nested calls return at once without resetting it, and On
                    ' Error routes any failure to L0 so the outer call always clears it.
                    If .IsCalculating Then Exit Sub
                    .IsCalculating = True
                    .QtyUM3 = "QtyUM3"
                    .CalcQty(_Row, e.Column.Name)
                End With
                dgbItem.UpdateSummary()
L0:             CalcQty.IsCalculating = False
        End Select
    End Sub

    ''' <summary>
    ''' A copied detail row loses the source row's RowID.
    ''' </summary>
    Private Sub dgvItem_RowCopied(sender As Object, e As EventArgs) _
        Handles dgbItem.RowCopied
        Dim _Row As DataRow = TryCast(sender, DataRow)
        _Row("RowID") = ""
    End Sub
    Private Sub dgvItem_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) _
        Handles dgbItem.ButtonEditClick
        Dim _Row As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        Select Case dgbItem.FocusedColumn.Name
            ' Picks an order line for the row's item, color and size; rows without an item are
            ' ignored, and the picker uses MO when the menu id starts with M and OO otherwise.
            Case "MOID2"
                Dim _MItemID As String = _Row.Item("MItemID")
                Dim _MColorID As String = _Row.Item("MColorID")
                Dim _MSizeID As String = _Row.Item("MSizeID")
                If _MItemID.Equals("") Then Exit Sub
                With New MM.MM_frmMoveGMM
                    .TransID = If(MenuAllow.MenuID.StartsWith("M"), "MO", "OO")
                    .ObjectID = slkObjectID.Text
                    .MItemID = _MItemID
                    .MColorID = _MColorID
                    .MSizeID = _MSizeID
                    If .ShowDialog() = DialogResult.OK Then

                        Dim _Select As DataRow = .SelectedRow
                        ' Nine order link fields are copied from the picked row, and
                        ' SetFocusedValue refreshes the focused editor with the new MOID2.
                        With _Row
                            .Item("SOID2") = _Select.Item("SOID2")
                            .Item("SOMRowID2") = _Select.Item("SOMRowID2")
                            .Item("MPID2") = _Select.Item("MPID2")
                            .Item("MPMRowID2") = _Select.Item("MPMRowID2")
                            .Item("MOID2") = _Select.Item("MOID2")
                            .Item("MOMRowID2") = _Select.Item("MOMRowID2")
                            .Item("SODRowID2") = _Select.Item("SODRowID2")
                            .Item("ViewF3ID2") = _Select.Item("ViewF3ID2")
                            .Item("FItemID2") = _Select.Item("FItemID2")
                        End With
                        dgbItem.SetFocusedValue(_Row.Item("MOID2"))
                    End If
                End With
        End Select
    End Sub
#End Region
#Region " FORM OPTIONS START  "
    Private Sub Me_Activated(sender As Object, e As EventArgs) _
      Handles Me.Activated
        Thrilldown()
    End Sub
    Private Sub Me_Shown(sender As Object, e As EventArgs) _
        Handles Me.Shown
        ' Each tab page is selected once, last to first, which leaves the first page of each tab
        ' control selected.
        For _Tab0 = tabList.TabPages.Count - 1 To 0 Step -1 : tabList.SelectedTabPageIndex = _Tab0 : Next
        For _Tab1 = tabDetail.TabPages.Count - 1 To 0 Step -1 : tabDetail.SelectedTabPageIndex = _Tab1 : Next
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) _
      Handles Me.Load
        ' Transaction settings are read first because FindBarLoad uses List.Trans.iLoad, and the
        ' grids and combos are set up before DataBind attaches controls to the list.
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans
        GridList()
        GridDetail()
        Object_DataLoad()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ' Zero width hides the row id box while keeping its binding and TextChanged signal.
        txtMRowID.Width = 0
        ' Adds the Copy item that JS_ActionBar1_MenuClick handles by its tag.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) _
      Handles txtMRowID.TextChanged
        ' Acts only while browsing on the document page, where a new text means the current header
        ' row changed.
        If iStatus > 1 Then Exit Sub
        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub
        ' The branch combo is bound after txtMRowID and still shows the previous row here, so the
        ' current row's branch is looked up.
        Dim drBranch As DataRow = cmbBranchID(List.ListPosition()("BranchID").ToString)
        ' With iStatus 1 and a branch row whose IsEdit is true the renumber button is enabled; a
        ' branch not found in the combo leaves it disabled.
        btnAutoID.Enabled = iStatus = 1 AndAlso drBranch IsNot Nothing AndAlso CBool(drBranch("IsEdit"))
        DetailLoad(False)
    End Sub
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) _
        Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' Filtering the list is allowed only while browsing; opening the document page
                ' turns it off and reloads the detail when browsing.
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad(False)
            Case Else

        End Select
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) _
        Handles dgvList.DataSourceChanged
        ' Any loaded rows put the form in browse mode, and none leaves it at 0.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) _
        Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) _
                  Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) _
        Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbStageID_TextChanged(sender As Object, e As EventArgs) _
        Handles cmbStageID.TextChanged
        txtStageName.Text = cmbStageID.GetColumnValue("StageName1")
    End Sub
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) _
        Handles btnAutoID.Click
        ' While browsing the number is changed through the renumber dialog and EntryID2 is written
        ' back on OK. Since StatusChanged enables this button when adding and disables it when
        ' editing, the other branch runs while adding: a step-1 check, then the next id.
        If iStatus = 1 Then
            With New AP.AP_frmReID
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .ObjectID = slkObjectID.Text
                .BankAcnoID = ""
                .DataID = 1
                .IsParent = False
                .EntryDate = cldDocumentDate.DateTime
                .EntryID1 = txtDocumentID.Text
                .IsAuto = List.Trans.IsAuto
                If .ShowDialog = DialogResult.OK Then txtDocumentID.Text = .EntryID2
            End With
            Exit Sub
        Else
            If BefSave(1) = False Then Exit Sub
            SetAutoID(True)
        End If
    End Sub
    Private Sub btnCalc_Click(sender As Object, e As EventArgs) _
        Handles btnCalc.Click
        ' Recomputes every detail row from QtyUM1, only while adding or editing.
        If iStatus <= 1 Then Exit Sub
        List.ItemData.AcceptChanges()
        For Each _Rows As DataRow In List.ItemData.Rows
            CalcQty.CalcQty(_Rows, "QtyUM1")
        Next
        dgbItem.UpdateSummary()
    End Sub
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Only while browsing. The Task button opens the task panel; any other button opens the
        ' entry panel, passing a session built from the checked MRowIDs when more than one row is
        ' checked on the list page.
        If iStatus <> 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim _Task As New AP_clsTasks
                With _Task
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtDocumentID.Text
                End With
                AP_ShowTaskPanel(_Task)
            Case Else
                Dim _Para As New JS_ParaFR
                With _Para
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Me.Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.CheckSelection.SelectedCount > 1 Then
                        .SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If
                End With
                AP_ShowEntryPanel(_Para, tabList)
        End Select
    End Sub
#End Region
#Region " ACTION BAR START  "
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        ' Add mode is set before ListAdd so the handlers reacting to the new row see iStatus 2.
        iStatus = 2
        List.ListAdd()
        DetailLoad(False)
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        ' Before delete or edit, the detail is refreshed when the document page is showing.
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A Deny tag means the action bar refused the action.
        If sender.Tag.Equals("Deny") Then Exit Sub
        Dim _EntryID As String = txtDocumentID.Text
        If List.ListDel() Then
            ' The row is removed at the position saved before deletion, and the same index is
            ' reselected or else the last row; deleting index 4 of 5 rows leaves 4 rows, so
            ' MoveLast selects index 3.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then List.ListBind.Position = JS_ActionBar1.PositionOld Else List.ListBind.MoveLast()

            ' Once the list is empty the detail is cleared by an explicit reload.
            If iStatus = 0 Then DetailLoad(False)
            JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", _EntryID), "Thông báo . . .")
        End If

    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        List.ListEdit()
        iStatus = 3
        Dim _r As DataRow = List.ListPosition()
        ' When the transaction has no approval step, the row's iApp is set to 3 as editing begins.
        If Not List.Trans.IsApp Then
            _r.Item("iApp") = 3
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim _EntryID As String = ""
        ' One selected row, or the document page, prints the current MRowID; with several rows
        ' selected on the list page an empty id is passed and ListPrt gets the grid.
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then _EntryID = txtMRowID.Text
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, _EntryID, "MRowID")
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Any step that returns early leaves iStatus at 2 or 3, so the user can correct the data
        ' and save again.
        If BefSave(0) = False Then Exit Sub
        With List
            ' A fresh session id ties together the items saved by ItemSave and the temp detail
            ' reloaded right after, which ItemErrors and the IsOver checks then read.
            .SessionID = JS_NewID()
            If Not .ItemSave() Then Exit Sub
            DetailLoad(True)
            If .ItemErrors() Then Exit Sub
            If .IsOver1() Then Exit Sub
            If .IsOver2() Then Exit Sub
            If .ListSave() Then
                ' Only after ListSave succeeds does the form go back to browsing; with iMsg 1 the
                ' entry message panel is shown for the saved document.
                iStatus = 1
                .ListEdit()
                Select Case List.Trans.iMsg
                    Case 1
                        Dim _Para As New JS_ParaFR
                        With _Para
                            .MenuID = MenuAllow.MenuID
                            .BranchID = JS_BranchID
                            .MRowID = txtMRowID.Text
                        End With
                        AP_ShowEntryMsg(_Para, tabList)
                    Case 2
                End Select
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            ' Undoing an add removes the new row and falls back to browsing, or to 0 when no rows
            ' are left; undoing an edit rejects the header changes and reloads the row.
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount() >= 1 Then iStatus = 1 Else iStatus = 0

            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        DetailLoad(False)
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        ' The list grid and find bar are usable only when CanClose is true, while the calculate
        ' button is the reverse.
        dgcList.Enabled = CanClose
        btnCalc.Enabled = Not CanClose
        JS_FindBar1.Enabled = CanClose
        btnAutoID.Enabled = False
        With dgbItem
            ' The detail grid is writable only while adding or editing; its filter and sort order
            ' are cleared on every mode change.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()

            .ClearSorting()
        End With
        Select Case iStatus
            Case 1
                ' In browse mode the renumber button follows the branch's IsEdit value, and 0 is
                ' used when that value is missing.
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit", 0)
            Case 2
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True
                ' The document number can be typed only when the transaction is not auto-numbered,
                ' and focus goes to whichever field the user must fill first.
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                If txtDocumentID.Enabled Then txtDocumentID.Focus() Else cldDocumentDate.Focus()
            Case 3
                tabList.SelectedTabPage = pageDoc
                txtDocumentID.Enabled = False
                cldDocumentDate.Focus()
        End Select
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                ' Copying needs a current document; the copy enters add mode and every item row's
                ' RowID is cleared so no source row ids are carried over.
                If iStatus <= 0 Then Exit Sub
                tabList.SelectedTabPage = pageDoc
                iStatus = 2
                List.ListCopy()
                For I As Integer = 0 To List.ItemData.Rows.Count - 1
                    With List.ItemData.Rows(I)
                        .Item("RowID") = ""
                        .EndEdit()
                    End With
                Next
        End Select
    End Sub
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        ' The header button toggles the tools popup; the balance button works only while browsing,
        ' and order entry only while adding or editing.
        If flpTools.IsPopupOpen Then flpTools.HidePopup() : Exit Sub
        flpTools.ShowPopup()
        btnItemBal.Enabled = iStatus = 1
        txtMOID.Enabled = iStatus > 1
        btnMOID.Enabled = iStatus > 1
        txtMOID.Focus()
    End Sub
#End Region
#Region " MO "
    Private Sub btnMOID_Click(sender As Object, e As EventArgs) Handles btnMOID.Click
        Dim bt As Boolean = JS_ErrorValidate(txtMOID)
        If bt Then Exit Sub
        ' Outer-click closing is turned off during the order load, so the popup stays open while
        ' the wait form and grid update run.
        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtMOID.Text
        MO_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub txtMOID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMOID.ButtonClick
        ' Branch and object must pass the step-1 check before the order picker opens, because the
        ' picker is filtered by the object.
        If BefSave(1) = False Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        With New MM_frmMoveGMO
            .TransID1 = If(MenuAllow.MenuID.StartsWith("M"), "MO", "OO")
            .TransID2 = MenuAllow.MenuID
            .ObjectID = slkObjectID.Text
            .StageID = cmbStageID.Text
            .MRowID = txtMRowID.Text
            .MODate = cldDocumentDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then
                txtMOID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                MO_Load()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub txtMOID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMOID.KeyDown
        ' Enter works the same as clicking the load button.
        If e.KeyCode = Keys.Enter Then btnMOID_Click(btnMOID, New System.EventArgs)
    End Sub
    Private Sub MO_Load()
        JS_WaitFormShow()
        ' The header and items come from the order, then each row is recomputed from QtyUM1 before
        ' the grid is rebound and the detail page is shown.
        List.ListMO_Get(txtMOID.Text)
        List.ItemMO_Get()
        For Each _Row As DataRow In List.ItemData.Rows
            CalcQty.CalcQty(_Row, "QtyUM1")
        Next
        dgcItem.DataSource = List.ItemBind
        tabDetail.SelectedTabPage = pageDetail
        JS_WaitFormClose()
    End Sub

    Private Sub dgvItem_MenuClick(sender As Object, e As EventArgs) Handles dgbItem.MenuClick
        ' A negative row index means no data row was clicked.
        If sender.RowIndex < 0 Then Exit Sub
        Dim _Row As DataRow = dgbItem.GetDataRow(sender.RowIndex)
        Dim _Para As New JS_ParaFR
        With _Para
            .ReportID = sender.Tag
            .SessionID = JS_NewID()
            ' The balance report is scoped to the clicked row's item, color and size, with every
            ' other filter set to the % wildcard; only the MM83 tag prints.
            .BranchID = "%"
            .PeriodID = JS_PeriodID
            .SOID = "%"
            .MOID = "%"
            .ObjectID = "%"
            .StageID = "%"
            .ItemID = _Row.Item("MItemID")
            .ColorID = _Row.Item("MColorID")
            .SizeID = _Row.Item("MSizeID")
            .iData = 1
            .iReport = 1
            .iFilter = 0
            .iReturn = 1
            .IsChecked = False
            .IsBranch = False
            .IsReturn = False
            .CanPrt = MenuAllow.IsPrt
            .OptionText = Me.Text + ": " + .ItemID
        End With

        Select Case sender.Tag
            Case "MM83" : MM.MM_Print.MOBalM(_Para)
            Case Else

        End Select
    End Sub
#End Region
End Class
