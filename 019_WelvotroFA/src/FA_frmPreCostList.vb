' Loads, edits and saves the pre-cost allocation rows for one period and branch in a grid. On load
' the form fills the branch combo and configures the grid and its lookup editors. The Data button
' or the Edit action then fills the shared List instance through DataGet. iStatus drives control
' state: at 1 or below the filters are usable and the grid is read-only, and above 1 the grid is
' editable and account changes copy flags into the row. Save validates every row, writes through
' TmpSave then ListSave under a new session id, and reloads.
Option Compare Text
Imports Welvotro.Libs
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid

Public Class FA_frmPreCostList
    Inherits Libs.JS_Form
    ''' <summary>
    ''' Table List
    ''' </summary>
    ''' <remarks></remarks>
    Private Property List As New FA_clsPreCostList
#Region "Form Functions"
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        '-Load Grid Layout
        Dim oGrd1 As New Libs.JS_GridLayout
        ' The saved layout is restored by menu ID before the options below are applied.
        With oGrd1
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
        '-Grid Register
        With dgvList
            ' StatusChanged sets AllowAddRows back to False, so this value holds only until the
            ' first status change.
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
        Dim cboPeriod As Libs.JS_ComboX
        ' Each lookup editor is found by column name; TryCast yields Nothing if that column's
        ' editor is not a JS_ComboX.
        cboPeriod = TryCast(dgvList.Columns("PeriodID").ColumnEdit, Libs.JS_ComboX)
        With New CL.AD_cmbPeriodList
            .ComboX = cboPeriod
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With
        Dim cboAccount As Libs.JS_ComboX
        cboAccount = TryCast(dgvList.Columns("AlloAcctID").ColumnEdit, Libs.JS_ComboX)
        With New CL.CL_cmbAccountList
            .ComboX = cboAccount
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount=7))"
            .DataLoad()
        End With
        Dim cboProject As Libs.JS_ComboX
        cboProject = TryCast(dgvList.Columns("ProjID").ColumnEdit, Libs.JS_ComboX)
        With New CL.CL_cmbProjectList
            .ComboX = cboProject
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim cboJob As Libs.JS_ComboX
        cboJob = TryCast(dgvList.Columns("JobID").ColumnEdit, Libs.JS_ComboX)
        With New CL.CL_cmbJobList
            .ComboX = cboJob
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim cboCost As Libs.JS_ComboX
        cboCost = TryCast(dgvList.Columns("CostID").ColumnEdit, Libs.JS_ComboX)
        With New CL.CL_cmbCostList
            .ComboX = cboCost
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Both the grid and the action bar are bound to the same ListBind, so they share one current
    ''' row. iStatus ends at 1 when rows came back and at 0 when none did.
    ''' </summary>
    Private Sub DataGet()
        '-Lấy dữ liệu xuất ra bằng chứng từ
        List.PeriodID = AP_PeriodDate1.PeriodID1
        List.BranchID = cmbBranchID.Text
        List.ListLoad()
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        '-Thiết lập trạng thái Control
        iStatus = IIf(List.ListData.Rows.Count > 0, 1, 0)
    End Sub

    ''' <summary>
    ''' AcceptChanges runs first, so deleted rows are dropped and every remaining row is Unchanged
    ''' before the checks.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim _bolOK As Boolean = True
        'Kiểm tra sự hợp lệ dữ liệu trên lưới của phần chi tiết 1
        List.ListData.AcceptChanges()
        With List.ListData
            For i As Int32 = 0 To .Rows.Count - 1
                ' Clears errors left by an earlier failed Save, so only the current problems stay
                ' marked.
                .Rows(i).ClearErrors()     'Xóa lỗi của dòng i trước trong bảng Table
                If JS_IsNull(.Rows(i)("PeriodID"), "").Equals("") Then .Rows(i).SetColumnError("PeriodID", "Ô (Cell) này bắt buộc nhập.")
                If JS_IsNull(.Rows(i)("AlloAcctID"), "").Equals("") Then .Rows(i).SetColumnError("AlloAcctID", "Ô (Cell) này bắt buộc nhập.")
                ' PreLife must be positive, so 0 or -3 is flagged.
                If .Rows(i)("PreLife") <= 0 Then .Rows(i).SetColumnError("PreLife", "Ô (Cell) này bắt buộc nhập.")
                ' Project, job and cost are required only when the matching flag is 1. Those flags
                ' are copied from the chosen account in CellValueChanged.
                If .Rows(i)("IsProj") = 1 Then
                    If JS_IsNull(.Rows(i)("ProjID"), "").Equals("") Then .Rows(i).SetColumnError("ProjID", "Ô (Cell) này bắt buộc nhập.")
                End If
                If .Rows(i)("IsJob") = 1 Then
                    If JS_IsNull(.Rows(i)("JobID"), "").Equals("") Then .Rows(i).SetColumnError("JobID", "Ô (Cell) này bắt buộc nhập.")
                End If
                If .Rows(i)("IsCost") = 1 Then
                    If JS_IsNull(.Rows(i)("CostID"), "").Equals("") Then .Rows(i).SetColumnError("CostID", "Ô (Cell) này bắt buộc nhập.")
                End If
                ' The row-level message lets the grid mark the whole row, not just the cell.
                If .Rows(i).HasErrors Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            ' The table reports errors if any row still has one, so a single bad cell blocks the
            ' save.
            If .HasErrors Then _bolOK = False
        End With
        Return _bolOK
    End Function
#End Region

#Region "Form Events"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        AP_PeriodDate1.DataLoad()
        With New CL.AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        GridList()
        ' Starts at 0, so the grid stays read-only until data is loaded and Edit is pressed.
        iStatus = 0
    End Sub

    Private Sub dgvList_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvList.CellValueChanged
        ' Ignores changes made outside edit mode, such as those from loading data.
        If iStatus <= 1 Then Exit Sub
        Dim _row As DataRow = dgvList.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "AlloAcctID"
                Dim Combo As Libs.JS_ComboX = _
                            TryCast(dgvList.Columns(e.Column.Name).ColumnEdit, Libs.JS_ComboX)
                If Combo Is Nothing Then Exit Sub
                Dim strCustID As String = dgvList.GetRowCellValue(e.RowHandle, e.Column.Name)
                ' Finds the chosen account's row in the combo source. For example, an account
                ' whose IsJob is 1 makes JobID required at save.
                Dim DR As Object = Combo.GetDataSourceRowByKeyValue(strCustID)
                If DR Is Nothing Then Exit Sub
                With _row
                    .Item("IsJob") = DR.Item("IsJob")
                    .Item("IsCost") = DR.Item("IsCost")
                    .Item("IsProj") = DR.Item("IsProj")
                End With
        End Select
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        DataGet()
        ' Loads fresh rows first; 3 then makes the grid editable.
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Save stops at the first failure and leaves the edits in place. On success, DataGet
        ' reloads and resets iStatus to 0 or 1, which ends edit mode.
        If Not IsCheckDetail() Then Exit Sub
        List.SessionID = JS_NewID()
        If Not List.TmpSave() Then Exit Sub
        If Not List.ListSave() Then Exit Sub
        DataGet()
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Discards unsaved edits by reloading from the source.
        DataGet()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The filters are locked while editing, so the period or branch can't change under edited
        ' rows.
        AP_PeriodDate1.Enabled = iStatus <= 1
        cmbBranchID.Enabled = iStatus <= 1
        btnData.Enabled = iStatus <= 1
        With dgvList
            .OptionsBehavior.Editable = IIf(iStatus > 1, True, False)
            .OptionsBehavior.AllowAddRows = DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            ' Any filter or sort is cleared on each status change.
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
    End Sub
#End Region

    Private Sub btnData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnData.Click
        JS_ErrorPro.Clear()
        ' A period validation error blocks the load.
        If AP_PeriodDate1.IsErrorValidate = True Then Exit Sub
        DataGet()
    End Sub
End Class
