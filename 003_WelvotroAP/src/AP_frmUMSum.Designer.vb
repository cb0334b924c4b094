<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_frmUMSum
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_frmUMSum))
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.nudKG = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        CType(Me.nudKG.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 99)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = Global.Welvotro.AP.My.Resources.Resources.Apply_16x16
        Me.JS_PrintBar1.PrintText1 = "Lưu thay đổi"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(330, 38)
        Me.JS_PrintBar1.TabIndex = 2
        '
        'nudKG
        '
        Me.nudKG.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKG.EnterMoveNextControl = True
        Me.nudKG.FormatString = "N2"
        Me.nudKG.IsCanEdit = False
        Me.nudKG.Location = New System.Drawing.Point(186, 40)
        Me.nudKG.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKG.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKG.Name = "nudKG"
        Me.nudKG.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudKG.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudKG.Properties.Appearance.Options.UseFont = True
        Me.nudKG.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudKG.Properties.DisplayFormat.FormatString = "N2"
        Me.nudKG.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKG.Properties.EditFormat.FormatString = "N2"
        Me.nudKG.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKG.Properties.ShowCloseButton = True
        Me.nudKG.Size = New System.Drawing.Size(100, 20)
        Me.nudKG.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(39, 43)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(131, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Tổng trọng lượng (KG):"
        '
        'AP_frmUMSum
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(336, 140)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.nudKG)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.IsShowed = False
        Me.Name = "AP_frmUMSum"
        Me.Text = "Xem/Sửa tổng trọng lượng: KG"
        CType(Me.nudKG.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents nudKG As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
End Class
