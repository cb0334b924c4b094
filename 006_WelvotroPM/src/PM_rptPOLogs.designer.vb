<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PM_rptPOLogs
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PM_rptPOLogs))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_SizeListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ColorListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ItemListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_RItemListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_POListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_CreatorList = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_Object1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_PRListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_MPListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_SOListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_Branch1 = New Welvotro.AP.AP_ucBranch()
        Me.optObj = New Welvotro.AP.AP_Option3()
        Me.optPO = New Welvotro.AP.AP_Option3()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_ucPeriodDate()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.tabGrid = New DevExpress.XtraTab.XtraTabControl()
        Me.pageGrid = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcGrid = New Welvotro.Libs.JS_GridControl()
        Me.dgbGrid = New Welvotro.Libs.JS_GridBand()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.tabGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGrid.SuspendLayout()
        Me.pageGrid.SuspendLayout()
        CType(Me.dgcGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbGrid, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(365, 200)
        Me.DockPanel1.Size = New System.Drawing.Size(365, 743)
        Me.DockPanel1.Text = "Tùy chọn in"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.JS_PrintBar1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_SizeListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ColorListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ItemListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_RItemListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_POListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_CreatorList)
        Me.DockPanel1_Container.Controls.Add(Me.AP_Object1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_PRListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_MPListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_SOListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_Branch1)
        Me.DockPanel1_Container.Controls.Add(Me.optObj)
        Me.DockPanel1_Container.Controls.Add(Me.optPO)
        Me.DockPanel1_Container.Controls.Add(Me.AP_PeriodDate1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(4, 23)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(356, 716)
        Me.DockPanel1_Container.TabIndex = 0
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
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridVisible = True
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 806)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = True
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PrintText1 = "Xem In"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(339, 38)
        Me.JS_PrintBar1.TabIndex = 12
        '
        'AP_SizeListed1
        '
        Me.AP_SizeListed1.ButtonChecked = False
        Me.AP_SizeListed1.ButtonVisible = False
        Me.AP_SizeListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_SizeListed1.IsAllowEdit = CType(0, DevExpress.XtraEditors.Controls.TextEditStyles)
        Me.AP_SizeListed1.IsAllowListed = True
        Me.AP_SizeListed1.Location = New System.Drawing.Point(0, 750)
        Me.AP_SizeListed1.Name = "AP_SizeListed1"
        Me.AP_SizeListed1.Size = New System.Drawing.Size(339, 56)
        Me.AP_SizeListed1.TabIndex = 11
        Me.AP_SizeListed1.TextTitle = "Mã size"
        '
        'AP_ColorListed1
        '
        Me.AP_ColorListed1.ButtonChecked = False
        Me.AP_ColorListed1.ButtonVisible = False
        Me.AP_ColorListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ColorListed1.IsAllowEdit = CType(0, DevExpress.XtraEditors.Controls.TextEditStyles)
        Me.AP_ColorListed1.IsAllowListed = True
        Me.AP_ColorListed1.Location = New System.Drawing.Point(0, 694)
        Me.AP_ColorListed1.Name = "AP_ColorListed1"
        Me.AP_ColorListed1.Size = New System.Drawing.Size(339, 56)
        Me.AP_ColorListed1.TabIndex = 10
        Me.AP_ColorListed1.TextTitle = "Mã màu"
        '
        'AP_ItemListed1
        '
        Me.AP_ItemListed1.ButtonChecked = False
        Me.AP_ItemListed1.ButtonVisible = False
        Me.AP_ItemListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ItemListed1.IsAllowEdit = CType(0, DevExpress.XtraEditors.Controls.TextEditStyles)
        Me.AP_ItemListed1.IsAllowListed = True
        Me.AP_ItemListed1.Location = New System.Drawing.Point(0, 638)
        Me.AP_ItemListed1.Name = "AP_ItemListed1"
        Me.AP_ItemListed1.Size = New System.Drawing.Size(339, 56)
        Me.AP_ItemListed1.TabIndex = 9
        Me.AP_ItemListed1.TextTitle = "Mặt hàng"
        '
        'AP_RItemListed1
        '
        Me.AP_RItemListed1.ButtonChecked = False
        Me.AP_RItemListed1.ButtonVisible = False
        Me.AP_RItemListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_RItemListed1.IsAllowEdit = CType(0, DevExpress.XtraEditors.Controls.TextEditStyles)
        Me.AP_RItemListed1.IsAllowListed = True
        Me.AP_RItemListed1.Location = New System.Drawing.Point(0, 582)
        Me.AP_RItemListed1.Name = "AP_RItemListed1"
        Me.AP_RItemListed1.Size = New System.Drawing.Size(339, 56)
        Me.AP_RItemListed1.TabIndex = 8
        Me.AP_RItemListed1.TextTitle = "Sản phẩm Đơn hàng (bán)"
        '
        'AP_POListed1
        '
        Me.AP_POListed1.ButtonChecked = False
        Me.AP_POListed1.ButtonVisible = False
        Me.AP_POListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_POListed1.IsAllowEdit = CType(0, DevExpress.XtraEditors.Controls.TextEditStyles)
        Me.AP_POListed1.IsAllowListed = True
        Me.AP_POListed1.Location = New System.Drawing.Point(0, 526)
        Me.AP_POListed1.Name = "AP_POListed1"
        Me.AP_POListed1.Size = New System.Drawing.Size(339, 56)
        Me.AP_POListed1.TabIndex = 7
        Me.AP_POListed1.TextTitle = "Đơn đặt hàng:"
        '
        'AP_CreatorList
        '
        Me.AP_CreatorList.ButtonChecked = False
        Me.AP_CreatorList.ButtonVisible = False
        Me.AP_CreatorList.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_CreatorList.IsAllowEdit = CType(0, DevExpress.XtraEditors.Controls.TextEditStyles)
        Me.AP_CreatorList.IsAllowListed = True
        Me.AP_CreatorList.Location = New System.Drawing.Point(0, 470)
        Me.AP_CreatorList.Name = "AP_CreatorList"
        Me.AP_CreatorList.Size = New System.Drawing.Size(339, 56)
        Me.AP_CreatorList.TabIndex = 6
        Me.AP_CreatorList.TextTitle = "Người lập đơn hàng"
        '
        'AP_Object1
        '
        Me.AP_Object1.ButtonChecked = False
        Me.AP_Object1.ButtonVisible = False
        Me.AP_Object1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Object1.IsAllowEdit = CType(0, DevExpress.XtraEditors.Controls.TextEditStyles)
        Me.AP_Object1.IsAllowListed = True
        Me.AP_Object1.Location = New System.Drawing.Point(0, 414)
        Me.AP_Object1.Name = "AP_Object1"
        Me.AP_Object1.Size = New System.Drawing.Size(339, 56)
        Me.AP_Object1.TabIndex = 7
        Me.AP_Object1.TextTitle = "Nhà cung cấp"
        '
        'AP_PRListed1
        '
        Me.AP_PRListed1.ButtonChecked = False
        Me.AP_PRListed1.ButtonVisible = False
        Me.AP_PRListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_PRListed1.IsAllowEdit = CType(0, DevExpress.XtraEditors.Controls.TextEditStyles)
        Me.AP_PRListed1.IsAllowListed = True
        Me.AP_PRListed1.Location = New System.Drawing.Point(0, 358)
        Me.AP_PRListed1.Name = "AP_PRListed1"
        Me.AP_PRListed1.Size = New System.Drawing.Size(339, 56)
        Me.AP_PRListed1.TabIndex = 6
        Me.AP_PRListed1.TextTitle = "Yêu cầu mua hàng"
        '
        'AP_MPListed1
        '
        Me.AP_MPListed1.ButtonChecked = False
        Me.AP_MPListed1.ButtonVisible = False
        Me.AP_MPListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_MPListed1.IsAllowEdit = CType(0, DevExpress.XtraEditors.Controls.TextEditStyles)
        Me.AP_MPListed1.IsAllowListed = True
        Me.AP_MPListed1.Location = New System.Drawing.Point(0, 302)
        Me.AP_MPListed1.Name = "AP_MPListed1"
        Me.AP_MPListed1.Size = New System.Drawing.Size(339, 56)
        Me.AP_MPListed1.TabIndex = 5
        Me.AP_MPListed1.TextTitle = "Kế hoạch triển khai"
        '
        'AP_SOListed1
        '
        Me.AP_SOListed1.ButtonChecked = False
        Me.AP_SOListed1.ButtonVisible = False
        Me.AP_SOListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_SOListed1.IsAllowEdit = CType(0, DevExpress.XtraEditors.Controls.TextEditStyles)
        Me.AP_SOListed1.IsAllowListed = True
        Me.AP_SOListed1.Location = New System.Drawing.Point(0, 246)
        Me.AP_SOListed1.Name = "AP_SOListed1"
        Me.AP_SOListed1.Size = New System.Drawing.Size(339, 56)
        Me.AP_SOListed1.TabIndex = 4
        Me.AP_SOListed1.TextTitle = "Đơn hàng"
        '
        'AP_Branch1
        '
        Me.AP_Branch1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Branch1.IsBranch = False
        Me.AP_Branch1.IsBranchEnable = True
        Me.AP_Branch1.Location = New System.Drawing.Point(0, 166)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Size = New System.Drawing.Size(339, 80)
        Me.AP_Branch1.TabIndex = 3
        Me.AP_Branch1.TextCheck = ""
        Me.AP_Branch1.TextTitle = "Đơn vị"
        '
        'optObj
        '
        Me.optObj.Dock = System.Windows.Forms.DockStyle.Top
        Me.optObj.Enabled1 = True
        Me.optObj.Enabled2 = True
        Me.optObj.Enabled3 = True
        Me.optObj.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.[Default]
        Me.optObj.Location = New System.Drawing.Point(0, 112)
        Me.optObj.Name = "optObj"
        Me.optObj.Size = New System.Drawing.Size(339, 54)
        Me.optObj.TabIndex = 2
        Me.optObj.Text1Opt1 = "Tất cả"
        Me.optObj.Text1Opt2 = "Nội địa"
        Me.optObj.Text1Opt3 = "Nhập khẩu"
        Me.optObj.Text1Title = "Nhà cung cấp"
        Me.optObj.Value = CType(1, Byte)
        '
        'optPO
        '
        Me.optPO.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPO.Appearance.Options.UseFont = True
        Me.optPO.Dock = System.Windows.Forms.DockStyle.Top
        Me.optPO.Enabled1 = True
        Me.optPO.Enabled2 = True
        Me.optPO.Enabled3 = True
        Me.optPO.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.[Default]
        Me.optPO.Location = New System.Drawing.Point(0, 58)
        Me.optPO.Name = "optPO"
        Me.optPO.Size = New System.Drawing.Size(339, 54)
        Me.optPO.TabIndex = 1
        Me.optPO.Text1Opt1 = "Chưa đóng tr.kỳ"
        Me.optPO.Text1Opt2 = "Lập mới tr.kỳ"
        Me.optPO.Text1Opt3 = "Còn hoạt động"
        Me.optPO.Text1Title = "Đơn đặt hàng"
        Me.optPO.Value = CType(1, Byte)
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
        Me.AP_PeriodDate1.PeriodIDEnable = True
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(339, 58)
        Me.AP_PeriodDate1.TabIndex = 0
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.tabGrid)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(368, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(713, 743)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'tabGrid
        '
        Me.tabGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabGrid.Location = New System.Drawing.Point(2, 2)
        Me.tabGrid.Name = "tabGrid"
        Me.tabGrid.SelectedTabPage = Me.pageGrid
        Me.tabGrid.Size = New System.Drawing.Size(709, 739)
        Me.tabGrid.TabIndex = 1
        Me.tabGrid.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGrid})
        '
        'pageGrid
        '
        Me.pageGrid.Controls.Add(Me.dgcGrid)
        Me.pageGrid.Name = "pageGrid"
        Me.pageGrid.Size = New System.Drawing.Size(703, 710)
        Me.pageGrid.Text = "Xem lưới"
        '
        'dgcGrid
        '
        Me.dgcGrid.Location = New System.Drawing.Point(54, 55)
        Me.dgcGrid.MainView = Me.dgbGrid
        Me.dgcGrid.Name = "dgcGrid"
        Me.dgcGrid.Size = New System.Drawing.Size(489, 226)
        Me.dgcGrid.TabIndex = 0
        Me.dgcGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbGrid})
        '
        'dgbGrid
        '
        Me.dgbGrid.CheckSelection = Nothing
        Me.dgbGrid.GridControl = Me.dgcGrid
        Me.dgbGrid.GridID = Nothing
        Me.dgbGrid.IsCustomSelection = False
        Me.dgbGrid.IsEnterFocus = False
        Me.dgbGrid.MenuID = ""
        Me.dgbGrid.MouseMoving = False
        Me.dgbGrid.Name = "dgbGrid"
        Me.dgbGrid.SetFocusCol = 0
        '
        'PM_rptPOLogs
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 749)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "PM_rptPOLogs"
        Me.Text = "Đơn đặt hàng: Phiếu mua hàng"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.tabGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGrid.ResumeLayout(False)
        Me.pageGrid.ResumeLayout(False)
        CType(Me.dgcGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents dgcGrid As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgbGrid As Welvotro.Libs.JS_GridBand
    Friend WithEvents tabGrid As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageGrid As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents optPO As Welvotro.AP.AP_Option3
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents AP_SizeListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_ColorListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_ItemListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_RItemListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_PRListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_Branch1 As Welvotro.AP.AP_ucBranch
    Friend WithEvents AP_PeriodDate1 As Welvotro.AP.AP_ucPeriodDate
    Friend WithEvents AP_MPListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_SOListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_POListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_Object1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_CreatorList As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents optObj As Welvotro.AP.AP_Option3
End Class
