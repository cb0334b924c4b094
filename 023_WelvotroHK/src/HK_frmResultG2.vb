''' <summary>
''' Drives a master-detail screen for evaluation results: the upper grid lists saved headers and the
''' document page edits one header with its detail grid of index values. The find bar's filter goes
''' through DataFind into List, and the shared List.ListBind feeds the list grid, the action bar and
''' every bound header control, so moving its position changes the displayed record. The inherited
''' iStatus holds the mode (0 empty, 1 viewing, 2 adding, 3 editing) and decides whether detail
''' reloads, header edits clear the detail, and grids are read-only. Saving validates the header
''' through BefSave, then the detail, then writes detail before header.
''' </summary>
Public Class HK_frmResultG2
    ''' <summary>
    ''' Single data object behind the form; it keeps the header list, the detail table (IndexData)
    ''' and the save and print session ids.
    ''' </summary>
    Private Property List As New HK_clsResult
#Region "Private sub"
    ''' <summary>
    ''' Lưới dạnh sách
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        ''--------------------------------------------------
        Dim _Layout As New Libs.JS_GridLayout
        ' Restores the stored column layout for grid "HKR" before the selection options below are
        ' applied on top of it.
        With _Layout
            .GridID = "HKR"
            .GridView = dgvList
            .Layout()
        End With
        ''--------------------------------------------------
        With dgvList
            ' Checkbox row selection lets several headers be checked; ClickPrint reads this
            ' selection to decide what it prints.
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
        ''----------------------------------------
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    Private Sub FindBarLoad()
        Dim _Find As New Libs.JS_Find
        With _Find
            ' Default filter is the current period (PeriodID Like the common period value), and
            ' Except keeps class CL1 out of every search, the same class the class combo excludes.
            .DataField = "PeriodID"
            .DataFunc = "Like"
            .DataValue = Libs.JS_Common.JS_PeriodID
        End With
        ''--------------------------
        With JS_FindBar1
            .FindDefaultAdd(_Find)
            .Except = "(H.ClassID<>'CL1')"
            .IsLockNoneFind = False
            ' Loads the saved find settings for "HKR" and then runs an initial search.
            .FindLoad("HKR")
            .Find()
        End With
    End Sub
#Region "Combo"
    Private Sub ComboLoad()
        '' Combo Đơn vị
        Dim _Branch As New CL.AD_cmbBranchList
        With _Branch
            ' The branch list depends on the menu's permissions (MenuID with IsAllow) and shows
            ' only unlocked branches.
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 2
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        ''----------------------------------------
        '' Combo Loại đánh giá
        Dim _Periodic As New CL.AP_cmbSystemList
        With _Periodic
            .Combo = cmbPeriodic
            .FilterID = "Periodic"
            .DataLoad()
        End With
        ''----------------------------------------------------
        Dim _PeriodID As New CL.AD_cmbPeriodList
        With _PeriodID
            .Combo = cmbPeriodID
            ' iRange and iPeriodic are both 0 here; the period text is instead checked against the
            ' chosen Periodic in BefSave.
            .iRange = 0
            .iPeriodic = 0
            .DataLoad()
        End With
        ''----------------------------------------------------
        Dim _Class As New HKcmbClass
        With _Class
            .Combo = cmbClassID
            .Where = " WHERE ((IsLocked=0) AND (ClassID<>'CL1'))"
            .DataLoad()
        End With
        ''-----------------------------
        AddHandler cmbBranchID.TextChanged, AddressOf List_TextChanged
        AddHandler cmbClassID.TextChanged, AddressOf List_TextChanged
        AddHandler cmbPeriodic.TextChanged, AddressOf List_TextChanged
        AddHandler cmbPeriodID.TextChanged, AddressOf List_TextChanged
    End Sub
#End Region
    Private Sub DataBind()
        ' Each header control binds to a column of List.ListBind with formatting enabled, so a
        ' change in the bound position refreshes every field, and the hidden txtMRowID raises
        ' TextChanged, which reloads the detail.
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbPeriodic.DataBindings.Add(New Binding("Text", List.ListBind, "Periodic", True))
        cmbPeriodID.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID", True))
        cmbClassID.DataBindings.Add(New Binding("Text", List.ListBind, "ClassID", True))
        txtObjID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjID", True))
        txtObjName.DataBindings.Add(New Binding("Text", List.ListBind, "ObjName", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        ''---------------------------
        txtObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        ' ObjectID and GMRowID are bound to hidden text boxes so txtObjID_ButtonClick can write
        ' them and the binding carries them into the row.
        txtGMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "GMRowID", True))
    End Sub
    Private Sub DataFind(ByVal where As String)
        ' Both the grid and the action bar point at the same binding source, so navigation in
        ' either moves the other.
        List.ListLoad(where)
        ''----------------------------
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub DetailLoad(isTmp As Boolean)
        ' Skips loading until the form has been shown; binding changes during Load would otherwise
        ' query detail data too early.
        If Not IsShowed Then Exit Sub
        If isTmp Then
            '' Dữ liệu Tạm lúc chỉnh/thêm
            List.Index_Get()
        Else
            '' Dữ liệu đã Save
            List.IndexLoad()
        End If
        ''-------------------------------------
        dgcIndex.DataSource = List.IndexData
    End Sub
    ''' <summary>
    ''' _Step 1 checks only the header (used before choosing an object or loading the goal detail),
    ''' while any other value also checks the list row and the detail grid before a save.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        ' Clears old error marks first, and ListWrite pushes pending control edits into the row
        ' before validation reads it.
        Libs.JS_Common.JS_ErrorPro.Clear()
        ''----------------------------------------
        List.ListWrite()
        List.iSave = iStatus
        ''---------------------
        If Libs.JS_Funs.JS_ErrorValidate(cmbBranchID, "") _
            Or Libs.JS_Funs.JS_ErrorValidate(cmbPeriodic, "") _
            Or Libs.JS_Funs.JS_ErrorValidate(cmbPeriodID, "") _
            Or Libs.JS_Funs.JS_ErrorValidate(cmbClassID, "") _
            Then
            Return False
        End If
        ''-----------------------
        Select Case cmbPeriodic.Text
            Case "M"
                ' A monthly period must be exactly seven characters and contain neither H nor Q;
                ' for example, a seven-character text containing Q fails here even though it would
                ' pass the "Q" case.
                If Not (cmbPeriodID.Text.Length = 7 AndAlso Not cmbPeriodID.Text.Contains("H")) OrElse cmbPeriodID.Text.Contains("Q") Then
                    Libs.JS_Common.JS_ErrorPro.SetError(cmbPeriodID, "Anh/Chị chọn Kỳ đánh giá không đúng.")
                    Return False
                End If
            Case "Q"
                If Not cmbPeriodID.Text.Contains("Q") Then
                    Libs.JS_Common.JS_ErrorPro.SetError(cmbPeriodID, "Anh/Chị chọn Kỳ đánh giá không đúng.")
                    Return False
                End If
            Case "H"
                If Not cmbPeriodID.Text.Contains("H") Then
                    Libs.JS_Common.JS_ErrorPro.SetError(cmbPeriodID, "Anh/Chị chọn Kỳ đánh giá không đúng.")
                    Return False
                End If
            Case "Y"
                ' A yearly period is rejected only when it has seven characters; any other length
                ' passes.
                If cmbPeriodID.Text.Length = 7 Then
                    Libs.JS_Common.JS_ErrorPro.SetError(cmbPeriodID, "Anh/Chị chọn Kỳ đánh giá không đúng.")
                    Return False
                End If

        End Select
        ''-------------------------------------------------
        If _Step = 1 Then Return True
        ''------------------------------------------------------------------
        txtMemo2.Focus()
        '' Check Errors In List
        If List.ListErrors() Then Return False
        ''----------------------------------
        If Not IsCheckIndex() Then Return False '' CheckIndex in detail        
        ''------------------------
        Return True
    End Function
    Private Sub GridIndex4()
        dgcIndex.Dock = DockStyle.Fill
        ''--------------------------------------------------
        Dim _Layout As New Libs.JS_GridLayout
        With _Layout
            .GridID = "HKRX4"
            .GridView = dgvIndex
            .Layout()
        End With
        ''---------------------
        With dgvIndex
            ' The detail rows come only from List (Index_Get or IndexLoad); the user may edit
            ' values but not add or delete rows, and sorting is off so row order stays as loaded.
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            ''-------------
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            ''------------------------------------------------
            .OptionsCustomization.AllowSort = False
        End With
    End Sub
    
    ''' <summary>
    ''' Returns True only when the detail grid has at least one row and IndexData reports no row
    ''' errors; an empty grid shows a two-language message on the action bar.
    ''' </summary>
    Private Function IsCheckIndex() As Boolean
        IsCheckIndex = True
        JS_ActionBar1.MsgClear()
        dgvIndex.ErrorReset()
        If dgvIndex.RowCount <= 0 Then
            With Libs.JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = Libs.JS_Common.JS_Msg
            IsCheckIndex = False
        End If
        ''---------------
        If List.IndexData.HasErrors Then IsCheckIndex = False
        ''--------------------------------------------
    End Function
