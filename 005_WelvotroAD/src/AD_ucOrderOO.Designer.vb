<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AD_ucOrderOO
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
        Me.lblColor5 = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.lblColor4 = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.lblColor3 = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.lblColor2 = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblColor5
        '
        Me.lblColor5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor5.Appearance.Options.UseFont = True
        Me.lblColor5.Appearance.Options.UseTextOptions = True
        Me.lblColor5.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblColor5.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblColor5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblColor5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblColor5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblColor5.Location = New System.Drawing.Point(196, 108)
        Me.lblColor5.Name = "lblColor4"
        Me.lblColor5.Size = New System.Drawing.Size(98, 30)
        Me.lblColor5.TabIndex = 15
        Me.lblColor5.Tag = "5"
        Me.lblColor5.Text = "{1}"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelControl3.Location = New System.Drawing.Point(3, 108)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(187, 30)
        Me.LabelControl3.TabIndex = 14
        Me.LabelControl3.Text = "Quá hạn nhận hàng:"
        '
        'lblColor4
        '
        Me.lblColor4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor4.Appearance.Options.UseFont = True
        Me.lblColor4.Appearance.Options.UseTextOptions = True
        Me.lblColor4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblColor4.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblColor4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblColor4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblColor4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblColor4.Location = New System.Drawing.Point(196, 73)
        Me.lblColor4.Name = "lblColor3"
        Me.lblColor4.Size = New System.Drawing.Size(98, 29)
        Me.lblColor4.TabIndex = 13
        Me.lblColor4.Tag = "4"
        Me.lblColor4.Text = "{1}"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelControl4.Location = New System.Drawing.Point(3, 73)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(187, 29)
        Me.LabelControl4.TabIndex = 12
        Me.LabelControl4.Text = "Đến hạn nhận hàng:"
        '
        'lblColor3
        '
        Me.lblColor3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor3.Appearance.Options.UseFont = True
        Me.lblColor3.Appearance.Options.UseTextOptions = True
        Me.lblColor3.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblColor3.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblColor3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblColor3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblColor3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblColor3.Location = New System.Drawing.Point(196, 38)
        Me.lblColor3.Name = "lblColor2"
        Me.lblColor3.Size = New System.Drawing.Size(98, 29)
        Me.lblColor3.TabIndex = 11
        Me.lblColor3.Tag = "3"
        Me.lblColor3.Text = "{1}"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelControl2.Location = New System.Drawing.Point(3, 38)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(187, 29)
        Me.LabelControl2.TabIndex = 10
        Me.LabelControl2.Text = "Chưa cấp nguyên liệu:"
        '
        'lblColor2
        '
        Me.lblColor2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor2.Appearance.Options.UseFont = True
        Me.lblColor2.Appearance.Options.UseTextOptions = True
        Me.lblColor2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblColor2.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblColor2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblColor2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblColor2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblColor2.Location = New System.Drawing.Point(196, 3)
        Me.lblColor2.Name = "lblColor1"
        Me.lblColor2.Size = New System.Drawing.Size(98, 29)
        Me.lblColor2.TabIndex = 9
        Me.lblColor2.Tag = "2"
        Me.lblColor2.Text = "{1}"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelControl1.Location = New System.Drawing.Point(3, 3)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(187, 29)
        Me.LabelControl1.TabIndex = 8
        Me.LabelControl1.Text = "Đang chờ xét duyệt:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblColor5, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblColor2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblColor4, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblColor3, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl4, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(297, 141)
        Me.TableLayoutPanel1.TabIndex = 16
        '
        'AD_ucOrderOO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "AD_ucOrderOO"
        Me.Padding = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.Size = New System.Drawing.Size(309, 151)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblColor5 As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents lblColor4 As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents LabelControl4 As Welvotro.Libs.JS_Label
    Friend WithEvents lblColor3 As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents lblColor2 As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
End Class
