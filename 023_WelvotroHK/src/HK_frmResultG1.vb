' Maintains result records limited to class CL1, showing a filterable list grid and, for the
' current record, a header editor plus an editable detail (index) grid. The find bar's FindClick
' handler passes its Where clause to DataFind, which loads List and binds its ListBind to the list
' grid and the action bar; the header controls are bound to that same ListBind. iStatus drives the
' workflow: 0 or 1 from the row count, 2 while adding and 3 while editing, and it gates detail
' reloads, header-change clearing, read-only state and the tool and panel buttons. Saving runs
' BefSave, then IndexSave, then ListSave.
Imports DevExpress.XtraEditors.Controls
Imports Welvotro.Libs

Public Class HK_frmResultG1
    ''' <summary>
    ''' Single data holder shared by every binding, both grids, the action bar and the find path, so
    ''' the current ListBind position defines the record that all handlers work on.
    ''' </summary>
    Private Property List As New HK_clsResult
#Region "Function"
    ''' <summary>
    ''' Restores the saved column layout under the ID "HKR" and turns on checkbox multi-select,
    ''' whose selected rows ClickPrint passes on through dgvList.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim _Layout As New Libs.JS_GridLayout
        With _Layout
            .GridID = "HKR"
            .GridView = dgvList
            .Layout()
        End With
        _Layout = Nothing
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' Default filter is PeriodID Like the current period, and Except adds a class condition that
    ''' matches the CL1-only class combo.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim objFind As New Libs.JS_Find
        With objFind
            .DataField = "PeriodID"
            .DataFunc = "Like"
            .DataValue = Libs.JS_Common.JS_PeriodID
        End With
        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(objFind)
            .Except = "(H.ClassID='CL1')"
            .IsLockNoneFind = False
            ' Uses the same "HKR" ID as the list grid layout.
            .FindLoad("HKR")
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' Fills the four header combos, each with its own loader and filter; branches and classes are
    ''' limited to unlocked entries.
    ''' </summary>
    Private Sub ComboLoad()
        Dim objBranch As New CL.AD_cmbBranchList
        With objBranch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 2
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        objBranch = Nothing

        Dim objPeriodic As New CL.AP_cmbSystemList
        With objPeriodic
            .Combo = cmbPeriodic
            .FilterID = "Periodic"
            .DataLoad()
        End With
        objPeriodic = Nothing

        Dim objPeriodID As New CL.AD_cmbPeriodList
        With objPeriodID
            .Combo = cmbPeriodID
            .iRange = 0
            .iPeriodic = 0
            .DataLoad()
        End With
        objPeriodID = Nothing

        Dim objClass As New HK.HKcmbClass
        With objClass
            .Combo = cmbClassID
            .Where = " WHERE ((IsLocked=0) AND (ClassID='CL1'))"
            .DataLoad()
        End With
        objClass = Nothing

        ' Handlers are attached only after every DataLoad, so filling the combos does not raise
        ' List_TextChanged.
        AddHandler cmbBranchID.TextChanged, AddressOf List_TextChanged
        AddHandler cmbClassID.TextChanged, AddressOf List_TextChanged
        AddHandler cmbPeriodic.TextChanged, AddressOf List_TextChanged
        AddHandler cmbPeriodID.TextChanged, AddressOf List_TextChanged
    End Sub
    ''' <summary>
    ''' Every binding targets List.ListBind, so moving its position refreshes all fields together,
    ''' and a change to txtMRowID is what triggers the detail reload.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbPeriodic.DataBindings.Add(New Binding("Text", List.ListBind, "Periodic", True))
        cmbPeriodID.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID", True))
        cmbClassID.DataBindings.Add(New Binding("Text", List.ListBind, "ClassID", True))
        txtObjID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjID", True))
        txtObjName.DataBindings.Add(New Binding("Text", List.ListBind, "ObjName", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))

        ' These fields are bound like the rest but are hidden by zero width in Me_Load and are set
        ' only through txtObjID_ButtonClick.
        txtObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        txtGMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "GMRowID", True))
    End Sub
    ''' <summary>
    ''' Reassigns both data sources after each load, so the list grid and the action bar always
    ''' share the same binding source.
    ''' </summary>
    Private Sub DataFind(where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Does nothing until IsShowed is true; isTmp chooses Index_Get, used after picking an object
    ''' or pressing the goal button, over IndexLoad, used for the stored record. The grid is then
    ''' rebound to the resulting IndexData.
    ''' </summary>
    Private Sub DetailLoad(isTmp As Boolean)
        If Not IsShowed Then Exit Sub
        If isTmp Then
            List.Index_Get()
        Else
            List.IndexLoad()
        End If
        dgcIndex.DataSource = List.IndexData
    End Sub
    ''' <summary>
    ''' Step 1 runs only the header checks and is used before building the detail; step 0 (save)
    ''' also needs List.ListErrors to be false and IsCheckIndex to pass. ListWrite and iSave are set
    ''' before any check, so they run even when validation fails.
    ''' </summary>
    Private Function BefSave(_Step As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Or, not OrElse, evaluates all four calls, so every empty combo gets its own error mark
        ' at once instead of only the first one.
        If JS_Funs.JS_ErrorValidate(cmbBranchID) _
            Or JS_Funs.JS_ErrorValidate(cmbPeriodic) _
            Or JS_Funs.JS_ErrorValidate(cmbPeriodID) _
            Or JS_Funs.JS_ErrorValidate(cmbClassID) Then
            Return False
        End If

        ' Checks that the period ID fits the chosen periodicity: under M it must be 7 characters
        ' with neither H nor Q, so a 7-character ID containing Q fails; Q and H need that letter;
        ' under Y any 7-character ID fails while, for example, a 4-character one passes.
        Select Case cmbPeriodic.Text
            Case "M"
                If Not (cmbPeriodID.Text.Length = 7 AndAlso Not cmbPeriodID.Text.Contains("H")) OrElse cmbPeriodID.Text.Contains("Q") Then
                    JS_Common.JS_ErrorPro.SetError(cmbPeriodID, "Anh/Chị chọn Kỳ đánh giá không đúng.")
                    Return False
                End If
            Case "Q"
                If Not cmbPeriodID.Text.Contains("Q") Then
                    JS_Common.JS_ErrorPro.SetError(cmbPeriodID, "Anh/Chị chọn Kỳ đánh giá không đúng.")
                    Return False
                End If
            Case "H"
                If Not cmbPeriodID.Text.Contains("H") Then
                    JS_Common.JS_ErrorPro.SetError(cmbPeriodID, "Anh/Chị chọn Kỳ đánh giá không đúng.")
                    Return False
                End If
            Case "Y"
                If cmbPeriodID.Text.Length = 7 Then
                    JS_Common.JS_ErrorPro.SetError(cmbPeriodID, "Anh/Chị chọn Kỳ đánh giá không đúng.")
                    Return False
                End If
        End Select
        ' The header checks above are all that step 1 requires.
        If _Step = 1 Then Return True
        txtMemo2.Focus()
        If List.ListErrors Then Return False
        If Not IsCheckIndex() Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Detail rows are fixed (no adding or deleting) and are edited in place with cell selection;
    ''' sorting starts off and is later set from CanClose in StatusChanged.
    ''' </summary>
    Private Sub GridIndex4()
        dgcIndex.Dock = DockStyle.Fill
        Dim _Layout As New Libs.JS_GridLayout
        With _Layout
            .GridID = "HKRX4"
            .GridView = dgvIndex
            .Layout()
        End With
        _Layout = Nothing
        With dgvIndex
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
    ''' An empty detail grid sets a message on the action bar and fails; otherwise the result
    ''' depends only on IndexData.HasErrors, after the previous messages and grid errors have been
    ''' cleared.
    ''' </summary>
    Private Function IsCheckIndex() As Boolean
        Dim iRes As Boolean = True

        JS_ActionBar1.MsgClear()
        dgvIndex.ErrorReset()

        If Not dgvIndex.RowCount > 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If

        If List.IndexData.HasErrors Then iRes = False

        Return iRes
    End Function

#End Region
#Region "Event Handle"
    ''' <summary>
    ''' Steps through every tab page from last to first, so each tab control ends up on its first
    ''' page; the inner loops repeat for each page of tabList.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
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
    ''' <summary>
    ''' List.MenuID is set before any loader runs, and the grids are set up before the combos, the
    ''' find bar and the bindings.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID
        GridList()
        GridIndex4()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ' Zero width hides these key fields while keeping them bound.
        txtMRowID.Width = 0
        txtGMRowID.Width = 0
        txtObjectID.Width = 0
    End Sub
    ''' <summary>
    ''' A changed MRowID means the current record changed; the detail is reloaded only in browse
    ''' state and only while the document page is visible, and switching to that page loads it
    ''' otherwise.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        DetailLoad(False)
    End Sub
    ''' <summary>
    ''' The list filter is active only on the list page in browse state; opening the document page
    ''' in browse state also loads the detail.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad(False)
        End Select
    End Sub
    ''' <summary>
    ''' Every rebind resets the state to 1 when rows exist and to 0 when none do.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = If(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    ''' <summary>
    ''' Only for rows whose ValueRule is "L" and only on the ValueID column: a value picker opens
    ''' for the row's Index4ID, and on OK it copies the ID and name and writes the picked ValueX
    ''' into ValueR4.
    ''' </summary>
    Private Sub dgvIndex_ButtonEditClick(sender As Object, e As ButtonPressedEventArgs) Handles dgvIndex.ButtonEditClick
        Dim row As DataRow = dgvIndex.GetDataRow(dgvIndex.FocusedRowHandle)
        If row Is Nothing Then Exit Sub
        If Not row("ValueRule").Equals("L") Then Exit Sub

        If dgvIndex.FocusedColumn.Name.Equals("ValueID") Then
            Dim indexForm As New HK_frmIndex4Val
            With indexForm
                .IsGet = True
                .MenuAllow = MenuAllow.Clone
                .MenuAllow.MenuID = "HKI4X"
                .Index4ID = row("Index4ID")
                .Index4Name = row("Index4Name1")
                If .ShowDialog(Me) = DialogResult.OK Then
                    Dim selRow As DataRow = .SelectedRow
                    With row
                        .Item("ValueID") = selRow("ValueID")
                        .Item("ValueName1") = selRow("ValueName1")
                        .Item("ValueR4") = selRow("ValueX")
                    End With
                    ' EndEdit commits the three assignments to the row, and SetFocusedValue shows
                    ' the new ValueID in the open editor.
                    row.EndEdit()
                    dgvIndex.SetFocusedValue(row("ValueID"))
                End If
                .Dispose()
            End With
        End If
    End Sub
    ''' <summary>
    ''' For "L" rows ValueR4 comes only from the picker, so typing into that cell is cancelled.
    ''' </summary>
    Private Sub dgvIndex_ShowingEditor(sender As Object, e As ComponentModel.CancelEventArgs) Handles dgvIndex.ShowingEditor
        Select Case dgvIndex.FocusedColumn.Name
            Case "ValueR4"
                Dim row As DataRow = dgvIndex.GetDataRow(dgvIndex.FocusedRowHandle)
                If row Is Nothing Then Exit Sub
                e.Cancel = row("ValueRule").Equals("L")
        End Select
    End Sub
    ''' <summary>
    ''' Runs before delete, edit and save: it switches to the document page and gives the action bar
    ''' the current record's key, branch, status and today's date for ActionBarGet.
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
            .Info.DocumentDate = Libs.JS_Common.JS_CurrentDate
            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' Sets state 2 before forcing class CL1 and loading an empty detail; because iStatus is then
    ''' 2, the ClassID change goes to List_TextChanged and not to a reload.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc
        cmbClassID.Text = "CL1"
        DetailLoad(False)
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' A "Deny" tag aborts. After a successful delete the row is removed at PositionOld and
    ''' AcceptChanges stops it counting as a pending change. Example: with 3 rows, deleting position
    ''' 2 leaves 2 rows, 2 is not below 2, so MoveLast selects position 1.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = If(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            ' With no rows left, no record change raises txtMRowID_TextChanged, so the detail is
            ' reloaded here.
            If iStatus = 0 Then DetailLoad(False)
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' A "Deny" tag aborts. The detail is loaded before iStatus becomes 3, while the earlier
        ' state still applies.
        If sender.Tag.Equals("Deny") Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        List.ListEdit()
        DetailLoad(False)
        iStatus = 3
    End Sub
    ''' <summary>
    ''' With at most one selected row, or on the document page, only the current MRowID is passed;
    ''' otherwise strMRowID stays empty and only the grid is handed over for the multi-row
    ''' selection.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim strMRowID As String = ""
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
            strMRowID = txtMRowID.Text
        End If
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, strMRowID)
        List.MenuID = MenuAllow.MenuID
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' Each save gets a new SessionID. The detail is saved first, and a failure there stops the
    ''' header from being saved; a successful ListSave returns to browse state and reloads the
    ''' stored detail.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub
        With List
            .SessionID = Libs.JS_Funs.JS_NewID
            If Not .IndexSave() Then Exit Sub
            If .ListSave Then
                iStatus = 1
                DetailLoad(False)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Undoing an add removes the new row and recomputes the state from the count; undoing an edit
    ''' rejects the pending DataTable changes and calls ListEdit again.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount > 0 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select

        ' If the position is unchanged no binding change reaches txtMRowID, so the detail is
        ' reloaded directly; otherwise restoring PositionOld lets the bound MRowID change trigger
        ' that reload.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad(False)
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub
    ''' <summary>
    ''' Resets errors and the tool popup; the list grid, find bar and detail sorting are enabled
    ''' according to CanClose, and any detail filter or sort is cleared.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()
        flpTools.HidePopup()
        dgcList.Enabled = CanClose

        With dgvIndex
            ' The detail grid is editable only in states 2 and 3.
            .OptionsBehavior.ReadOnly = If(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        JS_FindBar1.Enabled = CanClose

        Select Case iStatus
            Case 1

            ' Focus moves to the first header field to fill in: branch when adding, periodicity
            ' when editing.
            Case 2
                cmbBranchID.Focus()
            Case 3
                cmbPeriodic.Focus()
        End Select
    End Sub
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' The task and status panels open only in browse state, for the current MRowID.
        If iStatus = 1 Then
            Select Case e.Button.Properties.Tag
                Case "Task"
                    Dim ClassTask As New AP.AP_clsTasks
                    With ClassTask
                        .MenuID = MenuAllow.MenuID
                        .MRowID = txtMRowID.Text
                        .EntryID = ""
                        .IsTask = False
                        .IsRef = False
                    End With
                    AP.Func.AP_ShowTaskPanel(ClassTask)
                Case "Status"
                    Dim ClassFrAll As New Libs.JS_ParaFR
                    With ClassFrAll
                        .MenuID = MenuAllow.MenuID
                        .BranchID = cmbBranchID.Text
                        .MRowID = txtMRowID.Text
                        .IsChecked = False
                    End With
                    AP.Func.AP_ShowEntryPanel(ClassFrAll, tabList)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Toggles the tool popup; the goal button inside it is enabled only while adding or editing.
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
                    btnGoal.Enabled = iStatus > 1
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Needs valid header combos and an object ID; outer-click closing is switched off while the
    ''' detail is built so the popup stays open, then switched back on.
    ''' </summary>
    Private Sub btnIndex_Click(sender As Object, e As EventArgs) Handles btnGoal.Click
        If Not BefSave(1) Then Exit Sub
        If JS_Funs.JS_ErrorValidate(txtObjID) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        DetailLoad(True)
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub txtObjID_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtObjID.ButtonClick
        ' The header is validated first because the picker is filtered by the chosen branch,
        ' periodicity, period and class.
        If Not BefSave(1) Then Exit Sub
        Dim indexForm As New HK_frmResultGet()
        With indexForm
            .MenuAllow = MenuAllow.Clone
            .BranchID = cmbBranchID.Text
            .Periodic = cmbPeriodic.Text
            .PeriodID = cmbPeriodID.Text
            .ClassID = cmbClassID.Text

            If .ShowDialog = DialogResult.OK Then
                Dim row As DataRow = .ListPosition
                If row Is Nothing Then Exit Sub
                ' Fills the hidden key fields and the visible object fields from the picked row,
                ' then builds the detail from them with Index_Get.
                txtGMRowID.Text = row("GMRowID")
                txtObjectID.Text = row("ObjectID")
                txtObjID.Text = row("ObjID")
                txtObjName.Text = row("ObjName")
                DetailLoad(True)
            End If
        End With
    End Sub

    ''' <summary>
    ''' While adding or editing, any change to a header combo empties the detail rows, because they
    ''' were built for the previous header values.
    ''' </summary>
    Private Sub List_TextChanged(sender As Object, e As EventArgs)
        If iStatus <= 1 Then Exit Sub
        List.IndexData.Rows.Clear()
    End Sub
#End Region
End Class
