<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AD_frmDashboard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AD_frmDashboard))
        Me.pnlDashboard = New System.Windows.Forms.Panel()
        Me.FlyoutPanel1 = New DevExpress.Utils.FlyoutPanel()
        Me.btnEFlow = New Welvotro.Libs.JS_Button()
        Me.btnFR = New Welvotro.Libs.JS_Button()
        Me.btnEditor = New Welvotro.Libs.JS_Button()
        Me.btnHide = New Welvotro.Libs.JS_Button()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.btnSettings = New Welvotro.Libs.JS_Button()
        Me.OfficeNavigationBar1 = New DevExpress.XtraBars.Navigation.OfficeNavigationBar()
        Me.navView = New DevExpress.XtraBars.Navigation.NavigationBarItem()
        Me.navSale = New DevExpress.XtraBars.Navigation.NavigationBarItem()
        Me.navDebt = New DevExpress.XtraBars.Navigation.NavigationBarItem()
        Me.navSum = New DevExpress.XtraBars.Navigation.NavigationBarItem()
        Me.navHRM = New DevExpress.XtraBars.Navigation.NavigationBarItem()
        Me.navSupport = New DevExpress.XtraBars.Navigation.NavigationBarItem()
        Me.pnlDashboard.SuspendLayout()
        CType(Me.FlyoutPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlyoutPanel1.SuspendLayout()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.OfficeNavigationBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlDashboard
        '
        Me.pnlDashboard.Controls.Add(Me.FlyoutPanel1)
        Me.pnlDashboard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDashboard.Location = New System.Drawing.Point(3, 3)
        Me.pnlDashboard.Name = "pnlDashboard"
        Me.pnlDashboard.Size = New System.Drawing.Size(1118, 605)
        Me.pnlDashboard.TabIndex = 1
        '
        'FlyoutPanel1
        '
        Me.FlyoutPanel1.Controls.Add(Me.btnEFlow)
        Me.FlyoutPanel1.Controls.Add(Me.btnFR)
        Me.FlyoutPanel1.Controls.Add(Me.btnEditor)
        Me.FlyoutPanel1.Controls.Add(Me.btnHide)
        Me.FlyoutPanel1.Location = New System.Drawing.Point(799, 75)
        Me.FlyoutPanel1.Name = "FlyoutPanel1"
        Me.FlyoutPanel1.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.TopRight
        Me.FlyoutPanel1.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.Fade
        Me.FlyoutPanel1.Options.CloseOnOuterClick = True
        Me.FlyoutPanel1.OwnerControl = Me.pnlDashboard
        Me.FlyoutPanel1.ParentForm = Me
        Me.FlyoutPanel1.Size = New System.Drawing.Size(200, 300)
        Me.FlyoutPanel1.TabIndex = 1
        '
        'btnEFlow
        '
        Me.btnEFlow.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEFlow.Appearance.Options.UseFont = True
        Me.btnEFlow.Appearance.Options.UseTextOptions = True
        Me.btnEFlow.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnEFlow.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnEFlow.ImageOptions.Image = CType(resources.GetObject("btnEFlow.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEFlow.IsCanEdit = False
        Me.btnEFlow.Location = New System.Drawing.Point(15, 24)
        Me.btnEFlow.MenuStrip = Nothing
        Me.btnEFlow.Name = "btnEFlow"
        Me.btnEFlow.Size = New System.Drawing.Size(176, 23)
        Me.btnEFlow.TabIndex = 3
        Me.btnEFlow.Text = "Quy trình tổng hợp"
        '
        'btnFR
        '
        Me.btnFR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFR.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFR.Appearance.Options.UseFont = True
        Me.btnFR.Appearance.Options.UseTextOptions = True
        Me.btnFR.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnFR.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnFR.ImageOptions.Image = CType(resources.GetObject("btnFR.ImageOptions.Image"), System.Drawing.Image)
        Me.btnFR.IsCanEdit = False
        Me.btnFR.Location = New System.Drawing.Point(15, 205)
        Me.btnFR.MenuStrip = Nothing
        Me.btnFR.Name = "btnFR"
        Me.btnFR.Size = New System.Drawing.Size(176, 23)
        Me.btnFR.TabIndex = 2
        Me.btnFR.Text = "Quản lý mẫu báo cáo"
        '
        'btnEditor
        '
        Me.btnEditor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEditor.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditor.Appearance.Options.UseFont = True
        Me.btnEditor.Appearance.Options.UseTextOptions = True
        Me.btnEditor.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnEditor.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnEditor.ImageOptions.Image = CType(resources.GetObject("btnEditor.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEditor.IsCanEdit = False
        Me.btnEditor.Location = New System.Drawing.Point(15, 234)
        Me.btnEditor.MenuStrip = Nothing
        Me.btnEditor.Name = "btnEditor"
        Me.btnEditor.Size = New System.Drawing.Size(176, 23)
        Me.btnEditor.TabIndex = 1
        Me.btnEditor.Text = "Menu Editor"
        '
        'btnHide
        '
        Me.btnHide.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnHide.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHide.Appearance.Options.UseFont = True
        Me.btnHide.Appearance.Options.UseTextOptions = True
        Me.btnHide.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnHide.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnHide.ImageOptions.Image = CType(resources.GetObject("btnHide.ImageOptions.Image"), System.Drawing.Image)
        Me.btnHide.IsCanEdit = False
        Me.btnHide.Location = New System.Drawing.Point(15, 263)
        Me.btnHide.MenuStrip = Nothing
        Me.btnHide.Name = "btnHide"
        Me.btnHide.Size = New System.Drawing.Size(176, 23)
        Me.btnHide.TabIndex = 0
        Me.btnHide.Text = "Menu Show/Hide"
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.btnSettings)
        Me.JS_PanelControl1.Controls.Add(Me.OfficeNavigationBar1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 608)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1118, 40)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'btnSettings
        '
        Me.btnSettings.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSettings.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSettings.ImageOptions.Image = My.Resources.Resources.Settings
        Me.btnSettings.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnSettings.IsCanEdit = False
        Me.btnSettings.Location = New System.Drawing.Point(1080, 2)
        Me.btnSettings.MenuStrip = Nothing
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(36, 36)
        Me.btnSettings.TabIndex = 0
        '
        'OfficeNavigationBar1
        '
        Me.OfficeNavigationBar1.AutoSize = False
        Me.OfficeNavigationBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OfficeNavigationBar1.Items.AddRange(New DevExpress.XtraBars.Navigation.NavigationBarItem() {Me.navView, Me.navSale, Me.navDebt, Me.navSum, Me.navHRM, Me.navSupport})
        Me.OfficeNavigationBar1.Location = New System.Drawing.Point(2, 2)
        Me.OfficeNavigationBar1.Name = "OfficeNavigationBar1"
        Me.OfficeNavigationBar1.Size = New System.Drawing.Size(1114, 36)
        Me.OfficeNavigationBar1.TabIndex = 1
        '
        'navView
        '
        Me.navView.Name = "navView"
        Me.navView.Tag = "View"
        Me.navView.Text = "Tổng quan"
        '
        'navSale
        '
        Me.navSale.Name = "navSale"
        Me.navSale.Tag = "Sale"
        Me.navSale.Text = "Doanh số"
        Me.navSale.Visible = False
        '
        'navDebt
        '
        Me.navDebt.Name = "navDebt"
        Me.navDebt.Text = "Công nợ"
        Me.navDebt.Visible = False
        '
        'navSum
        '
        Me.navSum.Name = "navSum"
        Me.navSum.Text = "KQKD"
        Me.navSum.Visible = False
        '
        'navHRM
        '
        Me.navHRM.Name = "navHRM"
        Me.navHRM.Tag = "HRM"
        Me.navHRM.Text = "Nhân sự"
        '
        'navSupport
        '
        Me.navSupport.Name = "navSupport"
        Me.navSupport.Tag = "Help"
        Me.navSupport.Text = "Hỗ trợ"
        '
        'AD_frmDashboard
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1124, 651)
        Me.Controls.Add(Me.pnlDashboard)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "AD_frmDashboard"
        Me.Text = "Dashboard"
        Me.pnlDashboard.ResumeLayout(False)
        CType(Me.FlyoutPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlyoutPanel1.ResumeLayout(False)
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.OfficeNavigationBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents pnlDashboard As Panel
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents OfficeNavigationBar1 As DevExpress.XtraBars.Navigation.OfficeNavigationBar
    Friend WithEvents navView As DevExpress.XtraBars.Navigation.NavigationBarItem
    Friend WithEvents navSale As DevExpress.XtraBars.Navigation.NavigationBarItem
    Friend WithEvents btnSettings As Welvotro.Libs.JS_Button
    Friend WithEvents FlyoutPanel1 As DevExpress.Utils.FlyoutPanel
    Friend WithEvents btnEditor As Welvotro.Libs.JS_Button
    Friend WithEvents btnHide As Welvotro.Libs.JS_Button
    Friend WithEvents navDebt As DevExpress.XtraBars.Navigation.NavigationBarItem
    Friend WithEvents navSum As DevExpress.XtraBars.Navigation.NavigationBarItem
    Friend WithEvents btnFR As Welvotro.Libs.JS_Button
    Friend WithEvents navHRM As DevExpress.XtraBars.Navigation.NavigationBarItem
    Friend WithEvents btnEFlow As Welvotro.Libs.JS_Button
    Friend WithEvents navSupport As DevExpress.XtraBars.Navigation.NavigationBarItem

End Class
