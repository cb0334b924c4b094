<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CZ_frmApiPostSF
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CZ_frmApiPostSF))
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.txtEntryID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtTransText = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.grInput = New Welvotro.Libs.JS_GroupControl()
        Me.txtInputJson = New Welvotro.Libs.JS_MemoText()
        Me.chkIsGetJsonOnly = New Welvotro.Libs.JS_CheckBox()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.txtEntryID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTransText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grInput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grInput.SuspendLayout()
        CType(Me.txtInputJson.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsGetJsonOnly.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.chkIsGetJsonOnly)
        Me.JS_GroupControl1.Controls.Add(Me.txtEntryID)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label2)
        Me.JS_GroupControl1.Controls.Add(Me.txtTransText)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label1)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(1063, 59)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "Tùy chọn"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'txtEntryID
        '
        Me.txtEntryID.EditValue = ""
        Me.txtEntryID.EnterMoveNextControl = True
        Me.txtEntryID.IsASCII = False
        Me.txtEntryID.IsCanEdit = False
        Me.txtEntryID.Location = New System.Drawing.Point(337, 30)
        Me.txtEntryID.Name = "txtEntryID"
        Me.txtEntryID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntryID.Properties.Appearance.Options.UseFont = True
        Me.txtEntryID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtEntryID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtEntryID.Properties.ReadOnly = True
        Me.txtEntryID.Size = New System.Drawing.Size(170, 20)
        Me.txtEntryID.TabIndex = 3
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(257, 33)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(74, 14)
        Me.JS_Label2.TabIndex = 2
        Me.JS_Label2.Text = "Số chứng từ:"
        '
        'txtTransText
        '
        Me.txtTransText.EditValue = ""
        Me.txtTransText.EnterMoveNextControl = True
        Me.txtTransText.IsASCII = False
        Me.txtTransText.IsCanEdit = False
        Me.txtTransText.Location = New System.Drawing.Point(81, 30)
        Me.txtTransText.Name = "txtTransText"
        Me.txtTransText.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTransText.Properties.Appearance.Options.UseFont = True
        Me.txtTransText.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtTransText.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtTransText.Properties.ReadOnly = True
        Me.txtTransText.Size = New System.Drawing.Size(170, 20)
        Me.txtTransText.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(16, 33)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(59, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Nghiệp vụ:"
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 416)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.Padding = New System.Windows.Forms.Padding(2)
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintHint = "Đẩy dữ liệu lên SF (Ctrl+I)"
        Me.JS_PrintBar1.PrintImage = My.Resources.Resources.Apply_16x16
        Me.JS_PrintBar1.PrintText1 = "Thực hiện"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(1063, 40)
        Me.JS_PrintBar1.TabIndex = 2
        '
        'grInput
        '
        Me.grInput.Controls.Add(Me.txtInputJson)
        ButtonImageOptions1.Image = My.Resources.Resources.copy_16x16
        Me.grInput.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Button", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Lưu vào bộ nhớ", -1, True, Nothing, True, False, True, "Copy", -1)})
        Me.grInput.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grInput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grInput.IsCanEdit = False
        Me.grInput.Location = New System.Drawing.Point(3, 62)
        Me.grInput.Name = "grInput"
        Me.grInput.Size = New System.Drawing.Size(1063, 354)
        Me.grInput.TabIndex = 1
        Me.grInput.Text = "JSON nạp vào"
        Me.grInput.Value = CType(0, Byte)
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
        Me.txtInputJson.Size = New System.Drawing.Size(1059, 329)
        Me.txtInputJson.TabIndex = 0
        '
        'chkIsGetJsonOnly
        '
        Me.chkIsGetJsonOnly.EnterMoveNextControl = True
        Me.chkIsGetJsonOnly.IsCanEdit = False
        Me.chkIsGetJsonOnly.Location = New System.Drawing.Point(525, 30)
        Me.chkIsGetJsonOnly.Name = "chkIsGetJsonOnly"
        Me.chkIsGetJsonOnly.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsGetJsonOnly.Properties.Appearance.Options.UseFont = True
        Me.chkIsGetJsonOnly.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.chkIsGetJsonOnly.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.chkIsGetJsonOnly.Properties.AutoHeight = False
        Me.chkIsGetJsonOnly.Properties.AutoWidth = True
        Me.chkIsGetJsonOnly.Properties.Caption = "Chỉ lấy JSON (Không đẩy dữ liệu lên SF)"
        Me.chkIsGetJsonOnly.Size = New System.Drawing.Size(240, 20)
        Me.chkIsGetJsonOnly.TabIndex = 4
        Me.chkIsGetJsonOnly.Value = 0
        '
        'CZ_frmApiPostSF
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1069, 459)
        Me.Controls.Add(Me.grInput)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "CZ_frmApiPostSF"
        Me.Text = "Đẩy dữ liệu lên SF"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.txtEntryID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTransText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grInput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grInput.ResumeLayout(False)
        CType(Me.txtInputJson.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsGetJsonOnly.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents txtEntryID As Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents txtTransText As Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents grInput As Libs.JS_GroupControl
    Friend WithEvents txtInputJson As Libs.JS_MemoText
    Friend WithEvents chkIsGetJsonOnly As Libs.JS_CheckBox
End Class
