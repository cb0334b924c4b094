<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PM_ucSetup
    Inherits DevExpress.XtraEditors.XtraUserControl

    'XtraUserControl overrides dispose to clean up the component list.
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
        Me.JS_GroupControl4 = New Welvotro.Libs.JS_GroupControl()
        Me.chkIsMonPVI = New Welvotro.Libs.JS_CheckBox()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.nudiEarlyPVI = New Welvotro.Libs.JS_CalcEdit()
        Me.chkIsLockPPM = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsUsePPM = New Welvotro.Libs.JS_CheckBox()
        Me.cmbNoneVatAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.chkIsCRS = New Welvotro.Libs.JS_CheckBox()
        Me.dgcSetup = New Welvotro.Libs.JS_GridControl()
        Me.dgvSetup = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl4.SuspendLayout()
        CType(Me.chkIsMonPVI.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiEarlyPVI.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLockPPM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsUsePPM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbNoneVatAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsCRS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl4
        '
        Me.JS_GroupControl4.Controls.Add(Me.chkIsMonPVI)
        Me.JS_GroupControl4.Controls.Add(Me.JS_Label6)
        Me.JS_GroupControl4.Controls.Add(Me.nudiEarlyPVI)
        Me.JS_GroupControl4.Controls.Add(Me.chkIsLockPPM)
        Me.JS_GroupControl4.Controls.Add(Me.chkIsUsePPM)
        Me.JS_GroupControl4.Controls.Add(Me.cmbNoneVatAcctID)
        Me.JS_GroupControl4.Controls.Add(Me.LabelControl12)
        Me.JS_GroupControl4.Controls.Add(Me.chkIsCRS)
        Me.JS_GroupControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl4.IsCanEdit = False
        Me.JS_GroupControl4.Location = New System.Drawing.Point(0, 0)
        Me.JS_GroupControl4.Name = "JS_GroupControl4"
        Me.JS_GroupControl4.Size = New System.Drawing.Size(911, 141)
        Me.JS_GroupControl4.TabIndex = 0
        Me.JS_GroupControl4.Text = "Thông số"
        Me.JS_GroupControl4.Value = CType(0, Byte)
        '
        'chkIsMonPVI
        '
        Me.chkIsMonPVI.EnterMoveNextControl = True
        Me.chkIsMonPVI.IsCanEdit = True
        Me.chkIsMonPVI.Location = New System.Drawing.Point(362, 83)
        Me.chkIsMonPVI.Name = "chkIsMonPVI"
        Me.chkIsMonPVI.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsMonPVI.Properties.Appearance.Options.UseFont = True
        Me.chkIsMonPVI.Properties.AutoHeight = False
        Me.chkIsMonPVI.Properties.AutoWidth = True
        Me.chkIsMonPVI.Properties.Caption = "Cho phép nhận hóa đơn trượt tháng so với phiếu nhập"
        Me.chkIsMonPVI.Size = New System.Drawing.Size(325, 20)
        Me.chkIsMonPVI.TabIndex = 8
        Me.chkIsMonPVI.Value = 0
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(362, 61)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(249, 14)
        Me.JS_Label6.TabIndex = 6
        Me.JS_Label6.Text = "Cho phép nhận hđơn trước nhập kho (ngày):"
        '
        'nudiEarlyPVI
        '
        Me.nudiEarlyPVI.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiEarlyPVI.EnterMoveNextControl = True
        Me.nudiEarlyPVI.FormatString = "N0"
        Me.nudiEarlyPVI.IsCanEdit = True
        Me.nudiEarlyPVI.Location = New System.Drawing.Point(617, 58)
        Me.nudiEarlyPVI.MaxValue = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudiEarlyPVI.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiEarlyPVI.Name = "nudiEarlyPVI"
        Me.nudiEarlyPVI.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiEarlyPVI.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiEarlyPVI.Properties.Appearance.Options.UseFont = True
        Me.nudiEarlyPVI.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.nudiEarlyPVI.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiEarlyPVI.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiEarlyPVI.Properties.EditFormat.FormatString = "N0"
        Me.nudiEarlyPVI.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiEarlyPVI.Properties.ShowCloseButton = True
        Me.nudiEarlyPVI.Size = New System.Drawing.Size(61, 20)
        Me.nudiEarlyPVI.TabIndex = 7
        Me.nudiEarlyPVI.ToolTipAnchor = DevExpress.Utils.ToolTipAnchor.Cursor
        Me.nudiEarlyPVI.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'chkIsLockPPM
        '
        Me.chkIsLockPPM.EnterMoveNextControl = True
        Me.chkIsLockPPM.IsCanEdit = True
        Me.chkIsLockPPM.Location = New System.Drawing.Point(37, 58)
        Me.chkIsLockPPM.Name = "chkIsLockPPM"
        Me.chkIsLockPPM.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsLockPPM.Properties.Appearance.Options.UseFont = True
        Me.chkIsLockPPM.Properties.AutoHeight = False
        Me.chkIsLockPPM.Properties.AutoWidth = True
        Me.chkIsLockPPM.Properties.Caption = "Khóa giá mua (cấm sửa)"
        Me.chkIsLockPPM.Size = New System.Drawing.Size(155, 20)
        Me.chkIsLockPPM.TabIndex = 1
        Me.chkIsLockPPM.Value = 0
        '
        'chkIsUsePPM
        '
        Me.chkIsUsePPM.EnterMoveNextControl = True
        Me.chkIsUsePPM.IsCanEdit = True
        Me.chkIsUsePPM.Location = New System.Drawing.Point(15, 33)
        Me.chkIsUsePPM.Name = "chkIsUsePPM"
        Me.chkIsUsePPM.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsUsePPM.Properties.Appearance.Options.UseFont = True
        Me.chkIsUsePPM.Properties.AutoHeight = False
        Me.chkIsUsePPM.Properties.AutoWidth = True
        Me.chkIsUsePPM.Properties.Caption = "Sử dụng chính sách giá mua"
        Me.chkIsUsePPM.Size = New System.Drawing.Size(177, 20)
        Me.chkIsUsePPM.TabIndex = 0
        Me.chkIsUsePPM.Value = 0
        '
        'cmbNoneVatAcctID
        '
        Me.cmbNoneVatAcctID.ComboID = Nothing
        Me.cmbNoneVatAcctID.DataSource = Nothing
        Me.cmbNoneVatAcctID.EditValue = ""
        Me.cmbNoneVatAcctID.EnterMoveNextControl = True
        Me.cmbNoneVatAcctID.IsCanEdit = True
        Me.cmbNoneVatAcctID.IsMenuHide = False
        Me.cmbNoneVatAcctID.Location = New System.Drawing.Point(617, 33)
        Me.cmbNoneVatAcctID.MenuID = ""
        Me.cmbNoneVatAcctID.Name = "cmbNoneVatAcctID"
        Me.cmbNoneVatAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbNoneVatAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbNoneVatAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.cmbNoneVatAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbNoneVatAcctID.Properties.MaxLength = 5
        Me.cmbNoneVatAcctID.Properties.NullText = ""
        Me.cmbNoneVatAcctID.Size = New System.Drawing.Size(90, 20)
        Me.cmbNoneVatAcctID.TabIndex = 5
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Location = New System.Drawing.Point(362, 36)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(240, 14)
        Me.LabelControl12.TabIndex = 4
        Me.LabelControl12.Text = "Tài khoản tạm treo Vat chưa xuất hóa đơn:"
        '
        'chkIsCRS
        '
        Me.chkIsCRS.EnterMoveNextControl = True
        Me.chkIsCRS.IsCanEdit = True
        Me.chkIsCRS.Location = New System.Drawing.Point(15, 83)
        Me.chkIsCRS.Name = "chkIsCRS"
        Me.chkIsCRS.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsCRS.Properties.Appearance.Options.UseFont = True
        Me.chkIsCRS.Properties.AutoHeight = False
        Me.chkIsCRS.Properties.AutoWidth = True
        Me.chkIsCRS.Properties.Caption = "Xác nhận thực nhập cho: Lô, Seri"
        Me.chkIsCRS.Size = New System.Drawing.Size(207, 20)
        Me.chkIsCRS.TabIndex = 3
        Me.chkIsCRS.Value = 0
        '
        'dgcSetup
        '
        Me.dgcSetup.Location = New System.Drawing.Point(199, 222)
        Me.dgcSetup.MainView = Me.dgvSetup
        Me.dgcSetup.Name = "dgcSetup"
        Me.dgcSetup.Size = New System.Drawing.Size(400, 200)
        Me.dgcSetup.TabIndex = 1
        Me.dgcSetup.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvSetup})
        '
        'dgvSetup
        '
        Me.dgvSetup.GridControl = Me.dgcSetup
        Me.dgvSetup.Name = "dgvSetup"
        '
        'PM_ucSetup
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgcSetup)
        Me.Controls.Add(Me.JS_GroupControl4)
        Me.Name = "PM_ucSetup"
        Me.Size = New System.Drawing.Size(911, 401)
        CType(Me.JS_GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl4.ResumeLayout(False)
        Me.JS_GroupControl4.PerformLayout()
        CType(Me.chkIsMonPVI.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiEarlyPVI.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLockPPM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsUsePPM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbNoneVatAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsCRS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcSetup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSetup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_GroupControl4 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents cmbNoneVatAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl12 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsCRS As Welvotro.Libs.JS_CheckBox
    Friend WithEvents dgcSetup As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvSetup As Welvotro.Libs.JS_GridView
    Friend WithEvents chkIsLockPPM As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsUsePPM As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsMonPVI As Welvotro.Libs.JS_CheckBox
    Friend WithEvents JS_Label6 As Welvotro.Libs.JS_Label
    Friend WithEvents nudiEarlyPVI As Welvotro.Libs.JS_CalcEdit
End Class
