' Runs a browse-and-edit screen for records keyed by ProgrID, held in a CL_clsPMProgr list.
' Searches load rows into the grid, and the detail boxes are bound to the same ListBind, so both
' follow one current position. The action bar drives add, copy, edit, delete, save, undo and
' print. The shared field iStatus tracks the mode: 0 for an empty list, 1 for browsing, 2 for
' adding and 3 for editing, and StatusChanged uses it to lock controls. A save goes ahead only
' after BefSave passes.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.Libs
Public Class CL_frmPMProgr
#Region "Khai báo / đối tượng"
    Private Property List As CL_clsPMProgr

#End Region
#Region "Lưới / Dữ liệu / Mới"
    Public Sub New()
        List = New CL_clsPMProgr()
        InitializeComponent()
    End Sub
    Private Sub Grid()
        Dim G As New JS_GridLayout
        With G
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub
    ''' <summary>
    ''' Reloads the list with the find bar's filter and rebinds the grid and action bar to the
    ''' refreshed ListBind.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub
    Private Sub DataBind()
        With JS_FindBar1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' The search panel auto-hides when the search returned rows and stays open when there are
        ' none, so the user can search again.
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If

        ' Each box is bound to ListBind, so typing writes into the current row and moving the
        ' position refills the boxes.
        txtProgrID.DataBindings.Add(New Binding("Text", List.ListBind, "ProgrID", True))
        txtProgrName1.DataBindings.Add(New Binding("Text", List.ListBind, "ProgrName1", True))
        txtProgrName2.DataBindings.Add(New Binding("Text", List.ListBind, "ProgrName2", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))

    End Sub

    ''' <summary>
    ''' Returns True only when the save may proceed, despite the variable's name. Both validators
    ''' run because Or does not short-circuit, so errors show on both boxes at once. bError becomes
    ''' True only when neither reports an error and ListExists is false. Otherwise the alert is
    ''' shown and ClickSave stops.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_Common.JS_ErrorPro.Clear()
        Dim bError As Boolean = False

        List.ListWrite()
        List.iSave = iStatus

        If Not (JS_Funs.JS_ErrorValidate(txtProgrID) Or JS_Funs.JS_ErrorValidate(txtProgrName1)) Then
            If List.ListExists Then
                JS_Common.JS_ErrorPro.SetIconAlignment(txtProgrID, ErrorIconAlignment.MiddleLeft)
                JS_Common.JS_ErrorPro.SetError(txtProgrID, "Mã tiến độ sản xuất bị trùng.")
            Else
                bError = True
            End If
        End If

        If (Not bError) Then
            Func.AP_ShowAlertPanel("ErrorSave")
        End If

        Return bError
    End Function

#End Region
#Region "Kiểm soát sự kiện"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Grid()
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Resets the mode to browsing, or to empty when no rows were loaded.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

#End Region
#Region "JS_FindBar1"
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.SelectedClick
        ' Hands the current ID back through MenuAllow. Setting DialogResult closes the form when
        ' it was shown modally.
        MenuAllow.EntryID = txtProgrID.Text
        Me.DialogResult = DialogResult.OK
    End Sub

#End Region
#Region "JS_ActionBar1"
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turns the filter off first so the new row is not hidden by an active grid filter.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtProgrID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' The row whose ID is exactly ZZZ is never deleted. String.Equals is case-sensitive here,
        ' whatever Option Compare Text says.
        If txtProgrID.Text.Equals("ZZZ") Then
            Exit Sub
        End If

        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' Commits the removal in ListData, so a later RejectChanges in undo cannot bring the
            ' row back.
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)

            ' Keeps the cursor near the deleted row. With 5 rows, deleting index 2 leaves 4 and
            ' lands on index 2, the next row. Deleting index 4 gives 4 < 4 false, so it moves to
            ' the last row, index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If

        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtProgrName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then
            Exit Sub
        End If
        With List
            If .ListSave Then
                iStatus = 1
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Adding and copying drop the unsaved new row. Editing reverts every uncommitted change in
        ' ListData. Both then return to the row that was current before.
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
                List.ListData.RejectChanges()
                iStatus = 1
        End Select
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Renaming through btnID is allowed only while browsing and with edit rights. The grid
        ' filter is active only in modes 0 and 1.
        btnID.Enabled = ((iStatus = 1) AndAlso MenuAllow.IsEdit)
        dgcList.Enabled = CanClose

        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = CanClose

        ' The ID box is locked in edit mode, so the key changes only through the btnID dialog.
        ' This handler never turns it back on.
        If iStatus = 3 Then
            txtProgrID.Enabled = False
        End If
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            Case Keys.N
                Copy()
        End Select
    End Sub
    Private Sub Copy()
        ' Ctrl+N and the Copy menu item both do nothing when adding is not currently allowed.
        If Not JS_ActionBar1.AddEnable Then Exit Sub

        iStatus = 2
        List.ListCopy()
        txtProgrID.Focus()
    End Sub
#End Region

    ''' <summary>
    ''' Opens the re-ID dialog with the current ID and the box's maximum length. On OK the new ID is
    ''' written into the bound box, and from there into the current row.
    ''' </summary>
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        Dim f As New Welvotro.AP.CL_frmReID
        With f
            .CLID = MenuAllow.MenuID
            .CLName = Me.Text
            .ID1 = txtProgrID.Text
            .MaxLen = txtProgrID.Properties.MaxLength
            If .ShowDialog = DialogResult.OK Then
                txtProgrID.Text = .ID2
            End If
        End With
        f.Dispose()
    End Sub
End Class
