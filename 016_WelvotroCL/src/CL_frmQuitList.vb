' Maintains a list of codes, each with two names and a lock flag, through a grid and bound edit
' boxes, and can also be opened modally to pick one code. The find bar supplies a filter string,
' DataFind loads it into List, and the grid, action bar and edit boxes all share List.ListBind, so
' they follow the same current row. iStatus drives the edit state: 0 means empty, 1 means
' browsing, 2 means adding or copying, and 3 means editing. Save runs BefSave before ListSave. In
' modal use, Enter, a double-click or Select returns the current code in MenuAllow.EntryID and
' closes with DialogResult OK.
Option Compare Text
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports Welvotro.Libs

Public Class CL_frmQuitList
    Inherits Libs.JS_Form

    ''' <summary>
    ''' List owns the loaded table (ListData) and its binding source (ListBind), and every add,
    ''' delete, undo and save goes through it.
    ''' </summary>
    Private Property List As New CL_clsQuitList

#Region " Thủ tục chung "
    Private Sub GridView()
        With New Libs.JS_GridLayout
            ' The saved grid layout is keyed by the menu's ID.
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub
    'Lưới ( Tìm kiếm )
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        ' Setting the data source raises the grid's DataSourceChanged, which recomputes iStatus
        ' from the new row count.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub
    'Lưới ( dữ liệu trên Form )
    Private Sub DataBind()
        ' The dock panel auto-hides when the grid already has rows and stays open when it is
        ' empty.
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If

        ' These bindings target ListBind rather than the grid, so the boxes show whichever row is
        ' current, including a newly added one.
        txtQuitID.DataBindings.Add(New Binding("Text", List.ListBind, "QuitID", True))
        txtQuitName1.DataBindings.Add(New Binding("Text", List.ListBind, "QuitName1", True))
        txtQuitName2.DataBindings.Add(New Binding("Text", List.ListBind, "QuitName2", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()

        ' The form values are written into List before checking, and iSave tells List whether this
        ' is an add (2) or an edit (3).
        List.ListWrite()
        List.iSave = iStatus
        ' Or, not OrElse, runs both validations even when the first one already fails.
        If JS_ErrorValidate(txtQuitID, "") Or JS_ErrorValidate(txtQuitName1, "") Then Return False

        ' A duplicate code blocks the save, with the error icon placed to the left of the code
        ' box.
        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtQuitID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtQuitID, "Mã lý do nghỉ bị trùng.")
            Return False
        End If

        Return True
    End Function
#End Region

#Region " Nạp tài nguyên "
    'Nạp tài nguyên
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Focus moves to the grid only when the form is shown modally as a picker.
        If Modal Then
            dgcList.Focus() : dgcList.MainView.Focus()
        End If
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridView()
        JS_FindBar1.FindLoad(MenuAllow.MenuID)
        JS_FindBar1.Find()
        DataBind()

        ' The Copy item sits under the Add button, and its tag "Copy" is routed by MenuClick.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)

    End Sub
#End Region

#Region " Thủ tục trên Lưới  "
    'Xử lý tình trạng lưới
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvList.KeyDown
        ' Only Enter in modal use selects the row; the code comes from the bound box, which
        ' mirrors the current row.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If Not Modal Then Exit Sub

        MenuAllow.EntryID = txtQuitID.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    'Nhấp đúp chuột
    Private Sub dgvList_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' RowCellClick fires on every click, so single clicks are ignored.
        If e.Clicks < 2 Then Exit Sub
        If Not Modal Then Exit Sub

        MenuAllow.EntryID = txtQuitID.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region

#Region " Thủ tục trên JS_FindBar "
    'Tìm kiếm
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    'Chọn
    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtQuitID.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region

#Region " Thủ tục trên ActionBar "
    'Thêm
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The grid filter is switched off so that it cannot hide the new row.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtQuitID.Focus()
    End Sub
    'Xóa
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' The row whose code is "ZZZ" is never deleted from this form.
        If txtQuitID.Text.Equals("ZZZ") Then Exit Sub

        If List.ListDel Then
            ' The row leaves the binding source only after ListDel succeeds, and AcceptChanges
            ' keeps the removal from staying pending. For example, with 5 rows, deleting position
            ' 4 leaves 4 rows; 4 < 4 is false, so the cursor moves to the last row, 3. Deleting
            ' position 2 keeps position 2, which is now the following row.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount > 0, 1, 0)

            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub
    'Sửa
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtQuitName1.Focus()
    End Sub
    'In
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    'Lưu
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub

        With List
            ' The form returns to browse mode only when the save succeeds; otherwise it stays in
            ' add or edit.
            If .ListSave() Then iStatus = 1
        End With
    End Sub
    'Khôi phục
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add drops the new row at the current position; undoing an edit (case
                ' 3) rejects every pending change in the table.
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

        ' The cursor is put back on the row that was current before the action.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    'Xử lý tình trạng Control
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
        ' The grid filter works only while browsing or empty, never during an add or edit.
        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = CanClose

        ' In edit mode the code box is disabled, so only the names and the lock flag can change.
        If iStatus = 3 Then txtQuitID.Enabled = False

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
        ' Copy is refused whenever Add is disabled, for both the menu item and the Ctrl+N
        ' shortcut.
        If Not JS_ActionBar1.AddEnable Then Exit Sub

        ' Status 2 is set first, so Undo removes the copied row like any new row.
        iStatus = 2
        List.ListCopy()
        txtQuitID.Focus()
    End Sub
#End Region

End Class
