<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MZ_rptRealCost
    Inherits Libs.JS_Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MZ_rptRealCost))
        DockManager1 = New DevExpress.XtraBars.Docking.DockManager(components)
        DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        JS_PrintBar1 = New Libs.JS_PrintBar()
        AP_iData1 = New AP.AP_ucData()
        AP_ItemListed1 = New AP.AP_ucPrintListed()
        AP_ItemGrpListed1 = New AP.AP_ucPrintListed()
        AP_Branch1 = New AP.AP_ucBranch()
        AP_Option21 = New AP.AP_Option2()
        AP_PeriodDate1 = New AP.AP_ucPeriodDate()
        JS_PanelControl1 = New Libs.JS_PanelControl()
        tabGrid = New DevExpress.XtraTab.XtraTabControl()
        pageGrid = New DevExpress.XtraTab.XtraTabPage()
        dgcGrid = New Libs.JS_GridControl()
        dgbGrid = New Libs.JS_GridBand()
        AP_SizeListed1 = New AP.AP_ucPrintListed()
        AP_ColorListed1 = New AP.AP_ucPrintListed()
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
        DockPanel1.Controls.Add(DockPanel1_Container)
        DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        DockPanel1.ID = New Guid("0d30177e-116c-40f5-88ce-65f6e64017c0")
        DockPanel1.Location = New Point(3, 3)
        DockPanel1.Name = "DockPanel1"
        DockPanel1.Options.AllowDockAsTabbedDocument = False
        DockPanel1.Options.AllowDockFill = False
        DockPanel1.Options.ShowCloseButton = False
        DockPanel1.OriginalSize = New Size(370, 200)
        DockPanel1.SavedSizeFactor = 0R
        DockPanel1.Size = New Size(370, 743)
        DockPanel1.Text = "Tùy chọn in"
        ' 
        ' DockPanel1_Container
        ' 
        DockPanel1_Container.AutoScroll = True
        DockPanel1_Container.Controls.Add(JS_PrintBar1)
        DockPanel1_Container.Controls.Add(AP_iData1)
        DockPanel1_Container.Controls.Add(AP_SizeListed1)
        DockPanel1_Container.Controls.Add(AP_ColorListed1)
        DockPanel1_Container.Controls.Add(AP_ItemListed1)
        DockPanel1_Container.Controls.Add(AP_ItemGrpListed1)
        DockPanel1_Container.Controls.Add(AP_Branch1)
        DockPanel1_Container.Controls.Add(AP_Option21)
        DockPanel1_Container.Controls.Add(AP_PeriodDate1)
        DockPanel1_Container.Location = New Point(4, 23)
        DockPanel1_Container.Name = "DockPanel1_Container"
        DockPanel1_Container.Size = New Size(361, 716)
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
        JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), Image)
        JS_PrintBar1.GridText1 = "Xem lưới"
        JS_PrintBar1.GridVisible = True
        JS_PrintBar1.Location = New Point(0, 470)
        JS_PrintBar1.Msg = ""
        JS_PrintBar1.Name = "JS_PrintBar1"
        JS_PrintBar1.PivotEnable = True
        JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), Image)
        JS_PrintBar1.PivotText1 = "Pivot"
        JS_PrintBar1.PivotVisible = True
        JS_PrintBar1.PrintEnable = True
        JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"), Image)
        JS_PrintBar1.PrintText1 = "Xem In"
        JS_PrintBar1.PrintVisible = True
        JS_PrintBar1.Size = New Size(361, 38)
        JS_PrintBar1.TabIndex = 6
        ' 
        ' AP_iData1
        ' 
        AP_iData1.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AP_iData1.Appearance.Options.UseFont = True
        AP_iData1.Dock = DockStyle.Top
        AP_iData1.Location = New Point(0, 416)
        AP_iData1.Name = "AP_iData1"
        AP_iData1.Size = New Size(361, 54)
        AP_iData1.TabIndex = 5
        AP_iData1.TextOpt1 = "Quản trị"
        AP_iData1.TextOpt2 = "Tài chính"
        AP_iData1.TextTitle = "Lớp dữ liệu"
        AP_iData1.Value = CByte(1)
        ' 
        ' AP_ItemListed1
        ' 
        AP_ItemListed1.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AP_ItemListed1.Appearance.Options.UseFont = True
        AP_ItemListed1.ButtonChecked = False
        AP_ItemListed1.ButtonVisible = False
        AP_ItemListed1.Dock = DockStyle.Top
        AP_ItemListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        AP_ItemListed1.IsAllowListed = True
        AP_ItemListed1.Location = New Point(0, 248)
        AP_ItemListed1.Name = "AP_ItemListed1"
        AP_ItemListed1.Size = New Size(361, 56)
        AP_ItemListed1.TabIndex = 4
        AP_ItemListed1.TextTitle = "Sản phẩm"
        ' 
        ' AP_ItemGrpListed1
        ' 
        AP_ItemGrpListed1.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AP_ItemGrpListed1.Appearance.Options.UseFont = True
        AP_ItemGrpListed1.ButtonChecked = False
        AP_ItemGrpListed1.ButtonVisible = False
        AP_ItemGrpListed1.Dock = DockStyle.Top
        AP_ItemGrpListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        AP_ItemGrpListed1.IsAllowListed = True
        AP_ItemGrpListed1.Location = New Point(0, 192)
        AP_ItemGrpListed1.Name = "AP_ItemGrpListed1"
        AP_ItemGrpListed1.Size = New Size(361, 56)
        AP_ItemGrpListed1.TabIndex = 3
        AP_ItemGrpListed1.TextTitle = "Nhóm sản phẩm"
        ' 
        ' AP_Branch1
        ' 
        AP_Branch1.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AP_Branch1.Appearance.Options.UseFont = True
        AP_Branch1.Dock = DockStyle.Top
        AP_Branch1.IsBranch = False
        AP_Branch1.IsBranchEnable = True
        AP_Branch1.Location = New Point(0, 112)
        AP_Branch1.Name = "AP_Branch1"
        AP_Branch1.Size = New Size(361, 80)
        AP_Branch1.TabIndex = 2
        AP_Branch1.TextCheck = ""
        AP_Branch1.TextTitle = "Đơn vị"
        ' 
        ' AP_Option21
        ' 
        AP_Option21.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AP_Option21.Appearance.Options.UseFont = True
        AP_Option21.Dock = DockStyle.Top
        AP_Option21.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.Flow
        AP_Option21.Location = New Point(0, 58)
        AP_Option21.Name = "AP_Option21"
        AP_Option21.Size = New Size(361, 54)
        AP_Option21.TabIndex = 1
        AP_Option21.Text1Opt1 = "1 ĐVT"
        AP_Option21.Text1Opt2 = "2 ĐVT"
        AP_Option21.Text1Title = "Tùy chọn in"
        AP_Option21.Value = CByte(1)
        ' 
        ' AP_PeriodDate1
        ' 
        AP_PeriodDate1.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AP_PeriodDate1.Appearance.Options.UseFont = True
        AP_PeriodDate1.Date1Enable = False
        AP_PeriodDate1.Date2Enable = False
        AP_PeriodDate1.Dock = DockStyle.Top
        AP_PeriodDate1.iPeriodic = CByte(1)
        AP_PeriodDate1.iRange = CByte(0)
        AP_PeriodDate1.Location = New Point(0, 0)
        AP_PeriodDate1.Name = "AP_PeriodDate1"
        AP_PeriodDate1.PeriodIDEnable = True
        AP_PeriodDate1.Size = New Size(361, 58)
        AP_PeriodDate1.TabIndex = 0
        ' 
        ' JS_PanelControl1
        ' 
        JS_PanelControl1.Controls.Add(tabGrid)
        JS_PanelControl1.Dock = DockStyle.Fill
        JS_PanelControl1.IsCanEdit = False
        JS_PanelControl1.Location = New Point(373, 3)
        JS_PanelControl1.Name = "JS_PanelControl1"
        JS_PanelControl1.Size = New Size(708, 743)
        JS_PanelControl1.TabIndex = 0
        JS_PanelControl1.Value = CByte(0)
        ' 
        ' tabGrid
        ' 
        tabGrid.Dock = DockStyle.Fill
        tabGrid.Location = New Point(2, 2)
        tabGrid.Name = "tabGrid"
        tabGrid.SelectedTabPage = pageGrid
        tabGrid.Size = New Size(704, 739)
        tabGrid.TabIndex = 1
        tabGrid.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {pageGrid})
        ' 
        ' pageGrid
        ' 
        pageGrid.Controls.Add(dgcGrid)
        pageGrid.Name = "pageGrid"
        pageGrid.Size = New Size(698, 710)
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
        dgbGrid.CheckSelection = Nothing
        dgbGrid.GridControl = dgcGrid
        dgbGrid.GridID = Nothing
        dgbGrid.IsCustomSelection = False
        dgbGrid.MenuID = ""
        dgbGrid.Name = "dgbGrid"
        ' 
        ' AP_SizeListed1
        ' 
        AP_SizeListed1.ButtonChecked = False
        AP_SizeListed1.ButtonVisible = False
        AP_SizeListed1.Dock = DockStyle.Top
        AP_SizeListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        AP_SizeListed1.IsAllowListed = True
        AP_SizeListed1.Location = New Point(0, 360)
        AP_SizeListed1.Name = "AP_SizeListed1"
        AP_SizeListed1.Size = New Size(361, 56)
        AP_SizeListed1.TabIndex = 8
        AP_SizeListed1.TextTitle = "Mã size"
        ' 
        ' AP_ColorListed1
        ' 
        AP_ColorListed1.ButtonChecked = False
        AP_ColorListed1.ButtonVisible = False
        AP_ColorListed1.Dock = DockStyle.Top
        AP_ColorListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        AP_ColorListed1.IsAllowListed = True
        AP_ColorListed1.Location = New Point(0, 304)
        AP_ColorListed1.Name = "AP_ColorListed1"
        AP_ColorListed1.Size = New Size(361, 56)
        AP_ColorListed1.TabIndex = 7
        AP_ColorListed1.TextTitle = "Mã màu"
        ' 
        ' MZ_rptRealCost
        ' 
        Appearance.Options.UseFont = True
        AutoScaleDimensions = New SizeF(7F, 14F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(1084, 749)
        Controls.Add(JS_PanelControl1)
        Controls.Add(DockPanel1)
        Name = "MZ_rptRealCost"
        Text = "Bảng tính giá thành sản xuất"
        CType(DockManager1, ComponentModel.ISupportInitialize).EndInit()
        DockPanel1.ResumeLayout(False)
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
    Friend WithEvents AP_iData1 As AP.AP_ucData
    Friend WithEvents AP_ItemListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_ItemGrpListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_Branch1 As AP.AP_ucBranch
    Friend WithEvents AP_Option21 As AP.AP_Option2
    Friend WithEvents AP_PeriodDate1 As AP.AP_ucPeriodDate
    Friend WithEvents AP_SizeListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_ColorListed1 As AP.AP_ucPrintListed
End Class
