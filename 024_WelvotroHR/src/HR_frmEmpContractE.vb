' Lists employee contract rows for the selected period, lets the user edit them in a grid and
' saves them back through stored procedures via JS_SVR. ListLoad fills the shared ListData table,
' and DataFind binds it to both the grid and the action bar, so edits, validation and saving all
' work on that one table. Editing starts only after ClickEdit sets iStatus to 3. While editing,
' cell changes keep Date1, Date2, iContractDue and ContractID consistent with each other. Save
' runs IsCheckDetail before ListSave, and a successful save or Excel import reloads the list. Text
' comparison mode also makes the ContractID Select Case matches ignore case.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.CL

Public Class HR_frmEmpContractE
    ''' <summary>
    ''' Shared by loading, binding, validation and saving; DataFind rebinds the grid whenever
    ''' ListLoad replaces it.
    ''' </summary>
    Private Property ListData As New DataTable
    ''' <summary>
    ''' Fills ListData with the contracts for the period's Date1 to Date2 range, limited by the find
    ''' bar's Where text; Today is passed as the fallback value for each date.
    ''' </summary>
    Private Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpContract_Find"

            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@Date1", cmbPeriodID.GetColumnValue("Date1", Today))
            .SqlParaAdd("@Date2", cmbPeriodID.GetColumnValue("Date2", Today))
            .SqlParaAdd("@Where", JS_FindBar1.Where)

            ListData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Commits pending row edits, then sends ListData through the save procedure and returns its
    ''' result.
    ''' </summary>
    Private Function ListSave() As Boolean
        Dim I As Integer
        For I = 0 To ListData.Rows.Count - 1
            ' Deleted rows are skipped because a deleted DataRow cannot be edited or ended.
            If ListData.Rows(I).RowState = DataRowState.Deleted Then Continue For
            ListData.Rows(I).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpContract_Save"

            .SqlParaClear()
            ' Each parameter is bound to the ListData column of the same name, so every changed
            ' row supplies its own values.
            .SqlParaAdd("@RowID", SqlDbType.Int, 18, "RowID")
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 20, "EmpRowID")
            .SqlParaAdd("@DocumentID", SqlDbType.VarChar, 20, "DocumentID")
            .SqlParaAdd("@DocumentDate", SqlDbType.DateTime, 18, "DocumentDate")
            .SqlParaAdd("@ContractID", SqlDbType.VarChar, 18, "ContractID")
            .SqlParaAdd("@iContractDue", SqlDbType.Int, 18, "iContractDue")
            .SqlParaAdd("@Date1", SqlDbType.DateTime, 18, "Date1")
            .SqlParaAdd("@Date2", SqlDbType.DateTime, 18, "Date2")
            .SqlParaAdd("@Ranks", SqlDbType.NVarChar, 200, "Ranks")
            .SqlParaAdd("@Payment", SqlDbType.NVarChar, 200, "Payment")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 200, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 200, "Remark2")
            .SqlParaAdd("@SignID", SqlDbType.VarChar, 20, "SignID")

            ' These two are fixed values for every row, unlike the column-bound parameters above.
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", 3)

            Return .TableSave(ListData)
        End With
    End Function

    ''' <summary>
    ''' Runs the import procedure for the current user and JS_OutputName; the grid reloads only when
    ''' this returns True.
    ''' </summary>
    Private Function ListImp() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpContract_Imp"

            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)

            Return .ExecNonTrans()
        End With
    End Function

    ''' <summary>
    ''' Lays out the grid, loads the editors of the ContractID and SignID columns, and fills the
    ''' period combo.
    ''' </summary>
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            ' The suffix "E" keeps this grid's saved layout apart from other layouts under the
            ' same menu.
            .GridID = MenuAllow.MenuID & "E"
            .GridView = dgvList
            .Layout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With
        '---------------------------------------------------------------------------------------
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        '-----------------------------------------------------------------
        With New AP_cmbSystemList
            ' TryCast yields Nothing if the column editor is not a JS_ComboX.
            .ComboX = TryCast(dgvList.Columns("ContractID").ColumnEdit, JS_ComboX)
            .FilterID = "HRC"
            .DataLoad()
        End With
        '---------------------------------------------------------------------------------------
        With New CL_cmbSigner
            .ComboX = TryCast(dgvList.Columns("SignID").ColumnEdit, JS_ComboX)
            .DataLoad()
        End With
        '---------------------------------------------------------------------------------------
        With New AD_cmbPeriodList
            .Combo = cmbPeriodID
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With
        ' Setting the text raises cmbPeriodID_TextChanged, which clears ListData; the table is
        ' still empty at this point.
        cmbPeriodID.Text = JS_PeriodID
    End Sub

    ''' <summary>
    ''' Adds default filters for the current branch and IsQuited = 0, loads the find settings stored
    ''' under "HRE", then runs the find.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim FI_1 As New JS_Find
        With FI_1
            .DataField = "BranchID"
            .DataFunc = "="
            .DataValue = JS_BranchID
        End With

        Dim FI_2 As New JS_Find
        With FI_2
            .DataField = "IsQuited"
            .DataFunc = "="
            .DataValue = 0
        End With
        '-----------------------------------------------------------------
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(FI_1)
            .FindDefaultAdd(FI_2)
            .FindLoad("HRE")
            .Find()
        End With
    End Sub

    Private Sub DataFind()
        ' Sorting is cleared before rebinding so a previous column sort is not carried over to the
        ' new data.
        dgvList.ClearSorting()
        ListLoad()
        dgcList.DataSource = ListData
        JS_ActionBar1.DataSource = ListData
    End Sub

    ''' <summary>
    ''' Blocks a search when the period combo fails validation.
    ''' </summary>
    Private Function BefFind() As Boolean
        JS_ErrorPro.Clear()
        '----------------------------------------------------
        If JS_ErrorValidate(cmbPeriodID, "") Then Return False
        '----------------------------------------------------
        Return True
    End Function

    ''' <summary>
    ''' Marks row and column errors in ListData and returns False if any row has one.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim bolChk As Boolean = True
        dgvList.ErrorReset()
        With ListData
            Dim I As Integer
            For I = 0 To .Rows.Count - 1
                ' Old errors are cleared first, so each run reports only the problems that still
                ' exist.
                .Rows(I).ClearErrors()
                '-----------------------------------------------------------------------
                If .Rows(I)("ContractID") Is DBNull.Value OrElse .Rows(I)("ContractID").Equals("") Then .Rows(I).SetColumnError("ContractID", "Ô (cell) này bắt buộc nhập.")
                '-----------------------------------------------------------------------
                If DateDiff(DateInterval.Day, .Rows(I)("Date1"), .Rows(I)("Date2")) < 0 Then .Rows(I).SetColumnError("Date1", "Từ ngày phải <= Đến ngày.")
                '--------------------------------------------------------------------------------------
                If .Rows(I).HasErrors Then
                    ' A row-level error is added only when a column error was set above, so the
                    ' grid flags the whole row.
                    .Rows(I).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next
            ' DataTable.HasErrors is True when any row has an error, so a single bad row stops the
            ' save.
            If .HasErrors Then bolChk = False
        End With
        Return bolChk
    End Function

