' Same dialog as the other service's version, with Hilo_Push in place of Bkav_Push. It enables
' actions EV1 to EV6 from the status read through Push.InvPub. Views and prints use a fresh
' EV_clsInvoicePub, while issuing and cancelling go through Push. StatusCheck must run before
' ClickPrint because it creates Push.
Imports Welvotro.Libs

''' <summary>
''' E-invoice dialog of a voucher whose branch issues through the Hilo service: views the invoice,
''' issues it, prints its converted copy or cancels it, by the invoice's status.
''' </summary>
Public Class EV_prtInvoiceHilo
    Inherits JS_Form

    Public Property BranchID As String
    Public Property GAMRowID As String
    Private Property Push As Hilo_Push

    Private Sub StatusCheck()
        ' A new Push on every check drops any state left from a failed issue.
        Push = New Hilo_Push With {.BranchID = BranchID}
        Push.InvPub.GAMRowID = GAMRowID
        Push.InvPub.InvStatus()
        ' Items 0 to 5 are EV1 to EV6.
        Dim st = Push.InvPub.InvoiceStatus
        ' Status -1 means the read failed, so the screen keeps its current options.
        If st < 0 Then Return
        Dim en As Boolean()
        ' For example, status 1 enables EV2 and EV5, plus EV6 if IsDel. Status 0 enables EV1 and
        ' EV3, and status 2 or above enables EV1 and EV4.
        Select Case st
            Case 0
                lblMsg.Text = "Chưa phát hành hóa đơn"
                en = {True, False, True, False, False, False}
            Case 1
                lblMsg.Text = "Đã phát hành hóa đơn"
                en = {False, True, False, False, True, MenuAllow.IsDel}
            Case Else
                lblMsg.Text = "Đã xóa bỏ, chưa phát hành lại"
                en = {True, False, False, True, False, False}
        End Select
        For i = 0 To 5
            optPrint.Properties.Items(i).Enabled = en(i)
        Next
        ' The value selected is EV2 when issued, else EV1, so the default is always an enabled
        ' item.
        optPrint.EditValue = optPrint.Properties.Items(If(st = 1, 1, 0)).Value
    End Sub

    ''' <summary>
    ''' Reads the status afresh with the combo's InvID, so views do not depend on Push.
    ''' </summary>
    Private Function Pub() As EV_clsInvoicePub
        Dim x As New EV_clsInvoicePub
        x.InvList.GAMRowID = GAMRowID
        x.InvList.InvID = cmbInvList.Text
        x.InvList.InvStatus()
        Return x
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim cmb As New EV_cmbInvList
        With cmb
            .MenuID = MenuAllow.MenuID
            .BranchID = Me.BranchID
            .Combo = cmbInvList
            .DataLoad()
        End With
        ' Selects the only distribution automatically.
        If cmbInvList.ItemCount = 1 Then cmbInvList.ItemIndex = 0
        StatusCheck()
    End Sub

    Private Sub optPrint_EditValueChanged(sender As Object, e As EventArgs) Handles optPrint.EditValueChanged
        txtDesNoted.Enabled = optPrint.EditValue.Equals("EV6")
    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        JS_PrintBar1.Msg = ""
        ' Prevents a second click during the call; Finally restores the bar on every exit.
        JS_PrintBar1.Enabled = False
        Try
            Select Case optPrint.EditValue.ToString
                Case "EV1"
                    If JS_ErrorValidate(cmbInvList, "") Then Return
                    If Pub().InvView(Constant.eInvType.Draft) Then DialogResult = DialogResult.OK
                Case "EV2"
                    If Pub().InvOpen() Then DialogResult = DialogResult.OK
                Case "EV3", "EV4"
                    If JS_ErrorValidate(cmbInvList, "") Then Return
                    Push.InvPub.InvID = cmbInvList.Text
                    ' On failure the options are refreshed from the stored status instead of
                    ' closing.
                    If Push.InvPus() Then DialogResult = DialogResult.OK Else StatusCheck()
                Case "EV5"
                    If Pub().InvView(Constant.eInvType.ConvertConfirm) Then DialogResult = DialogResult.OK
                Case "EV6"
                    ' A cancel note is required.
                    If JS_ErrorValidate(txtDesNoted, "") Then Return
                    If Push.InvDes(txtDesNoted.Text) Then DialogResult = DialogResult.OK
            End Select
        Finally
            JS_PrintBar1.Enabled = True
        End Try
    End Sub
End Class
