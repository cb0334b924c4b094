<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MM_frmMachineScheV
    Inherits Welvotro.Libs.JS_Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.nudEmptyCap = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.nudWorkDay = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.nudPlannedCap = New Welvotro.Libs.JS_CalcEdit()
        Me.lblEmptyCap = New Welvotro.Libs.JS_Label()
        Me.nudCapacity = New Welvotro.Libs.JS_CalcEdit()
        Me.lblCapacity = New Welvotro.Libs.JS_Label()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.nudPlanDayMax = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.btnData = New Welvotro.Libs.JS_Button()
        Me.cldDate2 = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.cldDate1 = New Welvotro.Libs.JS_DateEdit()
        Me.txtMacCateName = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.cmbMacCateID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.page1 = New DevExpress.XtraTab.XtraTabPage()
        Me.page2 = New DevExpress.XtraTab.XtraTabPage()
        Me.page3 = New DevExpress.XtraTab.XtraTabPage()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudEmptyCap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWorkDay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPlannedCap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCapacity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPlanDayMax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMacCateName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbMacCateID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.nudEmptyCap)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label7)
        Me.JS_PanelControl1.Controls.Add(Me.nudWorkDay)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label6)
        Me.JS_PanelControl1.Controls.Add(Me.nudPlannedCap)
        Me.JS_PanelControl1.Controls.Add(Me.lblEmptyCap)
        Me.JS_PanelControl1.Controls.Add(Me.nudCapacity)
        Me.JS_PanelControl1.Controls.Add(Me.lblCapacity)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.nudPlanDayMax)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.btnData)
        Me.JS_PanelControl1.Controls.Add(Me.cldDate2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.cldDate1)
        Me.JS_PanelControl1.Controls.Add(Me.txtMacCateName)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.cmbMacCateID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1078, 73)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'nudEmptyCap
        '
        Me.nudEmptyCap.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudEmptyCap.Enabled = False
        Me.nudEmptyCap.EnterMoveNextControl = True
        Me.nudEmptyCap.FormatString = "N2"
        Me.nudEmptyCap.IsCanEdit = False
        Me.nudEmptyCap.Location = New System.Drawing.Point(849, 38)
        Me.nudEmptyCap.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudEmptyCap.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudEmptyCap.Name = "nudEmptyCap"
        Me.nudEmptyCap.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudEmptyCap.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudEmptyCap.Properties.Appearance.Options.UseFont = True
        Me.nudEmptyCap.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudEmptyCap.Properties.DisplayFormat.FormatString = "N2"
        Me.nudEmptyCap.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudEmptyCap.Properties.EditFormat.FormatString = "N2"
        Me.nudEmptyCap.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudEmptyCap.Properties.ShowCloseButton = True
        Me.nudEmptyCap.Size = New System.Drawing.Size(120, 20)
        Me.nudEmptyCap.TabIndex = 17
        '
        'JS_Label7
        '
        Me.JS_Label7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label7.Appearance.Options.UseFont = True
        Me.JS_Label7.Location = New System.Drawing.Point(780, 41)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(59, 14)
        Me.JS_Label7.TabIndex = 16
        Me.JS_Label7.Text = "Còn trống:"
        Me.JS_Label7.Text1 = Nothing
        Me.JS_Label7.Text2 = Nothing
        '
        'nudWorkDay
        '
        Me.nudWorkDay.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudWorkDay.Enabled = False
        Me.nudWorkDay.EnterMoveNextControl = True
        Me.nudWorkDay.FormatString = "N0"
        Me.nudWorkDay.IsCanEdit = False
        Me.nudWorkDay.Location = New System.Drawing.Point(713, 17)
        Me.nudWorkDay.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWorkDay.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWorkDay.Name = "nudWorkDay"
        Me.nudWorkDay.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudWorkDay.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudWorkDay.Properties.Appearance.Options.UseFont = True
        Me.nudWorkDay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudWorkDay.Properties.DisplayFormat.FormatString = "N0"
        Me.nudWorkDay.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWorkDay.Properties.EditFormat.FormatString = "N0"
        Me.nudWorkDay.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWorkDay.Properties.ShowCloseButton = True
        Me.nudWorkDay.Size = New System.Drawing.Size(61, 20)
        Me.nudWorkDay.TabIndex = 11
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(579, 20)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(128, 14)
        Me.JS_Label6.TabIndex = 10
        Me.JS_Label6.Text = "Ngày làm việc trong kỳ:"
        Me.JS_Label6.Text1 = Nothing
        Me.JS_Label6.Text2 = Nothing
        '
        'nudPlannedCap
        '
        Me.nudPlannedCap.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPlannedCap.Enabled = False
        Me.nudPlannedCap.EnterMoveNextControl = True
        Me.nudPlannedCap.FormatString = "N2"
        Me.nudPlannedCap.IsCanEdit = False
        Me.nudPlannedCap.Location = New System.Drawing.Point(849, 15)
        Me.nudPlannedCap.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPlannedCap.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPlannedCap.Name = "nudPlannedCap"
        Me.nudPlannedCap.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPlannedCap.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPlannedCap.Properties.Appearance.Options.UseFont = True
        Me.nudPlannedCap.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudPlannedCap.Properties.DisplayFormat.FormatString = "N2"
        Me.nudPlannedCap.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPlannedCap.Properties.EditFormat.FormatString = "N2"
        Me.nudPlannedCap.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPlannedCap.Properties.ShowCloseButton = True
        Me.nudPlannedCap.Size = New System.Drawing.Size(120, 20)
        Me.nudPlannedCap.TabIndex = 15
        '
        'lblEmptyCap
        '
        Me.lblEmptyCap.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmptyCap.Appearance.Options.UseFont = True
        Me.lblEmptyCap.Location = New System.Drawing.Point(780, 18)
        Me.lblEmptyCap.Name = "lblEmptyCap"
        Me.lblEmptyCap.Size = New System.Drawing.Size(63, 14)
        Me.lblEmptyCap.TabIndex = 14
        Me.lblEmptyCap.Text = "Đã xếp lịch:"
        Me.lblEmptyCap.Text1 = Nothing
        Me.lblEmptyCap.Text2 = Nothing
        '
        'nudCapacity
        '
        Me.nudCapacity.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudCapacity.Enabled = False
        Me.nudCapacity.EnterMoveNextControl = True
        Me.nudCapacity.FormatString = "N2"
        Me.nudCapacity.IsCanEdit = False
        Me.nudCapacity.Location = New System.Drawing.Point(654, 38)
        Me.nudCapacity.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudCapacity.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudCapacity.Name = "nudCapacity"
        Me.nudCapacity.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudCapacity.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCapacity.Properties.Appearance.Options.UseFont = True
        Me.nudCapacity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudCapacity.Properties.DisplayFormat.FormatString = "N2"
        Me.nudCapacity.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudCapacity.Properties.EditFormat.FormatString = "N2"
        Me.nudCapacity.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudCapacity.Properties.ShowCloseButton = True
        Me.nudCapacity.Size = New System.Drawing.Size(120, 20)
        Me.nudCapacity.TabIndex = 13
        '
        'lblCapacity
        '
        Me.lblCapacity.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCapacity.Appearance.Options.UseFont = True
        Me.lblCapacity.Location = New System.Drawing.Point(579, 41)
        Me.lblCapacity.Name = "lblCapacity"
        Me.lblCapacity.Size = New System.Drawing.Size(69, 14)
        Me.lblCapacity.TabIndex = 12
        Me.lblCapacity.Text = "Năng lực/kỳ:"
        Me.lblCapacity.Text1 = Nothing
        Me.lblCapacity.Text2 = Nothing
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.Location = New System.Drawing.Point(15, 41)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(73, 14)
        Me.JS_Label5.TabIndex = 4
        Me.JS_Label5.Text = "Tên loại máy:"
        Me.JS_Label5.Text1 = Nothing
        Me.JS_Label5.Text2 = Nothing
        '
        'nudPlanDayMax
        '
        Me.nudPlanDayMax.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPlanDayMax.Enabled = False
        Me.nudPlanDayMax.EnterMoveNextControl = True
        Me.nudPlanDayMax.FormatString = "N2"
        Me.nudPlanDayMax.IsCanEdit = False
        Me.nudPlanDayMax.Location = New System.Drawing.Point(286, 15)
        Me.nudPlanDayMax.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPlanDayMax.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPlanDayMax.Name = "nudPlanDayMax"
        Me.nudPlanDayMax.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPlanDayMax.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPlanDayMax.Properties.Appearance.Options.UseFont = True
        Me.nudPlanDayMax.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudPlanDayMax.Properties.DisplayFormat.FormatString = "N2"
        Me.nudPlanDayMax.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPlanDayMax.Properties.EditFormat.FormatString = "N2"
        Me.nudPlanDayMax.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPlanDayMax.Properties.ShowCloseButton = True
        Me.nudPlanDayMax.Size = New System.Drawing.Size(120, 20)
        Me.nudPlanDayMax.TabIndex = 3
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(197, 18)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(83, 14)
        Me.JS_Label4.TabIndex = 2
        Me.JS_Label4.Text = "Năng lực/ngày:"
        Me.JS_Label4.Text1 = Nothing
        Me.JS_Label4.Text2 = Nothing
        '
        'btnData
        '
        Me.btnData.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnData.Appearance.Options.UseFont = True
        Me.btnData.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnData.ImageOptions.Image = My.Resources.Resources.apply_16x16
        Me.btnData.IsCanEdit = False
        Me.btnData.Location = New System.Drawing.Point(976, 25)
        Me.btnData.MenuStrip = Nothing
        Me.btnData.Name = "btnData"
        Me.btnData.Size = New System.Drawing.Size(93, 23)
        Me.btnData.TabIndex = 18
        Me.btnData.Text = "Đọc dữ liệu"
        Me.btnData.Text1 = Nothing
        Me.btnData.Text2 = Nothing
        '
        'cldDate2
        '
        Me.cldDate2.EditValue = Nothing
        Me.cldDate2.EnterMoveNextControl = True
        Me.cldDate2.IsCanEdit = False
        Me.cldDate2.Location = New System.Drawing.Point(474, 38)
        Me.cldDate2.Name = "cldDate2"
        Me.cldDate2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate2.Properties.Appearance.Options.UseFont = True
        Me.cldDate2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.cldDate2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.cldDate2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        Me.cldDate2.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate2.Size = New System.Drawing.Size(100, 20)
        Me.cldDate2.TabIndex = 9
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(412, 41)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(56, 14)
        Me.JS_Label3.TabIndex = 8
        Me.JS_Label3.Text = "Đến ngày:"
        Me.JS_Label3.Text1 = Nothing
        Me.JS_Label3.Text2 = Nothing
        '
        'cldDate1
        '
        Me.cldDate1.EditValue = Nothing
        Me.cldDate1.EnterMoveNextControl = True
        Me.cldDate1.IsCanEdit = False
        Me.cldDate1.Location = New System.Drawing.Point(474, 15)
        Me.cldDate1.Name = "cldDate1"
        Me.cldDate1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate1.Properties.Appearance.Options.UseFont = True
        Me.cldDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.cldDate1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.cldDate1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        Me.cldDate1.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate1.Size = New System.Drawing.Size(100, 20)
        Me.cldDate1.TabIndex = 7
        '
        'txtMacCateName
        '
        Me.txtMacCateName.EditValue = ""
        Me.txtMacCateName.Enabled = False
        Me.txtMacCateName.EnterMoveNextControl = True
        Me.txtMacCateName.IsASCII = False
        Me.txtMacCateName.IsCanEdit = False
        Me.txtMacCateName.Location = New System.Drawing.Point(94, 38)
        Me.txtMacCateName.Name = "txtMacCateName"
        Me.txtMacCateName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMacCateName.Properties.Appearance.Options.UseFont = True
        Me.txtMacCateName.Size = New System.Drawing.Size(312, 20)
        Me.txtMacCateName.TabIndex = 5
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(412, 18)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(50, 14)
        Me.JS_Label2.TabIndex = 6
        Me.JS_Label2.Text = "Từ ngày:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'cmbMacCateID
        '
        Me.cmbMacCateID.ComboID = ""
        Me.cmbMacCateID.DataSource = Nothing
        Me.cmbMacCateID.EditValue = ""
        Me.cmbMacCateID.EnterMoveNextControl = True
        Me.cmbMacCateID.IsCanEdit = False
        Me.cmbMacCateID.IsMenuHide = False
        Me.cmbMacCateID.Location = New System.Drawing.Point(94, 15)
        Me.cmbMacCateID.MenuID = ""
        Me.cmbMacCateID.Name = "cmbMacCateID"
        Me.cmbMacCateID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbMacCateID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbMacCateID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbMacCateID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMacCateID.Properties.Appearance.Options.UseFont = True
        Me.cmbMacCateID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.cmbMacCateID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbMacCateID.Properties.DropDownRows = 10
        Me.cmbMacCateID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbMacCateID.Size = New System.Drawing.Size(100, 20)
        Me.cmbMacCateID.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(15, 18)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Mã loại máy:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'XtraTabControl1
        '
        EditorButtonImageOptions1.Image = My.Resources.Resources.editingmergecellsacross_16x16
        Me.XtraTabControl1.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "Dời lịch", "MS", Nothing)})
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(3, 76)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.page1
        Me.XtraTabControl1.Size = New System.Drawing.Size(1078, 560)
        Me.XtraTabControl1.TabIndex = 1
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.page1, Me.page2, Me.page3})
        '
        'page1
        '
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(1072, 531)
        Me.page1.Text = "Tổng hợp"
        '
        'page2
        '
        Me.page2.Name = "page2"
        Me.page2.Size = New System.Drawing.Size(1072, 531)
        Me.page2.Text = "Chi tiết"
        Me.page2.Tooltip = "Chi tiết lịch chạy máy theo từng ngày"
        '
        'page3
        '
        Me.page3.Name = "page3"
        Me.page3.Size = New System.Drawing.Size(1072, 531)
        Me.page3.Text = "Chưa có lịch"
        Me.page3.Tooltip = "Sản phẩm chưa lập lịch chạy máy"
        '
        'MM_frmMachineScheV
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 639)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "MM_frmMachineScheV"
        Me.Text = "Lịch trình chạy máy"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.nudEmptyCap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWorkDay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPlannedCap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCapacity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPlanDayMax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMacCateName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbMacCateID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents cldDate2 As Libs.JS_DateEdit
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents cldDate1 As Libs.JS_DateEdit
    Friend WithEvents txtMacCateName As Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents cmbMacCateID As Libs.JS_Combo
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents btnData As Libs.JS_Button
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents page1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents page2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents JS_Label5 As Libs.JS_Label
    Friend WithEvents nudPlanDayMax As Libs.JS_CalcEdit
    Friend WithEvents JS_Label4 As Libs.JS_Label
    Friend WithEvents nudEmptyCap As Libs.JS_CalcEdit
    Friend WithEvents JS_Label7 As Libs.JS_Label
    Friend WithEvents nudWorkDay As Libs.JS_CalcEdit
    Friend WithEvents JS_Label6 As Libs.JS_Label
    Friend WithEvents nudPlannedCap As Libs.JS_CalcEdit
    Friend WithEvents lblEmptyCap As Libs.JS_Label
    Friend WithEvents nudCapacity As Libs.JS_CalcEdit
    Friend WithEvents lblCapacity As Libs.JS_Label
    Friend WithEvents page3 As DevExpress.XtraTab.XtraTabPage
End Class
