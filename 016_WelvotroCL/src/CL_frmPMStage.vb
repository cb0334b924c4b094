' Drives a maintenance form for production stages, with a grid, find bar, action bar and bound
' edit fields, all sharing the CL_clsPMStage list's binding source. Searches and Excel imports
' reload that list and rebind both the grid and the action bar to it. Add, copy, edit, save, undo
' and delete go through the list and set iStatus: 0 means no rows, 1 browsing, 2 adding and 3
' editing. StatusChanged then enables or locks controls from that state. Text comparison makes
' string checks such as the Tag tests case-insensitive.
Option Compare Text
Imports Welvotro.Libs

Public Class CL_frmPMStage
#Region "Khai bao bien"
    Private WithEvents List As New CL_clsPMStage()
#End Region

#Region "Khai bao thu tuc"
    Private Sub GridList()
        Dim _JS_GridLay As New Welvotro.Libs.JS_GridLayout()
        With _JS_GridLay
            ' The menu ID is the key under which the grid's saved column layout is stored.
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub

    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        ' The grid and the action bar get the same binding source, so record navigation and the
        ' edit fields stay on one current row.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub

    Private Sub DataBind()
        With JS_FindBar1
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        ' After Find, the search panel auto-hides if rows came back; otherwise it stays open so
        ' the user can search.
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide 'đóng thanh Search
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible 'mở thanh Search
        End If

        ' Each field binds to the list's binding source, so it shows and edits whichever row is
        ' current.
        txtStageID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "StageID", True))
        txtStageName1.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "StageName1", True))
        txtStageName2.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "StageName2", True))
        nudiStage.DataBindings.Add(New System.Windows.Forms.Binding("Value", List.ListBind, "iStage", True))
        chkIsLocked.DataBindings.Add(New System.Windows.Forms.Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    Private Function BefSave() As Boolean
        JS_Common.JS_ErrorPro.Clear()

        ' Bound field values are written into the list before validation, and the list receives
        ' the current state, 2 for add or 3 for edit, so it saves correctly.
        List.ListWrite()
        List.iSave = iStatus

        ' A True result from either check aborts the save; the non-short-circuit Or runs both
        ' checks, so both fields can show errors at once.
        If _
                    JS_Funs.JS_ErrorValidate(txtStageID, "") _
                    Or JS_Funs.JS_ErrorValidate(txtStageName1, "") _
                Then Return False

        'Kiem tra trung ID
        If List.ListExists() Then
            JS_Common.JS_ErrorPro.SetIconAlignment(txtStageID, ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(txtStageID, "Mã công đoạn sản xuất bị trùng.")
            Return False
        End If

        Return True
    End Function
#End Region

#Region "Cac su kien"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        GridList() ' Dinh dang luoi
        DataBind()

        ' The stage number is limited to the range 0 to 100.
        nudiStage.MinValue = 0
        nudiStage.MaxValue = 100

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2) 'Bo xung button copy
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Reloading the grid resets the state to browsing, or to empty when the list has no rows.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        Dim _Temp As Object
        _Temp = sender.Tag
        ' An "Excel" item imports rows into the list; the grid and action bar are then rebound to
        ' show them.
        If _Temp = "Excel" Then
            List.ListImp()
            dgcList.DataSource = List.ListBind
            JS_ActionBar1.DataSource = List.ListBind
        End If
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        ' The chosen stage ID goes back through MenuAllow, and OK closes the form when it is open
        ' as a picker.
        MenuAllow.EntryID = txtStageID.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The grid filter is turned off first, so a filter cannot hide the newly added row.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtStageID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' String.Equals is case-sensitive here, so only an exact "ZZZ" ID blocks deletion.
        If txtStageID.Text.Equals("ZZZ") Then Exit Sub
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, 1, 0)
            ' This keeps the cursor near the deleted row; with 5 rows and index 4 deleted, 4 rows
            ' remain, 4 < 4 fails, and MoveLast selects index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        List.ListEdit()
        txtStageName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            If .ListSave Then
                iStatus = 1
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add removes the unsaved row at the current position, then accepts
                ' changes so no pending insert is left.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount() < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                List.ListEdit()
                iStatus = 1
        End Select

        ' The row that was current before the add or edit becomes current again.
        If Not List.ListBind.Position = JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Re-ID is allowed only while browsing and only with edit permission; the grid and the
        ' search are disabled whenever CanClose is false.
        btnID.Enabled = (iStatus = 1 AndAlso MenuAllow.IsEdit)
        dgcList.Enabled = CanClose
        dgvList.ActiveFilterEnabled = (iStatus <= 1)
        JS_FindBar1.Enabled = CanClose
        ' During an edit the ID field is locked, so only an add or copy can set a new ID.
        If iStatus = 3 Then txtStageID.Enabled = False
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Dim _Temp As Object
        _Temp = Sender.Tag
        If _Temp = "Copy" Then
            Copy()
        End If
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub

    Private Sub Copy()
        ' The copy is allowed only when Add is, so the menu item and the shortcut cannot get past
        ' the add permission.
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtStageID.Focus()
    End Sub

    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        ' The re-ID dialog gets the current ID and the field's maximum length; on OK its new ID
        ' goes into the field, and Using disposes the dialog.
        Using f As New AP.CL_frmReID
        With f
            .CLID = MenuAllow.MenuID
            .CLName = Text
            .ID1 = txtStageID.Text
            .MaxLen = txtStageID.Properties.MaxLength
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtStageID.Text = .ID2
            End If
        End With
        End Using
    End Sub
#End Region

End Class
