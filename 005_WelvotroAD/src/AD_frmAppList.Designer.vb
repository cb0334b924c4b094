<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AD_frmAppList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AD_frmAppList))
        Me.JS_ActionBar1 = New Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Libs.JS_PanelControl()
        Me.LabelControl1 = New Libs.JS_Label()
        Me.txtMenuID = New Libs.JS_TextBox()
        Me.LabelControl2 = New Libs.JS_Label()
        Me.cmbBranchID = New Libs.JS_Combo()
        Me.LabelControl3 = New Libs.JS_Label()
        Me.txtApplyID = New Libs.JS_TextBox()
        Me.LabelControl4 = New Libs.JS_Label()
        Me.nudiLevel = New Libs.JS_CalcEdit()
        Me.LabelControl5 = New Libs.JS_Label()
        Me.txtMemo = New Libs.JS_TextBox()
        Me.grbList = New Libs.JS_GroupControl()
        Me.dgcList = New Libs.JS_GridControl()
        Me.dgvList = New Libs.JS_GridView()
        Me.grbDetail = New Libs.JS_GroupControl()
        Me.dgcDetail = New Libs.JS_GridControl()
        Me.dgvDetail = New Libs.JS_GridView()
        Me.grbUser = New Libs.JS_GroupControl()
        Me.dgcUser = New Libs.JS_GridControl()
        Me.dgvUser = New Libs.JS_GridView()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtMenuID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtApplyID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiLevel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grbDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbDetail.SuspendLayout()
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grbUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbUser.SuspendLayout()
        CType(Me.dgcUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddToolTip = "Thêm mới (Ctrl+T)"
        Me.JS_ActionBar1.AddVisible = True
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
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 3)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1000, 38)
        Me.JS_ActionBar1.TabIndex = 0
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.txtMenuID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.cmbBranchID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Controls.Add(Me.txtApplyID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl1.Controls.Add(Me.nudiLevel)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl5)
        Me.JS_PanelControl1.Controls.Add(Me.txtMemo)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 41)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1000, 70)
        Me.JS_PanelControl1.TabIndex = 1
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl1.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Mã menu:"
        '
        'txtMenuID
        '
        Me.txtMenuID.EditValue = ""
        Me.txtMenuID.EnterMoveNextControl = True
        Me.txtMenuID.IsASCII = False
        Me.txtMenuID.IsCanEdit = True
        Me.txtMenuID.Location = New System.Drawing.Point(92, 12)
        Me.txtMenuID.Name = "txtMenuID"
        Me.txtMenuID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMenuID.Properties.Appearance.Options.UseFont = True
        Me.txtMenuID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMenuID.Properties.MaxLength = 10
        Me.txtMenuID.Size = New System.Drawing.Size(100, 20)
        Me.txtMenuID.TabIndex = 2
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl2.Location = New System.Drawing.Point(210, 12)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Đơn vị:"
        '
        'cmbBranchID
        '
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.Location = New System.Drawing.Point(284, 12)
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Size = New System.Drawing.Size(100, 20)
        Me.cmbBranchID.TabIndex = 4
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl3.Location = New System.Drawing.Point(400, 12)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl3.TabIndex = 5
        Me.LabelControl3.Text = "Loại duyệt:"
        '
        'txtApplyID
        '
        Me.txtApplyID.EditValue = ""
        Me.txtApplyID.EnterMoveNextControl = True
        Me.txtApplyID.IsASCII = False
        Me.txtApplyID.IsCanEdit = True
        Me.txtApplyID.Location = New System.Drawing.Point(480, 12)
        Me.txtApplyID.Name = "txtApplyID"
        Me.txtApplyID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApplyID.Properties.Appearance.Options.UseFont = True
        Me.txtApplyID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtApplyID.Properties.MaxLength = 10
        Me.txtApplyID.Size = New System.Drawing.Size(60, 20)
        Me.txtApplyID.TabIndex = 6
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl4.Location = New System.Drawing.Point(560, 12)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl4.TabIndex = 7
        Me.LabelControl4.Text = "Cấp duyệt:"
        '
        'nudiLevel
        '
        Me.nudiLevel.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiLevel.EnterMoveNextControl = True
        Me.nudiLevel.FormatString = "N0"
        Me.nudiLevel.IsCanEdit = True
        Me.nudiLevel.Location = New System.Drawing.Point(640, 12)
        Me.nudiLevel.MaxValue = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudiLevel.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiLevel.Name = "nudiLevel"
        Me.nudiLevel.Size = New System.Drawing.Size(59, 20)
        Me.nudiLevel.TabIndex = 8
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl5.Location = New System.Drawing.Point(12, 38)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl5.TabIndex = 9
        Me.LabelControl5.Text = "Diễn giải:"
        '
        'txtMemo
        '
        Me.txtMemo.EditValue = ""
        Me.txtMemo.EnterMoveNextControl = True
        Me.txtMemo.IsASCII = False
        Me.txtMemo.IsCanEdit = True
        Me.txtMemo.Location = New System.Drawing.Point(92, 38)
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemo.Properties.Appearance.Options.UseFont = True
        Me.txtMemo.Properties.MaxLength = 200
        Me.txtMemo.Size = New System.Drawing.Size(607, 20)
        Me.txtMemo.TabIndex = 10
        '
        'grbList
        '
        Me.grbList.Controls.Add(Me.dgcList)
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Left
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(3, 111)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(420, 486)
        Me.grbList.TabIndex = 2
        Me.grbList.Text = "Danh sách quy trình duyệt"
        Me.grbList.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 21)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(416, 463)
        Me.dgcList.TabIndex = 0
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.GridID = Nothing
        Me.dgvList.Name = "dgvList"
        '
        'grbDetail
        '
        Me.grbDetail.Controls.Add(Me.dgcDetail)
        Me.grbDetail.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbDetail.IsCanEdit = False
        Me.grbDetail.Location = New System.Drawing.Point(423, 111)
        Me.grbDetail.Name = "grbDetail"
        Me.grbDetail.Size = New System.Drawing.Size(580, 260)
        Me.grbDetail.TabIndex = 3
        Me.grbDetail.Text = "Người duyệt"
        Me.grbDetail.Value = CType(0, Byte)
        '
        'dgcDetail
        '
        Me.dgcDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcDetail.Location = New System.Drawing.Point(2, 21)
        Me.dgcDetail.MainView = Me.dgvDetail
        Me.dgcDetail.Name = "dgcDetail"
        Me.dgcDetail.Size = New System.Drawing.Size(576, 237)
        Me.dgcDetail.TabIndex = 0
        Me.dgcDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDetail})
        '
        'dgvDetail
        '
        Me.dgvDetail.GridControl = Me.dgcDetail
        Me.dgvDetail.GridID = Nothing
        Me.dgvDetail.Name = "dgvDetail"
        '
        'grbUser
        '
        Me.grbUser.Controls.Add(Me.dgcUser)
        Me.grbUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbUser.IsCanEdit = False
        Me.grbUser.Location = New System.Drawing.Point(423, 371)
        Me.grbUser.Name = "grbUser"
        Me.grbUser.Size = New System.Drawing.Size(580, 226)
        Me.grbUser.TabIndex = 4
        Me.grbUser.Text = "Người nhận thông báo"
        Me.grbUser.Value = CType(0, Byte)
        '
        'dgcUser
        '
        Me.dgcUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcUser.Location = New System.Drawing.Point(2, 21)
        Me.dgcUser.MainView = Me.dgvUser
        Me.dgcUser.Name = "dgcUser"
        Me.dgcUser.Size = New System.Drawing.Size(576, 203)
        Me.dgcUser.TabIndex = 0
        Me.dgcUser.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvUser})
        '
        'dgvUser
        '
        Me.dgvUser.GridControl = Me.dgcUser
        Me.dgvUser.GridID = Nothing
        Me.dgvUser.Name = "dgvUser"
        '
        'AD_frmAppList
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1006, 600)
        Me.Controls.Add(Me.grbUser)
        Me.Controls.Add(Me.grbDetail)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "AD_frmAppList"
        Me.Text = "Quy trình duyệt"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.txtMenuID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtApplyID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiLevel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbList.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grbDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbDetail.ResumeLayout(False)
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grbUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbUser.ResumeLayout(False)
        CType(Me.dgcUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents txtMenuID As Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents cmbBranchID As Libs.JS_Combo
    Friend WithEvents LabelControl3 As Libs.JS_Label
    Friend WithEvents txtApplyID As Libs.JS_TextBox
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents nudiLevel As Libs.JS_CalcEdit
    Friend WithEvents LabelControl5 As Libs.JS_Label
    Friend WithEvents txtMemo As Libs.JS_TextBox
    Friend WithEvents grbList As Libs.JS_GroupControl
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents grbDetail As Libs.JS_GroupControl
    Friend WithEvents dgcDetail As Libs.JS_GridControl
    Friend WithEvents dgvDetail As Libs.JS_GridView
    Friend WithEvents grbUser As Libs.JS_GroupControl
    Friend WithEvents dgcUser As Libs.JS_GridControl
    Friend WithEvents dgvUser As Libs.JS_GridView
End Class
