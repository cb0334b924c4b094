<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_frmSmsBrand1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_frmSmsBrand1))
        Me.Jx_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtBrandName = New Welvotro.Libs.JS_TextBox()
        Me.Jx_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtMessages = New Welvotro.Libs.JS_MemoText()
        Me.Jx_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.txtType_send = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtApiUrl = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtToken = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        CType(Me.txtBrandName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMessages.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtType_send.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtApiUrl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtToken.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Jx_Label1
        '
        Me.Jx_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Jx_Label1.Appearance.Options.UseFont = True
        Me.Jx_Label1.Location = New System.Drawing.Point(21, 18)
        Me.Jx_Label1.Name = "Jx_Label1"
        Me.Jx_Label1.Size = New System.Drawing.Size(57, 14)
        Me.Jx_Label1.TabIndex = 0
        Me.Jx_Label1.Text = "Người gửi:"
        '
        'txtBrandName
        '
        Me.txtBrandName.EditValue = ""
        Me.txtBrandName.EnterMoveNextControl = True
        Me.txtBrandName.IsASCII = False
        Me.txtBrandName.IsCanEdit = True
        Me.txtBrandName.Location = New System.Drawing.Point(84, 15)
        Me.txtBrandName.Name = "txtBrandName"
        Me.txtBrandName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBrandName.Properties.Appearance.Options.UseFont = True
        Me.txtBrandName.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtBrandName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtBrandName.Properties.MaxLength = 20
        Me.txtBrandName.Size = New System.Drawing.Size(150, 20)
        Me.txtBrandName.TabIndex = 1
        Me.txtBrandName.ToolTip = "Brand Name"
        '
        'Jx_Label3
        '
        Me.Jx_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Jx_Label3.Appearance.Options.UseFont = True
        Me.Jx_Label3.Location = New System.Drawing.Point(21, 90)
        Me.Jx_Label3.Name = "Jx_Label3"
        Me.Jx_Label3.Size = New System.Drawing.Size(53, 14)
        Me.Jx_Label3.TabIndex = 4
        Me.Jx_Label3.Text = "Nội dung:"
        '
        'txtMessages
        '
        Me.txtMessages.EditValue = ""
        Me.txtMessages.EnterMoveNextControl = True
        Me.txtMessages.IsCanEdit = True
        Me.txtMessages.Location = New System.Drawing.Point(84, 84)
        Me.txtMessages.Name = "txtMessages"
        Me.txtMessages.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMessages.Properties.Appearance.Options.UseFont = True
        Me.txtMessages.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtMessages.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtMessages.Properties.MaxLength = 160
        Me.txtMessages.Size = New System.Drawing.Size(320, 110)
        Me.txtMessages.TabIndex = 5
        Me.txtMessages.ToolTip = "Nội dung tin nhắn không dấu,, tối đa 160 ký tự." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(theo mẫu đã đăng ký, không tự c" &
    "hỉnh sửa được)"
        '
        'Jx_ActionBar1
        '
        Me.Jx_ActionBar1.AddEnable = True
        Me.Jx_ActionBar1.AddImage = CType(resources.GetObject("Jx_ActionBar1.AddImage"), System.Drawing.Image)
        Me.Jx_ActionBar1.AddText = ""
        Me.Jx_ActionBar1.AddToolTip = ""
        Me.Jx_ActionBar1.AddVisible = False
        Me.Jx_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Jx_ActionBar1.Appearance.Options.UseFont = True
        Me.Jx_ActionBar1.CloseEnable = True
        Me.Jx_ActionBar1.CloseImage = CType(resources.GetObject("Jx_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.Jx_ActionBar1.CloseText = "Đóng"
        Me.Jx_ActionBar1.CloseVisible = True
        Me.Jx_ActionBar1.DelEnable = True
        Me.Jx_ActionBar1.DelImage = CType(resources.GetObject("Jx_ActionBar1.DelImage"), System.Drawing.Image)
        Me.Jx_ActionBar1.DelText = "Xóa"
        Me.Jx_ActionBar1.DelToolTip = "Xóa (Ctrl+B)"
        Me.Jx_ActionBar1.DelVisible = False
        Me.Jx_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Jx_ActionBar1.EditEnable = True
        Me.Jx_ActionBar1.EditImage = CType(resources.GetObject("Jx_ActionBar1.EditImage"), System.Drawing.Image)
        Me.Jx_ActionBar1.EditText = "Sửa"
        Me.Jx_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.Jx_ActionBar1.EditVisible = True
        Me.Jx_ActionBar1.IsShowAlert = True
        Me.Jx_ActionBar1.Location = New System.Drawing.Point(3, 206)
        Me.Jx_ActionBar1.Name = "Jx_ActionBar1"
        Me.Jx_ActionBar1.NaviEnable = True
        Me.Jx_ActionBar1.NaviVisible = False
        Me.Jx_ActionBar1.Padding = New System.Windows.Forms.Padding(2)
        Me.Jx_ActionBar1.PrintEnable = True
        Me.Jx_ActionBar1.PrintImage = CType(resources.GetObject("Jx_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.Jx_ActionBar1.PrintText = "Xem/In"
        Me.Jx_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.Jx_ActionBar1.PrintVisible = False
        Me.Jx_ActionBar1.SaveEnable = True
        Me.Jx_ActionBar1.SaveImage = CType(resources.GetObject("Jx_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.Jx_ActionBar1.SaveText = "Lưu"
        Me.Jx_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.Jx_ActionBar1.SaveVisible = True
        Me.Jx_ActionBar1.Size = New System.Drawing.Size(429, 38)
        Me.Jx_ActionBar1.TabIndex = 6
        Me.Jx_ActionBar1.UndoEnable = True
        Me.Jx_ActionBar1.UndoImage = CType(resources.GetObject("Jx_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.Jx_ActionBar1.UndoText = "Khôi phục"
        Me.Jx_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.Jx_ActionBar1.UndoVisible = True
        '
        'txtType_send
        '
        Me.txtType_send.EditValue = ""
        Me.txtType_send.EnterMoveNextControl = True
        Me.txtType_send.IsASCII = False
        Me.txtType_send.IsCanEdit = True
        Me.txtType_send.Location = New System.Drawing.Point(289, 15)
        Me.txtType_send.Name = "txtType_send"
        Me.txtType_send.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtType_send.Properties.Appearance.Options.UseFont = True
        Me.txtType_send.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtType_send.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtType_send.Properties.MaxLength = 5
        Me.txtType_send.Size = New System.Drawing.Size(70, 20)
        Me.txtType_send.TabIndex = 8
        Me.txtType_send.ToolTip = "Loại tin nhắn: CSKH, QC,..."
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(240, 18)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(43, 14)
        Me.JS_Label1.TabIndex = 7
        Me.JS_Label1.Text = "Loại tin:"
        '
        'txtApiUrl
        '
        Me.txtApiUrl.EditValue = ""
        Me.txtApiUrl.EnterMoveNextControl = True
        Me.txtApiUrl.IsASCII = False
        Me.txtApiUrl.IsCanEdit = True
        Me.txtApiUrl.Location = New System.Drawing.Point(84, 38)
        Me.txtApiUrl.Name = "txtApiUrl"
        Me.txtApiUrl.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApiUrl.Properties.Appearance.Options.UseFont = True
        Me.txtApiUrl.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtApiUrl.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtApiUrl.Properties.MaxLength = 100
        Me.txtApiUrl.Size = New System.Drawing.Size(320, 20)
        Me.txtApiUrl.TabIndex = 10
        Me.txtApiUrl.ToolTip = "Loại tin nhắn: CSKH, QC,..."
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(21, 41)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(46, 14)
        Me.JS_Label2.TabIndex = 9
        Me.JS_Label2.Text = "Link Api:"
        '
        'txtToken
        '
        Me.txtToken.EditValue = ""
        Me.txtToken.EnterMoveNextControl = True
        Me.txtToken.IsASCII = False
        Me.txtToken.IsCanEdit = True
        Me.txtToken.Location = New System.Drawing.Point(84, 61)
        Me.txtToken.Name = "txtToken"
        Me.txtToken.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToken.Properties.Appearance.Options.UseFont = True
        Me.txtToken.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtToken.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtToken.Properties.MaxLength = 100
        Me.txtToken.Size = New System.Drawing.Size(320, 20)
        Me.txtToken.TabIndex = 12
        Me.txtToken.ToolTip = "Token"
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(21, 67)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label3.TabIndex = 11
        Me.JS_Label3.Text = "Token:"
        '
        'AP_frmSmsBrand1
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 247)
        Me.Controls.Add(Me.txtToken)
        Me.Controls.Add(Me.JS_Label3)
        Me.Controls.Add(Me.txtApiUrl)
        Me.Controls.Add(Me.JS_Label2)
        Me.Controls.Add(Me.txtType_send)
        Me.Controls.Add(Me.JS_Label1)
        Me.Controls.Add(Me.Jx_ActionBar1)
        Me.Controls.Add(Me.txtMessages)
        Me.Controls.Add(Me.Jx_Label3)
        Me.Controls.Add(Me.txtBrandName)
        Me.Controls.Add(Me.Jx_Label1)
        Me.Name = "AP_frmSmsBrand1"
        Me.Text = "Khai báo Sms Brand"
        CType(Me.txtBrandName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMessages.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtType_send.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtApiUrl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtToken.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Jx_Label1 As Libs.JS_Label
    Friend WithEvents txtBrandName As Libs.JS_TextBox
    Friend WithEvents Jx_Label3 As Libs.JS_Label
    Friend WithEvents txtMessages As Libs.JS_MemoText
    Friend WithEvents Jx_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents txtType_send As Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents txtApiUrl As Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents txtToken As Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Libs.JS_Label
End Class
