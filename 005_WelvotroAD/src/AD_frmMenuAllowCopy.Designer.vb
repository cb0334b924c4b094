<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AD_frmMenuAllowCopy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AD_frmMenuAllowCopy))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.btnCopy = New Welvotro.Libs.JS_Button()
        Me.btnClose = New Welvotro.Libs.JS_Button()
        Me.txtUserName = New Welvotro.Libs.JS_TextBox()
        Me.txtUserID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgcModule = New Welvotro.Libs.JS_GridControl()
        Me.dgvModule = New Welvotro.Libs.JS_GridView()
        Me.dgcBranch = New Welvotro.Libs.JS_GridControl()
        Me.dgvBranch = New Welvotro.Libs.JS_GridView()
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl()
        Me.dgcUser = New Welvotro.Libs.JS_GridControl()
        Me.dgvUser = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.dgcModule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvModule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcBranch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvBranch, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.JS_GroupControl1.Size = New System.Drawing.Size(653, 61)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "Sao chép quyền từ:"
        Me.JS_GroupControl1.Text1 = Nothing
        Me.JS_GroupControl1.Text2 = Nothing
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'btnCopy
        '
        Me.btnCopy.DropDownArrowStyle = CType(2, DevExpress.XtraEditors.DropDownArrowStyle)
        Me.btnCopy.ImageOptions.Image = CType(resources.GetObject("btnCopy.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCopy.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnCopy.IsCanEdit = False
        Me.btnCopy.Location = New System.Drawing.Point(450, 29)
        Me.btnCopy.MenuStrip = Nothing
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(81, 23)
        Me.btnCopy.TabIndex = 6
        Me.btnCopy.Text = "Sao chép"
        Me.btnCopy.Text1 = Nothing
        Me.btnCopy.Text2 = Nothing
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DropDownArrowStyle = CType(2, DevExpress.XtraEditors.DropDownArrowStyle)
        Me.btnClose.ImageOptions.Image = Global.Welvotro.AD.My.Resources.Resources.Home
        Me.btnClose.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnClose.IsCanEdit = False
        Me.btnClose.Location = New System.Drawing.Point(578, 29)
        Me.btnClose.MenuStrip = Nothing
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(61, 23)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "Đóng"
        Me.btnClose.Text1 = Nothing
        Me.btnClose.Text2 = Nothing
        '
        'txtUserName
        '
        Me.txtUserName.EditValue = ""
        Me.txtUserName.Enabled = False
        Me.txtUserName.EnterMoveNextControl = True
        Me.txtUserName.IsASCII = False
        Me.txtUserName.IsCanEdit = False
        Me.txtUserName.Location = New System.Drawing.Point(189, 30)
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
        Me.txtUserID.Location = New System.Drawing.Point(83, 30)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(100, 20)
        Me.txtUserID.TabIndex = 1
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(11, 33)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(68, 14)
        Me.LabelControl2.TabIndex = 0
        Me.LabelControl2.Text = "Người dùng:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.dgcModule)
        Me.Panel1.Controls.Add(Me.dgcBranch)
        Me.Panel1.Controls.Add(Me.SplitterControl1)
        Me.Panel1.Controls.Add(Me.dgcUser)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 64)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(653, 494)
        Me.Panel1.TabIndex = 1
        '
        'dgcModule
        '
        Me.dgcModule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcModule.Location = New System.Drawing.Point(325, 0)
        Me.dgcModule.MainView = Me.dgvModule
        Me.dgcModule.Name = "dgcModule"
        Me.dgcModule.Size = New System.Drawing.Size(328, 294)
        Me.dgcModule.TabIndex = 1
        Me.dgcModule.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvModule})
        '
        'dgvModule
        '
        Me.dgvModule.CheckSelection = Nothing
        Me.dgvModule.ColumnCheck = CType(resources.GetObject("dgvModule.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvModule.DeliLocked = CType(0, Byte)
        Me.dgvModule.GridControl = Me.dgcModule
        Me.dgvModule.GridID = Nothing
        Me.dgvModule.IsCopyRight = False
        Me.dgvModule.IsCustomSelection = False
        Me.dgvModule.IsEnterFocus = False
        Me.dgvModule.IsRowHeader = True
        Me.dgvModule.MenuID = ""
        Me.dgvModule.MouseMoving = False
        Me.dgvModule.Name = "dgvModule"
        Me.dgvModule.SetFocusCol = 0
        '
        'dgcBranch
        '
        Me.dgcBranch.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgcBranch.Location = New System.Drawing.Point(325, 294)
        Me.dgcBranch.MainView = Me.dgvBranch
        Me.dgcBranch.Name = "dgcBranch"
        Me.dgcBranch.Size = New System.Drawing.Size(328, 200)
        Me.dgcBranch.TabIndex = 3
        Me.dgcBranch.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvBranch})
        '
        'dgvBranch
        '
        Me.dgvBranch.CheckSelection = Nothing
        Me.dgvBranch.ColumnCheck = CType(resources.GetObject("dgvBranch.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvBranch.DeliLocked = CType(0, Byte)
        Me.dgvBranch.GridControl = Me.dgcBranch
        Me.dgvBranch.GridID = Nothing
        Me.dgvBranch.IsCopyRight = False
        Me.dgvBranch.IsCustomSelection = False
        Me.dgvBranch.IsEnterFocus = False
        Me.dgvBranch.IsRowHeader = True
        Me.dgvBranch.MenuID = ""
        Me.dgvBranch.MouseMoving = False
        Me.dgvBranch.Name = "dgvBranch"
        Me.dgvBranch.SetFocusCol = 0
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Location = New System.Drawing.Point(320, 0)
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.Size = New System.Drawing.Size(5, 494)
        Me.SplitterControl1.TabIndex = 2
        Me.SplitterControl1.TabStop = False
        '
        'dgcUser
        '
        Me.dgcUser.Dock = System.Windows.Forms.DockStyle.Left
        Me.dgcUser.Location = New System.Drawing.Point(0, 0)
        Me.dgcUser.MainView = Me.dgvUser
        Me.dgcUser.Name = "dgcUser"
        Me.dgcUser.Size = New System.Drawing.Size(320, 494)
        Me.dgcUser.TabIndex = 0
        Me.dgcUser.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvUser})
        '
        'dgvUser
        '
        Me.dgvUser.CheckSelection = Nothing
        Me.dgvUser.ColumnCheck = CType(resources.GetObject("dgvUser.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvUser.DeliLocked = CType(0, Byte)
        Me.dgvUser.GridControl = Me.dgcUser
        Me.dgvUser.GridID = Nothing
        Me.dgvUser.IsCopyRight = False
        Me.dgvUser.IsCustomSelection = False
        Me.dgvUser.IsEnterFocus = False
        Me.dgvUser.IsRowHeader = True
        Me.dgvUser.MenuID = ""
        Me.dgvUser.MouseMoving = False
        Me.dgvUser.Name = "dgvUser"
        Me.dgvUser.SetFocusCol = 0
        '
        'AD_frmMenuAllowCopy
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(659, 561)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "AD_frmMenuAllowCopy"
        Me.Text = "Sao chép quyền"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgcModule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvModule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcBranch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvBranch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents Panel1 As Panel
    Friend WithEvents dgcModule As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvModule As Welvotro.Libs.JS_GridView
    Friend WithEvents dgcUser As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvUser As Welvotro.Libs.JS_GridView
    Friend WithEvents txtUserName As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtUserID As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents dgcBranch As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvBranch As Welvotro.Libs.JS_GridView
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents btnCopy As Welvotro.Libs.JS_Button
    Friend WithEvents btnClose As Welvotro.Libs.JS_Button
End Class
