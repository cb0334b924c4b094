<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SM_prtVoucherSQ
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SM_prtVoucherSQ))
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.cmbReportID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.cmbBankAcnoID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.btnEdit = New Welvotro.Libs.JS_Button()
        Me.cmbSigner = New Welvotro.Libs.JS_Combo()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.optReport = New Welvotro.Libs.JS_RadioGroup()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.cmbReportID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 159)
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
        Me.JS_GroupControl1.Size = New System.Drawing.Size(318, 153)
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
        Me.cmbReportID.Location = New System.Drawing.Point(69, 118)
        Me.cmbReportID.MenuID = ""
        Me.cmbReportID.Name = "cmbReportID"
        Me.cmbReportID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbReportID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbReportID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbReportID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReportID.Properties.Appearance.Options.UseFont = True
        Me.cmbReportID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbReportID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbReportID.Properties.DropDownRows = 10
        Me.cmbReportID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbReportID.Size = New System.Drawing.Size(222, 20)
        Me.cmbReportID.TabIndex = 7
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(24, 121)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label3.TabIndex = 6
        Me.JS_Label3.Text = "Mẫu in:"
        '
        'cmbBankAcnoID
        '
        Me.cmbBankAcnoID.ComboID = ""
        Me.cmbBankAcnoID.DataSource = Nothing
        Me.cmbBankAcnoID.EditValue = ""
        Me.cmbBankAcnoID.EnterMoveNextControl = True
        Me.cmbBankAcnoID.IsCanEdit = False
        Me.cmbBankAcnoID.IsMenuHide = False
        Me.cmbBankAcnoID.Location = New System.Drawing.Point(112, 94)
        Me.cmbBankAcnoID.MenuID = ""
        Me.cmbBankAcnoID.Name = "cmbBankAcnoID"
        Me.cmbBankAcnoID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbBankAcnoID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBankAcnoID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBankAcnoID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBankAcnoID.Properties.Appearance.Options.UseFont = True
        Me.cmbBankAcnoID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBankAcnoID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbBankAcnoID.Properties.DropDownRows = 10
        Me.cmbBankAcnoID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbBankAcnoID.Size = New System.Drawing.Size(179, 20)
        Me.cmbBankAcnoID.TabIndex = 5
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(24, 97)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(77, 14)
        Me.JS_Label2.TabIndex = 4
        Me.JS_Label2.Text = "Tài khoản NH:"
        '
        'btnEdit
        '
        Me.btnEdit.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Appearance.Options.UseFont = True
        Me.btnEdit.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnEdit.IsCanEdit = False
        Me.btnEdit.Location = New System.Drawing.Point(271, 71)
        Me.btnEdit.MenuStrip = Nothing
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(20, 20)
        Me.btnEdit.TabIndex = 3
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
        Me.cmbSigner.Location = New System.Drawing.Point(112, 71)
        Me.cmbSigner.MenuID = ""
        Me.cmbSigner.Name = "cmbSigner"
        Me.cmbSigner.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbSigner.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSigner.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSigner.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSigner.Properties.Appearance.Options.UseFont = True
        Me.cmbSigner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbSigner.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbSigner.Properties.DropDownRows = 10
        Me.cmbSigner.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbSigner.Size = New System.Drawing.Size(155, 20)
        Me.cmbSigner.TabIndex = 2
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(24, 74)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(82, 14)
        Me.JS_Label1.TabIndex = 1
        Me.JS_Label1.Text = "Người đại diện:"
        '
        'optReport
        '
        Me.optReport.EditValue = "SQ1"
        Me.optReport.EnterMoveNextControl = True
        Me.optReport.IsCanEdit = False
        Me.optReport.Location = New System.Drawing.Point(18, 33)
        Me.optReport.Name = "JS_RadioGroup1"
        Me.optReport.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optReport.Properties.Appearance.Options.UseBackColor = True
        Me.optReport.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("SQ1", "Phiếu báo giá")})
        Me.optReport.Properties.ItemsLayout = CType(1, DevExpress.XtraEditors.RadioGroupItemsLayout)
        Me.optReport.Size = New System.Drawing.Size(282, 34)
        Me.optReport.TabIndex = 0
        Me.optReport.Tag = "SQ1"
        '
        'SM_prtVoucherSQ
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 200)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Name = "SM_prtVoucherSQ"
        Me.Text = "In Phiếu báo giá"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.cmbReportID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents cmbReportID As Libs.JS_Combo
    Friend WithEvents JS_Label3 As Libs.JS_Label
End Class
