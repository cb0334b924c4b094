<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HR_frmEmpUniform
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HR_frmEmpUniform))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.slkSizeID = New Welvotro.Libs.JS_Search()
        Me.dgvSizeID = New Welvotro.Libs.JS_GridView()
        Me.slkColorID = New Welvotro.Libs.JS_Search()
        Me.dgvColorID = New Welvotro.Libs.JS_GridView()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.nudCostAmt = New Welvotro.Libs.JS_CalcEdit()
        Me.nudQtyUM1 = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.cldDate2 = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.cldDate1 = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtRemark2 = New Welvotro.Libs.JS_TextBox()
        Me.txtRemark1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.cldDocumentDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtItemName = New Welvotro.Libs.JS_TextBox()
        Me.txtEmpName = New Welvotro.Libs.JS_TextBox()
        Me.txtDocumentID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.txtEmpID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.slkItemID = New Welvotro.Libs.JS_Search()
        Me.dgvItemID = New Welvotro.Libs.JS_GridView()
        DirectCast(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        DirectCast(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        DirectCast(Me.slkSizeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.dgvSizeID, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.slkColorID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.dgvColorID, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.nudCostAmt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.txtRemark2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.txtRemark1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.cldDocumentDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.cldDocumentDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.txtItemName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.txtEmpName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.txtEmpID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.slkItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.dgvItemID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.JS_GroupControl1.CaptionImageOptions.Image = CType(resources.GetObject("JS_GroupControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.JS_GroupControl1.Controls.Add(Me.dgcList)
        Me.JS_GroupControl1.Controls.Add(Me.JS_ActionBar1)
        Me.JS_GroupControl1.Controls.Add(Me.JS_PanelControl1)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(718, 555)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "VẬT TƯ CẤP PHÁT"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 194)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(714, 359)
        Me.dgcList.TabIndex = 2
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddToolTip = "Thêm mới (Ctrl+T)"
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
        Me.JS_ActionBar1.DelToolTip = "Xóa (Ctrl+B)"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 156)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(714, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.slkItemID)
        Me.JS_PanelControl1.Controls.Add(Me.slkSizeID)
        Me.JS_PanelControl1.Controls.Add(Me.slkColorID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl10)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl9)
        Me.JS_PanelControl1.Controls.Add(Me.nudCostAmt)
        Me.JS_PanelControl1.Controls.Add(Me.nudQtyUM1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl8)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl7)
        Me.JS_PanelControl1.Controls.Add(Me.cldDate2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl1.Controls.Add(Me.cldDate1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.txtRemark2)
        Me.JS_PanelControl1.Controls.Add(Me.txtRemark1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl6)
        Me.JS_PanelControl1.Controls.Add(Me.cldDocumentDate)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl5)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemName)
        Me.JS_PanelControl1.Controls.Add(Me.txtEmpName)
        Me.JS_PanelControl1.Controls.Add(Me.txtDocumentID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Controls.Add(Me.txtEmpID)
        Me.JS_PanelControl1.Controls.Add(Me.lbProjectID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 24)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(714, 132)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'slkSizeID
        '
        Me.slkSizeID.EnterMoveNextControl = True
        Me.slkSizeID.IsCanEdit = True
        Me.slkSizeID.IsMenuHide = False
        Me.slkSizeID.Location = New System.Drawing.Point(236, 56)
        Me.slkSizeID.Name = "slkSizeID"
        Me.slkSizeID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkSizeID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkSizeID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.slkSizeID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkSizeID.Properties.NullText = ""
        Me.slkSizeID.Properties.PopupView = Me.dgvSizeID
        Me.slkSizeID.Properties.ShowClearButton = False
        Me.slkSizeID.Properties.ShowNullValuePrompt = DevExpress.XtraEditors.ShowNullValuePromptOptions.NullValue Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorFocused
        Me.slkSizeID.Properties.ValidateOnEnterKey = True
        Me.slkSizeID.Size = New System.Drawing.Size(80, 20)
        Me.slkSizeID.TabIndex = 9
        '
        'dgvSizeID
        '
        Me.dgvSizeID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvSizeID.Name = "dgvSizeID"
        Me.dgvSizeID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvSizeID.OptionsView.ShowGroupPanel = False
        '
        'slkColorID
        '
        Me.slkColorID.EnterMoveNextControl = True
        Me.slkColorID.IsCanEdit = True
        Me.slkColorID.IsMenuHide = False
        Me.slkColorID.Location = New System.Drawing.Point(82, 56)
        Me.slkColorID.Name = "slkColorID"
        Me.slkColorID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkColorID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkColorID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.slkColorID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkColorID.Properties.NullText = ""
        Me.slkColorID.Properties.PopupView = Me.dgvColorID
        Me.slkColorID.Properties.ShowClearButton = False
        Me.slkColorID.Properties.ShowNullValuePrompt = DevExpress.XtraEditors.ShowNullValuePromptOptions.NullValue Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorFocused
        Me.slkColorID.Properties.ValidateOnEnterKey = True
        Me.slkColorID.Size = New System.Drawing.Size(100, 20)
        Me.slkColorID.TabIndex = 7
        '
        'dgvColorID
        '
        Me.dgvColorID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvColorID.Name = "dgvColorID"
        Me.dgvColorID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvColorID.OptionsView.ShowGroupPanel = False
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(188, 59)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(42, 14)
        Me.LabelControl10.TabIndex = 8
        Me.LabelControl10.Text = "Mã size:"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(15, 59)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl9.TabIndex = 6
        Me.LabelControl9.Text = "Mã màu:"
        '
        'nudCostAmt
        '
        Me.nudCostAmt.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudCostAmt.EnterMoveNextControl = True
        Me.nudCostAmt.FormatString = "N0"
        Me.nudCostAmt.IsCanEdit = True
        Me.nudCostAmt.Location = New System.Drawing.Point(534, 102)
        Me.nudCostAmt.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudCostAmt.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudCostAmt.Name = "nudCostAmt"
        Me.nudCostAmt.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudCostAmt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCostAmt.Properties.Appearance.Options.UseFont = True
        Me.nudCostAmt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.nudCostAmt.Properties.DisplayFormat.FormatString = "N0"
        Me.nudCostAmt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudCostAmt.Properties.EditFormat.FormatString = "N0"
        Me.nudCostAmt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudCostAmt.Properties.ShowCloseButton = True
        Me.nudCostAmt.Size = New System.Drawing.Size(100, 20)
        Me.nudCostAmt.TabIndex = 24
        '
        'nudQtyUM1
        '
        Me.nudQtyUM1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM1.EnterMoveNextControl = True
        Me.nudQtyUM1.FormatString = "N2"
        Me.nudQtyUM1.IsCanEdit = True
        Me.nudQtyUM1.Location = New System.Drawing.Point(381, 56)
        Me.nudQtyUM1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM1.Name = "nudQtyUM1"
        Me.nudQtyUM1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudQtyUM1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudQtyUM1.Properties.Appearance.Options.UseFont = True
        Me.nudQtyUM1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.nudQtyUM1.Properties.DisplayFormat.FormatString = "N2"
        Me.nudQtyUM1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM1.Properties.EditFormat.FormatString = "N2"
        Me.nudQtyUM1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM1.Properties.ShowCloseButton = True
        Me.nudQtyUM1.Size = New System.Drawing.Size(57, 20)
        Me.nudQtyUM1.TabIndex = 11
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(444, 105)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(88, 14)
        Me.LabelControl8.TabIndex = 23
        Me.LabelControl8.Text = "Giá trị (tính nợ):"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(322, 59)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(53, 14)
        Me.LabelControl7.TabIndex = 10
        Me.LabelControl7.Text = "Số lượng:"
        '
        'cldDate2
        '
        Me.cldDate2.EditValue = Nothing
        Me.cldDate2.EnterMoveNextControl = True
        Me.cldDate2.IsCanEdit = True
        Me.cldDate2.Location = New System.Drawing.Point(534, 79)
        Me.cldDate2.Name = "cldDate2"
        Me.cldDate2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate2.Properties.Appearance.Options.UseFont = True
        Me.cldDate2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.cldDate2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.cldDate2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDate2.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate2.Size = New System.Drawing.Size(100, 20)
        Me.cldDate2.TabIndex = 22
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(444, 82)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl4.TabIndex = 21
        Me.LabelControl4.Text = "Đến ngày:"
        '
        'cldDate1
        '
        Me.cldDate1.EditValue = Nothing
        Me.cldDate1.EnterMoveNextControl = True
        Me.cldDate1.IsCanEdit = True
        Me.cldDate1.Location = New System.Drawing.Point(534, 56)
        Me.cldDate1.Name = "cldDate1"
        Me.cldDate1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate1.Properties.Appearance.Options.UseFont = True
        Me.cldDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.cldDate1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.cldDate1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDate1.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate1.Size = New System.Drawing.Size(100, 20)
        Me.cldDate1.TabIndex = 20
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(444, 59)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(68, 14)
        Me.LabelControl2.TabIndex = 19
        Me.LabelControl2.Text = "Sử dụng từ:"
        '
        'txtRemark2
        '
        Me.txtRemark2.EditValue = ""
        Me.txtRemark2.Enabled = False
        Me.txtRemark2.EnterMoveNextControl = True
        Me.txtRemark2.IsASCII = False
        Me.txtRemark2.IsCanEdit = True
        Me.txtRemark2.Location = New System.Drawing.Point(82, 102)
        Me.txtRemark2.Name = "txtRemark2"
        Me.txtRemark2.Properties.MaxLength = 250
        Me.txtRemark2.Size = New System.Drawing.Size(356, 20)
        Me.txtRemark2.TabIndex = 14
        '
        'txtRemark1
        '
        Me.txtRemark1.EditValue = ""
        Me.txtRemark1.Enabled = False
        Me.txtRemark1.EnterMoveNextControl = True
        Me.txtRemark1.IsASCII = False
        Me.txtRemark1.IsCanEdit = True
        Me.txtRemark1.Location = New System.Drawing.Point(82, 79)
        Me.txtRemark1.Name = "txtRemark1"
        Me.txtRemark1.Properties.MaxLength = 250
        Me.txtRemark1.Size = New System.Drawing.Size(356, 20)
        Me.txtRemark1.TabIndex = 13
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(15, 82)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl6.TabIndex = 12
        Me.LabelControl6.Text = "Ghi chú:"
        '
        'cldDocumentDate
        '
        Me.cldDocumentDate.EditValue = Nothing
        Me.cldDocumentDate.EnterMoveNextControl = True
        Me.cldDocumentDate.IsCanEdit = True
        Me.cldDocumentDate.Location = New System.Drawing.Point(534, 33)
        Me.cldDocumentDate.Name = "cldDocumentDate"
        Me.cldDocumentDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDocumentDate.Properties.Appearance.Options.UseFont = True
        Me.cldDocumentDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.cldDocumentDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.cldDocumentDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDocumentDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDocumentDate.Size = New System.Drawing.Size(100, 20)
        Me.cldDocumentDate.TabIndex = 18
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(444, 36)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(54, 14)
        Me.LabelControl5.TabIndex = 17
        Me.LabelControl5.Text = "Ngày cấp:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl1.TabIndex = 3
        Me.LabelControl1.Text = "Mặt hàng:"
        '
        'txtItemName
        '
        Me.txtItemName.EditValue = ""
        Me.txtItemName.Enabled = False
        Me.txtItemName.EnterMoveNextControl = True
        Me.txtItemName.IsASCII = False
        Me.txtItemName.IsCanEdit = False
        Me.txtItemName.Location = New System.Drawing.Point(188, 33)
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.Properties.MaxLength = 200
        Me.txtItemName.Size = New System.Drawing.Size(250, 20)
        Me.txtItemName.TabIndex = 5
        '
        'txtEmpName
        '
        Me.txtEmpName.EditValue = ""
        Me.txtEmpName.Enabled = False
        Me.txtEmpName.EnterMoveNextControl = True
        Me.txtEmpName.IsASCII = False
        Me.txtEmpName.IsCanEdit = False
        Me.txtEmpName.Location = New System.Drawing.Point(188, 10)
        Me.txtEmpName.Name = "txtEmpName"
        Me.txtEmpName.Size = New System.Drawing.Size(250, 20)
        Me.txtEmpName.TabIndex = 2
        '
        'txtDocumentID
        '
        Me.txtDocumentID.EditValue = ""
        Me.txtDocumentID.Enabled = False
        Me.txtDocumentID.EnterMoveNextControl = True
        Me.txtDocumentID.IsASCII = False
        Me.txtDocumentID.IsCanEdit = True
        Me.txtDocumentID.Location = New System.Drawing.Point(534, 10)
        Me.txtDocumentID.Name = "txtDocumentID"
        Me.txtDocumentID.Properties.MaxLength = 250
        Me.txtDocumentID.Size = New System.Drawing.Size(100, 20)
        Me.txtDocumentID.TabIndex = 16
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(444, 13)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(86, 14)
        Me.LabelControl3.TabIndex = 15
        Me.LabelControl3.Text = "Phiếu xuất kho:"
        '
        'txtEmpID
        '
        Me.txtEmpID.EditValue = ""
        Me.txtEmpID.Enabled = False
        Me.txtEmpID.EnterMoveNextControl = True
        Me.txtEmpID.IsASCII = False
        Me.txtEmpID.IsCanEdit = False
        Me.txtEmpID.Location = New System.Drawing.Point(82, 10)
        Me.txtEmpID.Name = "txtEmpID"
        Me.txtEmpID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEmpID.Properties.MaxLength = 20
        Me.txtEmpID.Size = New System.Drawing.Size(100, 20)
        Me.txtEmpID.TabIndex = 1
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(15, 13)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(58, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Nhân viên:"
        '
        'slkItemID
        '
        Me.slkItemID.EnterMoveNextControl = True
        Me.slkItemID.IsCanEdit = False
        Me.slkItemID.IsMenuHide = False
        Me.slkItemID.Location = New System.Drawing.Point(82, 33)
        Me.slkItemID.Name = "slkItemID"
        Me.slkItemID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkItemID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkItemID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.slkItemID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.slkItemID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.slkItemID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkItemID.Properties.NullText = ""
        Me.slkItemID.Properties.PopupView = Me.dgvItemID
        Me.slkItemID.Properties.ShowClearButton = False
        Me.slkItemID.Properties.ShowNullValuePrompt = DevExpress.XtraEditors.ShowNullValuePromptOptions.NullValue Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorFocused
        Me.slkItemID.Properties.ValidateOnEnterKey = True
        Me.slkItemID.Size = New System.Drawing.Size(100, 20)
        Me.slkItemID.TabIndex = 25
        '
        'dgvItemID
        '
        Me.dgvItemID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvItemID.Name = "JS_Search1View"
        Me.dgvItemID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvItemID.OptionsView.ShowGroupPanel = False
        '
        'HR_frmEmpUniform
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(724, 561)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "HR_frmEmpUniform"
        Me.Text = "Vật tư cấp phát"
        DirectCast(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        DirectCast(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        DirectCast(Me.slkSizeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.dgvSizeID, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.slkColorID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.dgvColorID, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.nudCostAmt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.txtRemark2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.txtRemark1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.cldDocumentDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.cldDocumentDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.txtItemName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.txtEmpName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.txtEmpID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.slkItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.dgvItemID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents txtDocumentID As Libs.JS_TextBox
    Friend WithEvents LabelControl3 As Libs.JS_Label
    Friend WithEvents txtEmpID As Libs.JS_TextBox
    Friend WithEvents lbProjectID As Libs.JS_Label
    Friend WithEvents txtEmpName As Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents txtItemName As Libs.JS_TextBox
    Friend WithEvents txtRemark2 As Libs.JS_TextBox
    Friend WithEvents txtRemark1 As Libs.JS_TextBox
    Friend WithEvents LabelControl6 As Libs.JS_Label
    Friend WithEvents cldDocumentDate As Libs.JS_DateEdit
    Friend WithEvents LabelControl5 As Libs.JS_Label
    Friend WithEvents cldDate2 As Libs.JS_DateEdit
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents cldDate1 As Libs.JS_DateEdit
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents nudCostAmt As Libs.JS_CalcEdit
    Friend WithEvents nudQtyUM1 As Libs.JS_CalcEdit
    Friend WithEvents LabelControl8 As Libs.JS_Label
    Friend WithEvents LabelControl7 As Libs.JS_Label
    Friend WithEvents LabelControl10 As Libs.JS_Label
    Friend WithEvents LabelControl9 As Libs.JS_Label
    Friend WithEvents slkSizeID As Libs.JS_Search
    Friend WithEvents dgvSizeID As Libs.JS_GridView
    Friend WithEvents slkColorID As Libs.JS_Search
    Friend WithEvents dgvColorID As Libs.JS_GridView
    Friend WithEvents slkItemID As Libs.JS_Search
    Friend WithEvents dgvItemID As Libs.JS_GridView
End Class
