<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SM_prtVoucherST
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SM_prtVoucherST))
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.cmbReportID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.optReport = New Welvotro.Libs.JS_RadioGroup()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.cmbReportID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 150)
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
        Me.JS_PrintBar1.Size = New System.Drawing.Size(301, 38)
        Me.JS_PrintBar1.TabIndex = 1
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.cmbReportID)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label3)
        Me.JS_GroupControl1.Controls.Add(Me.optReport)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(301, 142)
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
        Me.cmbReportID.Location = New System.Drawing.Point(64, 108)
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
        Me.cmbReportID.Size = New System.Drawing.Size(213, 20)
        Me.cmbReportID.TabIndex = 2
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(23, 111)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label3.TabIndex = 1
        Me.JS_Label3.Text = "Mẫu in:"
        '
        'optReport
        '
        Me.optReport.EditValue = "ST1"
        Me.optReport.EnterMoveNextControl = True
        Me.optReport.IsCanEdit = False
        Me.optReport.Location = New System.Drawing.Point(20, 28)
        Me.optReport.Name = "optReport"
        Me.optReport.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optReport.Properties.Appearance.Options.UseBackColor = True
        Me.optReport.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("ST1", "Phiếu trả hàng"), New DevExpress.XtraEditors.Controls.RadioGroupItem("ST2", "Phiếu nhập kho"), New DevExpress.XtraEditors.Controls.RadioGroupItem("InvVat", "In Hóa đơn GTGT"), New DevExpress.XtraEditors.Controls.RadioGroupItem("GJ1", "Phiếu hạch toán")})
        Me.optReport.Properties.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.Flow
        Me.optReport.Size = New System.Drawing.Size(258, 69)
        Me.optReport.TabIndex = 0
        Me.optReport.Tag = "ST1"
        '
        'SM_prtVoucherST
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(307, 191)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Name = "SM_prtVoucherST"
        Me.Text = "In chứng từ"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.cmbReportID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optReport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents optReport As Welvotro.Libs.JS_RadioGroup
    Friend WithEvents cmbReportID As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
End Class
