<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_frmDebtBal
    Inherits Libs.JS_Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_frmDebtBal))
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridBand()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.btnMO = New Welvotro.Libs.JS_Button()
        Me.txtMO = New Welvotro.Libs.JS_TextButton()
        Me.chkIsShowZero = New Welvotro.Libs.JS_CheckBox()
        Me.btnSO = New Welvotro.Libs.JS_Button()
        Me.btnPO = New Welvotro.Libs.JS_Button()
        Me.txtSO = New Welvotro.Libs.JS_TextButton()
        Me.txtPO = New Welvotro.Libs.JS_TextButton()
        Me.nudSelectedBase = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.nudSelectedOrgl = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.nudDebtLimitAP = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.nudDebtLimitAR = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.txtDebtAcctID = New Welvotro.Libs.JS_TextBox()
        Me.btnAdd = New Welvotro.Libs.JS_Button()
        Me.btnCalc = New Welvotro.Libs.JS_Button()
        Me.txtObjectName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtObjectID = New Welvotro.Libs.JS_TextBox()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.txtMO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsShowZero.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSelectedBase.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSelectedOrgl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDebtLimitAP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDebtLimitAR.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDebtAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Collapsed = True
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.dgcList)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.JS_GroupControl1)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.JS_FindBar1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1038, 517)
        Me.SplitContainerControl1.SplitterPosition = 265
        Me.SplitContainerControl1.TabIndex = 0
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(0, 144)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(1033, 373)
        Me.dgcList.TabIndex = 1
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.IsCustomSelection = False
        Me.dgvList.Name = "dgvList"
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.Appearance.Options.UseFont = True
        Me.JS_GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.JS_GroupControl1.Controls.Add(Me.btnMO)
        Me.JS_GroupControl1.Controls.Add(Me.txtMO)
        Me.JS_GroupControl1.Controls.Add(Me.chkIsShowZero)
        Me.JS_GroupControl1.Controls.Add(Me.btnSO)
        Me.JS_GroupControl1.Controls.Add(Me.btnPO)
        Me.JS_GroupControl1.Controls.Add(Me.txtSO)
        Me.JS_GroupControl1.Controls.Add(Me.txtPO)
        Me.JS_GroupControl1.Controls.Add(Me.nudSelectedBase)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl4)
        Me.JS_GroupControl1.Controls.Add(Me.nudSelectedOrgl)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl6)
        Me.JS_GroupControl1.Controls.Add(Me.nudDebtLimitAP)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl5)
        Me.JS_GroupControl1.Controls.Add(Me.nudDebtLimitAR)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl3)
        Me.JS_GroupControl1.Controls.Add(Me.txtDebtAcctID)
        Me.JS_GroupControl1.Controls.Add(Me.btnAdd)
        Me.JS_GroupControl1.Controls.Add(Me.btnCalc)
        Me.JS_GroupControl1.Controls.Add(Me.txtObjectName)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl1)
        Me.JS_GroupControl1.Controls.Add(Me.txtObjectID)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_GroupControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 8)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(1033, 144)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "Thông tin công nợ"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'btnMO
        '
        Me.btnMO.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMO.Appearance.Options.UseFont = True
        Me.btnMO.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnMO.ImageOptions.Image = CType(resources.GetObject("btnMO.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMO.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnMO.IsCanEdit = False
        Me.btnMO.Location = New System.Drawing.Point(730, 81)
        Me.btnMO.MenuStrip = Nothing
        Me.btnMO.Name = "btnMO"
        Me.btnMO.Size = New System.Drawing.Size(20, 20)
        Me.btnMO.TabIndex = 20
        '
        'txtMO
        '
        Me.txtMO.EditValue = ""
        Me.txtMO.Location = New System.Drawing.Point(601, 81)
        Me.txtMO.Name = "txtMO"
        Me.txtMO.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMO.Properties.Appearance.Options.UseFont = True
        Me.txtMO.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtMO.Properties.NullValuePrompt = "Đơn đặt GC"
        Me.txtMO.Properties.NullValuePromptShowForEmptyValue = True
        Me.txtMO.Size = New System.Drawing.Size(126, 20)
        Me.txtMO.TabIndex = 19
        Me.txtMO.ToolTip = "Chi ứng trước cho Đơn đặt gia công"
        '
        'chkIsShowZero
        '
        Me.chkIsShowZero.EnterMoveNextControl = True
        Me.chkIsShowZero.IsCanEdit = False
        Me.chkIsShowZero.Location = New System.Drawing.Point(140, 105)
        Me.chkIsShowZero.Name = "chkIsShowZero"
        Me.chkIsShowZero.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsShowZero.Properties.Appearance.Options.UseFont = True
        Me.chkIsShowZero.Properties.AutoHeight = False
        Me.chkIsShowZero.Properties.AutoWidth = True
        Me.chkIsShowZero.Properties.Caption = "Hiện tất cả chứng từ hết số dư"
        Me.chkIsShowZero.Size = New System.Drawing.Size(196, 20)
        Me.chkIsShowZero.TabIndex = 18
        Me.chkIsShowZero.Value = 0
        '
        'btnSO
        '
        Me.btnSO.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSO.Appearance.Options.UseFont = True
        Me.btnSO.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnSO.ImageOptions.Image = CType(resources.GetObject("btnSO.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSO.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnSO.IsCanEdit = False
        Me.btnSO.Location = New System.Drawing.Point(730, 105)
        Me.btnSO.MenuStrip = Nothing
        Me.btnSO.Name = "btnSO"
        Me.btnSO.Size = New System.Drawing.Size(20, 20)
        Me.btnSO.TabIndex = 17
        '
        'btnPO
        '
        Me.btnPO.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPO.Appearance.Options.UseFont = True
        Me.btnPO.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnPO.ImageOptions.Image = CType(resources.GetObject("btnPO.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPO.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnPO.IsCanEdit = False
        Me.btnPO.Location = New System.Drawing.Point(730, 57)
        Me.btnPO.MenuStrip = Nothing
        Me.btnPO.Name = "btnPO"
        Me.btnPO.Size = New System.Drawing.Size(20, 20)
        Me.btnPO.TabIndex = 15
        '
        'txtSO
        '
        Me.txtSO.EditValue = ""
        Me.txtSO.Location = New System.Drawing.Point(601, 105)
        Me.txtSO.Name = "txtSO"
        Me.txtSO.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSO.Properties.Appearance.Options.UseFont = True
        Me.txtSO.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSO.Properties.NullValuePrompt = "Số đơn hàng"
        Me.txtSO.Properties.NullValuePromptShowForEmptyValue = True
        Me.txtSO.Size = New System.Drawing.Size(126, 20)
        Me.txtSO.TabIndex = 16
        Me.txtSO.ToolTip = "Thu ứng trước cho SO"
        '
        'txtPO
        '
        Me.txtPO.EditValue = ""
        Me.txtPO.Location = New System.Drawing.Point(601, 57)
        Me.txtPO.Name = "txtPO"
        Me.txtPO.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPO.Properties.Appearance.Options.UseFont = True
        Me.txtPO.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPO.Properties.NullValuePrompt = "Số đơn đặt hàng"
        Me.txtPO.Properties.NullValuePromptShowForEmptyValue = True
        Me.txtPO.Size = New System.Drawing.Size(126, 20)
        Me.txtPO.TabIndex = 14
        Me.txtPO.ToolTip = "Chi ứng trước cho PO"
        '
        'nudSelectedBase
        '
        Me.nudSelectedBase.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSelectedBase.EnterMoveNextControl = True
        Me.nudSelectedBase.FormatString = "N2"
        Me.nudSelectedBase.IsCanEdit = False
        Me.nudSelectedBase.Location = New System.Drawing.Point(425, 81)
        Me.nudSelectedBase.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudSelectedBase.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudSelectedBase.Name = "nudSelectedBase"
        Me.nudSelectedBase.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudSelectedBase.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSelectedBase.Properties.Appearance.Options.UseFont = True
        Me.nudSelectedBase.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudSelectedBase.Properties.DisplayFormat.FormatString = "N2"
        Me.nudSelectedBase.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSelectedBase.Properties.EditFormat.FormatString = "N2"
        Me.nudSelectedBase.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSelectedBase.Properties.ReadOnly = True
        Me.nudSelectedBase.Properties.ShowCloseButton = True
        Me.nudSelectedBase.Size = New System.Drawing.Size(150, 20)
        Me.nudSelectedBase.TabIndex = 11
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(298, 84)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(121, 14)
        Me.LabelControl4.TabIndex = 10
        Me.LabelControl4.Text = "Số tiền đã chọn (HT):"
        '
        'nudSelectedOrgl
        '
        Me.nudSelectedOrgl.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSelectedOrgl.EnterMoveNextControl = True
        Me.nudSelectedOrgl.FormatString = "N2"
        Me.nudSelectedOrgl.IsCanEdit = False
        Me.nudSelectedOrgl.Location = New System.Drawing.Point(425, 57)
        Me.nudSelectedOrgl.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudSelectedOrgl.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudSelectedOrgl.Name = "nudSelectedOrgl"
        Me.nudSelectedOrgl.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudSelectedOrgl.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSelectedOrgl.Properties.Appearance.Options.UseFont = True
        Me.nudSelectedOrgl.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudSelectedOrgl.Properties.DisplayFormat.FormatString = "N2"
        Me.nudSelectedOrgl.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSelectedOrgl.Properties.EditFormat.FormatString = "N2"
        Me.nudSelectedOrgl.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSelectedOrgl.Properties.ReadOnly = True
        Me.nudSelectedOrgl.Properties.ShowCloseButton = True
        Me.nudSelectedOrgl.Size = New System.Drawing.Size(150, 20)
        Me.nudSelectedOrgl.TabIndex = 7
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Location = New System.Drawing.Point(299, 61)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(121, 14)
        Me.LabelControl6.TabIndex = 6
        Me.LabelControl6.Text = "Số tiền đã chọn (NT):"
        '
        'nudDebtLimitAP
        '
        Me.nudDebtLimitAP.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDebtLimitAP.EnterMoveNextControl = True
        Me.nudDebtLimitAP.FormatString = "N2"
        Me.nudDebtLimitAP.IsCanEdit = False
        Me.nudDebtLimitAP.Location = New System.Drawing.Point(140, 81)
        Me.nudDebtLimitAP.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudDebtLimitAP.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudDebtLimitAP.Name = "nudDebtLimitAP"
        Me.nudDebtLimitAP.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudDebtLimitAP.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDebtLimitAP.Properties.Appearance.Options.UseFont = True
        Me.nudDebtLimitAP.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudDebtLimitAP.Properties.DisplayFormat.FormatString = "N2"
        Me.nudDebtLimitAP.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDebtLimitAP.Properties.EditFormat.FormatString = "N2"
        Me.nudDebtLimitAP.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDebtLimitAP.Properties.ReadOnly = True
        Me.nudDebtLimitAP.Properties.ShowCloseButton = True
        Me.nudDebtLimitAP.Size = New System.Drawing.Size(150, 20)
        Me.nudDebtLimitAP.TabIndex = 9
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(14, 84)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(117, 14)
        Me.LabelControl5.TabIndex = 8
        Me.LabelControl5.Text = "Hạn mức CN phải trả:"
        '
        'nudDebtLimitAR
        '
        Me.nudDebtLimitAR.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDebtLimitAR.EnterMoveNextControl = True
        Me.nudDebtLimitAR.FormatString = "N2"
        Me.nudDebtLimitAR.IsCanEdit = False
        Me.nudDebtLimitAR.Location = New System.Drawing.Point(140, 55)
        Me.nudDebtLimitAR.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudDebtLimitAR.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudDebtLimitAR.Name = "nudDebtLimitAR"
        Me.nudDebtLimitAR.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudDebtLimitAR.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDebtLimitAR.Properties.Appearance.Options.UseFont = True
        Me.nudDebtLimitAR.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudDebtLimitAR.Properties.DisplayFormat.FormatString = "N2"
        Me.nudDebtLimitAR.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDebtLimitAR.Properties.EditFormat.FormatString = "N2"
        Me.nudDebtLimitAR.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDebtLimitAR.Properties.ReadOnly = True
        Me.nudDebtLimitAR.Properties.ShowCloseButton = True
        Me.nudDebtLimitAR.Size = New System.Drawing.Size(150, 20)
        Me.nudDebtLimitAR.TabIndex = 5
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(14, 59)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(121, 14)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Hạn mức CN phải thu:"
        '
        'txtDebtAcctID
        '
        Me.txtDebtAcctID.EditValue = ""
        Me.txtDebtAcctID.EnterMoveNextControl = True
        Me.txtDebtAcctID.IsASCII = False
        Me.txtDebtAcctID.IsCanEdit = False
        Me.txtDebtAcctID.Location = New System.Drawing.Point(513, 29)
        Me.txtDebtAcctID.Name = "txtDebtAcctID"
        Me.txtDebtAcctID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDebtAcctID.Properties.Appearance.Options.UseFont = True
        Me.txtDebtAcctID.Properties.ReadOnly = True
        Me.txtDebtAcctID.Size = New System.Drawing.Size(60, 20)
        Me.txtDebtAcctID.TabIndex = 3
        '
        'btnAdd
        '
        Me.btnAdd.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Appearance.Options.UseFont = True
        Me.btnAdd.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnAdd.ImageOptions.Image = CType(resources.GetObject("btnAdd.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAdd.IsCanEdit = False
        Me.btnAdd.Location = New System.Drawing.Point(601, 29)
        Me.btnAdd.MenuStrip = Nothing
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(149, 20)
        Me.btnAdd.TabIndex = 13
        Me.btnAdd.Text = "Thêm mới C.Từ C.Nợ"
        '
        'btnCalc
        '
        Me.btnCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Appearance.Options.UseFont = True
        Me.btnCalc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnCalc.ImageOptions.Image = CType(resources.GetObject("btnCalc.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCalc.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnCalc.IsCanEdit = False
        Me.btnCalc.Location = New System.Drawing.Point(425, 105)
        Me.btnCalc.MenuStrip = Nothing
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(150, 20)
        Me.btnCalc.TabIndex = 12
        Me.btnCalc.Text = "Tính lại số dư C.Nợ"
        '
        'txtObjectName
        '
        Me.txtObjectName.EditValue = ""
        Me.txtObjectName.EnterMoveNextControl = True
        Me.txtObjectName.IsASCII = False
        Me.txtObjectName.IsCanEdit = False
        Me.txtObjectName.Location = New System.Drawing.Point(201, 29)
        Me.txtObjectName.Name = "txtObjectName"
        Me.txtObjectName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObjectName.Properties.Appearance.Options.UseFont = True
        Me.txtObjectName.Properties.ReadOnly = True
        Me.txtObjectName.Size = New System.Drawing.Size(309, 20)
        Me.txtObjectName.TabIndex = 2
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(14, 33)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Đối tượng:"
        '
        'txtObjectID
        '
        Me.txtObjectID.EditValue = ""
        Me.txtObjectID.EnterMoveNextControl = True
        Me.txtObjectID.IsASCII = False
        Me.txtObjectID.IsCanEdit = False
        Me.txtObjectID.Location = New System.Drawing.Point(78, 29)
        Me.txtObjectID.Name = "txtObjectID"
        Me.txtObjectID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObjectID.Properties.Appearance.Options.UseFont = True
        Me.txtObjectID.Properties.ReadOnly = True
        Me.txtObjectID.Size = New System.Drawing.Size(120, 20)
        Me.txtObjectID.TabIndex = 1
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_FindBar1.Appearance.Options.UseFont = True
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.IsExcelUpdate = False
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(0, 0)
        Me.JS_FindBar1.TabIndex = 0
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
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
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Chọn"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 520)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveVisible = False
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1038, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'AP_frmDebtBal
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1044, 561)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "AP_frmDebtBal"
        Me.Text = "Chứng từ công nợ"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.txtMO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsShowZero.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSelectedBase.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSelectedOrgl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDebtLimitAP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDebtLimitAR.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDebtAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridBand
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents JS_FindBar1 As Libs.JS_FindBar
    Friend WithEvents btnAdd As Libs.JS_Button
    Friend WithEvents btnCalc As Libs.JS_Button
    Friend WithEvents txtObjectName As Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents txtObjectID As Libs.JS_TextBox
    Friend WithEvents txtDebtAcctID As Libs.JS_TextBox
    Friend WithEvents nudSelectedBase As Libs.JS_CalcEdit
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents nudSelectedOrgl As Libs.JS_CalcEdit
    Friend WithEvents LabelControl6 As Libs.JS_Label
    Friend WithEvents nudDebtLimitAP As Libs.JS_CalcEdit
    Friend WithEvents LabelControl5 As Libs.JS_Label
    Friend WithEvents nudDebtLimitAR As Libs.JS_CalcEdit
    Friend WithEvents LabelControl3 As Libs.JS_Label
    Friend WithEvents txtSO As Libs.JS_TextButton
    Friend WithEvents txtPO As Libs.JS_TextButton
    Friend WithEvents btnPO As Libs.JS_Button
    Friend WithEvents btnSO As Libs.JS_Button
    Friend WithEvents chkIsShowZero As Libs.JS_CheckBox
    Friend WithEvents btnMO As Libs.JS_Button
    Friend WithEvents txtMO As Libs.JS_TextButton
End Class
