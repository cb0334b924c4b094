<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IM_rpt13Ledger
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IM_rpt13Ledger))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_iData1 = New Welvotro.AP.AP_ucData()
        Me.AP_SizeList1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ColorList1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_AbcList1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ItemListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ItemGrpListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_LocalList1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_StoreListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_AcctListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_Branch1 = New Welvotro.AP.AP_ucBranch()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.chkIsAbc = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsSize = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsColor = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsLocal = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsStore = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsAcct = New Welvotro.Libs.JS_CheckBox()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_ucPeriodDate()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.tabGrid = New DevExpress.XtraTab.XtraTabControl()
        Me.pageGrid = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcGrid = New Welvotro.Libs.JS_GridControl()
        Me.dgbGrid = New Welvotro.Libs.JS_GridBand()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        Me.XtraScrollableControl1.SuspendLayout()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.chkIsAbc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsSize.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsStore.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAcct.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.tabGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGrid.SuspendLayout()
        Me.pageGrid.SuspendLayout()
        CType(Me.dgcGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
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
        Me.DockPanel1.Size = New System.Drawing.Size(370, 750)
        Me.DockPanel1.Text = "Tùy chọn in"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.XtraScrollableControl1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(3, 26)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(363, 721)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'XtraScrollableControl1
        '
        Me.XtraScrollableControl1.Controls.Add(Me.JS_PrintBar1)
        Me.XtraScrollableControl1.Controls.Add(Me.AP_iData1)
        Me.XtraScrollableControl1.Controls.Add(Me.AP_SizeList1)
        Me.XtraScrollableControl1.Controls.Add(Me.AP_ColorList1)
        Me.XtraScrollableControl1.Controls.Add(Me.AP_AbcList1)
        Me.XtraScrollableControl1.Controls.Add(Me.AP_ItemListed1)
        Me.XtraScrollableControl1.Controls.Add(Me.AP_ItemGrpListed1)
        Me.XtraScrollableControl1.Controls.Add(Me.AP_LocalList1)
        Me.XtraScrollableControl1.Controls.Add(Me.AP_StoreListed1)
        Me.XtraScrollableControl1.Controls.Add(Me.AP_AcctListed1)
        Me.XtraScrollableControl1.Controls.Add(Me.AP_Branch1)
        Me.XtraScrollableControl1.Controls.Add(Me.JS_GroupControl1)
        Me.XtraScrollableControl1.Controls.Add(Me.AP_PeriodDate1)
        Me.XtraScrollableControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(363, 721)
        Me.XtraScrollableControl1.TabIndex = 0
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 718)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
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
        Me.JS_PrintBar1.Size = New System.Drawing.Size(346, 38)
        Me.JS_PrintBar1.TabIndex = 12
        '
        'AP_iData1
        '
        Me.AP_iData1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_iData1.Appearance.Options.UseFont = True
        Me.AP_iData1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_iData1.Location = New System.Drawing.Point(0, 664)
        Me.AP_iData1.Name = "AP_iData1"
        Me.AP_iData1.Size = New System.Drawing.Size(346, 54)
        Me.AP_iData1.TabIndex = 11
        Me.AP_iData1.TextOpt1 = "Quản trị"
        Me.AP_iData1.TextOpt2 = "Tài chính"
        Me.AP_iData1.TextTitle = "Lớp dữ liệu"
        Me.AP_iData1.Value = CType(1, Byte)
        '
        'AP_SizeList1
        '
        Me.AP_SizeList1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_SizeList1.Appearance.Options.UseFont = True
        Me.AP_SizeList1.ButtonChecked = False
        Me.AP_SizeList1.ButtonVisible = False
        Me.AP_SizeList1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_SizeList1.IsAllowEdit = CType(0, DevExpress.XtraEditors.Controls.TextEditStyles)
        Me.AP_SizeList1.IsAllowListed = True
        Me.AP_SizeList1.Location = New System.Drawing.Point(0, 608)
        Me.AP_SizeList1.Name = "AP_SizeList1"
        Me.AP_SizeList1.Size = New System.Drawing.Size(346, 56)
        Me.AP_SizeList1.TabIndex = 10
        Me.AP_SizeList1.TextTitle = "Mã size"
        '
        'AP_ColorList1
        '
        Me.AP_ColorList1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_ColorList1.Appearance.Options.UseFont = True
        Me.AP_ColorList1.ButtonChecked = False
        Me.AP_ColorList1.ButtonVisible = False
        Me.AP_ColorList1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ColorList1.IsAllowEdit = CType(0, DevExpress.XtraEditors.Controls.TextEditStyles)
        Me.AP_ColorList1.IsAllowListed = True
        Me.AP_ColorList1.Location = New System.Drawing.Point(0, 552)
        Me.AP_ColorList1.Name = "AP_ColorList1"
        Me.AP_ColorList1.Size = New System.Drawing.Size(346, 56)
        Me.AP_ColorList1.TabIndex = 9
        Me.AP_ColorList1.TextTitle = "Mã màu"
        '
        'AP_AbcList1
        '
        Me.AP_AbcList1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_AbcList1.Appearance.Options.UseFont = True
        Me.AP_AbcList1.ButtonChecked = False
        Me.AP_AbcList1.ButtonVisible = False
        Me.AP_AbcList1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_AbcList1.IsAllowEdit = CType(0, DevExpress.XtraEditors.Controls.TextEditStyles)
        Me.AP_AbcList1.IsAllowListed = True
        Me.AP_AbcList1.Location = New System.Drawing.Point(0, 496)
        Me.AP_AbcList1.Name = "AP_AbcList1"
        Me.AP_AbcList1.Size = New System.Drawing.Size(346, 56)
        Me.AP_AbcList1.TabIndex = 8
        Me.AP_AbcList1.TextTitle = "Phân loại Abc"
        '
        'AP_ItemListed1
        '
        Me.AP_ItemListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_ItemListed1.Appearance.Options.UseFont = True
        Me.AP_ItemListed1.ButtonChecked = False
        Me.AP_ItemListed1.ButtonVisible = False
        Me.AP_ItemListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ItemListed1.IsAllowEdit = CType(0, DevExpress.XtraEditors.Controls.TextEditStyles)
        Me.AP_ItemListed1.IsAllowListed = True
        Me.AP_ItemListed1.Location = New System.Drawing.Point(0, 440)
        Me.AP_ItemListed1.Name = "AP_ItemListed1"
        Me.AP_ItemListed1.Size = New System.Drawing.Size(346, 56)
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
        Me.AP_ItemGrpListed1.IsAllowEdit = CType(0, DevExpress.XtraEditors.Controls.TextEditStyles)
        Me.AP_ItemGrpListed1.IsAllowListed = True
        Me.AP_ItemGrpListed1.Location = New System.Drawing.Point(0, 384)
        Me.AP_ItemGrpListed1.Name = "AP_ItemGrpListed1"
        Me.AP_ItemGrpListed1.Size = New System.Drawing.Size(346, 56)
        Me.AP_ItemGrpListed1.TabIndex = 6
        Me.AP_ItemGrpListed1.TextTitle = "Nhóm hàng"
        '
        'AP_LocalList1
        '
        Me.AP_LocalList1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_LocalList1.Appearance.Options.UseFont = True
        Me.AP_LocalList1.ButtonChecked = False
        Me.AP_LocalList1.ButtonVisible = False
        Me.AP_LocalList1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_LocalList1.IsAllowEdit = CType(0, DevExpress.XtraEditors.Controls.TextEditStyles)
        Me.AP_LocalList1.IsAllowListed = True
        Me.AP_LocalList1.Location = New System.Drawing.Point(0, 328)
        Me.AP_LocalList1.Name = "AP_LocalList1"
        Me.AP_LocalList1.Size = New System.Drawing.Size(346, 56)
        Me.AP_LocalList1.TabIndex = 5
        Me.AP_LocalList1.TextTitle = "Vị trí tồn kho"
        '
        'AP_StoreListed1
        '
        Me.AP_StoreListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_StoreListed1.Appearance.Options.UseFont = True
        Me.AP_StoreListed1.ButtonChecked = False
        Me.AP_StoreListed1.ButtonVisible = False
        Me.AP_StoreListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_StoreListed1.IsAllowEdit = CType(0, DevExpress.XtraEditors.Controls.TextEditStyles)
        Me.AP_StoreListed1.IsAllowListed = True
        Me.AP_StoreListed1.Location = New System.Drawing.Point(0, 272)
        Me.AP_StoreListed1.Name = "AP_StoreListed1"
        Me.AP_StoreListed1.Size = New System.Drawing.Size(346, 56)
        Me.AP_StoreListed1.TabIndex = 4
        Me.AP_StoreListed1.TextTitle = "Kho hàng"
        '
        'AP_AcctListed1
        '
        Me.AP_AcctListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_AcctListed1.Appearance.Options.UseFont = True
        Me.AP_AcctListed1.ButtonChecked = False
        Me.AP_AcctListed1.ButtonVisible = False
        Me.AP_AcctListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_AcctListed1.IsAllowEdit = CType(0, DevExpress.XtraEditors.Controls.TextEditStyles)
        Me.AP_AcctListed1.IsAllowListed = True
        Me.AP_AcctListed1.Location = New System.Drawing.Point(0, 216)
        Me.AP_AcctListed1.Name = "AP_AcctListed1"
        Me.AP_AcctListed1.Size = New System.Drawing.Size(346, 56)
        Me.AP_AcctListed1.TabIndex = 3
        Me.AP_AcctListed1.TextTitle = "Tài khoản tồn kho"
        '
        'AP_Branch1
        '
        Me.AP_Branch1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Branch1.Appearance.Options.UseFont = True
        Me.AP_Branch1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Branch1.IsBranch = False
        Me.AP_Branch1.IsBranchEnable = True
        Me.AP_Branch1.Location = New System.Drawing.Point(0, 136)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Size = New System.Drawing.Size(346, 80)
        Me.AP_Branch1.TabIndex = 2
        Me.AP_Branch1.TextCheck = ""
        Me.AP_Branch1.TextTitle = "Đơn vị"
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.FlowLayoutPanel1)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(0, 58)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(346, 78)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "In chi tiết theo:"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'chkIsAbc
        '
        Me.chkIsAbc.EnterMoveNextControl = True
        Me.chkIsAbc.IsCanEdit = False
        Me.chkIsAbc.Location = New System.Drawing.Point(236, 3)
        Me.chkIsAbc.Name = "chkIsAbc"
        Me.chkIsAbc.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAbc.Properties.Appearance.Options.UseFont = True
        Me.chkIsAbc.Properties.AutoHeight = False
        Me.chkIsAbc.Properties.AutoWidth = True
        Me.chkIsAbc.Properties.Caption = "Phân loại Abc"
        Me.chkIsAbc.Size = New System.Drawing.Size(96, 20)
        Me.chkIsAbc.TabIndex = 3
        Me.chkIsAbc.Value = 0
        '
        'chkIsSize
        '
        Me.chkIsSize.EnterMoveNextControl = True
        Me.chkIsSize.IsCanEdit = False
        Me.chkIsSize.Location = New System.Drawing.Point(74, 29)
        Me.chkIsSize.Name = "chkIsSize"
        Me.chkIsSize.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsSize.Properties.Appearance.Options.UseFont = True
        Me.chkIsSize.Properties.AutoHeight = False
        Me.chkIsSize.Properties.AutoWidth = True
        Me.chkIsSize.Properties.Caption = "Mã size"
        Me.chkIsSize.Size = New System.Drawing.Size(61, 20)
        Me.chkIsSize.TabIndex = 5
        Me.chkIsSize.Value = 0
        '
        'chkIsColor
        '
        Me.chkIsColor.EnterMoveNextControl = True
        Me.chkIsColor.IsCanEdit = False
        Me.chkIsColor.Location = New System.Drawing.Point(3, 29)
        Me.chkIsColor.Name = "chkIsColor"
        Me.chkIsColor.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsColor.Properties.Appearance.Options.UseFont = True
        Me.chkIsColor.Properties.AutoHeight = False
        Me.chkIsColor.Properties.AutoWidth = True
        Me.chkIsColor.Properties.Caption = "Mã màu"
        Me.chkIsColor.Size = New System.Drawing.Size(65, 20)
        Me.chkIsColor.TabIndex = 4
        Me.chkIsColor.Value = 0
        '
        'chkIsLocal
        '
        Me.chkIsLocal.EnterMoveNextControl = True
        Me.chkIsLocal.IsCanEdit = False
        Me.chkIsLocal.Location = New System.Drawing.Point(135, 3)
        Me.chkIsLocal.Name = "chkIsLocal"
        Me.chkIsLocal.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsLocal.Properties.Appearance.Options.UseFont = True
        Me.chkIsLocal.Properties.AutoHeight = False
        Me.chkIsLocal.Properties.AutoWidth = True
        Me.chkIsLocal.Properties.Caption = "Vị trí tồn kho"
        Me.chkIsLocal.Size = New System.Drawing.Size(95, 20)
        Me.chkIsLocal.TabIndex = 2
        Me.chkIsLocal.Value = 0
        '
        'chkIsStore
        '
        Me.chkIsStore.EnterMoveNextControl = True
        Me.chkIsStore.IsCanEdit = False
        Me.chkIsStore.Location = New System.Drawing.Point(85, 3)
        Me.chkIsStore.Name = "chkIsStore"
        Me.chkIsStore.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsStore.Properties.Appearance.Options.UseFont = True
        Me.chkIsStore.Properties.AutoHeight = False
        Me.chkIsStore.Properties.AutoWidth = True
        Me.chkIsStore.Properties.Caption = "Kho"
        Me.chkIsStore.Size = New System.Drawing.Size(44, 20)
        Me.chkIsStore.TabIndex = 1
        Me.chkIsStore.Value = 0
        '
        'chkIsAcct
        '
        Me.chkIsAcct.EnterMoveNextControl = True
        Me.chkIsAcct.IsCanEdit = False
        Me.chkIsAcct.Location = New System.Drawing.Point(3, 3)
        Me.chkIsAcct.Name = "chkIsAcct"
        Me.chkIsAcct.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAcct.Properties.Appearance.Options.UseFont = True
        Me.chkIsAcct.Properties.AutoHeight = False
        Me.chkIsAcct.Properties.AutoWidth = True
        Me.chkIsAcct.Properties.Caption = "Tài khoản"
        Me.chkIsAcct.Size = New System.Drawing.Size(76, 20)
        Me.chkIsAcct.TabIndex = 0
        Me.chkIsAcct.Value = 0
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
        Me.AP_PeriodDate1.PeriodTitle = "Thời gian"
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(346, 58)
        Me.AP_PeriodDate1.TabIndex = 0
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.tabGrid)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(373, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(708, 750)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'tabGrid
        '
        Me.tabGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabGrid.Location = New System.Drawing.Point(2, 2)
        Me.tabGrid.Name = "tabGrid"
        Me.tabGrid.SelectedTabPage = Me.pageGrid
        Me.tabGrid.Size = New System.Drawing.Size(704, 746)
        Me.tabGrid.TabIndex = 0
        Me.tabGrid.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGrid})
        '
        'pageGrid
        '
        Me.pageGrid.Controls.Add(Me.dgcGrid)
        Me.pageGrid.Name = "pageGrid"
        Me.pageGrid.Size = New System.Drawing.Size(702, 720)
        Me.pageGrid.Text = "Xem lưới"
        '
        'dgcGrid
        '
        Me.dgcGrid.Location = New System.Drawing.Point(45, 142)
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
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.chkIsAcct)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkIsStore)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkIsLocal)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkIsAbc)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkIsColor)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkIsSize)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(2, 23)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(342, 53)
        Me.FlowLayoutPanel1.TabIndex = 8
        '
        'IM_rpt13Ledger
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 756)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "IM_rpt13Ledger"
        Me.Text = "Sổ chi tiết tồn kho"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        Me.XtraScrollableControl1.ResumeLayout(False)
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.chkIsAbc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsSize.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsStore.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAcct.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.tabGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGrid.ResumeLayout(False)
        Me.pageGrid.ResumeLayout(False)
        CType(Me.dgcGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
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
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents AP_iData1 As AP.AP_ucData
    Friend WithEvents AP_ItemListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_ItemGrpListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_AcctListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_StoreListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_Branch1 As AP.AP_ucBranch
    Friend WithEvents AP_PeriodDate1 As AP.AP_ucPeriodDate
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents chkIsStore As Libs.JS_CheckBox
    Friend WithEvents chkIsAcct As Libs.JS_CheckBox
    Friend WithEvents chkIsAbc As Libs.JS_CheckBox
    Friend WithEvents chkIsSize As Libs.JS_CheckBox
    Friend WithEvents chkIsColor As Libs.JS_CheckBox
    Friend WithEvents chkIsLocal As Libs.JS_CheckBox
    Friend WithEvents AP_SizeList1 As AP.AP_ucPrintListed
    Friend WithEvents AP_ColorList1 As AP.AP_ucPrintListed
    Friend WithEvents AP_LocalList1 As AP.AP_ucPrintListed
    Friend WithEvents AP_AbcList1 As AP.AP_ucPrintListed
    Friend WithEvents XtraScrollableControl1 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
End Class
