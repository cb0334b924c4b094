' Maintains purchase plans by branch and period, with a searchable master grid, a document tab
' bound to the current row, and an editable grid of detail items. Searches go from the find bar's
' Where text through List.ListLoad into List.ListBind. That one binding source feeds the list
' grid, the action bar and the bound editors, and moving it changes txtMRowID, which reloads the
' detail. iStatus carries the mode: 0 with no rows, 1 browsing, 2 adding, 3 editing. The action
' bar handlers set it, and StatusChanged adjusts the grids and tabs to match. Saving validates
' first, then writes the detail before the header under a fresh session ID.
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraTab

Public Class BM_frmPurchase
    ''' <summary>
    ''' The single object behind every handler here, holding the list and detail tables, the binding
    ''' source and the load, save and print calls.
    ''' </summary>
    Private Property List As New BM_clsPurchase

    Private Sub GridList()
        Dim GridLayout As New JS_GridLayout
        With GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
        ' Checkbox row selection lets several plans be ticked, and ClickPrint reads those ticks
        ' through GetSelectedRows.
        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub

    Private Sub FindBarLoad()
        Dim Item As New JS_Find
        With Item
            ' The default condition limits the first search to the current period, JS_PeriodID,
            ' matched with Like.
            .DataField = "PeriodID"
            .DataFunc = "Like"
            .DataValue = JS_PeriodID
        End With

        With JS_FindBar1
            .FindDefaultAdd(Item)
            ' For non-admin logins, rows with iSPC above 1 that another login created are
            ' excluded. Single quotes in the login are doubled so it stays inside the SQL literal,
            ' so O'Neil becomes O''Neil.
            If Not JS_IsAdmin Then
                .Except = "(NOT ((A.iSPC>1) AND (B.CreatorID<>'" & Replace(JS_LoginID, "'", "''") & "')))"
            End If
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    Private Sub ComboLoad()
        Dim cmb As New CL.AD_cmbBranchList
        With cmb
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim cmbPeriod As New CL.AD_cmbPeriodList
        With cmbPeriod
            .Combo = cmbPeriodID
            .iRange = 3
            .iPeriodic = 1
            .DataLoad()
        End With

        Dim cmbSystem As New CL.AP_cmbSystemList
        With cmbSystem
            .Combo = cmbApplyID
            .FilterID = "BMS"
            .DataLoad()
            ' Three codes are dropped after loading, and btnGet_Click offers catalog lists only
            ' for ID, IG and IT.
            .RowRemove("OG")
            .RowRemove("OJ")
            .RowRemove("OS")
        End With

    End Sub

    Private Sub DataBind()
        ' These bindings follow the position of List.ListBind, so list navigation refills the
        ' editors and fires txtMRowID_TextChanged.
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbPeriodID.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID", True))
        cmbApplyID.DataBindings.Add(New Binding("Text", List.ListBind, "ApplyID", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
    End Sub

    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' With _Step 1 only the three header combos are checked, which is used before picking items.
    ''' Any other value also commits pending edits, requires at least one error-free detail row, and
    ''' rejects a period for which List.ListExists is true.
    ''' </summary>
    Private Function BefSave(_Step As Byte) As Boolean
        Dim bRes As Boolean = False
        JS_ErrorPro.Clear()

        List.ListWrite()
        List.iSave = iStatus
        JS_ActionBar1.MsgClear()

        ' Or, unlike OrElse, evaluates all three calls, so every failing combo gets its error mark
        ' at once. A True result means that field failed.
        If Not (JS_ErrorValidate(cmbBranchID, "") Or
            JS_ErrorValidate(cmbPeriodID, "") Or
            JS_ErrorValidate(cmbApplyID, "")) Then

            If _Step = 1 Then
                bRes = True
            Else
                ' Moving focus and calling EndCurrentEdit commit any value still open in an editor
                ' or grid cell, so the row count and error checks below see it.
                txtMemo2.Focus()
                BindingContext(List.ListData).EndCurrentEdit()
                BindingContext(List.DetailData).EndCurrentEdit()

                If Not dgvDetail.RowCount > 0 Then
                    With JS_Msg : .Msg1 = "Anh/Chị chưa nhập chi tiết kế hoạch." : .Msg2 = "Please input detail" : End With
                    JS_ActionBar1.Msg = JS_Msg
                ElseIf IsCheckDetail() Then
                    If List.ListExists Then
                        JS_ErrorPro.SetIconAlignment(cmbPeriodID, ErrorIconAlignment.MiddleLeft)
                        JS_ErrorPro.SetError(cmbPeriodID, "Kỳ này đã lập kế hoạch.")
                    Else
                        bRes = True
                    End If
                End If
            End If
        End If

        ' Every failing path, including the missing-detail message, ends with the shared
        ' save-error panel.
        If Not bRes Then AP.Func.AP_ShowAlertPanel("ErrorSave")
        Return bRes
    End Function

#Region "Grid Detail"
    Private Sub GridDetail()
        Dim GridLayout As New JS_GridLayout

        With GridLayout
            ' The "D" suffix keeps the detail grid's layout under a different ID from the list
            ' grid's, even though both share one menu ID.
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvDetail
            .GridLayout()
        End With

        With dgvDetail
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
        ' The unit column's combo is filled with unlocked units. If that column's editor is not a
        ' JS_ComboX, TryCast yields Nothing.
        Dim cmbUnit As JS_ComboX = TryCast(dgvDetail.Columns("UMID").ColumnEdit, JS_ComboX)
        Dim cmb As New CL.CL_cmbItemUM
        With cmb
            .ComboX = cmbUnit
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    Private Sub DetailLoad()
        ' Nothing loads before the form is shown, so binding changes raised during Load do not
        ' fetch details.
        If Not IsShowed Then Exit Sub
        List.IsLoading = True
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
        List.IsLoading = False
    End Sub

    ''' <summary>
    ''' Returns True when the detail table ends up with no row errors. AcceptChanges commits row
    ''' states first. Each row with cell errors then gets a row message and every other row is
    ''' cleared, and the table's HasErrors decides the result.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim bHasError As Boolean = True
        dgvDetail.ErrorReset()
        List.DetailData.AcceptChanges()

        With List.DetailData
            For i As Integer = 0 To .Rows.Count - 1
                If .Rows(i).HasErrors Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi" Else .Rows(i).ClearErrors()
            Next
            If .HasErrors Then bHasError = False
        End With
        Return bHasError
    End Function
#End Region

    Private Sub Me_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Selecting pages from last to first leaves each tab control on its first page.
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1 : tabList.SelectedTabPageIndex = i : Next
        For i As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1 : tabDetail.SelectedTabPageIndex = i : Next
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F8 Then
            dgcDetail.SetFocus()
        End If
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        List.MenuID = MenuAllow.MenuID
        ComboLoad()

        GridList()
        GridDetail()

        FindBarLoad()
        DataBind()

        ' Zero width hides the key editor but keeps it bound, so its TextChanged still drives
        ' detail loading.
        txtMRowID.Width = 0
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép/Copy (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub cmbPeriodID_TextChanged(sender As Object, e As EventArgs) Handles cmbPeriodID.TextChanged
        ' The displayed date range comes from the Date1 and Date2 columns of the selected period
        ' row.
        cldDate1.DateTime = cmbPeriodID.GetColumnValue("Date1")
        cldDate2.DateTime = cmbPeriodID.GetColumnValue("Date2")
    End Sub

    Private Sub cmbApplyID_TextChanged(sender As Object, e As EventArgs) Handles cmbApplyID.TextChanged
        ' Only in add or edit mode does changing the apply type clear the detail rows, which were
        ' picked for the previous type.
        If iStatus < 2 Then Exit Sub
        List.DetailData.Clear()
    End Sub

    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' When browsing, detail reloads on navigation only while the document tab is showing.
        ' Otherwise tabList_SelectedPageChanged loads it when that tab is opened.
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        DetailLoad()
    End Sub

    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter is turned off during add or edit so the new or changed row
                ' cannot be hidden by it.
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad()
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' For example, a search returning 0 rows sets empty mode 0, and any rows set browse mode
        ' 1.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgcList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        DetailLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A "Deny" tag on the sender blocks the action.
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel() Then
            ' After a successful delete the row is removed locally and accepted, so it is not left
            ' as a pending change. The position goes back to the same index, or to the last row if
            ' the deleted row was last. Deleting index 4 of 5 leaves 4 rows, so MoveLast lands on
            ' index 3.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            ' When no rows remain, the detail is reloaded directly.
            If iStatus = 0 Then DetailLoad()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        List.ListEdit()
        DetailLoad()
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim MRowID As String = ""
        ' With at most one ticked row, or on the document tab, the current MRowID is printed.
        ' Otherwise an empty MRowID is passed along with the grid.
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
            MRowID = txtMRowID.Text
        End If
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, MRowID)
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub
        With List
            ' A new SessionID is used for each save. The detail is saved before the header, and if
            ' either fails iStatus keeps its add or edit value, so the user stays in the document.
            .SessionID = JS_NewID()
            If Not .DetailSave() Then Exit Sub
            If Not .ListSave() Then Exit Sub
            iStatus = 1
            DetailLoad()
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2 'Add
                ' ListCount still includes the row being discarded. For example, if only the new
                ' row exists, the count is 1 and the mode becomes 0.
                If List.ListCount > 1 Then iStatus = 1 Else iStatus = 0
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3 'Edit
                iStatus = 1
                ' RejectChanges restores the stored values, and ListEdit is then called again.
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select
        ' If the position is already at PositionOld, moving there fires no navigation, so the
        ' detail is reloaded directly.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()

        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose

        With dgvDetail
            ' The detail grid is editable only in add or edit mode, and its filters and sorting
            ' are reset on every status change.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 2, 3 'Add, Edit
                tabList.SelectedTabPage = pageDoc
                cmbPeriodID.Focus()
        End Select
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Dim MenuName = Sender.Tag
        Select Case MenuName
            Case "Copy" : Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    Private Sub Copy()
        ' Copy needs Add to be enabled and at least one row. It switches to the document tab in
        ' add mode before calling ListCopy.
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus <= 0 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
    End Sub

    Private Sub tabDetail_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            ' The Excel and Get tools are enabled only while adding or editing.
            btnExcel.Enabled = iStatus > 1
            btnGet.Enabled = iStatus > 1
        End If
    End Sub

    Private Sub btnGet_Click(sender As Object, e As EventArgs) Handles btnGet.Click
        If Not BefSave(1) Then Exit Sub
        ' The popup stays open while the picking dialog is up, and outer-click closing is restored
        ' afterward.
        flpTools.Options.CloseOnOuterClick = False

        Using fPrintList As New AP.AP_frmPrintListed
        With fPrintList
            With .Listed
                .MenuID = MenuAllow.MenuID
                .IsMultiSelect = True
            End With
            ' The apply code chooses which catalog is offered, always filtered to unlocked
            ' entries.
            Select Case cmbApplyID.Text
                Case "ID"
                    With fPrintList.Listed
                        .ListID = "CLID"
                        .FilterID = "CLID"
                        .Except = "(IsLocked=0)"
                    End With
                Case "IG"
                    With fPrintList.Listed
                        .ListID = "CLIG"
                        .FilterID = "CLIG"
                        .Except = "(IsLocked=0)"
                    End With
                Case "IT"
                    With fPrintList.Listed
                        .ListID = "CLI"
                        .FilterID = "CLI"
                        .Except = "(IsLocked=0)"
                    End With
            End Select
            If .ShowDialog = DialogResult.OK Then
                With .Listed
                    For Each RowRes As DataRow In .DataList.Rows
                        ' Only ticked rows become new detail rows. Each gets its ID, its name and,
                        ' for the three catalog types, its unit.
                        If Not RowRes("IsSelected") Then Continue For
                        Dim drow As DataRow = List.DetailNew
                        drow("DetailID") = RowRes("PrintID")
                        drow("DetailName") = RowRes("PrintName")
                        If {"IT", "IG", "ID"}.Contains(cmbApplyID.Text) Then drow("UMID") = RowRes("UMID")
                    Next
                End With
            End If
        End With
        End Using
        flpTools.Options.CloseOnOuterClick = True
    End Sub
End Class
