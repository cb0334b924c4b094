<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HS_frmBonusYear_Calc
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HS_frmBonusYear_Calc))
        Me.pnlGroup = New Welvotro.Libs.JS_PanelControl()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.chkIsSalaryBSC = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsSalaryTN = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsSalaryA = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsSalaryS = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsUFee = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsInsur = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsAllowance = New Welvotro.Libs.JS_CheckBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.nudBonusRate = New Welvotro.Libs.JS_CalcEdit()
        Me.cmbYearID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.AP_Depart = New Welvotro.AP.AP_PrintListed()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_Branch1 = New Welvotro.AP.AP_Branch()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        CType(Me.pnlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGroup.SuspendLayout()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.chkIsSalaryBSC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsSalaryTN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsSalaryA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsSalaryS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsUFee.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsInsur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAllowance.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBonusRate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbYearID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlGroup
        '
        Me.pnlGroup.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlGroup.Controls.Add(Me.AP_Depart)
        Me.pnlGroup.Controls.Add(Me.JS_PrintBar1)
        Me.pnlGroup.Controls.Add(Me.AP_Branch1)
        Me.pnlGroup.Controls.Add(Me.JS_Label1)
        Me.pnlGroup.Controls.Add(Me.JS_GroupControl1)
        Me.pnlGroup.IsCanEdit = False
        Me.pnlGroup.Location = New System.Drawing.Point(48, 28)
        Me.pnlGroup.Name = "pnlGroup"
        Me.pnlGroup.Size = New System.Drawing.Size(411, 306)
        Me.pnlGroup.TabIndex = 0
        Me.pnlGroup.Value = CType(0, Byte)
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.chkIsSalaryBSC)
        Me.JS_GroupControl1.Controls.Add(Me.chkIsSalaryTN)
        Me.JS_GroupControl1.Controls.Add(Me.chkIsSalaryA)
        Me.JS_GroupControl1.Controls.Add(Me.chkIsSalaryS)
        Me.JS_GroupControl1.Controls.Add(Me.chkIsUFee)
        Me.JS_GroupControl1.Controls.Add(Me.chkIsInsur)
        Me.JS_GroupControl1.Controls.Add(Me.chkIsAllowance)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label2)
        Me.JS_GroupControl1.Controls.Add(Me.nudBonusRate)
        Me.JS_GroupControl1.Controls.Add(Me.cmbYearID)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl9)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(411, 129)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "Tùy chọn"
        Me.JS_GroupControl1.Text1 = Nothing
        Me.JS_GroupControl1.Text2 = Nothing
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'chkIsSalaryBSC
        '
        Me.chkIsSalaryBSC.EnterMoveNextControl = True
        Me.chkIsSalaryBSC.IsCanEdit = True
        Me.chkIsSalaryBSC.Location = New System.Drawing.Point(209, 102)
        Me.chkIsSalaryBSC.Name = "chkIsSalaryBSC"
        Me.chkIsSalaryBSC.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsSalaryBSC.Properties.Appearance.Options.UseFont = True
        Me.chkIsSalaryBSC.Properties.AutoHeight = False
        Me.chkIsSalaryBSC.Properties.AutoWidth = True
        Me.chkIsSalaryBSC.Properties.Caption = "Lương BSC"
        Me.chkIsSalaryBSC.Size = New System.Drawing.Size(82, 20)
        Me.chkIsSalaryBSC.TabIndex = 10
        Me.chkIsSalaryBSC.Text1 = Nothing
        Me.chkIsSalaryBSC.Text2 = Nothing
        Me.chkIsSalaryBSC.Value = 0
        '
        'chkIsSalaryTN
        '
        Me.chkIsSalaryTN.EnterMoveNextControl = True
        Me.chkIsSalaryTN.IsCanEdit = True
        Me.chkIsSalaryTN.Location = New System.Drawing.Point(9, 102)
        Me.chkIsSalaryTN.Name = "chkIsSalaryTN"
        Me.chkIsSalaryTN.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsSalaryTN.Properties.Appearance.Options.UseFont = True
        Me.chkIsSalaryTN.Properties.AutoHeight = False
        Me.chkIsSalaryTN.Properties.AutoWidth = True
        Me.chkIsSalaryTN.Properties.Caption = "Lương phụ trội (>100%)"
        Me.chkIsSalaryTN.Size = New System.Drawing.Size(160, 20)
        Me.chkIsSalaryTN.TabIndex = 9
        Me.chkIsSalaryTN.Text1 = Nothing
        Me.chkIsSalaryTN.Text2 = Nothing
        Me.chkIsSalaryTN.Value = 0
        '
        'chkIsSalaryA
        '
        Me.chkIsSalaryA.EditValue = True
        Me.chkIsSalaryA.EnterMoveNextControl = True
        Me.chkIsSalaryA.IsCanEdit = True
        Me.chkIsSalaryA.Location = New System.Drawing.Point(209, 76)
        Me.chkIsSalaryA.Name = "chkIsSalaryA"
        Me.chkIsSalaryA.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsSalaryA.Properties.Appearance.Options.UseFont = True
        Me.chkIsSalaryA.Properties.AutoHeight = False
        Me.chkIsSalaryA.Properties.AutoWidth = True
        Me.chkIsSalaryA.Properties.Caption = "Lương ngoài giờ (100%)"
        Me.chkIsSalaryA.Size = New System.Drawing.Size(157, 20)
        Me.chkIsSalaryA.TabIndex = 8
        Me.chkIsSalaryA.Text1 = Nothing
        Me.chkIsSalaryA.Text2 = Nothing
        Me.chkIsSalaryA.Value = 0
        '
        'chkIsSalaryS
        '
        Me.chkIsSalaryS.EditValue = True
        Me.chkIsSalaryS.Enabled = False
        Me.chkIsSalaryS.EnterMoveNextControl = True
        Me.chkIsSalaryS.IsCanEdit = False
        Me.chkIsSalaryS.Location = New System.Drawing.Point(9, 76)
        Me.chkIsSalaryS.Name = "chkIsSalaryS"
        Me.chkIsSalaryS.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsSalaryS.Properties.Appearance.Options.UseFont = True
        Me.chkIsSalaryS.Properties.AutoHeight = False
        Me.chkIsSalaryS.Properties.AutoWidth = True
        Me.chkIsSalaryS.Properties.Caption = "Lương trong giờ (100%)"
        Me.chkIsSalaryS.Size = New System.Drawing.Size(158, 20)
        Me.chkIsSalaryS.TabIndex = 7
        Me.chkIsSalaryS.Text1 = Nothing
        Me.chkIsSalaryS.Text2 = Nothing
        Me.chkIsSalaryS.Value = 0
        '
        'chkIsUFee
        '
        Me.chkIsUFee.EnterMoveNextControl = True
        Me.chkIsUFee.IsCanEdit = True
        Me.chkIsUFee.Location = New System.Drawing.Point(305, 50)
        Me.chkIsUFee.Name = "chkIsUFee"
        Me.chkIsUFee.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsUFee.Properties.Appearance.Options.UseFont = True
        Me.chkIsUFee.Properties.AutoHeight = False
        Me.chkIsUFee.Properties.AutoWidth = True
        Me.chkIsUFee.Properties.Caption = "Công đoàn (-)"
        Me.chkIsUFee.Size = New System.Drawing.Size(99, 20)
        Me.chkIsUFee.TabIndex = 6
        Me.chkIsUFee.Text1 = Nothing
        Me.chkIsUFee.Text2 = Nothing
        Me.chkIsUFee.Value = 0
        '
        'chkIsInsur
        '
        Me.chkIsInsur.EnterMoveNextControl = True
        Me.chkIsInsur.IsCanEdit = True
        Me.chkIsInsur.Location = New System.Drawing.Point(209, 50)
        Me.chkIsInsur.Name = "chkIsInsur"
        Me.chkIsInsur.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsInsur.Properties.Appearance.Options.UseFont = True
        Me.chkIsInsur.Properties.AutoHeight = False
        Me.chkIsInsur.Properties.AutoWidth = True
        Me.chkIsInsur.Properties.Caption = "Bảo hiểm (-)"
        Me.chkIsInsur.Size = New System.Drawing.Size(90, 20)
        Me.chkIsInsur.TabIndex = 5
        Me.chkIsInsur.Text1 = Nothing
        Me.chkIsInsur.Text2 = Nothing
        Me.chkIsInsur.Value = 0
        '
        'chkIsAllowance
        '
        Me.chkIsAllowance.EnterMoveNextControl = True
        Me.chkIsAllowance.IsCanEdit = True
        Me.chkIsAllowance.Location = New System.Drawing.Point(209, 26)
        Me.chkIsAllowance.Name = "chkIsAllowance"
        Me.chkIsAllowance.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAllowance.Properties.Appearance.Options.UseFont = True
        Me.chkIsAllowance.Properties.AutoHeight = False
        Me.chkIsAllowance.Properties.AutoWidth = True
        Me.chkIsAllowance.Properties.Caption = "Phụ cấp - Biệt lệ (+/-)"
        Me.chkIsAllowance.Size = New System.Drawing.Size(143, 20)
        Me.chkIsAllowance.TabIndex = 2
        Me.chkIsAllowance.Text1 = Nothing
        Me.chkIsAllowance.Text2 = Nothing
        Me.chkIsAllowance.Value = 0
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(12, 53)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(105, 14)
        Me.JS_Label2.TabIndex = 3
        Me.JS_Label2.Text = "Hệ số tính thưởng:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'nudBonusRate
        '
        Me.nudBonusRate.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudBonusRate.EnterMoveNextControl = True
        Me.nudBonusRate.FormatString = "N2"
        Me.nudBonusRate.IsCanEdit = True
        Me.nudBonusRate.Location = New System.Drawing.Point(120, 50)
        Me.nudBonusRate.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudBonusRate.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudBonusRate.Name = "nudBonusRate"
        Me.nudBonusRate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudBonusRate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudBonusRate.Properties.Appearance.Options.UseFont = True
        Me.nudBonusRate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudBonusRate.Properties.DisplayFormat.FormatString = "N2"
        Me.nudBonusRate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudBonusRate.Properties.EditFormat.FormatString = "N2"
        Me.nudBonusRate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudBonusRate.Properties.ShowCloseButton = True
        Me.nudBonusRate.Size = New System.Drawing.Size(80, 20)
        Me.nudBonusRate.TabIndex = 4
        Me.nudBonusRate.ToolTip = "% tạm ứng"
        '
        'cmbYearID
        '
        Me.cmbYearID.ComboID = Nothing
        Me.cmbYearID.DataSource = Nothing
        Me.cmbYearID.EditValue = ""
        Me.cmbYearID.EnterMoveNextControl = True
        Me.cmbYearID.IsCanEdit = True
        Me.cmbYearID.IsMenuHide = False
        Me.cmbYearID.Location = New System.Drawing.Point(120, 26)
        Me.cmbYearID.MenuID = ""
        Me.cmbYearID.Name = "cmbYearID"
        Me.cmbYearID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbYearID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbYearID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbYearID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbYearID.Properties.MaxLength = 5
        Me.cmbYearID.Properties.NullText = ""
        Me.cmbYearID.Size = New System.Drawing.Size(80, 20)
        Me.cmbYearID.TabIndex = 1
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(12, 29)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(98, 14)
        Me.LabelControl9.TabIndex = 0
        Me.LabelControl9.Text = "Năm tính thưởng:"
        Me.LabelControl9.Text1 = Nothing
        Me.LabelControl9.Text2 = Nothing
        '
        'AP_Depart
        '
        Me.AP_Depart.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Depart.Appearance.Options.UseFont = True
        Me.AP_Depart.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Depart.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Depart.IsAllowListed = True
        Me.AP_Depart.Location = New System.Drawing.Point(0, 211)
        Me.AP_Depart.Name = "AP_Depart"
        Me.AP_Depart.Size = New System.Drawing.Size(411, 56)
        Me.AP_Depart.TabIndex = 2
        Me.AP_Depart.Text1Name = "Chọn Bộ phận:"
        Me.AP_Depart.Text1Title = "Bộ phận"
        Me.AP_Depart.Text2Name = Nothing
        Me.AP_Depart.Text2Title = Nothing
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 268)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotText2 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = My.Resources.Resources.Notes2
        Me.JS_PrintBar1.PrintText1 = "Thực hiện"
        Me.JS_PrintBar1.PrintText2 = "Execute"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(411, 38)
        Me.JS_PrintBar1.TabIndex = 3
        '
        'AP_Branch1
        '
        Me.AP_Branch1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Branch1.Appearance.Options.UseFont = True
        Me.AP_Branch1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Branch1.IsBranch = True
        Me.AP_Branch1.IsBranchEnable = False
        Me.AP_Branch1.Location = New System.Drawing.Point(0, 131)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Size = New System.Drawing.Size(411, 80)
        Me.AP_Branch1.TabIndex = 1
        Me.AP_Branch1.TextCheck = "Xử lý công riêng từng đơn vị"
        Me.AP_Branch1.TextName = "Chọn đơn vị:"
        Me.AP_Branch1.TextTitle = "Đơn vị"
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.JS_Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_Label1.Location = New System.Drawing.Point(0, 129)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(411, 2)
        Me.JS_Label1.TabIndex = 5
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'HS_frmBonusYear_Calc
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(505, 363)
        Me.Controls.Add(Me.pnlGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "HS_frmBonusYear_Calc"
        Me.Text = "Tính thưởng cuối năm"
        Me.Text2 = "Calc bonus salary"
        CType(Me.pnlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGroup.ResumeLayout(False)
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.chkIsSalaryBSC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsSalaryTN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsSalaryA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsSalaryS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsUFee.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsInsur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAllowance.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBonusRate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbYearID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlGroup As Welvotro.Libs.JS_PanelControl
    Friend WithEvents AP_Branch1 As Welvotro.AP.AP_Branch
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents AP_Depart As Welvotro.AP.AP_PrintListed
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents chkIsSalaryA As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsSalaryS As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsUFee As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsInsur As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsAllowance As Welvotro.Libs.JS_CheckBox
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents nudBonusRate As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents cmbYearID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl9 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsSalaryBSC As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsSalaryTN As Welvotro.Libs.JS_CheckBox
End Class
