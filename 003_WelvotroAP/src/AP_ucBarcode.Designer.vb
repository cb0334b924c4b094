<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AP_ucBarcode
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtItemCode = New Welvotro.Libs.JS_TextBox()
        Me.lblQtyCount = New Welvotro.Libs.JS_Label()
        Me.txtEntryCode = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.pnl1 = New Welvotro.Libs.JS_PanelControl()
        Me.pnl2 = New Welvotro.Libs.JS_PanelControl()
        CType(Me.txtItemCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEntryCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl1.SuspendLayout()
        CType(Me.pnl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(21, 3)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(124, 14)
        Me.JS_Label1.TabIndex = 2
        Me.JS_Label1.Text = "Mã hàng/Mã định danh"
        '
        'txtItemCode
        '
        Me.txtItemCode.EditValue = ""
        Me.txtItemCode.EnterMoveNextControl = True
        Me.txtItemCode.IsASCII = False
        Me.txtItemCode.IsCanEdit = False
        Me.txtItemCode.Location = New System.Drawing.Point(21, 21)
        Me.txtItemCode.Name = "txtItemCode"
        Me.txtItemCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemCode.Properties.Appearance.Options.UseFont = True
        Me.txtItemCode.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtItemCode.Properties.MaxLength = 25
        Me.txtItemCode.Size = New System.Drawing.Size(249, 26)
        Me.txtItemCode.TabIndex = 4
        '
        'lblQtyCount
        '
        Me.lblQtyCount.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQtyCount.Appearance.Options.UseFont = True
        Me.lblQtyCount.Appearance.Options.UseTextOptions = True
        Me.lblQtyCount.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblQtyCount.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblQtyCount.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblQtyCount.Location = New System.Drawing.Point(220, 3)
        Me.lblQtyCount.Name = "lblQtyCount"
        Me.lblQtyCount.Size = New System.Drawing.Size(50, 14)
        Me.lblQtyCount.TabIndex = 3
        Me.lblQtyCount.Text = "1"
        '
        'txtEntryCode
        '
        Me.txtEntryCode.EditValue = ""
        Me.txtEntryCode.Enabled = False
        Me.txtEntryCode.EnterMoveNextControl = True
        Me.txtEntryCode.IsASCII = False
        Me.txtEntryCode.IsCanEdit = False
        Me.txtEntryCode.Location = New System.Drawing.Point(14, 19)
        Me.txtEntryCode.Name = "txtEntryCode"
        Me.txtEntryCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntryCode.Properties.Appearance.Options.UseFont = True
        Me.txtEntryCode.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtEntryCode.Properties.MaxLength = 15
        Me.txtEntryCode.Size = New System.Drawing.Size(249, 26)
        Me.txtEntryCode.TabIndex = 1
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(14, 3)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(123, 14)
        Me.JS_Label2.TabIndex = 0
        Me.JS_Label2.Text = "Chứng từ thừa hưởng"
        '
        'pnl1
        '
        Me.pnl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnl1.Controls.Add(Me.txtEntryCode)
        Me.pnl1.Controls.Add(Me.JS_Label2)
        Me.pnl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl1.IsCanEdit = False
        Me.pnl1.Location = New System.Drawing.Point(0, 0)
        Me.pnl1.Name = "pnl1"
        Me.pnl1.Size = New System.Drawing.Size(291, 52)
        Me.pnl1.TabIndex = 5
        Me.pnl1.Value = CType(0, Byte)
        '
        'pnl2
        '
        Me.pnl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnl2.Controls.Add(Me.lblQtyCount)
        Me.pnl2.Controls.Add(Me.txtItemCode)
        Me.pnl2.Controls.Add(Me.JS_Label1)
        Me.pnl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl2.IsCanEdit = False
        Me.pnl2.Location = New System.Drawing.Point(0, 52)
        Me.pnl2.Name = "pnl2"
        Me.pnl2.Size = New System.Drawing.Size(291, 56)
        Me.pnl2.TabIndex = 6
        Me.pnl2.Value = CType(0, Byte)
        '
        'AP_ucBarcode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnl2)
        Me.Controls.Add(Me.pnl1)
        Me.Name = "AP_ucBarcode"
        Me.Size = New System.Drawing.Size(291, 108)
        CType(Me.txtItemCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEntryCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl1.ResumeLayout(False)
        Me.pnl1.PerformLayout()
        CType(Me.pnl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl2.ResumeLayout(False)
        Me.pnl2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents txtItemCode As Libs.JS_TextBox
    Friend WithEvents lblQtyCount As Libs.JS_Label
    Friend WithEvents txtEntryCode As Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents pnl1 As Libs.JS_PanelControl
    Friend WithEvents pnl2 As Libs.JS_PanelControl
End Class
