' Maintains auto-numbering rule records: a search fills a master grid, text and number boxes bound
' to the current record show its ID, name, front flag and two lengths, and a second grid shows
' that record's detail rows. List holds both the master binding source and the detail data, so
' moving the master position drives the bound boxes, and through the ID box's change event, the
' detail grid. iStatus gates the flow: add and copy set it to 2, edit sets 3, and master data
' source changes reset it to 1 or 0. Values above 1 unlock the detail grid and stop the ID box
' from reloading details. Saving validates, writes the master and then the detail, and repositions
' on the saved ID.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports DevExpress.Utils
Public Class AP_frmAuto
    ''' <summary>
    ''' Shared by every handler; ListBind feeds the master grid, action bar and bound boxes, so one
    ''' position change moves them all.
    ''' </summary>
    Private Property List As New AP.AP_clsAuto
    Private Sub GridView()
        Dim Grid As New JS_GridLayout
        With Grid
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .GridLayout()
        End With
    End Sub
    Private Sub GridViewDetail()
        Dim Grid As New JS_GridLayout
        Dim ccbSystem As JS_ComboX
        Dim cls As CL.AP_cmbSystemList

        With Grid
            .GridID = "APAD"
            .GridView = dgvViewDetail
            .GridLayout()
        End With

        With dgvViewDetail
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        ' TryCast gives Nothing if the column editor is not a JS_ComboX, and the lookup is then
        ' loaded with no target.
        ccbSystem = TryCast(dgvViewDetail.Columns.Item("iAuto").ColumnEdit, JS_ComboX)
        cls = New CL.AP_cmbSystemList
        With cls
            .ComboX = ccbSystem
            .FilterID = "iAuto"
            .DataLoad()
        End With
    End Sub
    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        dgvControl.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Detail rows always follow the ID currently in txtAutoID, not the bound row itself.
    ''' </summary>
    Private Sub DetailLoad()
        List.AutoID = txtAutoID.Text
        List.DetailLoad()

        dgvControlDetail.DataSource = List.DetailData
        ' Only add or edit mode with an empty detail grid gets one blank detail row, e.g. a new
        ' rule starts with one row to fill; viewing never adds rows.
        If iStatus <= 1 Then Exit Sub
        If dgvViewDetail.DataRowCount > 0 Then Exit Sub
        List.DetailAdd()
    End Sub
    Private Sub DataBind()
        txtAutoID.DataBindings.Add(New Binding("Text", List.ListBind, "AutoID", True))
        txtAutoName.DataBindings.Add(New Binding("Text", List.ListBind, "AutoName", True))
        chkIsFront.DataBindings.Add(New Binding("Checked", List.ListBind, "IsFront", True))
        nudiLenNo.DataBindings.Add(New Binding("Value", List.ListBind, "iLenNo", True))
        nudiLenFull.DataBindings.Add(New Binding("Value", List.ListBind, "iLenFull", True))
    End Sub

    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' Both checks run because Or does not short-circuit, so both boxes get their error marks
        ' at once.
        Dim iErr As Boolean = JS_ErrorValidate(txtAutoID, "")
        Dim iErr2 As Boolean = JS_ErrorValidate(txtAutoName, "")
        If iErr Or iErr2 Then Return False

        ' The duplicate-ID check runs only when adding; edit mode disables the ID box, so the key
        ' cannot change there.
        If iStatus = 2 Then
            If List.ListExists(txtAutoID.Text) Then
                JS_ErrorPro.SetIconAlignment(txtAutoID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtAutoID, "Mã quy tắc bị trùng.")
                Return False
            End If
        End If
        Return True
    End Function


    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call GridView()
        Call GridViewDetail()

        JS_FindBar1.FindLoad(MenuAllow.MenuID)
        JS_FindBar1.Find()
        DataBind()
        ' The "Copy" tag given here is the one MenuClick matches.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    Private Sub txtAutoID_TextChanged(sender As Object, e As EventArgs) Handles txtAutoID.TextChanged
        ' In add or edit mode, typing an ID must not reload details and wipe rows being entered.
        If iStatus > 1 Then Exit Sub
        Me.DetailLoad()
    End Sub

    Private Sub dgvView_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvView.DataSourceChanged
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub
    ''' <summary>
    ''' A changed iAuto key is looked up in the combo's source, and its CodeName is copied into
    ''' iAutoName; a missing editor or unmatched key leaves the row unchanged.
    ''' </summary>
    Private Sub dgvViewDetail_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvViewDetail.CellValueChanged
        Dim ColumnName As String = e.Column.Name
        Select Case ColumnName
            Case "iAuto"
                Dim ccb As JS_ComboX = TryCast(dgvViewDetail.Columns.Item("iAuto").ColumnEdit, JS_ComboX)
                Dim KeyValue, rowSelected
                If ccb Is Nothing Then Exit Sub
                KeyValue = dgvViewDetail.GetRowCellValue(e.RowHandle, "iAuto")
                rowSelected = ccb.GetDataSourceRowByKeyValue(KeyValue)
                If rowSelected Is Nothing Then Exit Sub
                dgvViewDetail.SetRowCellValue(e.RowHandle, "iAutoName", rowSelected.Item("CodeName"))
        End Select

    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As System.EventArgs) Handles JS_FindBar1.FindClick
        Call DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        ' Hands the chosen ID back to the caller through MenuAllow.EntryID and closes as OK.
        MenuAllow.EntryID = txtAutoID.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

#Region "JS_ActionBar1"
    Private Sub JS_ActionBar1_ClickAdd(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The new row is made current so the bound boxes edit it; defaults are 4 and 12, and
        ' DetailLoad with iStatus 2 then adds a blank detail row.
        List.ListData.Rows.Add()
        List.ListBind.Position = List.ListData.Rows.Count - 1
        iStatus = 2
        txtAutoID.EditValue = ""
        txtAutoName.Text = ""
        chkIsFront.Checked = 0
        nudiLenNo.Value = 4
        nudiLenFull.Value = 12
        Call DetailLoad()
        txtAutoID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        List.AutoID = txtAutoID.Text
        If List.ListDel() Then
            List.ListBind.RemoveAt(List.ListBind.Position)
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' Deleting the last of 5 rows (position 4) leaves count 4, so position steps back to
            ' 3; otherwise the old index now points at the row that followed.
            If JS_ActionBar1.PositionOld = List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld - 1
            ElseIf JS_ActionBar1.PositionOld > 0 Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
            ' Accepting changes keeps the removed row from staying pending in ListData.
            List.ListData.AcceptChanges()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtAutoName.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.DataPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not Me.BefSave Then Exit Sub
        With List
            .AutoID = txtAutoID.Text
            .AutoName = txtAutoName.Text
            .IsFront = chkIsFront.Checked
            ' Convert.ToByte throws OverflowException for values outside 0 to 255.
            .iLenNo = Convert.ToByte(nudiLenNo.Value)
            .iLenFull = Convert.ToByte(nudiLenFull.Value)
            ' Details are saved only after the master save succeeds; the search then reruns and
            ' the saved ID is located again.
            If .ListSave() Then
                With List
                    .AutoID = List.AutoID
                    If .DetailSave() Then
                        JS_FindBar1.Find()
                        List.ListBind.Position = List.ListBind.Find("AutoID", List.AutoID)
                        DetailLoad()
                    End If
                End With
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Reloading from the search discards unsaved edits before returning to the earlier
        ' position.
        JS_FindBar1.Find()
        List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        dgvControl.Enabled = CanClose
        ' The detail grid is editable only in add or edit mode.
        dgvViewDetail.OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
        JS_FindBar1.Enabled = CanClose
        If iStatus = 3 Then
            txtAutoID.Enabled = False
        End If
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                iStatus = 2
                ' Position is not moved to the new row, so the boxes still show the copied record
                ' for the user to give it a new ID.
                List.ListData.Rows.Add()
                txtAutoID.Focus()
        End Select
    End Sub
#End Region

End Class
