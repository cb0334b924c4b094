<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AD_frmTransSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AD_frmTransSetup))
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.tabConfig = New DevExpress.XtraTab.XtraTabControl()
        Me.pageTrans = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcTrans = New Welvotro.Libs.JS_GridControl()
        Me.dgvTrans = New Welvotro.Libs.JS_GridView()
        CType(Me.tabConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabConfig.SuspendLayout()
        Me.pageTrans.SuspendLayout()
        CType(Me.dgcTrans, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvTrans, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 520)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1078, 38)
        Me.JS_ActionBar1.TabIndex = 3
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'tabConfig
        '
        Me.tabConfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabConfig.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Me.tabConfig.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.tabConfig.Location = New System.Drawing.Point(3, 3)
        Me.tabConfig.Name = "tabConfig"
        Me.tabConfig.SelectedTabPage = Me.pageTrans
        Me.tabConfig.Size = New System.Drawing.Size(1078, 517)
        Me.tabConfig.TabIndex = 4
        Me.tabConfig.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageTrans})
        '
        'pageTrans
        '
        Me.pageTrans.Controls.Add(Me.dgcTrans)
        Me.pageTrans.Name = "pageTrans"
        Me.pageTrans.Padding = New System.Windows.Forms.Padding(5)
        Me.pageTrans.Size = New System.Drawing.Size(952, 511)
        Me.pageTrans.Text = "Thiết lập nghiệp vụ"
        '
        'dgcTrans
        '
        Me.dgcTrans.Location = New System.Drawing.Point(34, 89)
        Me.dgcTrans.MainView = Me.dgvTrans
        Me.dgcTrans.Name = "dgcTrans"
        Me.dgcTrans.Size = New System.Drawing.Size(400, 200)
        Me.dgcTrans.TabIndex = 1
        Me.dgcTrans.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvTrans})
        '
        'dgvTrans
        '
        Me.dgvTrans.CheckSelection = Nothing
        Me.dgvTrans.GridControl = Me.dgcTrans
        Me.dgvTrans.GridID = Nothing
        Me.dgvTrans.IsCopyRight = False
        Me.dgvTrans.IsCustomSelection = False
        Me.dgvTrans.IsEnterFocus = False
        Me.dgvTrans.IsRowHeader = True
        Me.dgvTrans.MenuID = ""
        Me.dgvTrans.MouseMoving = False
        Me.dgvTrans.Name = "dgvTrans"
        Me.dgvTrans.SetFocusCol = 0
        '
        'AD_frmTransSetup
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 561)
        Me.Controls.Add(Me.tabConfig)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "AD_frmTransSetup"
        Me.Text = "Thiết Lập Nghiệp Vụ"
        CType(Me.tabConfig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabConfig.ResumeLayout(False)
        Me.pageTrans.ResumeLayout(False)
        CType(Me.dgcTrans, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvTrans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents tabConfig As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageTrans As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcTrans As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvTrans As Welvotro.Libs.JS_GridView

End Class
