<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class YS_frmChangeID
    Inherits Libs.JS_Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(YS_frmChangeID))
        Me.grbCL = New Welvotro.Libs.JS_GroupControl()
        Me.chkIsMerge = New Welvotro.Libs.JS_CheckBox()
        Me.txtID2 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtID1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        CType(Me.grbCL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbCL.SuspendLayout()
        CType(Me.chkIsMerge.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grbCL
        '
        Me.grbCL.Controls.Add(Me.chkIsMerge)
        Me.grbCL.Controls.Add(Me.txtID2)
        Me.grbCL.Controls.Add(Me.LabelControl2)
        Me.grbCL.Controls.Add(Me.txtID1)
        Me.grbCL.Controls.Add(Me.LabelControl1)
        Me.grbCL.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbCL.IsCanEdit = False
        Me.grbCL.Location = New System.Drawing.Point(5, 5)
        Me.grbCL.Name = "grbCL"
        Me.grbCL.Size = New System.Drawing.Size(339, 115)
        Me.grbCL.TabIndex = 0
        Me.grbCL.Text = "Danh mục:"
        Me.grbCL.Value = CType(0, Byte)
        '
        'chkIsMerge
        '
        Me.chkIsMerge.EnterMoveNextControl = True
        Me.chkIsMerge.IsCanEdit = False
        Me.chkIsMerge.Location = New System.Drawing.Point(60, 83)
        Me.chkIsMerge.Name = "chkIsMerge"
        Me.chkIsMerge.Properties.Appearance.ForeColor = System.Drawing.Color.Red
        Me.chkIsMerge.Properties.Appearance.Options.UseForeColor = True
        Me.chkIsMerge.Properties.AutoHeight = False
        Me.chkIsMerge.Properties.AutoWidth = True
        Me.chkIsMerge.Properties.Caption = "Gộp dữ liệu nếu mã mới bị trùng mã đang có"
        Me.chkIsMerge.Size = New System.Drawing.Size(268, 20)
        Me.chkIsMerge.TabIndex = 4
        Me.chkIsMerge.Value = 0
        '
        'txtID2
        '
        Me.txtID2.EditValue = ""
        Me.txtID2.EnterMoveNextControl = True
        Me.txtID2.IsASCII = True
        Me.txtID2.IsCanEdit = False
        Me.txtID2.Location = New System.Drawing.Point(60, 56)
        Me.txtID2.Name = "txtID2"
        Me.txtID2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtID2.Size = New System.Drawing.Size(265, 20)
        Me.txtID2.TabIndex = 3
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 59)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(42, 14)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Mã mới:"
        '
        'txtID1
        '
        Me.txtID1.EditValue = ""
        Me.txtID1.EnterMoveNextControl = True
        Me.txtID1.IsASCII = False
        Me.txtID1.IsCanEdit = False
        Me.txtID1.Location = New System.Drawing.Point(60, 30)
        Me.txtID1.Name = "txtID1"
        Me.txtID1.Properties.ReadOnly = True
        Me.txtID1.Size = New System.Drawing.Size(265, 20)
        Me.txtID1.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 33)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(36, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Mã cũ:"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddVisible = False
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(5, 131)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(339, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'YS_frmChangeID
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(349, 174)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.grbCL)
        Me.Name = "YS_frmChangeID"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Text = "Đổi mã danh mục"
        CType(Me.grbCL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbCL.ResumeLayout(False)
        Me.grbCL.PerformLayout()
        CType(Me.chkIsMerge.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grbCL As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents txtID2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtID1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsMerge As Welvotro.Libs.JS_CheckBox
End Class
