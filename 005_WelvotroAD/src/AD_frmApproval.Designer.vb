<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AD_frmApproval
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AD_frmApproval))
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.SplitContainerControl1 = New Welvotro.Libs.JS_SplitContainerControl()
        Me.dgvControlBranch = New Welvotro.Libs.JS_GridControl()
        Me.dgvViewBranch = New Welvotro.Libs.JS_GridView()
        Me.dgvControlTrans = New Welvotro.Libs.JS_GridControl()
        Me.dgvViewTrans = New Welvotro.Libs.JS_GridView()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtBranchID = New Welvotro.Libs.JS_TextBox()
        Me.txtTransID = New Welvotro.Libs.JS_TextBox()
        Me.txtTransName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtBranchName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.dgvControlUser = New Welvotro.Libs.JS_GridControl()
        Me.dgvViewUser = New Welvotro.Libs.JS_GridView()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.dgvControlBranch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvViewBranch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvControlTrans, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvViewTrans, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTransID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTransName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBranchName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvControlUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvViewUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText1 = "Thêm"
        Me.JS_ActionBar1.AddVisible = False
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText1 = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DataSource = Nothing
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText1 = "Xóa"
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText1 = "Sửa"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 520)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.Position = -1
        Me.JS_ActionBar1.PositionOld = 0
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText1 = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText1 = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1078, 38)
        Me.JS_ActionBar1.TabIndex = 2
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.dgvControlBranch)
        Me.SplitContainerControl1.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 1, 1)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.dgvControlTrans)
        Me.SplitContainerControl1.Panel2.Padding = New System.Windows.Forms.Padding(0, 0, 1, 1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(300, 517)
        Me.SplitContainerControl1.SplitterPosition = 256
        Me.SplitContainerControl1.TabIndex = 11
        '
        'dgvControlBranch
        '
        Me.dgvControlBranch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvControlBranch.Location = New System.Drawing.Point(0, 0)
        Me.dgvControlBranch.MainView = Me.dgvViewBranch
        Me.dgvControlBranch.Name = "dgvControlBranch"
        Me.dgvControlBranch.Size = New System.Drawing.Size(299, 255)
        Me.dgvControlBranch.TabIndex = 0
        Me.dgvControlBranch.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvViewBranch})
        '
        'dgvViewBranch
        '
        Me.dgvViewBranch.GridControl = Me.dgvControlBranch
        Me.dgvViewBranch.GridID = Nothing
        Me.dgvViewBranch.Name = "dgvViewBranch"
        '
        'dgvControlTrans
        '
        Me.dgvControlTrans.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvControlTrans.Location = New System.Drawing.Point(0, 0)
        Me.dgvControlTrans.MainView = Me.dgvViewTrans
        Me.dgvControlTrans.Name = "dgvControlTrans"
        Me.dgvControlTrans.Size = New System.Drawing.Size(299, 248)
        Me.dgvControlTrans.TabIndex = 0
        Me.dgvControlTrans.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvViewTrans})
        '
        'dgvViewTrans
        '
        Me.dgvViewTrans.GridControl = Me.dgvControlTrans
        Me.dgvViewTrans.GridID = Nothing
        Me.dgvViewTrans.Name = "dgvViewTrans"
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtBranchID)
        Me.JS_PanelControl1.Controls.Add(Me.txtTransID)
        Me.JS_PanelControl1.Controls.Add(Me.txtTransName)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.txtBranchName)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(303, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(778, 64)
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
        Me.txtBranchID.Location = New System.Drawing.Point(81, 10)
        Me.txtBranchID.Name = "txtBranchID"
        Me.txtBranchID.Size = New System.Drawing.Size(70, 20)
        Me.txtBranchID.TabIndex = 1
        '
        'txtTransID
        '
        Me.txtTransID.EditValue = ""
        Me.txtTransID.Enabled = False
        Me.txtTransID.EnterMoveNextControl = True
        Me.txtTransID.IsASCII = False
        Me.txtTransID.IsCanEdit = False
        Me.txtTransID.Location = New System.Drawing.Point(81, 33)
        Me.txtTransID.Name = "txtTransID"
        Me.txtTransID.Size = New System.Drawing.Size(70, 20)
        Me.txtTransID.TabIndex = 4
        '
        'txtTransName
        '
        Me.txtTransName.EditValue = ""
        Me.txtTransName.Enabled = False
        Me.txtTransName.EnterMoveNextControl = True
        Me.txtTransName.IsASCII = False
        Me.txtTransName.IsCanEdit = False
        Me.txtTransName.Location = New System.Drawing.Point(153, 33)
        Me.txtTransName.Name = "txtTransName"
        Me.txtTransName.Size = New System.Drawing.Size(300, 20)
        Me.txtTransName.TabIndex = 5
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(16, 36)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Nghiệp vụ:"
        '
        'txtBranchName
        '
        Me.txtBranchName.EditValue = ""
        Me.txtBranchName.Enabled = False
        Me.txtBranchName.EnterMoveNextControl = True
        Me.txtBranchName.IsASCII = False
        Me.txtBranchName.IsCanEdit = False
        Me.txtBranchName.Location = New System.Drawing.Point(153, 10)
        Me.txtBranchName.Name = "txtBranchName"
        Me.txtBranchName.Size = New System.Drawing.Size(300, 20)
        Me.txtBranchName.TabIndex = 2
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(16, 14)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Đơn vị:"
        '
        'dgvControlUser
        '
        Me.dgvControlUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvControlUser.Location = New System.Drawing.Point(303, 67)
        Me.dgvControlUser.MainView = Me.dgvViewUser
        Me.dgvControlUser.Name = "dgvControlUser"
        Me.dgvControlUser.Size = New System.Drawing.Size(778, 453)
        Me.dgvControlUser.TabIndex = 1
        Me.dgvControlUser.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvViewUser})
        '
        'dgvViewUser
        '
        Me.dgvViewUser.GridControl = Me.dgvControlUser
        Me.dgvViewUser.GridID = Nothing
        Me.dgvViewUser.Name = "dgvViewUser"
        '
        'AD_frmApproval
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 561)
        Me.Controls.Add(Me.dgvControlUser)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "AD_frmApproval"
        Me.Text = "Thiết Lập Xét Duyệt"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.dgvControlBranch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvViewBranch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvControlTrans, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvViewTrans, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTransID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTransName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBranchName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvControlUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvViewUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents SplitContainerControl1 As Libs.JS_SplitContainerControl
    Friend WithEvents dgvControlBranch As Libs.JS_GridControl
    Friend WithEvents dgvViewBranch As Libs.JS_GridView
    Friend WithEvents dgvControlTrans As Libs.JS_GridControl
    Friend WithEvents dgvViewTrans As Libs.JS_GridView
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents txtTransName As Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents txtBranchName As Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents dgvControlUser As Libs.JS_GridControl
    Friend WithEvents dgvViewUser As Libs.JS_GridView
    Friend WithEvents txtBranchID As Libs.JS_TextBox
    Friend WithEvents txtTransID As Libs.JS_TextBox
End Class
