<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HS_frmAllowance_Family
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HS_frmAllowance_Family))
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.nudM2 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudM1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.cldDate2 = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.nudAmount = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.nudM2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudM1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAmount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 127)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotText2 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = My.Resources.Resources.Notes2
        Me.JS_PrintBar1.PrintText1 = "Tính"
        Me.JS_PrintBar1.PrintText2 = "Print"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(245, 38)
        Me.JS_PrintBar1.TabIndex = 1
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.nudM2)
        Me.JS_GroupControl1.Controls.Add(Me.nudM1)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label3)
        Me.JS_GroupControl1.Controls.Add(Me.cldDate2)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label2)
        Me.JS_GroupControl1.Controls.Add(Me.nudAmount)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label1)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(245, 115)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "Thông tin "
        Me.JS_GroupControl1.Text1 = Nothing
        Me.JS_GroupControl1.Text2 = Nothing
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'nudM2
        '
        Me.nudM2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudM2.EnterMoveNextControl = True
        Me.nudM2.FormatString = "N0"
        Me.nudM2.IsCanEdit = False
        Me.nudM2.Location = New System.Drawing.Point(173, 81)
        Me.nudM2.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudM2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudM2.Name = "nudM2"
        Me.nudM2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudM2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudM2.Properties.Appearance.Options.UseFont = True
        Me.nudM2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudM2.Properties.DisplayFormat.FormatString = "N0"
        Me.nudM2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudM2.Properties.EditFormat.FormatString = "N0"
        Me.nudM2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudM2.Properties.ShowCloseButton = True
        Me.nudM2.Size = New System.Drawing.Size(56, 20)
        Me.nudM2.TabIndex = 6
        '
        'nudM1
        '
        Me.nudM1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudM1.EnterMoveNextControl = True
        Me.nudM1.FormatString = "N0"
        Me.nudM1.IsCanEdit = False
        Me.nudM1.Location = New System.Drawing.Point(109, 81)
        Me.nudM1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudM1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudM1.Name = "nudM1"
        Me.nudM1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudM1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudM1.Properties.Appearance.Options.UseFont = True
        Me.nudM1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudM1.Properties.DisplayFormat.FormatString = "N0"
        Me.nudM1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudM1.Properties.EditFormat.FormatString = "N0"
        Me.nudM1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudM1.Properties.ShowCloseButton = True
        Me.nudM1.Size = New System.Drawing.Size(56, 20)
        Me.nudM1.TabIndex = 5
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(12, 84)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(90, 14)
        Me.JS_Label3.TabIndex = 4
        Me.JS_Label3.Text = "Độ tuổi (tháng):"
        Me.JS_Label3.Text1 = Nothing
        Me.JS_Label3.Text2 = Nothing
        '
        'cldDate2
        '
        Me.cldDate2.EditValue = Nothing
        Me.cldDate2.EnterMoveNextControl = True
        Me.cldDate2.IsCanEdit = False
        Me.cldDate2.Location = New System.Drawing.Point(109, 58)
        Me.cldDate2.Name = "cldDate2"
        Me.cldDate2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate2.Properties.Appearance.Options.UseFont = True
        Me.cldDate2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDate2.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate2.Size = New System.Drawing.Size(120, 20)
        Me.cldDate2.TabIndex = 3
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(12, 61)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(83, 14)
        Me.JS_Label2.TabIndex = 2
        Me.JS_Label2.Text = "Tính đến ngày:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'nudAmount
        '
        Me.nudAmount.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAmount.EnterMoveNextControl = True
        Me.nudAmount.FormatString = "N0"
        Me.nudAmount.IsCanEdit = False
        Me.nudAmount.Location = New System.Drawing.Point(109, 35)
        Me.nudAmount.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudAmount.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAmount.Name = "nudAmount"
        Me.nudAmount.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudAmount.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudAmount.Properties.Appearance.Options.UseFont = True
        Me.nudAmount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudAmount.Properties.DisplayFormat.FormatString = "N0"
        Me.nudAmount.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudAmount.Properties.EditFormat.FormatString = "N0"
        Me.nudAmount.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudAmount.Properties.ShowCloseButton = True
        Me.nudAmount.Size = New System.Drawing.Size(120, 20)
        Me.nudAmount.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(12, 38)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(91, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Số tiền phụ cấp:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'HS_frmAllowance_Family
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(251, 168)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.IsShowed = False
        Me.Name = "HS_frmAllowance_Family"
        Me.Text = "Lấy danh sách Thân nhân"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.nudM2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudM1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAmount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents cldDate2 As Libs.JS_DateEdit
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents nudAmount As Libs.JS_CalcEdit
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents nudM2 As Libs.JS_CalcEdit
    Friend WithEvents nudM1 As Libs.JS_CalcEdit
    Friend WithEvents JS_Label3 As Libs.JS_Label
End Class
