<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_ucData
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.opt2 = New Welvotro.Libs.JS_CheckBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.opt1 = New Welvotro.Libs.JS_CheckBox()
        Me.pnl = New Welvotro.Libs.JS_PanelControl()
        Me.lblTitle = New Welvotro.Libs.JS_Label()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.FlowLayoutPanel2.SuspendLayout()
        CType(Me.opt2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.opt1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl.SuspendLayout()
        Me.SuspendLayout
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.opt2)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(171, 2)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(85, 26)
        Me.FlowLayoutPanel2.TabIndex = 2
        '
        'opt2
        '
        Me.opt2.Dock = System.Windows.Forms.DockStyle.Left
        Me.opt2.EnterMoveNextControl = true
        Me.opt2.IsCanEdit = false
        Me.opt2.Location = New System.Drawing.Point(10, 3)
        Me.opt2.Name = "opt2"
        Me.opt2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.opt2.Properties.Appearance.Options.UseFont = true
        Me.opt2.Properties.AutoHeight = false
        Me.opt2.Properties.AutoWidth = true
        Me.opt2.Properties.Caption = "Tài chính"
        Me.opt2.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.opt2.Size = New System.Drawing.Size(72, 22)
        Me.opt2.TabIndex = 0
        Me.opt2.Value = CType(2,Byte)
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.opt1)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.FlowLayoutPanel1.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(84, 2)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(87, 26)
        Me.FlowLayoutPanel1.TabIndex = 1
        '
        'opt1
        '
        Me.opt1.AutoSizeInLayoutControl = true
        Me.opt1.Dock = System.Windows.Forms.DockStyle.Left
        Me.opt1.EditValue = true
        Me.opt1.EnterMoveNextControl = true
        Me.FlowLayoutPanel1.SetFlowBreak(Me.opt1, true)
        Me.opt1.IsCanEdit = false
        Me.opt1.Location = New System.Drawing.Point(3, 3)
        Me.opt1.Name = "opt1"
        Me.opt1.Properties.AutoWidth = true
        Me.opt1.Properties.Caption = "Quản trị"
        Me.opt1.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.opt1.Size = New System.Drawing.Size(67, 20)
        Me.opt1.TabIndex = 0
        Me.opt1.Value = CType(0,Byte)
        '
        'pnl
        '
        Me.pnl.Controls.Add(Me.FlowLayoutPanel2)
        Me.pnl.Controls.Add(Me.FlowLayoutPanel1)
        Me.pnl.Controls.Add(Me.lblTitle)
        Me.pnl.Controls.Add(Me.JS_Label1)
        Me.pnl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl.IsCanEdit = false
        Me.pnl.Location = New System.Drawing.Point(2, 2)
        Me.pnl.Name = "pnl"
        Me.pnl.Size = New System.Drawing.Size(265, 30)
        Me.pnl.TabIndex = 0
        Me.pnl.Value = CType(0,Byte)
        '
        'lblTitle
        '
        Me.lblTitle.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblTitle.Appearance.Options.UseFont = true
        Me.lblTitle.AutoSizeMode = CType(1, DevExpress.XtraEditors.LabelAutoSizeMode)
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTitle.Location = New System.Drawing.Point(12, 2)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(72, 26)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Lớp dữ liệu:"
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.JS_Label1.Appearance.Options.UseFont = true
        Me.JS_Label1.AutoSizeMode = CType(1, DevExpress.XtraEditors.LabelAutoSizeMode)
        Me.JS_Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.JS_Label1.Location = New System.Drawing.Point(2, 2)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(10, 26)
        Me.JS_Label1.TabIndex = 3
        '
        'AP_ucData
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Appearance.Options.UseFont = true
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 14!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnl)
        Me.Name = "AP_ucData"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Size = New System.Drawing.Size(269, 34)
        Me.FlowLayoutPanel2.ResumeLayout(false)
        Me.FlowLayoutPanel2.PerformLayout
        CType(Me.opt2.Properties, System.ComponentModel.ISupportInitialize).EndInit
        Me.FlowLayoutPanel1.ResumeLayout(false)
        Me.FlowLayoutPanel1.PerformLayout
        CType(Me.opt1.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.pnl, System.ComponentModel.ISupportInitialize).EndInit
        Me.pnl.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents opt2 As Welvotro.Libs.JS_CheckBox
    Friend WithEvents opt1 As Welvotro.Libs.JS_CheckBox
    Friend WithEvents pnl As Welvotro.Libs.JS_PanelControl
    Friend WithEvents lblTitle As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
End Class
