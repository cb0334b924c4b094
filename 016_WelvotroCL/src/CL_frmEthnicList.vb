' Maintains a list of ethnic-group records. CL_clsEthnicList loads and saves the rows, and its
' ListBind source feeds the DevExpress grid, the action bar and the detail editors, so the editors
' follow the current grid row. The iStatus field tracks the mode: 0 when the list is empty, 1 when
' browsing, 2 when adding or copying, 3 when editing. Action-bar events change that mode. Opened
' modally, the form works as a picker: it returns the current EthnicID through MenuAllow.EntryID
' with DialogResult OK.
Option Compare Text
Imports Welvotro.Libs.JS_Message
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports System.Windows.Forms
Public Class CL_frmEthnicList
    Inherits Libs.JS_Form

#Region "Khai báo"
    ''' <summary>
    ''' Holds the loaded table and the ListBind source that every bound control on the form shares.
    ''' </summary>
    Private Property List As New CL_clsEthnicList
#End Region

#Region "Thiết lập màn hình"

    Private Sub GridView()
        Dim _GridView As New Libs.JS_GridLayout
        With _GridView
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub

#End Region

#Region "Các hàm"

    ''' <summary>
    ''' Truy vấn dữ liệu
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        ' Reloads using the find bar's filter, then points the grid and the action bar back at the
        ' same ListBind so navigation stays in step.
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Thiết lập nguồn dữ liệu
    ''' </summary>
    Private Sub DataBind()
        ' The search panel auto-hides once rows exist and stays open on an empty list so the user
        ' can search.
        If (dgvList.RowCount > 0) Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If
        ' Bindings are added rather than replaced, so this must run only once. Adding a second
        ' binding for the same property raises an exception.
        txtEthnicID.DataBindings.Add(New Binding("Text", List.ListBind, "EthnicID", True))
        txtEthnicName1.DataBindings.Add(New Binding("Text", List.ListBind, "EthnicName1", True))
        txtEthnicName2.DataBindings.Add(New Binding("Text", List.ListBind, "EthnicName2", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' ListWrite runs and the mode is passed before validation, so the list has the current
        ' values and the add/edit mode when ListExists checks for duplicates.
        List.ListWrite()
        List.iSave = iStatus
        'Kiểm tra dữ liệu nhập
        If JS_ErrorValidate(txtEthnicID, "") Or JS_ErrorValidate(txtEthnicName1, "") Then Return False
        If List.ListExists() Then
            JS_ErrorPro.SetIconAlignment(txtEthnicID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtEthnicID, "Mã dân tộc bị trùng.")
            Return False
        End If
        Return True
    End Function

#End Region

#Region "Form"
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Focus moves to the grid only in picker mode, so Enter can select a row at once.
        If Not Modal Then Exit Sub
        dgcList.Focus()
        dgcList.MainView.Focus()
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        GridView()
        JS_FindBar1.FindLoad(MenuAllow.MenuID)
        ' The initial search runs before DataBind, so the row-count check there sees the loaded
        ' data.
        JS_FindBar1.Find()
        DataBind()
        'Add thực đơn
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Any reload resets the mode to browsing, or to empty when no rows came back.
        iStatus = CByte(IIf(List.ListCount > 0, 1, 0))
    End Sub

    Private Sub dgvList_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgvList.KeyDown
        ' Exits unless Enter was pressed in picker mode. txtEthnicID already shows the current row
        ' through its binding.
        If (e.KeyCode <> Keys.Enter Or Modal = False) Then Exit Sub
        MenuAllow.EntryID = txtEthnicID.Text
        DialogResult = DialogResult.OK
    End Sub

    Private Sub dgvList_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' A single click only moves the row. A double-click in picker mode makes the selection.
        If e.Clicks <= 1 Or Modal = False Then Exit Sub
        MenuAllow.EntryID = txtEthnicID.Text
        DialogResult = DialogResult.OK
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtEthnicID.Text
        DialogResult = DialogResult.OK
    End Sub

#End Region

#Region "JS_ActionBar1"

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turns the grid filter off so it cannot hide the new row.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtEthnicID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' String.Equals ignores Option Compare Text, so this match is case-sensitive.
        If txtEthnicID.Text.Equals("ZZZ") Then Exit Sub
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' AcceptChanges keeps the deleted row from lingering as a pending change.
            List.ListData.AcceptChanges()
            iStatus = CByte(IIf(List.ListCount > 0, 1, 0))
            ' Example: deleting the last of 5 rows (old position 4) leaves 4 rows, so the cursor
            ' moves to index 3. Deleting index 2 keeps position 2, which is now the next row.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtEthnicName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            If .ListSave() Then
                iStatus = 1
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add removes the uncommitted row. Undoing an edit rejects all pending
                ' changes in the table.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If (List.ListCount < 1) Then iStatus = 0 Else iStatus = 1
            Case 3
                List.ListData.RejectChanges()
                iStatus = 1
        End Select
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
        ' The grid filter applies only while browsing or empty, never during add or edit.
        dgvList.ActiveFilterEnabled = (iStatus <= 1)
        JS_FindBar1.Enabled = CanClose
        ' The key is locked during edit so an existing ID cannot change.
        If iStatus = 3 Then txtEthnicID.Enabled = False
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            ' Matches the "Copy" tag given to the menu item added in Me_Load.
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub

    Private Sub Copy()
        ' Checks AddEnable so the Ctrl+N shortcut cannot copy when adding is not allowed.
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtEthnicID.Focus()

    End Sub

#End Region

End Class
