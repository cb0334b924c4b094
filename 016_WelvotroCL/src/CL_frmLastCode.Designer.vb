<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CL_frmLastCode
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
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtCodeID = New Welvotro.Libs.JS_TextBox()
        Me.btnOk = New Welvotro.Libs.JS_Button()
        CType(Me.txtCodeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(19, 28)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(75, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Điều kiện tìm:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'txtCodeID
        '
        Me.txtCodeID.EnterMoveNextControl = True
        Me.txtCodeID.IsASCII = False
        Me.txtCodeID.IsCanEdit = False
        Me.txtCodeID.Location = New System.Drawing.Point(19, 48)
        Me.txtCodeID.Name = "txtCodeID"
        Me.txtCodeID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodeID.Properties.Appearance.Options.UseFont = True
        Me.txtCodeID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodeID.Properties.MaxLength = 20
        Me.txtCodeID.Size = New System.Drawing.Size(217, 20)
        Me.txtCodeID.TabIndex = 1
        '
        'btnOk
        '
        Me.btnOk.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.Appearance.Options.UseFont = True
        Me.btnOk.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnOk.Image = Global.Welvotro.CL.My.Resources.Resources.Apply_16x16
        Me.btnOk.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnOk.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnOk.IsCanEdit = False
        Me.btnOk.Location = New System.Drawing.Point(158, 84)
        Me.btnOk.MenuStrip = Nothing
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(78, 23)
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = "OK"
        Me.btnOk.Text1 = Nothing
        Me.btnOk.Text2 = Nothing
        '
        'CL_frmLastCode
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(257, 143)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.txtCodeID)
        Me.Controls.Add(Me.JS_Label1)
        Me.IsShowed = False
        Me.Name = "CL_frmLastCode"
        Me.Text = "Lấy mã mới tạo"
        CType(Me.txtCodeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents txtCodeID As Libs.JS_TextBox
    Friend WithEvents btnOk As Libs.JS_Button
End Class
