' Edits error level records held in a QC_clsErrorLevel list through a grid, a find bar, an action
' bar and bound text boxes. On load the form gives the list its MenuID, lays out the grid and
' binds the controls to List.ListBind. Searching or an Excel import refills the list and points
' dgvControl and the action bar at the same binding source. Action bar events move iStatus among
' Addn, Edit, Bine and Empt. Save runs BefSave before ListSave, and StatusChanged enables or
' disables controls from CanClose and iStatus.
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs

Public Class QC_frmErrorLevel
    Private Property List As New QC_clsErrorLevel

#Region "Funtion"
    Private Sub GridView()
        With New Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .GridLayout()
        End With
    End Sub
    ''' <summary>
    ''' Loads the rows that match the find bar's where clause, then rebinds the grid control and the
    ''' action bar to the same ListBind so they share one current row with the text boxes.
    ''' </summary>
    Private Sub DataFind(_Where As String)
        'dgvView
        List.ListLoad(_Where)
        dgvControl.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub DataBind()
        With JS_FindBar1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        'End JS_FindBar1
        txtErrorLevelID.DataBindings.Add(New Binding("Text", List.ListBind, "ErrorLevelID", True))
        txtErrorLevelName1.DataBindings.Add(New Binding("Text", List.ListBind, "ErrorLevelName1", True))
        txtErrorLevelName2.DataBindings.Add(New Binding("Text", List.ListBind, "ErrorLevelName2", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub
    ''' <summary>
    ''' Returns False to block the save. The edited values are written into the list and the current
    ''' iStatus is handed to it before validation.
    ''' </summary>
    Private Function BefSave() As Boolean
        Call JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        ' Or, not OrElse, makes both validations run, so both boxes can show their error at once.
        If (JS_ErrorValidate(txtErrorLevelID) Or JS_ErrorValidate(txtErrorLevelName1)) Then Return False

        ' When ListExists reports the ID, the error icon is placed left of the ID box and the save
        ' stops.
        If List.ListExists() Then
            JS_ErrorPro.SetIconAlignment(txtErrorLevelID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtErrorLevelID, "Mã đánh giá lỗi bị trùng.")
            Return False
        End If

        Return True
    End Function

#End Region

#Region "EVENTS Of FORM"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The list gets its MenuID before the grid and the bindings are built.
        List.MenuID = MenuAllow.MenuID
        GridView()
        DataBind()

        'ActionBar khai báo thêm MenuItem
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub dgvView_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvView.DataSourceChanged
        ' Any rebinding resets the status to Bine when rows exist, or to Empt when the list is
        ' empty.
        iStatus = IIf(List.ListCount > 0, SV.StatusS.Bine, SV.StatusS.Empt)
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        Call DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                ' The import refills the list, so both consumers are rebound the same way DataFind
                ' rebinds them.
                List.ListImp()
                dgvControl.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        ' Hands the current ID back through MenuAllow.EntryID and ends the form with OK.
        MenuAllow.EntryID = txtErrorLevelID.Text
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        With New AP.CL_frmReID
            .CLID = MenuAllow.MenuID
            .CLName = Me.Text
            .ID1 = txtErrorLevelID.Text
            .MaxLen = txtErrorLevelID.Properties.MaxLength
            ' The ID box changes only when the re-ID dialog returns OK.
            If .ShowDialog() = DialogResult.OK Then txtErrorLevelID.Text = .ID2
        End With
    End Sub
#End Region

#Region "EVENTS Of ActionBar"
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = SV.StatusS.Addn
        txtErrorLevelID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A record whose ID is "ZZZ" is not deleted from here.
        If txtErrorLevelID.Text.Equals("ZZZ") Then Exit Sub

        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' AcceptChanges stops the removed row from staying a pending change. With 3 rows and
            ' PositionOld 2, the count drops to 2, so 2 >= 2 moves to the last row, index 1.
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount > 0, SV.StatusS.Bine, SV.StatusS.Empt)

            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = SV.StatusS.Edit
        txtErrorLevelName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Exit Sub

        With List
            If .ListSave() Then iStatus = SV.StatusS.Bine
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case SV.StatusS.Addn
                ' The count still includes the unsaved new row, so a list that started empty goes
                ' back to Empt.
                If List.ListCount > 1 Then
                    iStatus = SV.StatusS.Bine
                Else
                    iStatus = SV.StatusS.Empt
                End If

                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

            Case SV.StatusS.Edit
                iStatus = SV.StatusS.Bine
                ' RejectChanges reverts every pending edit in ListData.
                List.ListData.RejectChanges()
        End Select

        ' Returns to the row that was current before the action.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' While CanClose is False, the grid and the find bar are disabled.
        dgvControl.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose

        ' The re-ID button works only in Bine. In Edit the ID box is disabled, so the key cannot
        ' be typed over.
        btnID.Enabled = iStatus = SV.StatusS.Bine

        If iStatus = SV.StatusS.Edit Then txtErrorLevelID.Enabled = False
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    Private Sub Copy()
        ' Used by both the menu item and Ctrl+N. Nothing happens unless adding is enabled.
        ' Otherwise ListCopy makes the new row in Addn status.
        If JS_ActionBar1.AddEnable = False Then Exit Sub

        iStatus = SV.StatusS.Addn
        List.ListCopy()
        txtErrorLevelID.Focus()
    End Sub
#End Region

End Class
