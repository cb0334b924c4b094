<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WM_rptCompareM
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WM_rptCompareM))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_ItemListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ProductListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ItemGrpListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_StoreListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_Staff1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_SOListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ObjListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_Branch1 = New Welvotro.AP.AP_ucBranch()
        Me.AP_Option21 = New Welvotro.AP.AP_Option2()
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
        Me.DockPanel1.ID = New System.Guid("3b1f6a52-8d0e-4c61-9a11-5e2f0c7d1a06")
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
        Me.DockPanel1_Container.Controls.Add(Me.AP_ItemListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ProductListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ItemGrpListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_StoreListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_Staff1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_SOListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ObjListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_Branch1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_Option21)
        Me.DockPanel1_Container.Controls.Add(Me.AP_PeriodDate1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(3, 26)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(363, 714)
        Me.DockPanel1_Container.TabIndex = 0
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
        'AP_Option21
        '
        Me.AP_Option21.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Option21.Appearance.Options.UseFont = True
        Me.AP_Option21.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Option21.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.Column
        Me.AP_Option21.Location = New System.Drawing.Point(0, 40)
        Me.AP_Option21.Name = "AP_Option21"
        Me.AP_Option21.Text1Opt1 = "Khách hàng"
        Me.AP_Option21.Text1Opt2 = "Đơn đặt hàng"
        Me.AP_Option21.Text1Title = "So sánh theo"
        Me.AP_Option21.Value = CType(1, Byte)
        Me.AP_Option21.Size = New System.Drawing.Size(363, 54)
        Me.AP_Option21.TabIndex = 1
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
        Me.AP_Branch1.Location = New System.Drawing.Point(0, 94)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_Branch1.TextCheck = ""
        Me.AP_Branch1.TextEnable = True
        Me.AP_Branch1.TextTitle = "Đơn vị"
        Me.AP_Branch1.Size = New System.Drawing.Size(363, 40)
        Me.AP_Branch1.TabIndex = 2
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
        Me.AP_ObjListed1.Location = New System.Drawing.Point(0, 134)
        Me.AP_ObjListed1.Name = "AP_ObjListed1"
        Me.AP_ObjListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_ObjListed1.Size = New System.Drawing.Size(363, 40)
        Me.AP_ObjListed1.TabIndex = 3
        Me.AP_ObjListed1.TextTitle = "Khách hàng"
        '
        'AP_SOListed1
        '
        Me.AP_SOListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_SOListed1.Appearance.Options.UseFont = True
        Me.AP_SOListed1.ButtonChecked = False
        Me.AP_SOListed1.ButtonVisible = False
        Me.AP_SOListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_SOListed1.Enabled = False
        Me.AP_SOListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_SOListed1.IsAllowListed = True
        Me.AP_SOListed1.Location = New System.Drawing.Point(0, 174)
        Me.AP_SOListed1.Name = "AP_SOListed1"
        Me.AP_SOListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_SOListed1.Size = New System.Drawing.Size(363, 40)
        Me.AP_SOListed1.TabIndex = 4
        Me.AP_SOListed1.TextTitle = "Đơn đặt hàng"
        '
        'AP_Staff1
        '
        Me.AP_Staff1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Staff1.Appearance.Options.UseFont = True
        Me.AP_Staff1.ButtonChecked = False
        Me.AP_Staff1.ButtonVisible = False
        Me.AP_Staff1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Staff1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Staff1.IsAllowListed = True
        Me.AP_Staff1.Location = New System.Drawing.Point(0, 214)
        Me.AP_Staff1.Name = "AP_Staff1"
        Me.AP_Staff1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_Staff1.Size = New System.Drawing.Size(363, 40)
        Me.AP_Staff1.TabIndex = 5
        Me.AP_Staff1.TextTitle = "Nhân viên bán hàng"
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
        Me.AP_StoreListed1.Location = New System.Drawing.Point(0, 254)
        Me.AP_StoreListed1.Name = "AP_StoreListed1"
        Me.AP_StoreListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_StoreListed1.Size = New System.Drawing.Size(363, 40)
        Me.AP_StoreListed1.TabIndex = 6
        Me.AP_StoreListed1.TextTitle = "Kho hàng"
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
        Me.AP_ItemGrpListed1.Location = New System.Drawing.Point(0, 294)
        Me.AP_ItemGrpListed1.Name = "AP_ItemGrpListed1"
        Me.AP_ItemGrpListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_ItemGrpListed1.Size = New System.Drawing.Size(363, 40)
        Me.AP_ItemGrpListed1.TabIndex = 7
        Me.AP_ItemGrpListed1.TextTitle = "Nhóm hàng"
        '
        'AP_ProductListed1
        '
        Me.AP_ProductListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_ProductListed1.Appearance.Options.UseFont = True
        Me.AP_ProductListed1.ButtonChecked = False
        Me.AP_ProductListed1.ButtonVisible = False
        Me.AP_ProductListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ProductListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ProductListed1.IsAllowListed = True
        Me.AP_ProductListed1.Location = New System.Drawing.Point(0, 334)
        Me.AP_ProductListed1.Name = "AP_ProductListed1"
        Me.AP_ProductListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_ProductListed1.Size = New System.Drawing.Size(363, 40)
        Me.AP_ProductListed1.TabIndex = 8
        Me.AP_ProductListed1.TextTitle = "Sản phẩm"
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
        Me.AP_ItemListed1.Location = New System.Drawing.Point(0, 374)
        Me.AP_ItemListed1.Name = "AP_ItemListed1"
        Me.AP_ItemListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_ItemListed1.Size = New System.Drawing.Size(363, 40)
        Me.AP_ItemListed1.TabIndex = 9
        Me.AP_ItemListed1.TextTitle = "Nguyên liệu"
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 414)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.Padding = New System.Windows.Forms.Padding(2)
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotHint = "Xem dữ liệu trên Pivot"
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = True
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintHint = "Xem trước khi in (Ctrl+I)"
        Me.JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PrintText1 = "Xem In"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(363, 40)
        Me.JS_PrintBar1.TabIndex = 10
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
        Me.pageGrid.Size = New System.Drawing.Size(702, 713)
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
        'WM_rptCompareM
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 749)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "WM_rptCompareM"
        Me.Text = "Định mức: So sánh đơn hàng - xuất bán"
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
    Friend WithEvents AP_PeriodDate1 As Welvotro.AP.AP_ucPeriodDate
    Friend WithEvents AP_Option21 As Welvotro.AP.AP_Option2
    Friend WithEvents AP_Branch1 As Welvotro.AP.AP_ucBranch
    Friend WithEvents AP_ObjListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_SOListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_Staff1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_StoreListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_ItemGrpListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_ProductListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_ItemListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
End Class
