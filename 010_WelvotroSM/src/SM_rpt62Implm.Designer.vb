<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SM_rpt62Implm
    Inherits Welvotro.Libs.JS_Form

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SM_rpt62Implm))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_Creator1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ItemListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ItemGrpListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ItemRoot1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_SOListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ObjListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_Branch1 = New Welvotro.AP.AP_ucBranch()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_ucPeriodDate()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.pageSO = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcSO = New Welvotro.Libs.JS_GridControl()
        Me.dgbSO = New Welvotro.Libs.JS_GridBand()
        Me.pageMP = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcMP = New Welvotro.Libs.JS_GridControl()
        Me.dgbMP = New Welvotro.Libs.JS_GridBand()
        Me.pageMO = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcMO = New Welvotro.Libs.JS_GridControl()
        Me.dgbMO = New Welvotro.Libs.JS_GridBand()
        Me.optSO = New Welvotro.AP.AP_ucOption()
        Me.optObj = New Welvotro.AP.AP_ucOption()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.pageSO.SuspendLayout()
        CType(Me.dgcSO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbSO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageMP.SuspendLayout()
        CType(Me.dgcMP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbMP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageMO.SuspendLayout()
        CType(Me.dgcMO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbMO, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1_Container.Controls.Add(Me.AP_ItemListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ItemGrpListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ItemRoot1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_SOListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_ObjListed1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_Branch1)
        Me.DockPanel1_Container.Controls.Add(Me.optSO)
        Me.DockPanel1_Container.Controls.Add(Me.optObj)
        Me.DockPanel1_Container.Controls.Add(Me.AP_PeriodDate1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(3, 26)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(358, 626)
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 418)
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
        Me.JS_PrintBar1.PrintVisible = False
        Me.JS_PrintBar1.Size = New System.Drawing.Size(358, 40)
        Me.JS_PrintBar1.TabIndex = 10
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
        Me.AP_Creator1.Location = New System.Drawing.Point(0, 378)
        Me.AP_Creator1.Name = "AP_Creator1"
        Me.AP_Creator1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_Creator1.Size = New System.Drawing.Size(358, 40)
        Me.AP_Creator1.TabIndex = 9
        Me.AP_Creator1.TextTitle = "Người lập đơn"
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
        Me.AP_ItemListed1.Size = New System.Drawing.Size(358, 40)
        Me.AP_ItemListed1.TabIndex = 8
        Me.AP_ItemListed1.TextTitle = "Mã hàng triển khai"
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
        Me.AP_ItemGrpListed1.Size = New System.Drawing.Size(358, 40)
        Me.AP_ItemGrpListed1.TabIndex = 7
        Me.AP_ItemGrpListed1.TextTitle = "Nhóm hàng t.khai"
        '
        'AP_ItemRoot1
        '
        Me.AP_ItemRoot1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_ItemRoot1.Appearance.Options.UseFont = True
        Me.AP_ItemRoot1.ButtonChecked = False
        Me.AP_ItemRoot1.ButtonVisible = False
        Me.AP_ItemRoot1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ItemRoot1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ItemRoot1.IsAllowListed = True
        Me.AP_ItemRoot1.Location = New System.Drawing.Point(0, 258)
        Me.AP_ItemRoot1.Name = "AP_ItemRoot1"
        Me.AP_ItemRoot1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_ItemRoot1.Size = New System.Drawing.Size(358, 40)
        Me.AP_ItemRoot1.TabIndex = 6
        Me.AP_ItemRoot1.TextTitle = "Mã hàng lập KH"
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
        Me.AP_SOListed1.Location = New System.Drawing.Point(0, 218)
        Me.AP_SOListed1.Name = "AP_SOListed1"
        Me.AP_SOListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_SOListed1.Size = New System.Drawing.Size(358, 40)
        Me.AP_SOListed1.TabIndex = 5
        Me.AP_SOListed1.TextTitle = "Đơn hàng:"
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
        Me.AP_ObjListed1.Size = New System.Drawing.Size(358, 40)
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
        Me.AP_Branch1.IsBranch = False
        Me.AP_Branch1.IsBranchEnable = True
        Me.AP_Branch1.Location = New System.Drawing.Point(0, 138)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_Branch1.Size = New System.Drawing.Size(358, 40)
        Me.AP_Branch1.TabIndex = 3
        Me.AP_Branch1.TextCheck = ""
        Me.AP_Branch1.TextEnable = True
        Me.AP_Branch1.TextTitle = "Đơn vị"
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
        Me.JS_PanelControl1.Controls.Add(Me.XtraTabControl1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(368, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(713, 655)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(2, 2)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.pageSO
        Me.XtraTabControl1.Size = New System.Drawing.Size(709, 651)
        Me.XtraTabControl1.TabIndex = 1
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageSO, Me.pageMP, Me.pageMO})
        '
        'pageSO
        '
        Me.pageSO.Controls.Add(Me.dgcSO)
        Me.pageSO.Name = "pageSO"
        Me.pageSO.Size = New System.Drawing.Size(707, 625)
        Me.pageSO.Text = "Tiến độ lập KHTK"
        '
        'dgcSO
        '
        Me.dgcSO.Location = New System.Drawing.Point(54, 55)
        Me.dgcSO.MainView = Me.dgbSO
        Me.dgcSO.Name = "dgcSO"
        Me.dgcSO.Size = New System.Drawing.Size(489, 226)
        Me.dgcSO.TabIndex = 0
        Me.dgcSO.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbSO})
        '
        'dgbSO
        '
        Me.dgbSO.GridControl = Me.dgcSO
        Me.dgbSO.IsCustomSelection = False
        Me.dgbSO.Name = "dgbSO"
        '
        'pageMP
        '
        Me.pageMP.Controls.Add(Me.dgcMP)
        Me.pageMP.Name = "pageMP"
        Me.pageMP.Size = New System.Drawing.Size(707, 625)
        Me.pageMP.Text = "Tiến độ triển khai KHTK"
        '
        'dgcMP
        '
        Me.dgcMP.Location = New System.Drawing.Point(92, 92)
        Me.dgcMP.MainView = Me.dgbMP
        Me.dgcMP.Name = "dgcMP"
        Me.dgcMP.Size = New System.Drawing.Size(489, 226)
        Me.dgcMP.TabIndex = 1
        Me.dgcMP.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbMP})
        '
        'dgbMP
        '
        Me.dgbMP.GridControl = Me.dgcMP
        Me.dgbMP.IsCustomSelection = False
        Me.dgbMP.Name = "dgbMP"
        '
        'pageMO
        '
        Me.pageMO.Controls.Add(Me.dgcMO)
        Me.pageMO.Name = "pageMO"
        Me.pageMO.Size = New System.Drawing.Size(707, 625)
        Me.pageMO.Text = "Tiến độ thực hiện KHTK"
        '
        'dgcMO
        '
        Me.dgcMO.Location = New System.Drawing.Point(90, 73)
        Me.dgcMO.MainView = Me.dgbMO
        Me.dgcMO.Name = "dgcMO"
        Me.dgcMO.Size = New System.Drawing.Size(489, 226)
        Me.dgcMO.TabIndex = 1
        Me.dgcMO.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbMO})
        '
        'dgbMO
        '
        Me.dgbMO.GridControl = Me.dgcMO
        Me.dgbMO.IsCustomSelection = False
        Me.dgbMO.Name = "dgbMO"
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
        Me.optSO.Size = New System.Drawing.Size(358, 49)
        Me.optSO.TabIndex = 2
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
        Me.optObj.Size = New System.Drawing.Size(358, 49)
        Me.optObj.TabIndex = 1
        Me.optObj.TextCheck = "Check"
        Me.optObj.TextTitle = "Loại khách hàng"
        Me.optObj.TooltipCheck = ""
        Me.optObj.Value = CType(0, Byte)
        Me.optObj.VisibleChk = False
        '
        'SM_rpt62Implm
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 661)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "SM_rpt62Implm"
        Me.Text = "Tiến độ triển khai (chi tiết)"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.pageSO.ResumeLayout(False)
        CType(Me.dgcSO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbSO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageMP.ResumeLayout(False)
        CType(Me.dgcMP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbMP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageMO.ResumeLayout(False)
        CType(Me.dgcMO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbMO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents AP_Branch1 As Welvotro.AP.AP_ucBranch
    Friend WithEvents AP_ItemListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_ItemGrpListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_SOListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_ObjListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_PeriodDate1 As Welvotro.AP.AP_ucPeriodDate
    Friend WithEvents dgcSO As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgbSO As Welvotro.Libs.JS_GridBand
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageSO As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pageMP As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcMP As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgbMP As Welvotro.Libs.JS_GridBand
    Friend WithEvents pageMO As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcMO As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgbMO As Welvotro.Libs.JS_GridBand
    Friend WithEvents AP_ItemRoot1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_Creator1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents optSO As Welvotro.AP.AP_ucOption
    Friend WithEvents optObj As Welvotro.AP.AP_ucOption
End Class
