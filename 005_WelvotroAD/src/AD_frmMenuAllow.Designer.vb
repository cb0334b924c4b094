<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AD_frmMenuAllow
    Inherits Libs.JS_Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AD_frmMenuAllow))
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.tvUser = New DevExpress.XtraTreeList.TreeList()
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl()
        Me.JS_PanelControl2 = New Welvotro.Libs.JS_PanelControl()
        Me.btnCopy = New Welvotro.Libs.JS_Button()
        Me.btnCopyBranch = New Welvotro.Libs.JS_Button()
        Me.cmbModuleID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.btnClose = New Welvotro.Libs.JS_Button()
        Me.btnSave = New Welvotro.Libs.JS_Button()
        Me.txtUserName = New Welvotro.Libs.JS_TextBox()
        Me.txtUserID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.dgcAllow = New Welvotro.Libs.JS_GridControl()
        Me.dgvAllow = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.tvUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl2.SuspendLayout()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbModuleID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.dgcAllow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAllow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.tvUser)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(5, 5)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(220, 581)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'tvUser
        '
        Me.tvUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvUser.Location = New System.Drawing.Point(2, 2)
        Me.tvUser.Name = "tvUser"
        Me.tvUser.Size = New System.Drawing.Size(216, 577)
        Me.tvUser.TabIndex = 0
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Location = New System.Drawing.Point(225, 5)
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.Size = New System.Drawing.Size(5, 581)
        Me.SplitterControl1.TabIndex = 0
        Me.SplitterControl1.TabStop = False
        '
        'JS_PanelControl2
        '
        Me.JS_PanelControl2.Controls.Add(Me.btnCopyBranch)
        Me.JS_PanelControl2.Controls.Add(Me.cmbModuleID)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl2.Controls.Add(Me.btnCopy)
        Me.JS_PanelControl2.Controls.Add(Me.btnClose)
        Me.JS_PanelControl2.Controls.Add(Me.btnSave)
        Me.JS_PanelControl2.Controls.Add(Me.txtUserName)
        Me.JS_PanelControl2.Controls.Add(Me.txtUserID)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl2.IsCanEdit = False
        Me.JS_PanelControl2.Location = New System.Drawing.Point(230, 5)
        Me.JS_PanelControl2.Name = "JS_PanelControl2"
        Me.JS_PanelControl2.Size = New System.Drawing.Size(792, 75)
        Me.JS_PanelControl2.TabIndex = 1
        Me.JS_PanelControl2.Value = CType(0, Byte)
        '
        'btnCopy
        '
        Me.btnCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCopy.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCopy.Image = CType(resources.GetObject("btnCopy.Image"), System.Drawing.Image)
        Me.btnCopy.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnCopy.IsCanEdit = False
        Me.btnCopy.Location = New System.Drawing.Point(541, 14)
        Me.btnCopy.MenuStrip = Nothing
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(81, 23)
        Me.btnCopy.TabIndex = 10
        Me.btnCopy.Text = "Sao chép"
        '
        'btnCopyBranch
        '
        Me.btnCopyBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCopyBranch.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCopyBranch.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnCopyBranch.IsCanEdit = False
        Me.btnCopyBranch.Location = New System.Drawing.Point(628, 14)
        Me.btnCopyBranch.MenuStrip = Nothing
        Me.btnCopyBranch.Name = "btnCopyBranch"
        Me.btnCopyBranch.Size = New System.Drawing.Size(81, 23)
        Me.btnCopyBranch.TabIndex = 12
        Me.btnCopyBranch.Text = "Sao chép ĐV"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(20, 44)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(68, 14)
        Me.LabelControl1.TabIndex = 6
        Me.LabelControl1.Text = "Phân hệ:"
        '
        'cmbModuleID
        '
        Me.cmbModuleID.EnterMoveNextControl = True
        Me.cmbModuleID.IsCanEdit = False
        Me.cmbModuleID.Location = New System.Drawing.Point(92, 41)
        Me.cmbModuleID.Name = "cmbModuleID"
        Me.cmbModuleID.Size = New System.Drawing.Size(100, 20)
        Me.cmbModuleID.TabIndex = 7
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnClose.Image = My.Resources.Resources.Home
        Me.btnClose.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnClose.IsCanEdit = False
        Me.btnClose.Location = New System.Drawing.Point(715, 14)
        Me.btnClose.MenuStrip = Nothing
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(61, 23)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "Đóng"
        '
        'btnSave
        '
        Me.btnSave.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSave.Image = My.Resources.Resources.Save
        Me.btnSave.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnSave.IsCanEdit = False
        Me.btnSave.Location = New System.Drawing.Point(464, 14)
        Me.btnSave.MenuStrip = Nothing
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(61, 23)
        Me.btnSave.TabIndex = 9
        Me.btnSave.Text = "Lưu"
        '
        'txtUserName
        '
        Me.txtUserName.EditValue = ""
        Me.txtUserName.Enabled = False
        Me.txtUserName.EnterMoveNextControl = True
        Me.txtUserName.IsASCII = False
        Me.txtUserName.IsCanEdit = False
        Me.txtUserName.Location = New System.Drawing.Point(198, 15)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(250, 20)
        Me.txtUserName.TabIndex = 5
        '
        'txtUserID
        '
        Me.txtUserID.EditValue = ""
        Me.txtUserID.Enabled = False
        Me.txtUserID.EnterMoveNextControl = True
        Me.txtUserID.IsASCII = False
        Me.txtUserID.IsCanEdit = False
        Me.txtUserID.Location = New System.Drawing.Point(92, 15)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(100, 20)
        Me.txtUserID.TabIndex = 4
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(20, 18)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(68, 14)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Người dùng:"
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.dgcAllow)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(230, 80)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(792, 506)
        Me.JS_GroupControl1.TabIndex = 2
        Me.JS_GroupControl1.Text = "Danh sách Menu"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'dgcAllow
        '
        Me.dgcAllow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcAllow.Location = New System.Drawing.Point(2, 21)
        Me.dgcAllow.MainView = Me.dgvAllow
        Me.dgcAllow.Name = "dgvControlAllow"
        Me.dgcAllow.Size = New System.Drawing.Size(788, 508)
        Me.dgcAllow.TabIndex = 0
        Me.dgcAllow.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvAllow})
        '
        'dgvAllow
        '
        Me.dgvAllow.GridControl = Me.dgcAllow
        Me.dgvAllow.GridID = Nothing
        Me.dgvAllow.Name = "dgvViewAllow"
        '
        'AD_frmMenuAllow
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1027, 591)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Controls.Add(Me.JS_PanelControl2)
        Me.Controls.Add(Me.SplitterControl1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "AD_frmMenuAllow"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Text = "Phân quyền menu"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.tvUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl2.ResumeLayout(False)
        Me.JS_PanelControl2.PerformLayout()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbModuleID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.dgcAllow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAllow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents JS_PanelControl2 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents tvUser As DevExpress.XtraTreeList.TreeList
    Friend WithEvents txtUserName As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtUserID As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents dgcAllow As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvAllow As Welvotro.Libs.JS_GridView
    Friend WithEvents btnSave As Welvotro.Libs.JS_Button
    Friend WithEvents btnClose As Welvotro.Libs.JS_Button
    Friend WithEvents btnCopy As Welvotro.Libs.JS_Button
    Friend WithEvents btnCopyBranch As Welvotro.Libs.JS_Button
    Friend WithEvents cmbModuleID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
End Class
