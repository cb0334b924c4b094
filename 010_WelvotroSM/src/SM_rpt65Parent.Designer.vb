<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SM_rpt65Parent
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SM_rpt65Parent))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_ucReportList1 = New Welvotro.AP.AP_ucReportList()
        Me.AP_SizeListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ColorListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ItemListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ItemGrpListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_SOListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_Creator1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ObjListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_Branch1 = New Welvotro.AP.AP_ucBranch()
        Me.optSO = New Welvotro.AP.AP_ucOption()
        Me.optObj = New Welvotro.AP.AP_ucOption()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_ucPeriodDate()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.tabGrid = New DevExpress.XtraTab.XtraTabControl()
        Me.page1 = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcParent = New Welvotro.Libs.JS_GridControl()
        Me.dgbParent = New Welvotro.Libs.JS_GridBand()
        Me.page2 = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcChild = New Welvotro.Libs.JS_GridControl()
        Me.dgbChild = New Welvotro.Libs.JS_GridBand()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.tabGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGrid.SuspendLayout()
        Me.page1.SuspendLayout()
        CType(Me.dgcParent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbParent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page2.SuspendLayout()
        CType(Me.dgcChild, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbChild, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1_Container.Controls.Add(Me.AP_ucReportList1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_SizeListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ColorListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ItemListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ItemGrpListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_SOListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_Creator1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ObjListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_Branch1)
        Me.DockPanel1_Container.Controls.Add(Me.optSO)
        Me.DockPanel1_Container.Controls.Add(Me.optObj)
        Me.DockPanel1_Container.Controls.Add(Me.AP_PeriodDate1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(3, 26)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(363, 714)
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 498)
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
        Me.JS_PrintBar1.Size = New System.Drawing.Size(363, 40)
        Me.JS_PrintBar1.TabIndex = 11
        '
        'AP_ucReportList1
        '
        Me.AP_ucReportList1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ucReportList1.IsVisibleUM = False
        Me.AP_ucReportList1.Location = New System.Drawing.Point(0, 458)
        Me.AP_ucReportList1.Name = "AP_ucReportList1"
        Me.AP_ucReportList1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_ucReportList1.ReportID = Nothing
        Me.AP_ucReportList1.Size = New System.Drawing.Size(363, 40)
        Me.AP_ucReportList1.TabIndex = 14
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
        Me.AP_SizeListed1.Location = New System.Drawing.Point(0, 418)
        Me.AP_SizeListed1.Name = "AP_SizeListed1"
        Me.AP_SizeListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_SizeListed1.Size = New System.Drawing.Size(363, 40)
        Me.AP_SizeListed1.TabIndex = 10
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
        Me.AP_ColorListed1.Location = New System.Drawing.Point(0, 378)
        Me.AP_ColorListed1.Name = "AP_ColorListed1"
        Me.AP_ColorListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_ColorListed1.Size = New System.Drawing.Size(363, 40)
        Me.AP_ColorListed1.TabIndex = 9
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
        Me.AP_ItemListed1.Location = New System.Drawing.Point(0, 338)
        Me.AP_ItemListed1.Name = "AP_ItemListed1"
        Me.AP_ItemListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_ItemListed1.Size = New System.Drawing.Size(363, 40)
        Me.AP_ItemListed1.TabIndex = 8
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
        Me.AP_ItemGrpListed1.Location = New System.Drawing.Point(0, 298)
        Me.AP_ItemGrpListed1.Name = "AP_ItemGrpListed1"
        Me.AP_ItemGrpListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_ItemGrpListed1.Size = New System.Drawing.Size(363, 40)
        Me.AP_ItemGrpListed1.TabIndex = 7
        Me.AP_ItemGrpListed1.TextTitle = "Nhóm hàng"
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
        Me.AP_SOListed1.Location = New System.Drawing.Point(0, 258)
        Me.AP_SOListed1.Name = "AP_SOListed1"
        Me.AP_SOListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_SOListed1.Size = New System.Drawing.Size(363, 40)
        Me.AP_SOListed1.TabIndex = 6
        Me.AP_SOListed1.TextTitle = "Đơn hàng tổng"
        '
        'AP_Creator1
        '
        Me.AP_Creator1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Creator1.Appearance.Options.UseFont = True
        Me.AP_Creator1.ButtonChecked = False
        Me.AP_Creator1.ButtonVisible = False
        Me.AP_Creator1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Creator1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Creator1.IsAllowListed = True
        Me.AP_Creator1.Location = New System.Drawing.Point(0, 218)
        Me.AP_Creator1.Name = "AP_Creator1"
        Me.AP_Creator1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_Creator1.Size = New System.Drawing.Size(363, 40)
        Me.AP_Creator1.TabIndex = 5
        Me.AP_Creator1.TextTitle = "Người lập đơn"
        '
        'AP_ObjListed1
        '
        Me.AP_ObjListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_ObjListed1.Appearance.Options.UseFont = True
        Me.AP_ObjListed1.ButtonChecked = False
        Me.AP_ObjListed1.ButtonVisible = False
        Me.AP_ObjListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ObjListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ObjListed1.IsAllowListed = True
        Me.AP_ObjListed1.Location = New System.Drawing.Point(0, 178)
        Me.AP_ObjListed1.Name = "AP_ObjListed1"
        Me.AP_ObjListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_ObjListed1.Size = New System.Drawing.Size(363, 40)
        Me.AP_ObjListed1.TabIndex = 4
        Me.AP_ObjListed1.TextTitle = "Khách hàng"
        '
        'AP_Branch1
        '
        Me.AP_Branch1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Branch1.Appearance.Options.UseFont = True
        Me.AP_Branch1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Branch1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Branch1.IsAllowListed = True
        Me.AP_Branch1.IsBranch = True
        Me.AP_Branch1.IsBranchEnable = False
        Me.AP_Branch1.Location = New System.Drawing.Point(0, 138)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_Branch1.Size = New System.Drawing.Size(363, 40)
        Me.AP_Branch1.TabIndex = 1
        Me.AP_Branch1.TextCheck = ""
        Me.AP_Branch1.TextEnable = True
        Me.AP_Branch1.TextTitle = "Đơn vị"
        '
        'optSO
        '
        Me.optSO.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSO.Appearance.Options.UseFont = True
        Me.optSO.Dock = System.Windows.Forms.DockStyle.Top
        Me.optSO.EnabledChk = True
        Me.optSO.IsChecked = False
        Me.optSO.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.[Default]
        Me.optSO.Location = New System.Drawing.Point(0, 89)
        Me.optSO.Name = "optSO"
        Me.optSO.Padding = New System.Windows.Forms.Padding(2)
        Me.optSO.Size = New System.Drawing.Size(363, 49)
        Me.optSO.TabIndex = 3
        Me.optSO.TextCheck = "Check"
        Me.optSO.TextTitle = "Tình trạng đơn hàng"
        Me.optSO.TooltipCheck = ""
        Me.optSO.Value = CType(0, Byte)
        Me.optSO.VisibleChk = False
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
        Me.optObj.Size = New System.Drawing.Size(363, 49)
        Me.optObj.TabIndex = 2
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
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(363, 40)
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
        Me.tabGrid.SelectedTabPage = Me.page1
        Me.tabGrid.Size = New System.Drawing.Size(704, 739)
        Me.tabGrid.TabIndex = 1
        Me.tabGrid.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.page1, Me.page2})
        '
        'page1
        '
        Me.page1.Controls.Add(Me.dgcParent)
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(702, 713)
        Me.page1.Text = "Tổng hợp"
        '
        'dgcParent
        '
        Me.dgcParent.Location = New System.Drawing.Point(54, 55)
        Me.dgcParent.MainView = Me.dgbParent
        Me.dgcParent.Name = "dgcParent"
        Me.dgcParent.Size = New System.Drawing.Size(489, 226)
        Me.dgcParent.TabIndex = 0
        Me.dgcParent.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbParent})
        '
        'dgbParent
        '
        Me.dgbParent.GridControl = Me.dgcParent
        Me.dgbParent.IsCustomSelection = False
        Me.dgbParent.Name = "dgbParent"
        '
        'page2
        '
        Me.page2.Controls.Add(Me.dgcChild)
        Me.page2.Name = "page2"
        Me.page2.Size = New System.Drawing.Size(702, 713)
        Me.page2.Text = "Chi tiết"
        '
        'dgcChild
        '
        Me.dgcChild.Location = New System.Drawing.Point(107, 243)
        Me.dgcChild.MainView = Me.dgbChild
        Me.dgcChild.Name = "dgcChild"
        Me.dgcChild.Size = New System.Drawing.Size(489, 226)
        Me.dgcChild.TabIndex = 1
        Me.dgcChild.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbChild})
        '
        'dgbChild
        '
        Me.dgbChild.GridControl = Me.dgcChild
        Me.dgbChild.IsCustomSelection = False
        Me.dgbChild.Name = "dgbChild"
        '
        'SM_rpt65Parent
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 749)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "SM_rpt65Parent"
        Me.Text = "Tình trạng đơn hàng tổng"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.tabGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGrid.ResumeLayout(False)
        Me.page1.ResumeLayout(False)
        CType(Me.dgcParent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbParent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page2.ResumeLayout(False)
        CType(Me.dgcChild, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbChild, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents dgcParent As Libs.JS_GridControl
    Friend WithEvents dgbParent As Libs.JS_GridBand
    Friend WithEvents tabGrid As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents page1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents AP_SizeListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_ColorListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_ItemListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_ItemGrpListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_SOListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_ObjListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_Branch1 As AP.AP_ucBranch
    Friend WithEvents AP_PeriodDate1 As AP.AP_ucPeriodDate
    Friend WithEvents AP_Creator1 As AP.AP_ucPrintListed
    Friend WithEvents optSO As AP.AP_ucOption
    Friend WithEvents optObj As AP.AP_ucOption
    Friend WithEvents AP_ucReportList1 As AP.AP_ucReportList
    Friend WithEvents page2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcChild As Libs.JS_GridControl
    Friend WithEvents dgbChild As Libs.JS_GridBand
End Class
