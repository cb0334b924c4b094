<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_prtVoucherMN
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_prtVoucherMN))
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.chkIsCost = New Welvotro.Libs.JS_CheckBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.nudQtyUM1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_RadioGroup1 = New Welvotro.Libs.JS_RadioGroup()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.chkIsCost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 159)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotText2 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = True
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PrintText1 = "Xem In"
        Me.JS_PrintBar1.PrintText2 = "Print"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(326, 38)
        Me.JS_PrintBar1.TabIndex = 1
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.chkIsCost)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl1)
        Me.JS_GroupControl1.Controls.Add(Me.nudQtyUM1)
        Me.JS_GroupControl1.Controls.Add(Me.JS_RadioGroup1)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(326, 149)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "Chọn mẫu in"
        Me.JS_GroupControl1.Text1 = Nothing
        Me.JS_GroupControl1.Text2 = Nothing
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'chkIsCost
        '
        Me.chkIsCost.EnterMoveNextControl = True
        Me.chkIsCost.IsCanEdit = False
        Me.chkIsCost.Location = New System.Drawing.Point(20, 118)
        Me.chkIsCost.Name = "chkIsCost"
        Me.chkIsCost.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsCost.Properties.Appearance.Options.UseFont = True
        Me.chkIsCost.Properties.AutoHeight = False
        Me.chkIsCost.Properties.AutoWidth = True
        Me.chkIsCost.Properties.Caption = "Tính và In giá định mức"
        Me.chkIsCost.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.chkIsCost.Size = New System.Drawing.Size(151, 20)
        Me.chkIsCost.TabIndex = 3
        Me.chkIsCost.Text1 = Nothing
        Me.chkIsCost.Text2 = Nothing
        Me.chkIsCost.Value = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(79, 96)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(109, 14)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Số lượng sản phẩm:"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        '
        'nudQtyUM1
        '
        Me.nudQtyUM1.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudQtyUM1.Enabled = False
        Me.nudQtyUM1.EnterMoveNextControl = True
        Me.nudQtyUM1.FormatString = "N2"
        Me.nudQtyUM1.IsCanEdit = False
        Me.nudQtyUM1.Location = New System.Drawing.Point(194, 93)
        Me.nudQtyUM1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM1.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudQtyUM1.Name = "nudQtyUM1"
        Me.nudQtyUM1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudQtyUM1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.nudQtyUM1.Properties.DisplayFormat.FormatString = "N2"
        Me.nudQtyUM1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM1.Properties.EditFormat.FormatString = "N2"
        Me.nudQtyUM1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM1.Properties.ShowCloseButton = True
        Me.nudQtyUM1.Size = New System.Drawing.Size(84, 20)
        Me.nudQtyUM1.TabIndex = 2
        '
        'JS_RadioGroup1
        '
        Me.JS_RadioGroup1.EditValue = "MN1"
        Me.JS_RadioGroup1.EnterMoveNextControl = True
        Me.JS_RadioGroup1.IsCanEdit = False
        Me.JS_RadioGroup1.Location = New System.Drawing.Point(20, 29)
        Me.JS_RadioGroup1.Name = "JS_RadioGroup1"
        Me.JS_RadioGroup1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.JS_RadioGroup1.Properties.Appearance.Options.UseBackColor = True
        Me.JS_RadioGroup1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("MN1", "Cây định mức (In đồng cấp)"), New DevExpress.XtraEditors.Controls.RadioGroupItem("MN2", "Định mức tính cho n sản phẩm")})
        Me.JS_RadioGroup1.Properties.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.Column
        Me.JS_RadioGroup1.Size = New System.Drawing.Size(258, 58)
        Me.JS_RadioGroup1.TabIndex = 0
        Me.JS_RadioGroup1.Tag = "MN1"
        '
        'MM_prtVoucherMN
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(332, 200)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Name = "MM_prtVoucherMN"
        Me.Text = "In cây định mức"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.chkIsCost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_RadioGroup1 As Welvotro.Libs.JS_RadioGroup
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents nudQtyUM1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents chkIsCost As Welvotro.Libs.JS_CheckBox
End Class
