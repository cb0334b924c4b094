<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_frmMasterPlan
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_frmMasterPlan))
        Me.grpSelect = New Welvotro.Libs.JS_PanelControl()
        Me.btnFill = New Welvotro.Libs.JS_Button()
        Me.btnClear = New Welvotro.Libs.JS_Button()
        Me.btnCalc = New Welvotro.Libs.JS_Button()
        Me.btnSuggest = New Welvotro.Libs.JS_Button()
        Me.cldDevDate2 = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.cldDevDate1 = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.btnDeal = New Welvotro.Libs.JS_Button()
        Me.nudRQtyUM1 = New Welvotro.Libs.JS_CalcEdit()
        Me.txtRUMID1 = New Welvotro.Libs.JS_TextBox()
        Me.txtRItemName1 = New Welvotro.Libs.JS_MemoText()
        Me.nudQtyUM1 = New Welvotro.Libs.JS_CalcEdit()
        Me.txtItemName1 = New Welvotro.Libs.JS_MemoText()
        Me.cldDeadline = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtRItemID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtSOID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtUMID1 = New Welvotro.Libs.JS_TextBox()
        Me.txtItemID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.page1 = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcPlan = New Welvotro.Libs.JS_GridControl()
        Me.dgbPlan = New Welvotro.Libs.JS_GridBand()
        Me.page3 = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcSO = New Welvotro.Libs.JS_GridControl()
        Me.dgbSO = New Welvotro.Libs.JS_GridBand()
        Me.page2 = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcMod1 = New Welvotro.Libs.JS_GridControl()
        Me.dgbMod1 = New Welvotro.Libs.JS_GridBand()
        CType(Me.grpSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSelect.SuspendLayout()
        CType(Me.cldDevDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDevDate2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDevDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDevDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRQtyUM1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRItemName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDeadline.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDeadline.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSOID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.page1.SuspendLayout()
        CType(Me.dgcPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page3.SuspendLayout()
        CType(Me.dgcSO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbSO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page2.SuspendLayout()
        CType(Me.dgcMod1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbMod1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpSelect
        '
        Me.grpSelect.Controls.Add(Me.btnFill)
        Me.grpSelect.Controls.Add(Me.btnClear)
        Me.grpSelect.Controls.Add(Me.btnCalc)
        Me.grpSelect.Controls.Add(Me.btnSuggest)
        Me.grpSelect.Controls.Add(Me.cldDevDate2)
        Me.grpSelect.Controls.Add(Me.JS_Label7)
        Me.grpSelect.Controls.Add(Me.cldDevDate1)
        Me.grpSelect.Controls.Add(Me.JS_Label6)
        Me.grpSelect.Controls.Add(Me.btnDeal)
        Me.grpSelect.Controls.Add(Me.nudRQtyUM1)
        Me.grpSelect.Controls.Add(Me.txtRUMID1)
        Me.grpSelect.Controls.Add(Me.txtRItemName1)
        Me.grpSelect.Controls.Add(Me.nudQtyUM1)
        Me.grpSelect.Controls.Add(Me.txtItemName1)
        Me.grpSelect.Controls.Add(Me.cldDeadline)
        Me.grpSelect.Controls.Add(Me.JS_Label4)
        Me.grpSelect.Controls.Add(Me.txtRItemID)
        Me.grpSelect.Controls.Add(Me.JS_Label3)
        Me.grpSelect.Controls.Add(Me.txtSOID)
        Me.grpSelect.Controls.Add(Me.JS_Label2)
        Me.grpSelect.Controls.Add(Me.txtUMID1)
        Me.grpSelect.Controls.Add(Me.txtItemID)
        Me.grpSelect.Controls.Add(Me.JS_Label1)
        Me.grpSelect.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpSelect.IsCanEdit = False
        Me.grpSelect.Location = New System.Drawing.Point(3, 3)
        Me.grpSelect.Name = "grpSelect"
        Me.grpSelect.Size = New System.Drawing.Size(1092, 109)
        Me.grpSelect.TabIndex = 0
        Me.grpSelect.Value = CType(0, Byte)
        '
        'btnFill
        '
        Me.btnFill.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFill.Appearance.Options.UseFont = True
        Me.btnFill.Appearance.Options.UseTextOptions = True
        Me.btnFill.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnFill.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnFill.ImageOptions.Image = My.Resources.Resources.parameters2_16x16
        Me.btnFill.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnFill.IsCanEdit = True
        Me.btnFill.Location = New System.Drawing.Point(822, 79)
        Me.btnFill.MenuStrip = Nothing
        Me.btnFill.Name = "btnFill"
        Me.btnFill.Size = New System.Drawing.Size(125, 20)
        Me.btnFill.TabIndex = 22
        Me.btnFill.TabStop = False
        Me.btnFill.Text = "Lấy vào số còn lại"
        Me.btnFill.ToolTip = "Lấy số còn lại cho ô đang đứng"
        '
        'btnClear
        '
        Me.btnClear.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.Appearance.Options.UseFont = True
        Me.btnClear.Appearance.Options.UseTextOptions = True
        Me.btnClear.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnClear.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnClear.ImageOptions.Image = My.Resources.Resources.richeditclearformatting_16x16
        Me.btnClear.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnClear.IsCanEdit = True
        Me.btnClear.Location = New System.Drawing.Point(822, 56)
        Me.btnClear.MenuStrip = Nothing
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(125, 20)
        Me.btnClear.TabIndex = 21
        Me.btnClear.TabStop = False
        Me.btnClear.Text = "Xóa để tự nhập"
        Me.btnClear.ToolTip = "Xóa tất cả ô (cell), để User tự nhập số lượng từng ngày/máy"
        '
        'btnCalc
        '
        Me.btnCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Appearance.Options.UseFont = True
        Me.btnCalc.Appearance.Options.UseTextOptions = True
        Me.btnCalc.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnCalc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc.ImageOptions.Image = My.Resources.Resources.apply_16x16
        Me.btnCalc.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnCalc.IsCanEdit = True
        Me.btnCalc.Location = New System.Drawing.Point(328, 79)
        Me.btnCalc.MenuStrip = Nothing
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(70, 20)
        Me.btnCalc.TabIndex = 9
        Me.btnCalc.Text = "Tạo lịch"
        Me.btnCalc.ToolTip = "Kiểm tra lịch"
        '
        'btnSuggest
        '
        Me.btnSuggest.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSuggest.Appearance.Options.UseFont = True
        Me.btnSuggest.Appearance.Options.UseTextOptions = True
        Me.btnSuggest.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnSuggest.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSuggest.ImageOptions.Image = My.Resources.Resources.today_16x16
        Me.btnSuggest.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnSuggest.IsCanEdit = True
        Me.btnSuggest.Location = New System.Drawing.Point(402, 79)
        Me.btnSuggest.MenuStrip = Nothing
        Me.btnSuggest.Name = "btnSuggest"
        Me.btnSuggest.Size = New System.Drawing.Size(56, 20)
        Me.btnSuggest.TabIndex = 10
        Me.btnSuggest.Text = "Gợi ý"
        Me.btnSuggest.ToolTip = "Gợi ý ngày triển khai s.xuất"
        '
        'cldDevDate2
        '
        Me.cldDevDate2.EditValue = Nothing
        Me.cldDevDate2.EnterMoveNextControl = True
        Me.cldDevDate2.IsCanEdit = True
        Me.cldDevDate2.Location = New System.Drawing.Point(234, 79)
        Me.cldDevDate2.Name = "cldDevDate2"
        Me.cldDevDate2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDevDate2.Properties.Appearance.Options.UseFont = True
        Me.cldDevDate2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDevDate2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDevDate2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDevDate2.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDevDate2.Size = New System.Drawing.Size(90, 20)
        Me.cldDevDate2.TabIndex = 8
        '
        'JS_Label7
        '
        Me.JS_Label7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label7.Appearance.Options.UseFont = True
        Me.JS_Label7.Location = New System.Drawing.Point(174, 82)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(56, 14)
        Me.JS_Label7.TabIndex = 7
        Me.JS_Label7.Text = "Đến ngày:"
        '
        'cldDevDate1
        '
        Me.cldDevDate1.EditValue = Nothing
        Me.cldDevDate1.EnterMoveNextControl = True
        Me.cldDevDate1.IsCanEdit = True
        Me.cldDevDate1.Location = New System.Drawing.Point(79, 79)
        Me.cldDevDate1.Name = "cldDevDate1"
        Me.cldDevDate1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDevDate1.Properties.Appearance.Options.UseFont = True
        Me.cldDevDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDevDate1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDevDate1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDevDate1.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDevDate1.Size = New System.Drawing.Size(90, 20)
        Me.cldDevDate1.TabIndex = 6
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(15, 82)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(50, 14)
        Me.JS_Label6.TabIndex = 5
        Me.JS_Label6.Text = "Từ ngày:"
        '
        'btnDeal
        '
        Me.btnDeal.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeal.Appearance.Options.UseFont = True
        Me.btnDeal.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnDeal.ImageOptions.Image = My.Resources.Resources.reverssort_16x16
        Me.btnDeal.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnDeal.IsCanEdit = True
        Me.btnDeal.Location = New System.Drawing.Point(796, 10)
        Me.btnDeal.MenuStrip = Nothing
        Me.btnDeal.Name = "btnDeal"
        Me.btnDeal.Size = New System.Drawing.Size(20, 20)
        Me.btnDeal.TabIndex = 15
        '
        'nudRQtyUM1
        '
        Me.nudRQtyUM1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudRQtyUM1.Enabled = False
        Me.nudRQtyUM1.EnterMoveNextControl = True
        Me.nudRQtyUM1.FormatString = "N2"
        Me.nudRQtyUM1.IsCanEdit = False
        Me.nudRQtyUM1.Location = New System.Drawing.Point(696, 33)
        Me.nudRQtyUM1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudRQtyUM1.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudRQtyUM1.Name = "nudRQtyUM1"
        Me.nudRQtyUM1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudRQtyUM1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudRQtyUM1.Properties.Appearance.Options.UseFont = True
        Me.nudRQtyUM1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudRQtyUM1.Properties.DisplayFormat.FormatString = "N2"
        Me.nudRQtyUM1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudRQtyUM1.Properties.EditFormat.FormatString = "N2"
        Me.nudRQtyUM1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudRQtyUM1.Properties.ShowCloseButton = True
        Me.nudRQtyUM1.Size = New System.Drawing.Size(120, 20)
        Me.nudRQtyUM1.TabIndex = 19
        '
        'txtRUMID1
        '
        Me.txtRUMID1.EditValue = ""
        Me.txtRUMID1.Enabled = False
        Me.txtRUMID1.EnterMoveNextControl = True
        Me.txtRUMID1.IsASCII = False
        Me.txtRUMID1.IsCanEdit = False
        Me.txtRUMID1.Location = New System.Drawing.Point(640, 33)
        Me.txtRUMID1.Name = "txtRUMID1"
        Me.txtRUMID1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRUMID1.Properties.Appearance.Options.UseFont = True
        Me.txtRUMID1.Size = New System.Drawing.Size(50, 20)
        Me.txtRUMID1.TabIndex = 18
        '
        'txtRItemName1
        '
        Me.txtRItemName1.EditValue = ""
        Me.txtRItemName1.Enabled = False
        Me.txtRItemName1.EnterMoveNextControl = True
        Me.txtRItemName1.IsCanEdit = False
        Me.txtRItemName1.Location = New System.Drawing.Point(484, 56)
        Me.txtRItemName1.Name = "txtRItemName1"
        Me.txtRItemName1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRItemName1.Properties.Appearance.Options.UseFont = True
        Me.txtRItemName1.Size = New System.Drawing.Size(332, 43)
        Me.txtRItemName1.TabIndex = 20
        '
        'nudQtyUM1
        '
        Me.nudQtyUM1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM1.Enabled = False
        Me.nudQtyUM1.EnterMoveNextControl = True
        Me.nudQtyUM1.FormatString = "N2"
        Me.nudQtyUM1.IsCanEdit = False
        Me.nudQtyUM1.Location = New System.Drawing.Point(291, 10)
        Me.nudQtyUM1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM1.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM1.Name = "nudQtyUM1"
        Me.nudQtyUM1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudQtyUM1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudQtyUM1.Properties.Appearance.Options.UseFont = True
        Me.nudQtyUM1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudQtyUM1.Properties.DisplayFormat.FormatString = "N2"
        Me.nudQtyUM1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM1.Properties.EditFormat.FormatString = "N2"
        Me.nudQtyUM1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM1.Properties.ShowCloseButton = True
        Me.nudQtyUM1.Size = New System.Drawing.Size(120, 20)
        Me.nudQtyUM1.TabIndex = 3
        '
        'txtItemName1
        '
        Me.txtItemName1.EditValue = ""
        Me.txtItemName1.Enabled = False
        Me.txtItemName1.EnterMoveNextControl = True
        Me.txtItemName1.IsCanEdit = False
        Me.txtItemName1.Location = New System.Drawing.Point(79, 33)
        Me.txtItemName1.Name = "txtItemName1"
        Me.txtItemName1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemName1.Properties.Appearance.Options.UseFont = True
        Me.txtItemName1.Size = New System.Drawing.Size(332, 43)
        Me.txtItemName1.TabIndex = 4
        '
        'cldDeadline
        '
        Me.cldDeadline.EditValue = Nothing
        Me.cldDeadline.Enabled = False
        Me.cldDeadline.EnterMoveNextControl = True
        Me.cldDeadline.IsCanEdit = False
        Me.cldDeadline.Location = New System.Drawing.Point(696, 10)
        Me.cldDeadline.Name = "cldDeadline"
        Me.cldDeadline.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDeadline.Properties.Appearance.Options.UseFont = True
        Me.cldDeadline.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDeadline.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDeadline.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDeadline.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDeadline.Size = New System.Drawing.Size(96, 20)
        Me.cldDeadline.TabIndex = 14
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(640, 13)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(51, 14)
        Me.JS_Label4.TabIndex = 13
        Me.JS_Label4.Text = "Hạn giao:"
        '
        'txtRItemID
        '
        Me.txtRItemID.EditValue = ""
        Me.txtRItemID.Enabled = False
        Me.txtRItemID.EnterMoveNextControl = True
        Me.txtRItemID.IsASCII = False
        Me.txtRItemID.IsCanEdit = False
        Me.txtRItemID.Location = New System.Drawing.Point(484, 33)
        Me.txtRItemID.Name = "txtRItemID"
        Me.txtRItemID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRItemID.Properties.Appearance.Options.UseFont = True
        Me.txtRItemID.Size = New System.Drawing.Size(150, 20)
        Me.txtRItemID.TabIndex = 17
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(420, 36)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(55, 14)
        Me.JS_Label3.TabIndex = 16
        Me.JS_Label3.Text = "Mặt hàng:"
        '
        'txtSOID
        '
        Me.txtSOID.EditValue = ""
        Me.txtSOID.Enabled = False
        Me.txtSOID.EnterMoveNextControl = True
        Me.txtSOID.IsASCII = False
        Me.txtSOID.IsCanEdit = False
        Me.txtSOID.Location = New System.Drawing.Point(484, 10)
        Me.txtSOID.Name = "txtSOID"
        Me.txtSOID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSOID.Properties.Appearance.Options.UseFont = True
        Me.txtSOID.Size = New System.Drawing.Size(150, 20)
        Me.txtSOID.TabIndex = 12
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(420, 13)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(57, 14)
        Me.JS_Label2.TabIndex = 11
        Me.JS_Label2.Text = "Đơn hàng:"
        '
        'txtUMID1
        '
        Me.txtUMID1.EditValue = ""
        Me.txtUMID1.Enabled = False
        Me.txtUMID1.EnterMoveNextControl = True
        Me.txtUMID1.IsASCII = False
        Me.txtUMID1.IsCanEdit = False
        Me.txtUMID1.Location = New System.Drawing.Point(235, 10)
        Me.txtUMID1.Name = "txtUMID1"
        Me.txtUMID1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUMID1.Properties.Appearance.Options.UseFont = True
        Me.txtUMID1.Size = New System.Drawing.Size(50, 20)
        Me.txtUMID1.TabIndex = 2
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
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(15, 13)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(58, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Sản phẩm:"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddToolTip = "Thêm mới (Ctrl+T)"
        Me.JS_ActionBar1.AddVisible = False
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelToolTip = "Xóa (Ctrl+B)"
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 112)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1092, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(3, 150)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.page1
        Me.XtraTabControl1.Size = New System.Drawing.Size(1092, 465)
        Me.XtraTabControl1.TabIndex = 2
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.page1, Me.page2, Me.page3})
        '
        'page1
        '
        Me.page1.Controls.Add(Me.dgcPlan)
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(1090, 439)
        Me.page1.Text = "Chi tiết lịch sản xuất"
        '
        'dgcPlan
        '
        Me.dgcPlan.Location = New System.Drawing.Point(130, 62)
        Me.dgcPlan.MainView = Me.dgbPlan
        Me.dgcPlan.Name = "dgcPlan"
        Me.dgcPlan.Size = New System.Drawing.Size(327, 151)
        Me.dgcPlan.TabIndex = 1
        Me.dgcPlan.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbPlan})
        '
        'dgbPlan
        '
        Me.dgbPlan.GridControl = Me.dgcPlan
        Me.dgbPlan.IsCustomSelection = False
        Me.dgbPlan.Name = "dgbPlan"
        '
        'page3
        '
        Me.page3.Controls.Add(Me.dgcSO)
        Me.page3.Name = "page3"
        Me.page3.Size = New System.Drawing.Size(1090, 439)
        Me.page3.Text = "Lịch của đơn hàng"
        '
        'dgcSO
        '
        Me.dgcSO.Location = New System.Drawing.Point(169, 48)
        Me.dgcSO.MainView = Me.dgbSO
        Me.dgcSO.Name = "dgcSO"
        Me.dgcSO.Size = New System.Drawing.Size(362, 209)
        Me.dgcSO.TabIndex = 2
        Me.dgcSO.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbSO})
        '
        'dgbSO
        '
        Me.dgbSO.GridControl = Me.dgcSO
        Me.dgbSO.IsCustomSelection = False
        Me.dgbSO.Name = "dgbSO"
        '
        'page2
        '
        Me.page2.Controls.Add(Me.dgcMod1)
        Me.page2.Name = "page2"
        Me.page2.Size = New System.Drawing.Size(1090, 439)
        Me.page2.Text = "Tổng lịch của máy"
        '
        'dgcMod1
        '
        Me.dgcMod1.Location = New System.Drawing.Point(173, 114)
        Me.dgcMod1.MainView = Me.dgbMod1
        Me.dgcMod1.Name = "dgcMod1"
        Me.dgcMod1.Size = New System.Drawing.Size(311, 140)
        Me.dgcMod1.TabIndex = 3
        Me.dgcMod1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbMod1})
        '
        'dgbMod1
        '
        Me.dgbMod1.GridControl = Me.dgcMod1
        Me.dgbMod1.IsCustomSelection = False
        Me.dgbMod1.Name = "dgbMod1"
        '
        'MM_frmMasterPlan
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1098, 618)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.grpSelect)
        Me.Name = "MM_frmMasterPlan"
        Me.Text = "Kế hoạch sản xuất"
        CType(Me.grpSelect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSelect.ResumeLayout(False)
        Me.grpSelect.PerformLayout()
        CType(Me.cldDevDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDevDate2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDevDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDevDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRQtyUM1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRItemName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDeadline.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDeadline.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSOID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.page1.ResumeLayout(False)
        CType(Me.dgcPlan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbPlan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page3.ResumeLayout(False)
        CType(Me.dgcSO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbSO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page2.ResumeLayout(False)
        CType(Me.dgcMod1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbMod1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpSelect As Libs.JS_PanelControl
    Friend WithEvents txtRItemID As Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents txtSOID As Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents txtUMID1 As Libs.JS_TextBox
    Friend WithEvents txtItemID As Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents cldDeadline As Libs.JS_DateEdit
    Friend WithEvents JS_Label4 As Libs.JS_Label
    Friend WithEvents txtItemName1 As Libs.JS_MemoText
    Friend WithEvents nudQtyUM1 As Libs.JS_CalcEdit
    Friend WithEvents txtRItemName1 As Libs.JS_MemoText
    Friend WithEvents btnDeal As Libs.JS_Button
    Friend WithEvents nudRQtyUM1 As Libs.JS_CalcEdit
    Friend WithEvents txtRUMID1 As Libs.JS_TextBox
    Friend WithEvents cldDevDate2 As Libs.JS_DateEdit
    Friend WithEvents JS_Label7 As Libs.JS_Label
    Friend WithEvents cldDevDate1 As Libs.JS_DateEdit
    Friend WithEvents JS_Label6 As Libs.JS_Label
    Friend WithEvents btnSuggest As Libs.JS_Button
    Friend WithEvents btnCalc As Libs.JS_Button
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents page3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcSO As Libs.JS_GridControl
    Friend WithEvents dgbSO As Libs.JS_GridBand
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents page1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcPlan As Libs.JS_GridControl
    Friend WithEvents dgbPlan As Libs.JS_GridBand
    Friend WithEvents btnClear As Libs.JS_Button
    Friend WithEvents btnFill As Libs.JS_Button
    Friend WithEvents page2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcMod1 As Libs.JS_GridControl
    Friend WithEvents dgbMod1 As Libs.JS_GridBand
End Class
