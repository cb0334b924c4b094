' Maintains a table of object records, each with an ID, two names, two addresses, a phone number
' and a locked flag, through one YS_clsObject instance held in List. The find bar loads rows into
' List, and the grid, the action bar and the edit boxes all bind to the same List.ListBind, so
' moving in the grid changes what the boxes show. iStatus records the mode: 0 no rows, 1 browsing,
' 2 adding or copying, 3 editing. The action bar handlers move between these modes and
' StatusChanged enables controls to match. When shown modally, the form acts as a picker that
' returns the chosen ID through MenuAllow.EntryID.
Imports Welvotro.Libs
Imports DevExpress.XtraBars.Docking2010

Public Class YS_frmObject : Inherits JS_Form
    ''' <summary>
    ''' Holds the loaded rows and every data operation; its MenuID must be set before any find runs.
    ''' </summary>
    Private Property List As New YS_clsObject

#Region "Modules"
    Private Sub IniGrid()
        '-----GRID LAYOUT
        Dim Layout As New Libs.JS_GridLayout
        With Layout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        ' Set here because Me_Load calls IniGrid before DataBind, which runs the first Find.
        List.MenuID = MenuAllow.MenuID
    End Sub

    Private Sub DataFind(ByVal where As String)
        '-----FIND Data
        List.ListLoad(where)

        ' The grid and the action bar share one binding source, so the action bar's Position and
        ' PositionOld always refer to the grid's current row.
        dgcList.DataSource = List.ListBind

        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub DataBind()
        '-----BINDING
        With JS_FindBar1
            .IsExcelUpdate = True
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden

        ' Each box follows the current row of ListBind, so code below reads the selected record's
        ' ID from txtObjectID.Text.
        txtObjectID.DataBindings.Add("Text", List.ListBind, "ObjectID", True)
        txtObjectName1.DataBindings.Add("Text", List.ListBind, "ObjectName1", True)
        txtObjectName2.DataBindings.Add("Text", List.ListBind, "ObjectName2", True)
        txtAddress1.DataBindings.Add("Text", List.ListBind, "Address1", True)
        txtAddress2.DataBindings.Add("Text", List.ListBind, "Address2", True)
        txtTel.DataBindings.Add("Text", List.ListBind, "Tel", True)
        chkIsLocked.DataBindings.Add("Checked", List.ListBind, "IsLocked", True)
    End Sub

    Private Function BefSave() As Boolean
        '-----Check Validate
        JS_ErrorPro.Clear()
        ' List.ListWrite runs and iSave receives the current mode before any check, so both happen
        ' even when validation then fails.
        List.ListWrite()
        List.iSave = iStatus
        '--------------------------------------------------------------------------------
        'Insert additional validate program below.
        '--------------------------------------------------------------------------------
        If JS_ErrorValidate(txtObjectID) Or _
            JS_ErrorValidate(txtObjectName1) Or _
            JS_ErrorValidate(txtAddress1) Then
            Return False
        End If

        '----UNIQUE
        If List.ListExists("") Then
            JS_ErrorPro.SetIconAlignment(txtObjectID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtObjectID, "Mã đối tượng bị trùng.")
            Return False
        End If

        Return True
    End Function
#End Region

#Region "Window"
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' As a picker, the grid takes focus so the user can choose a row straight from the
        ' keyboard.
        If Modal Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        IniGrid()
        DataBind()
        ' The new item's tag "Copy" is what JS_ActionBar1_MenuClick matches to call Copy.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
#End Region

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Any reload resets the mode to browse when rows exist, or to 0 when the result is empty.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub

#Region "Grid Event"
    Private Sub dgvList_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        If Modal Then
            ' A double click in picker mode returns the ID shown in txtObjectID and closes the
            ' dialog with OK.
            If e.Clicks > 1 Then
                MenuAllow.EntryID = txtObjectID.Text
                DialogResult = DialogResult.OK 'Pass the text back to the parent form
            End If
        End If
    End Sub
#End Region

#Region "Find Event"
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        '-----Find Data
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        ' sender is typed Object, so Tag is read late-bound and compared as a string.
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()

            Case "Update"
                Dim frm As New AP.AP_frmExcelUpdate
                With frm
                    .MenuAllow = MenuAllow.Clone
                    .MenuID = MenuAllow.MenuID
                    .GridID = MenuAllow.MenuID
                    .ColPrimary = "ObjectID"
                    .TblUpdate = "YS_tblObject"
                    .TblTempl = "z" & JS_OutputName & "_YS_tmpObject"
                    ' Only a confirmed update re-runs the current find, so the grid shows the rows
                    ' as changed from Excel.
                    If .ShowDialog() = DialogResult.OK Then
                        JS_FindBar1.Find()
                        JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    End If
                End With
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtObjectID.Text
        DialogResult = DialogResult.OK
    End Sub
#End Region

    Private Sub btnID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnID.Click
        '-----Changes ID
        JS_ActionBar1.MsgClear()
        Dim frm As New YS_frmChangeID
        With frm
            .CLName = Me.Text
            .ID1 = txtObjectID.Text
            .MaxLen = txtObjectID.Properties.MaxLength
            If .ShowDialog() = DialogResult.OK Then
                ' Keeping the same ID changes nothing, so the form returns early.
                If txtObjectID.Text.Equals(.ID2) Then Exit Sub

                ' A merge may target an existing ID. Otherwise an existing target ID stops the
                ' change before ListChange is called.
                If Not .IsMerge AndAlso List.ListExists(.ID2) Then
                    JS_ActionBar1.MsgSet = "Mã đối tượng mới bị trùng, không chuyển được."
                    Exit Sub
                End If
                ' The bound box shows the new ID only when ListChange reports success.
                If List.ListChange(.ID2) Then txtObjectID.Text = .ID2
            End If
        End With
    End Sub

    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Select Case e.Button.Properties.Tag
            Case "Task"
                ' Tasks open only in browse mode, where a saved row is current.
                If iStatus <> 1 Then Exit Sub

                Dim frm As New AP.AP_clsTasks
                With frm
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtObjectID.Text
                    .EntryID = txtObjectID.Text
                    .IsMsg = False
                    .IsTask = False
                    .IsRef = False
                End With
                AP.Func.AP_ShowTaskPanel(frm)
        End Select
    End Sub

#Region "Action Event"
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The active grid filter is turned off so the new blank row is not hidden. StatusChanged
        ' turns it back on once iStatus returns to 0 or 1.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtObjectID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A row whose ID is the literal "ZZZ" is never deleted from this form.
        If txtObjectID.Text.Equals("ZZZ") Then Exit Sub

        If List.ListDel() Then
            ' The row is taken out of the binding and AcceptChanges drops it from the table.
            ' Example: with 5 rows and PositionOld 4, the count falls to 4, 4 >= 4 holds, and
            ' MoveLast selects the row at index 3.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, 1, 0)
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        List.ListEdit()
        txtObjectName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        'Save
        If Not BefSave() Then Exit Sub

        With List
            If .ListSave() Then
                iStatus = 1
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an add or a copy removes the unsaved row at the current position. The mode then
        ' falls back to 1 or 0 depending on whether rows remain.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount() >= 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If

            Case 3
                List.ListEdit()
                iStatus = 1
        End Select

        ' Whichever mode was undone, the row selected before the action becomes current again.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The change-ID button works only in browse mode and only when MenuAllow.IsEdit allows
        ' editing.
        btnID.Enabled = IIf(iStatus = 1, MenuAllow.IsEdit, False)
        dgcList.Enabled = CanClose
        dgvList.ActiveFilterEnabled = (iStatus <= 1)
        JS_FindBar1.Enabled = CanClose

        ' While editing, the ID box is disabled, so IDs change only through btnID and its
        ' duplicate and merge checks.
        If iStatus = 3 Then
            txtObjectID.Enabled = False
        End If
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' N is the shortcut key shown in the Copy menu caption added in Me_Load.
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    Private Sub Copy()
        ' Copy obeys the same AddEnable gate as Add and sets mode 2, so Undo removes the copied
        ' row just like a new one.
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtObjectID.Focus()
    End Sub
#End Region
End Class
