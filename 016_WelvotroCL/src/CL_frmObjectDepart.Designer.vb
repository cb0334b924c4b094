<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CL_frmObjectDepart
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmObjectDepart))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.cmbExpAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.cmbSalaryAcctID = New Welvotro.Libs.JS_Combo()
        Me.nudEmpAVG = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.nudEmpMin = New Welvotro.Libs.JS_CalcEdit()
        Me.cmbProjID = New Welvotro.Libs.JS_Combo()
        Me.cmbJobID = New Welvotro.Libs.JS_Combo()
        Me.cmbCostID = New Welvotro.Libs.JS_Combo()
        Me.nudEmpMax = New Welvotro.Libs.JS_CalcEdit()
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.LabelControl11 = New Welvotro.Libs.JS_Label()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.txtObjectName1 = New Welvotro.Libs.JS_TextBox()
        Me.txtObjectID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtBranchName = New Welvotro.Libs.JS_TextBox()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.cmbExpAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbSalaryAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEmpAVG.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEmpMin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbProjID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbJobID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCostID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEmpMax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBranchName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.JS_GroupControl1.CaptionImage = CType(resources.GetObject("JS_GroupControl1.CaptionImage"), System.Drawing.Image)
        Me.JS_GroupControl1.Controls.Add(Me.txtBranchName)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl4)
        Me.JS_GroupControl1.Controls.Add(Me.cmbExpAcctID)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl10)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl7)
        Me.JS_GroupControl1.Controls.Add(Me.cmbSalaryAcctID)
        Me.JS_GroupControl1.Controls.Add(Me.nudEmpAVG)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl5)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl8)
        Me.JS_GroupControl1.Controls.Add(Me.nudEmpMin)
        Me.JS_GroupControl1.Controls.Add(Me.cmbProjID)
        Me.JS_GroupControl1.Controls.Add(Me.cmbJobID)
        Me.JS_GroupControl1.Controls.Add(Me.cmbCostID)
        Me.JS_GroupControl1.Controls.Add(Me.nudEmpMax)
        Me.JS_GroupControl1.Controls.Add(Me.cmbBranchID)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl12)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl11)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl9)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl3)
        Me.JS_GroupControl1.Controls.Add(Me.txtObjectName1)
        Me.JS_GroupControl1.Controls.Add(Me.txtObjectID)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl1)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(446, 194)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "THÔNG TIN BỘ PHẬN"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText1 = "Thêm"
        Me.JS_ActionBar1.AddVisible = False
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText1 = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DataSource = Nothing
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText1 = "Xóa"
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText1 = "Sửa"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 204)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.Position = -1
        Me.JS_ActionBar1.PositionOld = 0
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText1 = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText1 = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(446, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Location = New System.Drawing.Point(239, 95)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(93, 14)
        Me.LabelControl4.TabIndex = 14
        Me.LabelControl4.Text = "TK chi phí lương:"
        '
        'cmbExpAcctID
        '
        Me.cmbExpAcctID.ComboID = Nothing
        Me.cmbExpAcctID.DataSource = Nothing
        Me.cmbExpAcctID.EditValue = ""
        Me.cmbExpAcctID.EnterMoveNextControl = True
        Me.cmbExpAcctID.IsCanEdit = True
        Me.cmbExpAcctID.IsMenuHide = False
        Me.cmbExpAcctID.Location = New System.Drawing.Point(335, 92)
        Me.cmbExpAcctID.MenuID = ""
        Me.cmbExpAcctID.Name = "cmbExpAcctID"
        Me.cmbExpAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbExpAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbExpAcctID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbExpAcctID.Properties.Appearance.Options.UseFont = True
        Me.cmbExpAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbExpAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbExpAcctID.Properties.MaxLength = 5
        Me.cmbExpAcctID.Properties.NullText = ""
        Me.cmbExpAcctID.Size = New System.Drawing.Size(90, 20)
        Me.cmbExpAcctID.TabIndex = 15
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Location = New System.Drawing.Point(239, 164)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(74, 14)
        Me.LabelControl10.TabIndex = 20
        Me.LabelControl10.Text = "Số NS tối ưu:"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Location = New System.Drawing.Point(20, 95)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(78, 14)
        Me.LabelControl7.TabIndex = 6
        Me.LabelControl7.Text = "TK quỹ lương:"
        '
        'cmbSalaryAcctID
        '
        Me.cmbSalaryAcctID.ComboID = Nothing
        Me.cmbSalaryAcctID.DataSource = Nothing
        Me.cmbSalaryAcctID.EditValue = ""
        Me.cmbSalaryAcctID.EnterMoveNextControl = True
        Me.cmbSalaryAcctID.IsCanEdit = True
        Me.cmbSalaryAcctID.IsMenuHide = False
        Me.cmbSalaryAcctID.Location = New System.Drawing.Point(108, 92)
        Me.cmbSalaryAcctID.MenuID = ""
        Me.cmbSalaryAcctID.Name = "cmbSalaryAcctID"
        Me.cmbSalaryAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSalaryAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSalaryAcctID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSalaryAcctID.Properties.Appearance.Options.UseFont = True
        Me.cmbSalaryAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbSalaryAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbSalaryAcctID.Properties.MaxLength = 5
        Me.cmbSalaryAcctID.Properties.NullText = ""
        Me.cmbSalaryAcctID.Size = New System.Drawing.Size(90, 20)
        Me.cmbSalaryAcctID.TabIndex = 7
        '
        'nudEmpAVG
        '
        Me.nudEmpAVG.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudEmpAVG.EnterMoveNextControl = True
        Me.nudEmpAVG.FormatString = "N0"
        Me.nudEmpAVG.IsCanEdit = True
        Me.nudEmpAVG.Location = New System.Drawing.Point(335, 161)
        Me.nudEmpAVG.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudEmpAVG.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudEmpAVG.Name = "nudEmpAVG"
        Me.nudEmpAVG.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudEmpAVG.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudEmpAVG.Properties.Appearance.Options.UseFont = True
        Me.nudEmpAVG.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudEmpAVG.Properties.DisplayFormat.FormatString = "N0"
        Me.nudEmpAVG.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudEmpAVG.Properties.EditFormat.FormatString = "N0"
        Me.nudEmpAVG.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudEmpAVG.Properties.Mask.EditMask = "n0"
        Me.nudEmpAVG.Properties.ShowCloseButton = True
        Me.nudEmpAVG.Size = New System.Drawing.Size(90, 20)
        Me.nudEmpAVG.TabIndex = 21
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Location = New System.Drawing.Point(239, 141)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl5.TabIndex = 18
        Me.LabelControl5.Text = "Số NS tối thiểu:"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Location = New System.Drawing.Point(239, 118)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(72, 14)
        Me.LabelControl8.TabIndex = 16
        Me.LabelControl8.Text = "Số NS tối đa:"
        '
        'nudEmpMin
        '
        Me.nudEmpMin.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudEmpMin.EnterMoveNextControl = True
        Me.nudEmpMin.FormatString = "N0"
        Me.nudEmpMin.IsCanEdit = True
        Me.nudEmpMin.Location = New System.Drawing.Point(335, 138)
        Me.nudEmpMin.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudEmpMin.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudEmpMin.Name = "nudEmpMin"
        Me.nudEmpMin.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudEmpMin.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudEmpMin.Properties.Appearance.Options.UseFont = True
        Me.nudEmpMin.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudEmpMin.Properties.DisplayFormat.FormatString = "N0"
        Me.nudEmpMin.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudEmpMin.Properties.EditFormat.FormatString = "N0"
        Me.nudEmpMin.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudEmpMin.Properties.Mask.EditMask = "n0"
        Me.nudEmpMin.Properties.ShowCloseButton = True
        Me.nudEmpMin.Size = New System.Drawing.Size(90, 20)
        Me.nudEmpMin.TabIndex = 19
        '
        'cmbProjID
        '
        Me.cmbProjID.ComboID = Nothing
        Me.cmbProjID.DataSource = Nothing
        Me.cmbProjID.EditValue = ""
        Me.cmbProjID.EnterMoveNextControl = True
        Me.cmbProjID.IsCanEdit = True
        Me.cmbProjID.IsMenuHide = False
        Me.cmbProjID.Location = New System.Drawing.Point(108, 161)
        Me.cmbProjID.MenuID = ""
        Me.cmbProjID.Name = "cmbProjID"
        Me.cmbProjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbProjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbProjID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbProjID.Properties.Appearance.Options.UseFont = True
        Me.cmbProjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbProjID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbProjID.Properties.MaxLength = 5
        Me.cmbProjID.Properties.NullText = ""
        Me.cmbProjID.Size = New System.Drawing.Size(90, 20)
        Me.cmbProjID.TabIndex = 13
        '
        'cmbJobID
        '
        Me.cmbJobID.ComboID = Nothing
        Me.cmbJobID.DataSource = Nothing
        Me.cmbJobID.EditValue = ""
        Me.cmbJobID.EnterMoveNextControl = True
        Me.cmbJobID.IsCanEdit = True
        Me.cmbJobID.IsMenuHide = False
        Me.cmbJobID.Location = New System.Drawing.Point(108, 138)
        Me.cmbJobID.MenuID = ""
        Me.cmbJobID.Name = "cmbJobID"
        Me.cmbJobID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbJobID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbJobID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbJobID.Properties.Appearance.Options.UseFont = True
        Me.cmbJobID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbJobID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbJobID.Properties.MaxLength = 5
        Me.cmbJobID.Properties.NullText = ""
        Me.cmbJobID.Size = New System.Drawing.Size(90, 20)
        Me.cmbJobID.TabIndex = 11
        '
        'cmbCostID
        '
        Me.cmbCostID.ComboID = Nothing
        Me.cmbCostID.DataSource = Nothing
        Me.cmbCostID.EditValue = ""
        Me.cmbCostID.EnterMoveNextControl = True
        Me.cmbCostID.IsCanEdit = True
        Me.cmbCostID.IsMenuHide = False
        Me.cmbCostID.Location = New System.Drawing.Point(108, 115)
        Me.cmbCostID.MenuID = ""
        Me.cmbCostID.Name = "cmbCostID"
        Me.cmbCostID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCostID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCostID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCostID.Properties.Appearance.Options.UseFont = True
        Me.cmbCostID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbCostID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbCostID.Properties.MaxLength = 5
        Me.cmbCostID.Properties.NullText = ""
        Me.cmbCostID.Size = New System.Drawing.Size(90, 20)
        Me.cmbCostID.TabIndex = 9
        '
        'nudEmpMax
        '
        Me.nudEmpMax.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudEmpMax.EnterMoveNextControl = True
        Me.nudEmpMax.FormatString = "N0"
        Me.nudEmpMax.IsCanEdit = True
        Me.nudEmpMax.Location = New System.Drawing.Point(335, 115)
        Me.nudEmpMax.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudEmpMax.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudEmpMax.Name = "nudEmpMax"
        Me.nudEmpMax.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudEmpMax.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudEmpMax.Properties.Appearance.Options.UseFont = True
        Me.nudEmpMax.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudEmpMax.Properties.DisplayFormat.FormatString = "N0"
        Me.nudEmpMax.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudEmpMax.Properties.EditFormat.FormatString = "N0"
        Me.nudEmpMax.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudEmpMax.Properties.Mask.EditMask = "n0"
        Me.nudEmpMax.Properties.ShowCloseButton = True
        Me.nudEmpMax.Size = New System.Drawing.Size(90, 20)
        Me.nudEmpMax.TabIndex = 17
        '
        'cmbBranchID
        '
        Me.cmbBranchID.ComboID = Nothing
        Me.cmbBranchID.DataSource = Nothing
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(94, 63)
        Me.cmbBranchID.MenuID = ""
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBranchID.Properties.Appearance.Options.UseFont = True
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(90, 20)
        Me.cmbBranchID.TabIndex = 4
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Location = New System.Drawing.Point(20, 164)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl12.TabIndex = 12
        Me.LabelControl12.Text = "Mã dự án:"
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Location = New System.Drawing.Point(20, 66)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl11.TabIndex = 3
        Me.LabelControl11.Text = "Mã đơn vị:"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Location = New System.Drawing.Point(20, 118)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(85, 14)
        Me.LabelControl9.TabIndex = 8
        Me.LabelControl9.Text = "Khoản mục phí:"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Location = New System.Drawing.Point(20, 141)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl3.TabIndex = 10
        Me.LabelControl3.Text = "Trung tâm CP:"
        '
        'txtObjectName1
        '
        Me.txtObjectName1.EditValue = ""
        Me.txtObjectName1.Enabled = False
        Me.txtObjectName1.EnterMoveNextControl = True
        Me.txtObjectName1.IsASCII = False
        Me.txtObjectName1.IsCanEdit = False
        Me.txtObjectName1.Location = New System.Drawing.Point(188, 40)
        Me.txtObjectName1.Name = "txtObjectName1"
        Me.txtObjectName1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObjectName1.Properties.Appearance.Options.UseFont = True
        Me.txtObjectName1.Properties.MaxLength = 200
        Me.txtObjectName1.Size = New System.Drawing.Size(237, 20)
        Me.txtObjectName1.TabIndex = 2
        '
        'txtObjectID
        '
        Me.txtObjectID.EditValue = ""
        Me.txtObjectID.Enabled = False
        Me.txtObjectID.EnterMoveNextControl = True
        Me.txtObjectID.IsASCII = True
        Me.txtObjectID.IsCanEdit = False
        Me.txtObjectID.Location = New System.Drawing.Point(94, 40)
        Me.txtObjectID.Name = "txtObjectID"
        Me.txtObjectID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObjectID.Properties.Appearance.Options.UseFont = True
        Me.txtObjectID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtObjectID.Properties.MaxLength = 10
        Me.txtObjectID.Size = New System.Drawing.Size(90, 20)
        Me.txtObjectID.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(20, 43)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(68, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Mã Bộ phận:"
        '
        'txtBranchName
        '
        Me.txtBranchName.EditValue = ""
        Me.txtBranchName.Enabled = False
        Me.txtBranchName.EnterMoveNextControl = True
        Me.txtBranchName.IsASCII = False
        Me.txtBranchName.IsCanEdit = False
        Me.txtBranchName.Location = New System.Drawing.Point(188, 63)
        Me.txtBranchName.Name = "txtBranchName"
        Me.txtBranchName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBranchName.Properties.Appearance.Options.UseFont = True
        Me.txtBranchName.Properties.MaxLength = 200
        Me.txtBranchName.Size = New System.Drawing.Size(237, 20)
        Me.txtBranchName.TabIndex = 5
        '
        'CL_frmObjectDepart
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(452, 245)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.IsShowed = False
        Me.Name = "CL_frmObjectDepart"
        Me.Text = "Thông tin bộ phận"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.cmbExpAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSalaryAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEmpAVG.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEmpMin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbProjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbJobID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCostID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEmpMax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBranchName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents txtBranchName As Libs.JS_TextBox
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents cmbExpAcctID As Libs.JS_Combo
    Friend WithEvents LabelControl10 As Libs.JS_Label
    Friend WithEvents LabelControl7 As Libs.JS_Label
    Friend WithEvents cmbSalaryAcctID As Libs.JS_Combo
    Friend WithEvents nudEmpAVG As Libs.JS_CalcEdit
    Friend WithEvents LabelControl5 As Libs.JS_Label
    Friend WithEvents LabelControl8 As Libs.JS_Label
    Friend WithEvents nudEmpMin As Libs.JS_CalcEdit
    Friend WithEvents cmbProjID As Libs.JS_Combo
    Friend WithEvents cmbJobID As Libs.JS_Combo
    Friend WithEvents cmbCostID As Libs.JS_Combo
    Friend WithEvents nudEmpMax As Libs.JS_CalcEdit
    Friend WithEvents cmbBranchID As Libs.JS_Combo
    Friend WithEvents LabelControl12 As Libs.JS_Label
    Friend WithEvents LabelControl11 As Libs.JS_Label
    Friend WithEvents LabelControl9 As Libs.JS_Label
    Friend WithEvents LabelControl3 As Libs.JS_Label
    Friend WithEvents txtObjectName1 As Libs.JS_TextBox
    Friend WithEvents txtObjectID As Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Libs.JS_Label
End Class
