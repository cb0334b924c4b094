' Builds a data-collection screen where the user picks a branch, periodic type, period, class and
' index, loads or imports matching rows into an editable grid, and saves or deletes them. Every
' action copies the selector values into the shared HK_clsCollect held in List and then binds
' List.ListData to the grid. The iStatus value drives the editing flow: 0 means no rows are loaded
' and 1 means rows are loaded, both set from the row count after each bind, while 3 is set only by
' Edit. The grid is editable only while iStatus is above 1.
Imports Welvotro.Libs
Imports Welvotro.CL

Public Class HK_frmCollect
    ''' <summary>
    ''' Shared by every handler: it holds the selection criteria, runs the load, import, delete and
    ''' save calls, and exposes the resulting ListData table.
    ''' </summary>
    Private Property List As New HK_clsCollect

#Region " Ini Form "
    Private Sub IniForm()
        dgcList.Dock = DockStyle.Fill

        '-->Ini layout
        With New Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With

        '-->Load Combo
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 2
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL.AP_cmbSystemList
            .Combo = cmbPeriodic
            .FilterID = "Periodic"
            .DataLoad()
        End With

        With New AD_cmbPeriodList
            .Combo = cmbPeriodID
            .iRange = 0
            .iPeriodic = 0
            .DataLoad()
        End With

        With New HKcmbClass
            .Combo = cmbClassID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New HKcmbIndex4
            .Combo = cmbIndex4ID
            .Where = " WHERE (I4.IsLocked=0)"
            .DataLoad()
        End With

        ' Selectors start on the session's branch and period with monthly periodic; setting
        ' cmbPeriodID.Text fires its TextChanged handler, which fills the date fields.
        cmbBranchID.Text = JS_Common.JS_BranchID
        cmbPeriodic.Text = "M"
        cmbPeriodID.Text = JS_Common.JS_PeriodID

        ' These boxes are hidden at zero width but still hold the index rules that the grid
        ' editor, the lookup button and the Calc button read.
        txtValueRule.Width = 0
        txtScoreRule.Width = 0
    End Sub
#End Region

