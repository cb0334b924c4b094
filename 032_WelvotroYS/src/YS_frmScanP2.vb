' Runs a scanning screen where packs are scanned against a destination store and PO number and
' listed in a grouped grid. On load the grid is laid out, unlocked stores fill the store lookup,
' and the find bar runs a search whose default condition is ScanDate equal to
' JS_Common.JS_CurrentDate. Every search reloads List and binds the same ListBind to both the grid
' and the action bar. Enter in the pack field saves one scan through List and appends the returned
' row. F2 or the box button opens a dialog and then searches again. Delete removes the current row
' in place.
Imports Welvotro.Libs

Public Class YS_frmScanP2

    ''' <summary>
    ''' Holds the loaded rows and the fields of the next scan; IniGrid sets its MenuID before the
    ''' first search loads it.
    ''' </summary>
    Private Property List As New YS_clsScanP

    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        With New YS_slkStore
            .Search = slkStoreID2
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' Opening the box dialog is only possible when the menu permission allows adding.
        btnBox.Enabled = MenuAllow.IsAdd

        List.MenuID = MenuAllow.MenuID
    End Sub

    Private Sub DataFind(where As String)
        List.ListLoad(where)
        ' Grid and action bar share one binding, so the action bar's positions are indexes into
        ' ListBind, which the delete handler relies on.
        dgcList.DataSource = List.ListBind
        dgvList.ExpandAllGroups()

        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub FindBar()
        Dim Para As New JS_Find
        With Para
            .DataField = "ScanDate"
            .DataFunc = "="
            .DataValue = JS_Common.JS_CurrentDate
        End With

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(Para)  'add Para khac vao Default Where
            ' Except gets a condition tying S.MenuID to this menu's ID.
            .Except = "(S.MenuID='" & MenuAllow.MenuID & "')"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' With lbl 1 only store and PO are required, as the box dialog needs no pack; any other value
    ''' also requires the pack ID. The first failing control gets focus and False is returned.
    ''' </summary>
    Private Function BefSave(lbl As Byte) As Boolean
        JS_ActionBar1.MsgClear()

        If JS_Funs.JS_ErrorValidate(slkStoreID2) Then
            slkStoreID2.Focus()
            Return False
        End If
        If JS_Funs.JS_ErrorValidate(txtPONo) Then
            txtPONo.Focus()
            Return False
        End If

        If lbl = 1 Then Return True

        If JS_Funs.JS_ErrorValidate(txtPackID) Then
            txtPackID.Focus()
            Return False
        End If

        Return True
    End Function

    Private Sub Scan()
        If Not BefSave(0) Then Exit Sub

        Dim row As DataRow
        With List
            ' Only the destination store is sent; StoreID1 is cleared on every scan.
            .StoreID1 = ""
            .StoreID2 = slkStoreID2.Text
            .PackID = txtPackID.Text
            .PONo = txtPONo.Text
            .Remark = txtRemark.Text
            .iTrans = 2
            row = .ListSave()
        End With

        ' A returned row means the save was accepted. The grid filter is cleared so the new row is
        ' not hidden. A Nothing row shows the message that the scan data is invalid.
        If Not row Is Nothing Then
            dgvList.ActiveFilter.Clear()
            With row
                List.ListAdd(CStr(.Item("RowID")))
                dgvList.ExpandAllGroups()
            End With
        Else
            JS_ActionBar1.MsgSet = "Dữ liệu quét không hợp lệ"
        End If

        ' The pack field is cleared and refocused whether or not the scan succeeded, ready for the
        ' next scan.
        txtPackID.Text = ""
        txtPackID.Focus()
    End Sub

    Private Sub ShowBox()
        If Not BefSave(1) Then Exit Sub

        With New YS_frmScanP2B
            ' The dialog gets a clone of MenuAllow whose ParaFR carries the store, PO and remark.
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.ParaFR.StoreID = slkStoreID2.Text
            .MenuAllow.ParaFR.POID = txtPONo.Text
            .MenuAllow.ParaFR.OptionText = txtRemark.Text
            .ShowDialog()
        End With

        ' Searching again after the dialog closes reloads the list.
        JS_FindBar1.Find()
    End Sub

    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        IniGrid()
        FindBar()

        slkStoreID2.Focus()
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.F6
                txtPackID.Focus()
                Exit Sub
            Case Keys.F2
                ShowBox()
                Exit Sub
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' iStatus is 1 while the list has rows, otherwise 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_CustomDrawFooterCell(sender As Object, e As DevExpress.XtraGrid.Views.Grid.FooterCellCustomDrawEventArgs) Handles dgvList.CustomDrawFooterCell
        ' Static makes the bold 22-point font be built on the first footer draw and reused for
        ' every later one.
        Static f As New Font(e.Appearance.GetFont.FontFamily, 22, FontStyle.Bold)
        e.Appearance.Font = f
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
            ' SuppressKeyPress keeps the Enter key from also reaching the text box.
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub btnBox_Click(sender As Object, e As EventArgs) Handles btnBox.Click
        ShowBox()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel() Then
            ' This runs only after ListDel succeeds. The row at PositionOld is removed from the
            ' binding and the table changes are accepted. The position then stays on the same
            ' index, or moves to the last row when the end was deleted. For example, deleting
            ' index 4 of 5 rows leaves 4 rows, 4 < 4 fails, and MoveLast selects index 3.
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

End Class
