' Keeps a list of allocation documents on a DevExpress form: a find bar builds a WHERE clause,
' FA_clsPreCostAllo loads the rows into List.ListBind, and the bound controls show whichever row
' is current. Moving to another row changes txtMRowID, which reloads that row's detail lines into
' the lower grid. iStatus holds the mode: 0 for an empty list, 1 for browsing, 2 for adding and 3
' for editing. The action bar events switch the mode, and StatusChanged locks or unlocks controls
' to match. Saving runs BefSave, then the entry data through GA_clsEntryDev, then the detail and
' list saves, all under one session ID.
Option Compare Text

Imports Welvotro.Libs
Imports System.Windows.Forms
Imports System.ComponentModel
Imports Welvotro.AP
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraTab
Imports Welvotro.EV.Func
Imports Welvotro.SVR.Func
Imports Welvotro.AD
Imports Welvotro.CL

Public Class FA_frmPreCostAllo
    Inherits JS_Form
    ''' <summary>
    ''' Shared by every handler: holds the list and detail tables, the binding source, the
    ''' transaction settings (Trans) and the session ID used for saving and printing.
    ''' </summary>
    Private Property List As New FA_clsPreCostAllo
    ''' <summary>
    ''' Saves the entry data first during ClickSave; its SessionID is then handed to List so the
    ''' detail and list saves use the same session.
    ''' </summary>
    Private Property Dev As New GA_clsEntryDev

    Private Sub GridList()
#Region "Grid Layout"
        ' The layout is keyed by the menu ID; GridDetail appends "D" so the two grids keep
        ' separate layouts.
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
#End Region
#Region "Grid Option"
        ' Checkbox row selection lets the user tick several documents, and ClickPrint passes those
        ' ticked rows to ListPrt.
        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
        dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
#End Region
    End Sub

    Private Sub FindBarLoad()
        Dim _Find As New JS_Find

        With _Find
            .DataField = "PeriodID"
            .DataFunc = "Like"
            .DataValue = JS_PeriodID
        End With

        With JS_FindBar1
            .FindDefaultAdd(_Find)
            ' Except is a fixed filter added to every search. For a non-admin user, rows whose
            ' iSPC is above 1 are hidden unless that user is the creator. Replace doubles each
            ' single quote, so a login such as ab'c becomes 'ab''c' inside the literal.
            .Except = " (G.TransID='FE')"
            If JS_IsAdmin = False Then
                .Except += " AND (NOT ((A.iSPC>1) AND (G.CreatorID<>'" + Replace(JS_LoginID, "'", "''") + "')))"
            End If
            ' Find runs the default search for the current period at once; it raises FindClick,
            ' which loads the list through DataFind.
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    ''' <summary>
    ''' Runs on every activation. When MenuAllow.EntryID holds a document number, the default filter
    ''' is replaced by DocumentID = that number and the search reruns. EntryID is then cleared so
    ''' the next activation does nothing. While adding or editing, the method exits before clearing,
    ''' so the request waits until the form is back in browse mode.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub

        Dim _Find As New JS_Find

        With _Find
            .DataField = "DocumentID"
            .DataFunc = "="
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


    Private Sub ComboLoad()

        ' IsAllow and iMRP are passed through to the branch loader unchanged; only unlocked
        ' branches are listed.
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL_cmbObjectList
            .Combo = cmbObjectID
            ' Only unlocked rows flagged as departments are offered as objects.
            .Where = " WHERE (IsLocked=0) AND (IsDepartment=1)"
            .DataLoad()
        End With

        ' The three system-code combos share one loader, and FilterID selects which code group
        ' fills each combo.
        With New CL.AP_cmbSystemList
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With

        '.iApp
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
    ''' Every control is bound to List.ListBind, so moving its position (from the list grid or the
    ''' action bar) refreshes all of them together. The change in txtMRowID then drives the detail
    ''' reload.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))

        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))

        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))

        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
    End Sub

    ''' <summary>
    ''' Assigning the grid's DataSource raises dgvList_DataSourceChanged, which sets iStatus to 1 or
    ''' 0 from the row count. The action bar shares the same binding source, so its navigation stays
    ''' in step with the grid.
    ''' </summary>
    Private Sub DataFind(_Where As String)

        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind

    End Sub

    ''' <summary>
    ''' Called before delete, edit and save, and after add. It hands the action bar the current
    ''' mode, transaction, row, branch and date so the bar can decide what is allowed. It also
    ''' switches to the document tab so the user sees the record being acted on.
    ''' </summary>
    Private Sub SetActionBar()
        'Set tab
        tabList.SelectedTabPage = pageDoc

        'Set menu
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
    ''' The next number depends on the transaction, date, data type, branch and object; the bank
    ''' account is passed empty. ListWrite runs after the number is placed in txtDocumentID.
    ''' </summary>
    Private Sub SetAutoID()
        With New AD_clsTransAuto
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            .iData = cmbiData.Text
            .BranchID = cmbBranchID.Text
            .ObjectID = cmbObjectID.Text
            .BankAcnoID = ""
            .GetNextID()
            txtDocumentID.Text = .NextID
        End With
        List.ListWrite()
    End Sub

    ''' <summary>
    ''' Step 1 checks only the date, branch and data type, which is enough for btnAutoID to request
    ''' a number. Any other step runs the full save check. Or (not OrElse) evaluates all three
    ''' validations, so every empty field gets its error icon at once.
    ''' </summary>
    Private Function BefSave(_Step As Byte) As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        If JS_ErrorValidate(cldDocumentDate, "") Or
           JS_ErrorValidate(cmbBranchID, "") Or
           JS_ErrorValidate(cmbiData, "") Then
            Return False
        End If

        If _Step = 1 Then Return True

        ' Moving focus ends any open cell or text editor, and EndCurrentEdit then pushes pending
        ' edits into ListData and DetailData before they are checked.
        txtMemo2.Focus()

        BindingContext(List.ListData).EndCurrentEdit()
        BindingContext(List.DetailData).EndCurrentEdit()

        If JS_ErrorValidate(txtMemo1, "") Then Return False

        'Check detail
        If dgvDetail.RowCount <= 0 Then
            ' An empty detail grid is reported on the action bar rather than next to a control.
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With

            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If

        ' Detail cells are checked before auto-numbering, so no number is drawn for a record that
        ' fails. Numbering only happens when adding with an auto-numbered transaction; an edit
        ' keeps its number.
        dgvDetail.ErrorReset()
        If IsCheckDetail() = False Then Return False

        'Check transauto
        If List.Trans.IsAuto AndAlso iStatus = 2 Then SetAutoID()

        'Check Error
        If JS_ErrorValidate(txtDocumentID, "") Then Return False

        'Check Exists
        If List.ListExists() Then
            ' ListExists runs after auto-numbering, so a generated number is checked for
            ' duplicates in the same way as a typed one.
            JS_Common.JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
            Return False
        End If

        Return True
    End Function

    Private Sub GridDetail()
        ' The detail grid is edited in place with cell selection, and sorting stays off until
        ' StatusChanged enables it.
        dgcDetail.Dock = DockStyle.Fill

