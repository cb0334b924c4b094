Imports Welvotro.Libs
Imports Welvotro.AP
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_rptMOTrialF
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_rptMOTrialF))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_ItemListed1 = New Welvotro.AP.AP_PrintListed()
        Me.AP_StageList1 = New Welvotro.AP.AP_PrintListed()
        Me.AP_RootListed1 = New Welvotro.AP.AP_PrintListed()
        Me.AP_MOListed1 = New Welvotro.AP.AP_PrintListed()
        Me.AP_ObjListed1 = New Welvotro.AP.AP_PrintListed()
        Me.AP_MPListed1 = New Welvotro.AP.AP_PrintListed()
        Me.AP_SOListed1 = New Welvotro.AP.AP_PrintListed()
        Me.AP_Branch1 = New Welvotro.AP.AP_Branch()
        Me.optTrans = New Welvotro.AP.AP_Option3()
        Me.optMO = New Welvotro.AP.AP_Option3Chk()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_PeriodDate()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.tabGrid = New DevExpress.XtraTab.XtraTabControl()
        Me.pageGrid = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcGrid = New Welvotro.Libs.JS_GridControl()
        Me.dgbGrid = New Welvotro.Libs.JS_GridBanded()
        Me.AP_Creator1 = New Welvotro.AP.AP_PrintListed()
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
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(370, 200)
        Me.DockPanel1.Size = New System.Drawing.Size(370, 743)
        Me.DockPanel1.Text = "Tùy chọn in"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.JS_PrintBar1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_Creator1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ItemListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_StageList1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_RootListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_MOListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ObjListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_MPListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_SOListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_Branch1)
        Me.DockPanel1_Container.Controls.Add(Me.optTrans)
        Me.DockPanel1_Container.Controls.Add(Me.optMO)
        Me.DockPanel1_Container.Controls.Add(Me.AP_PeriodDate1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(4, 23)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(361, 716)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseText2 = "Close"
        Me.JS_PrintBar1.CloseVisible = True
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridText2 = "Grid"
        Me.JS_PrintBar1.GridVisible = True
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 694)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotText2 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = True
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PrintText1 = "Xem In"
        Me.JS_PrintBar1.PrintText2 = "Print"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(344, 38)
        Me.JS_PrintBar1.TabIndex = 12
        '
        'AP_ItemListed1
        '
        Me.AP_ItemListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_ItemListed1.Appearance.Options.UseFont = True
        Me.AP_ItemListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ItemListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ItemListed1.IsAllowListed = True
        Me.AP_ItemListed1.Location = New System.Drawing.Point(0, 582)
        Me.AP_ItemListed1.Name = "AP_ItemListed1"
        Me.AP_ItemListed1.Size = New System.Drawing.Size(344, 56)
        Me.AP_ItemListed1.TabIndex = 10
        Me.AP_ItemListed1.Text1Name = "Chọn sản phẩm:"
        Me.AP_ItemListed1.Text1Title = "Sản phẩm sản xuất"
        Me.AP_ItemListed1.Text2Name = Nothing
        Me.AP_ItemListed1.Text2Title = Nothing
        '
        'AP_StageList1
        '
        Me.AP_StageList1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_StageList1.Appearance.Options.UseFont = True
        Me.AP_StageList1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_StageList1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_StageList1.IsAllowListed = True
        Me.AP_StageList1.Location = New System.Drawing.Point(0, 526)
        Me.AP_StageList1.Name = "AP_StageList1"
        Me.AP_StageList1.Size = New System.Drawing.Size(344, 56)
        Me.AP_StageList1.TabIndex = 9
        Me.AP_StageList1.Text1Name = "Chọn công đoạn:"
        Me.AP_StageList1.Text1Title = "Công đoạn"
        Me.AP_StageList1.Text2Name = Nothing
        Me.AP_StageList1.Text2Title = Nothing
        '
        'AP_RootListed1
        '
        Me.AP_RootListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_RootListed1.Appearance.Options.UseFont = True
        Me.AP_RootListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_RootListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_RootListed1.IsAllowListed = True
        Me.AP_RootListed1.Location = New System.Drawing.Point(0, 470)
        Me.AP_RootListed1.Name = "AP_RootListed1"
        Me.AP_RootListed1.Size = New System.Drawing.Size(344, 56)
        Me.AP_RootListed1.TabIndex = 8
        Me.AP_RootListed1.Text1Name = "Chọn sản phẩm:"
        Me.AP_RootListed1.Text1Title = "Sản phẩm đơn hàng"
        Me.AP_RootListed1.Text2Name = Nothing
        Me.AP_RootListed1.Text2Title = Nothing
        '
        'AP_MOListed1
        '
        Me.AP_MOListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_MOListed1.Appearance.Options.UseFont = True
        Me.AP_MOListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_MOListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_MOListed1.IsAllowListed = True
        Me.AP_MOListed1.Location = New System.Drawing.Point(0, 414)
        Me.AP_MOListed1.Name = "AP_MOListed1"
        Me.AP_MOListed1.Size = New System.Drawing.Size(344, 56)
        Me.AP_MOListed1.TabIndex = 7
        Me.AP_MOListed1.Text1Name = "Chọn lệnh SX/GC"
        Me.AP_MOListed1.Text1Title = "Lệnh SX\GC"
        Me.AP_MOListed1.Text2Name = Nothing
        Me.AP_MOListed1.Text2Title = Nothing
        '
        'AP_ObjListed1
        '
        Me.AP_ObjListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_ObjListed1.Appearance.Options.UseFont = True
        Me.AP_ObjListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ObjListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ObjListed1.IsAllowListed = True
        Me.AP_ObjListed1.Location = New System.Drawing.Point(0, 358)
        Me.AP_ObjListed1.Name = "AP_ObjListed1"
        Me.AP_ObjListed1.Size = New System.Drawing.Size(344, 56)
        Me.AP_ObjListed1.TabIndex = 6
        Me.AP_ObjListed1.Text1Name = "Chọn đối tượng:"
        Me.AP_ObjListed1.Text1Title = "Đối tượng sản xuất"
        Me.AP_ObjListed1.Text2Name = Nothing
        Me.AP_ObjListed1.Text2Title = Nothing
        '
        'AP_MPListed1
        '
        Me.AP_MPListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_MPListed1.Appearance.Options.UseFont = True
        Me.AP_MPListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_MPListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_MPListed1.IsAllowListed = True
        Me.AP_MPListed1.Location = New System.Drawing.Point(0, 302)
        Me.AP_MPListed1.Name = "AP_MPListed1"
        Me.AP_MPListed1.Size = New System.Drawing.Size(344, 56)
        Me.AP_MPListed1.TabIndex = 5
        Me.AP_MPListed1.Text1Name = "Chọn kế hoạch:"
        Me.AP_MPListed1.Text1Title = "Kế hoạch triển khai"
        Me.AP_MPListed1.Text2Name = Nothing
        Me.AP_MPListed1.Text2Title = Nothing
        '
        'AP_SOListed1
        '
        Me.AP_SOListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_SOListed1.Appearance.Options.UseFont = True
        Me.AP_SOListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_SOListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_SOListed1.IsAllowListed = True
        Me.AP_SOListed1.Location = New System.Drawing.Point(0, 246)
        Me.AP_SOListed1.Name = "AP_SOListed1"
        Me.AP_SOListed1.Size = New System.Drawing.Size(344, 56)
        Me.AP_SOListed1.TabIndex = 4
        Me.AP_SOListed1.Text1Name = "Chọn đơn hàng:"
        Me.AP_SOListed1.Text1Title = "Đơn hàng"
        Me.AP_SOListed1.Text2Name = Nothing
        Me.AP_SOListed1.Text2Title = Nothing
        '
        'AP_Branch1
        '
        Me.AP_Branch1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Branch1.Appearance.Options.UseFont = True
        Me.AP_Branch1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Branch1.IsBranch = False
        Me.AP_Branch1.IsBranchEnable = True
        Me.AP_Branch1.Location = New System.Drawing.Point(0, 166)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Size = New System.Drawing.Size(344, 80)
        Me.AP_Branch1.TabIndex = 3
        Me.AP_Branch1.TextCheck = "In nhóm theo từng Đơn vị"
        Me.AP_Branch1.TextName = "Chọn đơn vị:"
        Me.AP_Branch1.TextTitle = "Đơn vị"
        '
        'optTrans
        '
        Me.optTrans.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTrans.Appearance.Options.UseFont = True
        Me.optTrans.Dock = System.Windows.Forms.DockStyle.Top
        Me.optTrans.Location = New System.Drawing.Point(0, 112)
        Me.optTrans.Name = "optTrans"
        Me.optTrans.Size = New System.Drawing.Size(344, 54)
        Me.optTrans.TabIndex = 2
        Me.optTrans.Text1Opt1 = "Tất cả"
        Me.optTrans.Text1Opt2 = "Sản xuất"
        Me.optTrans.Text1Opt3 = "Gia công"
        Me.optTrans.Text1Title = "Loại lệnh"
        Me.optTrans.Text2Opt1 = ""
        Me.optTrans.Text2Opt2 = ""
        Me.optTrans.Text2Opt3 = ""
        Me.optTrans.Text2Title = Nothing
        Me.optTrans.Value = CType(1, Byte)
        '
        'optMO
        '
        Me.optMO.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMO.Appearance.Options.UseFont = True
        Me.optMO.Dock = System.Windows.Forms.DockStyle.Top
        Me.optMO.EnabledChk = True
        Me.optMO.IsChecked = False
        Me.optMO.Location = New System.Drawing.Point(0, 58)
        Me.optMO.Name = "optMO"
        Me.optMO.Size = New System.Drawing.Size(344, 54)
        Me.optMO.TabIndex = 1
        Me.optMO.Text1Chk = "Chưa đủ"
        Me.optMO.Text1Opt1 = "Chưa đóng t.kỳ"
        Me.optMO.Text1Opt2 = "Lập mới t.kỳ"
        Me.optMO.Text1Opt3 = "Đang hoạt động"
        Me.optMO.Text1Title = "Lệnh SX/GC"
        Me.optMO.Text2Chk = Nothing
        Me.optMO.Text2Opt1 = ""
        Me.optMO.Text2Opt2 = ""
        Me.optMO.Text2Opt3 = ""
        Me.optMO.Text2Title = Nothing
        Me.optMO.TooltipChk = "Chỉ in những sản phẩm chưa SX đủ"
        Me.optMO.Value = CType(1, Byte)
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
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(344, 58)
        Me.AP_PeriodDate1.TabIndex = 0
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
        Me.tabGrid.SelectedTabPage = Me.pageGrid
        Me.tabGrid.Size = New System.Drawing.Size(704, 739)
        Me.tabGrid.TabIndex = 1
        Me.tabGrid.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGrid})
        '
        'pageGrid
        '
        Me.pageGrid.Controls.Add(Me.dgcGrid)
        Me.pageGrid.Name = "pageGrid"
        Me.pageGrid.Size = New System.Drawing.Size(698, 710)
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
        Me.dgbGrid.MenuID = ""
        Me.dgbGrid.Name = "dgbGrid"
        '
        'AP_Creator1
        '
        Me.AP_Creator1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Creator1.Appearance.Options.UseFont = True
        Me.AP_Creator1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Creator1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Creator1.IsAllowListed = True
        Me.AP_Creator1.Location = New System.Drawing.Point(0, 638)
        Me.AP_Creator1.Name = "AP_Creator1"
        Me.AP_Creator1.Size = New System.Drawing.Size(344, 56)
        Me.AP_Creator1.TabIndex = 11
        Me.AP_Creator1.Text1Name = "Chọn người lập:"
        Me.AP_Creator1.Text1Title = "Người lập LSX/ĐGC"
        Me.AP_Creator1.Text2Name = Nothing
        Me.AP_Creator1.Text2Title = Nothing
        '
        'MM_rptMOTrialF
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 749)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "MM_rptMOTrialF"
        Me.Text = "Lệnh SX/GC: Tình trạng thực hiện"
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
    Friend WithEvents dgbGrid As Welvotro.Libs.JS_GridBanded
    Friend WithEvents tabGrid As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageGrid As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents AP_ItemListed1 As Welvotro.AP.AP_PrintListed
    Friend WithEvents AP_StageList1 As Welvotro.AP.AP_PrintListed
    Friend WithEvents AP_MOListed1 As Welvotro.AP.AP_PrintListed
    Friend WithEvents AP_ObjListed1 As Welvotro.AP.AP_PrintListed
    Friend WithEvents AP_SOListed1 As Welvotro.AP.AP_PrintListed
    Friend WithEvents AP_Branch1 As Welvotro.AP.AP_Branch
    Friend WithEvents optTrans As Welvotro.AP.AP_Option3
    Friend WithEvents optMO As Welvotro.AP.AP_Option3Chk
    Friend WithEvents AP_PeriodDate1 As Welvotro.AP.AP_PeriodDate
    Friend WithEvents AP_RootListed1 As Welvotro.AP.AP_PrintListed
    Friend WithEvents AP_MPListed1 As Welvotro.AP.AP_PrintListed
    Friend WithEvents AP_Creator1 As Welvotro.AP.AP_PrintListed
End Class
