' Maintains pack records: the find bar's filter goes to DataFind, which loads rows into List and
' points the grid and action bar at List.ListBind, and the edit controls are bound to that same
' binding source so they follow the current row. Each action-bar handler sets iStatus (0 when the
' list is empty, 1 when it has rows, 2 after add or copy, 3 after edit), and StatusChanged uses it
' to enable or lock the grid, find bar and controls. Save runs BefSave first. Option Compare Text
' makes string matching such as the Select Case on Tag values case-insensitive.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.Libs

Public Class CL_frmPMpack

    ''' <summary>
    ''' Shared by every handler; its ListBind is the one binding source behind the grid, the action
    ''' bar and the edit controls.
    ''' </summary>
    Private Property List As New CL_clsPMpack

#Region " Lưới "
    ''' <summary>
    ''' Lays out the grid under the menu ID, then sets up the find bar and calls Find once its
    ''' settings are in place.
    ''' </summary>
    Private Sub IniGrid()
        Dim ObjLay As New JS_GridLayout
        With ObjLay
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        ObjLay = Nothing

        With JS_FindBar1
            .IsExcelUpdate = True
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

    End Sub

#End Region

#Region " Số liệu"

    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Must run only once, because adding a second binding to the same control property throws; the
    ''' find panel auto-hides only if rows are already loaded.
    ''' </summary>
    Private Sub DataBind()
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        End If
        txtPackID.DataBindings.Add("Text", List.ListBind, "PackID", True)
        txtPackName1.DataBindings.Add("Text", List.ListBind, "PackName1", True)
        txtPackName2.DataBindings.Add("Text", List.ListBind, "PackName2", True)
        txtTagsName.DataBindings.Add("Text", List.ListBind, "TagsName", True)
        nudMaxQty.DataBindings.Add("Value", List.ListBind, "MaxQty", True)
        nudWeightKG.DataBindings.Add("Value", List.ListBind, "WeightKG", True)
        chkIsExclude.DataBindings.Add("Checked", List.ListBind, "IsExclude", True)
        chkIsLocked.DataBindings.Add("Checked", List.ListBind, "IsLocked", True)
    End Sub

    ''' <summary>
    ''' ListWrite runs before validation so List holds the typed values; Or, not OrElse, validates
    ''' both fields so both can show their errors at once.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        If JS_ErrorValidate(txtPackID) Or JS_ErrorValidate(txtPackName1) Then Return False

        ' On a clash the error is placed on the ID box and the save stops.
        If List.ListExists() Then
            JS_ErrorPro.SetIconAlignment(txtPackID, ErrorIconAlignment.MiddleLeft)
            Call JS_ErrorPro.SetError(txtPackID, "Mã danh mục bị trùng.")
            Return False
        End If

        Return True
    End Function

#End Region

#Region " Sự kiện "

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call IniGrid()
        Call DataBind()

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", _
                           "Copy", My.Resources.Notes2)
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Recomputes status whenever the grid gets new data: 1 with rows, 0 with none.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As System.Object, e As System.EventArgs) Handles JS_FindBar1.FindClick
        Call DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel" : List.ListImp()
            Case "Update"
                With New AP_frmExcelUpdate
                    .MenuAllow = Me.MenuAllow.Clone
                    .MenuID = MenuAllow.MenuID
                    .GridID = MenuAllow.MenuID
                    .ColPrimary = "PackID"
                    .TblUpdate = "CL_tblPMpack"
                    ' The template table name is prefixed with the output name, so each output
                    ' gets its own name.
                    .TblTempl = "z" & Libs.JS_OutputName & "_CL_tmpPMpack"
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        JS_FindBar1.Find()
                        JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    End If
                End With
        End Select
    End Sub
    ''' <summary>
    ''' Hands the current ID back through MenuAllow and closes the form with OK.
    ''' </summary>
    Private Sub JS_FindBar1_SelectedClick(Sender As System.Object, e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtPackID.Text
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' MaxLen is passed so the new ID fits the box; the ID changes only when the dialog returns OK.
    ''' </summary>
    Private Sub btnID_Click(sender As System.Object, e As System.EventArgs) Handles btnID.Click
        With New CL_frmReID
            .CLID = MenuAllow.MenuID
            .CLName = Text
            .ID1 = txtPackID.Text
            .MaxLen = txtPackID.Properties.MaxLength
            If .ShowDialog = DialogResult.OK Then
                txtPackID.Text = .ID2
            End If
            .Dispose()
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turns off the grid filter so the new row cannot be hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()

        iStatus = 2
        txtPackID.Focus()

    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If Not List.ListDel Then Exit Sub

        ' AcceptChanges keeps the removal from lingering as a pending change. With 3 rows and
        ' index 2 deleted, 2 >= 2, so the last row (index 1) is shown.
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()
        iStatus = IIf(List.ListCount > 0, 1, 0)
        If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
            List.ListBind.MoveLast()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If

    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtPackName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            If .ListSave Then
                iStatus = 1
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an add removes the new row; if it was the only row (count 1), status drops to 0.
        Select Case iStatus
            Case 2
                If List.ListCount <= 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

            Case 3
                ' Undoing an edit restores the row's values from before the edit.
                List.ListData.RejectChanges()
                iStatus = 1
        End Select

        ' Returns to the row that was current before add or edit.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld

    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        ' The grid filter stays on only while no add or edit is in progress.
        dgvList.ActiveFilterEnabled = iStatus <= 1

        btnID.Enabled = iStatus = 1 AndAlso MenuAllow.IsEdit

        ' The ID is locked while editing, and only the ID button can change it, while status is 1.
        If iStatus = 3 Then txtPackID.Enabled = False
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Call Copy()
    End Sub

    ''' <summary>
    ''' Checks AddEnable so Ctrl+N obeys the same rule as the add button; status is set to 2 before
    ''' the copy is made.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtPackID.Focus()
    End Sub

#End Region

End Class
