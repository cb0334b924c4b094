<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AP_frmSmsBrand2
    Inherits Libs.JS_Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_frmSmsBrand2))
        Me.Jx_Label1 = New Welvotro.Libs.JS_Label()
        Me.Jx_Label2 = New Welvotro.Libs.JS_Label()
        Me.Jx_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.txtReceiver = New Welvotro.Libs.JS_TextBox()
        Me.txtBrandName = New Welvotro.Libs.JS_TextBox()
        CType(Me.txtReceiver.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBrandName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Jx_Label1
        '
        Me.Jx_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Jx_Label1.Appearance.Options.UseFont = True
        Me.Jx_Label1.Location = New System.Drawing.Point(21, 38)
        Me.Jx_Label1.Name = "Jx_Label1"
        Me.Jx_Label1.Size = New System.Drawing.Size(57, 14)
        Me.Jx_Label1.TabIndex = 0
        Me.Jx_Label1.Text = "Người gửi:"
        '
        'Jx_Label2
        '
        Me.Jx_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Jx_Label2.Appearance.Options.UseFont = True
        Me.Jx_Label2.Location = New System.Drawing.Point(21, 62)
        Me.Jx_Label2.Name = "Jx_Label2"
        Me.Jx_Label2.Size = New System.Drawing.Size(67, 14)
        Me.Jx_Label2.TabIndex = 2
        Me.Jx_Label2.Text = "Người nhận:"
        '
        'Jx_ActionBar1
        '
        Me.Jx_ActionBar1.AddEnable = True
        Me.Jx_ActionBar1.AddImage = CType(resources.GetObject("Jx_ActionBar1.AddImage"), System.Drawing.Image)
        Me.Jx_ActionBar1.AddText = "Gửi Zalo Brand"
        Me.Jx_ActionBar1.AddToolTip = ""
        Me.Jx_ActionBar1.AddVisible = True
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
        Me.Jx_ActionBar1.EditVisible = False
        Me.Jx_ActionBar1.IsShowAlert = True
        Me.Jx_ActionBar1.Location = New System.Drawing.Point(3, 98)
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
        Me.Jx_ActionBar1.SaveVisible = False
        Me.Jx_ActionBar1.Size = New System.Drawing.Size(309, 38)
        Me.Jx_ActionBar1.TabIndex = 6
        Me.Jx_ActionBar1.UndoEnable = True
        Me.Jx_ActionBar1.UndoImage = CType(resources.GetObject("Jx_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.Jx_ActionBar1.UndoText = "Khôi phục"
        Me.Jx_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.Jx_ActionBar1.UndoVisible = False
        '
        'txtReceiver
        '
        Me.txtReceiver.EditValue = ""
        Me.txtReceiver.EnterMoveNextControl = True
        Me.txtReceiver.IsASCII = False
        Me.txtReceiver.IsCanEdit = False
        Me.txtReceiver.Location = New System.Drawing.Point(94, 59)
        Me.txtReceiver.Name = "txtReceiver"
        Me.txtReceiver.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReceiver.Properties.Appearance.Options.UseFont = True
        Me.txtReceiver.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtReceiver.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtReceiver.Properties.MaxLength = 12
        Me.txtReceiver.Size = New System.Drawing.Size(200, 20)
        Me.txtReceiver.TabIndex = 3
        Me.txtReceiver.ToolTip = "Số điện thoại di động của người nhận"
        '
        'txtBrandName
        '
        Me.txtBrandName.EditValue = ""
        Me.txtBrandName.EnterMoveNextControl = True
        Me.txtBrandName.IsASCII = False
        Me.txtBrandName.IsCanEdit = False
        Me.txtBrandName.Location = New System.Drawing.Point(94, 35)
        Me.txtBrandName.Name = "txtBrandName"
        Me.txtBrandName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBrandName.Properties.Appearance.Options.UseFont = True
        Me.txtBrandName.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtBrandName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtBrandName.Properties.MaxLength = 20
        Me.txtBrandName.Properties.ReadOnly = True
        Me.txtBrandName.Size = New System.Drawing.Size(200, 20)
        Me.txtBrandName.TabIndex = 1
        '
        'AP_frmSmsBrand2
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(315, 139)
        Me.Controls.Add(Me.Jx_ActionBar1)
        Me.Controls.Add(Me.txtReceiver)
        Me.Controls.Add(Me.Jx_Label2)
        Me.Controls.Add(Me.txtBrandName)
        Me.Controls.Add(Me.Jx_Label1)
        Me.Name = "AP_frmSmsBrand2"
        Me.Text = "Gửi tin Zalo Brand"
        CType(Me.txtReceiver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBrandName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Jx_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtBrandName As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtReceiver As Welvotro.Libs.JS_TextBox
    Friend WithEvents Jx_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents Jx_ActionBar1 As Welvotro.Libs.JS_ActionBar
End Class
