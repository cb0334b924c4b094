' Edits employees' job assignments (department, job title, level, decision number, effective date,
' remarks) for one pay period in a grid. On load, IniGrid binds the lookup editors and the period
' combo, then FindBarLoad sets default filters and runs a find. Each find fills ListData from
' HR_spEmpJob_Find and binds it to both the grid and the action bar. The action bar status iStatus
' decides editability: Edit sets it to 3 after a period-lock check, Save validates, writes the
' rows and reloads, and Undo finds again. Option Compare Text makes string comparisons here
' case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.ButtonPanel
Imports DevExpress.XtraBars.Docking2010


Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.SVR
Imports Welvotro.FR

Public Class HR_frmEmpJobE
    ''' <summary>
    ''' ListData is shared by loading, validation, saving, the grid and the action bar. Each
    ''' ListLoad replaces it with a new table, so DataFind has to rebind the grid and action bar
    ''' afterwards.
    ''' </summary>
    Private Property ListData As DataTable = New DataTable

    Private Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpJob_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            ' The period's Date2 column goes in, with Today as the second argument.
            .SqlParaAdd("@Date2", cmbPeriodID.GetColumnValue("Date2", Today))
            ' Where comes from the find bar, which starts with the default branch and not-quit
            ' filters set in FindBarLoad.
            .SqlParaAdd("@Where", JS_FindBar1.Where)
            ListData = .ReturnDataTable
        End With
    End Sub

    Private Function ListSave() As Boolean
        Dim n As Integer
        ' EndEdit commits pending edits on each live row so TableSave sees them. Rows already
        ' marked deleted are skipped.
        For n = 0 To ListData.Rows.Count - 1
            If ListData.Rows(n).RowState = DataRowState.Deleted Then Continue For
            ListData.Rows(n).EndEdit()
        Next n

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpJob_Save"
            .SqlParaClear()
            ' In these four-argument calls, the last argument names the ListData column that
            ' supplies each row's value.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 20, "EmpRowID")
            .SqlParaAdd("@BranchID", SqlDbType.VarChar, 10, "BranchID")
            .SqlParaAdd("@DepartID", SqlDbType.VarChar, 20, "DepartID")
            .SqlParaAdd("@JobTitleID", SqlDbType.VarChar, 20, "JobTitleID")
            .SqlParaAdd("@JobLevel", SqlDbType.NVarChar, 20, "JobLevel")
            .SqlParaAdd("@DecisionNo", SqlDbType.NVarChar, 20, "DecisionNo")
            .SqlParaAdd("@Date1", SqlDbType.DateTime, 18, "Date1")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 200, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 200, "Remark2")

            ' CreatorID and iSave are the same for every row sent.
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", 3)
            ' The result of TableSave decides whether ClickSave reloads the grid.
            Return .TableSave(ListData)
        End With
    End Function

    ''' <summary>
    ''' No rows are sent from the client. The procedure works from the user ID and output name, and
    ''' a True result from ExecNonTrans triggers a reload.
    ''' </summary>
    Private Function ListImp() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpJob_Imp"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function

#Region "Khai bao bien dung chung"
    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill

        With New JS_GridLayout
            ' The layout key is the menu ID plus "E", so this grid's saved layout is kept apart
            ' from the others under the same menu.
            .GridID = MenuAllow.MenuID + "E"
            .GridView = dgvList
            .Layout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.False
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
        End With
        'Phong ban
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        ' CellValueChanged later reads lookup rows from these same editors to fill BranchID and
        ' JobTitleName1.
        Dim DepartID As JS_SearchX = TryCast(dgvList.Columns("DepartID").ColumnEdit, JS_SearchX)
        With New CL_slkDepartList
            .IsAllow = True
            .SearchX = DepartID
            .DataSet(JS_dtDepart.Copy)
        End With

        'Chuc danh
        Dim JobTitleID As JS_SearchX = TryCast(dgvList.Columns("JobTitleID").ColumnEdit, JS_SearchX)
        With New CL_slkJobTitle
            .SearchX = JobTitleID
            ' Only job titles with IsLocked=0 are offered.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        'Chon only 1 ky luong
        With New AD_cmbPeriodList
            .Combo = cmbPeriodID
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With

        ' Preselecting the current period raises TextChanged, which clears ListData. The table is
        ' still empty at this point.
        cmbPeriodID.Text = JS_PeriodID
    End Sub

    ''' <summary>
    ''' Both default conditions, BranchID = JS_BranchID and IsQuited = 0, are registered before
    ''' FindLoad("HRE"). Find then runs the first search right away, and Undo later calls it again
    ''' to reload.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim FindDF As JS_Find = New JS_Find
        With FindDF
            .DataField = "BranchID"
            .DataFunc = "="
            .DataValue = JS_BranchID
        End With

        Dim FindDF2 As JS_Find = New JS_Find
        With FindDF2
            .DataField = "IsQuited"
            .DataFunc = "="
            .DataValue = 0
        End With

        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(FindDF)
            .FindDefaultAdd(FindDF2)
            .FindLoad("HRE")
            .Find()
        End With
    End Sub

    Private Sub DataFind()
        ' Sorting is cleared before the table is replaced. Rebinding raises DataSourceChanged,
        ' which resets iStatus.
        dgvList.ClearSorting()

        ListLoad()
        dgcList.DataSource = ListData

        JS_ActionBar1.DataSource = ListData
    End Sub

    Private Function BefFind() As Boolean
        JS_ErrorPro.Clear()
        ' When JS_ErrorValidate returns True for the period combo, the find stops.
        If JS_ErrorValidate(cmbPeriodID, "") Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Each row's old errors are cleared, then DepartID and JobTitleID are flagged if they are
    ''' DBNull or "". For example, a row with DepartID "D01" and a null JobTitleID gets a column
    ''' error and a row error, the table reports HasErrors, and the save stops.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim Kt As Boolean = True
        dgvList.ErrorReset()

        With ListData
            Dim n As Integer
            For n = 0 To .Rows.Count - 1
                .Rows(n).ClearErrors()
                If .Rows(n)("DepartID") Is DBNull.Value OrElse .Rows(n)("DepartID").Equals("") Then .Rows(n).SetColumnError("DepartID", "Ô (cell) này bắt buộc nhập.")
                If .Rows(n)("JobTitleID") Is DBNull.Value OrElse .Rows(n)("JobTitleID").Equals("") Then .Rows(n).SetColumnError("JobTitleID", "Ô (cell) này bắt buộc nhập.")
                If .Rows(n).HasErrors Then .Rows(n).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next n
            If .HasErrors Then Kt = False
        End With

        Return Kt
    End Function
#End Region

#Region "Cac su kien tren Form"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IniGrid()
        FindBarLoad()
    End Sub

    Private Sub cmbPeriodID_TextChanged(sender As Object, e As EventArgs) Handles cmbPeriodID.TextChanged
        ' Changing the period empties the grid, so rows loaded for another period can't be saved.
        ' The user has to find again.
        ListData.Rows.Clear()
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' iStatus becomes 1 when rows were loaded and 0 when none were.
        iStatus = CByte(IIf(ListData.Rows.Count > 0, 1, 0))
    End Sub

    Private Sub grbList_CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grbList.CustomButtonClick

        Select Case e.Button.Properties.Tag
            Case "Excel"
                With New AP_ImportExcel()
                    .Excel = "HREJ.xlsx"
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        JS_WaitFormShow()
                        If ListImp() Then
                            DataFind()
                        End If
                        JS_WaitFormClose()
                    End If
                End With
        End Select
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        If Not BefFind() Then Exit Sub

        DataFind()
    End Sub

    Private Sub dgvList_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvList.CellValueChanged
        ' Lookups fill fields only in edit status (3). Changes made while viewing or loading are
        ' ignored.
        If iStatus <= 1 Then Exit Sub
        Dim dr As DataRow = dgvList.GetDataRow(e.RowHandle)

        Select Case e.Column.Name
            Case "DepartID", "JobTitleID"
                If dr(e.Column.Name) Is DBNull.Value Then Exit Sub
                Dim slk As JS_SearchX = TryCast(dgvList.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If slk Is Nothing Then Exit Sub

                Dim ID As String = dgvList.GetRowCellValue(e.RowHandle, e.Column.Name)
                ' If no lookup row matches the key, the row is left as it is.
                Dim Row As Object = slk.GetRowByKeyValue(ID)
                If Row Is Nothing Then Exit Sub

                Select Case e.Column.Name
                    Case "DepartID"
                        With dr
                            ' Choosing a department copies that department's BranchID into the
                            ' row, so the saved branch always follows the department.
                            .Item("BranchID") = Row.Item("BranchID")
                        End With

                    Case "JobTitleID"
                        With dr
                            .Item("JobTitleName1") = Row.Item("JobTitleName1")
                        End With
                End Select

        End Select
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        ' If the period is locked, editing is refused and iStatus stays unchanged.
        If JS_PeriodLocked(2, cmbPeriodID.Text, cmbPeriodID) Then Exit Sub
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not IsCheckDetail() Then Exit Sub
        ' The reload after a successful save replaces ListData, which returns the grid to view
        ' status.
        If ListSave() Then DataFind()
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Edits are discarded by reloading from the database with the current filters.
        JS_FindBar1.Find()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        ' The find bar, the period combo and sorting all follow CanClose.
        JS_FindBar1.Enabled = CanClose
        cmbPeriodID.Enabled = CanClose

        With dgvList
            ' The grid is editable only when iStatus is above 1. Adding or deleting rows is off in
            ' every status, and the active filter is cleared on every status change.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.False
            .ActiveFilter.Clear()
        End With

    End Sub
#End Region
End Class
