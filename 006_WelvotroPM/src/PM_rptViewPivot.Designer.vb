Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Tile
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PM_rptViewPivot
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PM_rptViewPivot))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_iData1 = New Welvotro.AP.AP_ucData()
        Me.tabView = New DevExpress.XtraTab.XtraTabControl()
        Me.page1 = New DevExpress.XtraTab.XtraTabPage()
        Me.optGroup1 = New Welvotro.Libs.JS_RadioGroup()
        Me.AP_Group1List = New Welvotro.AP.AP_ucPrintListed()
        Me.page2 = New DevExpress.XtraTab.XtraTabPage()
        Me.optGroup2 = New Welvotro.Libs.JS_RadioGroup()
        Me.AP_Group2List = New Welvotro.AP.AP_ucPrintListed()
        Me.page3 = New DevExpress.XtraTab.XtraTabPage()
        Me.optDetail = New Welvotro.Libs.JS_RadioGroup()
        Me.AP_Group3List = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_Branch1 = New Welvotro.AP.AP_ucBranch()
        Me.optObj = New Welvotro.AP.AP_Option3()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_ucPeriodDate()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.tabGrid = New DevExpress.XtraTab.XtraTabControl()
        Me.pageGrid = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcGrid = New Welvotro.Libs.JS_GridControl()
        Me.dgbGrid = New Welvotro.Libs.JS_GridBand()
        CType(Me.DockManager1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.DockPanel1.SuspendLayout
        Me.DockPanel1_Container.SuspendLayout
        CType(Me.tabView,System.ComponentModel.ISupportInitialize).BeginInit
        Me.tabView.SuspendLayout
        Me.page1.SuspendLayout
        CType(Me.optGroup1.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        Me.page2.SuspendLayout
        CType(Me.optGroup2.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        Me.page3.SuspendLayout
        CType(Me.optDetail.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.JS_PanelControl1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.JS_PanelControl1.SuspendLayout
        CType(Me.tabGrid,System.ComponentModel.ISupportInitialize).BeginInit
        Me.tabGrid.SuspendLayout
        Me.pageGrid.SuspendLayout
        CType(Me.dgcGrid,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.dgbGrid,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'DockManager1
        '
        Me.DockManager1.DockingOptions.ShowCloseButton = false
        Me.DockManager1.DockingOptions.ShowMaximizeButton = false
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
        Me.DockPanel1.Options.AllowDockAsTabbedDocument = false
        Me.DockPanel1.Options.AllowDockFill = false
        Me.DockPanel1.Options.ShowCloseButton = false
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(370, 200)
        Me.DockPanel1.Size = New System.Drawing.Size(370, 743)
        Me.DockPanel1.Text = "Tùy chọn in"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = true
        Me.DockPanel1_Container.Controls.Add(Me.JS_PrintBar1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_iData1)
        Me.DockPanel1_Container.Controls.Add(Me.tabView)
        Me.DockPanel1_Container.Controls.Add(Me.AP_Branch1)
        Me.DockPanel1_Container.Controls.Add(Me.optObj)
        Me.DockPanel1_Container.Controls.Add(Me.AP_PeriodDate1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(4, 23)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(361, 716)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = true
        Me.JS_PrintBar1.CloseEnable = true
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"),System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseVisible = true
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PrintBar1.GridEnable = true
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"),System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridVisible = true
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 496)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = true
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"),System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = true
        Me.JS_PrintBar1.PrintEnable = true
        Me.JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"),System.Drawing.Image)
        Me.JS_PrintBar1.PrintText1 = "Xem In"
        Me.JS_PrintBar1.PrintVisible = true
        Me.JS_PrintBar1.Size = New System.Drawing.Size(361, 38)
        Me.JS_PrintBar1.TabIndex = 4
        '
        'AP_iData1
        '
        Me.AP_iData1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_iData1.Location = New System.Drawing.Point(0, 442)
        Me.AP_iData1.Name = "AP_iData1"
        Me.AP_iData1.Size = New System.Drawing.Size(361, 54)
        Me.AP_iData1.TabIndex = 11
        Me.AP_iData1.TextOpt1 = "Quản trị"
        Me.AP_iData1.TextOpt2 = "Tài chính"
        Me.AP_iData1.TextTitle = "Lớp dữ liệu"
        Me.AP_iData1.Value = CType(1,Byte)
        '
        'tabView
        '
        Me.tabView.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabView.Location = New System.Drawing.Point(0, 192)
        Me.tabView.Name = "tabView"
        Me.tabView.SelectedTabPage = Me.page1
        Me.tabView.Size = New System.Drawing.Size(361, 250)
        Me.tabView.TabIndex = 3
        Me.tabView.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.page1, Me.page2, Me.page3})
        '
        'page1
        '
        Me.page1.Controls.Add(Me.optGroup1)
        Me.page1.Controls.Add(Me.AP_Group1List)
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(355, 221)
        Me.page1.Text = "Nhóm cấp 1"
        '
        'optGroup1
        '
        Me.optGroup1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optGroup1.EditValue = "G4"
        Me.optGroup1.EnterMoveNextControl = true
        Me.optGroup1.IsCanEdit = false
        Me.optGroup1.Location = New System.Drawing.Point(0, 0)
        Me.optGroup1.Name = "optGroup1"
        Me.optGroup1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optGroup1.Properties.Appearance.Options.UseFont = true
        Me.optGroup1.Properties.ColumnIndent = 10
        Me.optGroup1.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.optGroup1.Properties.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.Flow
        Me.optGroup1.Size = New System.Drawing.Size(355, 165)
        Me.optGroup1.TabIndex = 0
        '
        'AP_Group1List
        '
        Me.AP_Group1List.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.AP_Group1List.Appearance.Options.UseFont = true
        Me.AP_Group1List.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AP_Group1List.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Group1List.IsAllowListed = true
        Me.AP_Group1List.Location = New System.Drawing.Point(0, 165)
        Me.AP_Group1List.Name = "AP_Group1List"
        Me.AP_Group1List.Size = New System.Drawing.Size(355, 56)
        Me.AP_Group1List.TabIndex = 1
        Me.AP_Group1List.TextTitle = "Tiêu đề"
        '
        'page2
        '
        Me.page2.Controls.Add(Me.optGroup2)
        Me.page2.Controls.Add(Me.AP_Group2List)
        Me.page2.Name = "page2"
        Me.page2.Size = New System.Drawing.Size(355, 221)
        Me.page2.Text = "Nhóm cấp 2"
        '
        'optGroup2
        '
        Me.optGroup2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optGroup2.EditValue = "G4"
        Me.optGroup2.EnterMoveNextControl = true
        Me.optGroup2.IsCanEdit = false
        Me.optGroup2.Location = New System.Drawing.Point(0, 0)
        Me.optGroup2.Name = "optGroup2"
        Me.optGroup2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optGroup2.Properties.Appearance.Options.UseFont = true
        Me.optGroup2.Properties.ColumnIndent = 10
        Me.optGroup2.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.optGroup2.Properties.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.Flow
        Me.optGroup2.Size = New System.Drawing.Size(355, 165)
        Me.optGroup2.TabIndex = 1
        '
        'AP_Group2List
        '
        Me.AP_Group2List.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.AP_Group2List.Appearance.Options.UseFont = true
        Me.AP_Group2List.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AP_Group2List.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Group2List.IsAllowListed = true
        Me.AP_Group2List.Location = New System.Drawing.Point(0, 165)
        Me.AP_Group2List.Name = "AP_Group2List"
        Me.AP_Group2List.Size = New System.Drawing.Size(355, 56)
        Me.AP_Group2List.TabIndex = 2
        Me.AP_Group2List.TextTitle = "Tiêu đề"
        '
        'page3
        '
        Me.page3.Controls.Add(Me.optDetail)
        Me.page3.Controls.Add(Me.AP_Group3List)
        Me.page3.Name = "page3"
        Me.page3.Size = New System.Drawing.Size(355, 221)
        Me.page3.Text = "Chi tiết"
        '
        'optDetail
        '
        Me.optDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optDetail.EditValue = "G4"
        Me.optDetail.EnterMoveNextControl = true
        Me.optDetail.IsCanEdit = false
        Me.optDetail.Location = New System.Drawing.Point(0, 0)
        Me.optDetail.Name = "optDetail"
        Me.optDetail.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optDetail.Properties.Appearance.Options.UseFont = true
        Me.optDetail.Properties.ColumnIndent = 10
        Me.optDetail.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.optDetail.Properties.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.Flow
        Me.optDetail.Size = New System.Drawing.Size(355, 165)
        Me.optDetail.TabIndex = 1
        '
        'AP_Group3List
        '
        Me.AP_Group3List.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.AP_Group3List.Appearance.Options.UseFont = true
        Me.AP_Group3List.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AP_Group3List.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Group3List.IsAllowListed = true
        Me.AP_Group3List.Location = New System.Drawing.Point(0, 165)
        Me.AP_Group3List.Name = "AP_Group3List"
        Me.AP_Group3List.Size = New System.Drawing.Size(355, 56)
        Me.AP_Group3List.TabIndex = 2
        Me.AP_Group3List.TextTitle = "Tiêu đề"
        '
        'AP_Branch1
        '
        Me.AP_Branch1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Branch1.IsBranch = false
        Me.AP_Branch1.IsBranchEnable = true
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
        Me.optObj.Location = New System.Drawing.Point(0, 58)
        Me.optObj.Name = "optObj"
        Me.optObj.Size = New System.Drawing.Size(361, 54)
        Me.optObj.TabIndex = 1
        Me.optObj.Text1Opt1 = "Tất cả"
        Me.optObj.Text1Opt2 = "Nội địa"
        Me.optObj.Text1Opt3 = "Nhập khẩu"
        Me.optObj.Text1Title = "Nhà cung cấp"
        Me.optObj.Value = CType(1,Byte)
        '
        'AP_PeriodDate1
        '
        Me.AP_PeriodDate1.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.AP_PeriodDate1.Appearance.Options.UseFont = true
        Me.AP_PeriodDate1.Date1Enable = true
        Me.AP_PeriodDate1.Date2Enable = true
        Me.AP_PeriodDate1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_PeriodDate1.iPeriodic = CType(0,Byte)
        Me.AP_PeriodDate1.iRange = CType(0,Byte)
        Me.AP_PeriodDate1.Location = New System.Drawing.Point(0, 0)
        Me.AP_PeriodDate1.Name = "AP_PeriodDate1"
        Me.AP_PeriodDate1.PeriodIDEnable = true
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(361, 58)
        Me.AP_PeriodDate1.TabIndex = 0
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.tabGrid)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_PanelControl1.IsCanEdit = false
        Me.JS_PanelControl1.Location = New System.Drawing.Point(373, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(708, 743)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0,Byte)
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
        Me.dgbGrid.IsCustomSelection = false
        Me.dgbGrid.MenuID = ""
        Me.dgbGrid.Name = "dgbGrid"
        '
        'PM_rptViewPivot
        '
        Me.Appearance.Options.UseFont = true
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 14!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 749)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "PM_rptViewPivot"
        Me.Text = "Báo cáo mua hàng đa chiều"
        CType(Me.DockManager1,System.ComponentModel.ISupportInitialize).EndInit
        Me.DockPanel1.ResumeLayout(false)
        Me.DockPanel1_Container.ResumeLayout(false)
        CType(Me.tabView,System.ComponentModel.ISupportInitialize).EndInit
        Me.tabView.ResumeLayout(false)
        Me.page1.ResumeLayout(false)
        CType(Me.optGroup1.Properties,System.ComponentModel.ISupportInitialize).EndInit
        Me.page2.ResumeLayout(false)
        CType(Me.optGroup2.Properties,System.ComponentModel.ISupportInitialize).EndInit
        Me.page3.ResumeLayout(false)
        CType(Me.optDetail.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.JS_PanelControl1,System.ComponentModel.ISupportInitialize).EndInit
        Me.JS_PanelControl1.ResumeLayout(false)
        CType(Me.tabGrid,System.ComponentModel.ISupportInitialize).EndInit
        Me.tabGrid.ResumeLayout(false)
        Me.pageGrid.ResumeLayout(false)
        CType(Me.dgcGrid,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.dgbGrid,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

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
    Friend WithEvents AP_Branch1 As Welvotro.AP.AP_ucBranch
    Friend WithEvents optObj As Welvotro.AP.AP_Option3
    Friend WithEvents AP_PeriodDate1 As Welvotro.AP.AP_ucPeriodDate
    Friend WithEvents tabView As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents page1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents page2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents page3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents AP_Group1List As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents optGroup1 As Welvotro.Libs.JS_RadioGroup
    Friend WithEvents optGroup2 As Welvotro.Libs.JS_RadioGroup
    Friend WithEvents AP_Group2List As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents optDetail As Welvotro.Libs.JS_RadioGroup
    Friend WithEvents AP_Group3List As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_iData1 As Welvotro.AP.AP_ucData
End Class