#Region " Data Func "
    Private Function BefData() As Boolean
        JS_Common.JS_ErrorPro.Clear()

        ' VB's Or does not short-circuit, so all five JS_ErrorValidate calls run even after one of
        ' them returns True.
        If JS_Funs.JS_ErrorValidate(cmbBranchID, "") Or JS_Funs.JS_ErrorValidate(cmbPeriodic, "") Or JS_Funs.JS_ErrorValidate(cmbPeriodID, "") Or JS_Funs.JS_ErrorValidate(cmbClassID, "") Or JS_Funs.JS_ErrorValidate(cmbIndex4ID, "") Then Return False

        ' The period ID must fit the periodic type. For "Y" the ID must be 4 characters long. For
        ' "H" or "Q" it must contain that letter. For "M" it must be 7 characters long and must
        ' not contain "M", so a 7-character ID with no "M" passes.
        Select Case cmbPeriodic.Text
            Case "Y"
                If cmbPeriodID.Text.Length <> 4 Then
                    JS_Common.JS_ErrorPro.SetError(cmbPeriodID, "Giá trị anh/chị chọn không phù hợp.")
                    Return False
                End If

            Case "H", "Q"
                If Not cmbPeriodID.Text.Contains(cmbPeriodic.Text) Then
                    JS_Common.JS_ErrorPro.SetError(cmbPeriodID, "Giá trị anh/chị chọn không phù hợp.")
                    Return False
                End If

            Case "M"
                If cmbPeriodID.Text.Length <> 7 Then
                    JS_Common.JS_ErrorPro.SetError(cmbPeriodID, "Giá trị anh/chị chọn không phù hợp.")
                    Return False
                ElseIf cmbPeriodID.Text.Contains(cmbPeriodic.Text) Then
                    JS_Common.JS_ErrorPro.SetError(cmbPeriodID, "Giá trị anh/chị chọn không phù hợp.")
                    Return False
                End If

        End Select

        Return True
    End Function

    ''' <summary>
    ''' isImp chooses between ListImp, which runs after an Excel import, and ListLoad. Rebinding the
    ''' grid's DataSource triggers dgvList_DataSourceChanged, which resets iStatus unless it is
    ''' above 1.
    ''' </summary>
    Private Sub DataLoad(ByVal isImp As Boolean)
        With List
            .BranchID = cmbBranchID.Text
            .Periodic = cmbPeriodic.Text
            .PeriodID = cmbPeriodID.Text
            .ClassID = cmbClassID.Text
            .Index4ID = cmbIndex4ID.Text
            .ValueDate = cldValueDate.DateTime

            If isImp Then
                .ListImp()
            Else
                .ListLoad()
            End If

        End With

        dgcList.DataSource = List.ListData
    End Sub
#End Region

#Region " Me control "
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniForm()
        iStatus = 0
    End Sub
#End Region

#Region " Combo Event "
    Private Sub cmbPeriodID_TextChanged(sender As Object, e As EventArgs) Handles cmbPeriodID.TextChanged
        cldDate1.DateTime = cmbPeriodID.GetColumnValue("Date1", Today)
        cldDate2.DateTime = cmbPeriodID.GetColumnValue("Date2", Today)
        ' The value date follows the end date of the chosen period.
        cldValueDate.DateTime = cldDate2.DateTime
    End Sub

    Private Sub cmbClassID_TextChanged(sender As Object, e As EventArgs) Handles cmbClassID.TextChanged
        txtClassName.Text = cmbClassID.GetColumnValue("ClassName1")
    End Sub

    Private Sub cmbIndex4ID_TextChanged(sender As Object, e As EventArgs) Handles cmbIndex4ID.TextChanged
        txtIndex4Name.Text = cmbIndex4ID.GetColumnValue("Index4Name1")
        txtUMName.Text = cmbIndex4ID.GetColumnValue("UMName")
        ' ValueRule "L" makes values chosen from a lookup list, and "C" enables the Calc button.
        txtValueRule.Text = cmbIndex4ID.GetColumnValue("ValueRule")
        txtScoreRule.Text = cmbIndex4ID.GetColumnValue("ScoreRule")
    End Sub
#End Region

#Region " Grid event "
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' While editing (iStatus above 1), a rebind must not drop the status back to 0 or 1.
        If iStatus > 1 Then Exit Sub
        iStatus = IIf(List.ListData.Rows.Count <= 0, 0, 1)
    End Sub

    Private Sub dgvList_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgvList.ShowingEditor
        Select Case dgvList.FocusedColumn.Name
            Case "ValueX"
                ' Under rule "L", ValueX cannot be typed; it is filled only through the ValueID
                ' lookup below.
                e.Cancel = txtValueRule.Text.Equals("L")
        End Select
    End Sub

    Private Sub dgvList_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvList.ButtonEditClick
        If Not txtValueRule.Text.Equals("L") Then Exit Sub

        ' The lookup copies ValueID, ValueName1 and ValueX from the row picked in HK_frmIndex4Val
        ' into the focused grid row.
        Dim iRow As DataRow = dgvList.GetDataRow(dgvList.FocusedRowHandle)
        If iRow Is Nothing Then Exit Sub

        If dgvList.FocusedColumn.Name.Equals("ValueID") Then
            With New HK_frmIndex4Val
                .IsGet = True
                .MenuAllow = MenuAllow.Clone
                .MenuAllow.MenuID = "HKI4X"
                .Index4ID = cmbIndex4ID.Text
                .Index4Name = txtIndex4Name.Text

                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Dim selRow As DataRow = .SelectedRow
                    With iRow
                        .Item("ValueID") = selRow.Item("ValueID")
                        .Item("ValueName1") = selRow.Item("ValueName1")
                        .Item("ValueX") = selRow.Item("ValueX")
                    End With

                    ' EndEdit commits the three assignments to the row, and SetFocusedValue puts
                    ' the new ValueID into the focused cell.
                    iRow.EndEdit()
                    dgvList.SetFocusedValue(iRow("ValueID"))
                End If
                .Dispose()
            End With
        End If
    End Sub
#End Region

#Region " Action bar Event "
    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        If Not BefData() Then Exit Sub

        DataLoad(False)
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()

        ' Selectors are unlocked only when CanClose is true. Excel and Calc follow the opposite
        ' state, and Calc also needs ValueRule "C".
        cmbBranchID.Enabled = CanClose
        cmbPeriodic.Enabled = CanClose
        cmbPeriodID.Enabled = CanClose
        cmbClassID.Enabled = CanClose
        cmbIndex4ID.Enabled = CanClose
        cldValueDate.Enabled = CanClose

        btnExcel.Enabled = Not CanClose
        btnCalc.Enabled = Not CanClose AndAlso txtValueRule.Text.Equals("C")

        With dgvList
            ' The grid becomes writable only when iStatus is above 1, which is the value Edit
            ' sets.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = True
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True

            ' Each status change clears any user filter and sort, so the grid returns to the row
            ' order of ListData.
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' iStatus is set to 1 before reloading so that the DataSourceChanged handler recalculates
        ' it from the reloaded rows.
        iStatus = 1
        DataLoad(False)
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If Not BefData() Then Exit Sub

        ' The order matters here: DataLoad fires DataSourceChanged, which sets iStatus to 0 or 1,
        ' and only after that is iStatus raised to 3 to make the grid editable.
        DataLoad(False)
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' The same six criteria that DataLoad uses are copied first, so ListDel acts on the
        ' current selection; the grid reloads only when ListDel reports success.
        With List
            .BranchID = cmbBranchID.Text
            .Periodic = cmbPeriodic.Text
            .PeriodID = cmbPeriodID.Text
            .ClassID = cmbClassID.Text
            .Index4ID = cmbIndex4ID.Text
            .ValueDate = cldValueDate.DateTime

            If .ListDel() Then
                DataLoad(False)
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        With List
            ' Each save gets a fresh session ID. ListSave runs only if ObjSave succeeds, and
            ' iStatus is set to 1 before the reload so the status is recalculated from the saved
            ' rows.
            .SessionID = JS_Funs.JS_NewID()
            If Not .ObjSave() Then Exit Sub

            If .ListSave() Then
                iStatus = 1
                DataLoad(False)
            End If
        End With
    End Sub
#End Region

#Region " Group Event "
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' The Task and Status panels open only in view state with at least one loaded row, and
        ' they use the MRowID of the first row as the record key.
        If iStatus <> 1 Then Exit Sub
        If Not ((List.ListData.Rows.Count > 0)) Then Exit Sub
        ' A first row whose MRowID equals "" is treated as having no saved record, and the panels
        ' do not open.
        If List.ListData.Rows(0)("MRowID").Equals("") Then Exit Sub

        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim iTask As New AP.AP_clsTasks
                With iTask
                    .MenuID = MenuAllow.MenuID
                    .MRowID = List.ListData.Rows(0)("MRowID")
                    .EntryID = cmbIndex4ID.Text
                    .IsTask = False
                    .IsRef = False
                End With
                AP.Func.AP_ShowTaskPanel(iTask)

            Case "Status"
                Dim iPara As New JS_ParaFR
                With iPara
                    .MenuID = MenuAllow.MenuID
                    .BranchID = cmbBranchID.Text
                    .MRowID = List.ListData.Rows(0)("MRowID")
                    .IsChecked = False
                End With
                AP.Func.AP_ShowEntryPanel(iPara, grbList)
        End Select
    End Sub
#End Region

#Region " Button Event "
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ' Import needs valid selectors, because DataLoad(True) hands them to ListImp once the
        ' import dialog for the HKX1.xlsx workbook closes with OK.
        If Not BefData() Then Exit Sub

        Dim frmImp As New Libs.AP_ImportExcel With {.Excel = "HKX1.xlsx"}
        If frmImp.ShowDialog() = Windows.Forms.DialogResult.OK Then DataLoad(True)
        frmImp.Dispose()
    End Sub
#End Region

End Class
