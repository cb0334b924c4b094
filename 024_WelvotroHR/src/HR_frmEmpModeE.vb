' Loads, edits, checks and saves employee mode rows for one pay period, and can import them from
' an Excel template. On load, the grid and period combo are set up first, and then the find bar
' gets its default filters and runs a search. DataFind reloads ListData through a stored procedure
' and binds it to both the grid and the action bar. ListData is the shared state: edits go into
' it, IsCheckDetail marks errors on its rows, and ListSave sends its changes back before a reload.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.CL

Public Class HR_frmEmpModeE

    ''' <summary>
    ''' Replaced by a new table on every ListLoad, so the grid and action bar see fresh data only
    ''' after DataFind rebinds them.
    ''' </summary>
    Private Property ListData As New DataTable
#Region "[Load, Save, New, Delete]"
    Private Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpMode_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            ' The selected period's Date1 and Date2 bound the query, and the find bar's Where adds
            ' the user's filter conditions.
            .SqlParaAdd("@Date1", cmbPeriodID.GetColumnValue("Date1", Today))
            .SqlParaAdd("@Date2", cmbPeriodID.GetColumnValue("Date2", Today))
            .SqlParaAdd("@Where", JS_FindBar1.Where)
            ListData = .ReturnDataTable
        End With
    End Sub
    Private Function ListSave() As Boolean

        ' Deleted rows are skipped, and every other row has its pending edits committed before
        ' TableSave reads them.
        For i = 0 To ListData.Rows.Count - 1
            If ListData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            ListData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpMode_Save"
            .SqlParaClear()
            ' The fourth argument names a source column, so these parameters take each row's own
            ' value as the rows are saved, while CreatorID and iSave are the same for every row.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 20, "EmpRowID")
            .SqlParaAdd("@KindID", SqlDbType.VarChar, 5, "KindID")
            .SqlParaAdd("@Date1", SqlDbType.DateTime, 18, "Date1")
            .SqlParaAdd("@Date2", SqlDbType.DateTime, 18, "Date2")
            .SqlParaAdd("@ShiftID", SqlDbType.VarChar, 18, "ShiftID")
            .SqlParaAdd("@TimeID", SqlDbType.VarChar, 18, "TimeID")
            .SqlParaAdd("@BonusHour", SqlDbType.Decimal, 18, "BonusHour")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 200, "Remark")
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", 3)
            Return .TableSave(ListData)
        End With
    End Function
    ''' <summary>
    ''' Returns the procedure's success flag; the import handler reloads only when it is True.
    ''' </summary>
    Private Function ListImp() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpMode_Imp"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function

#End Region
#Region "[Standard, Validate, Report]"
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        ' The layout ID is the menu ID with "E" appended, so this grid keeps its own stored
        ' layout.
        Dim gridF As New JS_GridLayout With {.GridID = MenuAllow.MenuID & "E", .GridView = dgvList}
        gridF.Layout()

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
            ' Cell selection with multi-select lets users pick ranges of cells instead of whole
            ' rows, and no header check box is shown.
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

        '******************Gan gia tri Cho ComboBoxEditing
        Dim cmbKindID As JS_ComboX = TryCast(dgvList.Columns("KindID").ColumnEdit, JS_ComboX)
        Call New AP_cmbSystemList With {.ComboX = cmbKindID, .FilterID = "HREM"}.DataLoad

        ' This editor belongs to the TimeID column and gets its list from the "TimeID" system
        ' filter.
        Dim cmbShiftID As JS_ComboX = TryCast(dgvList.Columns("TimeID").ColumnEdit, JS_ComboX)
        Call New AP_cmbSystemList With {.ComboX = cmbShiftID, .FilterID = "TimeID"}.DataLoad

        Dim slkShiftID As JS_SearchX = TryCast(dgvList.Columns("ShiftID").ColumnEdit, JS_SearchX)
        Call New HT_slkShiftList With {.SearchX = slkShiftID, .Where = " WHERE ((IsLocked=0) AND (iShift IN (1,5)))"}.DataLoad

        Call New AD_cmbPeriodList With {
            .Combo = cmbPeriodID, .iRange = 2, .iPeriodic = 1
            }.DataLoad
        ' Setting the text raises TextChanged, which clears ListData's rows; at this point the
        ' table holds nothing yet.
        cmbPeriodID.Text = JS_PeriodID
    End Sub
    Private Sub FindBarLoad()
        ' Default filters limit the search to the current branch and rows where IsQuited equals 0.
        Dim find1 As New JS_Find With {.DataField = "BranchID", .DataFunc = "=", .DataValue = JS_BranchID}
        Dim find2 As New JS_Find With {.DataField = "IsQuited", .DataFunc = "=", .DataValue = 0}
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(find1)
            .FindDefaultAdd(find2)
            .FindLoad("HRE")
            .Find()
        End With
    End Sub
    Private Sub DataFind()
        dgvList.ClearSorting()
        ListLoad()
        ' The action bar gets the same table, so it works on the rows shown in the grid.
        dgcList.DataSource = ListData
        JS_ActionBar1.DataSource = ListData
    End Sub
    Private Function BefFind() As Boolean
        JS_ErrorPro.Clear()

        '#1-Ky tinh luong
        If JS_ErrorValidate(cmbPeriodID, "") Then Return False

        Return True
    End Function
    ''' <summary>
    ''' Clears old errors, then flags rows with an empty KindID or with Date2 on an earlier day than
    ''' Date1. For example, Date1 on the 10th and Date2 on the 9th gives DateDiff -1, which is
    ''' flagged. The same day gives 0, which passes, so times within a day are not compared. Returns
    ''' False if any row is flagged.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim Result = True : dgvList.ErrorReset()
        With ListData
            For i = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()

                If .Rows(i).Item("KindID") Is DBNull.Value OrElse .Rows(i).Item("KindID").Equals("") Then .Rows(i).SetColumnError("KindID", _
             "Mã phân loại không được bỏ trống.")

                If DateDiff(DateInterval.Day, CDate(.Rows(i).Item("Date1")), CDate(.Rows(i).Item("Date2"))) < 0 _
                Then .Rows(i).SetColumnError("Date1", "Từ ngày phải <= Đến ngày.")

                If .Rows(i).HasErrors Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next

            If .HasErrors Then Result = False
        End With
        Return Result

    End Function

