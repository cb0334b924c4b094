<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class OM_prtVoucherOO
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OM_prtVoucherOO))
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.JS_RadioGroup1 = New Welvotro.Libs.JS_RadioGroup()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.JS_RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseText2 = "Close"
        Me.JS_PrintBar1.CloseVisible = True
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridText2 = "Grid"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 109)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotText2 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = True
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PrintText1 = "Xem In"
        Me.JS_PrintBar1.PrintText2 = "Print"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(301, 38)
        Me.JS_PrintBar1.TabIndex = 0
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.JS_RadioGroup1)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(301, 98)
        Me.JS_GroupControl1.TabIndex = 1
        Me.JS_GroupControl1.Text = "Chọn mẫu in"
        Me.JS_GroupControl1.Text1 = Nothing
        Me.JS_GroupControl1.Text2 = Nothing
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'JS_RadioGroup1
        '
        Me.JS_RadioGroup1.EditValue = "OO1"
        Me.JS_RadioGroup1.EnterMoveNextControl = True
        Me.JS_RadioGroup1.IsCanEdit = False
        Me.JS_RadioGroup1.Location = New System.Drawing.Point(20, 32)
        Me.JS_RadioGroup1.Name = "JS_RadioGroup1"
        Me.JS_RadioGroup1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.JS_RadioGroup1.Properties.Appearance.Options.UseBackColor = True
        Me.JS_RadioGroup1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("OO1", "Lệnh gia công (1)"), New DevExpress.XtraEditors.Controls.RadioGroupItem("OO2", "Lệnh gia công (2)"), New DevExpress.XtraEditors.Controls.RadioGroupItem("OO3", "Lịch chạy máy")})
        Me.JS_RadioGroup1.Properties.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.Column
        Me.JS_RadioGroup1.Size = New System.Drawing.Size(258, 54)
        Me.JS_RadioGroup1.TabIndex = 0
        Me.JS_RadioGroup1.Tag = "OO1"
        '
        'OM_prtVoucherOO
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(307, 150)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Name = "OM_prtVoucherOO"
        Me.Text = "In chứng từ"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.JS_RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents JS_RadioGroup1 As Libs.JS_RadioGroup
End Class
