<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_prtVoucherMR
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_prtVoucherMR))
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.optPrint = New Welvotro.Libs.JS_RadioGroup()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.optPrint.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.JS_GroupControl1.Controls.Add(Me.optPrint)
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
        'optPrint
        '
        Me.optPrint.EditValue = "MR1"
        Me.optPrint.EnterMoveNextControl = True
        Me.optPrint.IsCanEdit = False
        Me.optPrint.Location = New System.Drawing.Point(20, 28)
        Me.optPrint.Name = "optPrint"
        Me.optPrint.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optPrint.Properties.Appearance.Options.UseBackColor = True
        Me.optPrint.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("MR1", "Mẫu 1: Không in tồn kho"), New DevExpress.XtraEditors.Controls.RadioGroupItem("MR2", "Mẫu 2: In tồn kho hiện tại"), New DevExpress.XtraEditors.Controls.RadioGroupItem("MR3", "Mẫu 3: In tồn kho tạm tính")})
        Me.optPrint.Properties.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.Column
        Me.optPrint.Size = New System.Drawing.Size(258, 64)
        Me.optPrint.TabIndex = 0
        Me.optPrint.Tag = "MR1"
        '
        'MM_prtVoucherMR
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(307, 150)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Name = "MM_prtVoucherMR"
        Me.Text = "In chứng từ"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.optPrint.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents optPrint As Libs.JS_RadioGroup
End Class
