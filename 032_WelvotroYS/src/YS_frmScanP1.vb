' A form for scanning packs out of a store. The user picks a store, enters a PO number, then scans
' pack IDs. Each Enter in the pack field validates those inputs and saves through the shared List
' object, and the saved row's RowID is then added to the grid. On load, the grid layout and store
' lookup are set up, then the find bar searches by today's scan date. DataFind loads List and
' binds its ListBind to both the grid and the action bar, so additions and deletions work on the
' same binding source.
Imports Welvotro.Libs
Public Class YS_frmScanP1
    Inherits Welvotro.Libs.JS_Form
    Private Property List As New YS_clsScanP
    Private fntFooter As Font
    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        Dim clsGrid As New JS_GridLayout With {
            .GridID = MenuAllow.MenuID,
            .GridView = dgvList}
        clsGrid.Layout()
        clsGrid = Nothing

        Dim clsStore As New YS_slkStore With {
             .Search = slkStoreID1,
             .Where = " WHERE (IsLocked=0)"
         }
        clsStore.DataLoad()
        clsStore = Nothing

        ' List gets the menu ID during load, before any later ListLoad or ListSave call through
        ' this form.
        List.MenuID = MenuAllow.MenuID
    End Sub
    Private Sub DataFind(ByVal [where] As String)
        List.ListLoad([where])
        dgcList.DataSource = List.ListBind
        dgvList.ExpandAllGroups()
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub FindBar()
        ' tìm khi load form
        Dim fnd As New JS_Find With {
            .DataField = "ScanDate",
            .DataFunc = "=",
            .DataValue = JS_Common.JS_CurrentDate
        }

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(fnd)
            ' The clause is built by concatenating the current menu ID into a condition on
            ' S.MenuID.
            .Except = "(S.MenuID='" & MenuAllow.MenuID & "')"
            .FindLoad(MenuAllow.MenuID)
            ' Searches during load with the default ScanDate = current date condition added above.
            .Find()
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

    End Sub
    ''' <summary>
    ''' Checks the store, PO number and pack ID in that order. It focuses the first field
    ''' JS_ErrorValidate flags and returns False. Old action-bar messages are cleared first, so a
    ''' stale error is not shown after a valid scan.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ActionBar1.MsgClear()
        If JS_Funs.JS_ErrorValidate(slkStoreID1, "") Then
            slkStoreID1.Focus()
            Return False
        End If

        If JS_Funs.JS_ErrorValidate(txtPONo, "") Then
            txtPONo.Focus()
            Return False
        End If

        If JS_Funs.JS_ErrorValidate(txtPackID, "") Then
            txtPackID.Focus()
            Return False
        End If

        Return True
    End Function
    Private Sub Scan()
        If Not BefSave() Then Return
        Dim row As DataRow
        With List
            .StoreID1 = slkStoreID1.Text
            ' Only the source store comes from the form; the second store is blanked for every
            ' scan.
            .StoreID2 = ""
            .PackID = txtPackID.Text
            .PackingID = txtPackingID.Text
            .EntryID = txtEntryID.Text
            .PONo = txtPONo.Text
            .Remark = txtRemark.Text
            .iTrans = 1 ' xuat kho
            row = .ListSave()
        End With

        ' A Nothing row means ListSave did not accept the scan, so the grid is left untouched and
        ' the message is shown instead.
        If row IsNot Nothing Then
            ' The grid filter is cleared so the added row is not hidden.
            dgvList.ActiveFilter.Clear()
            With row
                List.ListAdd(.Item("RowID"))
                dgvList.ExpandAllGroups()
            End With
        Else
            JS_ActionBar1.MsgSet = "Dữ liệu quét không hợp lệ"
        End If

        ' Runs whether or not the scan was saved, so the next pack can be scanned at once; store,
        ' PO and remark stay filled.
        txtPackID.Text = ""
        txtPackID.Focus()
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        FindBar()
        slkStoreID1.Focus()
    End Sub
    Private Sub Me_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If fntFooter IsNot Nothing Then
            fntFooter.Dispose()
            fntFooter = Nothing
        End If
    End Sub
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.F6
                txtPackID.Focus()
        End Select
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' iStatus is 1 when the list has rows and 0 when it is empty.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub
    Private Sub dgvList_CustomDrawFooterCell(sender As Object, e As DevExpress.XtraGrid.Views.Grid.FooterCellCustomDrawEventArgs) Handles dgvList.CustomDrawFooterCell
        ' Created once on the first footer draw and reused after that; it is released in
        ' Me_Disposed.
        If fntFooter Is Nothing Then fntFooter = New Font(e.Appearance.GetFont.FontFamily, 22, FontStyle.Bold)
        e.Appearance.Font = fntFooter
        dgvList.FooterPanelHeight = 45
        e.Appearance.ForeColor = Color.Red
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub txtPackID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPackID.KeyDown
        If e.KeyCode = Keys.Enter Then
            Scan()
            e.Handled = True
            ' Marking the key handled and suppressed keeps Enter from reaching the textbox after
            ' the scan.
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel() Then
            ' Runs only after ListDel succeeds. AcceptChanges then commits the removal in ListData
            ' so it is not left pending.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld) ' Xoa tren luoi
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, 1, 0)
            ' Example: deleting position 4 of 5 rows leaves 4 rows; 4 is not below 4, so the
            ' selection moves to the last row, index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub
End Class
