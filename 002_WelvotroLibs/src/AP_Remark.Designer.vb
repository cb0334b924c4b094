<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AP_Remark
    Inherits JS_Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.txtRemark = New Welvotro.Libs.JS_MemoText()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.SuspendLayout()
        'txtRemark
        Me.txtRemark.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRemark.IsCanEdit = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.TabIndex = 0
        'JS_PrintBar1
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PrintText1 = "Đồng ý"
        Me.JS_PrintBar1.PrintText2 = "OK"
        Me.JS_PrintBar1.CloseText1 = "Hủy"
        Me.JS_PrintBar1.CloseText2 = "Cancel"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.TabIndex = 1
        'AP_Remark
        Me.ClientSize = New System.Drawing.Size(560, 300)
        Me.Controls.Add(Me.txtRemark)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Name = "AP_Remark"
        Me.Text = "Ghi chú"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents txtRemark As Welvotro.Libs.JS_MemoText
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
End Class
