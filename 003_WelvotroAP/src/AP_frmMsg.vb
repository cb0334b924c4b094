''' <summary>
''' A dialog for writing a message on an entry and choosing its recipients from a check-box grid. On
''' load, the grid layout is applied, users are fetched through AP_Msg using MenuID, PRowID and
''' CreatorID, and each row's Selected column is copied into the grid's check selection. Saving
''' validates the inputs, writes the check marks back into Selected, then runs MsgSave and UserSave
''' in that order. Mail is optional and the dialog closes with OK only when both succeed. Mail
''' recipients are looked up by AP_Msg.MRowID after MsgSave has run.
''' </summary>
Public Class AP_frmMsg

    Public Property PRowID As String = ""
    Public Property MenuID As String
    Public Property RMRowID As String
    Public Property EntryID As String
    Public Property SubjText As String
    Public Property MsgText As String
    Public Property CreatorID As String

    ''' <summary>
    ''' The grid is bound to this instance's UserList, so Selected values written back from the grid
    ''' change the rows it holds before UserSave or UserDefault run.
    ''' </summary>
    Private Property AP_Msg As AP_clsMsg = New AP_clsMsg

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridUser()
        UserList()
        iStatus = 1
        txtSubjText.Text = SubjText
        txtMsgText.Text = MsgText

        JS_ActionBar1.EditEnable = True
        JS_ActionBar1.CloseEnable = True
    End Sub
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtSubjText.Focus()
    End Sub

    Private Sub GridUser()
        Dim Grid As New Libs.JS_GridLayout : With Grid
            .GridID = "MsgU"
            .GridView = dgvUser
            .Layout()
        End With : Grid = Nothing

        With dgvUser
            .OptionsCustomization.AllowSort = False
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AutoExpandAllGroups = True
            .OptionsView.ShowAutoFilterRow = True
            .IsCustomSelection = True
        End With
    End Sub
    Private Sub UserList()
        With AP_Msg
            .MenuID = Me.MenuID
            .PRowID = Me.PRowID
            .CreatorID = Me.CreatorID

            .UserLoad()
            dgcUser.DataSource = .UserList
        End With

        ' The check selection is kept apart from the data, so it is seeded row by row from
        ' Selected. Rows without a data row are skipped.
        For i As Int32 = 0 To dgvUser.RowCount - 1
            Dim Row As DataRow = dgvUser.GetDataRow(i)
            If Row Is Nothing Then Continue For
            dgvUser.CheckSelection.SelectRow(i, CBool(Row("Selected")))
        Next
    End Sub

    Private Function BefSave() As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()

        ' Or, not OrElse, runs both validations, so an empty subject and an empty body are flagged
        ' together in one pass.
        If Libs.JS_Funs.JS_ErrorValidate(txtSubjText, "") Or
           Libs.JS_Funs.JS_ErrorValidate(txtMsgText, "") Then Return False

        ' At least one recipient must be checked. The two-language message is shown on the action
        ' bar instead of a dialog.
        If dgvUser.CheckSelection.SelectedCount <= 0 Then
            With Libs.JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa chọn Người nhận."
                .Msg2 = "Please select as least one User"
            End With
            JS_ActionBar1.Msg = Libs.JS_Common.JS_Msg
            Return False
        End If

        Return True
    End Function
    Private Sub ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If BefSave() = False Then Exit Sub

        ' The check marks are copied into Selected first, because the saves work from the bound
        ' rows and not from the grid's check selection.
        For i As Int32 = 0 To dgvUser.RowCount - 1
            Dim Row As DataRow = dgvUser.GetDataRow(i)
            If Row Is Nothing Then Continue For
            Row("Selected") = dgvUser.CheckSelection.IsRowSelected(i)
        Next

        With AP_Msg
            .PRowID = PRowID
            .MenuID = MenuID
            .RMRowID = RMRowID
            .EntryID = EntryID
            .SubjText = CStr(txtSubjText.Text)
            .MsgText = CStr(txtMsgText.Text)

            ' The user list is saved only after the message saves. Mail goes out and the form
            ' closes only if both return True; otherwise the dialog stays open.
            If .MsgSave() Then
                If .UserSave() Then
                    If chkIsMail.Checked = True Then SendMail()

                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End With
    End Sub


    Private Sub grbUser_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbUser.CustomButtonClick
        ' This is the same write-back as in ClickEdit, so the stored default list matches the
        ' current check marks.
        For i As Int32 = 0 To dgvUser.RowCount - 1
            Dim Row As DataRow = dgvUser.GetDataRow(i)
            If Row Is Nothing Then Continue For
            Row("Selected") = dgvUser.CheckSelection.IsRowSelected(i)
        Next

        If AP_Msg.UserDefault() Then
            Libs.JS_Funs.JS_ShowAlert(Me, "Đã lưu danh sách người nhận mặc định.", "Thông báo . . .")
        End If
    End Sub


    'Send Mail
    Private Property SMTP As New AP_clsSMTP
    Private Sub SendMail()
        Dim Rs As List(Of AP_clsRecipient)
        Rs = Email_Get()

        With SMTP
            .Sender.AcctType = 8
            .Sender.User_Get()

            ' The mail subject joins the login ID, the entry number and the typed subject.
            .Recipient.Subject = CStr("Người gửi: " & Libs.JS_Common.JS_LoginID & "; Số chứng từ: " & EntryID & "; Nội dung: " & txtSubjText.Text)
            .Recipient.Msg = CStr(txtMsgText.Text)

            If .Send(Rs) Then

            End If
        End With

    End Sub
    Private Function Email_Get() As List(Of AP_clsRecipient)
        Dim Dt As New DataTable : With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spMsg_Email"
            .SqlParaClear()
            ' MRowID is read from AP_Msg at send time, which in ClickEdit is after MsgSave has
            ' succeeded.
            .SqlParaAdd("@MRowID", AP_Msg.MRowID)
            Dt = .ReturnDataTable()
        End With

        Dim Rs As New List(Of AP_clsRecipient)
        For Each Row As DataRow In Dt.Rows
            ' The email address serves as both the display name and the address. A result with no
            ' rows yields an empty list.
            Dim Rc As New AP_clsRecipient With {.Name = CStr(Row("EmailAddr")),
                                                .Address = CStr(Row("EmailAddr"))}
            Rs.Add(Rc)
        Next

        Return Rs
    End Function
End Class
