' A maintenance screen for QC mode records: a find bar loads rows through QC_clsQCMode into one
' shared binding source that the grid, the action bar and the edit fields all read. The action bar
' handlers move iStatus between 0 (no rows), 1 (view), 2 (add) and 3 (edit), and undo, save and
' status changes branch on it. Saving first writes the bound edits back, then checks required
' fields and duplicate IDs, and only then calls ListSave. Me_Load sets List.MenuID before DataBind
' runs the first find.
Imports Welvotro.Libs
Imports Welvotro.AP

Public Class QC_frmQCMode
    ''' <summary>
    ''' ListBind is the single binding source behind the grid, the action bar and the text boxes, so
    ''' its current position decides which record the fields show.
    ''' </summary>
    Private Property List As New QC_clsQCMode
#Region "Private Methods"
    Private Sub GridView()
        Dim cls As New JS_GridLayout
        With cls
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .GridLayout()
        End With
    End Sub

    ''' <summary>
    ''' Both controls are given ListBind again after ListLoad so they show the reloaded rows.
    ''' </summary>
    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        dgvControl.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Each binding is added once; adding a second binding for the same property of the same
    ''' control would throw, so this must run only once.
    ''' </summary>
    Private Sub DataBind()
        With JS_FindBar1
            .Excel = MenuAllow.MenuID + ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        txtQCModeID.DataBindings.Add(New Binding("Text", List.ListBind, "QCModeID", True))
        txtQCModeName1.DataBindings.Add(New Binding("Text", List.ListBind, "QCModeName1", True))
        txtQCModeName2.DataBindings.Add(New Binding("Text", List.ListBind, "QCModeName2", True))

        chkIsErrRatio.DataBindings.Add(New Binding("Checked", List.ListBind, "IsErrRatio", True))
        chkIsErrDebt.DataBindings.Add(New Binding("Checked", List.ListBind, "IsErrDebt", True))

        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' VB's Or evaluates both calls, so both the ID and the first name box get their error
        ' icons in one pass rather than stopping at the first failure.
        If JS_ErrorValidate(txtQCModeID, "") Or JS_ErrorValidate(txtQCModeName1, "") Then Return False
        ' A duplicate ID stops the save and marks the ID box.
        If List.ListExists() Then
            JS_ErrorPro.SetIconAlignment(txtQCModeID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtQCModeID, "Mã phân loại phiếu kiểm tra bị trùng.")
            Return False
        End If
        Return True
    End Function
#End Region

#Region "Form Events"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        List.MenuID = MenuAllow.MenuID ' Gán tên CSDL
        GridView() ' Gán thuộc tính gridview
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
#End Region

#Region "Grid Events"
    Private Sub dgvView_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvView.DataSourceChanged
        ' Any new data source resets the status, e.g. a find that returns no rows gives 0 and one
        ' that returns three rows gives 1.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
#End Region

#Region "ActionBar Events"
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"

                ' An Excel import replaces the list data, so the grid and the action bar are
                ' rebound the same way as in DataFind.
                List.ListImp()
                dgvControl.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind

        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        ' Selection mode hands the current ID back through MenuAllow.EntryID and closes with OK.
        MenuAllow.EntryID = txtQCModeID.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        Dim frm As New CL_frmReID With {
            .CLID = MenuAllow.MenuID,
            .CLName = Text,
            .ID1 = txtQCModeID.Text,
            .MaxLen = txtQCModeID.Properties.MaxLength
            }
        ' The new ID is copied only when the dialog returns OK; the form is disposed in both
        ' cases.
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then txtQCModeID.Text = frm.ID2
        frm.Dispose()
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2 ' add status
        txtQCModeID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' The ZZZ record cannot be deleted here.
        If txtQCModeID.Text.Equals("ZZZ") Then Exit Sub ' record ZZZ la record an
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges() ' Xac nhan xoa cac record
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' With 5 rows and the deleted row at position 4, the count drops to 4, 4 < 4 fails and
            ' MoveLast lands on 3; deleting at position 2 stays at 2, which now shows the next
            ' row.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then ' Nhay den record bi xoa
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast() ' Nhay den record cuoi cung
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3 ' edit status
        txtQCModeName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Exit Sub
        With List
            If .ListSave = False Then Exit Sub
            iStatus = 1 ' view status
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2 ' add
                ' The count still includes the unsaved new row, so 2 rows means one real row
                ' remains and the status goes back to 1.
                If List.ListCount > 1 Then iStatus = 1 Else iStatus = 0
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

            Case 3 ' edit

                iStatus = 1
                ' RejectChanges restores every changed row in the table, not just the current one.
                List.ListData.RejectChanges()
        End Select

        ' Returns to the position recorded before the add or edit began.
        If Not List.ListBind.Position = JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld ' Nhay den record cu
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        dgvControl.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        ' Renaming the ID is offered only in view status, and in edit status the ID box is locked.
        btnID.Enabled = iStatus = 1
        If iStatus = 3 Then txtQCModeID.Enabled = False
    End Sub
#End Region

#Region "MenuItem"
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy() ' Ctrl+N
    End Sub

    Private Sub Copy()
        ' Copy follows the action bar's add permission and enters add status before ListCopy, so
        ' undo removes a copied row the same way it removes an added one.
        If JS_ActionBar1.AddEnable = False Then Exit Sub ' neu khong cho them moi
        iStatus = 2 ' add status
        List.ListCopy()
        txtQCModeID.Focus()
    End Sub
#End Region
End Class
