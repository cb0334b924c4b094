<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HR_frmEmpMode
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HR_frmEmpMode))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.nudBonusHour = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.cmbTimeID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtRowID = New Welvotro.Libs.JS_TextBox()
        Me.cldDate2 = New Welvotro.Libs.JS_DateEdit()
        Me.cldDate1 = New Welvotro.Libs.JS_DateEdit()
        Me.cmbKindID = New Welvotro.Libs.JS_Combo()
        Me.txtKindName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.txtRemark = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtEmpName = New Welvotro.Libs.JS_TextBox()
        Me.txtEmpID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.slkShiftID = New Welvotro.Libs.JS_Search()
        Me.dgvShiftID = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudBonusHour.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTimeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbKindID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKindName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmpName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmpID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkShiftID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvShiftID, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.JS_GroupControl1.Size = New System.Drawing.Size(746, 555)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "CHẾ ĐỘ KHÁC"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 158)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(742, 395)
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 120)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(742, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.slkShiftID)
        Me.JS_PanelControl1.Controls.Add(Me.nudBonusHour)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.cmbTimeID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.txtRowID)
        Me.JS_PanelControl1.Controls.Add(Me.cldDate2)
        Me.JS_PanelControl1.Controls.Add(Me.cldDate1)
        Me.JS_PanelControl1.Controls.Add(Me.cmbKindID)
        Me.JS_PanelControl1.Controls.Add(Me.txtKindName)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl7)
        Me.JS_PanelControl1.Controls.Add(Me.txtRemark)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.txtEmpName)
        Me.JS_PanelControl1.Controls.Add(Me.txtEmpID)
        Me.JS_PanelControl1.Controls.Add(Me.lbProjectID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 24)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(742, 96)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'nudBonusHour
        '
        Me.nudBonusHour.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudBonusHour.EnterMoveNextControl = True
        Me.nudBonusHour.FormatString = "N2"
        Me.nudBonusHour.IsCanEdit = True
        Me.nudBonusHour.Location = New System.Drawing.Point(635, 38)
        Me.nudBonusHour.MaxValue = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudBonusHour.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudBonusHour.Name = "nudBonusHour"
        Me.nudBonusHour.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudBonusHour.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudBonusHour.Properties.Appearance.Options.UseFont = True
        Me.nudBonusHour.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudBonusHour.Properties.DisplayFormat.FormatString = "N2"
        Me.nudBonusHour.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudBonusHour.Properties.EditFormat.FormatString = "N2"
        Me.nudBonusHour.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudBonusHour.Properties.ShowCloseButton = True
        Me.nudBonusHour.Size = New System.Drawing.Size(60, 20)
        Me.nudBonusHour.TabIndex = 17
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(573, 41)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(61, 14)
        Me.JS_Label4.TabIndex = 16
        Me.JS_Label4.Text = "Giờ bù (+):"
        '
        'cmbTimeID
        '
        Me.cmbTimeID.ComboID = Nothing
        Me.cmbTimeID.DataSource = Nothing
        Me.cmbTimeID.EditValue = ""
        Me.cmbTimeID.EnterMoveNextControl = True
        Me.cmbTimeID.IsCanEdit = True
        Me.cmbTimeID.IsMenuHide = False
        Me.cmbTimeID.Location = New System.Drawing.Point(635, 15)
        Me.cmbTimeID.MenuID = ""
        Me.cmbTimeID.Name = "cmbTimeID"
        Me.cmbTimeID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbTimeID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbTimeID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbTimeID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbTimeID.Properties.MaxLength = 5
        Me.cmbTimeID.Properties.NullText = ""
        Me.cmbTimeID.Size = New System.Drawing.Size(60, 20)
        Me.cmbTimeID.TabIndex = 15
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(573, 18)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(56, 14)
        Me.JS_Label3.TabIndex = 14
        Me.JS_Label3.Text = "Loại công:"
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(415, 64)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(58, 14)
        Me.JS_Label2.TabIndex = 12
        Me.JS_Label2.Text = "Ca c.công:"
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(415, 41)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(56, 14)
        Me.JS_Label1.TabIndex = 10
        Me.JS_Label1.Text = "Đến ngày:"
        '
        'txtRowID
        '
        Me.txtRowID.EditValue = ""
        Me.txtRowID.Enabled = False
        Me.txtRowID.EnterMoveNextControl = True
        Me.txtRowID.IsASCII = False
        Me.txtRowID.IsCanEdit = False
        Me.txtRowID.Location = New System.Drawing.Point(673, 61)
        Me.txtRowID.Name = "txtRowID"
        Me.txtRowID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRowID.Properties.MaxLength = 20
        Me.txtRowID.Size = New System.Drawing.Size(22, 20)
        Me.txtRowID.TabIndex = 18
        '
        'cldDate2
        '
        Me.cldDate2.EditValue = Nothing
        Me.cldDate2.EnterMoveNextControl = True
        Me.cldDate2.IsCanEdit = True
        Me.cldDate2.Location = New System.Drawing.Point(479, 38)
        Me.cldDate2.Name = "cldDate2"
        Me.cldDate2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate2.Properties.Appearance.Options.UseFont = True
        Me.cldDate2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDate2.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate2.Size = New System.Drawing.Size(90, 20)
        Me.cldDate2.TabIndex = 11
        '
        'cldDate1
        '
        Me.cldDate1.EditValue = Nothing
        Me.cldDate1.EnterMoveNextControl = True
        Me.cldDate1.IsCanEdit = True
        Me.cldDate1.Location = New System.Drawing.Point(479, 15)
        Me.cldDate1.Name = "cldDate1"
        Me.cldDate1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate1.Properties.Appearance.Options.UseFont = True
        Me.cldDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDate1.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate1.Size = New System.Drawing.Size(90, 20)
        Me.cldDate1.TabIndex = 9
        '
        'cmbKindID
        '
        Me.cmbKindID.ComboID = Nothing
        Me.cmbKindID.DataSource = Nothing
        Me.cmbKindID.EditValue = ""
        Me.cmbKindID.EnterMoveNextControl = True
        Me.cmbKindID.IsCanEdit = True
        Me.cmbKindID.IsMenuHide = False
        Me.cmbKindID.Location = New System.Drawing.Point(82, 38)
        Me.cmbKindID.MenuID = ""
        Me.cmbKindID.Name = "cmbKindID"
        Me.cmbKindID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbKindID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbKindID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbKindID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbKindID.Properties.MaxLength = 5
        Me.cmbKindID.Properties.NullText = ""
        Me.cmbKindID.Size = New System.Drawing.Size(80, 20)
        Me.cmbKindID.TabIndex = 4
        '
        'txtKindName
        '
        Me.txtKindName.EditValue = ""
        Me.txtKindName.Enabled = False
        Me.txtKindName.EnterMoveNextControl = True
        Me.txtKindName.IsASCII = False
        Me.txtKindName.IsCanEdit = False
        Me.txtKindName.Location = New System.Drawing.Point(168, 38)
        Me.txtKindName.Name = "txtKindName"
        Me.txtKindName.Properties.MaxLength = 250
        Me.txtKindName.Size = New System.Drawing.Size(240, 20)
        Me.txtKindName.TabIndex = 5
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(15, 41)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(52, 14)
        Me.LabelControl7.TabIndex = 3
        Me.LabelControl7.Text = "Phân loại:"
        '
        'txtRemark
        '
        Me.txtRemark.EditValue = ""
        Me.txtRemark.EnterMoveNextControl = True
        Me.txtRemark.IsASCII = False
        Me.txtRemark.IsCanEdit = True
        Me.txtRemark.Location = New System.Drawing.Point(82, 61)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Properties.MaxLength = 250
        Me.txtRemark.Size = New System.Drawing.Size(326, 20)
        Me.txtRemark.TabIndex = 7
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(15, 64)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl4.TabIndex = 6
        Me.LabelControl4.Text = "Ghi chú:"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(415, 18)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl2.TabIndex = 8
        Me.LabelControl2.Text = "Từ ngày:"
        '
        'txtEmpName
        '
        Me.txtEmpName.EditValue = ""
        Me.txtEmpName.Enabled = False
        Me.txtEmpName.EnterMoveNextControl = True
        Me.txtEmpName.IsASCII = False
        Me.txtEmpName.IsCanEdit = False
        Me.txtEmpName.Location = New System.Drawing.Point(208, 15)
        Me.txtEmpName.Name = "txtEmpName"
        Me.txtEmpName.Size = New System.Drawing.Size(200, 20)
        Me.txtEmpName.TabIndex = 2
        '
        'txtEmpID
        '
        Me.txtEmpID.EditValue = ""
        Me.txtEmpID.Enabled = False
        Me.txtEmpID.EnterMoveNextControl = True
        Me.txtEmpID.IsASCII = False
        Me.txtEmpID.IsCanEdit = False
        Me.txtEmpID.Location = New System.Drawing.Point(82, 15)
        Me.txtEmpID.Name = "txtEmpID"
        Me.txtEmpID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEmpID.Properties.MaxLength = 20
        Me.txtEmpID.Size = New System.Drawing.Size(120, 20)
        Me.txtEmpID.TabIndex = 1
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(15, 18)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(58, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Nhân viên:"
        '
        'slkShiftID
        '
        Me.slkShiftID.EnterMoveNextControl = True
        Me.slkShiftID.IsCanEdit = False
        Me.slkShiftID.IsMenuHide = False
        Me.slkShiftID.Location = New System.Drawing.Point(479, 61)
        Me.slkShiftID.Name = "slkShiftID"
        Me.slkShiftID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkShiftID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkShiftID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.slkShiftID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.slkShiftID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkShiftID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkShiftID.Properties.NullText = ""
        Me.slkShiftID.Properties.PopupView = Me.dgvShiftID
        Me.slkShiftID.Properties.ShowClearButton = False
        Me.slkShiftID.Properties.ShowNullValuePrompt = DevExpress.XtraEditors.ShowNullValuePromptOptions.ShowAll
        Me.slkShiftID.Properties.ValidateOnEnterKey = True
        Me.slkShiftID.Size = New System.Drawing.Size(90, 20)
        Me.slkShiftID.TabIndex = 13
        '
        'dgvShiftID
        '
        Me.dgvShiftID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvShiftID.Name = "JS_Search1View"
        Me.dgvShiftID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvShiftID.OptionsView.ShowGroupPanel = False
        '
        'HR_frmEmpMode
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(752, 561)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "HR_frmEmpMode"
        Me.Text = "Chế độ khác"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.nudBonusHour.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbTimeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbKindID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKindName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmpName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmpID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkShiftID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvShiftID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents txtEmpID As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbProjectID As Welvotro.Libs.JS_Label
    Friend WithEvents txtEmpName As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtRemark As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl4 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtKindName As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl7 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbKindID As Welvotro.Libs.JS_Combo
    Friend WithEvents txtRowID As Welvotro.Libs.JS_TextBox
    Friend WithEvents cldDate2 As Welvotro.Libs.JS_DateEdit
    Friend WithEvents cldDate1 As Welvotro.Libs.JS_DateEdit
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents nudBonusHour As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbTimeID As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents slkShiftID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvShiftID As Welvotro.Libs.JS_GridView
End Class
