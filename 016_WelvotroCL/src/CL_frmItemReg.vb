' Lists item registration records from a stored procedure, filtered by the find bar, and lets the
' user edit and save them in a grid. On load the grid layout is applied, then an initial search
' runs for rows whose RegDate2 is on or after JS_CurrentDate. Each search reloads ListData and
' rebinds the grid and action bar through ListBind. iStatus drives editing: a search sets it to 0
' or 1, Edit sets it to 3, and the StatusChanged handler makes the grid writable only above 1.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class CL_frmItemReg
    Inherits JS_Form

#Region "Khai báo hàm Dataset OR DataTable, BingdingSource"
    ''' <summary>
    ''' ListData is replaced on every non-print load, so ListBind, shared by grid and action bar, is
    ''' repointed to the new table each time.
    ''' </summary>
    Property ListData As New DataTable
    Property ListBind As New BindingSource
#End Region


#Region "Load dữ liệu Grid, các Chức năng Grid"
    Private Sub Grid()
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With

        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
        dgvList.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
    End Sub

    Private Sub FindBar()
        Dim objFind As New JS_Find

        With objFind
            ' Default criterion: RegDate2 on or after JS_CurrentDate.
            .DataField = "RegDate2"
            .DataFunc = ">="
            .DataValue = JS_CurrentDate
        End With

        With JS_FindBar1
            .FindDefaultAdd(objFind)
            .FindLoad(MenuAllow.MenuID)
            .Except = "((I.iItem IN (7,8)) AND (I.IsLocked=0))"

            .Find()
        End With

        ' After the first search, the find panel auto-hides when rows were found and stays visible
        ' when none were, so criteria can be changed.
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If
    End Sub

    Private Sub DataFind(_Where As String)
        ListLoad(_Where, False)
        dgcList.DataSource = ListBind
        JS_ActionBar1.DataSource = ListBind

        dgvList.BestFitColumns()
    End Sub

    ''' <summary>
    ''' With _IsPrint the procedure gets JS_OutputName and runs without reading rows, leaving
    ''' ListData untouched. Otherwise it gets an empty output name and its result replaces ListData.
    ''' </summary>
    Private Sub ListLoad(_Where As String, _IsPrint As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemReg_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            .SqlParaAdd("@OutputName", IIf(_IsPrint, JS_OutputName, ""))

            If _IsPrint Then
                .ExecNonQuery()
            Else
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Private Function ListSave() As Boolean
        Dim iVal As Integer

        'Kết thúc việc nhập liệu.
        For iVal = 0 To ListData.Rows.Count - 1
            ListData.Rows(iVal).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemReg_Save"
            .SqlParaClear()
            ' The last argument of each parameter names the ListData column it is filled from.
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 30, "ItemID")
            .SqlParaAdd("@RegNo", SqlDbType.VarChar, 50, "RegNo")
            .SqlParaAdd("@AgeDay", SqlDbType.Int, 18, "AgeDay")
            .SqlParaAdd("@RegDate1", SqlDbType.Date, 50, "RegDate1")
            .SqlParaAdd("@RegDate2", SqlDbType.Date, 50, "RegDate2")
            .SqlParaAdd("@PriceDate", SqlDbType.Date, 50, "PriceDate")
            .SqlParaAdd("@RegPrice", SqlDbType.Decimal, 18, "RegPrice")
            .SqlParaAdd("@SellPrice", SqlDbType.Decimal, 18, "SellPrice")
            .SqlParaAdd("@LotQty", SqlDbType.Decimal, 18, "LotQty")
            .SqlParaAdd("@Packaged", SqlDbType.NVarChar, 250, "Packaged")
            .SqlParaAdd("@Standard", SqlDbType.NVarChar, 250, "Standard")
            .SqlParaAdd("@Noted", SqlDbType.NVarChar, 250, "Noted")

            ListSave = .TableSave(ListData)
        End With
    End Function
#End Region

#Region "Sự kiện Form"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Grid()
        FindBar()
    End Sub
#End Region

#Region "Sự kiện FindBar, dgvList"
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' 1 when rows were loaded, 0 when empty. Both values leave the grid read-only.
        iStatus = IIf(ListData.Rows.Count > 0, 1, 0)
    End Sub

    Private Sub dgvList_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles dgvList.RowCellStyle
        If e.RowHandle >= 0 Then 'Nếu đúng đến giá trị < 0 thì bỏ qua giúp sớm được grid.
            ' A null RegDate2 falls back to Today, giving a difference of 0, so the row is not
            ' coloured. A RegDate2 three days ago gives -3 and turns the cell tomato.
            Dim date1 As Date = JS_IsNull(dgvList.GetRowCellValue(e.RowHandle, "RegDate2"), Today)
            Dim dayDiff As Long =
                DateDiff(DateInterval.Day, Today, date1)

            If dayDiff < 0 Then
                e.Appearance.BackColor = Color.Tomato
                e.Appearance.BackColor2 = Color.Tomato
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' 3 is above 1, so the grid becomes editable.
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' The search reruns only when the save succeeds. On failure the unsaved edits stay in the
        ' grid.
        If ListSave() Then
            JS_FindBar1.Find()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo discards edits by reloading from the database.
        JS_FindBar1.Find()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgvList
            ' Existing rows can only be edited, never added or deleted.
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            ' Sorting and the find bar are enabled only when CanClose is true.
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        JS_FindBar1.Enabled = CanClose
    End Sub
#End Region

    Private Sub JS_ActionBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        ' The report uses the same Where as the current search.
        ListLoad(JS_FindBar1.Where, True)

        Dim ParaFR As New JS_ParaFR
        ParaFR.ReportID = MenuAllow.MenuID
        MenuFR.ReportShow(ParaFR)
    End Sub
End Class
