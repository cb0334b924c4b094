' Runs an inventory average-cost calculation for a chosen period and branch, with optional stock
' balancing rows edited in a grid. On load, the form sets up the branch box, period dates, pass
' count and the grid, which is bound to an IM_clsViewAvg instance. That instance holds the run
' parameters (ParaFR), the balancing rows and the branch list. On the run click the steps go in a
' fixed order: BefRun checks the dates and rows and saves the grid, the screen choices are copied
' into ParaFR, RunAvg deletes and recalculates, and RunScale balances. A failing step writes a
' message to the print bar and stops the later ones.
Option Compare Text
Public Class IM_frmViewAvg2
    Public Property BranchID As String = Libs.JS_Common.JS_BranchID
    ''' <summary>
    ''' When left empty, the period control keeps the dates it loads itself; otherwise Me_Load
    ''' copies PeriodID, Date1, Date2 and iData into the controls.
    ''' </summary>
    Public Property PeriodID As String = ""
    Public Property Date1 As Date
    Public Property Date2 As Date
    Public Property iData As Byte
    ''' <summary>
    ''' A value of 3 makes Me_Load start with balancing off and three cost passes; any other value
    ''' starts with balancing on and zero passes.
    ''' </summary>
    Public Property iStep As Integer = -1
    ''' <summary>Costs by lot (@IsLot); IM_frmViewAvg1 runs the same screen with it off.</summary>
    Protected Property IsLot As Boolean = True

    ''' <summary>
    ''' Every step reads or writes through this one instance: its parameters, its balancing rows
    ''' bound to the grid, and its branch list.
    ''' </summary>
    Private Property ItemAVG As New IM_clsViewAvg
    Private Property Time1 As Date
    ''' <summary>
    ''' Taken from ItemAVG.BranchList at each click, before any step runs, and walked by RunScale
    ''' when all branches are chosen.
    ''' </summary>
    Private Property dtBranch As DataTable
    ''' <summary>
    ''' Grid editors are bound here: the account combo lists only accounts whose iAccount equals 7,
    ''' and the project and job lists get copies of the shared tables.
    ''' </summary>
    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        Dim JS_GridLayout As New Libs.JS_GridLayout
        With JS_GridLayout
            .GridID = "IMZ1"
            .GridView = dgvList
            .Layout()
        End With

        With dgvList
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        Dim CL_cmbAccountList As New CL.CL_cmbAccountList
        With CL_cmbAccountList
            .ComboX = TryCast(dgvList.Columns("CostAcctID").ColumnEdit, Global.Welvotro.Libs.JS_ComboX)
            .DataSet(Libs.JS_Data.JS_Linq2Table(Libs.JS_Common.JS_dtAcct.AsEnumerable.Where(Function(row) row.Field(Of Byte)("iAccount") = 7).Select(Function(row) row), Libs.JS_Common.JS_dtAcct))
        End With

        Dim CL_slkProjList As New CL.CL_slkProjList
        With CL_slkProjList
            .SearchX = TryCast(dgvList.Columns("ProjID").ColumnEdit, Global.Welvotro.Libs.JS_SearchX)
            .DataSet(Libs.JS_Common.JS_dtProj.Copy)
        End With

        Dim CL_slkJobList As New CL.CL_slkJobList
        With CL_slkJobList
            .SearchX = TryCast(dgvList.Columns("JobID").ColumnEdit, Global.Welvotro.Libs.JS_SearchX)
            .DataSet(Libs.JS_Common.JS_dtJob.Copy)
        End With
    End Sub
    ''' <summary>
    ''' A False result stops the click handler before anything runs. When AP_spExec("ERP") returns
    ''' True, the run stops without setting a message.
    ''' </summary>
    Private Function BefRun() As Boolean
        If AP.Func.AP_spExec("ERP") Then Return False
        JS_PrintBar1.Msg = ""
        Dim PeriodID1 As String = Libs.JS_Funs.JS_GetPeriodID(AP_PeriodDate1.Date1)
        Dim PeriodID2 As String = Libs.JS_Funs.JS_GetPeriodID(AP_PeriodDate1.Date2)
        ' Because of Option Compare Text these are text comparisons: the start period must sort
        ' after PeriodID0 and the end period must not sort after PeriodID2.
        If PeriodID1 <= AP.AP_Shared.SetupAD.PeriodID0 Then
            JS_PrintBar1.Msg = "Từ ngày sai"
            Return False
        End If
        If PeriodID2 > AP.AP_Shared.SetupAD.PeriodID2 Then
            JS_PrintBar1.Msg = "Đến ngày sai"
            Return False
        End If
        If Not IsCheckDetail() Then Return False
        ' Grid rows are saved only after they pass the checks, so RunScale works on the saved
        ' balancing rows.
        If Not ItemAVG.DataSave Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Checks balancing rows only when balancing is ticked. Errors are cleared and set again on
    ''' each row, and a hidden column with an error is made visible so the error can be seen.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        If chkIsScale.Checked = False Then Return True
        Dim IsNext As Boolean = True
        dgvList.ErrorReset()
        ItemAVG.ScaleList.AcceptChanges()
        For Each DataRow As DataRow In ItemAVG.ScaleList.Rows
            With DataRow
                .ClearErrors()
                If Libs.JS_Funs.JS_IsNull(.Item("CostAcctID"), "").Equals("") Then
                    .SetColumnError("CostAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvList.Columns("CostAcctID").Visible = True
                End If
                ' IsProj and IsJob come from the row's account: on load, and from the chosen one in CellValueChanged.
                If Libs.JS_Funs.JS_IsNull(.Item("IsProj"), 0) = 1 Then
                    If Libs.JS_Funs.JS_IsNull(.Item("ProjID"), "").Equals("") Then
                        .SetColumnError("ProjID", "Ô (Cell) này bắt buộc nhập.")
                        dgvList.Columns("ProjID").Visible = True
                    End If
                End If
                If Libs.JS_Funs.JS_IsNull(.Item("IsJob"), 0) = 1 Then
                    If Libs.JS_Funs.JS_IsNull(.Item("JobID"), "").Equals("") Then
                        .SetColumnError("JobID", "Ô (Cell) này bắt buộc nhập.")
                        dgvList.Columns("JobID").Visible = True
                    End If
                End If
                If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End With
        Next

        ' When any row has an error, the balancing tab is shown and the run stops.
        If ItemAVG.ScaleList.HasErrors Then
            XtraTabControl1.SelectedTabPage = page2
            IsNext = False
        End If

        Return IsNext
    End Function
    ''' <summary>
    ''' The delete step runs first, when ticked, then RunAVG runs nudCount times. With a count of 0
    ''' only the delete happens; with 3 the cost is calculated three times in a row.
    ''' </summary>
    Private Function RunAvg() As Boolean
        If chkIsDel.Checked Then
            If Not ItemAVG.DelScale Then
                JS_PrintBar1.Msg = "Xóa phiếu cân vét kho gặp lỗi."
                Return False
            End If
        End If
        ' The value is limited to 0–10 in Me_Load.
        Dim nTime As Integer = nudCount.Value
        For i = 1 To nTime
            If Not ItemAVG.RunAVG Then
                JS_PrintBar1.Msg = "Tính giá gặp lỗi"
                Return False
            End If
        Next
        Return True
    End Function
    Private Function RunScale() As Boolean
        If chkIsScale.Checked Then
            ' With branches separated and "%" chosen, one balancing run is made per branch, each
            ' with its own EntryID; otherwise the branch in the box is used, or the form's BranchID
            ' property when branches are not separated.
            If AP_Branch1.IsBranch AndAlso AP_Branch1.Text.Equals("%") Then
                For Each Row As DataRow In dtBranch.Rows
                    ItemAVG.ParaFR.BranchID = Row("BranchID")
                    ' The branch is set before GetAutoID, so each branch's run gets a new EntryID.
                    ItemAVG.ParaFR.EntryID = ItemAVG.GetAutoID
                    If Not ItemAVG.RunScale() Then
                        JS_PrintBar1.Msg = "Cân vét kho gặp lỗi."
                        Return False
                    End If
                Next
            Else
                ' When IsBranch is False the box was blanked in Me_Load, so the form's BranchID is
                ' used instead.
                ItemAVG.ParaFR.BranchID = If(AP_Branch1.IsBranch, AP_Branch1.Text, BranchID)
                ItemAVG.ParaFR.EntryID = ItemAVG.GetAutoID
                If Not ItemAVG.RunScale() Then
                    JS_PrintBar1.Msg = "Cân vét kho gặp lỗi."
                    Return False
                End If
            End If
        End If
        Return True
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The grid editors must exist before ItemAVG.DataLoad binds the rows below.
        IniGrid()

        With AP_Branch1
            With .Listed
                .MenuID = MenuAllow.MenuID
                .ListID = "ADB"
                .FilterID = "ADB"
            End With
            .Visible = True
            .IsAllowListed = True
            .Listed.IsMultiSelect = False
            .IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
            ' Branch choice applies when the setup is not dependent or branch averaging is set;
            ' otherwise the box is blank and locked.
            .IsBranch = Not Libs.JS_Common.JS_SetupAP.IsDepend OrElse AP.AP_Shared.SetupIM.IsBranchAvg
            .IsBranchEnable = False
            If .IsBranch Then
                .Text = BranchID
            Else
                .Text = ""
                .TextEnable = False
            End If
        End With

        With AP_PeriodDate1
            .Date1Enable = Libs.JS_Common.JS_IsWelvotro OrElse MenuAllow.iSPC = 10
            .Date2Enable = Libs.JS_Common.JS_IsWelvotro OrElse MenuAllow.iSPC = 10
            ' iRange is 0 when the dates can be edited, and 1 otherwise.
            .iRange = IIf(.Date2Enable, 0, 1)
            .DataLoad()
            If PeriodID.Equals("") = False Then
                .PeriodID = PeriodID
                .Date1 = Date1
                .Date2 = Date2
                AP_iData1.Value = iData
            End If
        End With

        ItemAVG.ParaFR.MenuID = MenuAllow.MenuID
        ItemAVG.DataLoad()
        dgcList.DataSource = ItemAVG.ScaleBind

        nudCount.MinValue = 0
        nudCount.MaxValue = 10
        If iStep = 3 Then
            chkIsDel.Checked = True
            chkIsScale.Checked = False
            nudCount.Value = 3
        Else
            chkIsDel.Checked = True
            chkIsScale.Checked = True
            nudCount.Value = 0
        End If

        ' When the iData control is hidden, its height is removed from the panel and the form so
        ' no gap is left.
        If AP_iData1.Visible = False Then
            Panel1.Height = Panel1.Height - AP_iData1.Height
            Me.Height = Me.Height - AP_iData1.Height
        End If

        chkNoneSet.Visible = Libs.JS_Common.JS_IsWelvotro
        ' With the default step the count loads as 0, so these four controls start disabled; with
        ' iStep 3 (count 3) they start enabled.
        nudCount.Enabled = nudCount.Value > 0
        chkNoneSet.Enabled = nudCount.Value > 0
        chkIsAcct.Enabled = nudCount.Value > 0
        chkIsExpII.Enabled = nudCount.Value > 0
        JS_PrintBar1.PrintEnable = MenuAllow.IsAdd
    End Sub
    ''' <summary>
    ''' Choosing an account copies its IsProj and IsJob flags from the combo's data row into the
    ''' grid row, and IsCheckDetail uses these flags to require a project or job. The handler exits
    ''' if the row, the editor or the account row cannot be found.
    ''' </summary>
    Private Sub CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvList.CellValueChanged
        Select Case e.Column.Name
            Case "CostAcctID"
                Dim DataRow As DataRow
                DataRow = dgvList.GetDataRow(e.RowHandle)
                If DataRow Is Nothing Then Exit Sub
                Dim ComboX As Libs.JS_ComboX
                ComboX = TryCast(dgvList.Columns(e.Column.Name).ColumnEdit, Libs.JS_ComboX)
                If ComboX Is Nothing Then Exit Sub
                Dim CmbValue As String
                CmbValue = dgvList.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim dtRow As Object
                dtRow = ComboX.GetDataSourceRowByKeyValue(CmbValue)
                If dtRow Is Nothing Then Exit Sub
                With DataRow
                    .Item("IsProj") = dtRow.Item("IsProj")
                    .Item("IsJob") = dtRow.Item("IsJob")
                End With
        End Select
    End Sub
    Private Sub ClickRun(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        If Not BefRun() Then Exit Sub

        JS_PrintBar1.Msg = "Đang thực hiện..."
        ' The start time and branch list are captured once per click, so the elapsed time covers
        ' all steps and RunScale uses this list.
        Time1 = Now : dtBranch = ItemAVG.BranchList
        With ItemAVG.ParaFR
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID1 = AP_PeriodDate1.PeriodID1
            .PeriodID2 = AP_PeriodDate1.PeriodID2
            .BranchID = AP_Branch1.Text
            .iData = AP_iData1.Value
            .IsBranch = AP_Branch1.IsBranch
            .IsChecked = chkIsAcct.Checked
            .IsReturn = chkIsDel.Checked
            .IsFooterPrt = chkIsExpII.Checked
            .IsReturn = chkNoneSet.Checked
            ' IsLot is True here; IM_frmViewAvg1 runs the same screen with it False.
            .IsThrilldown = IsLot
        End With
        If Not RunAvg() Then Exit Sub
        If Not RunScale() Then Exit Sub
        ' DateDiff counts minute boundaries crossed, so 10:00:50 to 10:01:10 reports 1 minute, and
        ' 10:00:05 to 10:00:55 reports 0.
        Dim Time2 As Integer = DateDiff(DateInterval.Minute, Time1, Now)
        JS_PrintBar1.Msg = "Tính giá thành công (" & Time2.ToString & " phút)."
    End Sub
End Class