#Region " Chức năng của Form "
    ''' <summary>
    ''' Grid runs first so the period combo is loaded and set before the find bar runs its first
    ''' search.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Grid()
        FindBarLoad()
    End Sub

    Private Sub cmbPeriodID_TextChanged(sender As Object, e As EventArgs) Handles cmbPeriodID.TextChanged
        ' Rows from the previous period are dropped as soon as the period text changes, so they
        ' cannot be saved under a different period.
        ListData.Rows.Clear()
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Sets iStatus to 1 when there is data and 0 when there is none; both values are below the
        ' edit level, so a fresh load is read-only.
        iStatus = IIf(ListData.Rows.Count > 0, 1, 0)
    End Sub

    Private Sub grbList_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        With e.Button.Properties
            Select Case .Tag
                Case "Excel"
                    With New AP_ImportExcel
                        .Excel = "HREC.xlsx"
                        If .ShowDialog = Windows.Forms.DialogResult.OK Then
                            JS_WaitFormShow()
                            If ListImp() Then DataFind()
                            JS_WaitFormClose()
                        End If
                    End With
            End Select
        End With
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        If Not BefFind() Then Exit Sub
        DataFind()
    End Sub
    ''' <summary>
    ''' Runs only in edit mode, when iStatus is above 1.
    ''' </summary>
    Private Sub dgvList_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvList.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        With dgvList.GetDataRow(e.RowHandle)
            Select Case e.Column.Name
                Case "Date1"
                    ' Date2 is Date1 plus iContractDue days; for example, 45 days after Date1.
                    .Item("Date2") = CDate(.Item("Date1")).AddDays(.Item("iContractDue"))
                Case "iContractDue"
                    .Item("Date2") = CDate(.Item("Date1")).AddDays(.Item("iContractDue"))

                    ' Cases are tested in order, so 0 gives Y9 before the "<= 30" case; a negative
                    ' value gives Y1, 45 gives Y2, 200 gives Y3 and 366 gives Y4.
                    Select Case .Item("iContractDue")
                        Case 0
                            .Item("ContractID") = "Y9"
                        Case <= 30
                            .Item("ContractID") = "Y1"
                        Case <= 90
                            .Item("ContractID") = "Y2"
                        Case <= 365
                            .Item("ContractID") = "Y3"
                        Case > 365
                            .Item("ContractID") = "Y4"
                    End Select
                Case "ContractID"
                    ' Caps iContractDue to fit the chosen type: for Y1, 61 becomes 30 while 60 is
                    ' kept; for Y2, 91 becomes 90; for Y3, 366 becomes 365; for Y4, any value up
                    ' to 365 becomes 1095.
                    Select Case .Item("ContractID")
                        Case "Y9"
                            .Item("iContractDue") = 0
                        Case "Y1"
                            If .Item("iContractDue") > CInt(30 * 2) Then .Item("iContractDue") = 30
                        Case "Y2"
                            If .Item("iContractDue") > CInt(30 * 3) Then .Item("iContractDue") = 90
                        Case "Y3"
                            If .Item("iContractDue") > (365 * 1) Then .Item("iContractDue") = 365
                        Case "Y4"
                            If .Item("iContractDue") <= 365 Then .Item("iContractDue") = CInt(365 * 3)
                    End Select
            End Select
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Editing is refused when JS_PeriodLocked reports the period as locked, so iStatus stays
        ' unchanged.
        If JS_PeriodLocked(2, cmbPeriodID.Text, cmbPeriodID) Then Exit Sub
        '---------------------------------------------------------------------------------------------------------------------------------
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not IsCheckDetail() Then Exit Sub
        ' The list is reloaded only after a successful save, which discards local row states.
        If ListSave() Then DataFind()
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo re-runs the find bar search and reloads the data instead of rejecting changes row
        ' by row.
        JS_FindBar1.Find()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        '----------------------------------------------------------
        JS_FindBar1.Enabled = CanClose
        cmbPeriodID.Enabled = CanClose
        '----------------------------------------------------------
        With dgvList
            ' The grid is editable only when iStatus is above 1.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            '----------------------------------------------------------
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            '----------------------------------------------------------
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            '----------------------------------------------------------
            .ActiveFilter.Clear()
        End With
    End Sub

#End Region
End Class
