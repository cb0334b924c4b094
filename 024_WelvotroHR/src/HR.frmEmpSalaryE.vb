' Shows the employee salary records for a chosen payroll period in a grid, and lets the user edit,
' copy, import and save them through stored procedures. On load, Grid builds the grid and its
' combos, and FindBarLoad adds the default filters and calls Find. A search runs BefFind and then
' DataFind, which fills ListData through ListLoad and binds it to the grid and action bar. Saving
' runs IsCheckDetail and then ListSave, and reloads on success. ListData and iStatus are shared by
' every handler. iStatus is 0 or 1 after binding, 3 after Edit and 2 after Copy, and it is sent to
' the save procedure as @SaveCode.
Option Compare Text
Imports Welvotro.Libs

Public Class HR_frmEmpSalaryE
    ''' <summary>
    ''' ListData is replaced by ListLoad, bound in DataFind, edited in place by Copy and written
    ''' back by ListSave.
    ''' </summary>
    Private Property ListData As New DataTable
    Private Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpSalary_Find"

            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@Date1", cmbPeriodID.GetColumnValue("Date1", Today))
            .SqlParaAdd("@Date2", cmbPeriodID.GetColumnValue("Date2", Today))
            ' The filter text includes the default BranchID and IsQuited = 0 conditions that
            ' FindBarLoad adds to the find bar.
            .SqlParaAdd("@Where", JS_FindBar1.Where)

            ' This swaps in a new table object, so the grid still shows the old one until DataFind
            ' rebinds it.
            ListData = .ReturnDataTable

        End With
    End Sub
    Private Function ListSave() As Boolean
        ' EndEdit commits pending cell edits on each row that is not deleted, so TableSave sees
        ' them in the row state.
        For iLoop As Integer = 0 To ListData.Rows.Count - 1
            If ListData.Rows(iLoop).RowState = DataRowState.Deleted Then Continue For
            ListData.Rows(iLoop).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpSalary_Set"

            .SqlParaClear()
            ' Except @SaveCode and @UserID, each parameter here names a source column of ListData
            ' rather than a fixed value.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@DocumentID", SqlDbType.VarChar, 20, "DocumentID")
            .SqlParaAdd("@DocumentDate", SqlDbType.Date, 20, "DocumentDate")
            .SqlParaAdd("@SalaryID", SqlDbType.VarChar, 5, "SalaryID")
            .SqlParaAdd("@Date1", SqlDbType.Date, 20, "Date1")
            .SqlParaAdd("@iDueDay", SqlDbType.Decimal, 18, "iDueDay")
            .SqlParaAdd("@iDayStd", SqlDbType.Decimal, 18, "iDayStd")
            .SqlParaAdd("@iHourStd", SqlDbType.Decimal, 18, "iHourStd")
            .SqlParaAdd("@iDayOff", SqlDbType.Decimal, 18, "iDayOff")
            .SqlParaAdd("@SalaryInsur", SqlDbType.Decimal, 18, "SalaryInsur")
            .SqlParaAdd("@SalaryBasic", SqlDbType.Decimal, 18, "SalaryBasic")
            .SqlParaAdd("@SalaryBonus", SqlDbType.Decimal, 18, "SalaryBonus")
            .SqlParaAdd("@AdvanceAmt", SqlDbType.Decimal, 18, "AdvanceAmt")
            .SqlParaAdd("@AdvanceBonus", SqlDbType.Decimal, 18, "AdvanceBonus")
            .SqlParaAdd("@SkillRate", SqlDbType.Decimal, 18, "SkillRate")
            .SqlParaAdd("@AbcRate", SqlDbType.Decimal, 18, "AbcRate")
            .SqlParaAdd("@IsPIT", SqlDbType.Bit, 2, "IsPIT")
            .SqlParaAdd("@IsSI", SqlDbType.Bit, 2, "IsSI")
            .SqlParaAdd("@IsHI", SqlDbType.Bit, 2, "IsHI")
            .SqlParaAdd("@IsJL", SqlDbType.Bit, 2, "IsJL")
            .SqlParaAdd("@IsUF", SqlDbType.Bit, 2, "IsUF")
            .SqlParaAdd("@IsTrial", SqlDbType.Bit, 2, "IsTrial")
            .SqlParaAdd("@PITID", SqlDbType.VarChar, 10, "PITID")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 200, "Remark")
            ' The mode is passed to the procedure as @SaveCode, for example 2 after Copy or 3
            ' after Edit.
            .SqlParaAdd("@SaveCode", iStatus)
            .SqlParaAdd("@UserID", JS_LoginID)

            ' A True result makes ClickSave reload through DataFind.
            ListSave = .TableSave(ListData)

        End With
    End Function
    ''' <summary>
    ''' Called after the Excel dialog returns OK; a True result triggers a reload.
    ''' </summary>
    Private Function ListImp() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpSalary_Imp"

            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)

            ListImp = .ExecNonTrans
        End With
    End Function
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        Dim objLayout As New JS_GridLayout
        With objLayout
            ' The layout ID is the menu ID with "E" appended.
            .GridID = MenuAllow.MenuID & "E"
            .GridView = dgvList
            .Layout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

        'Load Data
        Dim objPIT As JS_ComboX = TryCast(dgvList.Columns("PITID").ColumnEdit, JS_ComboX)
        With New CL.HI_cmbPITTable
            .ComboX = objPIT
            ' An empty Where loads the PIT list without a filter.
            .Where = ""
            .DataLoad()
        End With

        Dim cmbSalary As JS_ComboX = TryCast(dgvList.Columns("SalaryID").ColumnEdit, JS_ComboX)
        With New CL.AP_cmbSystemList
            .ComboX = cmbSalary
            .FilterID = "SalaryID"
            .DataLoad()
        End With

        'Chọn kỳ tính lương
        With New CL.AD_cmbPeriodList
            .Combo = cmbPeriodID
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With
        ' Setting Text raises TextChanged, which clears the ListData rows.
        cmbPeriodID.Text = JS_PeriodID
    End Sub
    ''' <summary>
    ''' The two default conditions limit results to the current branch and to employees with
    ''' IsQuited = 0, before the saved "HRE" find is loaded and run.
    ''' </summary>
    Private Sub FindBarLoad()
        'Add
        Dim iFind As New JS_Find
        With iFind
            .DataField = "BranchID"
            .DataFunc = "="
            .DataValue = JS_BranchID
        End With

        Dim iFind1 As New JS_Find
        With iFind1
            .DataField = "IsQuited"
            .DataFunc = "="
            .DataValue = 0
        End With

        'Load
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(iFind)
            .FindDefaultAdd(iFind1)
            .FindLoad("HRE")
            .Find()
        End With
    End Sub
    Private Sub DataFind()
        ' Sorting is cleared so the new rows first appear in the order the procedure returns.
        dgvList.ClearSorting()

        ListLoad()
        dgcList.DataSource = ListData

        JS_ActionBar1.DataSource = ListData
    End Sub
    Private Function BefFind() As Boolean
        JS_ErrorPro.Clear()
        ' When the period combo fails validation, the search is cancelled.
        If JS_ErrorValidate(cmbPeriodID, "") Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Marks column and row errors on ListData and returns False if any row has one, which blocks
    ''' the save.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True
        dgvList.ErrorReset()

        With ListData
            For iLoop As Integer = 0 To .Rows.Count - 1
                .Rows(iLoop).ClearErrors()

                'Validate
                If .Rows(iLoop).Item("SalaryID") Is DBNull.Value OrElse .Rows(iLoop).Item("SalaryID").Equals("") Then .Rows(iLoop).SetColumnError("SalaryID", "Ô này bắt buộc nhập.")
                If .Rows(iLoop).Item("PITID") Is DBNull.Value OrElse .Rows(iLoop).Item("PITID").Equals("") Then .Rows(iLoop).SetColumnError("PITID", "Ô này bắt buộc nhập.")

                ' Example: SalaryBonus 5,000,000 and AdvanceBonus 6,000,000 flags both cells;
                ' equal values pass.
                If .Rows(iLoop).Item("SalaryBonus") < .Rows(iLoop).Item("AdvanceBonus") Then
                    .Rows(iLoop).SetColumnError("SalaryBonus", "Mức lương BSC phải >= Lương tạm ứng BSC")
                    .Rows(iLoop).SetColumnError("AdvanceBonus", "Mức lương BSC phải >= Lương tạm ứng BSC")
                End If

                ' The row-level error lets the grid mark the whole row, not only the cell.
                If .Rows(iLoop).HasErrors Then .Rows(iLoop).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next

            If .HasErrors Then IsCheckDetail = False
        End With
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Grid()
        FindBarLoad()
        ' The menu item's Tag "Copy" is the case handled in MenuClick.
        JS_ActionBar1.MenuItemAdd("btnEdit", "mnuCopy", "Sao chép (tạo mức lương mới.)", "Copy", My.Resources.Notes2)
    End Sub
    Private Sub cmbPeriodID_TextChanged(sender As Object, e As EventArgs) Handles cmbPeriodID.TextChanged
        ' Rows.Clear removes rows without marking them deleted, so nothing from the previous
        ' period stays in the table for a save.
        ListData.Rows.Clear()
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Binding sets a view mode: 1 when rows exist, 0 when empty. Both leave the grid
        ' read-only.
        iStatus = IIf(ListData.Rows.Count > 0, 1, 0)
    End Sub
    Private Sub grbList_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Select Case e.Button.Properties.Tag
            Case "Excel" 'Excel 
                Dim mForm As New AP_ImportExcel
                With mForm
                    ' Names the Excel file used by the import dialog.
                    .Excel = "HRES.xlsx"
                    If .ShowDialog = DialogResult.OK Then
                        JS_WaitFormShow()
                        If ListImp() Then DataFind()
                        JS_WaitFormClose()
                    End If
                End With
        End Select
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        If BefFind() = False Then Exit Sub
        DataFind()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' If the period is locked, edit mode is not entered.
        If JS_PeriodLocked(2, cmbPeriodID.Text, cmbPeriodID) Then Exit Sub
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If IsCheckDetail() = False Then Exit Sub
        If ListSave() Then DataFind()
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        DataFind()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()

        ' The find bar, period combo and sorting follow CanClose.
        JS_FindBar1.Enabled = CanClose
        cmbPeriodID.Enabled = CanClose

        With dgvList
            ' The grid is editable only when iStatus is above 1, meaning 2 after Copy or 3 after
            ' Edit.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False

            .ActiveFilter.Clear()
            ' Date1 is editable only in copy mode (iStatus 2).
            .Columns("Date1").OptionsColumn.AllowEdit = IIf(iStatus = 2, True, False)
        End With
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            'Chức năng: Tăng lương 
            Case "Copy"
                If JS_PeriodLocked(2, cmbPeriodID.Text, cmbPeriodID) Then Exit Sub
                ' vDate is the start date of the selected period.
                Dim vDate As Date = cmbPeriodID.GetColumnValue("Date1", Today)

                iStatus = 2 'gán iStatus = 2(=SV_ADD) , dể copy
                ' Every row in ListData is restamped, not only selected ones, and the next save
                ' sends them with SaveCode 2.
                For Each rowSel As DataRow In ListData.Rows
                    With rowSel
                        .Item("Date1") = vDate 'Kỳ tính lương
                        .Item("Date2") = JS_EndDate 'Kỳ tính lương
                    End With
                Next
        End Select
    End Sub
End Class
