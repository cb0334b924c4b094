' Keeps tax tables as a header list with their bracket rows, using the same browse, add and edit
' cycle (iStatus 0 or 1, 2, 3) as the sheet forms. The find bar loads the list, and each change of
' the bound code reloads the brackets unless a table is being added or edited. A save runs
' BefSave, then writes the brackets and the header in that order. Unlike the sheets, brackets are
' typed straight into the detail grid, so its add and delete options follow the mode.
Imports Welvotro.AP
Imports Welvotro.Libs

''' <summary>
''' Income tax tables (HIPT): each table has its own deductions for the taxpayer and for each dependant, and its
''' brackets (income from, income to, rate, minimum tax) in the detail grid.
''' </summary>
Public Class HI_frmPITTable
    ''' <summary>
    ''' The single source for the list grid, the bound boxes and the bracket grid.
    ''' </summary>
    Private Property List As New HI_clsPITTable

#Region "Subs"
    Private Sub IniForm()
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvDetail
            .Layout()
        End With
        ' No default filter is added here, so the first search uses only the menu's saved find
        ' settings.
        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub DataBind()
        txtPITID.DataBindings.Add(New Binding("Text", List.ListBind, "PITID", True))
        txtPITName1.DataBindings.Add(New Binding("Text", List.ListBind, "PITName1", True))
        txtPITName2.DataBindings.Add(New Binding("Text", List.ListBind, "PITName2", True))
        nudAmtDed1.DataBindings.Add(New Binding("Value", List.ListBind, "AmtDed1", True))
        nudAmtDed2.DataBindings.Add(New Binding("Value", List.ListBind, "AmtDed2", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub
    Private Sub DetailLoad()
        ' Loads on every call, including key changes that can be raised while Me_Load binds the
        ' boxes.
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
    End Sub
    ''' <summary>
    ''' Code and first name are required, a new code must not exist yet, and the table needs at least one bracket.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Or marks both missing fields at once instead of stopping at the first.
        If JS_ErrorValidate(txtPITID, "") Or JS_ErrorValidate(txtPITName1, "") Then Return False
        ' The duplicate check runs only after code and name are present, and it puts its error
        ' beside the code box.
        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtPITID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtPITID, "Mã biểu thuế bị trùng.")
            Return False
        End If
        ' A bracket row still being typed in the grid is committed here, so it is counted and
        ' saved.
        Me.BindingContext.Item(List.DetailData).EndCurrentEdit()
        If dgvDetail.RowCount <= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If
        Return True
    End Function
#End Region

#Region "Forms Manager"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID
        IniForm()
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    Private Sub txtPITID_TextChanged(sender As Object, e As EventArgs) Handles txtPITID.TextChanged
        ' While adding or editing, the brackets being entered must not be replaced.
        If iStatus > 1 Then Exit Sub
        DetailLoad()
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' The mode follows each list reload: 0 for an empty list, 1 otherwise.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
#End Region

#Region "Actionbar"
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        ' Here the mode is set before ListAdd, so the key change from the new row is already
        ' ignored and DetailLoad is called explicitly.
        iStatus = 2
        List.ListAdd()
        tabList.SelectedTabPage = pageDoc
        DetailLoad()
        txtPITID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' The binding row goes only after ListDel succeeds. The position then stays at PositionOld
        ' or, if that is past the end, moves to the last table.
        If List.ListDel() = False Then Exit Sub
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()
        iStatus = IIf(List.ListCount > 0, 1, 0)
        If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
            List.ListBind.MoveLast()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
        ' An empty list leaves no row whose key change would reload, so the brackets are reloaded
        ' here.
        If iStatus = 0 Then DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        tabList.SelectedTabPage = pageDoc
        iStatus = 3
        txtPITName1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        ' The table code is sent to the print as SessionID.
        List.SessionID = txtPITID.Text
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Exit Sub
        With List
            ' The brackets are saved first under a fresh session; the header save then takes them over.
            .SessionID = JS_NewID
            If .DetailSave() = False Then Exit Sub
            If .ListSave() Then
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Unlike the sheet forms, undoing an edit only rejects the header changes; no ListEdit
    ''' follows.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                iStatus = IIf(List.ListCount < 1, 0, 1)
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
        End Select
        ' Returning to PositionOld lets the code change reload the brackets. If the position did
        ' not move, DetailLoad is called directly.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then DetailLoad() Else List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        ' The list and find bar follow CanClose, while bracket cells, new rows and deletions open
        ' only when iStatus is above 1.
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        With dgvDetail
            .OptionsBehavior.ReadOnly = iStatus <= 1
            .OptionsBehavior.AllowAddRows = IIf(iStatus > 1, DevExpress.Utils.DefaultBoolean.True, DevExpress.Utils.DefaultBoolean.False)
            .OptionsBehavior.AllowDeleteRows = IIf(iStatus > 1, DevExpress.Utils.DefaultBoolean.True, DevExpress.Utils.DefaultBoolean.False)
        End With
        ' An existing table keeps its code.
        If iStatus = 3 Then txtPITID.Enabled = False
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        If Sender.Tag = "Copy" Then Copy()
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        ' Only from a browsed table with adding allowed.
        If iStatus <> 1 Then Exit Sub
        ' The copy keeps the loaded brackets: they are saved again under the new code.
        iStatus = 2
        List.ListCopy()
        tabList.SelectedTabPage = pageDoc
        txtPITID.Focus()
    End Sub
#End Region

End Class
