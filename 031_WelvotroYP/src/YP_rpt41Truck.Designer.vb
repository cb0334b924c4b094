<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YP_rpt41Truck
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(YP_rpt41Truck))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.scrOption = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_ObjTruck1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_TruckList1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ObjectListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.AP_Branch1 = New Welvotro.AP.AP_ucBranch()
        Me.AP_TransListed = New Welvotro.AP.AP_ucPrintListed()
        Me.JS_PanelControl2 = New Welvotro.Libs.JS_PanelControl()
        Me.chkIsMdd = New Welvotro.Libs.JS_CheckBox()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_ucPeriodDate()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.tabGrid = New DevExpress.XtraTab.XtraTabControl()
        Me.page1 = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcItem = New Welvotro.Libs.JS_GridControl()
        Me.dgbItem = New Welvotro.Libs.JS_GridBand()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        Me.scrOption.SuspendLayout()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl2.SuspendLayout()
        CType(Me.chkIsMdd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.tabGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGrid.SuspendLayout()
        Me.page1.SuspendLayout()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbItem, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(360, 200)
        Me.DockPanel1.Size = New System.Drawing.Size(360, 743)
        Me.DockPanel1.Text = "Tùy chọn lọc dữ liệu"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.scrOption)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(3, 26)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(353, 714)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'scrOption
        '
        Me.scrOption.Controls.Add(Me.JS_PrintBar1)
        Me.scrOption.Controls.Add(Me.AP_ObjTruck1)
        Me.scrOption.Controls.Add(Me.AP_TruckList1)
        Me.scrOption.Controls.Add(Me.AP_ObjectListed1)
        Me.scrOption.Controls.Add(Me.JS_Label5)
        Me.scrOption.Controls.Add(Me.AP_Branch1)
        Me.scrOption.Controls.Add(Me.AP_TransListed)
        Me.scrOption.Controls.Add(Me.JS_PanelControl2)
        Me.scrOption.Controls.Add(Me.AP_PeriodDate1)
        Me.scrOption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scrOption.Location = New System.Drawing.Point(0, 0)
        Me.scrOption.Name = "scrOption"
        Me.scrOption.Size = New System.Drawing.Size(353, 714)
        Me.scrOption.TabIndex = 0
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 283)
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
        Me.JS_PrintBar1.Size = New System.Drawing.Size(353, 40)
        Me.JS_PrintBar1.TabIndex = 7
        '
        'AP_ObjTruck1
        '
        Me.AP_ObjTruck1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_ObjTruck1.Appearance.Options.UseFont = True
        Me.AP_ObjTruck1.ButtonChecked = False
        Me.AP_ObjTruck1.ButtonVisible = False
        Me.AP_ObjTruck1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ObjTruck1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ObjTruck1.IsAllowListed = True
        Me.AP_ObjTruck1.Location = New System.Drawing.Point(0, 243)
        Me.AP_ObjTruck1.Name = "AP_ObjTruck1"
        Me.AP_ObjTruck1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_ObjTruck1.Size = New System.Drawing.Size(353, 40)
        Me.AP_ObjTruck1.TabIndex = 6
        Me.AP_ObjTruck1.TextTitle = "Đối tượng v.chuyển"
        '
        'AP_TruckList1
        '
        Me.AP_TruckList1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_TruckList1.Appearance.Options.UseFont = True
        Me.AP_TruckList1.ButtonChecked = False
        Me.AP_TruckList1.ButtonVisible = False
        Me.AP_TruckList1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_TruckList1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_TruckList1.IsAllowListed = True
        Me.AP_TruckList1.Location = New System.Drawing.Point(0, 203)
        Me.AP_TruckList1.Name = "AP_TruckList1"
        Me.AP_TruckList1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_TruckList1.Size = New System.Drawing.Size(353, 40)
        Me.AP_TruckList1.TabIndex = 5
        Me.AP_TruckList1.TextTitle = "P.tiện vận chuyển"
        '
        'AP_ObjectListed1
        '
        Me.AP_ObjectListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_ObjectListed1.Appearance.Options.UseFont = True
        Me.AP_ObjectListed1.ButtonChecked = False
        Me.AP_ObjectListed1.ButtonVisible = False
        Me.AP_ObjectListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ObjectListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ObjectListed1.IsAllowListed = True
        Me.AP_ObjectListed1.Location = New System.Drawing.Point(0, 163)
        Me.AP_ObjectListed1.Name = "AP_ObjectListed1"
        Me.AP_ObjectListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_ObjectListed1.Size = New System.Drawing.Size(353, 40)
        Me.AP_ObjectListed1.TabIndex = 4
        Me.AP_ObjectListed1.TextTitle = "Đối tượng giao dịch"
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.JS_Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_Label5.Location = New System.Drawing.Point(0, 161)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(353, 2)
        Me.JS_Label5.TabIndex = 11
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
        Me.AP_Branch1.Location = New System.Drawing.Point(0, 121)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_Branch1.Size = New System.Drawing.Size(353, 40)
        Me.AP_Branch1.TabIndex = 3
        Me.AP_Branch1.TextCheck = ""
        Me.AP_Branch1.TextEnable = True
        Me.AP_Branch1.TextTitle = "Đơn vị/Nhà máy"
        '
        'AP_TransListed
        '
        Me.AP_TransListed.ButtonChecked = False
        Me.AP_TransListed.ButtonVisible = False
        Me.AP_TransListed.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_TransListed.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_TransListed.IsAllowListed = True
        Me.AP_TransListed.Location = New System.Drawing.Point(0, 81)
        Me.AP_TransListed.Name = "AP_TransListed"
        Me.AP_TransListed.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_TransListed.Size = New System.Drawing.Size(353, 40)
        Me.AP_TransListed.TabIndex = 2
        Me.AP_TransListed.TextTitle = "Nghiệp vụ kho"
        '
        'JS_PanelControl2
        '
        Me.JS_PanelControl2.Controls.Add(Me.chkIsMdd)
        Me.JS_PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl2.IsCanEdit = False
        Me.JS_PanelControl2.Location = New System.Drawing.Point(0, 40)
        Me.JS_PanelControl2.Name = "JS_PanelControl2"
        Me.JS_PanelControl2.Size = New System.Drawing.Size(353, 41)
        Me.JS_PanelControl2.TabIndex = 1
        Me.JS_PanelControl2.Value = CType(0, Byte)
        '
        'chkIsMdd
        '
        Me.chkIsMdd.EnterMoveNextControl = True
        Me.chkIsMdd.IsCanEdit = False
        Me.chkIsMdd.Location = New System.Drawing.Point(12, 10)
        Me.chkIsMdd.Name = "chkIsMdd"
        Me.chkIsMdd.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsMdd.Properties.Appearance.Options.UseFont = True
        Me.chkIsMdd.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.chkIsMdd.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.chkIsMdd.Properties.AutoHeight = False
        Me.chkIsMdd.Properties.AutoWidth = True
        Me.chkIsMdd.Properties.Caption = "Chi tiết Mã định danh"
        Me.chkIsMdd.Size = New System.Drawing.Size(139, 20)
        Me.chkIsMdd.TabIndex = 0
        Me.chkIsMdd.Value = 0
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
        Me.AP_PeriodDate1.PeriodTitle = "Thời gian"
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(353, 40)
        Me.AP_PeriodDate1.TabIndex = 0
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.tabGrid)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(363, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(718, 743)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'tabGrid
        '
        Me.tabGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabGrid.Location = New System.Drawing.Point(2, 2)
        Me.tabGrid.Name = "tabGrid"
        Me.tabGrid.SelectedTabPage = Me.page1
        Me.tabGrid.Size = New System.Drawing.Size(714, 739)
        Me.tabGrid.TabIndex = 1
        Me.tabGrid.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.page1})
        '
        'page1
        '
        Me.page1.Controls.Add(Me.dgcItem)
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(712, 713)
        Me.page1.Text = "Mặt hàng"
        '
        'dgcItem
        '
        Me.dgcItem.Location = New System.Drawing.Point(91, 55)
        Me.dgcItem.MainView = Me.dgbItem
        Me.dgcItem.Name = "dgcItem"
        Me.dgcItem.Size = New System.Drawing.Size(347, 197)
        Me.dgcItem.TabIndex = 2
        Me.dgcItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbItem})
        '
        'dgbItem
        '
        Me.dgbItem.GridControl = Me.dgcItem
        Me.dgbItem.IsCustomSelection = False
        Me.dgbItem.Name = "dgbItem"
        '
        'YP_rpt41Truck
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 749)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "YP_rpt41Truck"
        Me.Text = "Báo cáo xe vận chuyển"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        Me.scrOption.ResumeLayout(False)
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl2.ResumeLayout(False)
        Me.JS_PanelControl2.PerformLayout()
        CType(Me.chkIsMdd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.tabGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGrid.ResumeLayout(False)
        Me.page1.ResumeLayout(False)
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents tabGrid As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents page1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents scrOption As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents JS_Label5 As Libs.JS_Label
    Friend WithEvents AP_TruckList1 As AP.AP_ucPrintListed
    Friend WithEvents dgcItem As Libs.JS_GridControl
    Friend WithEvents dgbItem As Libs.JS_GridBand
    Friend WithEvents AP_ObjectListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_Branch1 As AP.AP_ucBranch
    Friend WithEvents AP_PeriodDate1 As AP.AP_ucPeriodDate
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents JS_PanelControl2 As Libs.JS_PanelControl
    Friend WithEvents chkIsMdd As Libs.JS_CheckBox
    Friend WithEvents AP_ObjTruck1 As AP.AP_ucPrintListed
    Friend WithEvents AP_TransListed As AP.AP_ucPrintListed
End Class
