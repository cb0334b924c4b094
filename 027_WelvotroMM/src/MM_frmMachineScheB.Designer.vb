<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_frmMachineScheB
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_frmMachineScheB))
        Me.tabPlan = New DevExpress.XtraTab.XtraTabControl()
        Me.page1 = New DevExpress.XtraTab.XtraTabPage()
        Me.page2 = New DevExpress.XtraTab.XtraTabPage()
        Me.page3 = New DevExpress.XtraTab.XtraTabPage()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.nudEmptyCap = New Welvotro.Libs.JS_CalcEdit()
        Me.lblEmptyCap = New Welvotro.Libs.JS_Label()
        Me.nudCapacity = New Welvotro.Libs.JS_CalcEdit()
        Me.lblCapacity = New Welvotro.Libs.JS_Label()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.nudWorkDay = New Welvotro.Libs.JS_CalcEdit()
        Me.cldPlanDate1 = New Welvotro.Libs.JS_DateEdit()
        Me.cldPlanDate2 = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtItemID = New Welvotro.Libs.JS_TextBox()
        Me.txtUMID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.nudMasterQty = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtItemName = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.cldDevDateSO = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        CType(Me.tabPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPlan.SuspendLayout()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudEmptyCap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCapacity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.nudWorkDay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldPlanDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldPlanDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldPlanDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldPlanDate2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMasterQty.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDevDateSO.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDevDateSO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabPlan
        '
        Me.tabPlan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabPlan.Location = New System.Drawing.Point(3, 89)
        Me.tabPlan.Name = "tabPlan"
        Me.tabPlan.SelectedTabPage = Me.page1
        Me.tabPlan.Size = New System.Drawing.Size(1278, 431)
        Me.tabPlan.TabIndex = 1
        Me.tabPlan.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.page1, Me.page2, Me.page3})
        '
        'page1
        '
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(1272, 402)
        Me.page1.Text = "Nhu cầu"
        '
        'page2
        '
        Me.page2.Name = "page2"
        Me.page2.Size = New System.Drawing.Size(1172, 412)
        Me.page2.Text = "Chọn máy"
        '
        'page3
        '
        Me.page3.Name = "page3"
        Me.page3.Size = New System.Drawing.Size(1172, 412)
        Me.page3.Text = "Xếp lịch"
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.nudEmptyCap)
        Me.JS_PanelControl1.Controls.Add(Me.lblEmptyCap)
        Me.JS_PanelControl1.Controls.Add(Me.nudCapacity)
        Me.JS_PanelControl1.Controls.Add(Me.lblCapacity)
        Me.JS_PanelControl1.Controls.Add(Me.JS_GroupControl1)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemID)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.nudMasterQty)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemName)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1278, 86)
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
        Me.nudEmptyCap.Location = New System.Drawing.Point(385, 56)
        Me.nudEmptyCap.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudEmptyCap.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudEmptyCap.Name = "nudEmptyCap"
        Me.nudEmptyCap.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.False
        Me.nudEmptyCap.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudEmptyCap.Properties.Appearance.Options.UseFont = True
        Me.nudEmptyCap.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudEmptyCap.Properties.DisplayFormat.FormatString = "N2"
        Me.nudEmptyCap.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudEmptyCap.Properties.EditFormat.FormatString = "N2"
        Me.nudEmptyCap.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudEmptyCap.Properties.ShowCloseButton = True
        Me.nudEmptyCap.Size = New System.Drawing.Size(120, 20)
        Me.nudEmptyCap.TabIndex = 9
        '
        'lblEmptyCap
        '
        Me.lblEmptyCap.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmptyCap.Appearance.Options.UseFont = True
        Me.lblEmptyCap.Location = New System.Drawing.Point(320, 59)
        Me.lblEmptyCap.Name = "lblEmptyCap"
        Me.lblEmptyCap.Size = New System.Drawing.Size(59, 14)
        Me.lblEmptyCap.TabIndex = 8
        Me.lblEmptyCap.Text = "Còn trống:"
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
        Me.nudCapacity.Location = New System.Drawing.Point(194, 56)
        Me.nudCapacity.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudCapacity.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudCapacity.Name = "nudCapacity"
        Me.nudCapacity.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.False
        Me.nudCapacity.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCapacity.Properties.Appearance.Options.UseFont = True
        Me.nudCapacity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudCapacity.Properties.DisplayFormat.FormatString = "N2"
        Me.nudCapacity.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudCapacity.Properties.EditFormat.FormatString = "N2"
        Me.nudCapacity.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudCapacity.Properties.ShowCloseButton = True
        Me.nudCapacity.Size = New System.Drawing.Size(120, 20)
        Me.nudCapacity.TabIndex = 7
        '
        'lblCapacity
        '
        Me.lblCapacity.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCapacity.Appearance.Options.UseFont = True
        Me.lblCapacity.Location = New System.Drawing.Point(15, 59)
        Me.lblCapacity.Name = "lblCapacity"
        Me.lblCapacity.Size = New System.Drawing.Size(173, 14)
        Me.lblCapacity.TabIndex = 6
        Me.lblCapacity.Text = "Tổng năng lực máy được chọn:"
        Me.lblCapacity.Text1 = Nothing
        Me.lblCapacity.Text2 = Nothing
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.cldDevDateSO)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label7)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label6)
        Me.JS_GroupControl1.Controls.Add(Me.nudWorkDay)
        Me.JS_GroupControl1.Controls.Add(Me.cldPlanDate1)
        Me.JS_GroupControl1.Controls.Add(Me.cldPlanDate2)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label5)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label4)
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(513, 10)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(611, 66)
        Me.JS_GroupControl1.TabIndex = 10
        Me.JS_GroupControl1.Text = "Thời gian SX mong muốn"
        Me.JS_GroupControl1.Text1 = Nothing
        Me.JS_GroupControl1.Text2 = Nothing
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(491, 35)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(48, 14)
        Me.JS_Label6.TabIndex = 6
        Me.JS_Label6.Text = "Số ngày:"
        Me.JS_Label6.Text1 = Nothing
        Me.JS_Label6.Text2 = Nothing
        '
        'nudWorkDay
        '
        Me.nudWorkDay.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudWorkDay.Enabled = False
        Me.nudWorkDay.EnterMoveNextControl = True
        Me.nudWorkDay.FormatString = "N0"
        Me.nudWorkDay.IsCanEdit = False
        Me.nudWorkDay.Location = New System.Drawing.Point(545, 32)
        Me.nudWorkDay.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWorkDay.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWorkDay.Name = "nudWorkDay"
        Me.nudWorkDay.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.False
        Me.nudWorkDay.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudWorkDay.Properties.Appearance.Options.UseFont = True
        Me.nudWorkDay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudWorkDay.Properties.DisplayFormat.FormatString = "N0"
        Me.nudWorkDay.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWorkDay.Properties.EditFormat.FormatString = "N0"
        Me.nudWorkDay.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWorkDay.Properties.ShowCloseButton = True
        Me.nudWorkDay.Size = New System.Drawing.Size(52, 20)
        Me.nudWorkDay.TabIndex = 7
        '
        'cldPlanDate1
        '
        Me.cldPlanDate1.EditValue = Nothing
        Me.cldPlanDate1.EnterMoveNextControl = True
        Me.cldPlanDate1.IsCanEdit = False
        Me.cldPlanDate1.Location = New System.Drawing.Point(66, 32)
        Me.cldPlanDate1.Name = "cldPlanDate1"
        Me.cldPlanDate1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldPlanDate1.Properties.Appearance.Options.UseFont = True
        Me.cldPlanDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldPlanDate1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldPlanDate1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldPlanDate1.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.True
        Me.cldPlanDate1.Size = New System.Drawing.Size(90, 20)
        Me.cldPlanDate1.TabIndex = 1
        '
        'cldPlanDate2
        '
        Me.cldPlanDate2.EditValue = Nothing
        Me.cldPlanDate2.EnterMoveNextControl = True
        Me.cldPlanDate2.IsCanEdit = False
        Me.cldPlanDate2.Location = New System.Drawing.Point(226, 32)
        Me.cldPlanDate2.Name = "cldPlanDate2"
        Me.cldPlanDate2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldPlanDate2.Properties.Appearance.Options.UseFont = True
        Me.cldPlanDate2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldPlanDate2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldPlanDate2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldPlanDate2.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.True
        Me.cldPlanDate2.Size = New System.Drawing.Size(90, 20)
        Me.cldPlanDate2.TabIndex = 3
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.Location = New System.Drawing.Point(162, 35)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(56, 14)
        Me.JS_Label5.TabIndex = 2
        Me.JS_Label5.Text = "Đến ngày:"
        Me.JS_Label5.Text1 = Nothing
        Me.JS_Label5.Text2 = Nothing
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(10, 35)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(50, 14)
        Me.JS_Label4.TabIndex = 0
        Me.JS_Label4.Text = "Từ ngày:"
        Me.JS_Label4.Text1 = Nothing
        Me.JS_Label4.Text2 = Nothing
        '
        'txtItemID
        '
        Me.txtItemID.EditValue = ""
        Me.txtItemID.Enabled = False
        Me.txtItemID.EnterMoveNextControl = True
        Me.txtItemID.IsASCII = False
        Me.txtItemID.IsCanEdit = False
        Me.txtItemID.Location = New System.Drawing.Point(79, 10)
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemID.Properties.Appearance.Options.UseFont = True
        Me.txtItemID.Size = New System.Drawing.Size(150, 20)
        Me.txtItemID.TabIndex = 1
        '
        'txtUMID
        '
        Me.txtUMID.EditValue = ""
        Me.txtUMID.Enabled = False
        Me.txtUMID.EnterMoveNextControl = True
        Me.txtUMID.IsASCII = False
        Me.txtUMID.IsCanEdit = False
        Me.txtUMID.Location = New System.Drawing.Point(264, 10)
        Me.txtUMID.Name = "txtUMID"
        Me.txtUMID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUMID.Properties.Appearance.Options.UseFont = True
        Me.txtUMID.Size = New System.Drawing.Size(50, 20)
        Me.txtUMID.TabIndex = 3
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(235, 13)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(23, 14)
        Me.JS_Label3.TabIndex = 2
        Me.JS_Label3.Text = "Đvt:"
        Me.JS_Label3.Text1 = Nothing
        Me.JS_Label3.Text2 = Nothing
        '
        'nudMasterQty
        '
        Me.nudMasterQty.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudMasterQty.Enabled = False
        Me.nudMasterQty.EnterMoveNextControl = True
        Me.nudMasterQty.FormatString = "N2"
        Me.nudMasterQty.IsCanEdit = False
        Me.nudMasterQty.Location = New System.Drawing.Point(385, 10)
        Me.nudMasterQty.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudMasterQty.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudMasterQty.Name = "nudMasterQty"
        Me.nudMasterQty.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.False
        Me.nudMasterQty.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMasterQty.Properties.Appearance.Options.UseFont = True
        Me.nudMasterQty.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudMasterQty.Properties.DisplayFormat.FormatString = "N2"
        Me.nudMasterQty.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudMasterQty.Properties.EditFormat.FormatString = "N2"
        Me.nudMasterQty.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudMasterQty.Properties.ShowCloseButton = True
        Me.nudMasterQty.Size = New System.Drawing.Size(120, 20)
        Me.nudMasterQty.TabIndex = 5
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(320, 13)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(53, 14)
        Me.JS_Label2.TabIndex = 4
        Me.JS_Label2.Text = "Số lượng:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'txtItemName
        '
        Me.txtItemName.EditValue = ""
        Me.txtItemName.Enabled = False
        Me.txtItemName.EnterMoveNextControl = True
        Me.txtItemName.IsASCII = False
        Me.txtItemName.IsCanEdit = False
        Me.txtItemName.Location = New System.Drawing.Point(79, 33)
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemName.Properties.Appearance.Options.UseFont = True
        Me.txtItemName.Size = New System.Drawing.Size(426, 20)
        Me.txtItemName.TabIndex = 6
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(15, 13)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(58, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Sản phẩm:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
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
        Me.JS_PrintBar1.GridImage = My.Resources.Resources.prev_16x16
        Me.JS_PrintBar1.GridText1 = "Quay lại"
        Me.JS_PrintBar1.GridText2 = "Grid"
        Me.JS_PrintBar1.GridVisible = True
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 520)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = My.Resources.Resources.next_16x16
        Me.JS_PrintBar1.PivotText1 = "Kế tiếp"
        Me.JS_PrintBar1.PivotText2 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = True
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = My.Resources.Resources.apply_16x16
        Me.JS_PrintBar1.PrintText1 = "Đọc dữ liệu"
        Me.JS_PrintBar1.PrintText2 = "Print"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(1278, 38)
        Me.JS_PrintBar1.TabIndex = 2
        '
        'cldDevDateSO
        '
        Me.cldDevDateSO.EditValue = Nothing
        Me.cldDevDateSO.Enabled = False
        Me.cldDevDateSO.EnterMoveNextControl = True
        Me.cldDevDateSO.IsCanEdit = False
        Me.cldDevDateSO.Location = New System.Drawing.Point(395, 32)
        Me.cldDevDateSO.Name = "cldDevDateSO"
        Me.cldDevDateSO.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDevDateSO.Properties.Appearance.Options.UseFont = True
        Me.cldDevDateSO.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDevDateSO.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDevDateSO.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDevDateSO.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.True
        Me.cldDevDateSO.Size = New System.Drawing.Size(90, 20)
        Me.cldDevDateSO.TabIndex = 5
        '
        'JS_Label7
        '
        Me.JS_Label7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label7.Appearance.Options.UseFont = True
        Me.JS_Label7.Location = New System.Drawing.Point(322, 35)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(67, 14)
        Me.JS_Label7.TabIndex = 4
        Me.JS_Label7.Text = "Hạn g.hàng:"
        Me.JS_Label7.Text1 = Nothing
        Me.JS_Label7.Text2 = Nothing
        '
        'MM_frmMachineScheB
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1284, 561)
        Me.Controls.Add(Me.tabPlan)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "MM_frmMachineScheB"
        Me.Text = "Lập lịch chạy máy"
        CType(Me.tabPlan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPlan.ResumeLayout(False)
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.nudEmptyCap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCapacity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.nudWorkDay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldPlanDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldPlanDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldPlanDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldPlanDate2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMasterQty.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDevDateSO.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDevDateSO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabPlan As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents page1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents page2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents txtItemName As Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents nudMasterQty As Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents txtUMID As Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents JS_Label5 As Libs.JS_Label
    Friend WithEvents JS_Label4 As Libs.JS_Label
    Friend WithEvents txtItemID As Libs.JS_TextBox
    Friend WithEvents cldPlanDate2 As Libs.JS_DateEdit
    Friend WithEvents cldPlanDate1 As Libs.JS_DateEdit
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents page3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents JS_Label6 As Libs.JS_Label
    Friend WithEvents nudWorkDay As Libs.JS_CalcEdit
    Friend WithEvents nudEmptyCap As Libs.JS_CalcEdit
    Friend WithEvents lblEmptyCap As Libs.JS_Label
    Friend WithEvents nudCapacity As Libs.JS_CalcEdit
    Friend WithEvents lblCapacity As Libs.JS_Label
    Friend WithEvents cldDevDateSO As Libs.JS_DateEdit
    Friend WithEvents JS_Label7 As Libs.JS_Label
End Class
