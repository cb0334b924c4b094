<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SM_ucSetup
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.JS_GroupControl2 = New Welvotro.Libs.JS_GroupControl()
        Me.chkIsMonSVI = New Welvotro.Libs.JS_CheckBox()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.nudiEarlySVI = New Welvotro.Libs.JS_CalcEdit()
        Me.cmbComExpAcctID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.chkIsDisPost = New Welvotro.Libs.JS_CheckBox()
        Me.cmbNoneVatAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl11 = New Welvotro.Libs.JS_Label()
        Me.chkIsCRS = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsUseSPD = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsUseSPM = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsOverSO = New Welvotro.Libs.JS_CheckBox()
        Me.dgcSetup = New Welvotro.Libs.JS_GridControl()
        Me.dgvSetup = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl2.SuspendLayout()
        CType(Me.chkIsMonSVI.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiEarlySVI.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbComExpAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsDisPost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbNoneVatAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsCRS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsUseSPD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsUseSPM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsOverSO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl2
        '
        Me.JS_GroupControl2.Controls.Add(Me.chkIsMonSVI)
        Me.JS_GroupControl2.Controls.Add(Me.JS_Label6)
        Me.JS_GroupControl2.Controls.Add(Me.nudiEarlySVI)
        Me.JS_GroupControl2.Controls.Add(Me.cmbComExpAcctID)
        Me.JS_GroupControl2.Controls.Add(Me.JS_Label1)
        Me.JS_GroupControl2.Controls.Add(Me.chkIsDisPost)
        Me.JS_GroupControl2.Controls.Add(Me.cmbNoneVatAcctID)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl11)
        Me.JS_GroupControl2.Controls.Add(Me.chkIsCRS)
        Me.JS_GroupControl2.Controls.Add(Me.chkIsUseSPD)
        Me.JS_GroupControl2.Controls.Add(Me.chkIsUseSPM)
        Me.JS_GroupControl2.Controls.Add(Me.chkIsOverSO)
        Me.JS_GroupControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl2.IsCanEdit = False
        Me.JS_GroupControl2.Location = New System.Drawing.Point(0, 0)
        Me.JS_GroupControl2.Name = "JS_GroupControl2"
        Me.JS_GroupControl2.Size = New System.Drawing.Size(1100, 200)
        Me.JS_GroupControl2.TabIndex = 0
        Me.JS_GroupControl2.Text = "Thông số"
        Me.JS_GroupControl2.Value = CType(0, Byte)
        '
        'chkIsMonSVI
        '
        Me.chkIsMonSVI.EnterMoveNextControl = True
        Me.chkIsMonSVI.IsCanEdit = True
        Me.chkIsMonSVI.Location = New System.Drawing.Point(338, 105)
        Me.chkIsMonSVI.Name = "chkIsMonSVI"
        Me.chkIsMonSVI.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsMonSVI.Properties.Appearance.Options.UseFont = True
        Me.chkIsMonSVI.Properties.AutoHeight = False
        Me.chkIsMonSVI.Properties.AutoWidth = True
        Me.chkIsMonSVI.Properties.Caption = "Cho phép xuất hóa đơn trượt tháng so với phiếu xuất"
        Me.chkIsMonSVI.Size = New System.Drawing.Size(319, 20)
        Me.chkIsMonSVI.TabIndex = 11
        Me.chkIsMonSVI.Value = 0
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(338, 83)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(260, 14)
        Me.JS_Label6.TabIndex = 9
        Me.JS_Label6.Text = "Cho phép xuất hóa đơn trước xuất kho (ngày):"
        '
        'nudiEarlySVI
        '
        Me.nudiEarlySVI.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiEarlySVI.EnterMoveNextControl = True
        Me.nudiEarlySVI.FormatString = "N0"
        Me.nudiEarlySVI.IsCanEdit = True
        Me.nudiEarlySVI.Location = New System.Drawing.Point(613, 80)
        Me.nudiEarlySVI.MaxValue = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudiEarlySVI.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiEarlySVI.Name = "nudiEarlySVI"
        Me.nudiEarlySVI.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiEarlySVI.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiEarlySVI.Properties.Appearance.Options.UseFont = True
        Me.nudiEarlySVI.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.nudiEarlySVI.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiEarlySVI.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiEarlySVI.Properties.EditFormat.FormatString = "N0"
        Me.nudiEarlySVI.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiEarlySVI.Properties.ShowCloseButton = True
        Me.nudiEarlySVI.Size = New System.Drawing.Size(61, 20)
        Me.nudiEarlySVI.TabIndex = 10
        Me.nudiEarlySVI.ToolTipAnchor = DevExpress.Utils.ToolTipAnchor.Cursor
        Me.nudiEarlySVI.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'cmbComExpAcctID
        '
        Me.cmbComExpAcctID.ComboID = Nothing
        Me.cmbComExpAcctID.DataSource = Nothing
        Me.cmbComExpAcctID.EditValue = ""
        Me.cmbComExpAcctID.EnterMoveNextControl = True
        Me.cmbComExpAcctID.IsCanEdit = True
        Me.cmbComExpAcctID.IsMenuHide = False
        Me.cmbComExpAcctID.Location = New System.Drawing.Point(584, 55)
        Me.cmbComExpAcctID.MenuID = ""
        Me.cmbComExpAcctID.Name = "cmbComExpAcctID"
        Me.cmbComExpAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbComExpAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbComExpAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cmbComExpAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbComExpAcctID.Properties.MaxLength = 5
        Me.cmbComExpAcctID.Properties.NullText = ""
        Me.cmbComExpAcctID.Size = New System.Drawing.Size(90, 20)
        Me.cmbComExpAcctID.TabIndex = 8
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(338, 58)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(211, 14)
        Me.JS_Label1.TabIndex = 7
        Me.JS_Label1.Text = "Tài khoản hạch toán chi phí hoa hồng:"
        '
        'chkIsDisPost
        '
        Me.chkIsDisPost.EnterMoveNextControl = True
        Me.chkIsDisPost.IsCanEdit = True
        Me.chkIsDisPost.Location = New System.Drawing.Point(20, 105)
        Me.chkIsDisPost.Name = "chkIsDisPost"
        Me.chkIsDisPost.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsDisPost.Properties.Appearance.Options.UseFont = True
        Me.chkIsDisPost.Properties.AutoHeight = False
        Me.chkIsDisPost.Properties.AutoWidth = True
        Me.chkIsDisPost.Properties.Caption = "Hạch toán CK ngay giảm vào công nợ"
        Me.chkIsDisPost.Size = New System.Drawing.Size(228, 20)
        Me.chkIsDisPost.TabIndex = 3
        Me.chkIsDisPost.ToolTip = "K0 tick: Trừ CK trước khi hạch toán (Nợ 131/Có 511)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tick: Hạch toán CK gi" &
    "ảm công nợ (Nợ 131/Có 511; Nợ 521/Có 131)"
        Me.chkIsDisPost.Value = 0
        '
        'cmbNoneVatAcctID
        '
        Me.cmbNoneVatAcctID.ComboID = Nothing
        Me.cmbNoneVatAcctID.DataSource = Nothing
        Me.cmbNoneVatAcctID.EditValue = ""
        Me.cmbNoneVatAcctID.EnterMoveNextControl = True
        Me.cmbNoneVatAcctID.IsCanEdit = True
        Me.cmbNoneVatAcctID.IsMenuHide = False
        Me.cmbNoneVatAcctID.Location = New System.Drawing.Point(584, 30)
        Me.cmbNoneVatAcctID.MenuID = ""
        Me.cmbNoneVatAcctID.Name = "cmbNoneVatAcctID"
        Me.cmbNoneVatAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbNoneVatAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbNoneVatAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cmbNoneVatAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbNoneVatAcctID.Properties.MaxLength = 5
        Me.cmbNoneVatAcctID.Properties.NullText = ""
        Me.cmbNoneVatAcctID.Size = New System.Drawing.Size(90, 20)
        Me.cmbNoneVatAcctID.TabIndex = 6
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Location = New System.Drawing.Point(338, 33)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(240, 14)
        Me.LabelControl11.TabIndex = 5
        Me.LabelControl11.Text = "Tài khoản tạm treo Vat chưa xuất hóa đơn:"
        '
        'chkIsCRS
        '
        Me.chkIsCRS.EnterMoveNextControl = True
        Me.chkIsCRS.IsCanEdit = True
        Me.chkIsCRS.Location = New System.Drawing.Point(20, 131)
        Me.chkIsCRS.Name = "chkIsCRS"
        Me.chkIsCRS.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsCRS.Properties.Appearance.Options.UseFont = True
        Me.chkIsCRS.Properties.AutoHeight = False
        Me.chkIsCRS.Properties.AutoWidth = True
        Me.chkIsCRS.Properties.Caption = "Xác nhận thực xuất cho: Lô, Seri"
        Me.chkIsCRS.Size = New System.Drawing.Size(204, 20)
        Me.chkIsCRS.TabIndex = 4
        Me.chkIsCRS.Value = 0
        '
        'chkIsUseSPD
        '
        Me.chkIsUseSPD.EnterMoveNextControl = True
        Me.chkIsUseSPD.IsCanEdit = True
        Me.chkIsUseSPD.Location = New System.Drawing.Point(20, 80)
        Me.chkIsUseSPD.Name = "chkIsUseSPD"
        Me.chkIsUseSPD.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsUseSPD.Properties.Appearance.Options.UseFont = True
        Me.chkIsUseSPD.Properties.AutoHeight = False
        Me.chkIsUseSPD.Properties.AutoWidth = True
        Me.chkIsUseSPD.Properties.Caption = "Sử dụng chính sách chiết khấu"
        Me.chkIsUseSPD.Size = New System.Drawing.Size(192, 20)
        Me.chkIsUseSPD.TabIndex = 2
        Me.chkIsUseSPD.Value = 0
        '
        'chkIsUseSPM
        '
        Me.chkIsUseSPM.EnterMoveNextControl = True
        Me.chkIsUseSPM.IsCanEdit = True
        Me.chkIsUseSPM.Location = New System.Drawing.Point(20, 55)
        Me.chkIsUseSPM.Name = "chkIsUseSPM"
        Me.chkIsUseSPM.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsUseSPM.Properties.Appearance.Options.UseFont = True
        Me.chkIsUseSPM.Properties.AutoHeight = False
        Me.chkIsUseSPM.Properties.AutoWidth = True
        Me.chkIsUseSPM.Properties.Caption = "Sử dụng chính sách giá bán"
        Me.chkIsUseSPM.Size = New System.Drawing.Size(174, 20)
        Me.chkIsUseSPM.TabIndex = 1
        Me.chkIsUseSPM.Value = 0
        '
        'chkIsOverSO
        '
        Me.chkIsOverSO.EnterMoveNextControl = True
        Me.chkIsOverSO.IsCanEdit = True
        Me.chkIsOverSO.Location = New System.Drawing.Point(20, 30)
        Me.chkIsOverSO.Name = "chkIsOverSO"
        Me.chkIsOverSO.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsOverSO.Properties.Appearance.Options.UseFont = True
        Me.chkIsOverSO.Properties.AutoHeight = False
        Me.chkIsOverSO.Properties.AutoWidth = True
        Me.chkIsOverSO.Properties.Caption = "Cấm giao hàng quá lượng đặt hàng (+ % dung sai)"
        Me.chkIsOverSO.Size = New System.Drawing.Size(302, 20)
        Me.chkIsOverSO.TabIndex = 0
        Me.chkIsOverSO.Value = 0
        '
        'dgcSetup
        '
        Me.dgcSetup.Location = New System.Drawing.Point(233, 206)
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
        'SM_ucSetup
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgcSetup)
        Me.Controls.Add(Me.JS_GroupControl2)
        Me.Name = "SM_ucSetup"
        Me.Size = New System.Drawing.Size(1100, 387)
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl2.ResumeLayout(False)
        Me.JS_GroupControl2.PerformLayout()
        CType(Me.chkIsMonSVI.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiEarlySVI.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbComExpAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsDisPost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbNoneVatAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsCRS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsUseSPD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsUseSPM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsOverSO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcSetup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSetup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_GroupControl2 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents cmbNoneVatAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl11 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsCRS As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsUseSPD As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsUseSPM As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsOverSO As Welvotro.Libs.JS_CheckBox
    Friend WithEvents dgcSetup As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvSetup As Welvotro.Libs.JS_GridView
    Friend WithEvents chkIsDisPost As Welvotro.Libs.JS_CheckBox
    Friend WithEvents cmbComExpAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsMonSVI As Welvotro.Libs.JS_CheckBox
    Friend WithEvents JS_Label6 As Welvotro.Libs.JS_Label
    Friend WithEvents nudiEarlySVI As Welvotro.Libs.JS_CalcEdit
End Class
