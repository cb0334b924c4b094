<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AD_frmShortcut
    Inherits Welvotro.Libs.JS_Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.txtSessionID = New Welvotro.Libs.JS_TextBox()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.txtSessionID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.txtSessionID)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(244, 74)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "Shortcut"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'txtSessionID
        '
        Me.txtSessionID.EditValue = ""
        Me.txtSessionID.EnterMoveNextControl = True
        Me.txtSessionID.IsASCII = False
        Me.txtSessionID.IsCanEdit = False
        Me.txtSessionID.Location = New System.Drawing.Point(16, 30)
        Me.txtSessionID.Name = "txtSessionID"
        Me.txtSessionID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSessionID.Properties.Appearance.Options.UseFont = True
        Me.txtSessionID.Properties.Appearance.Options.UseTextOptions = True
        Me.txtSessionID.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtSessionID.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.txtSessionID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtSessionID.Size = New System.Drawing.Size(212, 30)
        Me.txtSessionID.TabIndex = 0
        '
        'AD_frmShortcut
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(250, 80)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.IsShowed = False
        Me.Name = "AD_frmShortcut"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.txtSessionID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents txtSessionID As Libs.JS_TextBox
End Class
