' Edits the per-user column settings of one grid: caption, width, order, band, and the visibility,
' grouping, fixing and merging flags. The nested class keeps the current GridID/UserID pair, loads
' its rows through stored procedures into a DataTable exposed by a BindingSource, and deletes,
' saves or copies them. The form fills the user lookup, lays out the grid and reloads rows when
' the selected user changes. Save deletes the stored rows and then re-sends every remaining row as
' an insert. IsSaved lets the caller see that a delete or save succeeded.
Option Compare Text

Public Class AP_GridHide
    Private Class AP_clsGridHide
        Public Property UserID As String
        Public Property GridID As String

        Public Property ListData As New DataTable
        ''' <summary>
        ''' ListData is replaced on every DataGet, but ListBind stays the same instance, so a grid
        ''' bound to it picks up each new table.
        ''' </summary>
        Public Property ListBind As New BindingSource
        ''' <summary>
        ''' GridID and UserID must be set before calling, as DataLoad does.
        ''' </summary>
        Public Sub DataGet()
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AP_spGridHide_Get"
                .SqlParaClear()
                .SqlParaAdd("@UserID", UserID)
                .SqlParaAdd("@GridID", GridID)
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End With
        End Sub
        Public Function DataSave() As Boolean
            ' An Unchanged row is switched to Added so TableSave writes it as an insert, following
            ' the DataDel that ClickSave runs first. SetAdded only accepts Unchanged rows, and
            ' deleted rows are skipped so they are not sent.
            For i As Int32 = 0 To ListData.Rows.Count - 1
                If Not ListData.Rows(i).RowState = DataRowState.Deleted Then
                    If ListData.Rows(i).RowState = DataRowState.Unchanged Then ListData.Rows(i).SetAdded()
                    ListData.Rows(i).EndEdit()
                End If
            Next
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AP_spGridHide_Save"
                .SqlParaClear()
                .SqlParaAdd("@GridID", GridID)
                .SqlParaAdd("@UserID", UserID)
                ' In the four-argument form the last argument names the ListData column that
                ' supplies the value for each row. GridID and UserID are the same for all rows.
                .SqlParaAdd("@ColName", SqlDbType.VarChar, 50, "ColName")
                .SqlParaAdd("@ColCaption", SqlDbType.NVarChar, 100, "ColCaption")
                .SqlParaAdd("@ColWidth", SqlDbType.Int, 16, "ColWidth")
                .SqlParaAdd("@ColIndex", SqlDbType.TinyInt, 16, "ColIndex")
                .SqlParaAdd("@ColBand", SqlDbType.TinyInt, 16, "ColBand")
                .SqlParaAdd("@IsDenyVsb", SqlDbType.Bit, 2, "IsDenyVsb")
                .SqlParaAdd("@IsVisible", SqlDbType.Bit, 2, "IsVisible")
                .SqlParaAdd("@IsGroup", SqlDbType.Bit, 2, "IsGroup")
                .SqlParaAdd("@IsFixed", SqlDbType.Bit, 2, "IsFixed")
                .SqlParaAdd("@IsMerge", SqlDbType.Bit, 2, "IsMerge")
                Return .TableSave(ListData)
            End With
        End Function
        ''' <summary>
        ''' Removes the stored settings for the current GridID/UserID pair and returns
        ''' ExecNonTrans's result.
        ''' </summary>
        Public Function DataDel() As Boolean
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AP_spGridHide_Del"
                .SqlParaClear()
                .SqlParaAdd("@GridID", GridID)
                .SqlParaAdd("@UserID", UserID)
                Return .ExecNonTrans
            End With
        End Function
        ''' <summary>
        ''' Sends only the grid and user. What gets copied and to whom is decided by the stored
        ''' procedure.
        ''' </summary>
        Public Function DataCopy() As Boolean
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AP_spGridHide_Copy"
                .SqlParaClear()
                .SqlParaAdd("@GridID", GridID)
                .SqlParaAdd("@UserID", UserID)
                Return .ExecNonTrans
            End With
        End Function
    End Class
#Region "Khai báo biến"
    ''' <summary>
    ''' A single instance is reused for every user selection. DataLoad overwrites its GridID and
    ''' UserID each time.
    ''' </summary>
    Private Property GridHide As New AP_clsGridHide
    ''' <summary>
    ''' Set by the caller; every load, save, delete and copy uses it.
    ''' </summary>
    Public Property GridID As String
    Public Property IsSaved As Boolean = False
#End Region

