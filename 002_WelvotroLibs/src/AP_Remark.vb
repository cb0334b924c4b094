''' <summary>
''' Edits a long remark in a larger box (F3 on a JS_MemoText, or a grid's remark cell): set Remark,
''' show it; OK returns the edited text in Remark.
''' </summary>
Public Class AP_Remark
    Public Property Remark As String = ""
    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtRemark.Text = JS_IsNull(Remark, "")
    End Sub
    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Remark = txtRemark.Text
        DialogResult = DialogResult.OK
    End Sub
End Class