#Region "Grid Layout"
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvDetail
            .GridLayout()
        End With
#End Region
#Region "Option"
        With dgvDetail
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default

            'Enabled MultiSelect
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

            .OptionsCustomization.AllowSort = False
        End With
#End Region
#Region "Combo"
        Dim _ComboX As JS_ComboX

        ''.Account
        _ComboX = TryCast(dgvDetail.Columns("AlloAcctID").ColumnEdit, JS_ComboX)
        With New CL_cmbAccountList
            .ComboX = _ComboX
            ' Allocation accounts are limited to unlocked leaf accounts whose iAccount is 7 or 9.
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount IN (7,9)))"
            .DataLoad()
        End With


        ''.Project
        _ComboX = TryCast(dgvDetail.Columns("ProjID").ColumnEdit, JS_ComboX)
        With New CL_cmbProjectList
            .ComboX = _ComboX
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ''.Job
        _ComboX = TryCast(dgvDetail.Columns("JobID").ColumnEdit, JS_ComboX)
        With New CL_cmbJobList
            .ComboX = _ComboX
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ''.Cost
        _ComboX = TryCast(dgvDetail.Columns("CostID").ColumnEdit, JS_ComboX)
        With New CL_cmbCostList
            .ComboX = _ComboX
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
#End Region
    End Sub

    Private Sub DetailLoad()
        ' IsShowed stays False during Load, so binding events fired while the form is built do not
        ' query details. False loads the detail lines stored for the current row.
        If IsShowed = False Then Exit Sub

        List.DetailLoad(False)
        dgcDetail.DataSource = List.DetailData
    End Sub

    ''' <summary>
    ''' Clears the old errors on each row, then flags a missing account, and a missing project, job
    ''' or cost when the row's IsProj, IsJob or IsCost flag is above 0. Those flags are copied from
    ''' the account in CellValueChanged. For example, with IsProj = 1 and ProjID null, JS_IsNull
    ''' returns "" and ProjID gets the error. Any flagged column that was hidden is made visible.
    ''' Returns False if any row has errors.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim _Check As Boolean = True

        ' AcceptChanges sets every detail row to Unchanged before the checks run.
        List.DetailData.AcceptChanges()

        With List.DetailData
            For i = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()

                'Account
                If .Rows(i)("AlloAcctID").Equals("") Then
                    .Rows(i).SetColumnError("AlloAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("AlloAcctID").Visible = True
                End If

                'Project
                If CBool(.Rows(i)("IsProj") > 0 AndAlso
                         JS_IsNull(.Rows(i)("ProjID"), "").Equals("")) Then
                    .Rows(i).SetColumnError("ProjID", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("ProjID").Visible = True
                End If

                'Job
                If CBool(.Rows(i)("IsJob") > 0 AndAlso
                         JS_IsNull(.Rows(i)("JobID"), "").Equals("")) Then
                    .Rows(i).SetColumnError("JobID", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("JobID").Visible = True
                End If

                'Cost
                If CBool(.Rows(i)("IsCost") > 0 AndAlso
                         JS_IsNull(.Rows(i)("CostID"), "").Equals("")) Then
                    .Rows(i).SetColumnError("CostID", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("CostID").Visible = True
                End If

                If .Rows(i).HasErrors Then
                    ' The row-level text marks the row indicator as well as the individual cells.
                    .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next

            If .HasErrors Then _Check = False
        End With

        Return _Check
    End Function

#Region "Forms Events"
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activation is where a drill-down request left in MenuAllow.EntryID is picked up.
        Thrilldown()
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Steps through every tab page from last to first, so each page is displayed at least once
        ' and the form ends on the first page of each tab control. The flyout is opened and closed
        ' once for the same purpose.
        For i = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For j = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next j

            For x = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = x
            Next x
        Next i
        FlyoutPanel.ShowPopup()
        FlyoutPanel.HidePopup()
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Trans is read first because List.Trans (IsAuto) is used later by BefSave and
        ' StatusChanged. FindBarLoad runs a search, so the grids, combos and entry bar are set up
        ' before it.
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans

        EntryBarLoad()

        GridList()
        GridDetail()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ' Zero width hides the row key while keeping it bound, so its TextChanged still signals
        ' row changes.
        txtMRowID.Width = 0
    End Sub
#End Region

#Region "Main Events"
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' Skipped while adding or editing, so entered lines are not reloaded over. Also skipped
        ' while the list tab is shown; switching to the document tab loads the detail instead.
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub

        ' Renumbering is offered only in browse mode, and only when the branch combo's IsEdit
        ' column is true.
        btnAutoID.Enabled = iStatus = 1 AndAlso CBool(cmbBranchID.GetColumnValue("IsEdit"))
        DetailLoad()
    End Sub

    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list grid's auto-filter is active only while browsing; while adding or
                ' editing it is switched off.
                dgvList.ActiveFilterEnabled = iStatus <= 1

            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                ' Loads the detail on entering the document tab, because txtMRowID changes were
                ' ignored while the list tab was shown.
                DetailLoad()
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' 1 when the loaded list has rows, otherwise 0; this drives the mode for the browse
        ' controls.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub cmbObjectID_TextChanged(sender As Object, e As EventArgs) Handles cmbObjectID.TextChanged
        ' Shows the name column of the selected combo row next to the code.
        txtObjectName.Text = cmbObjectID.GetColumnValue("ObjectName1")
    End Sub

    Private Sub cmbiData_TextChanged(sender As Object, e As EventArgs) Handles cmbiData.TextChanged
        txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        ' In browse mode this opens the renumber dialog for the saved document. While adding it
        ' validates branch, date and data type with BefSave(1) and then draws the next number.
        If iStatus = 1 Then
            'ReID
            With New AP_frmReID
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .EntryID1 = txtDocumentID.Text
                .MaxLen = txtDocumentID.Properties.MaxLength

                If .ShowDialog() = DialogResult.OK Then txtDocumentID.Text = .EntryID2
            End With
        Else
            If BefSave(1) = False Then Exit Sub
            SetAutoID()
        End If
    End Sub

    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles JS_GroupControl1.CustomButtonClick
        ' Works only in browse mode. The "Task" button opens the task panel for the current
        ' document; any other button toggles the flyout and loads the entry bar for the current
        ' document.
        If iStatus <> 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task"
                AP_ShowTaskPanel(New AP_clsTasks With {
                                     .MenuID = MenuAllow.MenuID,
                                     .MRowID = txtMRowID.Text,
                                     .EntryID = txtDocumentID.Text})

            Case Else
                If FlyoutPanel.IsPopupOpen Then
                    FlyoutPanel.HidePopup()
                Else
                    FlyoutPanel.ShowPopup()

                    With EntryBar
                        .MenuID = MenuAllow.MenuID
                        .BranchID = cmbBranchID.Text
                        .MRowID = txtMRowID.Text
                        .DataLoad()
                    End With
                End If
        End Select
    End Sub
#End Region

#Region "ActionBar Event"
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The mode is set to adding before ListAdd creates the row. DetailLoad then loads that
        ' row's detail, since txtMRowID changes are ignored while iStatus is 2.
        iStatus = 2
        List.ListAdd()
        DetailLoad()
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A "Deny" tag means the action bar refused the delete.
        If sender.Tag.Equals("Deny") Then Exit Sub

        If List.ListDel() Then
            ' AcceptChanges keeps the removed row from staying as a pending delete. The position
            ' stays at the same index if it still exists, otherwise it moves to the last row. For
            ' example, with 3 rows and index 2 deleted, 2 < 2 fails and MoveLast selects index 1.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount() > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If

            ' With an empty list no position change fires, so the detail is cleared explicitly.
            If iStatus = 0 Then DetailLoad()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub

        ' Editing mode is set before ListEdit, and DetailLoad reloads the lines to be edited
        ' because txtMRowID changes are ignored while iStatus is 3.
        iStatus = 3
        List.ListEdit()
        DetailLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim MRowID As String = ""
        ' With at most one ticked row, or while the document tab is shown, only the current
        ' document is printed. Otherwise MRowID stays empty and ListPrt collects the ticked rows
        ' from the grid.
        If dgvList.GetSelectedRows.Count <= 1 OrElse
           tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
            MRowID = txtMRowID.Text
        End If

        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, MRowID)
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Each step stops the rest if it fails, leaving the form in add or edit mode so the user
        ' can correct the entry and save again. Entry data, detail and list all share one new
        ' session ID. On success the mode returns to browsing and the saved lines are reloaded.
        If BefSave(0) = False Then Exit Sub

        'SAVE EntryData
        With Dev
            .SessionID = JS_NewID()
            .TransID = MenuAllow.MenuID
            .MRowID = txtMRowID.Text
            .iSave = iStatus
            If .DataSave = False Then Exit Sub
        End With

        'Save List
        With List
            .SessionID = Dev.SessionID
            If .DetailSave = False Then Exit Sub

            If .ListSave() Then
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' When adding, the mode is worked out before the new row is removed. A count under 2 means
        ' the new row was the only row, so the mode drops to 0; for example, 1 saved row plus 1
        ' new row gives 2, so it stays 1. When editing, RejectChanges restores the original values
        ' before ListEdit.
        Select Case iStatus
            Case 2
                iStatus = IIf(List.ListCount() < 2, 0, 1)
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select

        ' If the position is already back at the old row, no row change fires, so the detail is
        ' reloaded explicitly.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Runs on every mode change. The list grid and find bar are enabled only when CanClose
        ' allows it, and the data-type combo stays locked unless SetupAP.IsDual is set.
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        FlyoutPanel.HidePopup()

        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        btnAutoID.Enabled = False
        If Not JS_Common.SetupAP.IsDual Then cmbiData.Enabled = False

        With dgvDetail
            ' The detail grid is editable only while adding or editing. Filters and sorting are
            ' cleared so rows show in their stored order.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose

            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 1
                btnAutoID.Enabled = CBool(cmbBranchID.GetColumnValue("IsEdit"))

            Case 2
                tabList.SelectedTabPage = pageDoc

                btnAutoID.Enabled = True
                ' An auto-numbered transaction locks the document number, and focus goes to the
                ' date instead.
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                If txtDocumentID.Enabled Then
                    txtDocumentID.Focus()
                Else
                    cldDocumentDate.Focus()
                End If

            Case 3
                tabList.SelectedTabPage = pageDoc

                txtDocumentID.Enabled = False
                cldDocumentDate.Focus()
        End Select
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                ' Copy is allowed only in browse mode. The copied document's lines are loaded,
                ' then every RowID is blanked so the new lines carry no key from the source.
                If iStatus <> 1 Then Exit Sub
                iStatus = 2
                List.ListCopy()

                DetailLoad()
                For i As Integer = 0 To List.DetailData.Rows.Count - 1
                    List.DetailData.Rows(i).Item("RowID") = ""
                    List.DetailData.Rows(i).EndEdit()
                Next
        End Select
    End Sub

#End Region

#Region "Detail Event"
    Private Sub dgvDetail_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        ' Only while adding or editing. When the account changes, its IsProj, IsJob and IsCost
        ' flags are copied from the combo's data row into the detail row; IsCheckDetail later uses
        ' them. An account not found in the combo leaves the flags unchanged.
        If iStatus <= 1 Then Exit Sub

        Dim _Row As DataRow = dgvDetail.GetDataRow(e.RowHandle)

        Select Case e.Column.Name
            Case "AlloAcctID"
                Dim _ComboX As JS_ComboX = TryCast(dgvDetail.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If _ComboX Is Nothing Then Exit Sub

                Dim _Value As String = dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim _Item As Object = _ComboX.GetDataSourceRowByKeyValue(_Value)
                If _Item Is Nothing Then Exit Sub

                With _Row
                    .Item("IsProj") = _Item.Item("IsProj")
                    .Item("IsJob") = _Item.Item("IsJob")
                    .Item("IsCost") = _Item.Item("IsCost")
                End With
        End Select
    End Sub

    Private Sub dgvDetail_RowCopied(sender As Object, e As EventArgs) Handles dgvDetail.RowCopied
        Dim _Row As DataRow = TryCast(sender, DataRow)
        ' A copied row gets an empty RowID, like the lines copied in MenuClick.
        _Row("RowID") = ""
    End Sub
#End Region

#Region "Entry Bar"
    ''' <summary>
    ''' Created in code rather than in the designer; EntryBarLoad places the entry bar inside the
    ''' flyout and attaches the flyout to tabList.
    ''' </summary>
    Private Property FlyoutPanel As New DevExpress.Utils.FlyoutPanel
    Private Property EntryBar As New AP.AP_EntryBar

    Private Sub EntryBarLoad()
        With EntryBar
            .Name = "EntryBar"
            .Dock = DockStyle.Fill
            .Location = New System.Drawing.Point(0, 0)
            .Size = New System.Drawing.Size(250, 459)
            .TabIndex = 0
        End With
        ' Outer-click closing is switched off while an entry-bar button action runs and back on
        ' afterwards, so the flyout stays open during that action.
        AddHandler EntryBar.ButtonBefClick, AddressOf ButtonBefClick
        AddHandler EntryBar.ButtonAftClick, AddressOf ButtonAftClick
        AddHandler EntryBar.EntryStatusChanged, AddressOf EntryStatusChanged
        ' 
        ' FlyoutPanel
        ' 
        With FlyoutPanel
            .Controls.Add(EntryBar)
            .Location = New System.Drawing.Point(164, 0)
            .Name = "FlyoutPanel1"
            .Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.TopLeft
            .Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.Slide
            .Options.CloseOnHidingOwner = False
            .Options.CloseOnOuterClick = True
            .OwnerControl = tabList
            .ParentForm = Me
            .Size = New System.Drawing.Size(250, 459)
            .TabIndex = 1
        End With
    End Sub

    Private Sub ButtonBefClick(sender As Object, e As EventArgs)
        FlyoutPanel.Options.CloseOnOuterClick = False
    End Sub

    Private Sub ButtonAftClick(sender As Object, e As EventArgs)
        FlyoutPanel.Options.CloseOnOuterClick = True
    End Sub

    Private Sub EntryStatusChanged(sender As Object, e As EventArgs)
        ' A status change in the entry bar is written into the bound combos, and EndEdit commits
        ' those values to the current list row.
        cmbiClosed.Text = EntryBar.iClosed
        cmbiApp.Text = EntryBar.iApp
        List.ListBind.EndEdit()
    End Sub
#End Region

#Region "Tools Panel"
    Private Sub CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            ' Lines can be fetched only while adding a document.
            btnGet.Enabled = iStatus = 2
        End If
    End Sub

    Private Sub btnGet_Click(sender As Object, e As EventArgs) Handles btnGet.Click
        ' Outer-click closing is off while the dialog is open and is restored at the end. On OK,
        ' the dialog's SessionID is passed to List, and DetailLoad(True) loads lines from that
        ' session into the detail grid, replacing its data source.
        flpTools.Options.CloseOnOuterClick = False

        With New FA_frmPreCostAlloFE
            .BranchID = cmbBranchID.Text
            .Date2 = cldDocumentDate.DateTime
            .iData = cmbiData.Text

            If .ShowDialog() = DialogResult.OK Then
                JS_WaitFormShow()

                flpTools.HidePopup()
                List.SessionID = .SessionID
                List.DetailLoad(True)
                dgcDetail.DataSource = List.DetailData

                JS_WaitFormClose()
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub
#End Region
End Class
