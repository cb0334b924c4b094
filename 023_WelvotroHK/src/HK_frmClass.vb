' Keeps a list of class records in a grid with a bound detail panel. The find bar builds a filter
' that HK_clsClass loads, and its ListBind feeds the grid, the action bar and the detail controls.
' Add, copy, edit, delete and undo all act on that shared source and set iStatus: 0 with no rows,
' 1 with rows, 2 after add or copy, 3 after edit. The action bar's status change then locks or
' unlocks the grid, the find bar and the ID controls.
Imports Welvotro.Libs
Imports Welvotro.AP

Public Class HK_frmClass
    Private Property List As New HK_clsClass
#Region " Khởi tạo"
    ''' <summary>
    ''' Sets up the grid layout and the find bar from MenuAllow.MenuID, so Me_Load sets List.MenuID
    ''' first and then calls this. The find bar's Excel file is that ID plus .xlsx, and its saved
    ''' find is loaded and run.
    ''' </summary>
    Private Sub IniForm()
        dgcList.Dock = DockStyle.Fill
        Dim grid As New JS_GridLayout
        With grid
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        With JS_FindBar1
            .DockPanel = Me.DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' Points the grid and the action bar at the same ListBind, so moving in either keeps the
    ''' detail controls in step.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Each call adds new bindings with formatting on, so Me_Load runs this only once.
    ''' </summary>
    Private Sub DataBind()
        txtClassID.DataBindings.Add(New Binding("Text", List.ListBind, "ClassID", True))
        txtClassName1.DataBindings.Add(New Binding("Text", List.ListBind, "ClassName1", True))
        txtClassName2.DataBindings.Add(New Binding("Text", List.ListBind, "ClassName2", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub
    ''' <summary>
    ''' Returns True only when both required fields pass and ListExists finds no duplicate.
    ''' Otherwise it shows the ErrorSave alert and ClickSave stops.
    ''' </summary>
    Private Function BefSave() As Boolean
        Dim bError As Boolean = False
        JS_ErrorPro.Clear()
        ' Writes the current edits into List and hands it the status before ListExists is called.
        List.ListWrite()
        List.iSave = iStatus
        ' Or, unlike OrElse, calls JS_ErrorValidate on both boxes even when the first one fails.
        If Not (JS_ErrorValidate(txtClassID, "") Or JS_ErrorValidate(txtClassName1, "")) Then
            If List.ListExists Then
                JS_ErrorPro.SetIconAlignment(txtClassID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtClassID, "Mã phân lớp bị trùng.")
            Else
                bError = True
            End If
        End If
        If Not bError Then AP_ShowAlertPanel("ErrorSave")

        Return bError
    End Function
#End Region

#Region " Xử lý Form"
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Modal Then dgcList.Focus() : dgcList.MainView.Focus()
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID
        IniForm()
        DataBind()
        With JS_ActionBar1
            .MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Resources.Notes2)
            .AddEnable = JS_IsWelvotro
            .EditEnable = JS_IsWelvotro
            .DelEnable = JS_IsWelvotro
        End With
    End Sub
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any new data source resets the status to 1 when rows exist and to 0 when the list is
        ' empty.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        ' Only the Excel item is handled. After ListImp, the grid and action bar are rebound the
        ' same way DataFind does it.
        Select Case sender.Tag
            Case Is = "Excel"
                List.ListImp()
                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind

        End Select
    End Sub
    Private Sub btnID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnID.Click
        Dim Frm As New CL_frmReID
        With Frm
            .CLID = MenuAllow.MenuID
            .CLName = Me.Text
            .ID1 = txtClassID.Text
            .MaxLen = txtClassID.Properties.MaxLength
            ' ID2 is copied into the box only when the dialog returns OK.
            If .ShowDialog() = DialogResult.OK Then
                txtClassID.Text = .ID2
            End If
        End With
    End Sub

#End Region

#Region " Xử lý JS_ActionBar"
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turns off the grid's active filter before adding.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtClassID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A record whose ID is ZZZ is never deleted.
        If txtClassID.Text.Equals("ZZZ") Then Exit Sub
        If List.ListDel() Then
            ' The row at PositionOld is removed only after ListDel succeeds. AcceptChanges keeps
            ' that removal from counting as a pending change.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' With 5 rows and PositionOld 4, 4 rows remain and 4 >= 4, so the cursor moves to
            ' index 3. If index 1 was deleted, Position stays at 1, which is now the next row.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtClassName1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            If .ListSave() Then iStatus = 1
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Status 2 drops the unsaved row at Position, and status 3 rejects the table's edits.
        ' Every status then returns the cursor to PositionOld.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
        End Select
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The re-ID button works only in status 1 with edit rights. The grid and find bar follow
        ' CanClose, and status 3 disables the ID box.
        btnID.Enabled = iStatus = 1 AndAlso MenuAllow.IsEdit
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        If iStatus = 3 Then txtClassID.Enabled = False
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case Is = "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        ' Copy runs from the menu or Ctrl+N, and either way it is refused when AddEnable is False.
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtClassID.Focus()
    End Sub
#End Region
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Opens the task panel only in status 1, using the ID shown in txtClassID.
        If iStatus <> 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task", "Status"
                Dim Task As New AP_clsTasks
                With Task
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtClassID.Text
                    .EntryID = ""
                    .IsTask = False
                    .IsRef = False
                End With
                AP_ShowTaskPanel(Task)

        End Select
    End Sub

End Class