#End Region
#Region "[User Event]"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Grid runs first so the period combo already has its value when the search in FindBarLoad
        ' reads the period dates.
        Call Grid() : Call FindBarLoad()
    End Sub

    Private Sub cmbPeriodID_TextChanged(sender As Object, e As EventArgs) Handles cmbPeriodID.TextChanged
        ' Rows.Clear removes rows without marking them Deleted, so rows from the previous period
        ' are neither shown nor saved.
        ListData.Rows.Clear()
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' 1 when rows were loaded, otherwise 0; both values keep the grid read-only under the
        ' StatusChanged rule.
        iStatus = IIf(ListData.Rows.Count > 0, 1, 0)
    End Sub
    Private Sub grbList_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Select Case e.Button.Properties.Tag
            Case "Excel"
                Dim frmShow As New AP_ImportExcel With {.Excel = "HREM.xlsx"}
                ' A wait form covers the import, and the list is reloaded only if the import
                ' succeeds.
                If frmShow.ShowDialog = Windows.Forms.DialogResult.OK Then
                    JS_WaitFormShow()
                    If ListImp() Then Call DataFind()
                    JS_WaitFormClose()
                End If
        End Select
    End Sub
#End Region
#Region "[ToolBar Event]"
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        If Not BefFind() Then Exit Sub
        Call DataFind()
    End Sub
    'Thuc hien xu ly Sua
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' 3 is above 1, so the StatusChanged rule makes the grid editable.
        iStatus = 3
    End Sub

    'Thuc hien xu ly Luu
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Saving happens only when no row has errors, and a successful save reloads so that row
        ' states match the server again.
        If Not IsCheckDetail() Then Exit Sub
        If ListSave() Then Call DataFind()
    End Sub

    'Thuc hien xu ly khoi phuc du lieu
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo reruns the search, which discards unsaved edits by loading a fresh table.
        JS_FindBar1.Find()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        ' The find bar, the period combo and sorting are available only while CanClose is true.
        JS_FindBar1.Enabled = CanClose       'Cho phep chuyen trang Tim kiem
        cmbPeriodID.Enabled = CanClose
        With dgvList
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            ' Rows cannot be added or deleted here, so only loaded rows are edited; the auto
            ' filter is cleared on every status change.
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .ActiveFilter.Clear()
        End With
    End Sub
#End Region

End Class
