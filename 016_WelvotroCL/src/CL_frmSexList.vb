' Maintains a list of sex records in a grid with bound edit fields, and when shown modally it lets
' the user pick one and returns its ID. Data comes from CL_clsSexList: a find loads rows into its
' ListBind, which feeds the grid, the action bar and the text boxes, so all of them follow the
' same current row. The action bar handlers drive the shared MyBase.iStatus: 0 for an empty list,
' 1 for browsing, 2 after add or copy, and 3 for edit. Save and undo both return the status to 0
' or 1. StatusChanged then locks the grid and find bar while a record is being changed.
Option Compare Text
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common

Public Class CL_frmSexList
    Inherits Libs.JS_Form
    Private WithEvents List As New CL_clsSexList

#Region "============================== Load Grid & Combo ======================================="
    ''' <summary>
    ''' Applies the grid column layout saved under this menu's ID, so the layout is keyed per menu
    ''' entry.
    ''' </summary>
    Private Sub GridList()
        With New Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub
#End Region

#Region "============================== Load Data ==================================================="
    ''' <summary>
    ''' The where clause comes from the find bar. After reloading, the same ListBind is handed to
    ''' both the grid and the action bar so they share one current position.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub
    ''' <summary>
    ''' The side panel auto-hides when rows exist and stays open for an empty list. The bindings are
    ''' added only once, from Load, because a second binding of the same control property would
    ''' throw.
    ''' </summary>
    Private Sub DataBind()
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If
        txtSexID.DataBindings.Add(New Binding("Text", List.ListBind, "SexID", True))
        txtSexName1.DataBindings.Add(New Binding("Text", List.ListBind, "SexName1", True))
        txtSexName2.DataBindings.Add(New Binding("Text", List.ListBind, "SexName2", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub
    ''' <summary>
    ''' ListWrite and iSave are set before validation so that ListExists checks the values and mode
    ''' being saved. The non-short-circuit Or runs both validators, so both empty fields get marked
    ''' at once.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = MyBase.iStatus
        If JS_ErrorValidate(txtSexID) Or JS_ErrorValidate(txtSexName1) Then
            Return False
        Else
            ' A duplicate ID puts the error icon on the ID box and blocks the save.
            If List.ListExists() Then
                JS_ErrorPro.SetIconAlignment(txtSexID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtSexID, "Mã giới tính bị trùng.")
                Return False
            End If
        End If
        Return True
    End Function
#End Region

#Region "============================== Event Control ==========================================="
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Focuses the grid view in picker mode so Enter selects a row without first clicking.
        If MyBase.Modal Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        GridList()
        JS_FindBar1.FindLoad(MenuAllow.MenuID)
        ' DataBind comes last so it reads dgvList.RowCount after the find step.
        JS_FindBar1.Find()
        DataBind()

        With JS_ActionBar1
            .MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Resources.Notes2)
            ' Add, edit and delete are enabled only when JS_IsWelvotro is true. Copy checks
            ' AddEnable, so it follows the same setting.
            .AddEnable = JS_IsWelvotro
            .EditEnable = JS_IsWelvotro
            .DelEnable = JS_IsWelvotro
        End With
    End Sub
#End Region

#Region "============================== List Lưới ==============================================="
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any reload resets the mode: 1 if rows were loaded, 0 if none.
        MyBase.iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub
    Private Sub dgvList_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvList.KeyDown
        If e.KeyCode = Keys.Enter Then
            If MyBase.Modal Then
                ' txtSexID is bound to the current row, so its text is the ID of the highlighted
                ' record. This only happens in modal picker mode.
                MenuAllow.EntryID = txtSexID.Text
                MyBase.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub
    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' Only a double click selects; a single click just moves the current row.
        If e.Clicks > 1 Then
            If MyBase.Modal Then
                MenuAllow.EntryID = txtSexID.Text
                MyBase.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub
#End Region

#Region "============================== Find ===================================================="
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        ' Unlike Enter and double click, this path does not check Modal before closing with OK.
        MenuAllow.EntryID = txtSexID.Text
        MyBase.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region

#Region "============================== Auto change ============================================="
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turns off the grid filter so the new row is not hidden; StatusChanged turns it back on
        ' once the mode drops to 1 or 0.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        MyBase.iStatus = 2
        txtSexID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' The record whose ID is "ZZZ" cannot be deleted. String.Equals compares ordinally, so
        ' Option Compare Text does not make this check case-insensitive.
        If txtSexID.Text.Equals("ZZZ") Then Exit Sub
        If List.ListDel() Then
            ' AcceptChanges stops the removed row from counting as a pending change. Example: with
            ' 3 rows and index 2 deleted, 2 rows remain, 2 < 2 is false, so MoveLast goes to index
            ' 1.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            MyBase.iStatus = IIf(List.ListCount() > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        MyBase.iStatus = 3
        txtSexName1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() Then
            With List
                If .ListSave() Then
                    MyBase.iStatus = 1
                End If
            End With
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case MyBase.iStatus
            Case 2
                ' Undoing an add removes the new row at the current position. Undoing an edit
                ' rejects every unsaved change in ListData.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount() < 1 Then
                    MyBase.iStatus = 0
                Else
                    MyBase.iStatus = 1
                End If
            Case 3
                List.ListData.RejectChanges()
                MyBase.iStatus = 1
        End Select
        ' Puts the cursor back on the row that was current before the add or edit began.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' CanClose decides whether the grid and find bar can be used, so the user cannot leave a
        ' record half-changed. The filter is active only in modes 0 and 1.
        dgcList.Enabled = MyBase.CanClose
        dgvList.ActiveFilterEnabled = (MyBase.iStatus <= 1)
        'Disable Function
        JS_FindBar1.Enabled = MyBase.CanClose
        ' In edit mode the ID box is locked so the key cannot change. Nothing in this handler
        ' unlocks it again.
        If MyBase.iStatus = 3 Then
            txtSexID.Enabled = False
        End If
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.MenuClick
        ' Tag is compared under Option Compare Text, so "Copy" matches in any case.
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
        ' The mode is set to 2 before ListCopy, so undo treats the copied row like an added one
        ' and removes it.
        If JS_ActionBar1.AddEnable = False Then Exit Sub
        MyBase.iStatus = 2
        List.ListCopy()
        txtSexID.Focus()
    End Sub
#End Region
End Class
