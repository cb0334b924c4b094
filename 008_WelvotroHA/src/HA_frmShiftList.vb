' Shows a searchable grid of shifts and lets the user edit the current shift in detail controls
' bound to the same list source. On load, Grid lays out the grid and runs the find bar with a
' default iShift = 1 filter. FindClick passes the bar's Where clause to DataFind, which reloads
' List and rebinds the grid and action bar. Edits go through the action bar: ClickEdit enters edit
' status, ClickSave checks BefSave before List.ListSave, and ClickUndo rejects pending changes.
' StatusChanged toggles which controls are usable, and SelectedClick returns the current ShiftID
' to the caller through MenuAllow.EntryID.
Imports Welvotro.Libs
Partial Public Class HA_frmShiftList
    Inherits JS_Form
    Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Holds the loaded shift data. Its ListBind source is shared by the grid, the action bar and
    ''' every detail control, so moving its Position changes the record they all show.
    ''' </summary>
    Private Property List As HA_clsShiftList = New HA_clsShiftList

#Region " Hàm Local "
    Private Sub Grid()
        '------------------- Load lưới động
        Dim grd As JS_GridLayout = New JS_GridLayout
        With grd
            .GridID = Me.MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
        grd = Nothing
        '-----------------
        Dim find As JS_Find = New JS_Find
        With find
            .DataField = "iShift"
            .DataFunc = "="
            .DataValue = 1
        End With
        With JS_FindBar1
            Call .FindDefaultAdd(find)
            Call .FindLoad(Me.MenuAllow.MenuID)
            Call .Find()
        End With
        ' When rows are found, the filter panel is set to auto-hide; when none are found it stays
        ' open so the user can change the criteria.
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If
    End Sub
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub
    Private Sub DataBind()
        txtShiftID.DataBindings.Add(New Binding("Text", List.ListBind, "ShiftID", True))
        txtAuditID.DataBindings.Add(New Binding("Text", List.ListBind, "AuditID", True))
        txtShiftName2.DataBindings.Add(New Binding("Text", List.ListBind, "ShiftName2", True))
        nudShiftHour.DataBindings.Add(New Binding("Value", List.ListBind, "ShiftHour", True))
        chkIsDenyOT.DataBindings.Add(New Binding("Checked", List.ListBind, "IsDenyOT", True))
        tmTime1.DataBindings.Add(New Binding("Time", List.ListBind, "Time1", True))
        tmTime2.DataBindings.Add(New Binding("Time", List.ListBind, "Time2", True))
        tmTime3.DataBindings.Add(New Binding("Time", List.ListBind, "Time3", True))
        tmTime4.DataBindings.Add(New Binding("Time", List.ListBind, "Time4", True))
    End Sub
    Private Function BefSave() As Boolean
        Call JS_ErrorPro.Clear()
        Call JS_ActionBar1.MsgClear()
        Call List.ListWrite()
        Dim _b As Boolean = False
        ' A True result means txtAuditID failed validation, so _b stays False and the save is
        ' refused; only a passing check sets _b to True.
        If JS_ErrorValidate(txtAuditID, "") = True Then
        Else
            _b = True
        End If
        If _b = False Then
            Call AP.Func.AP_ShowAlertPanel("ErrorSave")
        End If
        Return _b
    End Function

#End Region

#Region " Sự kiện "
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' MenuID is given to List before Grid runs its first search.
        List.MenuID = MenuAllow.MenuID
        Grid()
        ' The editors bind to List.ListBind, so they follow the grid's current row.
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    Private Sub dgvView_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' For example, a search that returns zero shifts puts the form in Nodata status.
        iStatus = IIf(List.ListCount > 0, Enum_Status.Normal, Enum_Status.Nodata)
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        ' Takes the current row's ShiftID from its bound text box and closes the form with OK.
        MenuAllow.EntryID = txtShiftID.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = Enum_Status.ReadEdit
        txtShiftName2.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Exit Sub
        With List
            If .ListSave() = True Then iStatus = Enum_Status.Normal
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 3 'Undo Edit
                iStatus = Enum_Status.Normal
                List.ListData.RejectChanges()
        End Select
        ' Moves back to the row that the action bar recorded as current before the action began.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid and find bar are usable only when CanClose is true, and the time editors only
        ' when it is false.
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        tmTime1.Enabled = Not CanClose
        tmTime2.Enabled = Not CanClose
        tmTime3.Enabled = Not CanClose
        tmTime4.Enabled = Not CanClose

        ' In edit status the shift's key field cannot be changed.
        If iStatus = Enum_Status.ReadEdit Then
            txtShiftID.Enabled = False
        End If
    End Sub

#End Region

End Class
