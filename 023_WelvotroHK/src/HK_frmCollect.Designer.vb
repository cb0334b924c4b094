<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HK_frmCollect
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HK_frmCollect))
        Dim GroupBoxButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim GroupBoxButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.btnExcel = New Welvotro.Libs.JS_Button()
        Me.btnCalc = New Welvotro.Libs.JS_Button()
        Me.txtScoreRule = New Welvotro.Libs.JS_TextBox()
        Me.txtValueRule = New Welvotro.Libs.JS_TextBox()
        Me.txtUMName = New Welvotro.Libs.JS_TextBox()
        Me.cldValueDate = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtIndex4Name = New Welvotro.Libs.JS_TextBox()
        Me.cmbIndex4ID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtClassName = New Welvotro.Libs.JS_TextBox()
        Me.cldDate2 = New Welvotro.Libs.JS_DateEdit()
        Me.cldDate1 = New Welvotro.Libs.JS_DateEdit()
        Me.cmbPeriodID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.cmbClassID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.cmbPeriodic = New Welvotro.Libs.JS_Combo()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtScoreRule.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtValueRule.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldValueDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldValueDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIndex4Name.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbIndex4ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtClassName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPeriodID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbClassID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPeriodic.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.btnExcel)
        Me.JS_PanelControl1.Controls.Add(Me.btnCalc)
        Me.JS_PanelControl1.Controls.Add(Me.txtScoreRule)
        Me.JS_PanelControl1.Controls.Add(Me.txtValueRule)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMName)
        Me.JS_PanelControl1.Controls.Add(Me.cldValueDate)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.txtIndex4Name)
        Me.JS_PanelControl1.Controls.Add(Me.cmbIndex4ID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.txtClassName)
        Me.JS_PanelControl1.Controls.Add(Me.cldDate2)
        Me.JS_PanelControl1.Controls.Add(Me.cldDate1)
        Me.JS_PanelControl1.Controls.Add(Me.cmbPeriodID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.cmbClassID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.cmbPeriodic)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl9)
        Me.JS_PanelControl1.Controls.Add(Me.cmbBranchID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 24)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(790, 90)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'btnExcel
        '
        Me.btnExcel.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcel.Appearance.Options.UseFont = True
        Me.btnExcel.Appearance.Options.UseTextOptions = True
        Me.btnExcel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnExcel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnExcel.ImageOptions.Image = My.Resources.Resources.Excel
        Me.btnExcel.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnExcel.IsCanEdit = False
        Me.btnExcel.Location = New System.Drawing.Point(566, 35)
        Me.btnExcel.MenuStrip = Nothing
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(90, 20)
        Me.btnExcel.TabIndex = 20
        Me.btnExcel.TabStop = False
        Me.btnExcel.Text = "Từ Excel"
        '
        'btnCalc
        '
        Me.btnCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Appearance.Options.UseFont = True
        Me.btnCalc.Appearance.Options.UseTextOptions = True
        Me.btnCalc.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnCalc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalc.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnCalc.IsCanEdit = False
        Me.btnCalc.Location = New System.Drawing.Point(566, 58)
        Me.btnCalc.MenuStrip = Nothing
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(90, 20)
        Me.btnCalc.TabIndex = 19
        Me.btnCalc.TabStop = False
        Me.btnCalc.Text = "Lấy giá trị"
        '
        'txtScoreRule
        '
        Me.txtScoreRule.EditValue = ""
        Me.txtScoreRule.Enabled = False
        Me.txtScoreRule.EnterMoveNextControl = True
        Me.txtScoreRule.IsASCII = False
        Me.txtScoreRule.IsCanEdit = False
        Me.txtScoreRule.Location = New System.Drawing.Point(660, 35)
        Me.txtScoreRule.Name = "txtScoreRule"
        Me.txtScoreRule.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtScoreRule.Properties.Appearance.Options.UseFont = True
        Me.txtScoreRule.Size = New System.Drawing.Size(90, 20)
        Me.txtScoreRule.TabIndex = 18
        Me.txtScoreRule.ToolTip = "Cách tính chỉ số"
        '
        'txtValueRule
        '
        Me.txtValueRule.EditValue = ""
        Me.txtValueRule.Enabled = False
        Me.txtValueRule.EnterMoveNextControl = True
        Me.txtValueRule.IsASCII = False
        Me.txtValueRule.IsCanEdit = False
        Me.txtValueRule.Location = New System.Drawing.Point(660, 12)
        Me.txtValueRule.Name = "txtValueRule"
        Me.txtValueRule.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValueRule.Properties.Appearance.Options.UseFont = True
        Me.txtValueRule.Size = New System.Drawing.Size(90, 20)
        Me.txtValueRule.TabIndex = 17
        Me.txtValueRule.ToolTip = "Cách tính giá trị"
        '
        'txtUMName
        '
        Me.txtUMName.EditValue = ""
        Me.txtUMName.Enabled = False
        Me.txtUMName.EnterMoveNextControl = True
        Me.txtUMName.IsASCII = False
        Me.txtUMName.IsCanEdit = False
        Me.txtUMName.Location = New System.Drawing.Point(499, 58)
        Me.txtUMName.Name = "txtUMName"
        Me.txtUMName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUMName.Properties.Appearance.Options.UseFont = True
        Me.txtUMName.Size = New System.Drawing.Size(60, 20)
        Me.txtUMName.TabIndex = 16
        '
        'cldValueDate
        '
        Me.cldValueDate.EditValue = Nothing
        Me.cldValueDate.EnterMoveNextControl = True
        Me.cldValueDate.IsCanEdit = False
        Me.cldValueDate.Location = New System.Drawing.Point(359, 35)
        Me.cldValueDate.Name = "cldValueDate"
        Me.cldValueDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldValueDate.Properties.Appearance.Options.UseFont = True
        Me.cldValueDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldValueDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldValueDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldValueDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldValueDate.Size = New System.Drawing.Size(90, 20)
        Me.cldValueDate.TabIndex = 10
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(272, 38)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(80, 14)
        Me.JS_Label4.TabIndex = 9
        Me.JS_Label4.Text = "Ngày chốt KQ:"
        '
        'txtIndex4Name
        '
        Me.txtIndex4Name.EditValue = ""
        Me.txtIndex4Name.Enabled = False
        Me.txtIndex4Name.EnterMoveNextControl = True
        Me.txtIndex4Name.IsASCII = False
        Me.txtIndex4Name.IsCanEdit = False
        Me.txtIndex4Name.Location = New System.Drawing.Point(189, 58)
        Me.txtIndex4Name.Name = "txtIndex4Name"
        Me.txtIndex4Name.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIndex4Name.Properties.Appearance.Options.UseFont = True
        Me.txtIndex4Name.Size = New System.Drawing.Size(304, 20)
        Me.txtIndex4Name.TabIndex = 15
        '
        'cmbIndex4ID
        '
        Me.cmbIndex4ID.ComboID = CType(Nothing, String)
        Me.cmbIndex4ID.DataSource = Nothing
        Me.cmbIndex4ID.EditValue = ""
        Me.cmbIndex4ID.EnterMoveNextControl = True
        Me.cmbIndex4ID.IsCanEdit = False
        Me.cmbIndex4ID.IsMenuHide = False
        Me.cmbIndex4ID.Location = New System.Drawing.Point(112, 58)
        Me.cmbIndex4ID.MenuID = ""
        Me.cmbIndex4ID.Name = "cmbIndex4ID"
        Me.cmbIndex4ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbIndex4ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbIndex4ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbIndex4ID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbIndex4ID.Properties.MaxLength = 5
        Me.cmbIndex4ID.Properties.NullText = ""
        Me.cmbIndex4ID.Size = New System.Drawing.Size(70, 20)
        Me.cmbIndex4ID.TabIndex = 14
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(15, 61)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(89, 14)
        Me.JS_Label3.TabIndex = 13
        Me.JS_Label3.Text = "Chỉ tiêu (cấp 4):"
        '
        'txtClassName
        '
        Me.txtClassName.EditValue = ""
        Me.txtClassName.Enabled = False
        Me.txtClassName.EnterMoveNextControl = True
        Me.txtClassName.IsASCII = False
        Me.txtClassName.IsCanEdit = False
        Me.txtClassName.Location = New System.Drawing.Point(188, 35)
        Me.txtClassName.Name = "txtClassName"
        Me.txtClassName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClassName.Properties.Appearance.Options.UseFont = True
        Me.txtClassName.Size = New System.Drawing.Size(80, 20)
        Me.txtClassName.TabIndex = 8
        '
        'cldDate2
        '
        Me.cldDate2.EditValue = Nothing
        Me.cldDate2.Enabled = False
        Me.cldDate2.EnterMoveNextControl = True
        Me.cldDate2.IsCanEdit = False
        Me.cldDate2.Location = New System.Drawing.Point(455, 12)
        Me.cldDate2.Name = "cldDate2"
        Me.cldDate2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate2.Properties.Appearance.Options.UseFont = True
        Me.cldDate2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDate2.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate2.Size = New System.Drawing.Size(104, 20)
        Me.cldDate2.TabIndex = 5
        '
        'cldDate1
        '
        Me.cldDate1.EditValue = Nothing
        Me.cldDate1.Enabled = False
        Me.cldDate1.EnterMoveNextControl = True
        Me.cldDate1.IsCanEdit = False
        Me.cldDate1.Location = New System.Drawing.Point(359, 12)
        Me.cldDate1.Name = "cldDate1"
        Me.cldDate1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate1.Properties.Appearance.Options.UseFont = True
        Me.cldDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDate1.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate1.Size = New System.Drawing.Size(90, 20)
        Me.cldDate1.TabIndex = 4
        '
        'cmbPeriodID
        '
        Me.cmbPeriodID.ComboID = CType(Nothing, String)
        Me.cmbPeriodID.DataSource = Nothing
        Me.cmbPeriodID.EditValue = ""
        Me.cmbPeriodID.EnterMoveNextControl = True
        Me.cmbPeriodID.IsCanEdit = False
        Me.cmbPeriodID.IsMenuHide = False
        Me.cmbPeriodID.Location = New System.Drawing.Point(261, 12)
        Me.cmbPeriodID.MenuID = ""
        Me.cmbPeriodID.Name = "cmbPeriodID"
        Me.cmbPeriodID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPeriodID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPeriodID.Properties.MaxLength = 5
        Me.cmbPeriodID.Properties.NullText = ""
        Me.cmbPeriodID.Size = New System.Drawing.Size(91, 20)
        Me.cmbPeriodID.TabIndex = 3
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(188, 15)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(67, 14)
        Me.JS_Label1.TabIndex = 2
        Me.JS_Label1.Text = "Kỳ đánh giá:"
        '
        'cmbClassID
        '
        Me.cmbClassID.ComboID = CType(Nothing, String)
        Me.cmbClassID.DataSource = Nothing
        Me.cmbClassID.EditValue = ""
        Me.cmbClassID.EnterMoveNextControl = True
        Me.cmbClassID.IsCanEdit = False
        Me.cmbClassID.IsMenuHide = False
        Me.cmbClassID.Location = New System.Drawing.Point(112, 35)
        Me.cmbClassID.MenuID = ""
        Me.cmbClassID.Name = "cmbClassID"
        Me.cmbClassID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbClassID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbClassID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbClassID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbClassID.Properties.MaxLength = 5
        Me.cmbClassID.Properties.NullText = ""
        Me.cmbClassID.Size = New System.Drawing.Size(70, 20)
        Me.cmbClassID.TabIndex = 7
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(15, 38)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(82, 14)
        Me.JS_Label2.TabIndex = 6
        Me.JS_Label2.Text = "Lớp đối tượng:"
        '
        'cmbPeriodic
        '
        Me.cmbPeriodic.ComboID = CType(Nothing, String)
        Me.cmbPeriodic.DataSource = Nothing
        Me.cmbPeriodic.EditValue = ""
        Me.cmbPeriodic.EnterMoveNextControl = True
        Me.cmbPeriodic.IsCanEdit = False
        Me.cmbPeriodic.IsMenuHide = False
        Me.cmbPeriodic.Location = New System.Drawing.Point(112, 12)
        Me.cmbPeriodic.MenuID = ""
        Me.cmbPeriodic.Name = "cmbPeriodic"
        Me.cmbPeriodic.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodic.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodic.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPeriodic.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPeriodic.Properties.MaxLength = 5
        Me.cmbPeriodic.Properties.NullText = ""
        Me.cmbPeriodic.Size = New System.Drawing.Size(70, 20)
        Me.cmbPeriodic.TabIndex = 1
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(15, 15)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl9.TabIndex = 0
        Me.LabelControl9.Text = "Chu kỳ đánh giá:"
        '
        'cmbBranchID
        '
        Me.cmbBranchID.ComboID = CType(Nothing, String)
        Me.cmbBranchID.DataSource = Nothing
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.Enabled = False
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = False
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(499, 35)
        Me.cmbBranchID.MenuID = ""
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(60, 20)
        Me.cmbBranchID.TabIndex = 12
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(455, 38)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl4.TabIndex = 11
        Me.LabelControl4.Text = "Đơn vị:"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Đọc dữ liệu"
        Me.JS_ActionBar1.AddVisible = True
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 409)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(794, 38)
        Me.JS_ActionBar1.TabIndex = 2
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(114, 157)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(400, 162)
        Me.dgcList.TabIndex = 1
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        '
        'grbList
        '
        Me.grbList.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbList.AppearanceCaption.Options.UseFont = True
        Me.grbList.CaptionImageOptions.Image = My.Resources.Resources.right_16x16
        Me.grbList.Controls.Add(Me.dgcList)
        Me.grbList.Controls.Add(Me.JS_PanelControl1)
        GroupBoxButtonImageOptions1.Image = My.Resources.Resources.left_16x16
        GroupBoxButtonImageOptions2.Image = My.Resources.Resources.up2_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, GroupBoxButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, GroupBoxButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(3, 3)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(794, 406)
        Me.grbList.TabIndex = 3
        Me.grbList.Text = "KẾT QUẢ TỪNG CHỈ TIÊU"
        Me.grbList.Value = CType(0, Byte)
        '
        'HK_frmCollect
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "HK_frmCollect"
        Me.Text = "Kết quả từng chỉ tiêu "
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtScoreRule.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtValueRule.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldValueDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldValueDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIndex4Name.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbIndex4ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtClassName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPeriodID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbClassID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPeriodic.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents cmbClassID As Libs.JS_Combo
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents cmbPeriodic As Libs.JS_Combo
    Friend WithEvents LabelControl9 As Libs.JS_Label
    Friend WithEvents cmbBranchID As Libs.JS_Combo
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents cldDate2 As Libs.JS_DateEdit
    Friend WithEvents cldDate1 As Libs.JS_DateEdit
    Friend WithEvents cmbPeriodID As Libs.JS_Combo
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents txtClassName As Libs.JS_TextBox
    Friend WithEvents txtIndex4Name As Libs.JS_TextBox
    Friend WithEvents cmbIndex4ID As Libs.JS_Combo
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents cldValueDate As Libs.JS_DateEdit
    Friend WithEvents JS_Label4 As Libs.JS_Label
    Friend WithEvents txtScoreRule As Libs.JS_TextBox
    Friend WithEvents txtValueRule As Libs.JS_TextBox
    Friend WithEvents txtUMName As Libs.JS_TextBox
    Friend WithEvents btnCalc As Libs.JS_Button
    Friend WithEvents btnExcel As Libs.JS_Button
    Friend WithEvents grbList As Libs.JS_GroupControl
End Class
