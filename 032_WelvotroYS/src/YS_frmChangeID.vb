''' <summary>
''' Asks for the new code of a catalog row (colour, size, item, store, object). It only returns ID2
''' and IsMerge; the caller checks the duplicate and moves the code through its own ListChange.
''' </summary>
Public Class YS_frmChangeID
    Property CLName As String = ""
    Property ID1 As String = ""
    Property ID2 As String = ""
    Property MaxLen As Integer = 30
    Property IsMerge As Boolean = False

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.iStatus = 3
        grbCL.Text = "Danh mục: " & CLName
        txtID1.Text = ID1
        txtID2.Text = ID1
        txtID2.Properties.MaxLength = MaxLen
        JS_ActionBar1.SaveEnable = True
        JS_ActionBar1.CloseEnable = True
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtID2.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        JS_ErrorPro.Clear()
        If JS_ErrorValidate(txtID2, "") Then Exit Sub
        ID2 = txtID2.Text
        IsMerge = chkIsMerge.Checked
        DialogResult = DialogResult.OK
    End Sub
End Class
