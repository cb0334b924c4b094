' Maintains a list of size records (each with an ID, two names, length, width, height, area,
' perimeter and print/locked flags) through a grid, an editor panel and an action bar. All three
' share the single binding source List.ListBind, so the editors always show the grid's current
' row. On load the grid layout and the find bar are set up, and a search then fills the list
' through DataFind. iStatus tracks the mode: 0 means no rows, 1 browsing, 2 adding and 3 editing.
' The add, copy, edit, save, undo and delete handlers each move between these values. When shown
' modally, the form acts as a picker and returns the chosen ID in MenuAllow.EntryID.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Public Class CL_frmItemSize
    Inherits JS_Form

    ''' <summary>
    ''' Holds the loaded rows and ListBind. Every handler reads and changes the current row of this
    ''' one instance.
    ''' </summary>
    Private Property List As New CL_clsItemSize

    Private Sub GridList()
        With New JS_GridLayout
            .GridID = MyBase.MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub

    ''' <summary>
    ''' Reloads rows for the find bar's filter and rebinds both the grid and the action bar to
    ''' ListBind. iStatus is recalculated separately, in dgvList_DataSourceChanged.
    ''' </summary>
    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub

    Private Sub DataBind()
        With JS_FindBar1
            .IsExcelUpdate = True
            .DockPanel = DockPanel1
            ' The export file name is the menu ID plus ".xlsx", so menu "CL01" gives "CL01.xlsx".
            .Excel = MyBase.MenuAllow.MenuID & ".xlsx"
            .FindLoad(MyBase.MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

        ' Each binding uses formatting and the same ListBind, so moving the grid row moves all ten
        ' editors with it.
        txtSizeID.DataBindings.Add("Text", List.ListBind, "SizeID", True)
        txtSizeName1.DataBindings.Add("Text", List.ListBind, "SizeName1", True)
        txtSizeName2.DataBindings.Add("Text", List.ListBind, "SizeName2", True)
        nudLength.DataBindings.Add("Value", List.ListBind, "Length", True)
        nudWidth.DataBindings.Add("Value", List.ListBind, "Width", True)
        nudHeight.DataBindings.Add("Value", List.ListBind, "Height", True)
        nudAcreage.DataBindings.Add("Value", List.ListBind, "Acreage", True)
        nudPerimeter.DataBindings.Add("Value", List.ListBind, "Perimeter", True)
        chkIsPrint.DataBindings.Add("Checked", List.ListBind, "IsPrint", True)
        chkIsLocked.DataBindings.Add("Checked", List.ListBind, "IsLocked", True)

    End Sub

    ''' <summary>
    ''' Clears old error icons, then calls ListWrite and copies the form mode into List.iSave before
    ''' any check. VB's Or does not short-circuit, so both required fields are validated and can
    ''' show errors together. The duplicate check runs only when both fields pass.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = MyBase.iStatus
        If JS_ErrorValidate(txtSizeID) Or JS_ErrorValidate(txtSizeName1) Then
            Return False
        Else
            If List.ListExists Then
                JS_ErrorPro.SetIconAlignment(txtSizeID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtSizeID, "Mã Màu/Kích thước bị trùng.")
                Return False
            Else
                Return True
            End If
        End If
    End Function

    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Only in picker (modal) mode does focus go to the grid, so a row can be picked straight
        ' away.
        If MyBase.Modal Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GridList()
        DataBind()

        'Custom Thêm ActionBar1
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)

    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' The mode becomes 0 for an empty list and 1 otherwise.
        iStatus = IIf(List.ListCount <= 0, 0, 1)

    End Sub

    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        If Me.Modal Then
            ' A double-click in picker mode returns the current ID and closes the dialog with OK.
            If e.Clicks > 1 Then
                MyBase.MenuAllow.EntryID = txtSizeID.Text
                MyBase.DialogResult = DialogResult.OK
            End If
        End If

    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)

    End Sub

    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        ' Option Compare Text makes these Case matches ignore letter case.
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()

            Case "Update"
                With New AP_frmExcelUpdate
                    .MenuAllow = MyBase.MenuAllow.Clone
                    .MenuID = MyBase.MenuAllow.MenuID
                    .GridID = MyBase.MenuAllow.MenuID
                    .ColPrimary = "SizeID"
                    .TblUpdate = "CL_tblItemSize"
                    ' The temp table name is built from the output name, so output "ABC" gives
                    ' "zABC_CL_tmpItemSize".
                    .TblTempl = "z" & JS_Common.JS_OutputName & "_CL_tmpItemSize"
                    If .ShowDialog = DialogResult.OK Then
                        JS_FindBar1.Find()
                        JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    End If
                End With

        End Select

    End Sub

    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        MyBase.MenuAllow.EntryID = txtSizeID.Text
        MyBase.DialogResult = DialogResult.OK

    End Sub

    ''' <summary>
    ''' Passes the current ID and the field's maximum length to the re-ID dialog. On OK the new ID
    ''' is written into txtSizeID, which then flows to the row through the binding.
    ''' </summary>
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        With New CL_frmReID
            .CLID = MyBase.MenuAllow.MenuID
            .CLName = Me.Text
            .ID1 = txtSizeID.Text
            .MaxLen = txtSizeID.Properties.MaxLength
            If .ShowDialog = DialogResult.OK Then
                txtSizeID.Text = .ID2
            End If
            .Dispose()
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turns off the grid filter so a filter cannot hide the new row.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtSizeID.Focus()

    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' String.Equals ignores Option Compare Text, so only the exact text "ZZZ" blocks the
        ' delete.
        If Me.txtSizeID.Text.Equals("ZZZ") Then
            Exit Sub
        Else
            If List.ListDel Then
                ' AcceptChanges keeps the removed row from staying pending in ListData. The next
                ' step moves back into range: deleting index 4 of 5 rows leaves a Count of 4, so
                ' MoveLast selects index 3.
                List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
                List.ListData.AcceptChanges()
                iStatus = IIf(List.ListCount <= 0, 0, 1)
                If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                    List.ListBind.MoveLast()
                Else
                    List.ListBind.Position = JS_ActionBar1.PositionOld
                End If
            End If
        End If

    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        List.ListEdit()
        txtSizeName1.Focus()

    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()

    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' If validation fails, iStatus stays unchanged and the user stays in add or edit mode.
        If Not BefSave() Then
            Exit Sub
        End If
        With List
            If .ListSave Then
                iStatus = 1
            End If
        End With

    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            'Thêm: Xóa dòng mới thêm
            Case 2
                ' Undoing an add removes the unsaved row at the current position. The mode then
                ' becomes 0 or 1 depending on whether any rows remain.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If

                'Sửa: Load lại dữ liệu cũ
            Case 3
                ' Undoing an edit calls ListEdit again and returns to browse mode.
                List.ListEdit()
                iStatus = 1

        End Select
        ' Returns to the row that was current before the action began.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If

    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The re-ID button works only while browsing and only with edit permission. The grid
        ' filter is active only in modes 0 and 1.
        btnID.Enabled = IIf(iStatus = 1, MyBase.MenuAllow.IsEdit, False)
        dgcList.Enabled = MyBase.CanClose
        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = MyBase.CanClose
        If iStatus = 3 Then
            ' Locks the ID field while editing. Nothing in this handler enables it again.
            txtSizeID.Enabled = False
        End If
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' This handler receives Control shortcuts, so Ctrl+N matches the "Copy" menu caption.
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub

    Private Sub Copy()
        ' Copy follows the same permission as Add and enters mode 2, like an add.
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtSizeID.Focus()
    End Sub
End Class