#End Region

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim i As Integer
        ''---------------- Fix Me.Workspace ----------------------
        For i = tabList.TabPages.Count - 1 To 0 Step -1 : tabList.SelectedTabPageIndex = i
            For j = tabCommon.TabPages.Count - 1 To 0 Step -1 : tabCommon.SelectedTabPageIndex = j
            Next
            For j = tabDetail.TabPages.Count - 1 To 0 Step -1 : tabDetail.SelectedTabPageIndex = j
            Next
        Next
        ''--------------------------------------------------------
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' MenuID must be set on List before the grids, combos and find bar are built, because
        ' ComboLoad and later saves use the same menu id.
        List.MenuID = MenuAllow.MenuID
        ''---------------
        GridList()
        GridIndex4()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ''------------------
        txtMRowID.Width = 0
        txtGMRowID.Width = 0
        txtObjectID.Width = 0
    End Sub

    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        ' During add or edit, a change of the row id comes from the edit itself, and reloading
        ' saved detail would discard the user's unsaved detail.
        If iStatus > 1 Then Exit Sub
        ''-----------------
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        ''----------------------------------------------
        DetailLoad(False)
    End Sub

    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list grid's filter is active only in view or empty mode; while editing, it
                ' is kept off so the edited row cannot be filtered out of the binding.
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub '' Dang Edit
                ''---------------------------
                DetailLoad(False)
        End Select
    End Sub

