Public Class AD_frmDateLockedCopy
    ''' <summary>
    ''' Source user whose date-lock settings are copied; the caller must set it before the form
    ''' loads, because Load and every copy read it.
    ''' </summary>
    Property UserID1 As String
    Property UserName As String
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtUserID.Text = UserID1
        txtUserName.text = UserName
        GridView()
        DataLoad()
    End Sub
    Private Sub GridView()
        Dim _JS_GridLayout As New Libs.JS_GridLayout
        With _JS_GridLayout
            ' The saved grid layout is looked up by the menu ID plus "U".
            .GridID = Me.MenuAllow.MenuID & "U"
            .GridView = dgvUser
            .Layout()
        End With
        _JS_GridLayout = Nothing
        With dgvUser
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub
    Private Sub DataLoad()
        Dim _mlst As New AD_clsUserList
        ' Only unlocked users other than the source are listed; doubling quotes turns O'Neil into
        ' O''Neil inside the SQL literal, and appending "" turns Nothing into an empty string.
        _mlst.ListLoad("WHERE ((IsLocked=0) AND (UserID<>'" & Replace(Me.UserID1 & "", "'", "''") & "'))")
        dgcUser.DataSource = _mlst.ListBind
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        Dim _UserID2 As String
        ' With no rows ticked, nothing is copied, no alert is shown and the dialog stays open.
        If dgvUser.GetSelectedRows.Count = 0 Then Exit Sub
        ' Each ticked row is copied in its own call; one failure stops the loop, earlier copies
        ' stay, and neither alert nor OK follows.
        For i As Integer = 0 To dgvUser.GetSelectedRows.Count - 1
            _UserID2 = dgvUser.GetRowCellValue(dgvUser.GetSelectedRows(i), "UserID")
            If Me.DataCopy(_UserID2) = False Then Exit Sub
        Next
        Libs.JS_Funs.JS_ShowAlert(Me, "Đã Sao chép thiết lập khóa ngày thành công.", "Thông báo . . .")
        ' When shown with ShowDialog, this closes the form and reports success to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub
    Private Function DataCopy(_UserID2 As String) As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spDateLocked_Copy"
            ' Clearing makes each call send only these two parameters.
            .SqlParaClear()
            .SqlParaAdd("@UserID1", Me.UserID1)
            .SqlParaAdd("@UserID2", _UserID2)
            Return .ExecNonTrans
        End With
    End Function
End Class
