' Provides a Windows Forms screen for maintaining machine records. A find bar loads rows into
' EM_clsMachine, and its ListBind binding source feeds the grid, the action bar and every detail
' editor, so moving to another row updates all of them together. The shared iStatus value records
' the mode: Add and Copy set it to 2, Edit sets 3, and a successful save or undo sets 1, while a
' reload or delete sets 1 or 0 from the row count. Handlers read iStatus to enable controls and to
' decide what undo does. On load, MenuID is given to List before the grid and lookups are
' prepared, and DataBind then adds the bindings and runs the first search.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP

Public Class EM_frmMachine
    ''' <summary>
    ''' Holds the machine data; every grid, action bar and editor binding in this form points to its
    ''' ListBind.
    ''' </summary>
    Private Property List As New EM_clsMachine
#Region "Custom Control"
    ''' <summary>
    ''' Applies the saved grid layout keyed by the menu ID and turns on checkbox selection, which
    ''' the lock feature later reads through CheckSelection.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .IsCustomSelection = True
            .OptionsView.RowAutoHeight = True
        End With
        LoadCombo()
    End Sub
    Private Sub LoadCombo()
        ' The WHERE filters leave locked models, branches and production lines out of the lookups.
        Dim Slk1 As New EM_slkModel
        With Slk1
            .Search = slkModelID
            .Where = " WHERE (M.IsLocked=0)"
            .DataLoad()
        End With

        Dim Ddl As New CL_slkDepartList
        With Ddl
            .IsAllow = False
            .Search = slkDepartID
            ' The department lookup gets a copy of JS_dtDepart, not the table itself.
            .DataSet(JS_dtDepart.Copy)
        End With
        Dim Cmb1 As New AD_cmbBranchList
        With Cmb1
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = False
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim Slk2 As New EM_slkProdLine
        With Slk2
            .Search = slkProdLineID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim Cmb2 As New AD_cmbPeriodList
        With Cmb2
            .Combo = cmbPeriodID1
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With
        ' The second period combo needs its own loader with the same settings, because each loader
        ' fills only the Combo assigned to it.
        Dim Cmb3 As New AD_cmbPeriodList
        With Cmb3
            .Combo = cmbPeriodID2
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With
    End Sub
#End Region
#Region "Function Custom"
    ''' <summary>
    ''' Reloads List with the find bar's WHERE text and points both the grid and the action bar at
    ''' the same binding source, which keeps their positions in step.
    ''' </summary>
    Private Sub DataFind(where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub DataBind()
        With JS_FindBar1
            .IsExcelUpdate = True
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        'Detail
        txtMachineID.DataBindings.Add(New Binding("Text", List.ListBind, "MachineID", True))
        txtMachineName1.DataBindings.Add(New Binding("Text", List.ListBind, "MachineName1", True))
        txtMachineName2.DataBindings.Add(New Binding("Text", List.ListBind, "MachineName2", True))
        slkModelID.DataBindings.Add(New Binding("Text", List.ListBind, "ModelID", True))
        slkProdLineID.DataBindings.Add(New Binding("Text", List.ListBind, "ProdLineID", True))
        slkDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))

        txtSeriNo.DataBindings.Add(New Binding("Text", List.ListBind, "SeriNo", True))
        cmbPeriodID1.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID1", True))
        cmbPeriodID2.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID2", True))
        chkIsMaint.DataBindings.Add(New Binding("Checked", List.ListBind, "IsMaint", True))
        chkIsTest.DataBindings.Add(New Binding("Checked", List.ListBind, "IsTest", True))
        chkIsCap.DataBindings.Add(New Binding("Checked", List.ListBind, "IsCap", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub
    ''' <summary>
    ''' ListWrite runs before the checks, and the mode is handed to List through iSave. Each
    ''' required-field validation is assigned before the If, so every empty field gets its error
    ''' mark at once, not only the first.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        Dim Err1 As Boolean = JS_ErrorValidate(txtMachineID, "")
        Dim Err2 As Boolean = JS_ErrorValidate(txtMachineName1, "")
        Dim Err3 As Boolean = JS_ErrorValidate(slkDepartID, "")
        Dim Err4 As Boolean = JS_ErrorValidate(cmbBranchID, "")
        Dim Err5 As Boolean = JS_ErrorValidate(cmbPeriodID1, "")
        Dim Err6 As Boolean = JS_ErrorValidate(cmbPeriodID2, "")
        Dim Err7 As Boolean = JS_ErrorValidate(slkModelID, "")
        If Err1 Or Err2 Or Err3 Or Err4 Or Err5 Or Err6 Or Err7 Then Return False
        ' The duplicate check runs only after all required fields pass, and its message goes on
        ' the machine ID editor.
        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtMachineID, ErrorIconAlignment.MiddleLeft) : JS_ErrorPro.SetError(txtMachineID, "Mã máy bị này bị trùng.") : Return False
        Else
            Return True
        End If
    End Function
#End Region
#Region "Formload"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID
        GridList()
        DataBind()
        ' Adds a copy item under the Add button; its "Copy" tag is handled in MenuClick.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Resources.Notes2)
    End Sub
#End Region
#Region "DataBinding"
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' A search that returns no rows sets iStatus to 0; any row sets it to 1.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        ' Option Compare Text makes these tag comparisons case-insensitive.
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
            Case "Update"
                ' The update dialog matches rows on MachineID into EM_tblMachine, using a template
                ' table whose name starts with "z" plus JS_OutputName. On OK the search runs again
                ' so the grid shows the updated data.
                With New AP_frmExcelUpdate
                    .MenuAllow = MenuAllow.Clone
                    .MenuID = MenuAllow.MenuID
                    .GridID = MenuAllow.MenuID
                    .ColPrimary = "MachineID"
                    .TblUpdate = "EM_tblMachine"
                    .TblTempl = "z" & JS_OutputName & "_EM_tmpMachine"
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        JS_FindBar1.Find()
                        JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    End If
                End With
        End Select
    End Sub
    ''' <summary>
    ''' Used when the form serves as a picker: it returns the current machine ID through
    ''' MenuAllow.EntryID and closes with OK.
    ''' </summary>
    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtMachineID.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub DepartID_EditValueChanged(sender As Object, e As EventArgs) Handles slkDepartID.EditValueChanged
        ' Only in add or edit mode (iStatus above 1) is the branch filled from the chosen
        ' department's BranchID column. This way, browsing rows never overwrites the bound branch
        ' value.
        If iStatus > 1 Then cmbBranchID.Text = slkDepartID.GetColumnValue("BranchID", "")
    End Sub
    Private Sub btnTree_Click(sender As Object, e As EventArgs) Handles btnTree.Click
        ' Opens the "EMLS" menu for the selected model, passing the model's ID and its ModelName1.
        Dim MenuNew As JS_MenuAllow = MenuAllow.Clone
        With MenuNew
            .MenuID = "EMLS"
            .EntryID = slkModelID.Text
            .MenuName = slkModelID.GetColumnValue("ModelName1", "")
        End With
        EM_MenuMdi(MenuNew)
    End Sub
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        With New CL_frmReID
            .CLID = MenuAllow.MenuID
            .CLName = Text
            .ID1 = txtMachineID.Text
            .MaxLen = txtMachineID.Properties.MaxLength
            ' The rename dialog is limited to the editor's MaxLength, and the new ID is written
            ' only on OK. Dispose is called explicitly because a form shown with ShowDialog is not
            ' disposed on close.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then txtMachineID.Text = .ID2
            .Dispose()
        End With
    End Sub
#End Region
#Region "ActionBar1"
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turns off the grid filter so the new row is not hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtMachineID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        JS_ActionBar1.MsgClear()
        If List.ListRef Then
            JS_ActionBar1.MsgSet = String.Format("Mã '{0}' đã sử dụng (có tham chiếu).", txtMachineID.Text)
            ' Marks the delete request on the sender's Tag with "Deny" when the record has
            ' references.
            sender.Tag = "Deny"
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A record whose ID is "ZZZ" is never deleted by this handler.
        If txtMachineID.Text.Equals("ZZZ") Then Exit Sub
        If List.ListDel Then
            ' After the database delete, the row at the remembered position is removed, and
            ' AcceptChanges clears it from ListData's pending changes.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' For example, deleting position 4 of five rows leaves four, so 4 < 4 fails and the
            ' list moves to the last row (3). Deleting position 2 stays at 2, which is now the
            ' next row.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        ' Focus goes to the name because StatusChanged disables the machine ID editor in edit
        ' mode.
        List.ListEdit()
        txtMachineName1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Exit Sub
        ' iStatus returns to 1 only if the save succeeds; on failure the form stays in its add or
        ' edit mode.
        If List.ListSave Then iStatus = 1
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' The count still includes the unsaved new row. One existing row plus the new one
                ' gives 2, so iStatus becomes 1; an empty list plus the new row gives 1, so
                ' iStatus becomes 0.
                If List.ListCount > 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                ' Calls ListEdit again after setting iStatus back to 1.
                List.ListEdit()
        End Select
        ' Restores the row that was current before the add or edit started.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid and find bar follow CanClose, so the user cannot navigate away in the middle of
        ' an edit. The tree and rename buttons work only while browsing.
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        btnTree.Enabled = iStatus = 1
        btnID.Enabled = iStatus = 1
        If iStatus = 3 Then
            ' The machine ID stays disabled after editing; this handler never re-enables it.
            txtMachineID.Enabled = False
        End If
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        ' Copy obeys the same AddEnable permission as Add and sets add mode before ListCopy runs.
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtMachineID.Focus()
    End Sub
#End Region
#Region "GroupControl"
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Select Case e.Button.Properties.Tag
            Case "Task"
                ' The task panel opens only while browsing, using the machine ID both as the row
                ' ID and as the entry ID.
                If iStatus <> 1 Then Exit Sub
                Dim Tasks As New AP_clsTasks
                With Tasks
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMachineID.Text
                    .EntryID = txtMachineID.Text
                    .IsMsg = False
                    .IsTask = False
                    .IsRef = False
                End With
                AP_ShowTaskPanel(Tasks)
            Case Else
                ' CloseOnOuterClick is turned off while the popup is toggled and turned back on
                ' afterwards.
                flpTool.Options.CloseOnOuterClick = False
                If flpTool.IsPopupOpen Then
                    flpTool.HidePopup()
                Else
                    flpTool.ShowPopup()
                    ' Lock is enabled only when browsing, when the user has IsCL or IsOP rights,
                    ' and when at least one grid row is checked.
                    btnLock.Enabled = (iStatus = 1 AndAlso (MenuAllow.IsCL OrElse MenuAllow.IsOP) AndAlso dgvList.CheckSelection.SelectedCount > 0)
                End If
                flpTool.Options.CloseOnOuterClick = True
        End Select
    End Sub
    Private Sub btnLock_Click_1(sender As Object, e As EventArgs) Handles btnLock.Click
        If dgvList.CheckSelection.SelectedCount <= 0 Then Exit Sub
        flpTool.Options.CloseOnOuterClick = False
        ' The lock dialog acts on the checked grid rows by MachineID; on OK the search runs again
        ' so the lock states refresh.
        With New CL_frmLock
            .ColID = "MachineID"
            .GridView = dgvList
            .MenuAllow = MenuAllow
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then JS_FindBar1.Find()
        End With
        flpTool.Options.CloseOnOuterClick = True
    End Sub
#End Region
End Class
