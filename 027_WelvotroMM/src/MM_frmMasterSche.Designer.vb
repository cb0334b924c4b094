<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_frmMasterSche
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_frmMasterSche))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.JS_PrintBar1 = New Libs.JS_PrintBar()
        Me.AP_MacCate1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_Item1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_SOListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.optShe = New Libs.JS_GroupControl()
        Me.chkIs3SX = New Libs.JS_CheckBox()
        Me.chkIs2GC = New Libs.JS_CheckBox()
        Me.chkIs1MU = New Libs.JS_CheckBox()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_ucPeriodDate()
        Me.JS_PanelControl1 = New Libs.JS_PanelControl()
        Me.tabGrid = New DevExpress.XtraTab.XtraTabControl()
        Me.page1 = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcSche = New Libs.JS_GridControl()
        Me.dgbSche = New Libs.JS_GridBand()
        Me.page2 = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcMod = New Libs.JS_GridControl()
        Me.dgbMod = New Libs.JS_GridBand()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        Me.XtraScrollableControl1.SuspendLayout()
        CType(Me.optShe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.optShe.SuspendLayout()
        CType(Me.chkIs3SX.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIs2GC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIs1MU.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.tabGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGrid.SuspendLayout()
        Me.page1.SuspendLayout()
        CType(Me.dgcSche, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbSche, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page2.SuspendLayout()
        CType(Me.dgcMod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbMod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.DockPanel1.ID = New System.Guid("0d30177e-116c-40f5-88ce-65f6e64017c0")
        Me.DockPanel1.Location = New System.Drawing.Point(3, 3)
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.Options.AllowDockAsTabbedDocument = False
        Me.DockPanel1.Options.AllowDockFill = False
        Me.DockPanel1.Options.ShowCloseButton = False
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(370, 200)
        Me.DockPanel1.Size = New System.Drawing.Size(370, 743)
        Me.DockPanel1.Text = "Tùy chọn in"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.XtraScrollableControl1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(3, 26)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(363, 714)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'XtraScrollableControl1
        '
        Me.XtraScrollableControl1.Controls.Add(Me.JS_PrintBar1)
        Me.XtraScrollableControl1.Controls.Add(Me.AP_MacCate1)
        Me.XtraScrollableControl1.Controls.Add(Me.AP_Item1)
        Me.XtraScrollableControl1.Controls.Add(Me.AP_SOListed1)
        Me.XtraScrollableControl1.Controls.Add(Me.optShe)
        Me.XtraScrollableControl1.Controls.Add(Me.AP_PeriodDate1)
        Me.XtraScrollableControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(363, 714)
        Me.XtraScrollableControl1.TabIndex = 10
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseVisible = True
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridVisible = True
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 282)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintHint = "Xem trước khi in (Ctrl+I)"
        Me.JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PrintText1 = "Xem In"
        Me.JS_PrintBar1.PrintVisible = False
        Me.JS_PrintBar1.Size = New System.Drawing.Size(363, 38)
        Me.JS_PrintBar1.TabIndex = 9
        '
        'AP_MacCate1
        '
        Me.AP_MacCate1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_MacCate1.Appearance.Options.UseFont = True
        Me.AP_MacCate1.ButtonChecked = False
        Me.AP_MacCate1.ButtonVisible = False
        Me.AP_MacCate1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_MacCate1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_MacCate1.IsAllowListed = True
        Me.AP_MacCate1.Location = New System.Drawing.Point(0, 226)
        Me.AP_MacCate1.Name = "AP_MacCate1"
        Me.AP_MacCate1.Size = New System.Drawing.Size(363, 56)
        Me.AP_MacCate1.TabIndex = 13
        Me.AP_MacCate1.TextTitle = "Loại máy"
        '
        'AP_Item1
        '
        Me.AP_Item1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Item1.Appearance.Options.UseFont = True
        Me.AP_Item1.ButtonChecked = False
        Me.AP_Item1.ButtonVisible = False
        Me.AP_Item1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Item1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Item1.IsAllowListed = True
        Me.AP_Item1.Location = New System.Drawing.Point(0, 170)
        Me.AP_Item1.Name = "AP_Item1"
        Me.AP_Item1.Size = New System.Drawing.Size(363, 56)
        Me.AP_Item1.TabIndex = 12
        Me.AP_Item1.TextTitle = "Mặt hàng"
        '
        'AP_SOListed1
        '
        Me.AP_SOListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_SOListed1.Appearance.Options.UseFont = True
        Me.AP_SOListed1.ButtonChecked = False
        Me.AP_SOListed1.ButtonVisible = False
        Me.AP_SOListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_SOListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_SOListed1.IsAllowListed = True
        Me.AP_SOListed1.Location = New System.Drawing.Point(0, 114)
        Me.AP_SOListed1.Name = "AP_SOListed1"
        Me.AP_SOListed1.Size = New System.Drawing.Size(363, 56)
        Me.AP_SOListed1.TabIndex = 11
        Me.AP_SOListed1.TextTitle = "Đơn hàng"
        '
        'optShe
        '
        Me.optShe.Controls.Add(Me.chkIs3SX)
        Me.optShe.Controls.Add(Me.chkIs2GC)
        Me.optShe.Controls.Add(Me.chkIs1MU)
        Me.optShe.Dock = System.Windows.Forms.DockStyle.Top
        Me.optShe.IsCanEdit = False
        Me.optShe.Location = New System.Drawing.Point(0, 58)
        Me.optShe.Name = "optShe"
        Me.optShe.Size = New System.Drawing.Size(363, 56)
        Me.optShe.TabIndex = 14
        Me.optShe.Text = "Loại lịch"
        Me.optShe.Value = CType(0, Byte)
        '
        'chkIs3SX
        '
        Me.chkIs3SX.EditValue = True
        Me.chkIs3SX.EnterMoveNextControl = True
        Me.chkIs3SX.IsCanEdit = False
        Me.chkIs3SX.Location = New System.Drawing.Point(15, 30)
        Me.chkIs3SX.Name = "chkIs3SX"
        Me.chkIs3SX.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIs3SX.Properties.Appearance.Options.UseFont = True
        Me.chkIs3SX.Properties.AutoHeight = False
        Me.chkIs3SX.Properties.AutoWidth = True
        Me.chkIs3SX.Properties.Caption = "Lịch sản xuất"
        Me.chkIs3SX.Size = New System.Drawing.Size(94, 20)
        Me.chkIs3SX.TabIndex = 15
        Me.chkIs3SX.Value = 0
        '
        'chkIs2GC
        '
        Me.chkIs2GC.EnterMoveNextControl = True
        Me.chkIs2GC.IsCanEdit = False
        Me.chkIs2GC.Location = New System.Drawing.Point(115, 30)
        Me.chkIs2GC.Name = "chkIs2GC"
        Me.chkIs2GC.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIs2GC.Properties.Appearance.Options.UseFont = True
        Me.chkIs2GC.Properties.AutoHeight = False
        Me.chkIs2GC.Properties.AutoWidth = True
        Me.chkIs2GC.Properties.Caption = "Lịch gửi gia công"
        Me.chkIs2GC.Size = New System.Drawing.Size(115, 20)
        Me.chkIs2GC.TabIndex = 14
        Me.chkIs2GC.Value = 0
        '
        'chkIs1MU
        '
        Me.chkIs1MU.EnterMoveNextControl = True
        Me.chkIs1MU.IsCanEdit = False
        Me.chkIs1MU.Location = New System.Drawing.Point(236, 30)
        Me.chkIs1MU.Name = "chkIs1MU"
        Me.chkIs1MU.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIs1MU.Properties.Appearance.Options.UseFont = True
        Me.chkIs1MU.Properties.AutoHeight = False
        Me.chkIs1MU.Properties.AutoWidth = True
        Me.chkIs1MU.Properties.Caption = "Lịch mua hàng"
        Me.chkIs1MU.Size = New System.Drawing.Size(102, 20)
        Me.chkIs1MU.TabIndex = 13
        Me.chkIs1MU.Value = 0
        '
        'AP_PeriodDate1
        '
        Me.AP_PeriodDate1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_PeriodDate1.Appearance.Options.UseFont = True
        Me.AP_PeriodDate1.Date1Enable = True
        Me.AP_PeriodDate1.Date2Enable = True
        Me.AP_PeriodDate1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_PeriodDate1.iPeriodic = CType(0, Byte)
        Me.AP_PeriodDate1.iRange = CType(0, Byte)
        Me.AP_PeriodDate1.Location = New System.Drawing.Point(0, 0)
        Me.AP_PeriodDate1.Name = "AP_PeriodDate1"
        Me.AP_PeriodDate1.PeriodIDEnable = False
        Me.AP_PeriodDate1.PeriodTitle = "Thời gian"
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(363, 58)
        Me.AP_PeriodDate1.TabIndex = 10
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.tabGrid)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(373, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(708, 743)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'tabGrid
        '
        Me.tabGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabGrid.Location = New System.Drawing.Point(2, 2)
        Me.tabGrid.Name = "tabGrid"
        Me.tabGrid.SelectedTabPage = Me.page1
        Me.tabGrid.Size = New System.Drawing.Size(704, 739)
        Me.tabGrid.TabIndex = 1
        Me.tabGrid.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.page1, Me.page2})
        '
        'page1
        '
        Me.page1.Controls.Add(Me.dgcSche)
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(702, 713)
        Me.page1.Text = "Chi tiết mặt hàng"
        '
        'dgcSche
        '
        Me.dgcSche.Location = New System.Drawing.Point(91, 33)
        Me.dgcSche.MainView = Me.dgbSche
        Me.dgcSche.Name = "dgcSche"
        Me.dgcSche.Size = New System.Drawing.Size(489, 226)
        Me.dgcSche.TabIndex = 0
        Me.dgcSche.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbSche})
        '
        'dgbSche
        '
        Me.dgbSche.GridControl = Me.dgcSche
        Me.dgbSche.IsCustomSelection = False
        Me.dgbSche.Name = "dgbSche"
        '
        'page2
        '
        Me.page2.Controls.Add(Me.dgcMod)
        Me.page2.Name = "page2"
        Me.page2.Size = New System.Drawing.Size(702, 713)
        Me.page2.Text = "Tổng hợp máy"
        '
        'dgcMod
        '
        Me.dgcMod.Location = New System.Drawing.Point(172, 38)
        Me.dgcMod.MainView = Me.dgbMod
        Me.dgcMod.Name = "dgcMac"
        Me.dgcMod.Size = New System.Drawing.Size(400, 200)
        Me.dgcMod.TabIndex = 3
        Me.dgcMod.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbMod})
        '
        'dgbMod
        '
        Me.dgbMod.GridControl = Me.dgcMod
        Me.dgbMod.IsCustomSelection = False
        Me.dgbMod.Name = "dgbMac"
        '
        'MM_frmMasterSche
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 749)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "MM_frmMasterSche"
        Me.Text = "Lịch trình triển khai"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        Me.XtraScrollableControl1.ResumeLayout(False)
        CType(Me.optShe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.optShe.ResumeLayout(False)
        Me.optShe.PerformLayout()
        CType(Me.chkIs3SX.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIs2GC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIs1MU.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.tabGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGrid.ResumeLayout(False)
        Me.page1.ResumeLayout(False)
        CType(Me.dgcSche, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbSche, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page2.ResumeLayout(False)
        CType(Me.dgcMod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbMod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents dgcSche As Libs.JS_GridControl
    Friend WithEvents dgbSche As Libs.JS_GridBand
    Friend WithEvents tabGrid As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents page1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents XtraScrollableControl1 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents AP_PeriodDate1 As AP.AP_ucPeriodDate
    Friend WithEvents AP_MacCate1 As AP.AP_ucPrintListed
    Friend WithEvents AP_Item1 As AP.AP_ucPrintListed
    Friend WithEvents AP_SOListed1 As AP.AP_ucPrintListed
    Friend WithEvents optShe As Libs.JS_GroupControl
    Friend WithEvents chkIs2GC As Libs.JS_CheckBox
    Friend WithEvents chkIs1MU As Libs.JS_CheckBox
    Friend WithEvents chkIs3SX As Libs.JS_CheckBox
    Friend WithEvents page2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcMod As Libs.JS_GridControl
    Friend WithEvents dgbMod As Libs.JS_GridBand

End Class
