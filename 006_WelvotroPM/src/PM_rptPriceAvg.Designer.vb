<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PM_rptPriceAvg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PM_rptPriceAvg))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.tabGrid = New DevExpress.XtraTab.XtraTabControl()
        Me.pageGrid = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcGrid = New Welvotro.Libs.JS_GridControl()
        Me.dgbGrid = New Welvotro.Libs.JS_GridBand()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_iData1 = New Welvotro.AP.AP_ucData()
        Me.AP_SizeListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ColorListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ItemListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ItemGrpListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ObjListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_Branch1 = New Welvotro.AP.AP_ucBranch()
        Me.optObj = New Welvotro.AP.AP_Option3()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_ucPeriodDate()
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
        Me.DockPanel1.ID = New System.Guid("a3e9d6f4-81c2-4b57-8f0d-2e6b9c4a7d35")
        Me.DockPanel1.Location = New System.Drawing.Point(3, 3)
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.Options.AllowDockAsTabbedDocument = False
        Me.DockPanel1.Options.AllowDockFill = False
        Me.DockPanel1.Options.ShowCloseButton = False
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(370, 200)
        Me.DockPanel1.SavedSizeFactor = 0R
        Me.DockPanel1.Size = New System.Drawing.Size(370, 743)
        Me.DockPanel1.Text = "Tùy chọn in"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.JS_PrintBar1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_iData1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_SizeListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ColorListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ItemListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ItemGrpListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ObjListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_Branch1)
        Me.DockPanel1_Container.Controls.Add(Me.optObj)
        Me.DockPanel1_Container.Controls.Add(Me.AP_PeriodDate1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(4, 23)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(361, 716)
        Me.DockPanel1_Container.TabIndex = 0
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 526)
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
        Me.JS_PrintBar1.Size = New System.Drawing.Size(361, 38)
        Me.JS_PrintBar1.TabIndex = 9
        '
        'AP_iData1
        '
        Me.AP_iData1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_iData1.Location = New System.Drawing.Point(0, 472)
        Me.AP_iData1.Name = "AP_iData1"
        Me.AP_iData1.Size = New System.Drawing.Size(361, 54)
        Me.AP_iData1.TabIndex = 8
        Me.AP_iData1.TextOpt1 = "Quản trị"
        Me.AP_iData1.TextOpt2 = "Tài chính"
        Me.AP_iData1.TextTitle = "Lớp dữ liệu"
        Me.AP_iData1.Value = CType(1, Byte)
        '
        'AP_SizeListed1
        '
        Me.AP_SizeListed1.ButtonChecked = False
        Me.AP_SizeListed1.ButtonVisible = False
        Me.AP_SizeListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_SizeListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_SizeListed1.IsAllowListed = True
        Me.AP_SizeListed1.Location = New System.Drawing.Point(0, 416)
        Me.AP_SizeListed1.Name = "AP_SizeListed1"
        Me.AP_SizeListed1.Size = New System.Drawing.Size(361, 56)
        Me.AP_SizeListed1.TabIndex = 7
        Me.AP_SizeListed1.TextTitle = "Mã size"
        '
        'AP_ColorListed1
        '
        Me.AP_ColorListed1.ButtonChecked = False
        Me.AP_ColorListed1.ButtonVisible = False
        Me.AP_ColorListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ColorListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ColorListed1.IsAllowListed = True
        Me.AP_ColorListed1.Location = New System.Drawing.Point(0, 360)
        Me.AP_ColorListed1.Name = "AP_ColorListed1"
        Me.AP_ColorListed1.Size = New System.Drawing.Size(361, 56)
        Me.AP_ColorListed1.TabIndex = 6
        Me.AP_ColorListed1.TextTitle = "Mã màu"
        '
        'AP_ItemListed1
        '
        Me.AP_ItemListed1.ButtonChecked = False
        Me.AP_ItemListed1.ButtonVisible = False
        Me.AP_ItemListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ItemListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ItemListed1.IsAllowListed = True
        Me.AP_ItemListed1.Location = New System.Drawing.Point(0, 304)
        Me.AP_ItemListed1.Name = "AP_ItemListed1"
        Me.AP_ItemListed1.Size = New System.Drawing.Size(361, 56)
        Me.AP_ItemListed1.TabIndex = 5
        Me.AP_ItemListed1.TextTitle = "Mặt hàng"
        '
        'AP_ItemGrpListed1
        '
        Me.AP_ItemGrpListed1.ButtonChecked = False
        Me.AP_ItemGrpListed1.ButtonVisible = False
        Me.AP_ItemGrpListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ItemGrpListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ItemGrpListed1.IsAllowListed = True
        Me.AP_ItemGrpListed1.Location = New System.Drawing.Point(0, 248)
        Me.AP_ItemGrpListed1.Name = "AP_ItemGrpListed1"
        Me.AP_ItemGrpListed1.Size = New System.Drawing.Size(361, 56)
        Me.AP_ItemGrpListed1.TabIndex = 4
        Me.AP_ItemGrpListed1.TextTitle = "Nhóm hàng"
        '
        'AP_ObjListed1
        '
        Me.AP_ObjListed1.ButtonChecked = False
        Me.AP_ObjListed1.ButtonVisible = False
        Me.AP_ObjListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ObjListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ObjListed1.IsAllowListed = True
        Me.AP_ObjListed1.Location = New System.Drawing.Point(0, 192)
        Me.AP_ObjListed1.Name = "AP_ObjListed1"
        Me.AP_ObjListed1.Size = New System.Drawing.Size(361, 56)
        Me.AP_ObjListed1.TabIndex = 3
        Me.AP_ObjListed1.TextTitle = "Nhà cung cấp"
        '
        'AP_Branch1
        '
        Me.AP_Branch1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Branch1.IsBranch = False
        Me.AP_Branch1.IsBranchEnable = True
        Me.AP_Branch1.Location = New System.Drawing.Point(0, 112)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Size = New System.Drawing.Size(361, 80)
        Me.AP_Branch1.TabIndex = 2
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
        Me.optObj.Location = New System.Drawing.Point(0, 58)
        Me.optObj.Name = "optObj"
        Me.optObj.Size = New System.Drawing.Size(361, 54)
        Me.optObj.TabIndex = 1
        Me.optObj.Text1Opt1 = "Tất cả"
        Me.optObj.Text1Opt2 = "Nội địa"
        Me.optObj.Text1Opt3 = "Nhập khẩu"
        Me.optObj.Text1Title = "Nhà cung cấp"
        Me.optObj.Value = CType(1, Byte)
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
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(361, 58)
        Me.AP_PeriodDate1.TabIndex = 0
        '
        'PM_rptPriceAvg
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 749)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "PM_rptPriceAvg"
        Me.Text = "Bảng giá mua bình quân"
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
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents AP_iData1 As Welvotro.AP.AP_ucData
    Friend WithEvents AP_SizeListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_ColorListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_ItemListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_ItemGrpListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_ObjListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_Branch1 As Welvotro.AP.AP_ucBranch
    Friend WithEvents optObj As Welvotro.AP.AP_Option3
    Friend WithEvents AP_PeriodDate1 As Welvotro.AP.AP_ucPeriodDate
End Class
