' Records an approval decision on the entry held in Entry. On load, the row's approval state,
' closed flag, progress and the user's rights decide which options are enabled. On a print-bar
' click, BefSave checks the choice, then Entry.SetApproved gets 1, 0 or -1 with the task text. A
' rejection then opens a message form.
Option Compare Text
Imports Welvotro.Libs
Imports DevExpress.XtraEditors
Public Class AP_frmApproval
    Inherits JS_Form
    Public Property Entry As New AP_clsEntryBar
    Private Function BefSave() As Boolean
        ' Only the codes AP, RL and NO pass.
        If Not New String() {"AP", "RL", "NO"}.Contains(optApp.EditValue.ToString) Then
            JS_PrintBar1.Msg = "Anh/Chị chưa chọn Hành động duyệt."
            Return False
        End If
        If optApp.EditValue.ToString.Equals("NO") Then
            ' A rejection needs task text; a True result from the validator blocks the save.
            If JS_ErrorValidate(txtTaskText, "") Then Return False
        End If
        Return True
    End Function
    Private Sub ShowMsgForm()
        ' With no MRowID there is nothing to address the message to, so no form opens.
        If Entry.ParaFR.MRowID.Equals("") Then Return
        Using frm As New AP_frmMsg
        With frm
            .PRowID = ""
            .MenuID = Entry.ParaFR.MenuID
            .RMRowID = Entry.ParaFR.MRowID
            .EntryID = Entry.ParaFR.EntryID
            .SubjText = "Không duyệt Đơn hàng: " & .EntryID
            .MsgText = txtTaskText.Text
            .CreatorID = Entry.ParaFR.CreatorID
            .ShowDialog()
        End With
        End Using
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtTaskText.Focus()
        Select Case MenuAllow.iSPC
            Case 1
                ' For iSPC 1 the whole group follows the row's IsMnger flag. For 2 and 3 it is
                ' disabled unless the logged-in user created the entry.
                optApp.Enabled = CBool(Entry.EntryRow("IsMnger"))
            Case 2, 3
                If Not Entry.EntryRow("CreatorID").Equals(JS_LoginID) Then
                    optApp.Enabled = False
                End If
        End Select
        With Entry.EntryRow
            ' For example, iApp 2, iClosed 0, iUserApp 1 with IsAP enables option 0, while iApp 3
            ' disables it.
            optApp.Properties.Items(0).Enabled = IIf((.Item("iApp") < 3) AndAlso (.Item("iClosed") = 0) _
                    , MenuAllow.IsAP AndAlso .Item("iUserApp") = 1 _
                    , False)
            ' ProgrPer must be 0 unless the user is admin. The right checked is IsRL at user level
            ' 0, otherwise IsAP.
            optApp.Properties.Items(2).Enabled = IIf((.Item("iApp") > 1) AndAlso (.Item("iClosed") = 0) _
                     AndAlso (.Item("ProgrPer") = 0 OrElse JS_IsAdmin) _
                    , IIf(.Item("iUserLevel") = 0, MenuAllow.IsRL, MenuAllow.IsAP) AndAlso .Item("iUserApp") = 2, False)
            optApp.Properties.Items(1).Enabled = optApp.Properties.Items(0).Enabled
        End With
    End Sub
    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        If Not BefSave() Then Return
        Select Case optApp.EditValue.ToString
            Case "AP"
                ' If SetApproved fails, the handler exits, the dialog result stays unset and no
                ' message form opens.
                If Not Entry.SetApproved(1, txtTaskText.Text) Then Exit Sub
            Case "RL"
                If Not Entry.SetApproved(0, txtTaskText.Text) Then Exit Sub
            Case "NO"
                If Not Entry.SetApproved(-1, txtTaskText.Text) Then Exit Sub
        End Select
        Me.DialogResult = Windows.Forms.DialogResult.OK
        If optApp.EditValue.ToString.Equals("NO") Then
            ShowMsgForm()
        End If
    End Sub
End Class
