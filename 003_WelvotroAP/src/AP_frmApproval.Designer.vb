<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_frmApproval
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_frmApproval))
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.optApp = New Welvotro.Libs.JS_RadioGroup()
        Me.txtTaskText = New Welvotro.Libs.JS_MemoText()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        CType(Me.optApp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTaskText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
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
        Me.JS_PrintBar1.GridHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 218)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.Padding = New System.Windows.Forms.Padding(2)
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintHint = "Xác nhận xét duyệt"
        Me.JS_PrintBar1.PrintImage = Global.Welvotro.AP.My.Resources.Resources.Apply_16x16
        Me.JS_PrintBar1.PrintText1 = "Thực hiện"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(431, 40)
        Me.JS_PrintBar1.TabIndex = 0
        '
        'optApp
        '
        Me.optApp.EditValue = ""
        Me.optApp.EnterMoveNextControl = True
        Me.optApp.IsCanEdit = False
        Me.optApp.Location = New System.Drawing.Point(15, 15)
        Me.optApp.Name = "optApp"
        Me.optApp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optApp.Properties.Appearance.Options.UseFont = True
        Me.optApp.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("AP", "Duyệt"), New DevExpress.XtraEditors.Controls.RadioGroupItem("NO", "Không duyệt"), New DevExpress.XtraEditors.Controls.RadioGroupItem("RL", "Hủy duyệt")})
        Me.optApp.Size = New System.Drawing.Size(400, 32)
        Me.optApp.TabIndex = 1
        '
        'txtTaskText
        '
        Me.txtTaskText.EditValue = ""
        Me.txtTaskText.EnterMoveNextControl = True
        Me.txtTaskText.IsCanEdit = False
        Me.txtTaskText.Location = New System.Drawing.Point(15, 76)
        Me.txtTaskText.Name = "txtTaskText"
        Me.txtTaskText.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaskText.Properties.Appearance.Options.UseFont = True
        Me.txtTaskText.Properties.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtTaskText.Size = New System.Drawing.Size(400, 120)
        Me.txtTaskText.TabIndex = 2
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(18, 60)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(45, 14)
        Me.JS_Label1.TabIndex = 3
        Me.JS_Label1.Text = "Ghi chú:"
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.txtTaskText)
        Me.JS_PanelControl1.Controls.Add(Me.optApp)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(431, 212)
        Me.JS_PanelControl1.TabIndex = 4
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'AP_frmApproval
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(437, 261)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Name = "AP_frmApproval"
        Me.Text = "Xét duyệt"
        CType(Me.optApp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTaskText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents optApp As Welvotro.Libs.JS_RadioGroup
    Friend WithEvents txtTaskText As Welvotro.Libs.JS_MemoText
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
End Class
