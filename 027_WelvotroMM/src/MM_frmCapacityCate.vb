' Maintains a grid of capacity settings that link a machine category to an item plan, with
' standard plan hours and plan days per month. Rows are loaded from a stored procedure into
' ListData, which stays bound to the grid and is edited in place. Saving first validates the rows,
' then writes them through a second stored procedure and reloads. The shared iStatus value gates
' editing: a load sets it to 0 or 1, Edit sets it to 3, and both cell-change handling and the
' grid's read-only flag act only above 1.
Option Compare Text
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports Welvotro.SVR
Imports Welvotro.CL
Imports Welvotro.Libs
Public Class MM_frmCapacityCate
    ''' <summary>
    ''' Holds the table bound to the grid; grid edits and deletions land here, and both validation
    ''' and save read it.
    ''' </summary>
    Private Property ListData As DataTable
    '============================================================================================================== CONTROL  
    Private Sub Grid()
        '****************************************************************
        '* DANG TAT CA CAC COT
        '****************************************************************
        dgcList.Dock = DockStyle.Fill
        ' The saved column layout is looked up under the menu ID plus "C".
        Dim gl As New Libs.JS_GridLayout
        With gl
            .GridID = MenuAllow.MenuID + "C"
            .GridView = dgvList
            .GridLayout()
        End With

        '****************************************************************
        '* THUOC TINH CUA DATAGRID
        '****************************************************************
        dgvList.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True                                'Add From Grid 
        dgvList.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True                             'Delete From Grid
        '****************************************************************
        '* CAC COT DANG COMBOBOX
        '****************************************************************
        Dim cbo As JS_ComboX = TryCast(dgvList.Columns("ItemPlanID").ColumnEdit, JS_ComboX) 'Item Plan
        ' Only unlocked item plans are offered in the ItemPlanID editor; CellValueChanged later
        ' looks up the chosen plan in this same combo's data.
        With New CL_cmbItemPlan
            .ComboX = cbo
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    Private Sub DataLoad()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spCapacityCate_Load"
            .SqlParaClear()

            ' ListData is replaced before rebinding, so DataSourceChanged, raised by the next
            ' assignment to the grid, counts the rows of the new table.
            ListData = .ReturnDataTable
        End With

        JS_Data.JS_FixNull(ListData)
        dgcList.DataSource = ListData
        dgvList.BestFitColumns()
    End Sub
    Private Function DataSave() As Boolean

        '************************************
        'Xu ly dong cua luoi: STARTEDIT
        '************************************
        For r As Integer = 0 To ListData.Rows.Count - 1
            If ListData.Rows(r).RowState = DataRowState.Deleted Then Continue For
            ' Modified rows are accepted first, so each remaining row reaches TableSave marked
            ' Added while deleted rows stay Deleted.
            If ListData.Rows(r).RowState = DataRowState.Modified Then ListData.Rows(r).AcceptChanges()
            ' A new grid row is already Added and passes both checks unchanged; rows in states
            ' Unchanged, Modified, Added and Deleted end as Added, Added, Added and Deleted.
            If ListData.Rows(r).RowState = DataRowState.Unchanged Then ListData.Rows(r).SetAdded()
            ListData.Rows(r).EndEdit()
        Next

        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spCapacityCate_Save"
            .SqlParaClear()
            ' Each parameter is bound by name to the ListData column that supplies its value for
            ' every row TableSave sends.
            .SqlParaAdd("@MacCateID", SqlDbType.VarChar, 25, "MacCateID")
            .SqlParaAdd("@ItemPlanID", SqlDbType.VarChar, 25, "ItemPlanID")
            .SqlParaAdd("@PlanHourStd", SqlDbType.Decimal, 18, "PlanHourStd")
            .SqlParaAdd("@PlanMonDay", SqlDbType.Decimal, 18, "PlanMonDay")

            Return .TableSave(ListData)
        End With
    End Function
    Private Function IsCheckDetail() As Boolean
        Dim ck As Boolean = True
        dgvList.ErrorReset()
        ' Commits pending grid edits first; rows deleted in the grid stay in the table as
        ' Deleted so the save can remove them.
        For Each row As DataRow In ListData.Rows
            If row.RowState <> DataRowState.Deleted Then row.EndEdit()
        Next

        With ListData
            For r As Integer = 0 To .Rows.Count - 1
                If .Rows(r).RowState = DataRowState.Deleted Then Continue For
                .Rows(r).ClearErrors()
                ' Checks apply only when PlanHourStd is above zero: PlanHourStd 8 with PlanMonDay
                ' 0 flags PlanMonDay, while PlanHourStd 0 skips both checks.
                If .Rows(r).Item("PlanHourStd") > 0 Then
                    ' UMIDI is filled from the chosen item plan in CellValueChanged; Equals
                    ' compares the boxed values exactly, so a differing case or type fails.
                    If Not .Rows(r).Item("UMID").Equals(.Rows(r).Item("UMIDI")) Then .Rows(r).SetColumnError("UMID", "Đơn vị tính đo năng lực máy <> Đơn vị tính mặt hàng lập kế hoạch.")
                    If .Rows(r).Item("PlanMonDay") <= 0 Then
                        .Rows(r).SetColumnError("PlanMonDay", "Ô (Cell) này bắt buộc nhập.")
                        ' The column is shown so the flagged cell can be seen.
                        dgvList.Columns("PlanMonDay").Visible = True
                    End If
                End If

                If .Rows(r).HasErrors Then .Rows(r).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            ' DataTable.HasErrors is true when any row has an error, so one bad row blocks the
            ' whole save.
            If .HasErrors Then ck = False
        End With

        Return ck
    End Function

    '============================================================================================================== FORM 
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Grid()
        Call DataLoad()
    End Sub
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Both results are 1 or less, so after every load the grid is read-only and cell handling
        ' is off until Edit raises iStatus.
        iStatus = IIf(ListData.Rows.Count > 0, 1, 0)
    End Sub
    Private Sub dgvList_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvList.CellValueChanged
        If iStatus <= 1 Then Exit Sub

        ' Changing ItemPlanID copies the plan's name and unit into the row, which gives validation
        ' the unit to compare against UMID.
        Dim r As DataRow = dgvList.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "ItemPlanID"
                Dim ce As JS_ComboX = TryCast(dgvList.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If ce Is Nothing Then Exit Sub
                Dim s As String = dgvList.GetRowCellValue(e.RowHandle, e.Column.Name)
                ' If the key has no matching plan row, the name and unit are left as they were.
                Dim dr = ce.GetDataSourceRowByKeyValue(s) : If dr Is Nothing Then Exit Sub
                With r
                    .Item("ItemPlanName1") = dr.Item("ItemPlanName1")
                    .Item("UMIDI") = dr.Item("UMID")
                End With
        End Select
    End Sub


    '============================================================================================================== ACTIONBAR
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Reloading replaces ListData and rebinds it, discarding unsaved edits and resetting
        ' iStatus to 0 or 1.
        DataLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Validation runs first so nothing is sent while any row has errors; a reload follows only
        ' a successful save.
        If Not IsCheckDetail() Then Exit Sub
        If Not DataSave() Then Exit Sub
        DataLoad()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgvList
            ' The grid is editable only when iStatus is above 1, such as 3 after Edit.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
        End With
    End Sub
End Class
