' Runs a data-entry form for allowance documents. Each document has a header (branch, period,
' allowance, memos), a detail grid and a gift grid, all bound to one HS_clsAllowance instance. The
' find bar loads the header list, and moving the list position changes the hidden txtMRowID, whose
' TextChanged reloads detail and gift rows. iStatus holds the mode the handlers set and test: 0 no
' rows, 1 browsing, 2 adding, 3 editing. Saving validates through BefSave, then writes detail,
' gift and header in that order, stopping at the first failure.
Imports Welvotro.AD
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.HR
Imports Welvotro.Libs

Public Class HS_frmAllowance
    Inherits JS_Form
    ''' <summary>
    ''' Shared by every handler: it holds the header, detail and gift tables and the binding source
    ''' the controls and grids read.
    ''' </summary>
    Private Property List As New HS_clsAllowance
    ''' <summary>
    ''' Fills the form with the list grid and turns on checkbox row selection, so several documents
    ''' can be selected for printing; the find panel starts auto-hidden.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim Layout As New JS_GridLayout
        With Layout
            .GridID = "HSA"
            .GridView = dgvList
            .GridLayout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' Default search is PeriodID Like the current period. Except always restricts rows to this
    ''' menu's documents, and for non-admins also hides rows with A.iSPC above 1 created by another
    ''' login (for example, iSPC 2 by someone else is excluded). Quotes in the IDs are doubled
    ''' before being placed in the SQL text.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim dt As New JS_Find
        With dt
            .DataField = "PeriodID"
            .DataFunc = "Like"
            .DataValue = JS_PeriodID
        End With
        With JS_FindBar1
            .IsCustomImp = True
            .FindDefaultAdd(dt)
            .DockPanel = DockPanel1
            .Except = "(H.MenuID='" & Replace(MenuAllow.MenuID, "'", "''") & "')"
            If JS_IsAdmin = False Then
                .Except = .Except & " AND (NOT ((A.iSPC>1) AND (H.CreatorID<>'" & Replace(JS_LoginID, "'", "''") & "')))"
            End If
            .IsLockNoneFind = False
            .FindLoad("HSA")
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' Fills the branch, period and allowance combos, leaving out locked branches and allowances.
    ''' </summary>
    Private Sub ComboLoad()
        Dim cmbBranchList As New CL.AD_cmbBranchList
        With cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 2
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim cmbPeriodList As New CL.AD_cmbPeriodList
        With cmbPeriodList
            .Combo = cmbPeriodID
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With
        Dim cmb As New HR_cmbAllowance
        With cmb
            .Combo = cmbAllowanceID
            .Where = "WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Binds the header controls to the shared binding source, so a position change rewrites them,
    ''' including txtMRowID, which drives detail loading.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbPeriodID.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID", True))
        cmbAllowanceID.DataBindings.Add(New Binding("Text", List.ListBind, "AllowanceID", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
    End Sub

    ''' <summary>
    ''' Reloads the header list with the find bar's condition and points both the grid and the
    ''' action bar at the same binding source; the grid's DataSourceChanged then resets iStatus.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub
    ''' <summary>
    ''' Fills both child grids for the current header, but does nothing until IsShowed is true,
    ''' which keeps it from loading early during startup.
    ''' </summary>
    Private Sub DetailLoad()
        If IsShowed = False Then Exit Sub
        List.DetailLoad()
        List.GiftLoad()
        dgcDetail.DataSource = List.DetailData
        dgcGift.DataSource = List.GiftData
    End Sub
    ''' <summary>
    ''' Step 1 (tool buttons) checks only the header fields and period lock; any other step also
    ''' commits pending edits and requires at least one detail row. Or rather than OrElse makes all
    ''' three field checks run. A locked period returns False without the error alert.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        BefSave = False
        JS_ErrorPro.Clear()
        List.iSave = iStatus
        List.ListWrite()
        If (JS_ErrorValidate(cmbBranchID, "") Or _
            JS_ErrorValidate(cmbAllowanceID, "") Or _
            JS_ErrorValidate(cmbPeriodID, "")) Then
            GoTo EndFunc
        End If
        If JS_PeriodLocked(2, cmbPeriodID.Text, cmbPeriodID) Then Exit Function
        If _Step = 1 Then
            'Bước 1
        Else
            ' Moving focus off the grid pushes any cell still being edited into its row before
            ' EndCurrentEdit commits the header and detail rows.
            txtMemo2.Focus()
            BindingContext(List.ListData).EndCurrentEdit()
            BindingContext(List.DetailData).EndCurrentEdit()
            If dgvDetail.RowCount <= 0 Then
                With JS_Msg
                    .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                    .Msg2 = "Please input detail"
                End With
                JS_ActionBar1.Msg = JS_Msg
                GoTo EndFunc
            End If
        End If
        BefSave = True
EndFunc:
        If BefSave = False Then Func.AP_ShowAlertPanel("ErrorSave")
    End Function
    ''' <summary>
    ''' GridDetail and GridGift turn on in-place editing and row add/delete, but StatusChanged later
    ''' turns adding off (and, for gifts, deleting) whenever the mode changes.
    ''' </summary>
    Private Sub GridDetail()
        dgcDetail.Dock = DockStyle.Fill
        Dim Layout As New JS_GridLayout
        With Layout
            .GridID = "HSAD"
            .GridView = dgvDetail
            .GridLayout()
        End With
        With dgvDetail
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub
    Private Sub GridGift()
        dgcGift.Dock = DockStyle.Fill
        Dim Layout As New JS_GridLayout
        With Layout
            .GridID = "HSAG"
            .GridView = dgvGift
            .GridLayout()
        End With
        With dgvGift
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
    ''' Only while adding or editing: editing GiftQty recomputes GiftAmt as quantity times price
    ''' rounded to 0 decimals, e.g. 3 × 12500 = 37500. Editing GiftPrice does not recompute it.
    ''' </summary>
    Private Sub dgvGift_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvGift.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim drC As DataRow
        drC = dgvGift.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "GiftQty"
                With drC
                    .Item("GiftAmt") = JS_Round(.Item("GiftQty") * .Item("GiftPrice"), 0)
                End With
        End Select
    End Sub
    ''' <summary>
    ''' Selects every page of tabList, and within each every page of tabCommon and tabDetail, from
    ''' last to first, so all three end on page 0. tabList's SelectedPageChanged fires for each page
    ''' along the way.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            Me.tabList.SelectedTabPageIndex = i
            For j As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                Me.tabCommon.SelectedTabPageIndex = j
            Next
            For k As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                Me.tabDetail.SelectedTabPageIndex = k
            Next
        Next
    End Sub

    ''' <summary>
    ''' Grids and combos are set up before the find bar runs its first search and before binding, so
    ''' the first result lands in configured controls.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID
        GridList()
        GridDetail()
        GridGift()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ' Zero width hides the row-id box while keeping it bound, so its TextChanged still works
        ' as the row-change hook.
        txtMRowID.Width = 0
        ' Menu HSA uses the family tool and hides the gift page; any other menu shows the gift
        ' button and page instead.
        If MenuAllow.MenuID.Equals("HSA") Then
            btnGift.Visible = False
            btnFamily.Visible = True
            pageGift.PageVisible = False
        Else
            btnGift.Visible = True
            btnFamily.Visible = False
            pageGift.PageVisible = True
        End If
        ' Adds a Copy entry under Add; MenuClick (tag "Copy") and the Ctrl+N shortcut both lead to
        ' Copy.
        Me.JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    ''' <summary>
    ''' Reloads children on each row change, but only while browsing and with the document page
    ''' open; while adding or editing the grids keep their unsaved rows.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        DetailLoad()
    End Sub
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' List filtering is allowed only while browsing (iStatus 0 or 1).
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad()
        End Select
    End Sub
    ''' <summary>
    ''' A fresh list leaves the form browsing when it has rows, or empty (0) when it has none.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub cmbAllowanceID_TextChanged(sender As Object, e As EventArgs) Handles cmbAllowanceID.TextChanged
        txtMemo1.Text = cmbAllowanceID.GetColumnValue("AllowanceName1")
    End Sub
    'ActionBar
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 2
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cmbPeriodID.GetColumnValue("Date2")
            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' Clears the list filter so the new row cannot be filtered out, then enters add mode (2) and
    ''' loads empty children.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc
        DetailLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' A "Deny" tag from the action bar aborts. After the server delete, the same index is
    ''' reselected so the next row takes its place, or the last row if the deleted one was last (5
    ''' rows, index 4 deleted: 4 left, MoveLast goes to index 3). With no rows left the children are
    ''' cleared by DetailLoad.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            If iStatus = 0 Then DetailLoad()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' Enters edit mode (3) only when the action bar has not denied it.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim _Where As String = ""
        ' With at most one row selected, or from the document page, printing uses only the current
        ' row id; otherwise an empty string goes to ListPrt along with the grid.
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
            _Where = txtMRowID.Text
        End If
        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, _Where)
        List.MenuID = MenuAllow.MenuID
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' Each save gets a new SessionID. Detail, gifts, the gift check and then the header are
    ''' written in order, and any False leaves the form still in its edit mode. Only a successful
    ''' header save returns to browsing and reloads the children.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave(0) = False Then Exit Sub
        With List
            .SessionID = JS_NewID()
            If .DetailSave() = False Then Exit Sub
            If .GiftSave() = False Then Exit Sub
            If .GiftCheck() = False Then Exit Sub
            If .ListSave() = True Then
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Undo of an add removes the new row and returns to state 0 or 1 depending on rows left; undo
    ''' of an edit rejects table changes and returns to 1. Setting the old position reloads children
    ''' through txtMRowID's TextChanged; when the position is already there nothing would fire, so
    ''' DetailLoad is called directly.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                iStatus = 1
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
    ''' Child grids are writable only while adding or editing. Row adding is always off here, and
    ''' gift deletion too, so rows come from the tool buttons. Focus goes to branch on add and
    ''' period on edit.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        dgcList.Enabled = CanClose
        With dgvDetail
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        With dgvGift
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        JS_FindBar1.Enabled = CanClose
        Select Case iStatus
            Case 1
            Case 2
                cmbBranchID.Focus()
            Case 3
                cmbPeriodID.Focus()
        End Select
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Dim K As Object
        K = Sender.Tag
        Select Case K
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
    ''' Copying starts only from browsing mode (1) with Add enabled, and switches to add mode before
    ''' ListCopy fills the new row.
    ''' </summary>
    Private Sub Copy()
        If JS_ActionBar1.AddEnable = False Then Exit Sub
        If iStatus <> 1 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
    End Sub
    ''' <summary>
    ''' The Tool header button toggles the tools popup; its buttons are enabled only while adding or
    ''' editing.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case DirectCast(e.Button, DevExpress.XtraEditors.Controls.EditorButton).Tag
            Case "Tool"
                Me.flpTools.Options.CloseOnHidingOwner = False
                Me.flpTools.Options.CloseOnOuterClick = True
                If Me.flpTools.IsPopupOpen Then
                    Me.flpTools.HidePopup()
                Else
                    Me.flpTools.ShowPopup()
                    btnExcel.Enabled = iStatus > 1
                    btnLoad.Enabled = iStatus > 1
                    btnSelect.Enabled = iStatus > 1
                    btnFamily.Enabled = iStatus > 1
                    btnGift.Enabled = iStatus > 1
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Each tool button first runs BefSave(1) and stops the popup closing on an outer click while
    ''' it works, restoring that afterwards.
    ''' </summary>
    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
        If BefSave(1) = False Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        JS_WaitFormShow()
        List.Detail_Get()
        dgcDetail.DataSource = List.DetailData
        JS_WaitFormClose()
        Me.flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnFamily_Click(sender As Object, e As EventArgs) Handles btnFamily.Click
        If BefSave(1) = False Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        With New HS_frmAllowance_Family
            If .ShowDialog(Me) = DialogResult.OK Then
                JS_WaitFormShow()
                ' The family dialog's Date2, Month1, Month2 and Amount are passed to Detail_Family
                ' only when it closes with OK.
                List.Detail_Family(.Date2, .Month1, .Month2, .Amount)
                dgcDetail.DataSource = List.DetailData
                JS_WaitFormClose()
            End If
        End With
        Me.flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        If BefSave(1) = False Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        With New HR_frmEmpMulti
            .MenuAllow = MenuAllow.Clone
            .BranchID = cmbBranchID.Text
            .DepartID = ""
            If .ShowDialog = DialogResult.OK Then
                ' Adds one detail row per chosen employee, copying its row id, code and name.
                For i As Integer = 0 To .Listed.Count - 1
                    Dim dr As DataRow = List.DetailNew()
                    dr.Item("EmpRowID") = .Listed(i).EmpRowID
                    dr.Item("EmpID") = .Listed(i).EmpID
                    dr.Item("EmpName") = .Listed(i).EmpName
                Next
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If BefSave(1) = False Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP_ImportExcel
        With frm
            ' The import template is named after the menu, e.g. menu HSA uses HSA.xlsx.
            .Excel = MenuAllow.MenuID & ".xlsx"
        End With
        If frm.ShowDialog = DialogResult.OK Then
            JS_WaitFormShow()
            List.Detail_Excel()
            dgcDetail.DataSource = List.DetailData
            JS_WaitFormClose()
        End If
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnGift_Click(sender As Object, e As EventArgs) Handles btnGift.Click
        If BefSave(1) = False Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        ' Details are saved under a new SessionID before gifts are calculated; if that save fails,
        ' the popup is closed and its option restored before leaving.
        With List
            .SessionID = JS_NewID()
            If .DetailSave() = False Then
                flpTools.HidePopup()
                flpTools.Options.CloseOnOuterClick = True
                Exit Sub
            End If
            JS_WaitFormShow()
            List.GiftCalc()
            dgcGift.DataSource = List.GiftData
            JS_WaitFormClose()
        End With
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
End Class
