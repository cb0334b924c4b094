<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EV_prtInvoiceBkav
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EV_prtInvoiceBkav))
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtDesNoted = New Welvotro.Libs.JS_TextBox()
        Me.lblMsg = New Welvotro.Libs.JS_Label()
        Me.cmbInvList = New Welvotro.Libs.JS_Combo()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.optPrint = New Welvotro.Libs.JS_RadioGroup()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.txtDesNoted.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbInvList.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optPrint.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 192)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = My.Resources.Resources.apply_16x16
        Me.JS_PrintBar1.PrintText1 = "Thực hiện"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(412, 38)
        Me.JS_PrintBar1.TabIndex = 2
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label3)
        Me.JS_GroupControl1.Controls.Add(Me.txtDesNoted)
        Me.JS_GroupControl1.Controls.Add(Me.lblMsg)
        Me.JS_GroupControl1.Controls.Add(Me.cmbInvList)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label1)
        Me.JS_GroupControl1.Controls.Add(Me.optPrint)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(412, 180)
        Me.JS_GroupControl1.TabIndex = 3
        Me.JS_GroupControl1.Text = "Tùy chọn In"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(20, 153)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(58, 14)
        Me.JS_Label3.TabIndex = 8
        Me.JS_Label3.Text = "Lý do hủy:"
        '
        'txtDesNoted
        '
        Me.txtDesNoted.EditValue = ""
        Me.txtDesNoted.Enabled = False
        Me.txtDesNoted.EnterMoveNextControl = True
        Me.txtDesNoted.IsASCII = False
        Me.txtDesNoted.IsCanEdit = False
        Me.txtDesNoted.Location = New System.Drawing.Point(84, 150)
        Me.txtDesNoted.Name = "txtDesNoted"
        Me.txtDesNoted.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesNoted.Properties.Appearance.Options.UseFont = True
        Me.txtDesNoted.Properties.MaxLength = 250
        Me.txtDesNoted.Size = New System.Drawing.Size(305, 20)
        Me.txtDesNoted.TabIndex = 7
        '
        'lblMsg
        '
        Me.lblMsg.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblMsg.Appearance.Options.UseFont = True
        Me.lblMsg.Appearance.Options.UseForeColor = True
        Me.lblMsg.Location = New System.Drawing.Point(192, 33)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(0, 14)
        Me.lblMsg.TabIndex = 6
        '
        'cmbInvList
        '
        Me.cmbInvList.ComboID = ""
        Me.cmbInvList.DataSource = Nothing
        Me.cmbInvList.EditValue = ""
        Me.cmbInvList.EnterMoveNextControl = True
        Me.cmbInvList.IsCanEdit = False
        Me.cmbInvList.IsMenuHide = False
        Me.cmbInvList.Location = New System.Drawing.Point(101, 30)
        Me.cmbInvList.MenuID = ""
        Me.cmbInvList.Name = "cmbInvList"
        Me.cmbInvList.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbInvList.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbInvList.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbInvList.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbInvList.Properties.Appearance.Options.UseFont = True
        Me.cmbInvList.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbInvList.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbInvList.Properties.DropDownRows = 10
        Me.cmbInvList.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbInvList.Size = New System.Drawing.Size(85, 20)
        Me.cmbInvList.TabIndex = 4
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(20, 33)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(75, 14)
        Me.JS_Label1.TabIndex = 3
        Me.JS_Label1.Text = "Mẫu hóa đơn:"
        '
        'optPrint
        '
        Me.optPrint.EditValue = "EV1"
        Me.optPrint.EnterMoveNextControl = True
        Me.optPrint.IsCanEdit = False
        Me.optPrint.Location = New System.Drawing.Point(21, 59)
        Me.optPrint.Name = "optPrint"
        Me.optPrint.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPrint.Properties.Appearance.Options.UseFont = True
        Me.optPrint.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("EV1", "Xem in hóa đơn (chưa ký)"), New DevExpress.XtraEditors.Controls.RadioGroupItem("EV2", "Xem in hóa đơn (đã ký)"), New DevExpress.XtraEditors.Controls.RadioGroupItem("EV3", "Phát hành hóa đơn mới"), New DevExpress.XtraEditors.Controls.RadioGroupItem("EV4", "Phát hành hóa đơn thay thế"), New DevExpress.XtraEditors.Controls.RadioGroupItem("EV5", "In hóa đơn chuyển đổi"), New DevExpress.XtraEditors.Controls.RadioGroupItem("EV6", "Hủy hóa đơn điện tử")})
        Me.optPrint.Size = New System.Drawing.Size(368, 83)
        Me.optPrint.TabIndex = 0
        '
        'EV_prtInvoiceBkav
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(418, 233)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "EV_prtInvoiceBkav"
        Me.Text = "Hóa đơn điện tử (BKAV)"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.txtDesNoted.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbInvList.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optPrint.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents cmbInvList As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents optPrint As Welvotro.Libs.JS_RadioGroup
    Friend WithEvents lblMsg As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDesNoted As Welvotro.Libs.JS_TextBox
End Class
