' Form for scanning pack IDs that move from one store to another, listing the scanned rows in a
' grid. On load, IniGrid lays out the grid and fills both store pickers with unlocked stores, then
' FindBar applies a default filter of today's ScanDate and runs the search. Pressing Enter in the
' pack box calls Scan, which validates through BefSave, saves through the shared List object and
' appends the returned row. Grid, action bar and List all share List.ListBind, so positions and
' deletes stay in step.
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs

Public Class YS_frmScanP0
    Inherits Libs.JS_Form
    Private Property List As New YS_clsScanP
    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        '-- update cau truc luoi
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        With New YS_slkStore
            .Search = slkStoreID1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New YS_slkStore
            .Search = slkStoreID2
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' List needs the menu ID before any load or save.
        List.MenuID = MenuAllow.MenuID
    End Sub
    Private Sub DataFind(where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        dgvList.ExpandAllGroups()
        ' The action bar gets the same binding as the grid, so its position is the grid's current
        ' row.
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub FindBar()
        Dim _Find As New JS_Find With {.DataField = "ScanDate", .DataFunc = "=", .DataValue = JS_CurrentDate}
        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(_Find)
            ' Rows whose MenuID equals this form's menu are put in the Except clause, kept apart
            ' from the user's filter.
            .Except = "(S.MenuID='" & MenuAllow.MenuID & "')"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DockVisibility.AutoHide
    End Sub
    Private Function BefSave() As Boolean
        JS_ActionBar1.MsgClear()
        ' Or, not OrElse, evaluates all three checks, so every empty field is flagged at once; a
        ' True result means the field failed.
        If JS_ErrorValidate(slkStoreID1, "") Or JS_ErrorValidate(slkStoreID2, "") Or JS_ErrorValidate(txtPONo, "") Then
            Return False
        End If
        ' The source store (StoreID1) and the target store (StoreID2) must differ.
        If slkStoreID1.Text.Equals(slkStoreID2.Text) Then
            JS_ErrorPro.SetError(slkStoreID1, "Kho xuất phải khác (<>) Kho nhập")
            JS_ErrorPro.SetError(slkStoreID2, "Kho xuất phải khác (<>) Kho nhập")
            Return False
        End If
        If JS_ErrorValidate(txtPackID, "") Then
            txtPackID.Focus()
            Return False
        End If

        Return True
    End Function
    Private Sub Scan()
        If Not BefSave() Then Exit Sub
        Dim _row As DataRow
        With List
            .PackID = txtPackID.Text
            .StoreID1 = slkStoreID1.Text
            .StoreID2 = slkStoreID2.Text
            .Remark = txtRemark.Text
            .PONo = txtPONo.Text
            ' PackingID and iTrans are fixed to empty and 0 for every scan from this form.
            .PackingID = ""
            .iTrans = 0
            _row = .ListSave
        End With
        ' Nothing from ListSave means the scan was rejected.
        If _row IsNot Nothing Then
            ' The filter is cleared so the newly added row is visible.
            dgvList.ActiveFilter.Clear()
            With _row
                List.ListAdd(.Item("RowID"))
                txtPackID.Text = ""
                dgvList.ExpandAllGroups()
            End With
        Else
            JS_ActionBar1.MsgSet = "Dữ liệu quét không hợp lệ"
        End If
        ' The box is cleared and refocused in both outcomes, ready for the next scan.
        txtPackID.Text = ""
        txtPackID.Focus()
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IniGrid()
        FindBar()
        slkStoreID1.Focus()
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyData
            Case Keys.F6
                txtPackID.Focus()
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' iStatus is 1 when the list has rows, otherwise 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private _footerFont As Font
    Private Sub dgvList_CustomDrawFooterCell(sender As Object, e As FooterCellCustomDrawEventArgs) Handles dgvList.CustomDrawFooterCell
        ' The font is built once and reused, not created on every footer draw.
        If _footerFont Is Nothing Then
            _footerFont = New Font(e.Appearance.GetFont.FontFamily, 22, FontStyle.Bold)
        End If
        e.Appearance.Font = _footerFont
        dgvList.FooterPanelHeight = 45
        e.Appearance.ForeColor = Color.Red
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub txtPackID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPackID.KeyDown
        If e.KeyCode = Keys.Enter Then
            Scan()
            e.Handled = True
            e.SuppressKeyPress = True
        End If

    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' The row is removed locally only if ListDel succeeds. AcceptChanges then commits the
        ' removal in ListData.
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' This keeps the cursor on the following row. For example, with 5 rows, deleting
            ' position 1 leaves 4 rows, and 1 < 4 keeps position 1. Deleting position 4 gives 4 <
            ' 4 false, so the cursor moves to the last row, position 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub
End Class