#Region "List"
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Any new data source resets the mode: 1 when rows exist, 0 when the search returned
        ' nothing.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
#End Region

#Region "Detail"
    Private Sub dgvIndex_ButtonEditClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvIndex.ButtonEditClick
        Dim R As DataRow
        ' The row behind the focused cell; Nothing when focus is on a non-data row such as the
        ' auto-filter row.
        R = dgvIndex.GetDataRow(dgvIndex.FocusedRowHandle)
        ''-----------------------
        If R Is Nothing Then Exit Sub


        ''----------------------------------------------------
        If Not R("ValueRule").Equals("L") Then Exit Sub
        If (dgvIndex.FocusedColumn.Name.Equals("ValueID")) Then
            Dim _frmIndex4Val As New HK_frmIndex4Val
            With _frmIndex4Val
                .IsGet = True
                ''------------------------
                .MenuAllow = MenuAllow.Clone
                ' The picker gets its own clone of the menu permissions, renamed to "HKI4X", so
                ' the form's own MenuAllow is left unchanged.
                .MenuAllow.MenuID = "HKI4X"
                .Index4ID = R("Index4ID")
                .Index4Name = R("Index4Name1")
                ''------------------------
                If .ShowDialog(Me) = DialogResult.OK Then
                    Dim _Row As DataRow = .SelectedRow
                    With R
                        .Item("ValueID") = _Row.Item("ValueID")
                        .Item("ValueName1") = _Row.Item("ValueName1")
                        ''-----------------------------
                        .Item("ValueR4") = _Row.Item("ValueX")
                    End With
                    ' EndEdit commits the three assignments together, and SetFocusedValue puts the
                    ' new ValueID into the open cell editor so it does not overwrite the row with
                    ' the old value.
                    R.EndEdit()
                    dgvIndex.SetFocusedValue(R("ValueID"))


                End If
                .Dispose()
            End With
        End If
    End Sub

    Private Sub dgvIndex_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgvIndex.ShowingEditor
        Select Case dgvIndex.FocusedColumn.Name
            Case "ValueR4"
                Dim R As DataRow
                R = dgvIndex.GetDataRow(dgvIndex.FocusedRowHandle)
                If R Is Nothing Then Exit Sub
                ' Cancels the editor for ValueR4 on "L" rows, keeping their result tied to the
                ' list picked through ValueID.
                e.Cancel = R("ValueRule").Equals("L")
        End Select
    End Sub
