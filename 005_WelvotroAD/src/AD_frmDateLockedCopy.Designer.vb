<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AD_frmDateLockedCopy
    Inherits Welvotro.Libs.JS_Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AD_frmDateLockedCopy))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.btnCopy = New Welvotro.Libs.JS_Button()
        Me.btnClose = New Welvotro.Libs.JS_Button()
        Me.txtUserName = New Welvotro.Libs.JS_TextBox()
        Me.txtUserID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.dgcUser = New Welvotro.Libs.JS_GridControl()
        Me.dgvUser = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.btnCopy)
        Me.JS_GroupControl1.Controls.Add(Me.btnClose)
        Me.JS_GroupControl1.Controls.Add(Me.txtUserName)
        Me.JS_GroupControl1.Controls.Add(Me.txtUserID)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl2)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(653, 72)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "Sao chép quyền từ:"
        Me.JS_GroupControl1.Value = 0
        '
        'btnCopy
        '
        Me.btnCopy.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCopy.Image = CType(resources.GetObject("btnCopy.Image"), System.Drawing.Image)
        Me.btnCopy.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnCopy.IsCanEdit = False
        Me.btnCopy.Location = New System.Drawing.Point(450, 34)
        Me.btnCopy.MenuStrip = Nothing
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(81, 23)
        Me.btnCopy.TabIndex = 6
        Me.btnCopy.Text = "Sao chép"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnClose.Image = My.Resources.Resources.Home
        Me.btnClose.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnClose.IsCanEdit = False
        Me.btnClose.Location = New System.Drawing.Point(578, 34)
        Me.btnClose.MenuStrip = Nothing
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(61, 23)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "Đóng"
        '
        'txtUserName
        '
        Me.txtUserName.EditValue = ""
        Me.txtUserName.Enabled = False
        Me.txtUserName.EnterMoveNextControl = True
        Me.txtUserName.IsASCII = False
        Me.txtUserName.IsCanEdit = False
        Me.txtUserName.Location = New System.Drawing.Point(189, 35)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(250, 20)
        Me.txtUserName.TabIndex = 2
        '
        'txtUserID
        '
        Me.txtUserID.EditValue = ""
        Me.txtUserID.Enabled = False
        Me.txtUserID.EnterMoveNextControl = True
        Me.txtUserID.IsASCII = False
        Me.txtUserID.IsCanEdit = False
        Me.txtUserID.Location = New System.Drawing.Point(83, 35)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(100, 20)
        Me.txtUserID.TabIndex = 1
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(11, 38)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(68, 14)
        Me.LabelControl2.TabIndex = 0
        Me.LabelControl2.Text = "Người dùng:"
        '
        'dgcUser
        '
        Me.dgcUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcUser.Location = New System.Drawing.Point(3, 75)
        Me.dgcUser.MainView = Me.dgvUser
        Me.dgcUser.Name = "dgcUser"
        Me.dgcUser.Size = New System.Drawing.Size(653, 483)
        Me.dgcUser.TabIndex = 1
        Me.dgcUser.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvUser})
        '
        'dgvUser
        '
        Me.dgvUser.GridControl = Me.dgcUser
        Me.dgvUser.GridID = Nothing
        Me.dgvUser.Name = "dgvUser"
        '
        'AD_frmDateLockedCopy
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(659, 561)
        Me.Controls.Add(Me.dgcUser)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.IsShowed = False
        Me.Name = "AD_frmDateLockedCopy"
        Me.Text = "Sao chép quyền"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents txtUserName As Libs.JS_TextBox
    Friend WithEvents txtUserID As Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents btnCopy As Libs.JS_Button
    Friend WithEvents btnClose As Libs.JS_Button
    Friend WithEvents dgcUser As Libs.JS_GridControl
    Friend WithEvents dgvUser As Libs.JS_GridView
End Class
