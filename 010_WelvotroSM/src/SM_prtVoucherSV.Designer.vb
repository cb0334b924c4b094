<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SM_prtVoucherSV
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
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SM_prtVoucherSV))
        JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        cmbBankAcnoID = New Welvotro.Libs.JS_Combo()
        LabelControl1 = New Welvotro.Libs.JS_Label()
        optReport = New Welvotro.Libs.JS_RadioGroup()
        JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        cmbReportID = New Welvotro.Libs.JS_Combo()
        JS_Label3 = New Welvotro.Libs.JS_Label()
        CType(JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        JS_GroupControl1.SuspendLayout()
        CType(cmbBankAcnoID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(optReport.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(cmbReportID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' JS_GroupControl1
        ' 
        JS_GroupControl1.Controls.Add(cmbReportID)
        JS_GroupControl1.Controls.Add(JS_Label3)
        JS_GroupControl1.Controls.Add(cmbBankAcnoID)
        JS_GroupControl1.Controls.Add(LabelControl1)
        JS_GroupControl1.Controls.Add(optReport)
        JS_GroupControl1.Dock = DockStyle.Top
        JS_GroupControl1.IsCanEdit = False
        JS_GroupControl1.Location = New Point(3, 3)
        JS_GroupControl1.Name = "JS_GroupControl1"
        JS_GroupControl1.Size = New Size(301, 156)
        JS_GroupControl1.TabIndex = 0
        JS_GroupControl1.Text = "Chọn mẫu in"
        JS_GroupControl1.Value = CByte(0)
        ' 
        ' cmbBankAcnoID
        ' 
        cmbBankAcnoID.ComboID = ""
        cmbBankAcnoID.DataSource = Nothing
        cmbBankAcnoID.EditValue = ""
        cmbBankAcnoID.EnterMoveNextControl = True
        cmbBankAcnoID.IsCanEdit = False
        cmbBankAcnoID.IsMenuHide = False
        cmbBankAcnoID.Location = New Point(146, 96)
        cmbBankAcnoID.MenuID = ""
        cmbBankAcnoID.Name = "cmbBankAcnoID"
        cmbBankAcnoID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        cmbBankAcnoID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        cmbBankAcnoID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        cmbBankAcnoID.Properties.CharacterCasing = CharacterCasing.Upper
        cmbBankAcnoID.Size = New Size(132, 20)
        cmbBankAcnoID.TabIndex = 2
        ' 
        ' LabelControl1
        ' 
        LabelControl1.Location = New Point(20, 99)
        LabelControl1.Name = "LabelControl1"
        LabelControl1.Size = New Size(119, 14)
        LabelControl1.TabIndex = 1
        LabelControl1.Text = "Tài khoản ngân hàng:"
        ' 
        ' optReport
        ' 
        optReport.EditValue = "InvVat"
        optReport.EnterMoveNextControl = True
        optReport.IsCanEdit = False
        optReport.Location = New Point(20, 32)
        optReport.Name = "JS_RadioGroup1"
        optReport.Properties.Appearance.BackColor = Color.Transparent
        optReport.Properties.Appearance.Options.UseBackColor = True
        optReport.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("InvVat", "Hóa đơn GTGT"), New DevExpress.XtraEditors.Controls.RadioGroupItem("GJ1", "Phiếu hạch toán")})
        optReport.Properties.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.Flow
        optReport.Size = New Size(258, 54)
        optReport.TabIndex = 0
        optReport.Tag = "InvVat"
        ' 
        ' JS_PrintBar1
        ' 
        JS_PrintBar1.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        JS_PrintBar1.Appearance.Options.UseFont = True
        JS_PrintBar1.CloseEnable = True
        JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), Image)
        JS_PrintBar1.CloseText1 = "Đóng"
        JS_PrintBar1.CloseVisible = True
        JS_PrintBar1.Dock = DockStyle.Bottom
        JS_PrintBar1.GridEnable = True
        JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), Image)
        JS_PrintBar1.GridText1 = "Xem lưới"
        JS_PrintBar1.GridVisible = False
        JS_PrintBar1.Location = New Point(3, 163)
        JS_PrintBar1.Msg = ""
        JS_PrintBar1.Name = "JS_PrintBar1"
        JS_PrintBar1.PivotEnable = True
        JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), Image)
        JS_PrintBar1.PivotText1 = "Pivot"
        JS_PrintBar1.PivotVisible = False
        JS_PrintBar1.PrintEnable = True
        JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"), Image)
        JS_PrintBar1.PrintText1 = "Xem In"
        JS_PrintBar1.PrintVisible = True
        JS_PrintBar1.Size = New Size(301, 38)
        JS_PrintBar1.TabIndex = 1
        ' 
        ' cmbReportID
        ' 
        cmbReportID.ComboID = ""
        cmbReportID.DataSource = Nothing
        cmbReportID.EditValue = ""
        cmbReportID.EnterMoveNextControl = True
        cmbReportID.IsCanEdit = False
        cmbReportID.IsMenuHide = False
        cmbReportID.Location = New Point(65, 122)
        cmbReportID.MenuID = ""
        cmbReportID.Name = "cmbReportID"
        cmbReportID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        cmbReportID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        cmbReportID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        cmbReportID.Properties.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        cmbReportID.Properties.Appearance.Options.UseFont = True
        cmbReportID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        cmbReportID.Properties.CharacterCasing = CharacterCasing.Upper
        cmbReportID.Properties.DropDownRows = 10
        cmbReportID.Properties.UseDropDownRowsAsMaxCount = True
        cmbReportID.Size = New Size(213, 20)
        cmbReportID.TabIndex = 4
        ' 
        ' JS_Label3
        ' 
        JS_Label3.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        JS_Label3.Appearance.Options.UseFont = True
        JS_Label3.Location = New Point(20, 125)
        JS_Label3.Name = "JS_Label3"
        JS_Label3.Size = New Size(39, 14)
        JS_Label3.TabIndex = 3
        JS_Label3.Text = "Mẫu in:"
        ' 
        ' SM_prtVoucherSV
        ' 
        Appearance.Options.UseFont = True
        AutoScaleDimensions = New SizeF(7F, 14F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(307, 204)
        Controls.Add(JS_GroupControl1)
        Controls.Add(JS_PrintBar1)
        Name = "SM_prtVoucherSV"
        Text = "In chứng từ"
        CType(JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        JS_GroupControl1.ResumeLayout(False)
        JS_GroupControl1.PerformLayout()
        CType(cmbBankAcnoID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(optReport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(cmbReportID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents optReport As Welvotro.Libs.JS_RadioGroup
    Friend WithEvents cmbBankAcnoID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbReportID As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
End Class
