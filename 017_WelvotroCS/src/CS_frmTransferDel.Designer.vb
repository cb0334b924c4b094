<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CS_frmTransferDel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CS_frmTransferDel))
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.cldDate2 = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.cldDate1 = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtCode2 = New Welvotro.Libs.JS_TextBox()
        Me.txtCode1 = New Welvotro.Libs.JS_TextBox()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCode2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCode1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseText2 = "Close"
        Me.JS_PrintBar1.CloseVisible = True
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridText2 = "Grid"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 125)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotText2 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = My.Resources.Resources.Apply_16x16
        Me.JS_PrintBar1.PrintText1 = "Thực hiện"
        Me.JS_PrintBar1.PrintText2 = "Run"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(339, 38)
        Me.JS_PrintBar1.TabIndex = 1
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.cldDate2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.cldDate1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.txtCode2)
        Me.JS_PanelControl1.Controls.Add(Me.txtCode1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(339, 122)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'cldDate2
        '
        Me.cldDate2.EditValue = Nothing
        Me.cldDate2.EnterMoveNextControl = True
        Me.cldDate2.IsCanEdit = False
        Me.cldDate2.Location = New System.Drawing.Point(93, 43)
        Me.cldDate2.Name = "cldDate2"
        Me.cldDate2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate2.Properties.Appearance.Options.UseFont = True
        Me.cldDate2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDate2.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate2.Size = New System.Drawing.Size(100, 20)
        Me.cldDate2.TabIndex = 13
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(15, 46)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(56, 14)
        Me.JS_Label2.TabIndex = 12
        Me.JS_Label2.Text = "Đến ngày:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'cldDate1
        '
        Me.cldDate1.EditValue = Nothing
        Me.cldDate1.EnterMoveNextControl = True
        Me.cldDate1.IsCanEdit = False
        Me.cldDate1.Location = New System.Drawing.Point(93, 20)
        Me.cldDate1.Name = "cldDate1"
        Me.cldDate1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate1.Properties.Appearance.Options.UseFont = True
        Me.cldDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDate1.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate1.Size = New System.Drawing.Size(100, 20)
        Me.cldDate1.TabIndex = 11
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(15, 23)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(50, 14)
        Me.JS_Label1.TabIndex = 10
        Me.JS_Label1.Text = "Từ ngày:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.ImageOptions.Image = My.Resources.Resources.pagenext_16x16
        Me.JS_Label5.Location = New System.Drawing.Point(199, 77)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(16, 16)
        Me.JS_Label5.TabIndex = 9
        Me.JS_Label5.Text1 = Nothing
        Me.JS_Label5.Text2 = Nothing
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(15, 77)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(72, 14)
        Me.JS_Label4.TabIndex = 8
        Me.JS_Label4.Text = "Mã xác nhận:"
        Me.JS_Label4.Text1 = Nothing
        Me.JS_Label4.Text2 = Nothing
        '
        'txtCode2
        '
        Me.txtCode2.EditValue = ""
        Me.txtCode2.EnterMoveNextControl = True
        Me.txtCode2.IsASCII = False
        Me.txtCode2.IsCanEdit = False
        Me.txtCode2.Location = New System.Drawing.Point(221, 66)
        Me.txtCode2.Name = "txtCode2"
        Me.txtCode2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode2.Properties.Appearance.ForeColor = System.Drawing.Color.Red
        Me.txtCode2.Properties.Appearance.Options.UseFont = True
        Me.txtCode2.Properties.Appearance.Options.UseForeColor = True
        Me.txtCode2.Properties.Appearance.Options.UseTextOptions = True
        Me.txtCode2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtCode2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCode2.Size = New System.Drawing.Size(100, 36)
        Me.txtCode2.TabIndex = 7
        '
        'txtCode1
        '
        Me.txtCode1.EditValue = ""
        Me.txtCode1.Enabled = False
        Me.txtCode1.EnterMoveNextControl = True
        Me.txtCode1.IsASCII = False
        Me.txtCode1.IsCanEdit = False
        Me.txtCode1.Location = New System.Drawing.Point(93, 66)
        Me.txtCode1.Name = "txtCode1"
        Me.txtCode1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode1.Properties.Appearance.ForeColor = System.Drawing.Color.Red
        Me.txtCode1.Properties.Appearance.Options.UseFont = True
        Me.txtCode1.Properties.Appearance.Options.UseForeColor = True
        Me.txtCode1.Properties.Appearance.Options.UseTextOptions = True
        Me.txtCode1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtCode1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCode1.Size = New System.Drawing.Size(100, 36)
        Me.txtCode1.TabIndex = 6
        '
        'CS_frmTransferDel
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(345, 166)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Name = "CS_frmTransferDel"
        Me.Text = "Xóa dữ liệu hàng loạt"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCode2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCode1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents txtCode2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtCode1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents cldDate2 As Welvotro.Libs.JS_DateEdit
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents cldDate1 As Welvotro.Libs.JS_DateEdit
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
End Class
