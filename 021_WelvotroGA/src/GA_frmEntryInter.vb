' Dialog that, on print, validates the row ID box and then hands its text back through MRowID with
' an OK result.
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs

Public Class GA_frmEntryInter

    Property MRowID As String

    Private Sub ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        If BefSave() = False Then Exit Sub
        ' MRowID is set before DialogResult so the caller can read it once the dialog closes.
        MRowID = txtMRowID.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Function BefSave() As Boolean
        If JS_ErrorValidate(txtMRowID, "") Then Return False
        Return True
    End Function
End Class
