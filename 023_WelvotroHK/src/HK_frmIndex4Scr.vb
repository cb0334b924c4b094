' A data-entry screen for one Index4 item that loads, edits and saves per-class rows of Value1,
' Score and Remark, and can import them from Excel. On load, Grid sets up the grid and the class
' combo, then DataLoad fetches rows for the chosen class. iStatus, shared by every handler,
' separates view mode (1) from edit mode (3), and StatusChanged locks or unlocks the grid, combo
' and Excel button to match. Saving runs in a fixed order: a new session ID, then TempSave sends
' the rows with IsTemp 1, then DataSave calls the same procedure with IsTemp 0, then the screen
' reloads.
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Columns
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid
Public Class HK_frmIndex4Scr

#Region "Property"
    Public Property Index4ID As String
    Public Property Index4Name As String
    Public Property UMName As String
    ''' <summary>
    ''' DataLoad replaces this table on every reload, so any edits not yet saved are discarded.
    ''' </summary>
    Private Property ListData As New DataTable
    Public Property ListBind As New BindingSource

#End Region

#Region "Function menu"
    Private Sub Grid()
        dgcDetail.Dock = DockStyle.Fill
        Dim Layout As New JS_GridLayout
        With Layout
            ' The saved layout is keyed by the menu ID, so each menu using this form keeps its own
            ' column layout.
            .GridID = MenuAllow.MenuID
            .GridView = dgvDetail
            .Layout()
        End With
        With dgvDetail
            'Properties
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
        Dim Combo As New HKcmbClass
        With Combo
            .Combo = cmbClassID
            ' The class combo offers only classes that are not locked.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    Private Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex4Scr_Get"
            .SqlParaClear()
            .SqlParaAdd("@Index4ID", Index4ID)
            .SqlParaAdd("@ClassID", cmbClassID.Text)
            ListData = .ReturnDataTable
        End With
        ' ListBind is rebound to each new table so the grid always shows the latest fetch.
        ListBind.DataSource = ListData
        dgcDetail.DataSource = ListBind
    End Sub
    Private Function DataExcel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex4Scr_Imp"
            .SqlParaClear()
            ' Success is returned so the Excel handler reloads only after an import that worked.
            .SqlParaAdd("@OutputName", JS_OutputName)
            DataExcel = .ExecNonTrans
        End With
    End Function

    Private Function DataSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex4Scr_Save"
            .SqlParaClear()
            ' The session ID is set in ClickSave before TempSave runs, so this call and the
            ' temporary rows share the same ID.
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@Index4ID", Index4ID)
            .SqlParaAdd("@ClassID", cmbClassID.Text)
            ' The row values are fixed placeholders here, because the rows themselves were already
            ' sent by TempSave.
            .SqlParaAdd("@Value1", 0)
            .SqlParaAdd("@Score", 0)
            .SqlParaAdd("@Remark", "")
            .SqlParaAdd("@IsTemp", 0)
            DataSave = .ExecNonTrans
        End With
    End Function

    Private Function TempSave() As Boolean
        For i As Integer = 0 To ListData.Rows.Count - 1
            If ListData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            ' SetAdded works only on Unchanged rows, so modified rows keep their Modified state
            ' and deleted rows are skipped. Unchanged rows become Added so they are sent along
            ' with the edited ones.
            If ListData.Rows(i).RowState = DataRowState.Unchanged Then ListData.Rows(i).SetAdded()
            ListData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex4Scr_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@Index4ID", Index4ID)
            .SqlParaAdd("@ClassID", cmbClassID.Text)
            ' The column names map each row's Value1, Score and Remark to the procedure
            ' parameters.
            .SqlParaAdd("@Value1", SqlDbType.Decimal, 18, "Value1")
            .SqlParaAdd("@Score", SqlDbType.Decimal, 18, "Score")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 200, "Remark")
            .SqlParaAdd("@IsTemp", 1)
            TempSave = .TableSave(ListData)
        End With
    End Function


    Private Sub DataAdd()
        ' This seeds one row only when editing an empty grid. For example, with iStatus 3 and 0
        ' rows, a row with zero values is added; with iStatus 1, nothing happens.
        If iStatus <= 1 Then Exit Sub
        If dgvDetail.RowCount > 0 Then Exit Sub

        Dim AddFirst = ListData.NewRow
        With AddFirst
            .Item("Index4ID") = Index4ID
            .Item("ClassID") = cmbClassID.Text
            .Item("Value1") = 0
            .Item("Score") = 0
            .Item("Remark") = ""
        End With
        ListData.Rows.Add(AddFirst)
        ' Moving to the last position puts the cursor on the new seed row.
        ListBind.MoveLast()
    End Sub
#End Region

#Region "FORM"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Load data
        txtIndex4ID.Text = Index4ID
        txtIndex4Name1.Text = Index4Name
        txtUMName.Text = UMName
        Grid()
        DataLoad()
        iStatus = 1
    End Sub

    Private Sub cmbClassID_TextChanged(sender As Object, e As EventArgs) Handles cmbClassID.TextChanged
        ' Changing the class refreshes its name, reloads its rows and returns to view mode, so
        ' unsaved edits for the previous class are lost.
        txtClassName.Text = cmbClassID.GetColumnValue("ClassName1")
        DataLoad()
        iStatus = 1
    End Sub
#End Region

#Region "Event detail"


    Private Sub dgvDetail_Click(sender As Object, e As EventArgs) Handles dgvDetail.Click
        DataAdd()
    End Sub


#End Region

#Region "ActionBar"
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Edit mode is blocked when JS_ErrorValidate reports a problem with the class combo.
        If JS_ErrorValidate(cmbClassID, "") Then Exit Sub
        iStatus = 3
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        'Get sessionID
        MenuAllow.ParaFR.SessionID = JS_NewID()
        ' If the temporary save fails, the final save is skipped and the grid keeps the user's
        ' edits.
        If TempSave() = False Then Exit Sub
        If DataSave() = False Then Exit Sub
        DataLoad()
        iStatus = 1
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        DataLoad()
        iStatus = 1
    End Sub

    'Dự trên iStatus để xử lý
    Private Sub JS_ActionBar1_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        btnExcel.Enabled = iStatus = 1
        With dgvDetail
            ' With iStatus 3, ReadOnly becomes False, the class combo is disabled and Excel import
            ' is off; with iStatus 1, the reverse applies.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = False
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        cmbClassID.Enabled = iStatus <= 1

    End Sub

#End Region

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        Dim Form = New AP_ImportExcel
        With Form
            ' The template file name is built from the menu ID, for example "<MenuID>.xlsx".
            .Excel = MenuAllow.MenuID & ".xlsx"
        End With
        If Form.ShowDialog() = DialogResult.OK Then
            JS_WaitFormShow()
            If DataExcel() = True Then DataLoad()
            JS_WaitFormClose()
        End If
    End Sub


End Class
