<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_frmFileAttach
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_frmFileAttach))
    Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
    Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
    Me.btnClose = New Welvotro.Libs.JS_Button()
    Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
    Me.btnDownload = New Welvotro.Libs.JS_Button()
    Me.btnUpload = New Welvotro.Libs.JS_Button()
    Me.btnRename = New Welvotro.Libs.JS_Button()
    Me.btnDelete = New Welvotro.Libs.JS_Button()
    Me.dgcList = New Welvotro.Libs.JS_GridControl()
    Me.dgvList = New Welvotro.Libs.JS_GridView()
    Me.txtPath = New Welvotro.Libs.JS_TextBox()
    CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.JS_PanelControl1.SuspendLayout()
    Me.FlowLayoutPanel2.SuspendLayout()
    Me.FlowLayoutPanel1.SuspendLayout()
    CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtPath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'JS_PanelControl1
    '
    Me.JS_PanelControl1.Controls.Add(Me.FlowLayoutPanel2)
    Me.JS_PanelControl1.Controls.Add(Me.FlowLayoutPanel1)
    Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
    Me.JS_PanelControl1.IsCanEdit = False
    Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
    Me.JS_PanelControl1.Name = "JS_PanelControl1"
    Me.JS_PanelControl1.Size = New System.Drawing.Size(778, 33)
    Me.JS_PanelControl1.TabIndex = 5
    Me.JS_PanelControl1.Value = CType(0, Byte)
    '
    'FlowLayoutPanel2
    '
    Me.FlowLayoutPanel2.Controls.Add(Me.btnClose)
    Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Right
    Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
    Me.FlowLayoutPanel2.Location = New System.Drawing.Point(586, 2)
    Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
    Me.FlowLayoutPanel2.Size = New System.Drawing.Size(190, 29)
    Me.FlowLayoutPanel2.TabIndex = 5
    '
    'btnClose
    '
    Me.btnClose.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
    Me.btnClose.ImageOptions.Image = CType(resources.GetObject("btnClose.ImageOptions.Image"), System.Drawing.Image)
    Me.btnClose.IsCanEdit = False
    Me.btnClose.Location = New System.Drawing.Point(104, 3)
    Me.btnClose.MenuStrip = Nothing
    Me.btnClose.Name = "btnClose"
    Me.btnClose.Size = New System.Drawing.Size(83, 23)
    Me.btnClose.TabIndex = 4
    Me.btnClose.Text = "Đóng"
    '
    'FlowLayoutPanel1
    '
    Me.FlowLayoutPanel1.Controls.Add(Me.btnDownload)
    Me.FlowLayoutPanel1.Controls.Add(Me.btnUpload)
    Me.FlowLayoutPanel1.Controls.Add(Me.btnRename)
    Me.FlowLayoutPanel1.Controls.Add(Me.btnDelete)
    Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Left
    Me.FlowLayoutPanel1.Location = New System.Drawing.Point(2, 2)
    Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
    Me.FlowLayoutPanel1.Size = New System.Drawing.Size(488, 29)
    Me.FlowLayoutPanel1.TabIndex = 4
    '
    'btnDownload
    '
    Me.btnDownload.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
    Me.btnDownload.ImageOptions.Image = Global.Welvotro.AP.My.Resources.Resources.download_16x16
    Me.btnDownload.IsCanEdit = False
    Me.btnDownload.Location = New System.Drawing.Point(3, 3)
    Me.btnDownload.MenuStrip = Nothing
    Me.btnDownload.Name = "btnDownload"
    Me.btnDownload.Size = New System.Drawing.Size(83, 23)
    Me.btnDownload.TabIndex = 0
    Me.btnDownload.Text = "Download"
    Me.btnDownload.ToolTip = "Quyền download theo quyền In của form gọi"
    '
    'btnUpload
    '
    Me.btnUpload.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
    Me.btnUpload.ImageOptions.Image = Global.Welvotro.AP.My.Resources.Resources.up_16x16
    Me.btnUpload.IsCanEdit = False
    Me.btnUpload.Location = New System.Drawing.Point(92, 3)
    Me.btnUpload.MenuStrip = Nothing
    Me.btnUpload.Name = "btnUpload"
    Me.btnUpload.Size = New System.Drawing.Size(83, 23)
    Me.btnUpload.TabIndex = 1
    Me.btnUpload.Text = "Upload"
    Me.btnUpload.ToolTip = "Quyền upload theo quyền Thêm của form gọi"
    '
    'btnRename
    '
    Me.btnRename.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
    Me.btnRename.ImageOptions.Image = Global.Welvotro.AP.My.Resources.Resources.edit_16x16
    Me.btnRename.IsCanEdit = False
    Me.btnRename.Location = New System.Drawing.Point(181, 3)
    Me.btnRename.MenuStrip = Nothing
    Me.btnRename.Name = "btnRename"
    Me.btnRename.Size = New System.Drawing.Size(83, 23)
    Me.btnRename.TabIndex = 2
    Me.btnRename.Text = "Đổi tên"
    Me.btnRename.ToolTip = "Quyền theo quyền Sửa của form gọi"
    '
    'btnDelete
    '
    Me.btnDelete.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
    Me.btnDelete.ImageOptions.Image = Global.Welvotro.AP.My.Resources.Resources.deletelist2_16x16
    Me.btnDelete.IsCanEdit = False
    Me.btnDelete.Location = New System.Drawing.Point(270, 3)
    Me.btnDelete.MenuStrip = Nothing
    Me.btnDelete.Name = "btnDelete"
    Me.btnDelete.Size = New System.Drawing.Size(83, 23)
    Me.btnDelete.TabIndex = 3
    Me.btnDelete.Text = "Xóa File"
    Me.btnDelete.ToolTip = "Quyền theo quyền Xóa của form gọi"
    '
    'dgcList
    '
    Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
    Me.dgcList.Location = New System.Drawing.Point(3, 36)
    Me.dgcList.MainView = Me.dgvList
    Me.dgcList.Name = "dgcList"
    Me.dgcList.Size = New System.Drawing.Size(778, 402)
    Me.dgcList.TabIndex = 6
    Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
    '
    'dgvList
    '
    Me.dgvList.GridControl = Me.dgcList
    Me.dgvList.Name = "dgvList"
    '
    'txtPath
    '
    Me.txtPath.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.txtPath.EditValue = ""
    Me.txtPath.EnterMoveNextControl = True
    Me.txtPath.IsASCII = False
    Me.txtPath.IsCanEdit = False
    Me.txtPath.Location = New System.Drawing.Point(3, 438)
    Me.txtPath.Name = "txtPath"
    Me.txtPath.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtPath.Properties.Appearance.Options.UseFont = True
    Me.txtPath.Properties.ReadOnly = True
    Me.txtPath.Size = New System.Drawing.Size(778, 20)
    Me.txtPath.TabIndex = 7
    '
    'AP_frmFileAttach
    '
    Me.Appearance.Options.UseFont = True
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(784, 461)
    Me.Controls.Add(Me.dgcList)
    Me.Controls.Add(Me.txtPath)
    Me.Controls.Add(Me.JS_PanelControl1)
    Me.Name = "AP_frmFileAttach"
    Me.Text = "Tập Tin Đính Kèm"
    CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.JS_PanelControl1.ResumeLayout(False)
    Me.FlowLayoutPanel2.ResumeLayout(False)
    Me.FlowLayoutPanel1.ResumeLayout(False)
    CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtPath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
  Friend WithEvents btnDelete As Welvotro.Libs.JS_Button
  Friend WithEvents btnRename As Welvotro.Libs.JS_Button
  Friend WithEvents btnUpload As Welvotro.Libs.JS_Button
  Friend WithEvents btnDownload As Welvotro.Libs.JS_Button
  Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
  Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
  Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
  Friend WithEvents btnClose As Welvotro.Libs.JS_Button
  Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
  Friend WithEvents txtPath As Welvotro.Libs.JS_TextBox
End Class
