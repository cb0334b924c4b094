' Maps listed items to plan items in an editable grid. Load builds the grid, fills the plan combo
' with unlocked plans and seeds the find bar with two default filters. Find passes the bar's Where
' text to List, reloads it and binds the result to the grid and the action bar. iStatus is the
' shared mode flag: 0 for no rows, 1 for rows loaded, 3 for editing. Cell edits and grid
' writability depend on it. Save validates every row, calls PlanSave and then searches again.
Option Compare Text

Imports DevExpress
Imports DevExpress.XtraGrid
Imports Welvotro.Libs

Public Class CL_frmPlanMapping

    ''' <summary>
    ''' Holds the filter text, the loaded table (ListData) and the save routine that every search
    ''' and save on this form goes through.
    ''' </summary>
    Private Property List() As New CL_clsItemMapping

#Region "PROCESS"
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        '==============================
        Dim Grids As New JS_GridLayout
        With Grids
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = Utils.DefaultBoolean.False
            ' Cell selection mode lets users pick a block of cells rather than whole rows.
            .OptionsSelection.MultiSelectMode = Views.Grid.GridMultiSelectMode.CellSelect
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

        '===============================
        Dim cmbItemPlan = TryCast(dgvList.Columns("ItemPlanID").ColumnEdit, Libs.JS_ComboX)
        '============================
        Dim ItemPlanCombo As New CL_cmbItemPlan
        With ItemPlanCombo
            .ComboX = cmbItemPlan
            ' Only unlocked plans are offered in the ItemPlanID editor.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    Private Sub FindBarLoad()
        '=========================================[STEPS 1]
        Dim BarFindLock As New JS_Find
        With BarFindLock
            .DataField = "IsLocked"
            .DataFunc = "="
            ' The default filters are IsLocked = 0 combined with iItem = 7, added before FindLoad
            ' so they apply to the first search.
            .DataValue = 0
        End With
        '================================

        Dim BarFindType As New JS_Find
        With BarFindType
            .DataField = "iItem"
            .DataFunc = "="
            .DataValue = 7
        End With
        '================================

        '=========================================[STEPS 2]
        With JS_FindBar1
            .IsLockNoneFind = True
            .FindDefaultAdd(BarFindLock)
            .FindDefaultAdd(BarFindType)
            '=========================================[STEPS 3]
            .FindLoad(MenuAllow.MenuID)
        End With
    End Sub
    Private Sub DataFind()
        ' Sorting is cleared so the new rows appear in their loaded order.
        dgvList.ClearSorting()
        '=========================================[STEPS 4]
        Dim Wheres As String = JS_FindBar1.Where
        List.Where = Wheres
        '=========================================[STEPS 5]
        List.ListLoad()
        dgcList.DataSource = List.ListData
        JS_ActionBar1.DataSource = List.ListData
        dgvList.BestFitColumns()

    End Sub
    Private Function IsCheckDetail() As Boolean
        ' The function starts as True and returns False only if some row ends up with an error.
        IsCheckDetail = True
        dgvList.ErrorReset()

        With List.ListData
            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()
                '///////////////////////////////
                If .Rows(i)("ItemPlanID").Equals("") Then Continue For
                ' The row passes only if UMID equals UMID1 or UMID2, compared as boxed objects
                ' with Equals.
                If Not New Object() {.Rows(i)("UMID1"), .Rows(i)("UMID2")}.Contains(.Rows(i)("UMID")) Then
                    .Rows(i).SetColumnError("UMID", "Anh/Chị chọn mã hàng kế hoạch không đúng.")
                End If
                '///////////////////////////////
                If .Rows(i).HasErrors Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            '=====================================
            If .HasErrors Then Return False
        End With
    End Function
#End Region

#Region "FORM"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Grid()
        FindBarLoad()
        ' Starts in mode 0, so the grid's cell handler does nothing until Edit is clicked.
        iStatus = 0
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Each new data source drops the form back out of edit mode, to 1 if rows exist and 0 if
        ' none.
        iStatus = IIf(List.ListData.Rows.Count > 0, 1, 0)
    End Sub
    Private Sub dgvList_CellValueChanged(sender As Object, e As Views.Base.CellValueChangedEventArgs) Handles dgvList.CellValueChanged
        ' Only edit mode (3) reacts, so values written while loading do not trigger the lookup.
        If iStatus <= 1 Then Exit Sub
        Dim nRow = dgvList.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "ItemPlanID"
                Dim En = TryCast(dgvList.Columns(e.Column.Name).ColumnEdit, Libs.JS_ComboX)
                If En Is Nothing Then Exit Select
                ' The chosen key is looked up as a string in the combo's source. If it is not
                ' found, nothing is copied.
                Dim EnS = En.GetDataSourceRowByKeyValue(CStr(dgvList.GetRowCellValue(e.RowHandle, e.Column.Name)))
                If EnS Is Nothing Then Exit Select
                '=====================================
                With nRow
                    .Item("ItemPlanName1") = EnS.Item("ItemPlanName1")
                    .Item("UMID") = EnS.Item("UMID")
                End With
        End Select
    End Sub
#End Region


#Region "EventS"
    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not IsCheckDetail() Then Exit Sub


        With List
            ' If PlanSave fails, the grid keeps the unsaved edits and the form stays in edit mode.
            If Not .PlanSave Then Exit Sub
        End With
        ' Reloading shows the saved data and resets iStatus through DataSourceChanged.
        DataFind()
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo searches again instead of reverting rows in place.
        JS_FindBar1.Find()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()

        JS_FindBar1.Enabled = CanClose
        '=========================================================================
        With dgvList
            ' The grid is writable only in edit mode; modes 0 and 1 keep it read-only.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = Utils.DefaultBoolean.False
            .ActiveFilter.Clear()
        End With
    End Sub
#End Region

End Class