#Region "Form"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Delete and Edit permissions are forced on, whatever MenuAllow held before.
        If MenuAllow Is Nothing Then MenuAllow = New JS_MenuAllow()
        With MenuAllow
            .IsDel = True
            .IsEdit = True
        End With

        UserLoad()
        GridView()
        btnCopy.Visible = JS_IsAdmin
        ' Runs after UserLoad so the login ID can match an entry in the loaded list. The resulting
        ' EditValueChanged loads that user's rows.
        slkUserID.Text = JS_LoginID
        JS_ActionBar1.DelEnable = JS_IsAdmin
    End Sub
#End Region

#Region "Hàm con"
    Private Sub DataLoad()
        With GridHide
            .GridID = GridID
            .UserID = slkUserID.Text
            .DataGet()
        End With
        dgcDetail.DataSource = GridHide.ListBind
        ' An empty user puts the form in Add status; otherwise it opens in View.
        If slkUserID.Text.Equals("") Then
            iStatus = StatusEnum.Add
        Else : iStatus = StatusEnum.View
        End If
    End Sub
    Private Sub UserLoad()
        ' Only users that are not locked are offered in the lookup.
        Dim _Where As String = "WHERE (IsLocked=0)"
        Dim _dt As New DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserList_Find"
            .SqlParaAdd("@Where", _Where)
            _dt = .ReturnDataTable
        End With
        With slkUserID
            .GridID = "LK.ADU"
            .MenuID = "ADU"
            .IsMenuHide = True
            .Properties.DisplayMember = "UserID"
            .Properties.ValueMember = "UserID"
            .DataSource = _dt
        End With
    End Sub
    Private Sub GridView()
        dgcDetail.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = "GridHide"
            .GridView = dgvDetail
            .Layout()
        End With
        dgvDetail.Columns("IsDenyVsb").OptionsColumn.AllowEdit = JS_IsAdmin Or JS_IsWelvotro
        ' Sorting is turned off for the IsVisible column.
        dgvDetail.Columns("IsVisible").OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    End Sub

#End Region

#Region "Load Master"

    Private Sub slkUserID_EditValueChanged(sender As Object, e As EventArgs) Handles slkUserID.EditValueChanged
        ' The name is updated even when the selection is cleared. An empty selection skips the
        ' load, so the grid keeps the previous rows.
        txtUserName.Text = slkUserID.GetColumnValue("UserName")
        If slkUserID.Text.Equals("") Then Exit Sub
        DataLoad()
    End Sub

#End Region

#Region "Gridview"
    Private Sub dgvDetail_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgvDetail.ShowingEditor
        Dim _row As DataRow = dgvDetail.GetDataRow(dgvDetail.FocusedRowHandle)
        Select Case dgvDetail.FocusedColumn.Name
            Case "IsDenyVsb"
                ' Only an admin or Welvotro may edit IsDenyVsb. This matches the AllowEdit rule
                ' set in GridView.
                If JS_IsAdmin Then Exit Sub
                If JS_IsWelvotro Then Exit Sub
                e.Cancel = True
            Case "IsVisible"
                ' For a row with IsDenyVsb set, trying to edit IsVisible forces it to False and
                ' cancels the editor, so that column cannot be shown.
                If Not _row("IsDenyVsb") Then Exit Sub
                _row("IsVisible") = False
                e.Cancel = True
        End Select
    End Sub
#End Region

#Region "Sự kiện"

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        ' Only a success message is shown; the grid is not reloaded after a copy.
        If GridHide.DataCopy() Then
            JS_ActionBar1.MsgSet = "Đã sao chép thiết lập ẩn/hiện cột."
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A successful delete reloads the grid from the database and marks the form as saved.
        If GridHide.DataDel() Then DataLoad() : IsSaved = True
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = StatusEnum.Edit
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Save is delete-then-insert, and nothing is written unless the delete succeeds. Example:
        ' with 3 stored rows and 4 rows in the grid, the 3 are deleted and the 4 are inserted.
        If GridHide.DataDel() Then
            If GridHide.DataSave Then DataLoad() : IsSaved = True
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Reloading throws away local edits and resets the status.
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' While CanClose is true, the grid is read-only and copying and user switching are allowed
        ' (switching only for an admin or Welvotro). While it is false, the grid is editable and
        ' the other controls are locked.
        btnCopy.Enabled = CanClose
        dgvDetail.OptionsBehavior.ReadOnly = CanClose
        dgvDetail.OptionsBehavior.Editable = Not CanClose
        slkUserID.Enabled = CanClose AndAlso (JS_IsAdmin Or JS_IsWelvotro)
    End Sub

#End Region

End Class
