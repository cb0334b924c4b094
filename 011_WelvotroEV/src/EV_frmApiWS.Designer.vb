<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EV_frmApiWS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EV_frmApiWS))
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtBranchID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.txtUserpass = New Welvotro.Libs.JS_MemoText()
        Me.txtApiID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.txtTaxcode = New Welvotro.Libs.JS_TextBox()
        Me.txtUserid = New Welvotro.Libs.JS_TextBox()
        Me.txtUrlWS = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtHide = New Welvotro.Libs.JS_MemoText()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserpass.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtApiID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTaxcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserid.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUrlWS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHide.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtBranchID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label6)
        Me.JS_PanelControl1.Controls.Add(Me.txtUserpass)
        Me.JS_PanelControl1.Controls.Add(Me.txtApiID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.txtTaxcode)
        Me.JS_PanelControl1.Controls.Add(Me.txtUserid)
        Me.JS_PanelControl1.Controls.Add(Me.txtUrlWS)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.txtHide)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(621, 198)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtBranchID
        '
        Me.txtBranchID.EditValue = ""
        Me.txtBranchID.Enabled = False
        Me.txtBranchID.EnterMoveNextControl = True
        Me.txtBranchID.IsASCII = False
        Me.txtBranchID.IsCanEdit = False
        Me.txtBranchID.Location = New System.Drawing.Point(110, 30)
        Me.txtBranchID.Name = "txtBranchID"
        Me.txtBranchID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBranchID.Properties.Appearance.Options.UseFont = True
        Me.txtBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBranchID.Properties.MaxLength = 10
        Me.txtBranchID.Size = New System.Drawing.Size(60, 20)
        Me.txtBranchID.TabIndex = 1
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(33, 33)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(38, 14)
        Me.JS_Label6.TabIndex = 0
        Me.JS_Label6.Text = "Đơn vị:"
        '
        'txtUserpass
        '
        Me.txtUserpass.EditValue = ""
        Me.txtUserpass.EnterMoveNextControl = True
        Me.txtUserpass.IsCanEdit = True
        Me.txtUserpass.Location = New System.Drawing.Point(110, 105)
        Me.txtUserpass.Name = "txtUserpass"
        Me.txtUserpass.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserpass.Properties.Appearance.Options.UseFont = True
        Me.txtUserpass.Size = New System.Drawing.Size(473, 60)
        Me.txtUserpass.TabIndex = 11
        '
        'txtApiID
        '
        Me.txtApiID.EditValue = ""
        Me.txtApiID.EnterMoveNextControl = True
        Me.txtApiID.IsASCII = True
        Me.txtApiID.IsCanEdit = True
        Me.txtApiID.Location = New System.Drawing.Point(523, 30)
        Me.txtApiID.Name = "txtApiID"
        Me.txtApiID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApiID.Properties.Appearance.Options.UseFont = True
        Me.txtApiID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtApiID.Properties.MaxLength = 10
        Me.txtApiID.Size = New System.Drawing.Size(60, 20)
        Me.txtApiID.TabIndex = 5
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.Location = New System.Drawing.Point(389, 33)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(128, 14)
        Me.JS_Label5.TabIndex = 4
        Me.JS_Label5.Text = "Nhà cung cấp hóa đơn:"
        '
        'txtTaxcode
        '
        Me.txtTaxcode.EditValue = ""
        Me.txtTaxcode.EnterMoveNextControl = True
        Me.txtTaxcode.IsASCII = True
        Me.txtTaxcode.IsCanEdit = True
        Me.txtTaxcode.Location = New System.Drawing.Point(247, 30)
        Me.txtTaxcode.Name = "txtTaxcode"
        Me.txtTaxcode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxcode.Properties.Appearance.Options.UseFont = True
        Me.txtTaxcode.Size = New System.Drawing.Size(136, 20)
        Me.txtTaxcode.TabIndex = 3
        '
        'txtUserid
        '
        Me.txtUserid.EditValue = ""
        Me.txtUserid.EnterMoveNextControl = True
        Me.txtUserid.IsASCII = True
        Me.txtUserid.IsCanEdit = True
        Me.txtUserid.Location = New System.Drawing.Point(110, 80)
        Me.txtUserid.Name = "txtUserid"
        Me.txtUserid.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserid.Properties.Appearance.Options.UseFont = True
        Me.txtUserid.Size = New System.Drawing.Size(473, 20)
        Me.txtUserid.TabIndex = 9
        '
        'txtUrlWS
        '
        Me.txtUrlWS.EditValue = ""
        Me.txtUrlWS.EnterMoveNextControl = True
        Me.txtUrlWS.IsASCII = True
        Me.txtUrlWS.IsCanEdit = True
        Me.txtUrlWS.Location = New System.Drawing.Point(110, 55)
        Me.txtUrlWS.Name = "txtUrlWS"
        Me.txtUrlWS.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUrlWS.Properties.Appearance.Options.UseFont = True
        Me.txtUrlWS.Size = New System.Drawing.Size(473, 20)
        Me.txtUrlWS.TabIndex = 7
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(176, 33)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(65, 14)
        Me.JS_Label4.TabIndex = 2
        Me.JS_Label4.Text = "Mã số thuế:"
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(33, 108)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(67, 14)
        Me.JS_Label3.TabIndex = 10
        Me.JS_Label3.Text = "Token/Pass:"
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(33, 83)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(74, 14)
        Me.JS_Label2.TabIndex = 8
        Me.JS_Label2.Text = "GuiID/UserID:"
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(33, 58)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(41, 14)
        Me.JS_Label1.TabIndex = 6
        Me.JS_Label1.Text = "Url WS:"
        '
        'txtHide
        '
        Me.txtHide.EditValue = ""
        Me.txtHide.Enabled = False
        Me.txtHide.EnterMoveNextControl = True
        Me.txtHide.IsCanEdit = False
        Me.txtHide.Location = New System.Drawing.Point(110, 105)
        Me.txtHide.Name = "txtHide"
        Me.txtHide.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHide.Properties.Appearance.Options.UseFont = True
        Me.txtHide.Size = New System.Drawing.Size(473, 60)
        Me.txtHide.TabIndex = 10
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddToolTip = "Thêm mới (Ctrl+T)"
        Me.JS_ActionBar1.AddVisible = False
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelToolTip = "Xóa (Ctrl+B)"
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 210)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(621, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'EV_frmApiWS
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(627, 251)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "EV_frmApiWS"
        Me.Text = "Tài khoản tích hợp HĐĐT"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserpass.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtApiID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTaxcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserid.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUrlWS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHide.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents txtTaxcode As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtUserid As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtUrlWS As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtApiID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents txtUserpass As Welvotro.Libs.JS_MemoText
    Friend WithEvents txtHide As Welvotro.Libs.JS_MemoText
    Friend WithEvents txtBranchID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label6 As Welvotro.Libs.JS_Label
End Class
