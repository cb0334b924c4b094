<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_frmDebtAdd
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_frmDebtAdd))
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtInvForm = New Welvotro.Libs.JS_TextBox()
        Me.slkProjID = New Welvotro.Libs.JS_Search()
        Me.dgvProjID = New Welvotro.Libs.JS_GridView()
        Me.slkStaffID = New Welvotro.Libs.JS_Search()
        Me.dgvStaffID = New Welvotro.Libs.JS_GridView()
        Me.slkDebtObjID = New Welvotro.Libs.JS_Search()
        Me.dgvDebtObjID = New Welvotro.Libs.JS_GridView()
        Me.slkDealObjID = New Welvotro.Libs.JS_Search()
        Me.dgvDealObjID = New Welvotro.Libs.JS_GridView()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
        Me.txtTransName = New Welvotro.Libs.JS_TextBox()
        Me.cmbTransID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.btnAutoID = New Welvotro.Libs.JS_Button()
        Me.txtRefID = New Welvotro.Libs.JS_TextBox()
        Me.cldInvDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl21 = New Welvotro.Libs.JS_Label()
        Me.LabelControl20 = New Welvotro.Libs.JS_Label()
        Me.LabelControl19 = New Welvotro.Libs.JS_Label()
        Me.nudDisPer = New Welvotro.Libs.JS_CalcEdit()
        Me.cldDueDate = New Welvotro.Libs.JS_DateEdit()
        Me.cldDisDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl18 = New Welvotro.Libs.JS_Label()
        Me.LabelControl17 = New Welvotro.Libs.JS_Label()
        Me.LabelControl16 = New Welvotro.Libs.JS_Label()
        Me.cldRefDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl14 = New Welvotro.Libs.JS_Label()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.LabelControl11 = New Welvotro.Libs.JS_Label()
        Me.txtInvNo = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.cmbDebtAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.nudOrglRate = New Welvotro.Libs.JS_CalcEdit()
        Me.cmbOrglID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.cmbiData = New Welvotro.Libs.JS_Combo()
        Me.cldDebtDate = New Welvotro.Libs.JS_DateEdit()
        Me.lbliData = New Welvotro.Libs.JS_Label()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.txtInvRemark = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo()
        Me.txtInvSeri = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtInvForm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkProjID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvProjID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkStaffID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvStaffID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkDebtObjID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDebtObjID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkDealObjID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDealObjID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTransName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTransID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRefID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldInvDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldInvDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDisPer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDueDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDueDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDisDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDisDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldRefDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldRefDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDebtAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOrglRate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOrglID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDebtDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDebtDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvSeri.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtInvForm)
        Me.JS_PanelControl1.Controls.Add(Me.slkProjID)
        Me.JS_PanelControl1.Controls.Add(Me.slkStaffID)
        Me.JS_PanelControl1.Controls.Add(Me.slkDebtObjID)
        Me.JS_PanelControl1.Controls.Add(Me.slkDealObjID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl10)
        Me.JS_PanelControl1.Controls.Add(Me.txtTransName)
        Me.JS_PanelControl1.Controls.Add(Me.cmbTransID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl9)
        Me.JS_PanelControl1.Controls.Add(Me.btnAutoID)
        Me.JS_PanelControl1.Controls.Add(Me.txtRefID)
        Me.JS_PanelControl1.Controls.Add(Me.cldInvDate)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl21)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl20)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl19)
        Me.JS_PanelControl1.Controls.Add(Me.nudDisPer)
        Me.JS_PanelControl1.Controls.Add(Me.cldDueDate)
        Me.JS_PanelControl1.Controls.Add(Me.cldDisDate)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl18)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl17)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl16)
        Me.JS_PanelControl1.Controls.Add(Me.cldRefDate)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl14)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl12)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl11)
        Me.JS_PanelControl1.Controls.Add(Me.txtInvNo)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl8)
        Me.JS_PanelControl1.Controls.Add(Me.cmbDebtAcctID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl7)
        Me.JS_PanelControl1.Controls.Add(Me.nudOrglRate)
        Me.JS_PanelControl1.Controls.Add(Me.cmbOrglID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl6)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl5)
        Me.JS_PanelControl1.Controls.Add(Me.cmbiData)
        Me.JS_PanelControl1.Controls.Add(Me.cldDebtDate)
        Me.JS_PanelControl1.Controls.Add(Me.lbliData)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Controls.Add(Me.txtInvRemark)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.cmbBranchID)
        Me.JS_PanelControl1.Controls.Add(Me.txtInvSeri)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(558, 254)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtInvForm
        '
        Me.txtInvForm.EditValue = ""
        Me.txtInvForm.EnterMoveNextControl = True
        Me.txtInvForm.IsASCII = False
        Me.txtInvForm.IsCanEdit = True
        Me.txtInvForm.Location = New System.Drawing.Point(376, 84)
        Me.txtInvForm.Name = "txtInvForm"
        Me.txtInvForm.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInvForm.Properties.MaxLength = 20
        Me.txtInvForm.Size = New System.Drawing.Size(91, 20)
        Me.txtInvForm.TabIndex = 30
        '
        'slkProjID
        '
        Me.slkProjID.EnterMoveNextControl = True
        Me.slkProjID.IsCanEdit = True
        Me.slkProjID.IsMenuHide = False
        Me.slkProjID.Location = New System.Drawing.Point(125, 176)
        Me.slkProjID.Name = "slkProjID"
        Me.slkProjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkProjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkProjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkProjID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkProjID.Properties.NullText = ""
        Me.slkProjID.Properties.PopupView = Me.dgvProjID
        Me.slkProjID.Size = New System.Drawing.Size(134, 20)
        Me.slkProjID.TabIndex = 26
        '
        'dgvProjID
        '
        Me.dgvProjID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvProjID.Name = "dgvProjID"
        Me.dgvProjID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvProjID.OptionsView.ShowGroupPanel = False
        '
        'slkStaffID
        '
        Me.slkStaffID.EnterMoveNextControl = True
        Me.slkStaffID.IsCanEdit = True
        Me.slkStaffID.IsMenuHide = False
        Me.slkStaffID.Location = New System.Drawing.Point(125, 130)
        Me.slkStaffID.Name = "slkStaffID"
        Me.slkStaffID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkStaffID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkStaffID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkStaffID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkStaffID.Properties.NullText = ""
        Me.slkStaffID.Properties.PopupView = Me.dgvStaffID
        Me.slkStaffID.Properties.ShowClearButton = False
        Me.slkStaffID.Properties.ValidateOnEnterKey = True
        Me.slkStaffID.Size = New System.Drawing.Size(134, 20)
        Me.slkStaffID.TabIndex = 22
        '
        'dgvStaffID
        '
        Me.dgvStaffID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvStaffID.Name = "dgvStaffID"
        Me.dgvStaffID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvStaffID.OptionsView.ShowGroupPanel = False
        '
        'slkDebtObjID
        '
        Me.slkDebtObjID.EnterMoveNextControl = True
        Me.slkDebtObjID.IsCanEdit = True
        Me.slkDebtObjID.IsMenuHide = False
        Me.slkDebtObjID.Location = New System.Drawing.Point(125, 107)
        Me.slkDebtObjID.Name = "slkDebtObjID"
        Me.slkDebtObjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDebtObjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDebtObjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkDebtObjID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkDebtObjID.Properties.NullText = ""
        Me.slkDebtObjID.Properties.PopupView = Me.dgvDebtObjID
        Me.slkDebtObjID.Properties.ShowClearButton = False
        Me.slkDebtObjID.Properties.ValidateOnEnterKey = True
        Me.slkDebtObjID.Size = New System.Drawing.Size(134, 20)
        Me.slkDebtObjID.TabIndex = 20
        '
        'dgvDebtObjID
        '
        Me.dgvDebtObjID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvDebtObjID.Name = "dgvDebtObjID"
        Me.dgvDebtObjID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvDebtObjID.OptionsView.ShowGroupPanel = False
        '
        'slkDealObjID
        '
        Me.slkDealObjID.EnterMoveNextControl = True
        Me.slkDealObjID.IsCanEdit = True
        Me.slkDealObjID.IsMenuHide = False
        Me.slkDealObjID.Location = New System.Drawing.Point(125, 84)
        Me.slkDealObjID.Name = "slkDealObjID"
        Me.slkDealObjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDealObjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDealObjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkDealObjID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkDealObjID.Properties.NullText = ""
        Me.slkDealObjID.Properties.PopupView = Me.dgvDealObjID
        Me.slkDealObjID.Properties.ShowClearButton = False
        Me.slkDealObjID.Properties.ValidateOnEnterKey = True
        Me.slkDealObjID.Size = New System.Drawing.Size(134, 20)
        Me.slkDealObjID.TabIndex = 18
        '
        'dgvDealObjID
        '
        Me.dgvDealObjID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvDealObjID.Name = "dgvDealObjID"
        Me.dgvDealObjID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvDealObjID.OptionsView.ShowGroupPanel = False
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(15, 133)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(85, 14)
        Me.LabelControl10.TabIndex = 21
        Me.LabelControl10.Text = "N.viên QL c.nợ:"
        '
        'txtTransName
        '
        Me.txtTransName.EditValue = ""
        Me.txtTransName.Enabled = False
        Me.txtTransName.EnterMoveNextControl = True
        Me.txtTransName.IsASCII = False
        Me.txtTransName.IsCanEdit = False
        Me.txtTransName.Location = New System.Drawing.Point(422, 38)
        Me.txtTransName.Name = "txtTransName"
        Me.txtTransName.Properties.MaxLength = 20
        Me.txtTransName.Properties.ReadOnly = True
        Me.txtTransName.Size = New System.Drawing.Size(121, 20)
        Me.txtTransName.TabIndex = 11
        '
        'cmbTransID
        '
        Me.cmbTransID.EditValue = ""
        Me.cmbTransID.Enabled = False
        Me.cmbTransID.EnterMoveNextControl = True
        Me.cmbTransID.IsCanEdit = False
        Me.cmbTransID.IsMenuHide = False
        Me.cmbTransID.Location = New System.Drawing.Point(359, 38)
        Me.cmbTransID.Name = "cmbTransID"
        Me.cmbTransID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbTransID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbTransID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbTransID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbTransID.Properties.MaxLength = 20
        Me.cmbTransID.Properties.NullText = ""
        Me.cmbTransID.Size = New System.Drawing.Size(60, 20)
        Me.cmbTransID.TabIndex = 10
        Me.cmbTransID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(292, 41)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl9.TabIndex = 9
        Me.LabelControl9.Text = "Nghiệp vụ:"
        '
        'btnAutoID
        '
        Me.btnAutoID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAutoID.ImageOptions.Image = CType(resources.GetObject("btnAutoID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAutoID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAutoID.IsCanEdit = False
        Me.btnAutoID.Location = New System.Drawing.Point(264, 15)
        Me.btnAutoID.MenuStrip = Nothing
        Me.btnAutoID.Name = "btnAutoID"
        Me.btnAutoID.Size = New System.Drawing.Size(20, 20)
        Me.btnAutoID.TabIndex = 2
        Me.btnAutoID.TabStop = False
        '
        'txtRefID
        '
        Me.txtRefID.EditValue = ""
        Me.txtRefID.EnterMoveNextControl = True
        Me.txtRefID.IsASCII = True
        Me.txtRefID.IsCanEdit = True
        Me.txtRefID.Location = New System.Drawing.Point(125, 15)
        Me.txtRefID.Name = "txtRefID"
        Me.txtRefID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRefID.Properties.MaxLength = 15
        Me.txtRefID.Size = New System.Drawing.Size(134, 20)
        Me.txtRefID.TabIndex = 1
        '
        'cldInvDate
        '
        Me.cldInvDate.EditValue = Nothing
        Me.cldInvDate.EnterMoveNextControl = True
        Me.cldInvDate.IsCanEdit = True
        Me.cldInvDate.Location = New System.Drawing.Point(390, 130)
        Me.cldInvDate.Name = "cldInvDate"
        Me.cldInvDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldInvDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldInvDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldInvDate.Size = New System.Drawing.Size(153, 20)
        Me.cldInvDate.TabIndex = 35
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(292, 133)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(81, 14)
        Me.LabelControl21.TabIndex = 34
        Me.LabelControl21.Text = "Ngày Hóa đơn:"
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(292, 110)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(67, 14)
        Me.LabelControl20.TabIndex = 32
        Me.LabelControl20.Text = "Số hóa đơn:"
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(292, 87)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(78, 14)
        Me.LabelControl19.TabIndex = 29
        Me.LabelControl19.Text = "Mẫu - Ký hiệu:"
        '
        'nudDisPer
        '
        Me.nudDisPer.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDisPer.EnterMoveNextControl = True
        Me.nudDisPer.FormatString = "N2"
        Me.nudDisPer.IsCanEdit = True
        Me.nudDisPer.Location = New System.Drawing.Point(390, 199)
        Me.nudDisPer.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudDisPer.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDisPer.Name = "nudDisPer"
        Me.nudDisPer.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudDisPer.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudDisPer.Properties.DisplayFormat.FormatString = "N2"
        Me.nudDisPer.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDisPer.Properties.EditFormat.FormatString = "N2"
        Me.nudDisPer.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDisPer.Properties.ShowCloseButton = True
        Me.nudDisPer.Size = New System.Drawing.Size(60, 20)
        Me.nudDisPer.TabIndex = 41
        Me.nudDisPer.ToolTip = "Phần trăm chiết khấu"
        '
        'cldDueDate
        '
        Me.cldDueDate.EditValue = New Date(0L)
        Me.cldDueDate.EnterMoveNextControl = True
        Me.cldDueDate.IsCanEdit = True
        Me.cldDueDate.Location = New System.Drawing.Point(390, 176)
        Me.cldDueDate.Name = "cldDueDate"
        Me.cldDueDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDueDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDueDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDueDate.Size = New System.Drawing.Size(153, 20)
        Me.cldDueDate.TabIndex = 39
        '
        'cldDisDate
        '
        Me.cldDisDate.EditValue = New Date(0L)
        Me.cldDisDate.EnterMoveNextControl = True
        Me.cldDisDate.IsCanEdit = True
        Me.cldDisDate.Location = New System.Drawing.Point(390, 153)
        Me.cldDisDate.Name = "cldDisDate"
        Me.cldDisDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDisDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDisDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDisDate.Size = New System.Drawing.Size(153, 20)
        Me.cldDisDate.TabIndex = 37
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(292, 202)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(78, 14)
        Me.LabelControl18.TabIndex = 40
        Me.LabelControl18.Text = "% chiếc khấu:"
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(292, 179)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(90, 14)
        Me.LabelControl17.TabIndex = 38
        Me.LabelControl17.Text = "Hạn thanh toán:"
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(292, 156)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(86, 14)
        Me.LabelControl16.TabIndex = 36
        Me.LabelControl16.Text = "Hạn chiết khấu:"
        '
        'cldRefDate
        '
        Me.cldRefDate.EditValue = Nothing
        Me.cldRefDate.EnterMoveNextControl = True
        Me.cldRefDate.IsCanEdit = True
        Me.cldRefDate.Location = New System.Drawing.Point(125, 38)
        Me.cldRefDate.Name = "cldRefDate"
        Me.cldRefDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldRefDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldRefDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldRefDate.Size = New System.Drawing.Size(134, 20)
        Me.cldRefDate.TabIndex = 8
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(15, 41)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl14.TabIndex = 7
        Me.LabelControl14.Text = "Ngày chứng từ:"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(15, 18)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(102, 14)
        Me.LabelControl12.TabIndex = 0
        Me.LabelControl12.Text = "Số chứng từ c.nợ:"
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(15, 179)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(97, 14)
        Me.LabelControl11.TabIndex = 25
        Me.LabelControl11.Text = "Công trình dự án:"
        '
        'txtInvNo
        '
        Me.txtInvNo.EditValue = ""
        Me.txtInvNo.EnterMoveNextControl = True
        Me.txtInvNo.IsASCII = False
        Me.txtInvNo.IsCanEdit = True
        Me.txtInvNo.Location = New System.Drawing.Point(390, 107)
        Me.txtInvNo.Name = "txtInvNo"
        Me.txtInvNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInvNo.Properties.MaxLength = 20
        Me.txtInvNo.Size = New System.Drawing.Size(153, 20)
        Me.txtInvNo.TabIndex = 33
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(16, 225)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(102, 14)
        Me.LabelControl8.TabIndex = 27
        Me.LabelControl8.Text = "Nội dung/diễn giải:"
        '
        'cmbDebtAcctID
        '
        Me.cmbDebtAcctID.EditValue = ""
        Me.cmbDebtAcctID.Enabled = False
        Me.cmbDebtAcctID.EnterMoveNextControl = True
        Me.cmbDebtAcctID.IsCanEdit = False
        Me.cmbDebtAcctID.IsMenuHide = False
        Me.cmbDebtAcctID.Location = New System.Drawing.Point(125, 153)
        Me.cmbDebtAcctID.Name = "cmbDebtAcctID"
        Me.cmbDebtAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDebtAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDebtAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDebtAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbDebtAcctID.Properties.MaxLength = 20
        Me.cmbDebtAcctID.Properties.NullText = ""
        Me.cmbDebtAcctID.Size = New System.Drawing.Size(134, 20)
        Me.cmbDebtAcctID.TabIndex = 24
        Me.cmbDebtAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(15, 156)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(106, 14)
        Me.LabelControl7.TabIndex = 23
        Me.LabelControl7.Text = "Tài khoản công nợ:"
        '
        'nudOrglRate
        '
        Me.nudOrglRate.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudOrglRate.EnterMoveNextControl = True
        Me.nudOrglRate.FormatString = "N2"
        Me.nudOrglRate.IsCanEdit = True
        Me.nudOrglRate.Location = New System.Drawing.Point(422, 61)
        Me.nudOrglRate.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudOrglRate.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudOrglRate.Name = "nudOrglRate"
        Me.nudOrglRate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudOrglRate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudOrglRate.Properties.DisplayFormat.FormatString = "N2"
        Me.nudOrglRate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOrglRate.Properties.EditFormat.FormatString = "N2"
        Me.nudOrglRate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOrglRate.Properties.ShowCloseButton = True
        Me.nudOrglRate.Size = New System.Drawing.Size(121, 20)
        Me.nudOrglRate.TabIndex = 16
        Me.nudOrglRate.ToolTip = "Tỷ giá nguyên tệ"
        '
        'cmbOrglID
        '
        Me.cmbOrglID.EditValue = ""
        Me.cmbOrglID.EnterMoveNextControl = True
        Me.cmbOrglID.IsCanEdit = True
        Me.cmbOrglID.IsMenuHide = False
        Me.cmbOrglID.Location = New System.Drawing.Point(359, 61)
        Me.cmbOrglID.Name = "cmbOrglID"
        Me.cmbOrglID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOrglID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOrglID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbOrglID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbOrglID.Properties.MaxLength = 3
        Me.cmbOrglID.Properties.NullText = ""
        Me.cmbOrglID.Size = New System.Drawing.Size(60, 20)
        Me.cmbOrglID.TabIndex = 15
        Me.cmbOrglID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(15, 110)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl6.TabIndex = 19
        Me.LabelControl6.Text = "Đối tượng c.nợ:"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(292, 64)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl5.TabIndex = 14
        Me.LabelControl5.Text = "Nguyên Tệ:"
        '
        'cmbiData
        '
        Me.cmbiData.EditValue = ""
        Me.cmbiData.EnterMoveNextControl = True
        Me.cmbiData.IsCanEdit = True
        Me.cmbiData.IsMenuHide = False
        Me.cmbiData.Location = New System.Drawing.Point(493, 15)
        Me.cmbiData.Name = "cmbiData"
        Me.cmbiData.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbiData.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiData.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiData.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiData.Properties.MaxLength = 10
        Me.cmbiData.Properties.NullText = ""
        Me.cmbiData.Size = New System.Drawing.Size(50, 20)
        Me.cmbiData.TabIndex = 6
        Me.cmbiData.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'cldDebtDate
        '
        Me.cldDebtDate.EditValue = New Date(2016, 7, 20, 0, 0, 0, 0)
        Me.cldDebtDate.EnterMoveNextControl = True
        Me.cldDebtDate.IsCanEdit = True
        Me.cldDebtDate.Location = New System.Drawing.Point(125, 61)
        Me.cldDebtDate.Name = "cldDebtDate"
        Me.cldDebtDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDebtDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDebtDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDebtDate.Size = New System.Drawing.Size(134, 20)
        Me.cldDebtDate.TabIndex = 13
        '
        'lbliData
        '
        Me.lbliData.Location = New System.Drawing.Point(425, 18)
        Me.lbliData.Name = "lbliData"
        Me.lbliData.Size = New System.Drawing.Size(65, 14)
        Me.lbliData.TabIndex = 5
        Me.lbliData.Text = "Lớp dữ liệu:"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(15, 64)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl3.TabIndex = 12
        Me.LabelControl3.Text = "Ngày công nợ:"
        '
        'txtInvRemark
        '
        Me.txtInvRemark.EditValue = ""
        Me.txtInvRemark.EnterMoveNextControl = True
        Me.txtInvRemark.IsASCII = False
        Me.txtInvRemark.IsCanEdit = True
        Me.txtInvRemark.Location = New System.Drawing.Point(125, 222)
        Me.txtInvRemark.Name = "txtInvRemark"
        Me.txtInvRemark.Properties.MaxLength = 250
        Me.txtInvRemark.Size = New System.Drawing.Size(418, 20)
        Me.txtInvRemark.TabIndex = 28
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(15, 87)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(96, 14)
        Me.LabelControl2.TabIndex = 17
        Me.LabelControl2.Text = "Đối tượng g.dịch:"
        '
        'cmbBranchID
        '
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(359, 15)
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(60, 20)
        Me.cmbBranchID.TabIndex = 4
        Me.cmbBranchID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'txtInvSeri
        '
        Me.txtInvSeri.EditValue = ""
        Me.txtInvSeri.EnterMoveNextControl = True
        Me.txtInvSeri.IsASCII = False
        Me.txtInvSeri.IsCanEdit = True
        Me.txtInvSeri.Location = New System.Drawing.Point(473, 84)
        Me.txtInvSeri.Name = "txtInvSeri"
        Me.txtInvSeri.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInvSeri.Properties.MaxLength = 20
        Me.txtInvSeri.Size = New System.Drawing.Size(70, 20)
        Me.txtInvSeri.TabIndex = 31
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(292, 18)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl1.TabIndex = 3
        Me.LabelControl1.Text = "Đơn vị:"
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
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 261)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(558, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'AP_frmDebtAdd
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(564, 302)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "AP_frmDebtAdd"
        Me.Text = "Thêm nhanh Chứng từ công nợ"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtInvForm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkProjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvProjID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkStaffID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvStaffID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkDebtObjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDebtObjID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkDealObjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDealObjID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTransName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbTransID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRefID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldInvDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldInvDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDisPer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDueDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDueDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDisDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDisDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldRefDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldRefDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDebtAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOrglRate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbOrglID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDebtDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDebtDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvSeri.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents LabelControl10 As Welvotro.Libs.JS_Label
    Friend WithEvents txtTransName As Welvotro.Libs.JS_TextBox
    Friend WithEvents cmbTransID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl9 As Welvotro.Libs.JS_Label
    Friend WithEvents btnAutoID As Welvotro.Libs.JS_Button
    Friend WithEvents txtRefID As Welvotro.Libs.JS_TextBox
    Friend WithEvents cldInvDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl21 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl20 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl19 As Welvotro.Libs.JS_Label
    Friend WithEvents nudDisPer As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents cldDueDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents cldDisDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl18 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl17 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl16 As Welvotro.Libs.JS_Label
    Friend WithEvents cldRefDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl14 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl12 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl11 As Welvotro.Libs.JS_Label
    Friend WithEvents txtInvNo As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl8 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbDebtAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl7 As Welvotro.Libs.JS_Label
    Friend WithEvents nudOrglRate As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents cmbOrglID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl6 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl5 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbiData As Welvotro.Libs.JS_Combo
    Friend WithEvents cldDebtDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents lbliData As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents txtInvRemark As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbBranchID As Welvotro.Libs.JS_Combo
    Friend WithEvents txtInvSeri As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents slkStaffID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvStaffID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkDebtObjID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvDebtObjID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkDealObjID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvDealObjID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkProjID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvProjID As Welvotro.Libs.JS_GridView
    Friend WithEvents txtInvForm As Welvotro.Libs.JS_TextBox
End Class
