Imports DevExpress.XtraTab
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_ucTask
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_ucTask))
        Me.tabTask = New DevExpress.XtraTab.XtraTabControl()
        Me.pageTask = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcTasks = New Welvotro.Libs.JS_GridControl()
        Me.dgvTasks = New Welvotro.Libs.JS_GridView()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.btnDel = New Welvotro.Libs.JS_Button()
        Me.btnEdit = New Welvotro.Libs.JS_Button()
        Me.btnAdd = New Welvotro.Libs.JS_Button()
        Me.pageMsg = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcMsg = New Welvotro.Libs.JS_GridControl()
        Me.dgvMsg = New Welvotro.Libs.JS_GridView()
        Me.pageRef = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcRef = New Welvotro.Libs.JS_GridControl()
        Me.dgvRef = New Welvotro.Libs.JS_GridView()
        Me.pageLog = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcLog = New Welvotro.Libs.JS_GridControl()
        Me.dgvLog = New Welvotro.Libs.JS_GridView()
        CType(Me.tabTask, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabTask.SuspendLayout()
        Me.pageTask.SuspendLayout()
        CType(Me.dgcTasks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvTasks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        Me.pageMsg.SuspendLayout()
        CType(Me.dgcMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageRef.SuspendLayout()
        CType(Me.dgcRef, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRef, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageLog.SuspendLayout()
        CType(Me.dgcLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabTask
        '
        Me.tabTask.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabTask.Location = New System.Drawing.Point(0, 0)
        Me.tabTask.Name = "tabTask"
        Me.tabTask.SelectedTabPage = Me.pageTask
        Me.tabTask.Size = New System.Drawing.Size(933, 248)
        Me.tabTask.TabIndex = 0
        Me.tabTask.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageTask, Me.pageMsg, Me.pageRef, Me.pageLog})
        '
        'pageTask
        '
        Me.pageTask.Controls.Add(Me.dgcTasks)
        Me.pageTask.Controls.Add(Me.JS_PanelControl1)
        Me.pageTask.Name = "pageTask"
        Me.pageTask.Size = New System.Drawing.Size(927, 219)
        Me.pageTask.Text = "Nhiệm vụ"
        Me.pageTask.Tooltip = "Nhiệm vụ"
        '
        'dgcTasks
        '
        Me.dgcTasks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcTasks.Location = New System.Drawing.Point(44, 0)
        Me.dgcTasks.MainView = Me.dgvTasks
        Me.dgcTasks.Name = "dgcTasks"
        Me.dgcTasks.Size = New System.Drawing.Size(883, 219)
        Me.dgcTasks.TabIndex = 1
        Me.dgcTasks.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvTasks})
        '
        'dgvTasks
        '
        Me.dgvTasks.CheckSelection = Nothing
        Me.dgvTasks.DeliLocked = CType(0, Byte)
        Me.dgvTasks.GridControl = Me.dgcTasks
        Me.dgvTasks.GridID = ""
        Me.dgvTasks.IsCopyRight = False
        Me.dgvTasks.IsCustomSelection = False
        Me.dgvTasks.IsEnterFocus = False
        Me.dgvTasks.IsRowHeader = True
        Me.dgvTasks.MenuID = ""
        Me.dgvTasks.MouseMoving = False
        Me.dgvTasks.Name = "dgvTasks"
        Me.dgvTasks.SetFocusCol = 0
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.btnDel)
        Me.JS_PanelControl1.Controls.Add(Me.btnEdit)
        Me.JS_PanelControl1.Controls.Add(Me.btnAdd)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(44, 219)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'btnDel
        '
        Me.btnDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDel.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDel.Appearance.Options.UseFont = True
        Me.btnDel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnDel.ImageOptions.Image = CType(resources.GetObject("btnDel.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDel.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnDel.IsCanEdit = False
        Me.btnDel.Location = New System.Drawing.Point(9, 183)
        Me.btnDel.MenuStrip = Nothing
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(26, 24)
        Me.btnDel.TabIndex = 4
        Me.btnDel.ToolTip = "Xóa nhiệm vụ"
        '
        'btnEdit
        '
        Me.btnEdit.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Appearance.Options.UseFont = True
        Me.btnEdit.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnEdit.ImageOptions.Image = CType(resources.GetObject("btnEdit.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEdit.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnEdit.IsCanEdit = False
        Me.btnEdit.Location = New System.Drawing.Point(9, 42)
        Me.btnEdit.MenuStrip = Nothing
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(26, 24)
        Me.btnEdit.TabIndex = 2
        Me.btnEdit.ToolTip = "Sửa nhiệm vụ"
        '
        'btnAdd
        '
        Me.btnAdd.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Appearance.Options.UseFont = True
        Me.btnAdd.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAdd.ImageOptions.Image = CType(resources.GetObject("btnAdd.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAdd.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAdd.IsCanEdit = False
        Me.btnAdd.Location = New System.Drawing.Point(9, 12)
        Me.btnAdd.MenuStrip = Nothing
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(26, 24)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.ToolTip = "Thêm nhiệm vụ"
        '
        'pageMsg
        '
        Me.pageMsg.Controls.Add(Me.dgcMsg)
        Me.pageMsg.Name = "pageMsg"
        Me.pageMsg.Size = New System.Drawing.Size(927, 219)
        Me.pageMsg.Text = "Tin nhắn"
        Me.pageMsg.Tooltip = "Tin nhắn"
        '
        'dgcMsg
        '
        Me.dgcMsg.Location = New System.Drawing.Point(264, 29)
        Me.dgcMsg.MainView = Me.dgvMsg
        Me.dgcMsg.Name = "dgcMsg"
        Me.dgcMsg.Size = New System.Drawing.Size(400, 159)
        Me.dgcMsg.TabIndex = 1
        Me.dgcMsg.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvMsg})
        '
        'dgvMsg
        '
        Me.dgvMsg.CheckSelection = Nothing
        Me.dgvMsg.DeliLocked = CType(0, Byte)
        Me.dgvMsg.GridControl = Me.dgcMsg
        Me.dgvMsg.GridID = ""
        Me.dgvMsg.IsCopyRight = False
        Me.dgvMsg.IsCustomSelection = False
        Me.dgvMsg.IsEnterFocus = False
        Me.dgvMsg.IsRowHeader = True
        Me.dgvMsg.MenuID = ""
        Me.dgvMsg.MouseMoving = False
        Me.dgvMsg.Name = "dgvMsg"
        Me.dgvMsg.SetFocusCol = 0
        '
        'pageRef
        '
        Me.pageRef.Controls.Add(Me.dgcRef)
        Me.pageRef.Name = "pageRef"
        Me.pageRef.Size = New System.Drawing.Size(927, 219)
        Me.pageRef.Text = "Thừa hưởng"
        Me.pageRef.Tooltip = "Danh sách chứng từ thừa hưởng"
        '
        'dgcRef
        '
        Me.dgcRef.Location = New System.Drawing.Point(264, 29)
        Me.dgcRef.MainView = Me.dgvRef
        Me.dgcRef.Name = "dgcRef"
        Me.dgcRef.Size = New System.Drawing.Size(400, 159)
        Me.dgcRef.TabIndex = 1
        Me.dgcRef.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvRef})
        '
        'dgvRef
        '
        Me.dgvRef.CheckSelection = Nothing
        Me.dgvRef.DeliLocked = CType(0, Byte)
        Me.dgvRef.GridControl = Me.dgcRef
        Me.dgvRef.GridID = ""
        Me.dgvRef.IsCopyRight = False
        Me.dgvRef.IsCustomSelection = False
        Me.dgvRef.IsEnterFocus = False
        Me.dgvRef.IsRowHeader = True
        Me.dgvRef.MenuID = ""
        Me.dgvRef.MouseMoving = False
        Me.dgvRef.Name = "dgvRef"
        Me.dgvRef.SetFocusCol = 0
        '
        'pageLog
        '
        Me.pageLog.Controls.Add(Me.dgcLog)
        Me.pageLog.Name = "pageLog"
        Me.pageLog.Size = New System.Drawing.Size(927, 219)
        Me.pageLog.Text = "Lịch sử thay đổi"
        Me.pageLog.Tooltip = "Lịch sử tương tác"
        '
        'dgcLog
        '
        Me.dgcLog.Location = New System.Drawing.Point(189, 20)
        Me.dgcLog.MainView = Me.dgvLog
        Me.dgcLog.Name = "dgcLog"
        Me.dgcLog.Size = New System.Drawing.Size(400, 159)
        Me.dgcLog.TabIndex = 0
        Me.dgcLog.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvLog})
        '
        'dgvLog
        '
        Me.dgvLog.CheckSelection = Nothing
        Me.dgvLog.DeliLocked = CType(0, Byte)
        Me.dgvLog.GridControl = Me.dgcLog
        Me.dgvLog.GridID = ""
        Me.dgvLog.IsCopyRight = False
        Me.dgvLog.IsCustomSelection = False
        Me.dgvLog.IsEnterFocus = False
        Me.dgvLog.IsRowHeader = True
        Me.dgvLog.MenuID = ""
        Me.dgvLog.MouseMoving = False
        Me.dgvLog.Name = "dgvLog"
        Me.dgvLog.SetFocusCol = 0
        '
        'AP_ucTask
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tabTask)
        Me.Name = "AP_ucTask"
        Me.Size = New System.Drawing.Size(933, 248)
        CType(Me.tabTask, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabTask.ResumeLayout(False)
        Me.pageTask.ResumeLayout(False)
        CType(Me.dgcTasks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvTasks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.pageMsg.ResumeLayout(False)
        CType(Me.dgcMsg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageRef.ResumeLayout(False)
        CType(Me.dgcRef, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRef, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageLog.ResumeLayout(False)
        CType(Me.dgcLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tabTask As XtraTabControl
    Friend WithEvents pageTask As XtraTabPage
    Friend WithEvents pageLog As XtraTabPage
    Friend WithEvents dgcLog As Libs.JS_GridControl
    Friend WithEvents dgvLog As Libs.JS_GridView
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents btnDel As Libs.JS_Button
    Friend WithEvents btnEdit As Libs.JS_Button
    Friend WithEvents btnAdd As Libs.JS_Button
    Friend WithEvents pageMsg As XtraTabPage
    Friend WithEvents dgcMsg As Libs.JS_GridControl
    Friend WithEvents dgvMsg As Libs.JS_GridView
    Friend WithEvents pageRef As XtraTabPage
    Friend WithEvents dgcRef As Libs.JS_GridControl
    Friend WithEvents dgvRef As Libs.JS_GridView
    Friend WithEvents dgcTasks As Libs.JS_GridControl
    Friend WithEvents dgvTasks As Libs.JS_GridView
End Class
