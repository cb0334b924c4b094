<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YY_rptViewLogs
    Inherits Libs.JS_Form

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
        Me.dgcList6 = New Welvotro.Libs.JS_GridControl()
        Me.dgvList6 = New Welvotro.Libs.JS_GridView()
        Me.dgcDetail7 = New Welvotro.Libs.JS_GridControl()
        Me.dgbDetail7 = New Welvotro.Libs.JS_GridBand()
        Me.tabDetail = New DevExpress.XtraTab.XtraTabControl()
        Me.page2 = New DevExpress.XtraTab.XtraTabPage()
        Me.SplitterControl2 = New DevExpress.XtraEditors.SplitterControl()
        Me.dgcDetail2 = New Welvotro.Libs.JS_GridControl()
        Me.dgbDetail2 = New Welvotro.Libs.JS_GridBand()
        Me.page3 = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcDetail8 = New Welvotro.Libs.JS_GridControl()
        Me.dgbDetail8 = New Welvotro.Libs.JS_GridBand()
        Me.SplitterControl3 = New DevExpress.XtraEditors.SplitterControl()
        Me.dgcDetail3 = New Welvotro.Libs.JS_GridControl()
        Me.dgbDetail3 = New Welvotro.Libs.JS_GridBand()
        Me.dgcList1 = New Welvotro.Libs.JS_GridControl()
        Me.dgvList1 = New Welvotro.Libs.JS_GridView()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl()
        Me.grb6 = New Welvotro.Libs.JS_GroupControl()
        Me.grb1 = New Welvotro.Libs.JS_GroupControl()
        Me.grb7 = New Welvotro.Libs.JS_GroupControl()
        Me.grb2 = New Welvotro.Libs.JS_GroupControl()
        Me.grb8 = New Welvotro.Libs.JS_GroupControl()
        Me.grb3 = New Welvotro.Libs.JS_GroupControl()
        CType(Me.dgcList6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcDetail7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbDetail7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDetail.SuspendLayout()
        Me.page2.SuspendLayout()
        CType(Me.dgcDetail2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbDetail2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page3.SuspendLayout()
        CType(Me.dgcDetail8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbDetail8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcDetail3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbDetail3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grb6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grb6.SuspendLayout()
        CType(Me.grb1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grb1.SuspendLayout()
        CType(Me.grb7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grb7.SuspendLayout()
        CType(Me.grb2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grb2.SuspendLayout()
        CType(Me.grb8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grb8.SuspendLayout()
        CType(Me.grb3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grb3.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgcList6
        '
        Me.dgcList6.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dgcList6.Location = New System.Drawing.Point(323, 6)
        Me.dgcList6.MainView = Me.dgvList6
        Me.dgcList6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dgcList6.Name = "dgcList6"
        Me.dgcList6.Size = New System.Drawing.Size(344, 129)
        Me.dgcList6.TabIndex = 0
        Me.dgcList6.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList6})
        '
        'dgvList6
        '
        Me.dgvList6.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvList6.Appearance.ViewCaption.Options.UseFont = True
        Me.dgvList6.GridControl = Me.dgcList6
        Me.dgvList6.Name = "dgvList6"
        '
        'dgcDetail7
        '
        Me.dgcDetail7.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dgcDetail7.Location = New System.Drawing.Point(104, 6)
        Me.dgcDetail7.MainView = Me.dgbDetail7
        Me.dgcDetail7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dgcDetail7.Name = "dgcDetail7"
        Me.dgcDetail7.Size = New System.Drawing.Size(434, 155)
        Me.dgcDetail7.TabIndex = 0
        Me.dgcDetail7.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbDetail7})
        '
        'dgbDetail7
        '
        Me.dgbDetail7.GridControl = Me.dgcDetail7
        Me.dgbDetail7.IsCustomSelection = False
        Me.dgbDetail7.Name = "dgbDetail7"
        '
        'tabDetail
        '
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(4, 253)
        Me.tabDetail.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.page2
        Me.tabDetail.Size = New System.Drawing.Size(1082, 362)
        Me.tabDetail.TabIndex = 0
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.page2, Me.page3})
        '
        'page2
        '
        Me.page2.Controls.Add(Me.grb7)
        Me.page2.Controls.Add(Me.SplitterControl2)
        Me.page2.Controls.Add(Me.grb2)
        Me.page2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.page2.Name = "page2"
        Me.page2.Size = New System.Drawing.Size(1080, 336)
        Me.page2.Text = "Chi tiết 1"
        '
        'SplitterControl2
        '
        Me.SplitterControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitterControl2.Location = New System.Drawing.Point(0, 160)
        Me.SplitterControl2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.SplitterControl2.Name = "SplitterControl2"
        Me.SplitterControl2.Size = New System.Drawing.Size(1080, 10)
        Me.SplitterControl2.TabIndex = 1
        Me.SplitterControl2.TabStop = False
        '
        'dgcDetail2
        '
        Me.dgcDetail2.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dgcDetail2.Location = New System.Drawing.Point(104, 4)
        Me.dgcDetail2.MainView = Me.dgbDetail2
        Me.dgcDetail2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dgcDetail2.Name = "dgcDetail2"
        Me.dgcDetail2.Size = New System.Drawing.Size(434, 150)
        Me.dgcDetail2.TabIndex = 0
        Me.dgcDetail2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbDetail2})
        '
        'dgbDetail2
        '
        Me.dgbDetail2.GridControl = Me.dgcDetail2
        Me.dgbDetail2.IsCustomSelection = False
        Me.dgbDetail2.Name = "dgbDetail2"
        '
        'page3
        '
        Me.page3.Controls.Add(Me.grb8)
        Me.page3.Controls.Add(Me.SplitterControl3)
        Me.page3.Controls.Add(Me.grb3)
        Me.page3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.page3.Name = "page3"
        Me.page3.Size = New System.Drawing.Size(1080, 336)
        Me.page3.Text = "Chi tiết 2"
        '
        'dgcDetail8
        '
        Me.dgcDetail8.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dgcDetail8.Location = New System.Drawing.Point(310, 6)
        Me.dgcDetail8.MainView = Me.dgbDetail8
        Me.dgcDetail8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dgcDetail8.Name = "dgcDetail8"
        Me.dgcDetail8.Size = New System.Drawing.Size(416, 155)
        Me.dgcDetail8.TabIndex = 0
        Me.dgcDetail8.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbDetail8})
        '
        'dgbDetail8
        '
        Me.dgbDetail8.GridControl = Me.dgcDetail8
        Me.dgbDetail8.IsCustomSelection = False
        Me.dgbDetail8.Name = "dgbDetail8"
        '
        'SplitterControl3
        '
        Me.SplitterControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitterControl3.Location = New System.Drawing.Point(0, 160)
        Me.SplitterControl3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.SplitterControl3.Name = "SplitterControl3"
        Me.SplitterControl3.Size = New System.Drawing.Size(1080, 10)
        Me.SplitterControl3.TabIndex = 1
        Me.SplitterControl3.TabStop = False
        '
        'dgcDetail3
        '
        Me.dgcDetail3.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dgcDetail3.Location = New System.Drawing.Point(325, 26)
        Me.dgcDetail3.MainView = Me.dgbDetail3
        Me.dgcDetail3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dgcDetail3.Name = "dgcDetail3"
        Me.dgcDetail3.Size = New System.Drawing.Size(401, 114)
        Me.dgcDetail3.TabIndex = 0
        Me.dgcDetail3.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbDetail3})
        '
        'dgbDetail3
        '
        Me.dgbDetail3.GridControl = Me.dgcDetail3
        Me.dgbDetail3.IsCustomSelection = False
        Me.dgbDetail3.Name = "dgbDetail3"
        '
        'dgcList1
        '
        Me.dgcList1.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dgcList1.Location = New System.Drawing.Point(82, 6)
        Me.dgcList1.MainView = Me.dgvList1
        Me.dgcList1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dgcList1.Name = "dgcList1"
        Me.dgcList1.Size = New System.Drawing.Size(344, 58)
        Me.dgcList1.TabIndex = 0
        Me.dgcList1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList1})
        '
        'dgvList1
        '
        Me.dgvList1.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvList1.Appearance.ViewCaption.Options.UseFont = True
        Me.dgvList1.GridControl = Me.dgcList1
        Me.dgvList1.Name = "dgvList1"
        '
        'DockManager1
        '
        Me.DockManager1.DockingOptions.ShowCloseButton = False
        Me.DockManager1.DockingOptions.ShowMaximizeButton = False
        Me.DockManager1.Form = Me
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.DockPanel1})
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.StatusBar", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl", "DevExpress.XtraBars.Navigation.OfficeNavigationBar", "DevExpress.XtraBars.Navigation.TileNavPane", "DevExpress.XtraBars.TabFormControl"})
        '
        'DockPanel1
        '
        Me.DockPanel1.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Top
        Me.DockPanel1.ID = New System.Guid("78f00378-e818-4ef7-a5ef-43f665a85068")
        Me.DockPanel1.Location = New System.Drawing.Point(4, 3)
        Me.DockPanel1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(200, 269)
        Me.DockPanel1.Size = New System.Drawing.Size(1082, 250)
        Me.DockPanel1.Text = "Thông tin chung"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.grb6)
        Me.DockPanel1_Container.Controls.Add(Me.SplitterControl1)
        Me.DockPanel1_Container.Controls.Add(Me.grb1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(3, 26)
        Me.DockPanel1_Container.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(1076, 220)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitterControl1.Location = New System.Drawing.Point(0, 70)
        Me.SplitterControl1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.Size = New System.Drawing.Size(1076, 10)
        Me.SplitterControl1.TabIndex = 1
        Me.SplitterControl1.TabStop = False
        '
        'grb6
        '
        Me.grb6.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grb6.AppearanceCaption.Options.UseFont = True
        Me.grb6.CaptionLocation = DevExpress.Utils.Locations.Left
        Me.grb6.Controls.Add(Me.dgcList6)
        Me.grb6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grb6.IsCanEdit = False
        Me.grb6.Location = New System.Drawing.Point(0, 80)
        Me.grb6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.grb6.Name = "grb6"
        Me.grb6.Size = New System.Drawing.Size(1076, 140)
        Me.grb6.TabIndex = 2
        Me.grb6.Text = "Dữ liệu cũ"
        Me.grb6.Value = CType(0, Byte)
        '
        'grb1
        '
        Me.grb1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grb1.AppearanceCaption.Options.UseFont = True
        Me.grb1.CaptionLocation = DevExpress.Utils.Locations.Left
        Me.grb1.Controls.Add(Me.dgcList1)
        Me.grb1.Dock = System.Windows.Forms.DockStyle.Top
        Me.grb1.IsCanEdit = False
        Me.grb1.Location = New System.Drawing.Point(0, 0)
        Me.grb1.Name = "grb1"
        Me.grb1.Size = New System.Drawing.Size(1076, 70)
        Me.grb1.TabIndex = 0
        Me.grb1.Text = "Hiện tại"
        Me.grb1.Value = CType(0, Byte)
        '
        'grb7
        '
        Me.grb7.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grb7.AppearanceCaption.Options.UseFont = True
        Me.grb7.CaptionLocation = DevExpress.Utils.Locations.Left
        Me.grb7.Controls.Add(Me.dgcDetail7)
        Me.grb7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grb7.IsCanEdit = False
        Me.grb7.Location = New System.Drawing.Point(0, 170)
        Me.grb7.Name = "grb7"
        Me.grb7.Size = New System.Drawing.Size(1080, 166)
        Me.grb7.TabIndex = 2
        Me.grb7.Text = "Dữ liệu cũ"
        Me.grb7.Value = CType(0, Byte)
        '
        'grb2
        '
        Me.grb2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grb2.AppearanceCaption.Options.UseFont = True
        Me.grb2.CaptionLocation = DevExpress.Utils.Locations.Left
        Me.grb2.Controls.Add(Me.dgcDetail2)
        Me.grb2.Dock = System.Windows.Forms.DockStyle.Top
        Me.grb2.IsCanEdit = False
        Me.grb2.Location = New System.Drawing.Point(0, 0)
        Me.grb2.Name = "grb2"
        Me.grb2.Size = New System.Drawing.Size(1080, 160)
        Me.grb2.TabIndex = 0
        Me.grb2.Text = "Hiện tại"
        Me.grb2.Value = CType(0, Byte)
        '
        'grb8
        '
        Me.grb8.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grb8.AppearanceCaption.Options.UseFont = True
        Me.grb8.CaptionLocation = DevExpress.Utils.Locations.Left
        Me.grb8.Controls.Add(Me.dgcDetail8)
        Me.grb8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grb8.IsCanEdit = False
        Me.grb8.Location = New System.Drawing.Point(0, 170)
        Me.grb8.Name = "grb8"
        Me.grb8.Size = New System.Drawing.Size(1080, 166)
        Me.grb8.TabIndex = 2
        Me.grb8.Text = "Dữ liệu cũ"
        Me.grb8.Value = CType(0, Byte)
        '
        'grb3
        '
        Me.grb3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grb3.AppearanceCaption.Options.UseFont = True
        Me.grb3.CaptionLocation = DevExpress.Utils.Locations.Left
        Me.grb3.Controls.Add(Me.dgcDetail3)
        Me.grb3.Dock = System.Windows.Forms.DockStyle.Top
        Me.grb3.IsCanEdit = False
        Me.grb3.Location = New System.Drawing.Point(0, 0)
        Me.grb3.Name = "grb3"
        Me.grb3.Size = New System.Drawing.Size(1080, 160)
        Me.grb3.TabIndex = 0
        Me.grb3.Text = "Hiện tại"
        Me.grb3.Value = CType(0, Byte)
        '
        'YY_rptViewLogs
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1090, 618)
        Me.Controls.Add(Me.tabDetail)
        Me.Controls.Add(Me.DockPanel1)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "YY_rptViewLogs"
        Me.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Text = "Lịch sử thay đổi chi tiết"
        CType(Me.dgcList6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcDetail7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbDetail7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDetail.ResumeLayout(False)
        Me.page2.ResumeLayout(False)
        CType(Me.dgcDetail2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbDetail2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page3.ResumeLayout(False)
        CType(Me.dgcDetail8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbDetail8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcDetail3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbDetail3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.grb6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb6.ResumeLayout(False)
        CType(Me.grb1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb1.ResumeLayout(False)
        CType(Me.grb7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb7.ResumeLayout(False)
        CType(Me.grb2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb2.ResumeLayout(False)
        CType(Me.grb8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb8.ResumeLayout(False)
        CType(Me.grb3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgcList6 As Libs.JS_GridControl
    Friend WithEvents dgvList6 As Libs.JS_GridView
    Friend WithEvents dgcDetail7 As Libs.JS_GridControl
    Friend WithEvents dgbDetail7 As Libs.JS_GridBand
    Friend WithEvents tabDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents page2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents page3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcDetail8 As Libs.JS_GridControl
    Friend WithEvents dgbDetail8 As Libs.JS_GridBand
    Friend WithEvents dgcList1 As Libs.JS_GridControl
    Friend WithEvents dgvList1 As Libs.JS_GridView
    Friend WithEvents dgcDetail2 As Libs.JS_GridControl
    Friend WithEvents dgbDetail2 As Libs.JS_GridBand
    Friend WithEvents dgcDetail3 As Libs.JS_GridControl
    Friend WithEvents dgbDetail3 As Libs.JS_GridBand
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents SplitterControl2 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents SplitterControl3 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents grb6 As Libs.JS_GroupControl
    Friend WithEvents grb1 As Libs.JS_GroupControl
    Friend WithEvents grb7 As Libs.JS_GroupControl
    Friend WithEvents grb2 As Libs.JS_GroupControl
    Friend WithEvents grb8 As Libs.JS_GroupControl
    Friend WithEvents grb3 As Libs.JS_GroupControl
End Class
