Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AD_frmMenuHide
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AD_frmMenuHide))
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.dgcModule = New Welvotro.Libs.JS_GridControl()
        Me.dgvModule = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.dgcMenu = New Welvotro.Libs.JS_GridControl()
        Me.dgvMenu = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar2 = New Welvotro.Libs.JS_ActionBar()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.dgcModule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvModule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel1
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.dgcModule)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.JS_ActionBar1)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.dgcMenu)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.JS_ActionBar2)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(978, 555)
        Me.SplitContainerControl1.SplitterPosition = 300
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = ""
        '
        'dgcModule
        '
        Me.dgcModule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcModule.Location = New System.Drawing.Point(0, 0)
        Me.dgcModule.MainView = Me.dgvModule
        Me.dgcModule.Name = "dgcModule"
        Me.dgcModule.Size = New System.Drawing.Size(300, 517)
        Me.dgcModule.TabIndex = 1
        Me.dgcModule.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvModule})
        '
        'dgvModule
        '
        Me.dgvModule.GridControl = Me.dgcModule
        Me.dgvModule.GridID = Nothing
        Me.dgvModule.MouseMoving = False
        Me.dgvModule.Name = "dgvModule"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddVisible = False
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.CloseVisible = False
        Me.JS_ActionBar1.DataSource = Nothing
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(0, 517)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.Position = -1
        Me.JS_ActionBar1.PositionOld = 0
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(300, 38)
        Me.JS_ActionBar1.TabIndex = 0
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'dgcMenu
        '
        Me.dgcMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcMenu.Location = New System.Drawing.Point(0, 0)
        Me.dgcMenu.MainView = Me.dgvMenu
        Me.dgcMenu.Name = "dgcMenu"
        Me.dgcMenu.Size = New System.Drawing.Size(673, 517)
        Me.dgcMenu.TabIndex = 2
        Me.dgcMenu.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvMenu})
        '
        'dgvMenu
        '
        Me.dgvMenu.GridControl = Me.dgcMenu
        Me.dgvMenu.GridID = Nothing
        Me.dgvMenu.MouseMoving = False
        Me.dgvMenu.Name = "dgvMenu"
        '
        'JS_ActionBar2
        '
        Me.JS_ActionBar2.AddEnable = True
        Me.JS_ActionBar2.AddImage = CType(resources.GetObject("JS_ActionBar2.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar2.AddText = "Thêm"
        Me.JS_ActionBar2.AddVisible = False
        Me.JS_ActionBar2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar2.Appearance.Options.UseFont = True
        Me.JS_ActionBar2.CloseEnable = True
        Me.JS_ActionBar2.CloseImage = CType(resources.GetObject("JS_ActionBar2.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar2.CloseText = "Đóng"
        Me.JS_ActionBar2.CloseVisible = True
        Me.JS_ActionBar2.DataSource = Nothing
        Me.JS_ActionBar2.DelEnable = True
        Me.JS_ActionBar2.DelImage = CType(resources.GetObject("JS_ActionBar2.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar2.DelText = "Xóa"
        Me.JS_ActionBar2.DelVisible = False
        Me.JS_ActionBar2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar2.EditEnable = True
        Me.JS_ActionBar2.EditImage = CType(resources.GetObject("JS_ActionBar2.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar2.EditText = "Sửa"
        Me.JS_ActionBar2.EditVisible = False
        Me.JS_ActionBar2.IsAllow = False
        Me.JS_ActionBar2.IsLockControl = True
        Me.JS_ActionBar2.IsShowAlert = True
        Me.JS_ActionBar2.Location = New System.Drawing.Point(0, 517)
        Me.JS_ActionBar2.Name = "JS_ActionBar2"
        Me.JS_ActionBar2.NaviEnable = True
        Me.JS_ActionBar2.NaviVisible = False
        Me.JS_ActionBar2.Position = -1
        Me.JS_ActionBar2.PositionOld = 0
        Me.JS_ActionBar2.PrintEnable = True
        Me.JS_ActionBar2.PrintImage = CType(resources.GetObject("JS_ActionBar2.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar2.PrintText = "Xem/In"
        Me.JS_ActionBar2.PrintVisible = False
        Me.JS_ActionBar2.SaveEnable = True
        Me.JS_ActionBar2.SaveImage = CType(resources.GetObject("JS_ActionBar2.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar2.SaveText = "Lưu"
        Me.JS_ActionBar2.SaveVisible = True
        Me.JS_ActionBar2.Size = New System.Drawing.Size(673, 38)
        Me.JS_ActionBar2.TabIndex = 1
        Me.JS_ActionBar2.UndoEnable = True
        Me.JS_ActionBar2.UndoImage = CType(resources.GetObject("JS_ActionBar2.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar2.UndoText = "Khôi phục"
        Me.JS_ActionBar2.UndoVisible = False
        '
        'AD_frmMenuHide
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 561)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.IsShowed = False
        Me.Name = "AD_frmMenuHide"
        Me.Text = "Ẩn/Hiện menu"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.dgcModule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvModule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents JS_ActionBar1 As JS_ActionBar
    Friend WithEvents JS_ActionBar2 As JS_ActionBar
    Friend WithEvents dgcModule As JS_GridControl
    Friend WithEvents dgvModule As JS_GridView
    Friend WithEvents dgcMenu As JS_GridControl
    Friend WithEvents dgvMenu As JS_GridView
End Class
