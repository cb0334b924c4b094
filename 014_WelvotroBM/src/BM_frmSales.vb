' Form for keeping sales plan records: a list grid of headers and a document page with an editable
' detail grid, both fed from the List object. On load it fills the combos, lays out both grids,
' binds the header controls and runs the initial search, which reaches DataFind through FindClick.
' The shared iStatus value drives everything else: 0 with no rows, 1 when browsing, 2 after Add or
' Copy, 3 after Edit. Detail rows reload through DetailLoad whenever the bound MRowID changes or
' the document page opens while browsing. Saving must pass BefSave before DetailSave and then
' ListSave run.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.AD
Imports Welvotro.CL
Public Class BM_frmSales
    Inherits JS_Form
#Region "Dataset"
    ''' <summary>
    ''' Holds the header table (ListData, bound through ListBind) and the detail table (DetailData);
    ''' every handler reads and writes plan data only through this instance.
    ''' </summary>
    Private Property List As New BM_clsSales
#End Region

#Region "Funs"
    ''' <summary>
    ''' Grid layout is stored per menu ID; checkbox row selection lets ClickPrint see several
    ''' checked headers at once.
    ''' </summary>
    Private Sub GridList()
        Dim _GridLayout As New JS_GridLayout
        With _GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub
    ''' <summary>
    ''' Default search is the current period; for non-admins the Except clause hides rows with
    ''' A.iSPC above 1 created by another login, with single quotes doubled so the login ID stays
    ''' one SQL literal.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim _Find = New JS_Find
        With _Find
            .DataField = "PeriodID"
            .DataFunc = "Like"
            .DataValue = JS_PeriodID
        End With
        With JS_FindBar1
            .FindDefaultAdd(_Find)
            If (JS_IsAdmin = False) Then
                .Except = "(NOT ((A.iSPC>1) AND (B.CreatorID<>'" & Replace(JS_LoginID, "'", "''") & "')))"
            End If
            .IsLockNoneFind = True
            ' FindLoad must come before Find, whose result arrives in JS_FindBar1_FindClick and
            ' then DataFind.
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' Each combo loader is created, configured and loaded once; only unlocked branches are
    ''' offered.
    ''' </summary>
    Private Sub ComboLoad()
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New AD_cmbPeriodList
            .Combo = cmbPeriodID
            .iRange = 3 ' Kế hoạch bán hàng tối đa là quí
            .iPeriodic = 1 ' Định kỳ
            .DataLoad()
        End With

        With New AP_cmbSystemList
            .Combo = cmbApplyID
            .FilterID = "BMS"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' All header controls bind to List.ListBind, so moving the list position rewrites txtMRowID
    ''' and triggers txtMRowID_TextChanged, which reloads the detail.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbPeriodID.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID", True))
        cmbApplyID.DataBindings.Add(New Binding("Text", List.ListBind, "ApplyID", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
    End Sub
    ''' <summary>
    ''' Setting DataSource raises dgvList.DataSourceChanged, which resets iStatus to 0 or 1 from the
    ''' new row count.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' With _Step 1 only the three header combos are checked (btnGet needs them before picking
    ''' rows); any other step also commits edits and checks the detail rows and the period. Any
    ''' failure shows the ErrorSave alert and returns False.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        Dim _Result As Boolean = False

        JS_ErrorPro.Clear()
        List.ListWrite()
        ' List receives the current status before ListExists runs later in this method.
        List.iSave = iStatus
        JS_ActionBar1.MsgClear()

        ' Or, not OrElse, so every validator runs and all empty combos are marked in one pass.
        If (JS_ErrorValidate(cmbBranchID, "") _
            Or JS_ErrorValidate(cmbPeriodID, "") _
            Or JS_ErrorValidate(cmbApplyID, "")) Then

        ElseIf (_Step = 1) Then
            _Result = True
        Else
            ' Moving focus off the grid and ending both current edits commits a half-typed cell
            ' before RowCount and IsCheckDetail read the tables.
            txtMemo2.Focus()
            BindingContext(List.ListData).EndCurrentEdit()
            BindingContext(List.DetailData).EndCurrentEdit()

            If (dgvDetail.RowCount <= 0) Then
                With JS_Common.JS_Msg
                    .Msg1 = "Anh/Chị chưa nhập chi tiết kế hoạch."
                    .Msg2 = "Please input detail"
                End With
                JS_ActionBar1.Msg = JS_Common.JS_Msg
            ElseIf (IsCheckDetail() = False) Then

            ElseIf (List.ListExists()) Then
                JS_Common.JS_ErrorPro.SetIconAlignment(cmbPeriodID, ErrorIconAlignment.MiddleLeft)
                JS_Common.JS_ErrorPro.SetError(cmbPeriodID, "Kỳ này đã lập kế hoạch.")
            Else
                _Result = True
            End If

        End If
        If (_Result = False) Then
            AP.Func.AP_ShowAlertPanel("ErrorSave")
        End If
        Return _Result
    End Function
