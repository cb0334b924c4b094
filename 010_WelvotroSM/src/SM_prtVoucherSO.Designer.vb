<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SM_prtVoucherSO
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SM_prtVoucherSO))
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.cmbReportID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.nudMargin = New Welvotro.Libs.JS_CalcEdit()
        Me.lblMargin = New Welvotro.Libs.JS_Label()
        Me.cmbBankAcnoID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.btnEdit = New Welvotro.Libs.JS_Button()
        Me.cmbSigner = New Welvotro.Libs.JS_Combo()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.optReport = New Welvotro.Libs.JS_RadioGroup()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.cmbReportID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMargin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBankAcnoID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbSigner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optReport.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseVisible = True
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 185)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PrintText1 = "Xem In"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(318, 38)
        Me.JS_PrintBar1.TabIndex = 1
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.cmbReportID)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label3)
        Me.JS_GroupControl1.Controls.Add(Me.nudMargin)
        Me.JS_GroupControl1.Controls.Add(Me.lblMargin)
        Me.JS_GroupControl1.Controls.Add(Me.cmbBankAcnoID)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label2)
        Me.JS_GroupControl1.Controls.Add(Me.btnEdit)
        Me.JS_GroupControl1.Controls.Add(Me.cmbSigner)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label1)
        Me.JS_GroupControl1.Controls.Add(Me.optReport)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(318, 179)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "Chọn mẫu in"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'cmbReportID
        '
        Me.cmbReportID.ComboID = ""
        Me.cmbReportID.DataSource = Nothing
        Me.cmbReportID.EditValue = ""
        Me.cmbReportID.EnterMoveNextControl = True
        Me.cmbReportID.IsCanEdit = False
        Me.cmbReportID.IsMenuHide = False
        Me.cmbReportID.Location = New System.Drawing.Point(68, 142)
        Me.cmbReportID.MenuID = ""
        Me.cmbReportID.Name = "cmbReportID"
        Me.cmbReportID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbReportID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbReportID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbReportID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReportID.Properties.Appearance.Options.UseFont = True
        Me.cmbReportID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbReportID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbReportID.Properties.DropDownRows = 10
        Me.cmbReportID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbReportID.Size = New System.Drawing.Size(220, 20)
        Me.cmbReportID.TabIndex = 8
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(24, 145)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label3.TabIndex = 7
        Me.JS_Label3.Text = "Mẫu in:"
        '
        'nudMargin
        '
        Me.nudMargin.EditValue = CType(0D, Decimal)
        Me.nudMargin.EnterMoveNextControl = True
        Me.nudMargin.FormatString = "N1"
        Me.nudMargin.IsCanEdit = False
        Me.nudMargin.Location = New System.Drawing.Point(241, 61)
        Me.nudMargin.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudMargin.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudMargin.Name = "nudMargin"
        Me.nudMargin.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudMargin.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMargin.Properties.Appearance.Options.UseFont = True
        Me.nudMargin.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudMargin.Properties.DisplayFormat.FormatString = "N1"
        Me.nudMargin.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudMargin.Properties.EditFormat.FormatString = "N1"
        Me.nudMargin.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudMargin.Properties.ShowCloseButton = True
        Me.nudMargin.Size = New System.Drawing.Size(47, 20)
        Me.nudMargin.TabIndex = 1
        '
        'lblMargin
        '
        Me.lblMargin.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMargin.Appearance.Options.UseFont = True
        Me.lblMargin.Location = New System.Drawing.Point(159, 64)
        Me.lblMargin.Name = "lblMargin"
        Me.lblMargin.Size = New System.Drawing.Size(76, 14)
        Me.lblMargin.TabIndex = 0
        Me.lblMargin.Text = "Dung sai (%):"
        '
        'cmbBankAcnoID
        '
        Me.cmbBankAcnoID.ComboID = ""
        Me.cmbBankAcnoID.DataSource = Nothing
        Me.cmbBankAcnoID.EditValue = ""
        Me.cmbBankAcnoID.EnterMoveNextControl = True
        Me.cmbBankAcnoID.IsCanEdit = False
        Me.cmbBankAcnoID.IsMenuHide = False
        Me.cmbBankAcnoID.Location = New System.Drawing.Point(112, 119)
        Me.cmbBankAcnoID.MenuID = ""
        Me.cmbBankAcnoID.Name = "cmbBankAcnoID"
        Me.cmbBankAcnoID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbBankAcnoID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBankAcnoID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBankAcnoID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBankAcnoID.Properties.Appearance.Options.UseFont = True
        Me.cmbBankAcnoID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBankAcnoID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBankAcnoID.Properties.DropDownRows = 10
        Me.cmbBankAcnoID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbBankAcnoID.Size = New System.Drawing.Size(179, 20)
        Me.cmbBankAcnoID.TabIndex = 6
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(24, 122)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(77, 14)
        Me.JS_Label2.TabIndex = 5
        Me.JS_Label2.Text = "Tài khoản NH:"
        '
        'btnEdit
        '
        Me.btnEdit.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Appearance.Options.UseFont = True
        Me.btnEdit.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnEdit.IsCanEdit = False
        Me.btnEdit.Location = New System.Drawing.Point(271, 96)
        Me.btnEdit.MenuStrip = Nothing
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(20, 20)
        Me.btnEdit.TabIndex = 4
        Me.btnEdit.Text = "..."
        '
        'cmbSigner
        '
        Me.cmbSigner.ComboID = ""
        Me.cmbSigner.DataSource = Nothing
        Me.cmbSigner.EditValue = ""
        Me.cmbSigner.EnterMoveNextControl = True
        Me.cmbSigner.IsCanEdit = False
        Me.cmbSigner.IsMenuHide = False
        Me.cmbSigner.Location = New System.Drawing.Point(112, 96)
        Me.cmbSigner.MenuID = ""
        Me.cmbSigner.Name = "cmbSigner"
        Me.cmbSigner.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbSigner.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSigner.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSigner.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSigner.Properties.Appearance.Options.UseFont = True
        Me.cmbSigner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbSigner.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbSigner.Properties.DropDownRows = 10
        Me.cmbSigner.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbSigner.Size = New System.Drawing.Size(155, 20)
        Me.cmbSigner.TabIndex = 3
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(24, 99)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(82, 14)
        Me.JS_Label1.TabIndex = 2
        Me.JS_Label1.Text = "Người đại diện:"
        '
        'optReport
        '
        Me.optReport.EditValue = "SO1"
        Me.optReport.EnterMoveNextControl = True
        Me.optReport.IsCanEdit = False
        Me.optReport.Location = New System.Drawing.Point(18, 33)
        Me.optReport.Name = "JS_RadioGroup1"
        Me.optReport.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optReport.Properties.Appearance.Options.UseBackColor = True
        Me.optReport.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("SO1", "Đơn hàng"), New DevExpress.XtraEditors.Controls.RadioGroupItem("SO2", "Hợp đồng bán hàng"), New DevExpress.XtraEditors.Controls.RadioGroupItem("SO3", "Đơn hàng nhận GC", True, "SO3")})
        Me.optReport.Properties.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.Columns
        Me.optReport.Size = New System.Drawing.Size(282, 54)
        Me.optReport.TabIndex = 0
        Me.optReport.Tag = "SO1"
        '
        'SM_prtVoucherSO
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 226)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Name = "SM_prtVoucherSO"
        Me.Text = "In chứng từ"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.cmbReportID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMargin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBankAcnoID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSigner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optReport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents optReport As Libs.JS_RadioGroup
    Friend WithEvents cmbSigner As Libs.JS_Combo
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents btnEdit As Libs.JS_Button
    Friend WithEvents cmbBankAcnoID As Libs.JS_Combo
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents nudMargin As Libs.JS_CalcEdit
    Friend WithEvents lblMargin As Libs.JS_Label
    Friend WithEvents cmbReportID As Libs.JS_Combo
    Friend WithEvents JS_Label3 As Libs.JS_Label
End Class
