<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YP_frmMaster_Calc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(YP_frmMaster_Calc))
        Me.pnlGroup = New Libs.JS_PanelControl()
        Me.chkIsDel = New Libs.JS_CheckBox()
        Me.AP_PeriodDate1 = New AP.AP_ucPeriodDate()
        Me.JS_PrintBar1 = New Libs.JS_PrintBar()
        Me.JS_Label1 = New Libs.JS_Label()
        Me.nudiFunc = New Libs.JS_CalcEdit()
        Me.txtiFunc = New Libs.JS_TextBox()
        CType(Me.pnlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGroup.SuspendLayout()
        CType(Me.chkIsDel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiFunc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiFunc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlGroup
        '
        Me.pnlGroup.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlGroup.Controls.Add(Me.txtiFunc)
        Me.pnlGroup.Controls.Add(Me.nudiFunc)
        Me.pnlGroup.Controls.Add(Me.JS_Label1)
        Me.pnlGroup.Controls.Add(Me.chkIsDel)
        Me.pnlGroup.Controls.Add(Me.AP_PeriodDate1)
        Me.pnlGroup.Controls.Add(Me.JS_PrintBar1)
        Me.pnlGroup.IsCanEdit = False
        Me.pnlGroup.Location = New System.Drawing.Point(41, 32)
        Me.pnlGroup.Name = "pnlGroup"
        Me.pnlGroup.Size = New System.Drawing.Size(411, 115)
        Me.pnlGroup.TabIndex = 0
        Me.pnlGroup.Value = CType(0, Byte)
        '
        'chkIsDel
        '
        Me.chkIsDel.EnterMoveNextControl = True
        Me.chkIsDel.IsCanEdit = False
        Me.chkIsDel.Location = New System.Drawing.Point(367, 10)
        Me.chkIsDel.Name = "chkIsDel"
        Me.chkIsDel.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsDel.Properties.Appearance.Options.UseFont = True
        Me.chkIsDel.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.chkIsDel.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.chkIsDel.Properties.AutoHeight = False
        Me.chkIsDel.Properties.AutoWidth = True
        Me.chkIsDel.Properties.Caption = ""
        Me.chkIsDel.Size = New System.Drawing.Size(20, 20)
        Me.chkIsDel.TabIndex = 2
        Me.chkIsDel.Value = 0
        '
        'AP_PeriodDate1
        '
        Me.AP_PeriodDate1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_PeriodDate1.Appearance.Options.UseFont = True
        Me.AP_PeriodDate1.Date1Enable = True
        Me.AP_PeriodDate1.Date2Enable = True
        Me.AP_PeriodDate1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_PeriodDate1.iPeriodic = CType(1, Byte)
        Me.AP_PeriodDate1.iRange = CType(2, Byte)
        Me.AP_PeriodDate1.Location = New System.Drawing.Point(0, 0)
        Me.AP_PeriodDate1.Name = "AP_PeriodDate1"
        Me.AP_PeriodDate1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_PeriodDate1.PeriodIDEnable = True
        Me.AP_PeriodDate1.PeriodTitle = "Thời gian:"
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(411, 40)
        Me.AP_PeriodDate1.TabIndex = 0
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 75)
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
        Me.JS_PrintBar1.PrintImage = CType(My.Resources.Resources.Notes2, System.Drawing.Image)
        Me.JS_PrintBar1.PrintText1 = "Thực hiện"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(411, 40)
        Me.JS_PrintBar1.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(3, 46)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(96, 14)
        Me.JS_Label1.TabIndex = 3
        Me.JS_Label1.Text = "Chia lương nhóm:"
        '
        'nudiFunc
        '
        Me.nudiFunc.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiFunc.EnterMoveNextControl = True
        Me.nudiFunc.FormatString = "N0"
        Me.nudiFunc.IsCanEdit = False
        Me.nudiFunc.Location = New System.Drawing.Point(105, 43)
        Me.nudiFunc.MaxValue = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudiFunc.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiFunc.Name = "nudiFunc"
        CType(Me.nudiFunc.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiFunc.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiFunc.Properties.Appearance.Options.UseFont = True
        Me.nudiFunc.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.nudiFunc.Properties.AppearanceFocused.Options.UseBackColor = True
        CType(Me.nudiFunc.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiFunc.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiFunc.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiFunc.Properties.EditFormat.FormatString = "N0"
        Me.nudiFunc.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiFunc.Properties.ShowCloseButton = True
        Me.nudiFunc.Size = New System.Drawing.Size(35, 20)
        Me.nudiFunc.TabIndex = 4
        Me.nudiFunc.ToolTip = "0 Không có lương nhóm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 Chia lương theo Tháng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2 Chia lương theo Tháng + ca" &
    "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3 Chia lương theo Ngày" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4 Chia lương theo Ngày + ca"
        '
        'txtiFunc
        '
        Me.txtiFunc.Enabled = False
        Me.txtiFunc.EnterMoveNextControl = True
        Me.txtiFunc.IsASCII = False
        Me.txtiFunc.IsCanEdit = False
        Me.txtiFunc.Location = New System.Drawing.Point(144, 43)
        Me.txtiFunc.Name = "txtiFunc"
        Me.txtiFunc.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtiFunc.Properties.Appearance.Options.UseFont = True
        Me.txtiFunc.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtiFunc.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtiFunc.Size = New System.Drawing.Size(266, 20)
        Me.txtiFunc.TabIndex = 5
        '
        'YP_frmMaster_Calc
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(489, 191)
        Me.Controls.Add(Me.pnlGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "YP_frmMaster_Calc"
        Me.Text = "Tính lương"
        CType(Me.pnlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGroup.ResumeLayout(False)
        Me.pnlGroup.PerformLayout()
        CType(Me.chkIsDel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiFunc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiFunc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlGroup As Libs.JS_PanelControl
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents AP_PeriodDate1 As AP.AP_ucPeriodDate
    Friend WithEvents chkIsDel As Libs.JS_CheckBox
    Friend WithEvents nudiFunc As Libs.JS_CalcEdit
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents txtiFunc As Libs.JS_TextBox
End Class
