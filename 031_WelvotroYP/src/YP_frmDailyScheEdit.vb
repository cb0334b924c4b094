' Edits one machine's row in a daily schedule. The caller must set PlanRow, and Plan (whose Daily
' supplies the work date), before the form loads. On load, the menu ID prefix chooses which note
' fields appear, and the row's values fill the controls. On save, the form validates, writes the
' edits back into the same DataRow, and closes with OK only when Plan accepts and saves the row.
Imports Welvotro.Libs
Public Class YP_frmDailyScheEdit
    Inherits Libs.JS_Form
    Public Property PlanRow As DataRow
    Public Property Plan As New YP_clsDailySche
    Private Sub IniForm()
        ' Only the first three characters of the menu ID count; any other prefix leaves the note
        ' fields as designed.
        Dim _key As String = JS_Substring(MenuAllow.MenuID, 0, 3)
        Select Case _key
            Case "YPE"
                lblNoted1.Text = "Túi PE"
                lblNoted2.Text = "Dãy máy"
                lblNoted1.Visible = True
                lblNoted2.Visible = True
                txtNoted1.Visible = True
                txtNoted2.Visible = True
            Case "YPP"
                lblNoted1.Text = "Số thứ tự"
                lblNoted1.Visible = True
                txtNoted1.Visible = True
            Case "YPS"
                lblNoted1.Text = "Ống thâu"
                lblNoted1.Visible = True
                txtNoted1.Visible = True
        End Select
    End Sub
    Private Sub EditLoad()
        txtItemID.Text = PlanRow("FItemID")
        txtItemName1.Text = PlanRow("ItemName1")
        txtAbcID.Text = PlanRow("AbcID")
        cldTime1.Time = CDate(PlanRow("Time1"))
        cldTime2.Time = CDate(PlanRow("Time2"))
        nudQtyUM1.Value = CDec(PlanRow("QtyUM1"))
        txtRemark.Text = PlanRow("Remark")
        txtNoted1.Text = PlanRow("Noted1")
        txtNoted2.Text = PlanRow("Noted2")
        txtNoted3.Text = PlanRow("Noted3")
        txtMOfRowID.Text = PlanRow("MOfRowID")
        txtMOID.Text = PlanRow("MOID")

        ' Saving is allowed only when the quantity is positive and the row has an MOID, so a
        ' quantity of 0 keeps Save disabled.
        JS_ActionBar1.SaveEnable = nudQtyUM1.Value > 0 AndAlso Not txtMOID.Text.Equals("")
    End Sub
    Private Function BefSave() As Boolean
        ' Or, not OrElse, so all three validations run even after one fails.
        If JS_ErrorValidate(txtItemID) Or JS_ErrorValidate(nudQtyUM1) Or
                JS_ErrorValidate(txtMOID) Then Return False
        Return True
    End Function
#Region "1. Form EDITS"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniForm()
        cldWorkDate.DateTime = Plan.Daily.WorkDate
        txtMachineID.Text = PlanRow("MachineID")
        txtMachineName1.Text = PlanRow("MachineName1")

        EditLoad()

        iStatus = 3
        JS_ActionBar1.CloseEnable = True
        ' Zero width hides the box, but its text is still written back to the row on save.
        txtMOfRowID.Width = 0
    End Sub
    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        ' Item, name, AbcID and MOID are shown but not written back; only these columns change.
        With PlanRow
            .Item("MOfRowID") = txtMOfRowID.Text
            .Item("Time1") = cldTime1.Time
            .Item("Time2") = cldTime2.Time
            .Item("QtyUM1") = nudQtyUM1.Value
            .Item("Remark") = txtRemark.Text
            .Item("Noted1") = txtNoted1.Text
            .Item("Noted2") = txtNoted2.Text
            .Item("Noted3") = txtNoted3.Text
        End With
        ' A failed check or save leaves the edits in PlanRow and the form open.
        If Plan.ItemErrors(PlanRow) Then Exit Sub

        If Plan.ItemSave(PlanRow, 3) Then
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
#End Region 'xong

End Class
