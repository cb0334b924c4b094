<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_rptMPclosed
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_rptMPclosed))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_ItemRoot1 = New Welvotro.AP.AP_PrintListed()
        Me.AP_MPListed1 = New Welvotro.AP.AP_PrintListed()
        Me.AP_SOListed1 = New Welvotro.AP.AP_PrintListed()
        Me.AP_Branch1 = New Welvotro.AP.AP_Branch()
        Me.optMP = New Welvotro.AP.AP_Option3()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_PeriodDate()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.tabDetail = New DevExpress.XtraTab.XtraTabControl()
        Me.pageDetail = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcDetail = New Welvotro.Libs.JS_GridControl()
        Me.dgbDetail = New Welvotro.Libs.JS_GridBanded()
        Me.AP_Creator1 = New Welvotro.AP.AP_PrintListed()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDetail.SuspendLayout()
        Me.pageDetail.SuspendLayout()
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbDetail, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1.Size = New System.Drawing.Size(365, 655)
        Me.DockPanel1.Text = "Tùy chọn in"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.JS_PrintBar1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_Creator1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ItemRoot1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_MPListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_SOListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_Branch1)
        Me.DockPanel1_Container.Controls.Add(Me.optMP)
        Me.DockPanel1_Container.Controls.Add(Me.AP_PeriodDate1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(4, 23)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(356, 628)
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 416)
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
        Me.JS_PrintBar1.Size = New System.Drawing.Size(356, 38)
        Me.JS_PrintBar1.TabIndex = 7
        '
        'AP_ItemRoot1
        '
        Me.AP_ItemRoot1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_ItemRoot1.Appearance.Options.UseFont = True
        Me.AP_ItemRoot1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ItemRoot1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ItemRoot1.IsAllowListed = True
        Me.AP_ItemRoot1.Location = New System.Drawing.Point(0, 304)
        Me.AP_ItemRoot1.Name = "AP_ItemRoot1"
        Me.AP_ItemRoot1.Size = New System.Drawing.Size(356, 56)
        Me.AP_ItemRoot1.TabIndex = 5
        Me.AP_ItemRoot1.Text1Name = "Chọn sản phẩm"
        Me.AP_ItemRoot1.Text1Title = "Sản phẩm kế hoạch"
        Me.AP_ItemRoot1.Text2Name = Nothing
        Me.AP_ItemRoot1.Text2Title = Nothing
        '
        'AP_MPListed1
        '
        Me.AP_MPListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_MPListed1.Appearance.Options.UseFont = True
        Me.AP_MPListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_MPListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_MPListed1.IsAllowListed = True
        Me.AP_MPListed1.Location = New System.Drawing.Point(0, 248)
        Me.AP_MPListed1.Name = "AP_MPListed1"
        Me.AP_MPListed1.Size = New System.Drawing.Size(356, 56)
        Me.AP_MPListed1.TabIndex = 4
        Me.AP_MPListed1.Text1Name = "Chọn KH triển khai:"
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
        Me.AP_SOListed1.Location = New System.Drawing.Point(0, 192)
        Me.AP_SOListed1.Name = "AP_SOListed1"
        Me.AP_SOListed1.Size = New System.Drawing.Size(356, 56)
        Me.AP_SOListed1.TabIndex = 3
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
        Me.AP_Branch1.Location = New System.Drawing.Point(0, 112)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Size = New System.Drawing.Size(356, 80)
        Me.AP_Branch1.TabIndex = 2
        Me.AP_Branch1.TextCheck = "In nhóm theo từng Đơn vị"
        Me.AP_Branch1.TextName = "Chọn đơn vị:"
        Me.AP_Branch1.TextTitle = "Đơn vị"
        '
        'optMP
        '
        Me.optMP.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMP.Appearance.Options.UseFont = True
        Me.optMP.Dock = System.Windows.Forms.DockStyle.Top
        Me.optMP.Location = New System.Drawing.Point(0, 58)
        Me.optMP.Name = "optMP"
        Me.optMP.Size = New System.Drawing.Size(356, 54)
        Me.optMP.TabIndex = 1
        Me.optMP.Text1Opt1 = "Chưa đóng tr.kỳ"
        Me.optMP.Text1Opt2 = "Lập mới tr.kỳ"
        Me.optMP.Text1Opt3 = "Còn hoạt động"
        Me.optMP.Text1Title = "Kế hoạch triển khai"
        Me.optMP.Text2Opt1 = ""
        Me.optMP.Text2Opt2 = ""
        Me.optMP.Text2Opt3 = ""
        Me.optMP.Text2Title = Nothing
        Me.optMP.Value = CType(1, Byte)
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
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(356, 58)
        Me.AP_PeriodDate1.TabIndex = 0
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.tabDetail)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(368, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(713, 655)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'tabDetail
        '
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(2, 2)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageDetail
        Me.tabDetail.Size = New System.Drawing.Size(709, 651)
        Me.tabDetail.TabIndex = 1
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageDetail})
        '
        'pageDetail
        '
        Me.pageDetail.Controls.Add(Me.dgcDetail)
        Me.pageDetail.Name = "pageDetail"
        Me.pageDetail.Size = New System.Drawing.Size(703, 622)
        Me.pageDetail.Text = "Xem lưới"
        '
        'dgcDetail
        '
        Me.dgcDetail.Location = New System.Drawing.Point(54, 55)
        Me.dgcDetail.MainView = Me.dgbDetail
        Me.dgcDetail.Name = "dgcDetail"
        Me.dgcDetail.Size = New System.Drawing.Size(489, 226)
        Me.dgcDetail.TabIndex = 0
        Me.dgcDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbDetail})
        '
        'dgbDetail
        '
        Me.dgbDetail.CheckSelection = Nothing
        Me.dgbDetail.GridControl = Me.dgcDetail
        Me.dgbDetail.GridID = ""
        Me.dgbDetail.IsCustomSelection = False
        Me.dgbDetail.MenuID = ""
        Me.dgbDetail.Name = "dgbDetail"
        '
        'AP_Creator1
        '
        Me.AP_Creator1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Creator1.Appearance.Options.UseFont = True
        Me.AP_Creator1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Creator1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Creator1.IsAllowListed = True
        Me.AP_Creator1.Location = New System.Drawing.Point(0, 360)
        Me.AP_Creator1.Name = "AP_Creator1"
        Me.AP_Creator1.Size = New System.Drawing.Size(356, 56)
        Me.AP_Creator1.TabIndex = 6
        Me.AP_Creator1.Text1Name = "Chọn người lập:"
        Me.AP_Creator1.Text1Title = "Người lập kế hoạch"
        Me.AP_Creator1.Text2Name = Nothing
        Me.AP_Creator1.Text2Title = Nothing
        '
        'MM_rptMPclosed
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 661)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "MM_rptMPclosed"
        Me.Text = "Tổng kết kế hoạch triển khai"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDetail.ResumeLayout(False)
        Me.pageDetail.ResumeLayout(False)
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents AP_Branch1 As AP.AP_Branch
    Friend WithEvents AP_SOListed1 As AP.AP_PrintListed
    Friend WithEvents optMP As AP.AP_Option3
    Friend WithEvents AP_PeriodDate1 As AP.AP_PeriodDate
    Friend WithEvents dgcDetail As Libs.JS_GridControl
    Friend WithEvents dgbDetail As Libs.JS_GridBanded
    Friend WithEvents tabDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageDetail As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents AP_ItemRoot1 As AP.AP_PrintListed
    Friend WithEvents AP_MPListed1 As AP.AP_PrintListed
    Friend WithEvents AP_Creator1 As AP.AP_PrintListed
End Class
