<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_frmZoomPic
    Inherits Welvotro.Libs.JS_Form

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
        Me.picZoom = New DevExpress.XtraEditors.PictureEdit
        CType(Me.picZoom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picAvatar
        '
        Me.picZoom.Cursor = System.Windows.Forms.Cursors.Default
        Me.picZoom.Location = New System.Drawing.Point(406, 162)
        Me.picZoom.Name = "picAvatar"
        Me.picZoom.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.picZoom.Properties.Appearance.Options.UseBackColor = True
        Me.picZoom.Properties.ReadOnly = True
        Me.picZoom.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.picZoom.Properties.ShowScrollBars = True
        Me.picZoom.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picZoom.Size = New System.Drawing.Size(120, 160)
        Me.picZoom.TabIndex = 1
        '
        'AP_frmZoomPic
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 639)
        Me.Controls.Add(Me.picZoom)
        Me.Name = "AP_frmZoomPic"
        Me.Text = "Zoom hình"
        CType(Me.picZoom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picZoom As DevExpress.XtraEditors.PictureEdit
End Class
