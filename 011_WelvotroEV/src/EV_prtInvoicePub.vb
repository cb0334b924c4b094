' Lets the user pick an invoice for the branch and run one invoice action on it, chosen in
' optPrint. On load the combo is filled and the status for GAMRowID decides which options are
' enabled and which is preselected. A print bar click copies the chosen invoice ID and GAMRowID
' into List and calls the matching action. Success closes the form with OK, and any runtime error
' is shown on the print bar.
Imports Welvotro.Libs
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors

Public Class EV_prtInvoicePub
    Inherits JS_Form

#Region "Public Property"
    Public Property BranchID As String
    Public Property GAMRowID As String

#End Region
#Region "Private Property"
    ''' <summary>
    ''' StatusCheck builds a new List each time and ClickPrint reuses it, so StatusCheck must run
    ''' first, as Me_Load does.
    ''' </summary>
    Private Property List As EV_clsInvoicePub

#End Region
#Region "Private Function"
    ''' <summary>
    ''' Status 0 enables items 0 and 2. Status 1 enables items 1 and 4, plus item 5 when
    ''' MenuAllow.IsDel. Any status above 1 enables items 0 and 3. A negative status matches no case
    ''' and leaves the options unchanged.
    ''' </summary>
    Private Sub StatusCheck()
        List = New EV_clsInvoicePub
        List.InvList.GAMRowID = GAMRowID
        List.InvList.InvStatus()

        Select Case List.InvList.InvoiceStatus
            Case 0 'Chua phat hanh
                lblMsg.Text = "Chưa phát hành hóa đơn"
                optPrint.Properties.Items(0).Enabled = True
                optPrint.Properties.Items(1).Enabled = False
                optPrint.Properties.Items(2).Enabled = True  ' Phat hanh
                optPrint.Properties.Items(3).Enabled = False 'thay the
                optPrint.Properties.Items(4).Enabled = False 'chuyen doi
                optPrint.Properties.Items(5).Enabled = False

                optPrint.EditValue = optPrint.Properties.Items(0).Value
            Case 1 'Da phat hanh
                lblMsg.Text = "Đã phát hành hóa đơn"
                optPrint.Properties.Items(0).Enabled = False
                optPrint.Properties.Items(1).Enabled = True  'Xem in hd da ky
                optPrint.Properties.Items(2).Enabled = False  'Phat hanh
                optPrint.Properties.Items(3).Enabled = False 'thay the
                optPrint.Properties.Items(4).Enabled = True   'chuyen doi
                optPrint.Properties.Items(5).Enabled = MenuAllow.IsDel   'xoa bo

                optPrint.EditValue = optPrint.Properties.Items(1).Value
            Case Is > 1 '2,3,4...
                lblMsg.Text = "Đã xóa bỏ, chưa phát hành lại"
                optPrint.Properties.Items(0).Enabled = True 'Xem in hd chua ky
                optPrint.Properties.Items(1).Enabled = False  'Xem in hd da ky
                optPrint.Properties.Items(2).Enabled = False  'Phat hanh
                optPrint.Properties.Items(3).Enabled = True  ' hd thay the
                optPrint.Properties.Items(4).Enabled = False   'chuyen doi
                optPrint.Properties.Items(5).Enabled = False   'xoa bo

                optPrint.EditValue = optPrint.Properties.Items(0).Value
        End Select

    End Sub
    ''' <summary>
    ''' Clears the previous message, then returns False when cmbInvList fails validation, so actions
    ''' that need a chosen invoice stop early.
    ''' </summary>
    Private Function BefPrint() As Boolean
        JS_PrintBar1.Msg = ""
        If JS_ErrorValidate(cmbInvList, "") Then
            Return False
        End If
        Return True
    End Function

#End Region
#Region "Event"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim cmb As New EV_cmbInvList
        With cmb
            .MenuID = MenuAllow.MenuID
            .BranchID = Me.BranchID
            .Combo = cmbInvList
            .DataLoad()
        End With
        ' The only invoice is selected automatically; with zero or several items nothing is
        ' selected.
        If cmbInvList.ItemCount = 1 Then
            cmbInvList.ItemIndex = 0
        End If
        StatusCheck()
    End Sub
    Private Sub optPrint_EditValueChanged(sender As Object, e As EventArgs) Handles optPrint.EditValueChanged
        ' Only the EV6 action reads txtDesNoted, so the note is editable just while EV6 is chosen.
        txtDesNoted.Enabled = optPrint.EditValue.Equals("EV6")
    End Sub
    Private Sub ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        On Error GoTo Err_
        ' This blocks repeat clicks. Every path, including errors, ends at Err_, which enables the
        ' bar again.
        JS_PrintBar1.Enabled = False
        Select Case optPrint.EditValue.ToString
            Case "EV1" ''Xem in hóa đơn (chưa ký)
                If Not BefPrint() Then
                    GoTo Err_
                End If

                With List
                    .InvList.InvID = cmbInvList.Text
                    .InvList.GAMRowID = GAMRowID
                    .InvView(1) '(mác định case 1
                End With
                DialogResult = DialogResult.OK

            Case "EV2" '2:Xem in hóa đơn (đã ký)
                With List
                    .InvList.InvID = cmbInvList.Text
                    .InvList.GAMRowID = GAMRowID
                    .InvOpen()
                End With
                DialogResult = DialogResult.OK

            Case "EV3", "EV4" ' EV3:Phát hành hóa đơn mới ,EV4: hóa đơn thay thế
                If Not BefPrint() Then
                    GoTo Err_
                End If

                With List
                    .InvList.InvID = cmbInvList.Text
                    .InvList.GAMRowID = GAMRowID
                    ' A result below 6, such as 3, keeps the form open and reruns StatusCheck to
                    ' refresh the options. A result of 6 or more closes the form with OK.
                    If .InvPub() < 6 Then
                        StatusCheck()
                    Else
                        DialogResult = DialogResult.OK
                    End If
                End With

            Case "EV5" 'In hóa đơn chuyển đổi
                With List
                    .InvList.InvID = cmbInvList.Text
                    .InvList.GAMRowID = GAMRowID
                    .InvView(Constant.eInvType.ConvertConfirm)
                    DialogResult = DialogResult.OK
                End With

            Case "EV6" 'xoa boe hoa don
                ' EV6 needs a note, so an invalid txtDesNoted stops before ConfirmDes is called.
                If JS_ErrorValidate(txtDesNoted, "") Then
                    GoTo Err_
                End If

                With List
                    .InvList.InvID = cmbInvList.Text
                    .InvList.GAMRowID = GAMRowID
                    ' Only True closes the form; False jumps to Err_ and keeps it open.
                    If .InvList.ConfirmDes(txtDesNoted.Text) Then
                        DialogResult = DialogResult.OK
                    Else
                        GoTo Err_
                    End If
                End With

            Case Else

        End Select

Err_:
        ' A GoTo after failed validation carries no error number, so the bar message stays as it
        ' was. Only runtime errors show Err.Description.
        If Err.Number <> 0 Then
            JS_PrintBar1.Msg = Err.Description
        End If
        JS_PrintBar1.Enabled = True
    End Sub
#End Region

End Class
