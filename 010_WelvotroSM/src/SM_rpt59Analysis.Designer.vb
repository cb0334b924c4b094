<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SM_rpt59Analysis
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SM_rpt59Analysis))
        Dim ImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim ImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim ImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim ImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim XyDiagram1 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram()
        Dim Series1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SeriesPoint1 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint(0.0R, New Object() {0.2R})
        Dim SeriesPoint2 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint(1.0R, New Object() {7.0R})
        Dim SeriesPoint3 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint(2.0R, New Object() {7.3R})
        Dim SeriesPoint4 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint(3.0R, New Object() {9.5R})
        Dim SeriesPoint5 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint(4.0R, New Object() {4.8R})
        Dim SideBySideBarSeriesLabel1 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_iData1 = New Welvotro.AP.AP_ucData()
        Me.AP_SizeListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ColorListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ItemListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ItemGrpListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_StoreListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_Staff1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ObjListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_Branch1 = New Welvotro.AP.AP_ucBranch()
        Me.optObj = New Welvotro.AP.AP_ucOption()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_ucPeriodDate()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.tabGrid = New DevExpress.XtraTab.XtraTabControl()
        Me.pageGrid = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcGrid = New Welvotro.Libs.JS_GridControl()
        Me.dgbGrid = New Welvotro.Libs.JS_GridBand()
        Me.pageChart = New DevExpress.XtraTab.XtraTabPage()
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.PivotGridControl1 = New DevExpress.XtraPivotGrid.PivotGridControl()
        Me.ChartControl1 = New DevExpress.XtraCharts.ChartControl()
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
        Me.pageChart.SuspendLayout()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.PivotGridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1_Container.Controls.Add(Me.JS_PrintBar1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_iData1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_SizeListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ColorListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ItemListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ItemGrpListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_StoreListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_Staff1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ObjListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_Branch1)
        Me.DockPanel1_Container.Controls.Add(Me.optObj)
        Me.DockPanel1_Container.Controls.Add(Me.AP_PeriodDate1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(3, 26)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(358, 714)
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
        Me.JS_PrintBar1.GridHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridVisible = True
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 443)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.Padding = New System.Windows.Forms.Padding(2)
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = True
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintHint = "Xem trước khi in (Ctrl+I)"
        Me.JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PrintText1 = "Xem In"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(358, 40)
        Me.JS_PrintBar1.TabIndex = 11
        '
        'AP_iData1
        '
        Me.AP_iData1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_iData1.Appearance.Options.UseFont = True
        Me.AP_iData1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_iData1.Location = New System.Drawing.Point(0, 409)
        Me.AP_iData1.Name = "AP_iData1"
        Me.AP_iData1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_iData1.Size = New System.Drawing.Size(358, 34)
        Me.AP_iData1.TabIndex = 10
        Me.AP_iData1.TextOpt1 = "Quản trị"
        Me.AP_iData1.TextOpt2 = "Tài chính"
        Me.AP_iData1.TextTitle = "Lớp dữ liệu"
        Me.AP_iData1.Value = CType(1, Byte)
        '
        'AP_SizeListed1
        '
        Me.AP_SizeListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_SizeListed1.Appearance.Options.UseFont = True
        Me.AP_SizeListed1.ButtonChecked = False
        Me.AP_SizeListed1.ButtonVisible = False
        Me.AP_SizeListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_SizeListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_SizeListed1.IsAllowListed = True
        Me.AP_SizeListed1.Location = New System.Drawing.Point(0, 369)
        Me.AP_SizeListed1.Name = "AP_SizeListed1"
        Me.AP_SizeListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_SizeListed1.Size = New System.Drawing.Size(358, 40)
        Me.AP_SizeListed1.TabIndex = 9
        Me.AP_SizeListed1.TextTitle = "Mã size"
        '
        'AP_ColorListed1
        '
        Me.AP_ColorListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_ColorListed1.Appearance.Options.UseFont = True
        Me.AP_ColorListed1.ButtonChecked = False
        Me.AP_ColorListed1.ButtonVisible = False
        Me.AP_ColorListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ColorListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ColorListed1.IsAllowListed = True
        Me.AP_ColorListed1.Location = New System.Drawing.Point(0, 329)
        Me.AP_ColorListed1.Name = "AP_ColorListed1"
        Me.AP_ColorListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_ColorListed1.Size = New System.Drawing.Size(358, 40)
        Me.AP_ColorListed1.TabIndex = 8
        Me.AP_ColorListed1.TextTitle = "Mã màu"
        '
        'AP_ItemListed1
        '
        Me.AP_ItemListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_ItemListed1.Appearance.Options.UseFont = True
        Me.AP_ItemListed1.ButtonChecked = False
        Me.AP_ItemListed1.ButtonVisible = False
        Me.AP_ItemListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ItemListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ItemListed1.IsAllowListed = True
        Me.AP_ItemListed1.Location = New System.Drawing.Point(0, 289)
        Me.AP_ItemListed1.Name = "AP_ItemListed1"
        Me.AP_ItemListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_ItemListed1.Size = New System.Drawing.Size(358, 40)
        Me.AP_ItemListed1.TabIndex = 7
        Me.AP_ItemListed1.TextTitle = "Mặt hàng"
        '
        'AP_ItemGrpListed1
        '
        Me.AP_ItemGrpListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_ItemGrpListed1.Appearance.Options.UseFont = True
        Me.AP_ItemGrpListed1.ButtonChecked = False
        Me.AP_ItemGrpListed1.ButtonVisible = False
        Me.AP_ItemGrpListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ItemGrpListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ItemGrpListed1.IsAllowListed = True
        Me.AP_ItemGrpListed1.Location = New System.Drawing.Point(0, 249)
        Me.AP_ItemGrpListed1.Name = "AP_ItemGrpListed1"
        Me.AP_ItemGrpListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_ItemGrpListed1.Size = New System.Drawing.Size(358, 40)
        Me.AP_ItemGrpListed1.TabIndex = 6
        Me.AP_ItemGrpListed1.TextTitle = "Nhóm hàng"
        '
        'AP_StoreListed1
        '
        Me.AP_StoreListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_StoreListed1.Appearance.Options.UseFont = True
        Me.AP_StoreListed1.ButtonChecked = False
        Me.AP_StoreListed1.ButtonVisible = False
        Me.AP_StoreListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_StoreListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_StoreListed1.IsAllowListed = True
        Me.AP_StoreListed1.Location = New System.Drawing.Point(0, 209)
        Me.AP_StoreListed1.Name = "AP_StoreListed1"
        Me.AP_StoreListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_StoreListed1.Size = New System.Drawing.Size(358, 40)
        Me.AP_StoreListed1.TabIndex = 5
        Me.AP_StoreListed1.TextTitle = "Kho hàng"
        '
        'AP_Staff1
        '
        Me.AP_Staff1.ButtonChecked = False
        Me.AP_Staff1.ButtonVisible = False
        Me.AP_Staff1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Staff1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Staff1.IsAllowListed = True
        Me.AP_Staff1.Location = New System.Drawing.Point(0, 169)
        Me.AP_Staff1.Name = "AP_Staff1"
        Me.AP_Staff1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_Staff1.Size = New System.Drawing.Size(358, 40)
        Me.AP_Staff1.TabIndex = 4
        Me.AP_Staff1.TextTitle = "N.viên bán hàng"
        '
        'AP_ObjListed1
        '
        Me.AP_ObjListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_ObjListed1.Appearance.Options.UseFont = True
        Me.AP_ObjListed1.ButtonChecked = False
        Me.AP_ObjListed1.ButtonVisible = True
        Me.AP_ObjListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ObjListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ObjListed1.IsAllowListed = True
        Me.AP_ObjListed1.Location = New System.Drawing.Point(0, 129)
        Me.AP_ObjListed1.Name = "AP_ObjListed1"
        Me.AP_ObjListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_ObjListed1.Size = New System.Drawing.Size(358, 40)
        Me.AP_ObjListed1.TabIndex = 3
        Me.AP_ObjListed1.TextTitle = "K.hàng giao dịch"
        '
        'AP_Branch1
        '
        Me.AP_Branch1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Branch1.Appearance.Options.UseFont = True
        Me.AP_Branch1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Branch1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Branch1.IsAllowListed = True
        Me.AP_Branch1.IsBranch = False
        Me.AP_Branch1.IsBranchEnable = True
        Me.AP_Branch1.Location = New System.Drawing.Point(0, 89)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_Branch1.Size = New System.Drawing.Size(358, 40)
        Me.AP_Branch1.TabIndex = 2
        Me.AP_Branch1.TextCheck = ""
        Me.AP_Branch1.TextEnable = True
        Me.AP_Branch1.TextTitle = "Đơn vị"
        '
        'optObj
        '
        Me.optObj.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optObj.Appearance.Options.UseFont = True
        Me.optObj.Dock = System.Windows.Forms.DockStyle.Top
        Me.optObj.EnabledChk = True
        Me.optObj.IsChecked = False
        Me.optObj.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.[Default]
        Me.optObj.Location = New System.Drawing.Point(0, 40)
        Me.optObj.Name = "optObj"
        Me.optObj.Padding = New System.Windows.Forms.Padding(2)
        Me.optObj.Size = New System.Drawing.Size(358, 49)
        Me.optObj.TabIndex = 1
        Me.optObj.TextCheck = "Check"
        Me.optObj.TextTitle = "Loại khách hàng"
        Me.optObj.TooltipCheck = ""
        Me.optObj.Value = CType(0, Byte)
        Me.optObj.VisibleChk = False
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
        Me.AP_PeriodDate1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_PeriodDate1.PeriodIDEnable = True
        Me.AP_PeriodDate1.PeriodTitle = "Thời gian:"
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(358, 40)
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
        ImageOptions1.Image = My.Resources.Resources.chart_16x16
        ImageOptions2.Image = My.Resources.Resources.pie_16x16
        ImageOptions3.Image = My.Resources.Resources.line_16x16
        ImageOptions4.Image = My.Resources.Resources.printer_16x16
        Me.tabGrid.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, ImageOptions1, SerializableAppearanceObject1, "Biểu đồ dạng cột", "Bar", Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, ImageOptions2, SerializableAppearanceObject2, "Biểu đồ dạng tròn", "Pie", Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, ImageOptions3, SerializableAppearanceObject3, "Biểu đồ dạng đường kẻ", "Line", Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, ImageOptions4, SerializableAppearanceObject4, "In form", "Print", Nothing)})
        Me.tabGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabGrid.Location = New System.Drawing.Point(2, 2)
        Me.tabGrid.Name = "tabGrid"
        Me.tabGrid.SelectedTabPage = Me.pageGrid
        Me.tabGrid.Size = New System.Drawing.Size(709, 739)
        Me.tabGrid.TabIndex = 1
        Me.tabGrid.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGrid, Me.pageChart})
        '
        'pageGrid
        '
        Me.pageGrid.Controls.Add(Me.dgcGrid)
        Me.pageGrid.Name = "pageGrid"
        Me.pageGrid.Size = New System.Drawing.Size(707, 713)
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
        Me.dgbGrid.GridControl = Me.dgcGrid
        Me.dgbGrid.IsCustomSelection = False
        Me.dgbGrid.Name = "dgbGrid"
        '
        'pageChart
        '
        Me.pageChart.Controls.Add(Me.SplitContainerControl2)
        Me.pageChart.Name = "pageChart"
        Me.pageChart.Size = New System.Drawing.Size(707, 713)
        Me.pageChart.Text = "Biểu đồ"
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl2.Horizontal = False
        Me.SplitContainerControl2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.PivotGridControl1)
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.ChartControl1)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(707, 713)
        Me.SplitContainerControl2.SplitterPosition = 250
        Me.SplitContainerControl2.TabIndex = 4
        '
        'PivotGridControl1
        '
        Me.PivotGridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PivotGridControl1.Location = New System.Drawing.Point(0, 0)
        Me.PivotGridControl1.Name = "PivotGridControl1"
        Me.PivotGridControl1.Size = New System.Drawing.Size(707, 453)
        Me.PivotGridControl1.TabIndex = 0
        '
        'ChartControl1
        '
        Me.ChartControl1.DataSource = Me.PivotGridControl1
        XyDiagram1.AxisX.Visibility = DevExpress.Utils.DefaultBoolean.[True]
        XyDiagram1.AxisX.VisibleInPanesSerializable = "-1"
        XyDiagram1.AxisY.Label.TextPattern = "{V:n0}"
        XyDiagram1.AxisY.Visibility = DevExpress.Utils.DefaultBoolean.[True]
        XyDiagram1.AxisY.VisibleInPanesSerializable = "-1"
        Me.ChartControl1.Diagram = XyDiagram1
        Me.ChartControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartControl1.Legend.MarkerMode = CType(1, DevExpress.XtraCharts.LegendMarkerMode)
        Me.ChartControl1.Legend.MaxHorizontalPercentage = 30.0R
        Me.ChartControl1.Legend.Name = "Default Legend"
        Me.ChartControl1.Legend.Visibility = DevExpress.Utils.DefaultBoolean.[True]
        Me.ChartControl1.Location = New System.Drawing.Point(0, 0)
        Me.ChartControl1.Name = "ChartControl1"
        Me.ChartControl1.SeriesDataMember = "Series"
        Series1.Name = "Series 1"
        Series1.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint1, SeriesPoint2, SeriesPoint3, SeriesPoint4, SeriesPoint5})
        Me.ChartControl1.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series1}
        Me.ChartControl1.SeriesTemplate.ArgumentDataMember = "Arguments"
        Me.ChartControl1.SeriesTemplate.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
        SideBySideBarSeriesLabel1.TextPattern = "{V:n0}"
        Me.ChartControl1.SeriesTemplate.Label = SideBySideBarSeriesLabel1
        Me.ChartControl1.SeriesTemplate.LabelsVisibility = DevExpress.Utils.DefaultBoolean.[True]
        Me.ChartControl1.SeriesTemplate.SeriesDataMember = "Series"
        Me.ChartControl1.SeriesTemplate.ToolTipPointPattern = "{V:n0}"
        Me.ChartControl1.SeriesTemplate.ToolTipSeriesPattern = "{S:n0}"
        Me.ChartControl1.SeriesTemplate.ValueDataMembersSerializable = "Values"
        Me.ChartControl1.Size = New System.Drawing.Size(707, 250)
        Me.ChartControl1.TabIndex = 1
        '
        'SM_rpt59Analysis
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 749)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "SM_rpt59Analysis"
        Me.Text = "Phân tích bán hàng"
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
        Me.pageChart.ResumeLayout(False)
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.PivotGridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents dgcGrid As Libs.JS_GridControl
    Friend WithEvents dgbGrid As Libs.JS_GridBand
    Friend WithEvents tabGrid As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageGrid As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pageChart As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents PivotGridControl1 As DevExpress.XtraPivotGrid.PivotGridControl
    Friend WithEvents ChartControl1 As DevExpress.XtraCharts.ChartControl
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents AP_iData1 As AP.AP_ucData
    Friend WithEvents AP_SizeListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_ColorListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_ItemListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_ItemGrpListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_StoreListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_ObjListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_Branch1 As AP.AP_ucBranch
    Friend WithEvents AP_PeriodDate1 As AP.AP_ucPeriodDate
    Friend WithEvents optObj As AP.AP_ucOption
    Friend WithEvents AP_Staff1 As AP.AP_ucPrintListed
End Class
