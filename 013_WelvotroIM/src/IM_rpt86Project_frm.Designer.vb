<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> <Global.System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
Partial Class IM_rpt86Project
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
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IM_rpt86Project))
        DockManager1 = New DevExpress.XtraBars.Docking.DockManager(components)
        DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        AP_OffAcctListed = New AP.AP_ucPrintListed()
        JS_PrintBar1 = New Libs.JS_PrintBar()
        AP_iData1 = New AP.AP_ucData()
        AP_ItemListed1 = New AP.AP_ucPrintListed()
        AP_ItemGrpListed1 = New AP.AP_ucPrintListed()
        AP_ProjListed1 = New AP.AP_ucPrintListed()
        AP_Branch1 = New AP.AP_ucBranch()
        optQty = New AP.AP_Option2()
        AP_PeriodDate1 = New AP.AP_ucPeriodDate()
        JS_PanelControl1 = New Libs.JS_PanelControl()
        tabGrid = New DevExpress.XtraTab.XtraTabControl()
        pageGrid = New DevExpress.XtraTab.XtraTabPage()
        dgcGrid = New Libs.JS_GridControl()
        dgbGrid = New Libs.JS_GridBand()
        CType(DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        DockPanel1.SuspendLayout()
        DockPanel1_Container.SuspendLayout()
        XtraScrollableControl1.SuspendLayout()
        CType(JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        JS_PanelControl1.SuspendLayout()
        CType(tabGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        tabGrid.SuspendLayout()
        pageGrid.SuspendLayout()
        CType(dgcGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(dgbGrid, System.ComponentModel.ISupportInitialize).BeginInit()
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
        DockPanel1.Size = New Size(370, 743)
        DockPanel1.Text = "Tùy chọn in"
        ' 
        ' DockPanel1_Container
        ' 
        DockPanel1_Container.AutoScroll = True
        DockPanel1_Container.Controls.Add(XtraScrollableControl1)
        DockPanel1_Container.Location = New Point(3, 26)
        DockPanel1_Container.Name = "DockPanel1_Container"
        DockPanel1_Container.Size = New Size(363, 714)
        DockPanel1_Container.TabIndex = 0
        ' 
        ' XtraScrollableControl1
        ' 
        XtraScrollableControl1.Controls.Add(JS_PrintBar1)
        XtraScrollableControl1.Controls.Add(AP_iData1)
        XtraScrollableControl1.Controls.Add(AP_ItemListed1)
        XtraScrollableControl1.Controls.Add(AP_ItemGrpListed1)
        XtraScrollableControl1.Controls.Add(AP_ProjListed1)
        XtraScrollableControl1.Controls.Add(AP_OffAcctListed)
        XtraScrollableControl1.Controls.Add(AP_Branch1)
        XtraScrollableControl1.Controls.Add(optQty)
        XtraScrollableControl1.Controls.Add(AP_PeriodDate1)
        XtraScrollableControl1.Dock = DockStyle.Fill
        XtraScrollableControl1.Location = New Point(0, 0)
        XtraScrollableControl1.Name = "XtraScrollableControl1"
        XtraScrollableControl1.Size = New Size(363, 714)
        XtraScrollableControl1.TabIndex = 10
        ' 
        ' AP_OffAcctListed
        ' 
        AP_OffAcctListed.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AP_OffAcctListed.Appearance.Options.UseFont = True
        AP_OffAcctListed.ButtonChecked = False
        AP_OffAcctListed.ButtonVisible = False
        AP_OffAcctListed.Dock = DockStyle.Top
        AP_OffAcctListed.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        AP_OffAcctListed.IsAllowListed = True
        AP_OffAcctListed.Location = New Point(0, 190)
        AP_OffAcctListed.Name = "AP_OffAcctListed"
        AP_OffAcctListed.Size = New Size(363, 56)
        AP_OffAcctListed.TabIndex = 3
        AP_OffAcctListed.TextTitle = "Tài khoản hạch toán"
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
        JS_PrintBar1.Location = New Point(0, 468)
        JS_PrintBar1.Msg = ""
        JS_PrintBar1.Name = "JS_PrintBar1"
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
        JS_PrintBar1.Size = New Size(363, 38)
        JS_PrintBar1.TabIndex = 8
        ' 
        ' AP_iData1
        ' 
        AP_iData1.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AP_iData1.Appearance.Options.UseFont = True
        AP_iData1.Dock = DockStyle.Top
        AP_iData1.Location = New Point(0, 414)
        AP_iData1.Name = "AP_iData1"
        AP_iData1.Size = New Size(363, 54)
        AP_iData1.TabIndex = 7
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
        AP_ItemListed1.Location = New Point(0, 358)
        AP_ItemListed1.Name = "AP_ItemListed1"
        AP_ItemListed1.Size = New Size(363, 56)
        AP_ItemListed1.TabIndex = 6
        AP_ItemListed1.TextTitle = "Mặt hàng"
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
        AP_ItemGrpListed1.Location = New Point(0, 302)
        AP_ItemGrpListed1.Name = "AP_ItemGrpListed1"
        AP_ItemGrpListed1.Size = New Size(363, 56)
        AP_ItemGrpListed1.TabIndex = 5
        AP_ItemGrpListed1.TextTitle = "Nhóm hàng"
        ' 
        ' AP_ProjListed1
        ' 
        AP_ProjListed1.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AP_ProjListed1.Appearance.Options.UseFont = True
        AP_ProjListed1.ButtonChecked = False
        AP_ProjListed1.ButtonVisible = False
        AP_ProjListed1.Dock = DockStyle.Top
        AP_ProjListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        AP_ProjListed1.IsAllowListed = True
        AP_ProjListed1.Location = New Point(0, 246)
        AP_ProjListed1.Name = "AP_ProjListed1"
        AP_ProjListed1.Size = New Size(363, 56)
        AP_ProjListed1.TabIndex = 4
        AP_ProjListed1.TextTitle = "Dự án"
        ' 
        ' AP_Branch1
        ' 
        AP_Branch1.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AP_Branch1.Appearance.Options.UseFont = True
        AP_Branch1.Dock = DockStyle.Top
        AP_Branch1.IsBranch = False
        AP_Branch1.IsBranchEnable = True
        AP_Branch1.Location = New Point(0, 110)
        AP_Branch1.Name = "AP_Branch1"
        AP_Branch1.Size = New Size(363, 80)
        AP_Branch1.TabIndex = 2
        AP_Branch1.TextCheck = ""
        AP_Branch1.TextEnable = True
        AP_Branch1.TextTitle = "Đơn vị"
        ' 
        ' optQty
        ' 
        optQty.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        optQty.Appearance.Options.UseFont = True
        optQty.Dock = DockStyle.Top
        optQty.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.Column
        optQty.Location = New Point(0, 56)
        optQty.Name = "optQty"
        optQty.Size = New Size(363, 54)
        optQty.TabIndex = 1
        optQty.Text1Opt1 = "Số lượng"
        optQty.Text1Opt2 = "Giá trị"
        optQty.Text1Title = "Tùy chọn in"
        optQty.Value = CByte(1)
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
        AP_PeriodDate1.PeriodIDEnable = True
        AP_PeriodDate1.PeriodTitle = "Thời gian"
        AP_PeriodDate1.Size = New Size(363, 56)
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
        pageGrid.Size = New Size(702, 713)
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
        ' IM_rpt86Project
        ' 
        Appearance.Options.UseFont = True
        AutoScaleDimensions = New SizeF(7F, 14F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(1084, 749)
        Controls.Add(JS_PanelControl1)
        Controls.Add(DockPanel1)
        Name = "IM_rpt86Project"
        Text = "Vật tư xuất Dự án"
        CType(DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        DockPanel1.ResumeLayout(False)
        DockPanel1_Container.ResumeLayout(False)
        XtraScrollableControl1.ResumeLayout(False)
        CType(JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        JS_PanelControl1.ResumeLayout(False)
        CType(tabGrid, System.ComponentModel.ISupportInitialize).EndInit()
        tabGrid.ResumeLayout(False)
        pageGrid.ResumeLayout(False)
        CType(dgcGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(dgbGrid, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents XtraScrollableControl1 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents AP_iData1 As AP.AP_ucData
    Friend WithEvents AP_ItemListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_ItemGrpListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_ProjListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_Branch1 As AP.AP_ucBranch
    Friend WithEvents optQty As AP.AP_Option2
    Friend WithEvents AP_PeriodDate1 As AP.AP_ucPeriodDate
    Friend WithEvents AP_OffAcctListed As AP.AP_ucPrintListed
End Class
