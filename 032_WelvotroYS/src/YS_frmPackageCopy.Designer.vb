<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YS_frmPackageCopy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(YS_frmPackageCopy))
        Me.nudPackNo1 = New Libs.JS_CalcEdit()
        Me.LabelControl9 = New Libs.JS_Label()
        Me.nudPackNo2 = New Libs.JS_CalcEdit()
        Me.JS_PanelControl1 = New Libs.JS_PanelControl()
        Me.JS_Label2 = New Libs.JS_Label()
        Me.JS_Label1 = New Libs.JS_Label()
        Me.JS_PrintBar1 = New Libs.JS_PrintBar()
        CType(Me.nudPackNo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPackNo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'nudPackNo1
        '
        Me.nudPackNo1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPackNo1.EnterMoveNextControl = True
        Me.nudPackNo1.FormatString = "N0"
        Me.nudPackNo1.IsCanEdit = True
        Me.nudPackNo1.Location = New System.Drawing.Point(92, 41)
        Me.nudPackNo1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPackNo1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPackNo1.Name = "nudPackNo1"
        Me.nudPackNo1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPackNo1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.nudPackNo1.Properties.DisplayFormat.FormatString = "N0"
        Me.nudPackNo1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPackNo1.Properties.EditFormat.FormatString = "N0"
        Me.nudPackNo1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPackNo1.Properties.ShowCloseButton = True
        Me.nudPackNo1.Size = New System.Drawing.Size(93, 20)
        Me.nudPackNo1.TabIndex = 5
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(60, 21)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(106, 14)
        Me.LabelControl9.TabIndex = 4
        Me.LabelControl9.Text = "Mã số thùng sẽ tạo"
        '
        'nudPackNo2
        '
        Me.nudPackNo2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPackNo2.EnterMoveNextControl = True
        Me.nudPackNo2.FormatString = "N0"
        Me.nudPackNo2.IsCanEdit = True
        Me.nudPackNo2.Location = New System.Drawing.Point(92, 67)
        Me.nudPackNo2.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPackNo2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPackNo2.Name = "nudPackNo2"
        Me.nudPackNo2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPackNo2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.nudPackNo2.Properties.DisplayFormat.FormatString = "N0"
        Me.nudPackNo2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPackNo2.Properties.EditFormat.FormatString = "N0"
        Me.nudPackNo2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPackNo2.Properties.ShowCloseButton = True
        Me.nudPackNo2.Size = New System.Drawing.Size(93, 20)
        Me.nudPackNo2.TabIndex = 6
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.nudPackNo2)
        Me.JS_PanelControl1.Controls.Add(Me.nudPackNo1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl9)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(270, 117)
        Me.JS_PanelControl1.TabIndex = 7
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(60, 70)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(26, 14)
        Me.JS_Label2.TabIndex = 8
        Me.JS_Label2.Text = "Đến:"
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(60, 44)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(20, 14)
        Me.JS_Label1.TabIndex = 7
        Me.JS_Label1.Text = "Từ:"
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 126)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintHint = ""
        Me.JS_PrintBar1.PrintImage = My.Resources.Resources.Apply_16x16
        Me.JS_PrintBar1.PrintText1 = "Thực hiện"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(270, 38)
        Me.JS_PrintBar1.TabIndex = 8
        '
        'YS_frmPackageCopy
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(276, 167)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "YS_frmPackageCopy"
        Me.Text = "Sao chép mã đóng gói"
        CType(Me.nudPackNo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPackNo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents nudPackNo1 As Libs.JS_CalcEdit
    Friend WithEvents LabelControl9 As Libs.JS_Label
    Friend WithEvents nudPackNo2 As Libs.JS_CalcEdit
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
End Class
