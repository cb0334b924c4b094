Partial Class JS_Form

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        'JS_Form
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientSize = New System.Drawing.Size(300, 250)
        Me.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.Name = ""
        Me.KeyPreview = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ResumeLayout(False)

    End Sub

End Class
