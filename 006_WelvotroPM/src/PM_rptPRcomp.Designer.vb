<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PM_rptPRcomp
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
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(PM_rptPRcomp))
        DockManager1 = New DevExpress.XtraBars.Docking.DockManager(components)
        DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        JS_PrintBar1 = New Libs.JS_PrintBar()
        AP_SizeListed1 = New AP.AP_ucPrintListed()
        AP_ColorListed1 = New AP.AP_ucPrintListed()
        AP_ItemListed1 = New AP.AP_ucPrintListed()
        AP_RItemListed1 = New AP.AP_ucPrintListed()
        AP_CreatorList = New AP.AP_ucPrintListed()
        AP_PCListed1 = New AP.AP_ucPrintListed()
        AP_PRListed1 = New AP.AP_ucPrintListed()
        AP_SOListed1 = New AP.AP_ucPrintListed()
        AP_Branch1 = New AP.AP_ucBranch()
        optPR = New AP.AP_Option3()
        AP_PeriodDate1 = New AP.AP_ucPeriodDate()
        JS_PanelControl1 = New Libs.JS_PanelControl()
        tabGrid = New DevExpress.XtraTab.XtraTabControl()
        pageGrid = New DevExpress.XtraTab.XtraTabPage()
        dgcGrid = New Libs.JS_GridControl()
        dgbGrid = New Libs.JS_GridBand()
        CType(DockManager1, ComponentModel.ISupportInitialize).BeginInit()
        DockPanel1.SuspendLayout()
        DockPanel1_Container.SuspendLayout()
        CType(JS_PanelControl1, ComponentModel.ISupportInitialize).BeginInit()
        JS_PanelControl1.SuspendLayout()
        CType(tabGrid, ComponentModel.ISupportInitialize).BeginInit()
        tabGrid.SuspendLayout()
        pageGrid.SuspendLayout()
        CType(dgcGrid, ComponentModel.ISupportInitialize).BeginInit()
        CType(dgbGrid, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' DockManager1
        ' 
        DockManager1.DockingOptions.ShowCloseButton = False
        DockManager1.DockingOptions.ShowMaximizeButton = False
        DockManager1.Form = Me
        DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {DockPanel1})
        DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.StatusBar", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl", "DevExpress.XtraBars.Navigation.OfficeNavigationBar", "DevExpress.XtraBars.Navigation.TileNavPane", "DevExpress.XtraBars.TabFormControl"})
        ' 
        ' DockPanel1
        ' 
        DockPanel1.AutoScroll = True
        DockPanel1.Controls.Add(DockPanel1_Container)
        DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        DockPanel1.ID = New Guid("0d30177e-116c-40f5-88ce-65f6e64017c0")
        DockPanel1.Location = New Point(3, 3)
        DockPanel1.Name = "DockPanel1"
        DockPanel1.Options.AllowDockAsTabbedDocument = False
        DockPanel1.Options.AllowDockFill = False
        DockPanel1.Options.ShowCloseButton = False
        DockPanel1.OriginalSize = New Size(365, 200)
        DockPanel1.Size = New Size(365, 743)
        DockPanel1.Text = "Tùy chọn in"
        ' 
        ' DockPanel1_Container
        ' 
        DockPanel1_Container.AutoScroll = True
        DockPanel1_Container.AutoSize = True
        DockPanel1_Container.Controls.Add(JS_PrintBar1)
        DockPanel1_Container.Controls.Add(AP_SizeListed1)
        DockPanel1_Container.Controls.Add(AP_ColorListed1)
        DockPanel1_Container.Controls.Add(AP_ItemListed1)
        DockPanel1_Container.Controls.Add(AP_RItemListed1)
        DockPanel1_Container.Controls.Add(AP_CreatorList)
        DockPanel1_Container.Controls.Add(AP_PCListed1)
        DockPanel1_Container.Controls.Add(AP_PRListed1)
        DockPanel1_Container.Controls.Add(AP_SOListed1)
        DockPanel1_Container.Controls.Add(AP_Branch1)
        DockPanel1_Container.Controls.Add(optPR)
        DockPanel1_Container.Controls.Add(AP_PeriodDate1)
        DockPanel1_Container.Dock = DockStyle.Fill
        DockPanel1_Container.Location = New Point(3, 26)
        DockPanel1_Container.Name = "DockPanel1_Container"
        DockPanel1_Container.Size = New Size(358, 714)
        DockPanel1_Container.TabIndex = 0
        ' 
        ' JS_PrintBar1
        ' 
        JS_PrintBar1.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        JS_PrintBar1.Appearance.Options.UseFont = True
        JS_PrintBar1.CloseEnable = True
        JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), Image)
        JS_PrintBar1.CloseText1 = "Đóng"
        JS_PrintBar1.CloseVisible = True
        JS_PrintBar1.Dock = DockStyle.Top
        JS_PrintBar1.GridEnable = True
        JS_PrintBar1.GridHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), Image)
        JS_PrintBar1.GridText1 = "Xem lưới"
        JS_PrintBar1.GridVisible = True
        JS_PrintBar1.Location = New Point(0, 454)
        JS_PrintBar1.Msg = ""
        JS_PrintBar1.Name = "JS_PrintBar1"
        JS_PrintBar1.Padding = New Padding(2)
        JS_PrintBar1.PivotEnable = True
        JS_PrintBar1.PivotHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), Image)
        JS_PrintBar1.PivotText1 = "Pivot"
        JS_PrintBar1.PivotVisible = True
        JS_PrintBar1.PrintEnable = True
        JS_PrintBar1.PrintHint = "Xem trước khi in (Ctrl+I)"
        JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"), Image)
        JS_PrintBar1.PrintText1 = "Xem In"
        JS_PrintBar1.PrintVisible = True
        JS_PrintBar1.Size = New Size(358, 40)
        JS_PrintBar1.TabIndex = 11
        ' 
        ' AP_SizeListed1
        ' 
        AP_SizeListed1.ButtonChecked = False
        AP_SizeListed1.ButtonVisible = False
        AP_SizeListed1.Dock = DockStyle.Top
        AP_SizeListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        AP_SizeListed1.IsAllowListed = True
        AP_SizeListed1.Location = New Point(0, 414)
        AP_SizeListed1.Name = "AP_SizeListed1"
        AP_SizeListed1.Padding = New Padding(2)
        AP_SizeListed1.Size = New Size(358, 40)
        AP_SizeListed1.TabIndex = 10
        AP_SizeListed1.TextTitle = "Mã size"
        ' 
        ' AP_ColorListed1
        ' 
        AP_ColorListed1.ButtonChecked = False
        AP_ColorListed1.ButtonVisible = False
        AP_ColorListed1.Dock = DockStyle.Top
        AP_ColorListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        AP_ColorListed1.IsAllowListed = True
        AP_ColorListed1.Location = New Point(0, 374)
        AP_ColorListed1.Name = "AP_ColorListed1"
        AP_ColorListed1.Padding = New Padding(2)
        AP_ColorListed1.Size = New Size(358, 40)
        AP_ColorListed1.TabIndex = 9
        AP_ColorListed1.TextTitle = "Mã màu"
        ' 
        ' AP_ItemListed1
        ' 
        AP_ItemListed1.ButtonChecked = False
        AP_ItemListed1.ButtonVisible = False
        AP_ItemListed1.Dock = DockStyle.Top
        AP_ItemListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        AP_ItemListed1.IsAllowListed = True
        AP_ItemListed1.Location = New Point(0, 334)
        AP_ItemListed1.Name = "AP_ItemListed1"
        AP_ItemListed1.Padding = New Padding(2)
        AP_ItemListed1.Size = New Size(358, 40)
        AP_ItemListed1.TabIndex = 8
        AP_ItemListed1.TextTitle = "Mặt hàng"
        ' 
        ' AP_RItemListed1
        ' 
        AP_RItemListed1.ButtonChecked = False
        AP_RItemListed1.ButtonVisible = False
        AP_RItemListed1.Dock = DockStyle.Top
        AP_RItemListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        AP_RItemListed1.IsAllowListed = True
        AP_RItemListed1.Location = New Point(0, 294)
        AP_RItemListed1.Name = "AP_RItemListed1"
        AP_RItemListed1.Padding = New Padding(2)
        AP_RItemListed1.Size = New Size(358, 40)
        AP_RItemListed1.TabIndex = 7
        AP_RItemListed1.TextTitle = " S.phẩm đơn hàng"
        ' 
        ' AP_CreatorList
        ' 
        AP_CreatorList.ButtonChecked = False
        AP_CreatorList.ButtonVisible = False
        AP_CreatorList.Dock = DockStyle.Top
        AP_CreatorList.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        AP_CreatorList.IsAllowListed = True
        AP_CreatorList.Location = New Point(0, 254)
        AP_CreatorList.Name = "AP_CreatorList"
        AP_CreatorList.Padding = New Padding(2)
        AP_CreatorList.Size = New Size(358, 40)
        AP_CreatorList.TabIndex = 6
        AP_CreatorList.TextTitle = "Người lập phiếu"
        ' 
        ' AP_PCListed1
        ' 
        AP_PCListed1.ButtonChecked = False
        AP_PCListed1.ButtonVisible = False
        AP_PCListed1.Dock = DockStyle.Top
        AP_PCListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        AP_PCListed1.IsAllowListed = True
        AP_PCListed1.Location = New Point(0, 214)
        AP_PCListed1.Name = "AP_PCListed1"
        AP_PCListed1.Padding = New Padding(2)
        AP_PCListed1.Size = New Size(358, 40)
        AP_PCListed1.TabIndex = 5
        AP_PCListed1.TextTitle = "Phiếu so sánh giá"
        ' 
        ' AP_PRListed1
        ' 
        AP_PRListed1.ButtonChecked = False
        AP_PRListed1.ButtonVisible = False
        AP_PRListed1.Dock = DockStyle.Top
        AP_PRListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        AP_PRListed1.IsAllowListed = True
        AP_PRListed1.Location = New Point(0, 174)
        AP_PRListed1.Name = "AP_PRListed1"
        AP_PRListed1.Padding = New Padding(2)
        AP_PRListed1.Size = New Size(358, 40)
        AP_PRListed1.TabIndex = 4
        AP_PRListed1.TextTitle = "Yêu cầu mua hàng"
        ' 
        ' AP_SOListed1
        ' 
        AP_SOListed1.ButtonChecked = False
        AP_SOListed1.ButtonVisible = False
        AP_SOListed1.Dock = DockStyle.Top
        AP_SOListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        AP_SOListed1.IsAllowListed = True
        AP_SOListed1.Location = New Point(0, 134)
        AP_SOListed1.Name = "AP_SOListed1"
        AP_SOListed1.Padding = New Padding(2)
        AP_SOListed1.Size = New Size(358, 40)
        AP_SOListed1.TabIndex = 3
        AP_SOListed1.TextTitle = "Đơn hàng"
        ' 
        ' AP_Branch1
        ' 
        AP_Branch1.Dock = DockStyle.Top
        AP_Branch1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        AP_Branch1.IsAllowListed = True
        AP_Branch1.IsBranch = False
        AP_Branch1.IsBranchEnable = True
        AP_Branch1.Location = New Point(0, 94)
        AP_Branch1.Name = "AP_Branch1"
        AP_Branch1.Padding = New Padding(2)
        AP_Branch1.Size = New Size(358, 40)
        AP_Branch1.TabIndex = 2
        AP_Branch1.TextCheck = ""
        AP_Branch1.TextEnable = True
        AP_Branch1.TextTitle = "Đơn vị"
        ' 
        ' optPR
        ' 
        optPR.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        optPR.Appearance.Options.UseFont = True
        optPR.Dock = DockStyle.Top
        optPR.Enabled1 = True
        optPR.Enabled2 = True
        optPR.Enabled3 = True
        optPR.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.Default
        optPR.Location = New Point(0, 40)
        optPR.Name = "optPR"
        optPR.Size = New Size(358, 54)
        optPR.TabIndex = 1
        optPR.Text1Opt1 = "Chưa đóng tr.kỳ"
        optPR.Text1Opt2 = "Lập mới tr.kỳ"
        optPR.Text1Opt3 = "Còn hoạt động"
        optPR.Text1Title = "Phiếu so sánh giá"
        optPR.Value = CByte(1)
        ' 
        ' AP_PeriodDate1
        ' 
        AP_PeriodDate1.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AP_PeriodDate1.Appearance.Options.UseFont = True
        AP_PeriodDate1.Date1Enable = True
        AP_PeriodDate1.Date2Enable = True
        AP_PeriodDate1.Dock = DockStyle.Top
        AP_PeriodDate1.iPeriodic = CByte(0)
        AP_PeriodDate1.iRange = CByte(0)
        AP_PeriodDate1.Location = New Point(0, 0)
        AP_PeriodDate1.Name = "AP_PeriodDate1"
        AP_PeriodDate1.Padding = New Padding(2)
        AP_PeriodDate1.PeriodIDEnable = True
        AP_PeriodDate1.PeriodTitle = "Thời gian:"
        AP_PeriodDate1.Size = New Size(358, 40)
        AP_PeriodDate1.TabIndex = 0
        ' 
        ' JS_PanelControl1
        ' 
        JS_PanelControl1.Controls.Add(tabGrid)
        JS_PanelControl1.Dock = DockStyle.Fill
        JS_PanelControl1.IsCanEdit = False
        JS_PanelControl1.Location = New Point(368, 3)
        JS_PanelControl1.Name = "JS_PanelControl1"
        JS_PanelControl1.Size = New Size(713, 743)
        JS_PanelControl1.TabIndex = 0
        JS_PanelControl1.Value = CByte(0)
        ' 
        ' tabGrid
        ' 
        tabGrid.Dock = DockStyle.Fill
        tabGrid.Location = New Point(2, 2)
        tabGrid.Name = "tabGrid"
        tabGrid.SelectedTabPage = pageGrid
        tabGrid.Size = New Size(709, 739)
        tabGrid.TabIndex = 1
        tabGrid.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {pageGrid})
        ' 
        ' pageGrid
        ' 
        pageGrid.Controls.Add(dgcGrid)
        pageGrid.Name = "pageGrid"
        pageGrid.Size = New Size(707, 713)
        pageGrid.Text = "Xem lưới"
        ' 
        ' dgcGrid
        ' 
        dgcGrid.Location = New Point(54, 55)
        dgcGrid.MainView = dgbGrid
        dgcGrid.Name = "dgcGrid"
        dgcGrid.Size = New Size(489, 226)
        dgcGrid.TabIndex = 0
        dgcGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {dgbGrid})
        ' 
        ' dgbGrid
        ' 
        dgbGrid.GridControl = dgcGrid
        dgbGrid.IsCustomSelection = False
        dgbGrid.Name = "dgbGrid"
        ' 
        ' PM_rptPRcomp
        ' 
        Appearance.Options.UseFont = True
        AutoScaleDimensions = New SizeF(7F, 14F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(1084, 749)
        Controls.Add(JS_PanelControl1)
        Controls.Add(DockPanel1)
        Name = "PM_rptPRcomp"
        Text = "Bảng kê phiếu so sánh giá"
        CType(DockManager1, ComponentModel.ISupportInitialize).EndInit()
        DockPanel1.ResumeLayout(False)
        DockPanel1.PerformLayout()
        DockPanel1_Container.ResumeLayout(False)
        CType(JS_PanelControl1, ComponentModel.ISupportInitialize).EndInit()
        JS_PanelControl1.ResumeLayout(False)
        CType(tabGrid, ComponentModel.ISupportInitialize).EndInit()
        tabGrid.ResumeLayout(False)
        pageGrid.ResumeLayout(False)
        CType(dgcGrid, ComponentModel.ISupportInitialize).EndInit()
        CType(dgbGrid, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents dgcGrid As Libs.JS_GridControl
    Friend WithEvents dgbGrid As Libs.JS_GridBand
    Friend WithEvents tabGrid As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageGrid As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents AP_SizeListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_ColorListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_ItemListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_RItemListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_PCListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_Branch1 As AP.AP_ucBranch
    Friend WithEvents AP_PeriodDate1 As AP.AP_ucPeriodDate
    Friend WithEvents AP_PRListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_SOListed1 As AP.AP_ucPrintListed
    Friend WithEvents optPR As AP.AP_Option3
    Friend WithEvents AP_CreatorList As AP.AP_ucPrintListed
End Class
