<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CZ_frmApiGetSF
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
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CZ_frmApiGetSF))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.optAction = New Welvotro.Libs.JS_RadioGroup()
        Me.JS_GroupControl2 = New Welvotro.Libs.JS_GroupControl()
        Me.txtInputJson = New Welvotro.Libs.JS_MemoText()
        Me.grOutput = New Welvotro.Libs.JS_GroupControl()
        Me.txtOutputJson = New Welvotro.Libs.JS_MemoText()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.chkBreak = New Welvotro.Libs.JS_CheckBox()
        Me.ucDateTime = New Welvotro.AP.AP_ucDateTime()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.optAction.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl2.SuspendLayout()
        CType(Me.txtInputJson.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grOutput.SuspendLayout()
        CType(Me.txtOutputJson.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkBreak.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.chkBreak)
        Me.JS_GroupControl1.Controls.Add(Me.optAction)
        Me.JS_GroupControl1.Controls.Add(Me.ucDateTime)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(1092, 80)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "Tùy chọn"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'optAction
        '
        Me.optAction.EditValue = "create"
        Me.optAction.EnterMoveNextControl = True
        Me.optAction.IsCanEdit = False
        Me.optAction.Location = New System.Drawing.Point(403, 29)
        Me.optAction.Name = "optAction"
        Me.optAction.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAction.Properties.Appearance.Options.UseFont = True
        Me.optAction.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.optAction.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.optAction.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("create", "Cập nhật dữ liệu tạo mới trong kỳ"), New DevExpress.XtraEditors.Controls.RadioGroupItem("update", "Cập nhật dữ liệu có thay đổi trong kỳ")})
        Me.optAction.Size = New System.Drawing.Size(459, 40)
        Me.optAction.TabIndex = 1
        '
        'JS_GroupControl2
        '
        Me.JS_GroupControl2.Controls.Add(Me.txtInputJson)
        Me.JS_GroupControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl2.IsCanEdit = False
        Me.JS_GroupControl2.Location = New System.Drawing.Point(3, 83)
        Me.JS_GroupControl2.Name = "JS_GroupControl2"
        Me.JS_GroupControl2.Size = New System.Drawing.Size(1092, 100)
        Me.JS_GroupControl2.TabIndex = 1
        Me.JS_GroupControl2.Text = "JSON nạp vào"
        Me.JS_GroupControl2.Value = CType(0, Byte)
        '
        'txtInputJson
        '
        Me.txtInputJson.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtInputJson.EditValue = ""
        Me.txtInputJson.Enabled = False
        Me.txtInputJson.EnterMoveNextControl = True
        Me.txtInputJson.IsCanEdit = False
        Me.txtInputJson.Location = New System.Drawing.Point(2, 23)
        Me.txtInputJson.Name = "txtInputJson"
        Me.txtInputJson.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInputJson.Properties.Appearance.Options.UseFont = True
        Me.txtInputJson.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtInputJson.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtInputJson.Properties.ReadOnly = True
        Me.txtInputJson.Size = New System.Drawing.Size(1088, 75)
        Me.txtInputJson.TabIndex = 0
        '
        'grOutput
        '
        Me.grOutput.Controls.Add(Me.txtOutputJson)
        ButtonImageOptions1.Image = My.Resources.Resources.copy_16x16
        Me.grOutput.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Button", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Lưu vào bộ nhớ", -1, True, Nothing, True, False, True, "Copy", -1)})
        Me.grOutput.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grOutput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grOutput.IsCanEdit = False
        Me.grOutput.Location = New System.Drawing.Point(3, 183)
        Me.grOutput.Name = "grOutput"
        Me.grOutput.Size = New System.Drawing.Size(1092, 342)
        Me.grOutput.TabIndex = 2
        Me.grOutput.Text = "JSON trả về"
        Me.grOutput.Value = CType(0, Byte)
        '
        'txtOutputJson
        '
        Me.txtOutputJson.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOutputJson.EditValue = ""
        Me.txtOutputJson.Enabled = False
        Me.txtOutputJson.EnterMoveNextControl = True
        Me.txtOutputJson.IsCanEdit = False
        Me.txtOutputJson.Location = New System.Drawing.Point(2, 23)
        Me.txtOutputJson.Name = "txtOutputJson"
        Me.txtOutputJson.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutputJson.Properties.Appearance.Options.UseFont = True
        Me.txtOutputJson.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtOutputJson.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtOutputJson.Properties.ReadOnly = True
        Me.txtOutputJson.Size = New System.Drawing.Size(1088, 317)
        Me.txtOutputJson.TabIndex = 0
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
        Me.JS_PrintBar1.GridHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 525)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.Padding = New System.Windows.Forms.Padding(2)
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintHint = "Xem trước khi in (Ctrl+I)"
        Me.JS_PrintBar1.PrintImage = My.Resources.Resources.Apply_16x16
        Me.JS_PrintBar1.PrintText1 = "Thực hiện"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(1092, 40)
        Me.JS_PrintBar1.TabIndex = 3
        '
        'chkBreak
        '
        Me.chkBreak.EditValue = True
        Me.chkBreak.EnterMoveNextControl = True
        Me.chkBreak.IsCanEdit = False
        Me.chkBreak.Location = New System.Drawing.Point(868, 39)
        Me.chkBreak.Name = "chkBreak"
        Me.chkBreak.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBreak.Properties.Appearance.Options.UseFont = True
        Me.chkBreak.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.chkBreak.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.chkBreak.Properties.AutoHeight = False
        Me.chkBreak.Properties.AutoWidth = True
        Me.chkBreak.Properties.Caption = "Dừng ""Thực hiện"" nếu gặp lỗi"
        Me.chkBreak.Size = New System.Drawing.Size(187, 20)
        Me.chkBreak.TabIndex = 2
        Me.chkBreak.Value = 0
        '
        'ucDateTime
        '
        Me.ucDateTime.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucDateTime.Appearance.Options.UseFont = True
        Me.ucDateTime.Date1Enable = True
        Me.ucDateTime.Date2Enable = True
        Me.ucDateTime.Location = New System.Drawing.Point(16, 29)
        Me.ucDateTime.Name = "ucDateTime"
        Me.ucDateTime.Padding = New System.Windows.Forms.Padding(2)
        Me.ucDateTime.Size = New System.Drawing.Size(381, 40)
        Me.ucDateTime.TabIndex = 0
        Me.ucDateTime.TextTitle = "Ngày - giờ:"
        '
        'CZ_frmApiGetSF
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1098, 568)
        Me.Controls.Add(Me.grOutput)
        Me.Controls.Add(Me.JS_GroupControl2)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "CZ_frmApiGetSF"
        Me.Text = "Lấy dữ liệu từ SF"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.optAction.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl2.ResumeLayout(False)
        CType(Me.txtInputJson.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grOutput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grOutput.ResumeLayout(False)
        CType(Me.txtOutputJson.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkBreak.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ucDateTime As AP_ucDateTime
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents JS_GroupControl2 As Libs.JS_GroupControl
    Friend WithEvents txtInputJson As Libs.JS_MemoText
    Friend WithEvents grOutput As Libs.JS_GroupControl
    Friend WithEvents txtOutputJson As Libs.JS_MemoText
    Friend WithEvents optAction As Libs.JS_RadioGroup
    Friend WithEvents chkBreak As Libs.JS_CheckBox
End Class
