' A transport fee report form that loads fee rows for a date period and a set of filters through a
' stored procedure, shows them in an editable grid and writes the edited fee columns back. Print
' copies the filter choices into ParaFR and calls RunSP to refresh DataDetail. Its argument then
' picks the output: 2 binds the grid, 3 opens a pivot view and any other value shows the standard
' report. Editing a fee cell recalculates the row through Calc, and Save stores the rows and then
' reloads the grid. iStatus decides whether the grid is read-only.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils

Public Class IM_rpt88TransFee
    ''' <summary>
    ''' Shared by RunSP, the grid binding, FeeSave and DataSourceChanged; each load replaces the
    ''' whole table rather than merging rows into it.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
    ''' <summary>
    ''' Print fills this before RunSP runs, and RunSP reads its dates, ObjectID, EntryID, IsBranch
    ''' and IsReturn; SessionID is not set in this class and is passed on as it stands.
    ''' </summary>
    Public Property ParaFR As Welvotro.Libs.JS_ParaFR = New Welvotro.Libs.JS_ParaFR

    ''' <summary>
    ''' One instance serves every cell edit, so its IsCalculating flag can block a recalculation
    ''' from re-entering itself.
    ''' </summary>
    Private Property Calc As IM_FeeCalc = New IM_FeeCalc
#Region "Load table"
#Region "Grid"
    ''' <summary>
    ''' Applies the saved layout for this menu's grid first, then forces the behaviour options, so
    ''' these settings win over any stored layout.
    ''' </summary>
    Private Sub IniGrid()
        dgcDetail.Dock = DockStyle.Fill
        Dim GridLayout As New Welvotro.Libs.JS_GridLayout
        With GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvDetail
            .Layout()
        End With
        With dgvDetail
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = True
        End With
    End Sub
#End Region
#End Region
#Region "Private Sub"
    Private Sub Print(ByVal iReturn As Byte)
        ' Each filter control must accept its current value; if any one refuses, nothing is loaded
        ' and the grid keeps its old data.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_TransList.DataSave = False Then Exit Sub
        If AP_ObjectTruck.DataSave = False Then Exit Sub
        If AP_Transporter.DataSave = False Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .ObjectID = AP_ObjectTruck.Text
            .EntryID = AP_Transporter.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode, so the procedure gets IsReturn = 1 for the grid and 0 for
            ' the report and pivot outputs.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            ' The selected texts of the four filters are joined in this fixed order, with no
            ' separator.
            .OptionText = AP_Branch1.TextSelected & AP_TransList.TextSelected & AP_ObjectTruck.TextSelected & AP_Transporter.TextSelected
        End With
        ' The table is cleared before loading. If RunSP fails, the previous table is restored and
        ' the grid keeps its previous data source.
        Dim OldDetail As DataTable = DataDetail
        DataDetail = New DataTable()
        If RunSP() = False Then
            DataDetail = OldDetail
            Exit Sub
        End If
        ' Print(2) comes from the print bar, Undo and Save; the action bar's Print(1) falls into
        ' Case Else and shows the report.
        Select Case iReturn
            Case 2
                'dữ liệu
                dgcDetail.DataSource = DataDetail
                dgvDetail.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The options panel is hidden only when rows came back, so an empty result leaves
                ' the filters visible for another try.
                If dgvDetail.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide 'Nếu khác 0 thì Ẩn cửa sổ tùy chọn in 
            Case 3
                Dim RptParam As New FR.FR_clsPivot
                With RptParam
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A form named "X_frm" gets the pivot file "X_rpt"; a name without "_frm" is
                    ' used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name embeds the same JS_OutputName that RunSP passes as
                    ' @OutputName, so the pivot reads what that call produced.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_IM_tmp88TransFee2]"
                End With
                FR.FR_MenuFR.PivotShow(RptParam)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
#End Region
#Region "RunSP"
    ''' <summary>
    ''' TransID is the only parameter taken straight from a control rather than from ParaFR.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim ReturnValue As Boolean = False
        ' Any exception is shown to the user and the function returns False.
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt88TransFee_Load"
                ' JS_SVR is shared with FeeSave, so the parameters left by the previous command
                ' must be removed first.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@TransID", AP_TransList.Text)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@TruckID", ParaFR.EntryID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            ' A table with zero rows still counts as success; only Nothing counts as failure.
            If DataDetail IsNot Nothing Then ReturnValue = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return ReturnValue
    End Function
#End Region
#Region "Save "
    Public Function FeeSave() As Boolean
        Dim rowdetail As Integer
        ' Unchanged rows are marked Added so the save procedure receives every remaining row, not
        ' only the edited ones; Modified and Added rows keep their state and deleted rows are
        ' skipped.
        For rowdetail = 0 To DataDetail.Rows.Count - 1
            If DataDetail.Rows(rowdetail).RowState = DataRowState.Deleted Then Continue For
            If DataDetail.Rows(rowdetail).RowState = DataRowState.Unchanged Then
                DataDetail.Rows(rowdetail).SetAdded()
            End If
            DataDetail.Rows(rowdetail).EndEdit()
        Next
        Dim tempReturn As Boolean = False
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_rpt88TransFee_Save"
            .SqlParaClear()
            ' Each parameter is bound to the DataTable column with the same name, so TableSave can
            ' supply values row by row.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MRowID", SqlDbType.VarChar, 20, "MRowID")
            .SqlParaAdd("@FeeQty", SqlDbType.Decimal, 18, "FeeQty")
            .SqlParaAdd("@FeeUnit", SqlDbType.Decimal, 18, "FeeUnit")
            .SqlParaAdd("@FeeAmt", SqlDbType.Decimal, 18, "FeeAmt")
            tempReturn = .TableSave(DataDetail)
        End With
        Return tempReturn
    End Function
#End Region
#Region "Event"
    ''' <summary>
    ''' Each lookup is given its own list, filter and Except condition, and the action bar starts
    ''' with only Print and Close enabled until rows are loaded.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_TransList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADT"
            .Listed.FilterID = "ADT"
            .Listed.Except = "(IsInventory=1)"
        End With
        With AP_ObjectTruck
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsVendor=1)"
        End With
        With AP_Transporter
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLT"
            .Listed.FilterID = "CLT"
            .Listed.Except = "(IsLocked=0)"
        End With
        AP_PeriodDate1.DataLoad()
        IniGrid()
        With JS_ActionBar1
            .EditEnable = False
            .UndoEnable = False
            .SaveEnable = False
            .PrintEnable = True
            .CloseEnable = True
        End With
        ' The print bar's handler is attached here at runtime rather than through Handles; it
        ' loads the grid through Print(2).
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
    End Sub
    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub

    Private Sub dgvDetail_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        ' A negative handle belongs to no data row, so GetDataRow would have nothing to
        ' recalculate.
        If e.RowHandle < 0 Then Exit Sub
        Dim vRow As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        ' Option Compare Text makes this column-name match case-insensitive.
        Select Case e.Column.Name
            Case "FeeQty", "FeeUnit", "FeeAmt"
                ' Any error in the calculation or the summary update jumps to L0, so the guard
                ' flag is always reset.
                On Error GoTo L0
                With Calc
                    ' CalcAmt can write other fee columns, which raises this event again; the flag
                    ' turns that nested call into a no-op.
                    If .IsCalculating Then Exit Sub
                    .IsCalculating = True
                    .CalcAmt(vRow, e.Column.Name)
                End With
                dgvDetail.UpdateSummary()
L0:
                Calc.IsCalculating = False
        End Select
    End Sub

    Private Sub dgvDetail_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDetail.DataSourceChanged
        ' This checks DataDetail rather than the grid, so status 1 means the loaded table has rows
        ' and status 0 means it is empty.
        If DataDetail.Rows.Count > 0 Then
            iStatus = 1
        Else
            iStatus = 0
        End If
    End Sub
#End Region
#Region "ActionBar"
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Status 3 is above 1, so StatusChanged makes the grid editable.
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Print(2)
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Print(1)
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' The grid is reloaded from the database only when the save succeeds; after a failure the
        ' edits stay on screen.
        If FeeSave() Then Print(2)
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()
        DockPanel1.Enabled = CanClose
        With dgvDetail
            ' Statuses 0 and 1 keep the grid read-only; only an editing status such as 3 allows
            ' cell edits.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsView.ShowAutoFilterRow = True
            ' The options panel and column sorting follow CanClose, so they are locked while an
            ' edit is pending.
            .OptionsCustomization.AllowSort = CanClose
        End With
    End Sub
#End Region
End Class