#End Region

#Region "Menu"
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        ''-----------------------------------------
        List.ListAdd()
        ' iStatus is set to 2 before the class text is assigned, so List_TextChanged clears any
        ' detail rows; DetailLoad(False) then reloads saved detail for the new row.
        iStatus = 2
        tabList.SelectedTabPage = pageDoc
        ''-------------------------------------
        cmbClassID.Text = "CL2"
        DetailLoad(False)
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A Tag of "Deny" on the sender makes the handler stop; the handler never sets it, and
        ' ClickDelBef runs SetActionBar first.
        If sender.Tag.Equals("Deny") Then Exit Sub
        ''-----------------------------------
        If List.ListDel Then
            ' Removes the deleted row from the binding at the position it had before the action,
            ' and AcceptChanges stops the removal from being kept as a pending change.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            ''----------------
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' Keeps the same index when a row now occupies it, otherwise moves to the last row;
            ' for example, deleting position 2 of 3 rows leaves 2 rows and moves to position 1.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            '' xóa tới đầu hoặc cuối list thì load lại detail
            If iStatus = 0 Then DetailLoad(False)
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        ' A "Deny" tag on the sender leaves the handler before the mode changes.
        If sender.Tag.Equals("Deny") Then Exit Sub
        ''-------------------------------------
        tabList.SelectedTabPage = pageDoc
        ''---------------
        List.ListEdit()
        DetailLoad(False)
        ' iStatus becomes 3 last, after the detail has been loaded from saved data.
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim _MRowID As String = ""
        ' With one or no checked rows, or on the document page, only the current record is
        ' printed; otherwise an empty id is passed along with the grid to AP.Func.ListPrt.
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
            _MRowID = txtMRowID.Text
        End If
        ' ListPrt returns the session id under which ListPrint finds the records to print.
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, _MRowID)
        List.MenuID = MenuAllow.MenuID
        ''-------------------------------
        List.ListPrint()
    End Sub
    ''' <summary>
    ''' Runs before delete, edit and save: it switches to the document page and hands the action bar
    ''' the current mode, menu, record id, branch and current date before ActionBarGet.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        ''--------------------------------
        With JS_ActionBar1
            .iRange = 2
            .IsAllow = True
            ''---------------
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = Libs.JS_Common.JS_CurrentDate
            ''--------------------
            .ActionBarGet()
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef

        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Full check (step 0): header, list row errors and detail grid must all pass before
        ' anything is written.
        If Not BefSave(0) Then Exit Sub '' Check title before save
        ''--------------------------
        With List
            ' A new session id for each save attempt; the detail is saved first under it, and a
            ' detail failure stops before the header is written.
            .SessionID = Libs.JS_Funs.JS_NewID()                '' New ID
            If Not .IndexSave Then Exit Sub '' Dữ liệu Detail sai
            ''----------------------
            If .ListSave Then
                iStatus = 1 '' Luu thanh cong
                ' After a successful save the mode returns to viewing and the saved detail
                ' replaces the temporary detail.
                DetailLoad(False)
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2 '' them
                ' A count under 2 means the added row was the only row, so the list becomes empty
                ' (iStatus 0) after removing it.
                If List.ListCount < 2 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
                ' The added row sits at the action bar's current position; AcceptChanges drops it
                ' without leaving a pending deletion.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3 '' sưa
                iStatus = 1
                ' RejectChanges restores the edited values of the list data, and ListEdit is
                ' called again after it.
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select
        ''-----------------------
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad(False)
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        Libs.JS_Common.JS_ErrorPro.Clear()
        flpTools.HidePopup()

        ''-------------------------
        dgcList.Enabled = CanClose
        ''-----------------------------------------------------------
        With dgvIndex
            ' Detail cells are editable only in add or edit mode; the filter and sort are cleared
            ' on every mode change.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            ' CanClose also decides whether the list grid and the find bar are usable.
            .OptionsCustomization.AllowSort = CanClose
            ''------------------------------------
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        ''-----------------------------------------------------------------------
        JS_FindBar1.Enabled = CanClose
        ''------------
        Select Case iStatus
            Case 1
            Case 2
                ' Focus goes to the first field that can change in each mode: branch when adding,
                ' Periodic when editing.
                cmbBranchID.Focus()
            Case 3
                cmbPeriodic.Focus()
        End Select
    End Sub
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Task and status panels are opened only while viewing a saved record, never in the middle
        ' of an add or edit.
        If iStatus <> 1 Then Exit Sub
        ''-----------------------------
        Select Case e.Button.Properties.Tag
            Case "Task"
                ''---------------
                Dim _ptask As New AP.AP_clsTasks
                With _ptask
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = ""
                    .IsTask = False
                    .IsRef = False
                End With

                AP.Func.AP_ShowTaskPanel(_ptask)
            Case "Status"
                Dim _pEntry As New Libs.JS_ParaFR
                With _pEntry
                    .MenuID = MenuAllow.MenuID
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    ' IsChecked False is used for the status panel, passing the current branch and
                    ' record id.
                    .IsChecked = False '' tự động
                End With
                AP.Func.AP_ShowEntryPanel(_pEntry, tabList)
        End Select
    End Sub
#End Region

#Region "Menu 2"
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case CType(e.Button, DevExpress.XtraEditors.Controls.EditorButton).Tag
            Case "Tool"
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True
                If flpTools.IsPopupOpen Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()
                    ' The goal button in the popup can be used only while adding or editing.
                    btnGoal.Enabled = iStatus > 1
                End If
        End Select
    End Sub

    Private Sub btnIndex_Click(sender As Object, e As EventArgs) Handles btnGoal.Click
        ' Needs a valid header (step 1) and a chosen object before building the temporary detail.
        If Not BefSave(1) Then Exit Sub  '' Check title before save
        ''-------------------------------
        If Libs.JS_Funs.JS_ErrorValidate(txtObjID, "") Then Exit Sub
        ' Outer clicks cannot close the popup while the detail is built; the option is restored
        ' afterwards.
        flpTools.Options.CloseOnOuterClick = False
        DetailLoad(True)
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtObjID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtObjID.ButtonClick
        ' Requires a valid header first because the picker is filtered by the branch, periodic,
        ' period and class chosen on this form.
        If Not BefSave(1) Then Exit Sub  '' Check title before save
        ''-------------------------------
        Dim _frm As New HK_frmResultGet
        With _frm
            .MenuAllow = MenuAllow.Clone
            .BranchID = cmbBranchID.Text
            .Periodic = cmbPeriodic.Text
            .PeriodID = cmbPeriodID.Text
            .ClassID = cmbClassID.Text
            ''------------
            If .ShowDialog() = DialogResult.OK Then
                Dim R As DataRow
                R = .ListPosition()
                If R Is Nothing Then Exit Sub
                ''-------------------------
                txtGMRowID.Text = R.Item("GMRowID")
                txtObjectID.Text = R.Item("ObjectID")
                txtObjID.Text = R.Item("ObjID")
                txtObjName.Text = R.Item("ObjName")
                ''----
                DetailLoad(True)
            End If

        End With
    End Sub
    ''' <summary>
    ''' Any header combo change while adding or editing clears the detail rows, since they belong to
    ''' the previous choice; they are rebuilt through the goal button or the object picker.
    ''' </summary>
    Private Sub List_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        If iStatus <= 1 Then Exit Sub '' Dang view
        ''--------------------------------------
        List.IndexData.Rows.Clear()
    End Sub
#End Region
End Class
