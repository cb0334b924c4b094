<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SS_prtWeighing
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SS_prtWeighing))
        Me.optPrint = New Welvotro.Libs.JS_RadioGroup()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        CType(Me.optPrint.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'optPrint
        '
        Me.optPrint.Dock = System.Windows.Forms.DockStyle.Top
        Me.optPrint.EditValue = ""
        Me.optPrint.EnterMoveNextControl = True
        Me.optPrint.IsCanEdit = False
        Me.optPrint.Location = New System.Drawing.Point(10, 10)
        Me.optPrint.Name = "optPrint"
        Me.optPrint.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optPrint.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPrint.Properties.Appearance.Options.UseBackColor = True
        Me.optPrint.Properties.Appearance.Options.UseFont = True
        Me.optPrint.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.optPrint.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.optPrint.Properties.Columns = 2
        Me.optPrint.Properties.ItemHorzAlignment = DevExpress.XtraEditors.RadioItemHorzAlignment.Center
        Me.optPrint.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("YPVW1", "Lệnh ra cổng"), New DevExpress.XtraEditors.Controls.RadioGroupItem("YPVW2", "Phiếu vận chuyển"), New DevExpress.XtraEditors.Controls.RadioGroupItem("YPVW3", "Báo cáo xuất hàng"), New DevExpress.XtraEditors.Controls.RadioGroupItem("YPVW4", "Phiếu cân xe vào"), New DevExpress.XtraEditors.Controls.RadioGroupItem("YPVW5", "Phiếu cân xe ra")})
        Me.optPrint.Properties.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.Columns
        Me.optPrint.Size = New System.Drawing.Size(347, 100)
        Me.optPrint.TabIndex = 0
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseVisible = True
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(10, 115)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.Padding = New System.Windows.Forms.Padding(2)
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintHint = "Xem trước khi in (Ctrl+I)"
        Me.JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PrintText1 = "Xem In"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(347, 40)
        Me.JS_PrintBar1.TabIndex = 1
        '
        'SS_prtWeighing
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(367, 165)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Controls.Add(Me.optPrint)
        Me.Name = "SS_prtWeighing"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.Text = "Tùy chọn in"
        CType(Me.optPrint.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optPrint As Libs.JS_RadioGroup
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
End Class
