' Maintains auto-numbering rules: a header list of rules bound to the ID, name, group-count and
' character-count boxes, plus a detail grid with one row per character group of the selected rule.
' The find bar loads the list through DataFind, and moving to a header record reloads its detail
' rows while the form is in View status. Add, Edit and Copy change iStatus, which decides whether
' the detail grid is editable. Save runs BefSave and IsCheckDetail first, then saves the header,
' then the detail under the same AutoID, and then reruns the search. Option Compare Text makes the
' = and <> string comparisons in this file case-insensitive.
Option Compare Text

Public Class CL_frmAuto
    Private Property List As New CL_clsAuto
    Private Property Detail As New CL_clsAutoDetail

    Private Sub GridView()
        Dim _GridLayout As New Libs.JS_GridLayout

        With _GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvViewList
            .GridLayout()
        End With
    End Sub

    Private Sub GridViewDetail()
        Dim _GridLayout As New Libs.JS_GridLayout
        Dim _cmbAutoType As Libs.JS_ComboX
        Dim _cmbSystemList As CL.AP_cmbSystemList

        With _GridLayout
            ' The detail grid keeps its layout under the menu ID plus "D", so it is stored apart
            ' from the list grid's layout.
            .GridID = MenuAllow.MenuID + "D"
            .GridView = dgvViewDetail
            .GridLayout()
        End With
        ' Users cannot add or delete rows here: btnDetail creates the rows, one for each group in
        ' nudiGroup, and sorting is off so the rows stay in the order they were created.
        dgvViewDetail.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        dgvViewDetail.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        dgvViewDetail.OptionsSelection.MultiSelect = True
        dgvViewDetail.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        dgvViewDetail.OptionsCustomization.AllowSort = False

        ' The AutoType editor is filled from the system list filtered on "AutoType".
        ' CellValueChanged later reads this same editor to find the display name.
        _cmbAutoType = TryCast(dgvViewDetail.Columns("AutoType").ColumnEdit, Libs.JS_ComboX)
        _cmbSystemList = New CL.AP_cmbSystemList
        With _cmbSystemList
            .ComboX = _cmbAutoType
            .FilterID = "AutoType"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Opens the text dialog only for a focused row whose AutoType is 2 and whose AutoText is not
    ''' empty. Other rows return without showing anything.
    ''' </summary>
    Private Sub GetAutoText()
        Dim _Row As DataRow = dgvViewDetail.GetDataRow(dgvViewDetail.FocusedRowHandle)
        Dim _AutoText As String
        Dim _Remark As String
        Dim _iChar As Byte
        Dim _iType As Byte

        _iType = _Row.Item("AutoType")
        If _iType <> 2 Then Exit Sub
        _AutoText = _Row.Item("AutoText")
        _Remark = _Row.Item("Remark")
        _iChar = _Row.Item("iChar")
        If _AutoText.Equals("") Then Exit Sub

        Dim _MenuAllow As New Libs.JS_MenuAllow
        Dim _frmAutoText As CL_frmAutoText

        With _MenuAllow
            .MenuID = MenuAllow.MenuID
            .UserID = Libs.JS_Common.JS_LoginID
            .BranchID = Libs.JS_Common.JS_BranchID
            ' Permissions are loaded under this form's menu ID. The dialog's MenuID is changed to
            ' the "T" variant only after AllowLoad has run.
            .AllowLoad()
        End With

        _frmAutoText = New CL_frmAutoText
        With _frmAutoText
            .MenuAllow = _MenuAllow
            .MenuAllow.MenuID = MenuAllow.MenuID + "T"
            .AutoText = _AutoText
            .Remark = _Remark
            .iChar = _iChar
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

            End If
        End With
        _frmAutoText.Dispose()
    End Sub

    ''' <summary>
    ''' The grid and the action bar share one List.DataBind object, so they follow its Position
    ''' together with the text boxes bound in DataBind.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.DataLoad(_Where)
        dgvControlList.DataSource = List.DataBind
        JS_ActionBar1.DataSource = List.DataBind
    End Sub

    ''' <summary>
    ''' Loads the detail rows for whatever AutoID the text box currently holds, including an empty
    ''' one right after Add.
    ''' </summary>
    Private Sub DetailLoad()
        Detail.AutoID = txtAutoID.Text
        Detail.DataLoad()
        dgvControlDetail.DataSource = Detail.DataList
    End Sub

    ''' <summary>
    ''' Called once, from Me_Load. Calling it again would bind the same control properties a second
    ''' time. The True argument turns on formatting for each binding.
    ''' </summary>
    Private Sub DataBind()
        txtAutoID.DataBindings.Add(New Binding("Text", List.DataBind, "AutoID", True))
        txtAutoName1.DataBindings.Add(New Binding("Text", List.DataBind, "AutoName1", True))
        nudiGroup.DataBindings.Add(New Binding("Value", List.DataBind, "iGroup", True))
        nudiChar.DataBindings.Add(New Binding("Value", List.DataBind, "iChar", True))
    End Sub

    Private Function BefSave() As Boolean
        ' Clears earlier error icons so that only the problems found in this run are shown.
        Libs.JS_Common.JS_ErrorPro.Clear()

        ' Or, unlike OrElse, evaluates both calls, so both empty boxes can be marked in one pass.
        ' A True result from JS_ErrorValidate stops the save.
        If Libs.JS_Funs.JS_ErrorValidate(txtAutoID, "") Or Libs.JS_Funs.JS_ErrorValidate(txtAutoName1, "") Then
            Return False
        Else
            ' The header totals must match the detail grid. With the Add defaults of 3 groups and
            ' 12 characters, the grid must have exactly 3 rows and an iChar summary value of 12.
            If nudiChar.Value <> dgvViewDetail.Columns("iChar").SummaryItem.SummaryValue Then
                Libs.JS_Common.JS_ErrorPro.SetIconAlignment(nudiChar, ErrorIconAlignment.MiddleLeft)
                Libs.JS_Common.JS_ErrorPro.SetError(nudiChar, "Tổng số ký tự thiết lập không đúng.")
                Return False
            ElseIf nudiGroup.Value <> dgvViewDetail.RowCount Then
                Libs.JS_Common.JS_ErrorPro.SetIconAlignment(nudiGroup, ErrorIconAlignment.MiddleLeft)
                Libs.JS_Common.JS_ErrorPro.SetError(nudiGroup, "Số nhóm ký tự của mã thiết lập không đúng.")
                Return False
            ElseIf iStatus = Libs.JS_Common.enuStatus.Add AndAlso List.DataExists(txtAutoID.Text) Then
                Libs.JS_Common.JS_ErrorPro.SetIconAlignment(txtAutoID, ErrorIconAlignment.MiddleLeft)
                Libs.JS_Common.JS_ErrorPro.SetError(txtAutoID, "Mã quy tắc bị trùng.")
                Return False
            Else
                If Not IsCheckDetail() Then Return False
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Checks every detail row and marks each failing cell with a column error. It also makes that
    ''' cell's column visible, in case it was hidden, so the error can be seen. A row with any error
    ''' also gets a row-level message, and the method returns False if any row failed.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim _dtDetail As DataTable
        Dim _dr As DataRow
        Dim _ID As Integer
        Dim _Check As Boolean

        _Check = True
        Detail.DataList.AcceptChanges()
        _dtDetail = Detail.DataList
        For _ID = 0 To _dtDetail.Rows.Count - 1
            _dr = _dtDetail.Rows(_ID)
            _dr.ClearErrors()
            If _dr.Item("AutoType").Equals("") Then
                _dr.SetColumnError("AutoType", "Ô (Cell) này bắt buộc nhập.")
                dgvViewDetail.Columns("AutoType").Visible = True
            End If
            If _dr.Item("AutoType") <= 0 Then
                _dr.SetColumnError("AutoType", "Ô (Cell) này bắt buộc nhập.")
                dgvViewDetail.Columns("AutoType").Visible = True
            End If

            If _dr.Item("iChar") <= 0 Then
                _dr.SetColumnError("iChar", "Ô (Cell) này bắt buộc nhập.")
                dgvViewDetail.Columns("iChar").Visible = True
            End If

            ' For AutoType values up to 2, AutoText is required. For type 2 alone, Remark is also
            ' required.
            If _dr.Item("AutoType") <= 2 Then
                If Libs.JS_Funs.JS_IsNull(_dr.Item("AutoText"), "").Equals("") Then
                    _dr.SetColumnError("AutoText", "Ô (Cell) này bắt buộc nhập.")
                    dgvViewDetail.Columns("AutoText").Visible = True
                End If
            End If

            If _dr.Item("AutoType") = 2 Then
                If Libs.JS_Funs.JS_IsNull(_dr.Item("Remark"), "").Equals("") Then
                    _dr.SetColumnError("Remark", "Ô (Cell) này bắt buộc nhập.")
                    dgvViewDetail.Columns("Remark").Visible = True
                End If
            End If

            If _dr.Item("iRow") <= 0 Then
                _dr.SetColumnError("iRow", "Ô (Cell) này bắt buộc nhập.")
                dgvViewDetail.Columns("iRow").Visible = True
            End If

            If _dr.HasErrors Then _dr.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        If _dtDetail.HasErrors Then
            _Check = False
        End If

        Return _Check
    End Function

#Region "Event Form"

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GridView()
        GridViewDetail()

        ' The first search runs before DataBind, so the controls are bound after the list has been
        ' loaded.
        JS_FindBar1.FindLoad(MenuAllow.MenuID)
        JS_FindBar1.Find()

        DataBind()

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub btnDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetail.Click
        Dim _iRow As Integer

        ' Rebuilds the detail rows from scratch. For example, a group count of 3 gives three new
        ' rows from DataNewRow.
        Detail.DataList.Rows.Clear()
        _iRow = nudiGroup.Value
        For _ID As Integer = 1 To _iRow
            Detail.DataNewRow()
        Next
    End Sub

#End Region

#Region "Evnet Control"

    Private Sub txtAutoID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAutoID.TextChanged
        ' While adding or editing, the status is above View, so changing the ID does not reload
        ' the detail rows and overwrite what is being entered.
        If iStatus > Libs.JS_Common.enuStatus.View Then Exit Sub
        DetailLoad()
    End Sub

    Private Sub dgvView_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvViewList.DataSourceChanged
        ' A new data source resets the status: View when the list has rows, None when it is empty.
        iStatus = IIf(List.DataCount > 0, Libs.JS_Common.enuStatus.View, Libs.JS_Common.enuStatus.None) 'Xet lai trang thai View
    End Sub

    Private Sub dgvViewDetail_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvViewDetail.RowCellClick
        ' Only a double-click, in View status, opens the text dialog.
        If e.Clicks <= 1 Then Exit Sub
        If iStatus <> Libs.JS_Common.enuStatus.View Then Exit Sub
        GetAutoText()
    End Sub

    Private Sub dgvViewDetail_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvViewDetail.CellValueChanged
        Dim _ColumnName As String
        Dim _cmbAutoType As Libs.JS_ComboX
        Dim _cmbValue As Object
        Dim _rowCmb As Object

        _ColumnName = e.Column.Name
        Select Case _ColumnName
            Case "AutoType"
                _cmbAutoType = TryCast(dgvViewDetail.Columns("AutoType").ColumnEdit, Libs.JS_ComboX)
                If _cmbAutoType Is Nothing Then Exit Sub
                _cmbValue = dgvViewDetail.GetRowCellValue(e.RowHandle, "AutoType")
                _rowCmb = _cmbAutoType.GetDataSourceRowByKeyValue(_cmbValue)
                If _rowCmb Is Nothing Then Exit Sub
                ' Copies the chosen code's CodeName into AutoTypeName. It does nothing if the
                ' editor or the matching source row cannot be found.
                dgvViewDetail.SetRowCellValue(e.RowHandle, "AutoTypeName", _rowCmb.Item("CodeName"))
        End Select
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        ' Passes the current rule ID back through MenuAllow.EntryID. Setting DialogResult closes
        ' the form when it was shown modally.
        MenuAllow.EntryID = txtAutoID.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

#End Region

#Region "Evnet ActionBar"

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        List.DataList.Rows.Add()
        ' Moves the binding to the new last row so the bound boxes edit that row. The defaults of
        ' 3 groups and 12 characters are then written into it.
        List.DataBind.Position = List.DataList.Rows.Count - 1
        iStatus = Libs.JS_Common.enuStatus.Add
        txtAutoID.EditValue = ""
        txtAutoName1.Text = ""
        nudiGroup.Value = 3
        nudiChar.Value = 12
        DetailLoad()
        txtAutoID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        List.AutoID = txtAutoID.Text
        If List.DataDel() Then
            List.DataBind.RemoveAt(List.DataBind.Position)
            iStatus = IIf(List.DataCount > 0, Libs.JS_Common.enuStatus.View, Libs.JS_Common.enuStatus.None)
            ' Keeps a nearby row selected after a delete. For example, with 5 rows and position 4
            ' deleted, Count becomes 4 and equals PositionOld, so the position moves to 3.
            ' Otherwise a PositionOld above 0 stays at the same index, which now holds the next
            ' row.
            If JS_ActionBar1.PositionOld = List.DataBind.Count Then
                List.DataBind.Position = JS_ActionBar1.PositionOld - 1
            ElseIf JS_ActionBar1.PositionOld > 0 Then
                List.DataBind.Position = JS_ActionBar1.PositionOld
            End If
            List.DataList.AcceptChanges()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = Libs.JS_Common.enuStatus.Edit
        txtAutoName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.DataPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            .AutoID = txtAutoID.Text
            .AutoName1 = txtAutoName1.Text
            .iGroup = nudiGroup.Value
            .iChar = nudiChar.Value
            If .DataSave() Then
                With Detail
                    .AutoID = List.AutoID
                    ' The detail is saved only after the header save succeeds, under the header's
                    ' AutoID. The search and the reposition by AutoID run only when both saves
                    ' succeed.
                    If .DataSave() Then
                        JS_FindBar1.Find()
                        List.DataBind.Position = List.DataBind.Find("AutoID", List.AutoID)
                        DetailLoad()
                    End If
                End With
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Reloading through the search discards the unsaved changes, and the previous position is
        ' then restored.
        JS_FindBar1.Find()
        List.DataBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        dgvControlList.Enabled = CanClose
        ' A status above 1 makes the detail grid editable. Any lower status makes it read-only.
        dgvViewDetail.OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
        JS_FindBar1.Enabled = CanClose
        If iStatus = 3 Then txtAutoID.Enabled = False
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                iStatus = Libs.JS_Common.enuStatus.Add
                List.DataList.Rows.Add()
                For _ID As Integer = 0 To Detail.DataList.Rows.Count - 1
                    ' Blanking RowID on every copied detail row leaves the other values in place.
                    ' EndEdit commits each change to its row.
                    Detail.DataList.Rows(_ID).Item("RowID") = ""
                    Detail.DataList.Rows(_ID).EndEdit()
                Next
                txtAutoID.Focus()
        End Select
    End Sub

#End Region

End Class
