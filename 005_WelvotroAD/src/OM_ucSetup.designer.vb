<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OM_ucSetup
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.JS_GroupControl7 = New Welvotro.Libs.JS_GroupControl()
        Me.slkItemID = New Welvotro.Libs.JS_Search()
        Me.dgvItemID = New Welvotro.Libs.JS_GridView()
        Me.chkIsMonOVF = New Welvotro.Libs.JS_CheckBox()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.nudiEarlyOVF = New Welvotro.Libs.JS_CalcEdit()
        Me.chkIsLossOF = New Welvotro.Libs.JS_CheckBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.chkIsScrapOF = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsLossOE = New Welvotro.Libs.JS_CheckBox()
        Me.cmbNoneVatAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl13 = New Welvotro.Libs.JS_Label()
        Me.dgcSetupOM = New Welvotro.Libs.JS_GridControl()
        Me.dgvSetupOM = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_GroupControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl7.SuspendLayout()
        CType(Me.slkItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsMonOVF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiEarlyOVF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLossOF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsScrapOF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLossOE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbNoneVatAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcSetupOM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSetupOM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl7
        '
        Me.JS_GroupControl7.Controls.Add(Me.slkItemID)
        Me.JS_GroupControl7.Controls.Add(Me.chkIsMonOVF)
        Me.JS_GroupControl7.Controls.Add(Me.JS_Label6)
        Me.JS_GroupControl7.Controls.Add(Me.nudiEarlyOVF)
        Me.JS_GroupControl7.Controls.Add(Me.chkIsLossOF)
        Me.JS_GroupControl7.Controls.Add(Me.JS_Label3)
        Me.JS_GroupControl7.Controls.Add(Me.chkIsScrapOF)
        Me.JS_GroupControl7.Controls.Add(Me.chkIsLossOE)
        Me.JS_GroupControl7.Controls.Add(Me.cmbNoneVatAcctID)
        Me.JS_GroupControl7.Controls.Add(Me.LabelControl13)
        Me.JS_GroupControl7.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl7.IsCanEdit = False
        Me.JS_GroupControl7.Location = New System.Drawing.Point(0, 0)
        Me.JS_GroupControl7.Name = "JS_GroupControl7"
        Me.JS_GroupControl7.Size = New System.Drawing.Size(1000, 156)
        Me.JS_GroupControl7.TabIndex = 0
        Me.JS_GroupControl7.Text = "Thông số"
        Me.JS_GroupControl7.Value = CType(0, Byte)
        '
        'slkItemID
        '
        Me.slkItemID.EnterMoveNextControl = True
        Me.slkItemID.IsCanEdit = True
        Me.slkItemID.IsMenuHide = False
        Me.slkItemID.Location = New System.Drawing.Point(265, 54)
        Me.slkItemID.Name = "slkItemID"
        Me.slkItemID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkItemID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkItemID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.slkItemID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.slkItemID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkItemID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkItemID.Properties.NullText = ""
        Me.slkItemID.Properties.PopupView = Me.dgvItemID
        Me.slkItemID.Properties.ShowClearButton = False
        Me.slkItemID.Properties.ShowNullValuePrompt = CType((DevExpress.XtraEditors.ShowNullValuePromptOptions.NullValue Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorFocused), DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.slkItemID.Properties.ValidateOnEnterKey = True
        Me.slkItemID.Size = New System.Drawing.Size(100, 20)
        Me.slkItemID.TabIndex = 3
        '
        'dgvItemID
        '
        Me.dgvItemID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvItemID.Name = "dgvItemID"
        Me.dgvItemID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvItemID.OptionsView.ShowGroupPanel = False
        '
        'chkIsMonOVF
        '
        Me.chkIsMonOVF.EnterMoveNextControl = True
        Me.chkIsMonOVF.IsCanEdit = True
        Me.chkIsMonOVF.Location = New System.Drawing.Point(20, 104)
        Me.chkIsMonOVF.Name = "chkIsMonOVF"
        Me.chkIsMonOVF.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsMonOVF.Properties.Appearance.Options.UseFont = True
        Me.chkIsMonOVF.Properties.AutoHeight = False
        Me.chkIsMonOVF.Properties.AutoWidth = True
        Me.chkIsMonOVF.Properties.Caption = "Cho phép nhận hóa đơn trượt tháng so với phiếu nhập"
        Me.chkIsMonOVF.Size = New System.Drawing.Size(325, 20)
        Me.chkIsMonOVF.TabIndex = 6
        Me.chkIsMonOVF.Value = 0
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(20, 81)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(249, 14)
        Me.JS_Label6.TabIndex = 4
        Me.JS_Label6.Text = "Cho phép nhận hđơn trước nhập kho (ngày):"
        '
        'nudiEarlyOVF
        '
        Me.nudiEarlyOVF.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiEarlyOVF.EnterMoveNextControl = True
        Me.nudiEarlyOVF.FormatString = "N0"
        Me.nudiEarlyOVF.IsCanEdit = True
        Me.nudiEarlyOVF.Location = New System.Drawing.Point(275, 78)
        Me.nudiEarlyOVF.MaxValue = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudiEarlyOVF.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiEarlyOVF.Name = "nudiEarlyOVF"
        Me.nudiEarlyOVF.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiEarlyOVF.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiEarlyOVF.Properties.Appearance.Options.UseFont = True
        Me.nudiEarlyOVF.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiEarlyOVF.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiEarlyOVF.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiEarlyOVF.Properties.EditFormat.FormatString = "N0"
        Me.nudiEarlyOVF.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiEarlyOVF.Properties.ShowCloseButton = True
        Me.nudiEarlyOVF.Size = New System.Drawing.Size(61, 20)
        Me.nudiEarlyOVF.TabIndex = 5
        Me.nudiEarlyOVF.ToolTipAnchor = DevExpress.Utils.ToolTipAnchor.Cursor
        Me.nudiEarlyOVF.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'chkIsLossOF
        '
        Me.chkIsLossOF.EnterMoveNextControl = True
        Me.chkIsLossOF.IsCanEdit = True
        Me.chkIsLossOF.Location = New System.Drawing.Point(371, 78)
        Me.chkIsLossOF.Name = "chkIsLossOF"
        Me.chkIsLossOF.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsLossOF.Properties.Appearance.Options.UseFont = True
        Me.chkIsLossOF.Properties.AutoHeight = False
        Me.chkIsLossOF.Properties.AutoWidth = True
        Me.chkIsLossOF.Properties.Caption = "Trừ NL sử dụng bao gồm cả % hao hụt"
        Me.chkIsLossOF.Size = New System.Drawing.Size(241, 20)
        Me.chkIsLossOF.TabIndex = 9
        Me.chkIsLossOF.Value = 0
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(20, 57)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(231, 14)
        Me.JS_Label3.TabIndex = 2
        Me.JS_Label3.Text = "Mã (dịch vụ) điều chỉnh công nợ gia công:"
        '
        'chkIsScrapOF
        '
        Me.chkIsScrapOF.EnterMoveNextControl = True
        Me.chkIsScrapOF.IsCanEdit = True
        Me.chkIsScrapOF.Location = New System.Drawing.Point(371, 54)
        Me.chkIsScrapOF.Name = "chkIsScrapOF"
        Me.chkIsScrapOF.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsScrapOF.Properties.Appearance.Options.UseFont = True
        Me.chkIsScrapOF.Properties.AutoHeight = False
        Me.chkIsScrapOF.Properties.AutoWidth = True
        Me.chkIsScrapOF.Properties.Caption = "Nhập SP bao gồm % dự phòng"
        Me.chkIsScrapOF.Size = New System.Drawing.Size(195, 20)
        Me.chkIsScrapOF.TabIndex = 8
        Me.chkIsScrapOF.Value = 0
        '
        'chkIsLossOE
        '
        Me.chkIsLossOE.EnterMoveNextControl = True
        Me.chkIsLossOE.IsCanEdit = True
        Me.chkIsLossOE.Location = New System.Drawing.Point(371, 30)
        Me.chkIsLossOE.Name = "chkIsLossOE"
        Me.chkIsLossOE.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsLossOE.Properties.Appearance.Options.UseFont = True
        Me.chkIsLossOE.Properties.AutoHeight = False
        Me.chkIsLossOE.Properties.AutoWidth = True
        Me.chkIsLossOE.Properties.Caption = "Xuất NL bao gồm cả % hao hụt"
        Me.chkIsLossOE.Size = New System.Drawing.Size(197, 20)
        Me.chkIsLossOE.TabIndex = 7
        Me.chkIsLossOE.Value = 0
        '
        'cmbNoneVatAcctID
        '
        Me.cmbNoneVatAcctID.ComboID = Nothing
        Me.cmbNoneVatAcctID.DataSource = Nothing
        Me.cmbNoneVatAcctID.EditValue = ""
        Me.cmbNoneVatAcctID.EnterMoveNextControl = True
        Me.cmbNoneVatAcctID.IsCanEdit = True
        Me.cmbNoneVatAcctID.IsMenuHide = False
        Me.cmbNoneVatAcctID.Location = New System.Drawing.Point(265, 30)
        Me.cmbNoneVatAcctID.MenuID = ""
        Me.cmbNoneVatAcctID.Name = "cmbNoneVatAcctID"
        Me.cmbNoneVatAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbNoneVatAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbNoneVatAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbNoneVatAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbNoneVatAcctID.Properties.MaxLength = 5
        Me.cmbNoneVatAcctID.Properties.NullText = ""
        Me.cmbNoneVatAcctID.Size = New System.Drawing.Size(100, 20)
        Me.cmbNoneVatAcctID.TabIndex = 1
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Location = New System.Drawing.Point(20, 33)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(240, 14)
        Me.LabelControl13.TabIndex = 0
        Me.LabelControl13.Text = "Tài khoản tạm treo Vat chưa xuất hóa đơn:"
        '
        'dgcSetupOM
        '
        Me.dgcSetupOM.Location = New System.Drawing.Point(171, 262)
        Me.dgcSetupOM.MainView = Me.dgvSetupOM
        Me.dgcSetupOM.Name = "dgcSetupOM"
        Me.dgcSetupOM.Size = New System.Drawing.Size(400, 149)
        Me.dgcSetupOM.TabIndex = 1
        Me.dgcSetupOM.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvSetupOM})
        '
        'dgvSetupOM
        '
        Me.dgvSetupOM.GridControl = Me.dgcSetupOM
        Me.dgvSetupOM.Name = "dgvSetupOM"
        '
        'OM_ucSetup
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgcSetupOM)
        Me.Controls.Add(Me.JS_GroupControl7)
        Me.Name = "OM_ucSetup"
        Me.Size = New System.Drawing.Size(1000, 414)
        CType(Me.JS_GroupControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl7.ResumeLayout(False)
        Me.JS_GroupControl7.PerformLayout()
        CType(Me.slkItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsMonOVF.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiEarlyOVF.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLossOF.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsScrapOF.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLossOE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbNoneVatAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcSetupOM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSetupOM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_GroupControl7 As Libs.JS_GroupControl
    Friend WithEvents chkIsScrapOF As Libs.JS_CheckBox
    Friend WithEvents chkIsLossOE As Libs.JS_CheckBox
    Friend WithEvents cmbNoneVatAcctID As Libs.JS_Combo
    Friend WithEvents LabelControl13 As Libs.JS_Label
    Friend WithEvents dgcSetupOM As Libs.JS_GridControl
    Friend WithEvents dgvSetupOM As Libs.JS_GridView
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents chkIsLossOF As Libs.JS_CheckBox
    Friend WithEvents chkIsMonOVF As Libs.JS_CheckBox
    Friend WithEvents JS_Label6 As Libs.JS_Label
    Friend WithEvents nudiEarlyOVF As Libs.JS_CalcEdit
    Friend WithEvents slkItemID As Libs.JS_Search
    Friend WithEvents dgvItemID As Libs.JS_GridView
End Class
