<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HR_frmEmpPic
    Inherits Libs.JS_Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.picAvatar = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.picAvatar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picAvatar
        '
        Me.picAvatar.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAvatar.Location = New System.Drawing.Point(406, 162)
        Me.picAvatar.Name = "picAvatar"
        Me.picAvatar.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.picAvatar.Properties.Appearance.Options.UseBackColor = True
        Me.picAvatar.Properties.ReadOnly = True
        Me.picAvatar.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.picAvatar.Properties.ShowScrollBars = True
        Me.picAvatar.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picAvatar.Size = New System.Drawing.Size(120, 160)
        Me.picAvatar.TabIndex = 1
        '
        'HR_frmEmpPic
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 639)
        Me.Controls.Add(Me.picAvatar)
        Me.Name = "HR_frmEmpPic"
        Me.Text = "Zoom hình"
        CType(Me.picAvatar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picAvatar As DevExpress.XtraEditors.PictureEdit
End Class
