' A dialog that asks for a data ID, picked from a loaded combo, and an entry ID, typed in a text
' box, and returns both through public properties. Enter in the entry box and the print bar's
' click both run the same check-then-commit path, and Escape cancels.
Imports Welvotro.Libs

Public Class AP_frmItemInherit
    Public Property DataID As String
    Public Property EntryID As String
    Private Function BefOK() As Boolean
        If JS_Funs.JS_ErrorValidate(txtEntryID, "") Then Return False
        Return True
    End Function

    Private Sub ClickOK()
        ' The properties are filled and OK is set only after validation passes, so a caller that
        ' gets OK always has both values.
        If BefOK() = False Then Return
        DataID = cmbDataID.Text
        EntryID = txtEntryID.Text
        Me.DialogResult = DialogResult.OK
    End Sub
    Private Sub txtEntryID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtEntryID.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = DialogResult.Cancel
        ElseIf e.KeyCode = Keys.Enter Then
            ClickOK()
        End If
    End Sub
    Private Sub JS_PrintBar1_ClickPrint(sender As System.Object, e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        ClickOK()
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtEntryID.Focus()
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With New CL.CS_cmbDataList
            .Combo = cmbDataID
            .DataLoad()
        End With
        ' With exactly one item, that item is preselected; with none or several, the user must
        ' pick one.
        If cmbDataID.ItemCount = 1 Then cmbDataID.ItemIndex = 0
    End Sub

    Private Sub cmbDataID_TextChanged(sender As Object, e As EventArgs) Handles cmbDataID.TextChanged
        txtDataName.Text = cmbDataID.GetColumnValue("DataName")
    End Sub
End Class
