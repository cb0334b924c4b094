<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MZ_frmRealCost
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
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MZ_frmRealCost))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.JS_GroupControl2 = New Welvotro.Libs.JS_GroupControl()
        Me.chkIsLot = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsJob = New Welvotro.Libs.JS_CheckBox()
        Me.nudCount = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.cmbAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grbiAllo = New Welvotro.Libs.JS_GroupControl()
        Me.JS_GroupControl5 = New Welvotro.Libs.JS_GroupControl()
        Me.optAllo7 = New Welvotro.Libs.JS_RadioGroup()
        Me.JS_GroupControl4 = New Welvotro.Libs.JS_GroupControl()
        Me.optAllo2 = New Welvotro.Libs.JS_RadioGroup()
        Me.JS_GroupControl3 = New Welvotro.Libs.JS_GroupControl()
        Me.optAllo1 = New Welvotro.Libs.JS_RadioGroup()
        Me.AP_iData1 = New Welvotro.AP.AP_ucData()
        Me.optMethod = New Welvotro.AP.AP_Option2()
        Me.AP_Branch1 = New Welvotro.AP.AP_ucBranch()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_ucPeriodDate()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl2.SuspendLayout()
        CType(Me.chkIsLot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsJob.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grbiAllo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbiAllo.SuspendLayout()
        CType(Me.JS_GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl5.SuspendLayout()
        CType(Me.optAllo7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl4.SuspendLayout()
        CType(Me.optAllo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl3.SuspendLayout()
        CType(Me.optAllo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.JS_PrintBar1)
        Me.JS_GroupControl1.Controls.Add(Me.AP_iData1)
        Me.JS_GroupControl1.Controls.Add(Me.JS_GroupControl2)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl3)
        Me.JS_GroupControl1.Controls.Add(Me.Label1)
        Me.JS_GroupControl1.Controls.Add(Me.grbiAllo)
        Me.JS_GroupControl1.Controls.Add(Me.optMethod)
        Me.JS_GroupControl1.Controls.Add(Me.AP_Branch1)
        Me.JS_GroupControl1.Controls.Add(Me.AP_PeriodDate1)
        ButtonImageOptions1.Image = My.Resources.Resources.trash_16x16
        Me.JS_GroupControl1.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Xóa giá thành, giá BQGQ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Để chạy lại)", -1, True, Nothing, True, False, True, "Reset", -1)})
        Me.JS_GroupControl1.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(54, 15)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Padding = New System.Windows.Forms.Padding(5)
        Me.JS_GroupControl1.Size = New System.Drawing.Size(500, 529)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "Tính giá thành thực tế"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseVisible = True
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(7, 480)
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
        Me.JS_PrintBar1.PrintImage = My.Resources.Resources.Ok
        Me.JS_PrintBar1.PrintText1 = "Thực hiện"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(486, 40)
        Me.JS_PrintBar1.TabIndex = 6
        '
        'JS_GroupControl2
        '
        Me.JS_GroupControl2.Controls.Add(Me.chkIsLot)
        Me.JS_GroupControl2.Controls.Add(Me.chkIsJob)
        Me.JS_GroupControl2.Controls.Add(Me.nudCount)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl2)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl1)
        Me.JS_GroupControl2.Controls.Add(Me.cmbAcctID)
        Me.JS_GroupControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl2.IsCanEdit = False
        Me.JS_GroupControl2.Location = New System.Drawing.Point(7, 362)
        Me.JS_GroupControl2.Name = "JS_GroupControl2"
        Me.JS_GroupControl2.Size = New System.Drawing.Size(486, 84)
        Me.JS_GroupControl2.TabIndex = 4
        Me.JS_GroupControl2.Value = CType(0, Byte)
        '
        'chkIsLot
        '
        Me.chkIsLot.EnterMoveNextControl = True
        Me.chkIsLot.IsCanEdit = False
        Me.chkIsLot.Location = New System.Drawing.Point(255, 54)
        Me.chkIsLot.Name = "chkIsLot"
        Me.chkIsLot.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsLot.Properties.Appearance.Options.UseFont = True
        Me.chkIsLot.Properties.AutoHeight = False
        Me.chkIsLot.Properties.AutoWidth = True
        Me.chkIsLot.Properties.Caption = "Tính giá vốn hàng tồn kho theo Lô"
        Me.chkIsLot.Size = New System.Drawing.Size(215, 20)
        Me.chkIsLot.TabIndex = 5
        Me.chkIsLot.Value = 0
        '
        'chkIsJob
        '
        Me.chkIsJob.EnterMoveNextControl = True
        Me.chkIsJob.IsCanEdit = False
        Me.chkIsJob.Location = New System.Drawing.Point(15, 54)
        Me.chkIsJob.Name = "chkIsJob"
        Me.chkIsJob.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsJob.Properties.Appearance.Options.UseFont = True
        Me.chkIsJob.Properties.AutoHeight = False
        Me.chkIsJob.Properties.AutoWidth = True
        Me.chkIsJob.Properties.Caption = "Tập hợp và phân bổ chi phí theo TTCP"
        Me.chkIsJob.Size = New System.Drawing.Size(237, 20)
        Me.chkIsJob.TabIndex = 4
        Me.chkIsJob.Value = 0
        '
        'nudCount
        '
        Me.nudCount.EditValue = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudCount.EnterMoveNextControl = True
        Me.nudCount.FormatString = "N0"
        Me.nudCount.IsCanEdit = False
        Me.nudCount.Location = New System.Drawing.Point(373, 27)
        Me.nudCount.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudCount.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudCount.Name = "nudCount"
        Me.nudCount.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.nudCount.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCount.Properties.Appearance.Options.UseFont = True
        Me.nudCount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudCount.Properties.DisplayFormat.FormatString = "N0"
        Me.nudCount.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudCount.Properties.EditFormat.FormatString = "N0"
        Me.nudCount.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudCount.Properties.ShowCloseButton = True
        Me.nudCount.Size = New System.Drawing.Size(97, 20)
        Me.nudCount.TabIndex = 3
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(272, 30)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(94, 14)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Số lần thực hiện:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 30)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(145, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Tài khoản chi phí dở dang:"
        '
        'cmbAcctID
        '
        Me.cmbAcctID.EditValue = ""
        Me.cmbAcctID.EnterMoveNextControl = True
        Me.cmbAcctID.IsCanEdit = False
        Me.cmbAcctID.IsMenuHide = False
        Me.cmbAcctID.Location = New System.Drawing.Point(166, 27)
        Me.cmbAcctID.Name = "cmbAcctID"
        Me.cmbAcctID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbAcctID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAcctID.Properties.Appearance.Options.UseFont = True
        Me.cmbAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbAcctID.Properties.DropDownRows = 10
        Me.cmbAcctID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbAcctID.Size = New System.Drawing.Size(100, 20)
        Me.cmbAcctID.TabIndex = 1
        Me.cmbAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl3
        '
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl3.Location = New System.Drawing.Point(7, 359)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(486, 3)
        Me.LabelControl3.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(7, 356)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(486, 3)
        Me.Label1.TabIndex = 8
        '
        'grbiAllo
        '
        Me.grbiAllo.Controls.Add(Me.JS_GroupControl5)
        Me.grbiAllo.Controls.Add(Me.JS_GroupControl4)
        Me.grbiAllo.Controls.Add(Me.JS_GroupControl3)
        Me.grbiAllo.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbiAllo.IsCanEdit = False
        Me.grbiAllo.Location = New System.Drawing.Point(7, 162)
        Me.grbiAllo.Name = "grbiAllo"
        Me.grbiAllo.Padding = New System.Windows.Forms.Padding(3)
        Me.grbiAllo.Size = New System.Drawing.Size(486, 194)
        Me.grbiAllo.TabIndex = 3
        Me.grbiAllo.Text = "Phân bổ chi phí:"
        Me.grbiAllo.Value = CType(0, Byte)
        '
        'JS_GroupControl5
        '
        Me.JS_GroupControl5.Controls.Add(Me.optAllo7)
        Me.JS_GroupControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_GroupControl5.IsCanEdit = False
        Me.JS_GroupControl5.Location = New System.Drawing.Point(319, 26)
        Me.JS_GroupControl5.Name = "JS_GroupControl5"
        Me.JS_GroupControl5.Size = New System.Drawing.Size(162, 163)
        Me.JS_GroupControl5.TabIndex = 4
        Me.JS_GroupControl5.Text = "627"
        Me.JS_GroupControl5.Value = CType(0, Byte)
        '
        'optAllo7
        '
        Me.optAllo7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optAllo7.EditValue = CType(1, Byte)
        Me.optAllo7.EnterMoveNextControl = True
        Me.optAllo7.IsCanEdit = False
        Me.optAllo7.Location = New System.Drawing.Point(2, 23)
        Me.optAllo7.Name = "optAllo7"
        Me.optAllo7.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optAllo7.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAllo7.Properties.Appearance.Options.UseBackColor = True
        Me.optAllo7.Properties.Appearance.Options.UseFont = True
        Me.optAllo7.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Byte), "Giá định mức (tổng)"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(2, Byte), "Giá định mức (627)"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(3, Byte), "Số lượng (ĐVT 1)"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(4, Byte), "Số lượng (ĐVT 2)"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(5, Byte), "Số lượng (ĐVT Z)"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(6, Byte), "Chi phí 621 trực tiếp")})
        Me.optAllo7.Size = New System.Drawing.Size(158, 138)
        Me.optAllo7.TabIndex = 1
        '
        'JS_GroupControl4
        '
        Me.JS_GroupControl4.Controls.Add(Me.optAllo2)
        Me.JS_GroupControl4.Dock = System.Windows.Forms.DockStyle.Left
        Me.JS_GroupControl4.IsCanEdit = False
        Me.JS_GroupControl4.Location = New System.Drawing.Point(162, 26)
        Me.JS_GroupControl4.Name = "JS_GroupControl4"
        Me.JS_GroupControl4.Size = New System.Drawing.Size(157, 163)
        Me.JS_GroupControl4.TabIndex = 3
        Me.JS_GroupControl4.Text = "622"
        Me.JS_GroupControl4.Value = CType(0, Byte)
        '
        'optAllo2
        '
        Me.optAllo2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optAllo2.EditValue = CType(1, Byte)
        Me.optAllo2.EnterMoveNextControl = True
        Me.optAllo2.IsCanEdit = False
        Me.optAllo2.Location = New System.Drawing.Point(2, 23)
        Me.optAllo2.Name = "optAllo2"
        Me.optAllo2.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optAllo2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAllo2.Properties.Appearance.Options.UseBackColor = True
        Me.optAllo2.Properties.Appearance.Options.UseFont = True
        Me.optAllo2.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Byte), "Giá định mức (tổng)"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(2, Byte), "Giá định mức (622)"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(3, Byte), "Số lượng (ĐVT 1)"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(4, Byte), "Số lượng (ĐVT 2)"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(5, Byte), "Số lượng (ĐVT Z)"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(6, Byte), "Chi phí 621 trực tiếp")})
        Me.optAllo2.Size = New System.Drawing.Size(153, 138)
        Me.optAllo2.TabIndex = 1
        '
        'JS_GroupControl3
        '
        Me.JS_GroupControl3.Controls.Add(Me.optAllo1)
        Me.JS_GroupControl3.Dock = System.Windows.Forms.DockStyle.Left
        Me.JS_GroupControl3.IsCanEdit = False
        Me.JS_GroupControl3.Location = New System.Drawing.Point(5, 26)
        Me.JS_GroupControl3.Name = "JS_GroupControl3"
        Me.JS_GroupControl3.Size = New System.Drawing.Size(157, 163)
        Me.JS_GroupControl3.TabIndex = 2
        Me.JS_GroupControl3.Text = "621"
        Me.JS_GroupControl3.Value = CType(0, Byte)
        '
        'optAllo1
        '
        Me.optAllo1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optAllo1.EditValue = CType(1, Byte)
        Me.optAllo1.EnterMoveNextControl = True
        Me.optAllo1.IsCanEdit = False
        Me.optAllo1.Location = New System.Drawing.Point(2, 23)
        Me.optAllo1.Name = "optAllo1"
        Me.optAllo1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optAllo1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAllo1.Properties.Appearance.Options.UseBackColor = True
        Me.optAllo1.Properties.Appearance.Options.UseFont = True
        Me.optAllo1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Byte), "Giá định mức (tổng)"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(2, Byte), "Giá định mức (621)"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(3, Byte), "Số lượng (ĐVT 1)"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(4, Byte), "Số lượng (ĐVT 2)"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(5, Byte), "Số lượng (ĐVT Z)"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(6, Byte), "Chi phí 621 trực tiếp")})
        Me.optAllo1.Size = New System.Drawing.Size(153, 138)
        Me.optAllo1.TabIndex = 0
        '
        'AP_iData1
        '
        Me.AP_iData1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_iData1.Appearance.Options.UseFont = True
        Me.AP_iData1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_iData1.Location = New System.Drawing.Point(7, 446)
        Me.AP_iData1.Name = "AP_iData1"
        Me.AP_iData1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_iData1.Size = New System.Drawing.Size(486, 34)
        Me.AP_iData1.TabIndex = 5
        Me.AP_iData1.TextOpt1 = "Quản trị"
        Me.AP_iData1.TextOpt2 = "Tài chính"
        Me.AP_iData1.TextTitle = "Lớp dữ liệu"
        Me.AP_iData1.Value = CType(1, Byte)
        '
        'optMethod
        '
        Me.optMethod.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMethod.Appearance.Options.UseFont = True
        Me.optMethod.Dock = System.Windows.Forms.DockStyle.Top
        Me.optMethod.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.Flow
        Me.optMethod.Location = New System.Drawing.Point(7, 108)
        Me.optMethod.Name = "optMethod"
        Me.optMethod.Size = New System.Drawing.Size(486, 54)
        Me.optMethod.TabIndex = 2
        Me.optMethod.Text1Opt1 = "Phân bổ"
        Me.optMethod.Text1Opt2 = "Trực tiếp"
        Me.optMethod.Text1Title = "Phương pháp tính"
        Me.optMethod.Value = CType(1, Byte)
        '
        'AP_Branch1
        '
        Me.AP_Branch1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Branch1.Appearance.Options.UseFont = True
        Me.AP_Branch1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Branch1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Branch1.IsAllowListed = True
        Me.AP_Branch1.IsBranch = False
        Me.AP_Branch1.IsBranchEnable = True
        Me.AP_Branch1.Location = New System.Drawing.Point(7, 68)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_Branch1.Size = New System.Drawing.Size(486, 40)
        Me.AP_Branch1.TabIndex = 1
        Me.AP_Branch1.TextCheck = "Tính giá riêng cho từng Đơn vị"
        Me.AP_Branch1.TextEnable = True
        Me.AP_Branch1.TextTitle = "Đơn vị"
        '
        'AP_PeriodDate1
        '
        Me.AP_PeriodDate1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_PeriodDate1.Appearance.Options.UseFont = True
        Me.AP_PeriodDate1.Date1Enable = False
        Me.AP_PeriodDate1.Date2Enable = False
        Me.AP_PeriodDate1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_PeriodDate1.iPeriodic = CType(1, Byte)
        Me.AP_PeriodDate1.iRange = CType(0, Byte)
        Me.AP_PeriodDate1.Location = New System.Drawing.Point(7, 28)
        Me.AP_PeriodDate1.Name = "AP_PeriodDate1"
        Me.AP_PeriodDate1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_PeriodDate1.PeriodIDEnable = True
        Me.AP_PeriodDate1.PeriodTitle = "Thời gian"
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(486, 40)
        Me.AP_PeriodDate1.TabIndex = 0
        '
        'MZ_frmRealCost
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(605, 585)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "MZ_frmRealCost"
        Me.Text = "Tính giá thành thực tế"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl2.ResumeLayout(False)
        Me.JS_GroupControl2.PerformLayout()
        CType(Me.chkIsLot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsJob.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grbiAllo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbiAllo.ResumeLayout(False)
        CType(Me.JS_GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl5.ResumeLayout(False)
        CType(Me.optAllo7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl4.ResumeLayout(False)
        CType(Me.optAllo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl3.ResumeLayout(False)
        CType(Me.optAllo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents AP_Branch1 As Welvotro.AP.AP_ucBranch
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents AP_PeriodDate1 As Welvotro.AP.AP_ucPeriodDate
    Friend WithEvents optMethod As Welvotro.AP.AP_Option2
    Friend WithEvents JS_GroupControl2 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents nudCount As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsJob As Welvotro.Libs.JS_CheckBox
    Friend WithEvents AP_iData1 As Welvotro.AP.AP_ucData
    Friend WithEvents grbiAllo As Welvotro.Libs.JS_GroupControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optAllo1 As Welvotro.Libs.JS_RadioGroup
    Friend WithEvents JS_GroupControl5 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents optAllo7 As Welvotro.Libs.JS_RadioGroup
    Friend WithEvents JS_GroupControl4 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents optAllo2 As Welvotro.Libs.JS_RadioGroup
    Friend WithEvents JS_GroupControl3 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents chkIsLot As Welvotro.Libs.JS_CheckBox
End Class
