<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_frmMachineScheV1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_frmMachineScheV1))
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtCode2 = New Welvotro.Libs.JS_TextBox()
        Me.txtCode1 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.optMove = New Welvotro.Libs.JS_RadioGroup()
        Me.nudMoveDay = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.cldMoveDate = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtCode2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCode1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optMove.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMoveDay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldMoveDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldMoveDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 143)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotText2 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = My.Resources.Resources.apply_16x16
        Me.JS_PrintBar1.PrintText1 = "Thực hiện"
        Me.JS_PrintBar1.PrintText2 = "Run"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(367, 38)
        Me.JS_PrintBar1.TabIndex = 1
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.txtCode2)
        Me.JS_PanelControl1.Controls.Add(Me.txtCode1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.optMove)
        Me.JS_PanelControl1.Controls.Add(Me.nudMoveDay)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.cldMoveDate)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(367, 140)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.ImageOptions.Image = My.Resources.Resources.next_16x16
        Me.JS_Label5.Location = New System.Drawing.Point(222, 100)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(16, 16)
        Me.JS_Label5.TabIndex = 9
        Me.JS_Label5.Text1 = Nothing
        Me.JS_Label5.Text2 = Nothing
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(15, 100)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(72, 14)
        Me.JS_Label4.TabIndex = 8
        Me.JS_Label4.Text = "Mã xác nhận:"
        Me.JS_Label4.Text1 = Nothing
        Me.JS_Label4.Text2 = Nothing
        '
        'txtCode2
        '
        Me.txtCode2.EditValue = ""
        Me.txtCode2.EnterMoveNextControl = True
        Me.txtCode2.IsASCII = False
        Me.txtCode2.IsCanEdit = False
        Me.txtCode2.Location = New System.Drawing.Point(251, 89)
        Me.txtCode2.Name = "txtCode2"
        Me.txtCode2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode2.Properties.Appearance.ForeColor = System.Drawing.Color.Red
        Me.txtCode2.Properties.Appearance.Options.UseFont = True
        Me.txtCode2.Properties.Appearance.Options.UseForeColor = True
        Me.txtCode2.Properties.Appearance.Options.UseTextOptions = True
        Me.txtCode2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtCode2.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtCode2.Size = New System.Drawing.Size(100, 36)
        Me.txtCode2.TabIndex = 7
        '
        'txtCode1
        '
        Me.txtCode1.EditValue = ""
        Me.txtCode1.Enabled = False
        Me.txtCode1.EnterMoveNextControl = True
        Me.txtCode1.IsASCII = False
        Me.txtCode1.IsCanEdit = False
        Me.txtCode1.Location = New System.Drawing.Point(110, 89)
        Me.txtCode1.Name = "txtCode1"
        Me.txtCode1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode1.Properties.Appearance.ForeColor = System.Drawing.Color.Red
        Me.txtCode1.Properties.Appearance.Options.UseFont = True
        Me.txtCode1.Properties.Appearance.Options.UseForeColor = True
        Me.txtCode1.Properties.Appearance.Options.UseTextOptions = True
        Me.txtCode1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtCode1.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtCode1.Size = New System.Drawing.Size(100, 36)
        Me.txtCode1.TabIndex = 6
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(15, 55)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(71, 14)
        Me.JS_Label3.TabIndex = 4
        Me.JS_Label3.Text = "Cách dời lịch:"
        Me.JS_Label3.Text1 = Nothing
        Me.JS_Label3.Text2 = Nothing
        '
        'optMove
        '
        Me.optMove.EditValue = "MS1"
        Me.optMove.EnterMoveNextControl = True
        Me.optMove.IsCanEdit = False
        Me.optMove.Location = New System.Drawing.Point(110, 38)
        Me.optMove.Name = "optMove"
        Me.optMove.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMove.Properties.Appearance.Options.UseFont = True
        Me.optMove.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("MS1", "Dời tất cả lịch đã xếp n ngày"), New DevExpress.XtraEditors.Controls.RadioGroupItem("MS2", "Dời và tự lấp vào ngày trống")})
        Me.optMove.Size = New System.Drawing.Size(241, 48)
        Me.optMove.TabIndex = 5
        '
        'nudMoveDay
        '
        Me.nudMoveDay.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudMoveDay.EnterMoveNextControl = True
        Me.nudMoveDay.FormatString = "N0"
        Me.nudMoveDay.IsCanEdit = False
        Me.nudMoveDay.Location = New System.Drawing.Point(291, 15)
        Me.nudMoveDay.MaxValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudMoveDay.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudMoveDay.Name = "nudMoveDay"
        CType(Me.nudMoveDay.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudMoveDay.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMoveDay.Properties.Appearance.Options.UseFont = True
        CType(Me.nudMoveDay.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudMoveDay.Properties.DisplayFormat.FormatString = "N0"
        Me.nudMoveDay.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudMoveDay.Properties.EditFormat.FormatString = "N0"
        Me.nudMoveDay.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudMoveDay.Properties.ShowCloseButton = True
        Me.nudMoveDay.Size = New System.Drawing.Size(60, 20)
        Me.nudMoveDay.TabIndex = 3
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(216, 18)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(68, 14)
        Me.JS_Label1.TabIndex = 2
        Me.JS_Label1.Text = "Số ngày dời:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'cldMoveDate
        '
        Me.cldMoveDate.EditValue = Nothing
        Me.cldMoveDate.EnterMoveNextControl = True
        Me.cldMoveDate.IsCanEdit = False
        Me.cldMoveDate.Location = New System.Drawing.Point(110, 15)
        Me.cldMoveDate.Name = "cldMoveDate"
        Me.cldMoveDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldMoveDate.Properties.Appearance.Options.UseFont = True
        CType(Me.cldMoveDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        CType(Me.cldMoveDate.Properties.CalendarTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        CType(Me.cldMoveDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldMoveDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldMoveDate.Size = New System.Drawing.Size(100, 20)
        Me.cldMoveDate.TabIndex = 1
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(15, 18)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(89, 14)
        Me.JS_Label2.TabIndex = 0
        Me.JS_Label2.Text = "Dời lịch từ ngày:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'MM_frmMachineScheV1
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(373, 184)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Name = "MM_frmMachineScheV1"
        Me.Text = "Dời lịch chạy máy"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtCode2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCode1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optMove.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMoveDay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldMoveDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldMoveDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents nudMoveDay As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents cldMoveDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents optMove As Welvotro.Libs.JS_RadioGroup
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents txtCode2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtCode1 As Welvotro.Libs.JS_TextBox
End Class
