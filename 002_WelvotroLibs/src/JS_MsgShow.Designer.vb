<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JS_MsgShow
    Inherits JS_Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtMsg = New Welvotro.Libs.JS_MemoText()
        Me.lblWelvotro = New Welvotro.Libs.JS_Label()
        Me.btnOK = New Welvotro.Libs.JS_Button()
        Me.btnCancel = New Welvotro.Libs.JS_Button()
        Me.picLogo = New DevExpress.XtraEditors.PictureEdit()
        Me.picIcon = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.txtMsg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtMsg
        '
        Me.txtMsg.Location = New System.Drawing.Point(83, 11)
        Me.txtMsg.Name = "txtMsg"
        Me.txtMsg.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMsg.Properties.Appearance.Options.UseFont = True
        Me.txtMsg.Properties.ReadOnly = True
        Me.txtMsg.Properties.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMsg.Size = New System.Drawing.Size(339, 150)
        Me.txtMsg.TabIndex = 2
        '
        'lblWelvotro
        '
        Me.lblWelvotro.AllowHtmlString = True
        Me.lblWelvotro.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWelvotro.Appearance.Options.UseFont = True
        Me.lblWelvotro.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblWelvotro.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftTop
        Me.lblWelvotro.LineLocation = DevExpress.XtraEditors.LineLocation.Top
        Me.lblWelvotro.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Horizontal
        Me.lblWelvotro.Location = New System.Drawing.Point(83, 170)
        Me.lblWelvotro.Name = "lblWelvotro"
        Me.lblWelvotro.Size = New System.Drawing.Size(258, 58)
        Me.lblWelvotro.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Appearance.Options.UseFont = True
        Me.btnOK.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnOK.Image = Global.Welvotro.Libs.My.Resources.Resources.Ok
        Me.btnOK.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnOK.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnOK.IsCanEdit = False
        Me.btnOK.Location = New System.Drawing.Point(347, 170)
        Me.btnOK.MenuStrip = Nothing
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "Đồng ý"
        '
        'btnCancel
        '
        Me.btnCancel.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Appearance.Options.UseFont = True
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCancel.Image = Global.Welvotro.Libs.My.Resources.Resources.Del
        Me.btnCancel.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnCancel.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnCancel.IsCanEdit = False
        Me.btnCancel.Location = New System.Drawing.Point(347, 203)
        Me.btnCancel.MenuStrip = Nothing
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Bỏ qua"
        '
        'picLogo
        '
        Me.picLogo.Location = New System.Drawing.Point(3, 173)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.Properties.Appearance.Options.UseBackColor = True
        Me.picLogo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picLogo.Properties.ReadOnly = True
        Me.picLogo.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.picLogo.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picLogo.Properties.ZoomAccelerationFactor = 1.0R
        Me.picLogo.Size = New System.Drawing.Size(78, 58)
        Me.picLogo.TabIndex = 1
        '
        'picIcon
        '
        Me.picIcon.EditValue = Global.Welvotro.Libs.My.Resources.Resources.warning
        Me.picIcon.Location = New System.Drawing.Point(13, 11)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Properties.Appearance.Options.UseBackColor = True
        Me.picIcon.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picIcon.Properties.ReadOnly = True
        Me.picIcon.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.picIcon.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picIcon.Properties.ZoomAccelerationFactor = 1.0R
        Me.picIcon.Size = New System.Drawing.Size(58, 55)
        Me.picIcon.TabIndex = 0
        '
        'JS_MsgShow
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 241)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblWelvotro)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.txtMsg)
        Me.Controls.Add(Me.picIcon)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IsShowed = False
        Me.Name = "JS_MsgShow"
        Me.Text = "Thông báo . . ."
        Me.TopMost = True
        CType(Me.txtMsg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picIcon As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents txtMsg As JS_MemoText
    Friend WithEvents picLogo As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents lblWelvotro As JS_Label
    Friend WithEvents btnOK As JS_Button
    Friend WithEvents btnCancel As JS_Button
End Class