#End Region


#Region "Detail"
    ''' <summary>
    ''' The detail layout uses the menu ID plus "D" so it is stored apart from the list layout; rows
    ''' are added and deleted in place in the grid.
    ''' </summary>
    Private Sub GridDetail()
        Dim _GridLayout As New JS_GridLayout
        With _GridLayout
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvDetail
            .GridLayout()
        End With
        With dgvDetail
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
        ' TryCast gives Nothing when the column editor is not a JS_ComboX; both unit columns get
        ' the same unlocked unit list.
        Dim _cmbUM1 As JS_ComboX _
            = TryCast(dgvDetail.Columns("UMID1").ColumnEdit, JS_ComboX)
        With New CL_cmbItemUM
            .ComboX = _cmbUM1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim _cmbUM2 As JS_ComboX _
            = TryCast(dgvDetail.Columns("UMID2").ColumnEdit, JS_ComboX)
        With New CL_cmbItemUM
            .ComboX = _cmbUM2
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Skipped until the form has been shown, so bindings fired during Load do not query detail;
    ''' IsLoading stays True only for the duration of the load.
    ''' </summary>
    Private Sub DetailLoad()
        If (IsShowed = False) Then Exit Sub
        List.IsLoading = True
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
        List.IsLoading = False
    End Sub
    ''' <summary>
    ''' Marks rows whose two units match but whose quantities differ. Example: UMID1 = UMID2 = "KG"
    ''' with BudgetQty1 5 and BudgetQty2 4 flags both cells, sets the row error and returns False.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim _Result As Boolean = True
        dgvDetail.ErrorReset()
        ' AcceptChanges marks every detail row unchanged before errors are set on them.
        List.DetailData.AcceptChanges()
        With List.DetailData
            Dim i As Integer
            For i = 0 To .Rows.Count - 1
                With .Rows(i)
                    .ClearErrors()
                    If (.Item("UMID1").Equals(.Item("UMID2"))) Then
                        If (.Item("BudgetQty1") <> .Item("BudgetQty2")) Then
                            .SetColumnError("BudgetQty1", "Anh/Chị nhập số lượng 1/2 không đúng.")
                            .SetColumnError("BudgetQty2", "Anh/Chị nhập số lượng 1/2 không đúng.")
                        End If
                    End If

                    If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End With
            Next
            ' The table reports errors if any row carries one.
            If (.HasErrors) Then _Result = False
        End With
        Return _Result
    End Function
    ''' <summary>
    ''' Runs only while adding or editing; when both units are equal it copies the changed quantity
    ''' to the other. Example: BudgetQty1 set to 10 with both units "PCS" makes BudgetQty2 10.
    ''' </summary>
    Private Sub dgvDetail_CellValueChanged(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        If (iStatus <= 1) Then Exit Sub
        Dim _dr As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "UMID1", "BudgetQty1"
                With _dr
                    'Áp dụng cùng đơn vị
                    If (.Item("UMID1").Equals(.Item("UMID2"))) Then
                        .Item("BudgetQty2") = .Item("BudgetQty1")
                    End If
                End With
            Case "UMID2", "BudgetQty2"
                With _dr
                    'Áp dụng cùng đơn vị
                    If (.Item("UMID1").Equals(.Item("UMID2"))) Then
                        .Item("BudgetQty1") = .Item("BudgetQty2")
                    End If
                End With
        End Select
    End Sub
#End Region

#Region "Me"
    ''' <summary>
    ''' Selects every page of both tab controls from last to first, so each page is selected once
    ''' and the first page ends up selected.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim i As Integer
        For i = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
        Next
        For i = tabDetail.TabPages.Count - 1 To 0 Step -1
            tabDetail.SelectedTabPageIndex = i
        Next
    End Sub
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.F8) Then
            dgcDetail.SetFocus()
        End If
    End Sub
    ''' <summary>
    ''' MenuID goes to List before any loader uses it; combos and grid layouts are prepared before
    ''' the search fills the list, and bindings are added last.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        List.MenuID = MenuAllow.MenuID
        ComboLoad()
        GridList()
        GridDetail()
        FindBarLoad()
        DataBind()
        ' Zero width hides the MRowID box while its binding keeps driving detail reloads.
        txtMRowID.Width = 0

        ' Adds a Copy entry under the Add button, handled by JS_ActionBar1_MenuClick.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép/Copy (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    ''' <summary>
    ''' The dates shown come from the Date1 and Date2 columns of the selected period row.
    ''' </summary>
    Private Sub cmbPeriodID_TextChanged(sender As Object, e As System.EventArgs) Handles cmbPeriodID.TextChanged
        cldDate1.DateTime = cmbPeriodID.GetColumnValue("Date1")
        cldDate2.DateTime = cmbPeriodID.GetColumnValue("Date2")
    End Sub
    ''' <summary>
    ''' While adding or editing, a new apply type empties the detail, because the rows btnGet offers
    ''' depend on cmbApplyID.
    ''' </summary>
    Private Sub cmbApplyID_TextChanged(sender As Object, e As System.EventArgs) Handles cmbApplyID.TextChanged
        If (iStatus <= 1) Then Exit Sub
        List.DetailData.Clear()
    End Sub
    ''' <summary>
    ''' Reloads the detail only while browsing and only when the document page is open; the page
    ''' change handler covers opening the page later.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As System.EventArgs) Handles txtMRowID.TextChanged
        If (iStatus > 1) Then Exit Sub
        If (tabList.SelectedTabPage IsNot pageDoc) Then Exit Sub
        DetailLoad()
    End Sub
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        ' On the list page the filter stays active only while browsing; opening the document page
        ' turns it off and loads the detail when browsing.
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = (iStatus <= 1) 'Không binding đữ liệu
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If (iStatus > 1) Then Exit Sub
                DetailLoad()
        End Select
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Reset to 1 when rows exist, else 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    ''' <summary>
    ''' Opening the document page reloads the detail through tabList_SelectedPageChanged.
    ''' </summary>
    Private Sub dgcList_DoubleClick(sender As Object, e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
#End Region

#Region "Bar"
    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    '============================================== STATUS
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False 'Chống lỗi vì dgridList không có dữ liệu để binding
        iStatus = 2

        ' ListAdd creates the new header first, so DetailLoad fetches detail for that new record.
        List.ListAdd()
        DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' Tag "Deny" ends the handler before anything is deleted; ClickEdit checks the same tag.
        If (sender.Tag.Equals("Deny")) Then Exit Sub
        If (List.ListDel() = True) Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)

            ' After removing the row at PositionOld the position is kept or clamped. Example:
            ' deleting row 4 of 5 leaves Count 4, so MoveLast selects row 3.
            If (JS_ActionBar1.PositionOld >= List.ListBind.Count) Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
            ' With no rows left the detail grid is reloaded here.
            If (iStatus = 0) Then DetailLoad()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If (sender.Tag.Equals("Deny")) Then Exit Sub
        ' Status 3 is set before ListEdit and DetailLoad run.
        iStatus = 3
        List.ListEdit()
        DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim _FilterString As String = ""
        ' With more than one checked row and the document page not open, an empty filter is
        ' passed; otherwise the filter is the current record's MRowID.
        If ((dgvList.GetSelectedRows.Count() > 1) _
            AndAlso (Not tabList.SelectedTabPage.Name.Equals(pageDoc.Name))) Then

        Else
            _FilterString = txtMRowID.Text
        End If
        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, _FilterString)
        List.ListPrint()
    End Sub
    ''' <summary>
    ''' A new SessionID is issued per save; detail is written before the header, and either failing
    ''' leaves the form in its edit status.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If (BefSave(0) = False) Then
        Else
            With List
                .SessionID = JS_NewID()
                If (.DetailSave() = False) Then
                ElseIf (.ListSave()) Then
                    iStatus = 1
                    DetailLoad()
                End If
            End With
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            ' ListCount still includes the unsaved new row, so a count below 2 means it was the
            ' only one and status drops to 0.
            Case 2
                If (List.ListCount < 2) Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            ' RejectChanges restores the header values, then ListEdit runs again.
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select
        ' Returning to the old position reloads the detail through the MRowID binding; if the
        ' position did not move, DetailLoad is called directly.
        If (List.ListBind.Position <> JS_ActionBar1.PositionOld) Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        Else
            DetailLoad()
        End If
    End Sub
    ''' <summary>
    ''' CanClose controls whether the list grid and find bar can be used; the detail grid is
    ''' writable only in status 2 or 3, and its filter and sorting are cleared on every change.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        With dgvDetail
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        Select Case iStatus
            Case 2
                tabList.SelectedTabPage = pageDoc
                cmbPeriodID.Focus()
            Case 3
                ' In edit mode the apply type is locked, so cmbApplyID_TextChanged cannot empty an
                ' existing plan's detail.
                cmbApplyID.Enabled = False
        End Select
    End Sub
    ''' <summary>
    ''' Copy is reachable from the Add button menu and from Ctrl+N through ControlShortcut.
    ''' </summary>
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            Case Keys.N
                Copy()
        End Select
    End Sub
    Private Sub Copy()
        ' Requires add rights and at least one loaded record to copy from.
        If (JS_ActionBar1.AddEnable = False) Then Exit Sub ' Không có quyền thêm
        If (iStatus <= 0) Then Exit Sub 'Không có dữ liệu

        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
    End Sub
#End Region

    ''' <summary>
    ''' Toggles the tools popup; Excel and Get are enabled only in status 2 or 3.
    ''' </summary>
    Private Sub tabDetail_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If (flpTools.IsPopupOpen) Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            btnExcel.Enabled = (iStatus > 1)
            btnGet.Enabled = (iStatus > 1)
        End If
    End Sub
    ''' <summary>
    ''' BefSave(1) requires branch, period and apply type first; the popup is kept open while the
    ''' picker dialog is shown and reset to close on outside click afterwards.
    ''' </summary>
    Private Sub btnGet_Click(sender As System.Object, e As System.EventArgs) Handles btnGet.Click
        If (BefSave(1) = False) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Using _Chil As New AP_frmPrintListed
        With _Chil
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.IsMultiSelect = True
            ' The apply code selects the source list and its filter: OS limits it to employees, OJ
            ' to customers; any other code leaves Listed unchanged.
            Select Case cmbApplyID.Text
                Case "OS"
                    .Listed.ListID = "CLO"
                    .Listed.FilterID = "CLO"
                    .Listed.Except = "((IsEmployee=1) AND (IsLocked=0))"
                Case "OJ"
                    .Listed.ListID = "CLO"
                    .Listed.FilterID = "CLO"
                    .Listed.Except = "((IsCustomer=1) AND (IsLocked=0))"
                Case "OG"
                    .Listed.ListID = "CLOG"
                    .Listed.FilterID = "CLOG"
                    .Listed.Except = "(IsLocked=0)"
                Case "ID"
                    .Listed.ListID = "CLID"
                    .Listed.FilterID = "CLID"
                    .Listed.Except = "(IsLocked=0)"
                Case "IG"
                    .Listed.ListID = "CLIG"
                    .Listed.FilterID = "CLIG"
                    .Listed.Except = "(IsLocked=0)"
                Case "IT"
                    .Listed.ListID = "CLI"
                    .Listed.FilterID = "CLI"
                    .Listed.Except = "(IsLocked=0)"
            End Select
            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                Dim _dr As DataRow
                ' Each row ticked in the picker becomes a new detail row via DetailNew.
                For Each _drL As DataRow In .Listed.DataList.Rows
                    If (Not _drL("IsSelected")) Then
                    Else
                        _dr = List.DetailNew()
                        _dr("DetailID") = _drL("PrintID")
                        _dr("DetailName") = _drL("PrintName")
                        ' For IT, IG and ID both units take the picked row's UMID, so quantity
                        ' edits are mirrored by dgvDetail_CellValueChanged and IsCheckDetail
                        ' demands equal quantities.
                        If ({"IT", "IG", "ID"}) _
                            .Contains(cmbApplyID.Text) Then
                            _dr("UMID1") = _drL("UMID")
                            _dr("UMID2") = _drL("UMID")
                        End If
                    End If
                Next
            End If
        End With
        End Using
        flpTools.Options.CloseOnOuterClick = True
    End Sub
End Class
