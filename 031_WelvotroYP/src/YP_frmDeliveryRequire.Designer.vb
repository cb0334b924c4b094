<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YP_frmDeliveryRequire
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(YP_frmDeliveryRequire))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.scrOption = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_TruckList1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ObjectListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.AP_Branch1 = New Welvotro.AP.AP_ucBranch()
        Me.grbEntry = New Welvotro.Libs.JS_GroupControl()
        Me.chkClosed = New Welvotro.Libs.JS_CheckBox()
        Me.slkTransIV = New Welvotro.Libs.JS_Search()
        Me.dgvTransIV = New Welvotro.Libs.JS_GridView()
        Me.cldDevDate = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.tabGrid = New DevExpress.XtraTab.XtraTabControl()
        Me.page1 = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcItem = New Welvotro.Libs.JS_GridControl()
        Me.dgbItem = New Welvotro.Libs.JS_GridBand()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.nudDevShipNo = New Welvotro.Libs.JS_CalcEdit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        Me.scrOption.SuspendLayout()
        CType(Me.grbEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbEntry.SuspendLayout()
        CType(Me.chkClosed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkTransIV.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvTransIV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDevDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDevDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.tabGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGrid.SuspendLayout()
        Me.page1.SuspendLayout()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDevShipNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(325, 200)
        Me.DockPanel1.Size = New System.Drawing.Size(325, 743)
        Me.DockPanel1.Text = "Tùy chọn lọc dữ liệu"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.scrOption)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(3, 26)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(318, 714)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'scrOption
        '
        Me.scrOption.Controls.Add(Me.JS_PrintBar1)
        Me.scrOption.Controls.Add(Me.AP_TruckList1)
        Me.scrOption.Controls.Add(Me.AP_ObjectListed1)
        Me.scrOption.Controls.Add(Me.JS_Label5)
        Me.scrOption.Controls.Add(Me.AP_Branch1)
        Me.scrOption.Controls.Add(Me.grbEntry)
        Me.scrOption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scrOption.Location = New System.Drawing.Point(0, 0)
        Me.scrOption.Name = "scrOption"
        Me.scrOption.Size = New System.Drawing.Size(318, 714)
        Me.scrOption.TabIndex = 0
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseVisible = False
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.GridImage = Global.Welvotro.YP.My.Resources.Resources.Print2
        Me.JS_PrintBar1.GridText1 = "In lệnh xuất hàng"
        Me.JS_PrintBar1.GridVisible = True
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 239)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.Padding = New System.Windows.Forms.Padding(2)
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintHint = "Đọc dữ liệu (Ctrl+I)"
        Me.JS_PrintBar1.PrintImage = Global.Welvotro.YP.My.Resources.Resources.apply_16x16
        Me.JS_PrintBar1.PrintText1 = "Đọc dữ liệu"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(318, 40)
        Me.JS_PrintBar1.TabIndex = 4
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
        Me.AP_TruckList1.Location = New System.Drawing.Point(0, 199)
        Me.AP_TruckList1.Name = "AP_TruckList1"
        Me.AP_TruckList1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_TruckList1.Size = New System.Drawing.Size(318, 40)
        Me.AP_TruckList1.TabIndex = 3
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
        Me.AP_ObjectListed1.Location = New System.Drawing.Point(0, 159)
        Me.AP_ObjectListed1.Name = "AP_ObjectListed1"
        Me.AP_ObjectListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_ObjectListed1.Size = New System.Drawing.Size(318, 40)
        Me.AP_ObjectListed1.TabIndex = 2
        Me.AP_ObjectListed1.TextTitle = "Đối tượng"
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.JS_Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_Label5.Location = New System.Drawing.Point(0, 157)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(318, 2)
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
        Me.AP_Branch1.Location = New System.Drawing.Point(0, 117)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_Branch1.Size = New System.Drawing.Size(318, 40)
        Me.AP_Branch1.TabIndex = 1
        Me.AP_Branch1.TextCheck = ""
        Me.AP_Branch1.TextEnable = True
        Me.AP_Branch1.TextTitle = "Đơn vị"
        '
        'grbEntry
        '
        Me.grbEntry.Controls.Add(Me.nudDevShipNo)
        Me.grbEntry.Controls.Add(Me.JS_Label2)
        Me.grbEntry.Controls.Add(Me.chkClosed)
        Me.grbEntry.Controls.Add(Me.slkTransIV)
        Me.grbEntry.Controls.Add(Me.cldDevDate)
        Me.grbEntry.Controls.Add(Me.JS_Label1)
        Me.grbEntry.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbEntry.IsCanEdit = False
        Me.grbEntry.Location = New System.Drawing.Point(0, 0)
        Me.grbEntry.Name = "grbEntry"
        Me.grbEntry.Size = New System.Drawing.Size(318, 117)
        Me.grbEntry.TabIndex = 0
        Me.grbEntry.Text = "Thông số bắt buộc"
        Me.grbEntry.Value = CType(0, Byte)
        '
        'chkClosed
        '
        Me.chkClosed.EditValue = True
        Me.chkClosed.EnterMoveNextControl = True
        Me.chkClosed.IsCanEdit = False
        Me.chkClosed.Location = New System.Drawing.Point(155, 56)
        Me.chkClosed.Name = "chkClosed"
        Me.chkClosed.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkClosed.Properties.Appearance.Options.UseFont = True
        Me.chkClosed.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.chkClosed.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.chkClosed.Properties.AutoHeight = False
        Me.chkClosed.Properties.AutoWidth = True
        Me.chkClosed.Properties.Caption = "In YCXK đã đóng"
        Me.chkClosed.Size = New System.Drawing.Size(116, 20)
        Me.chkClosed.TabIndex = 30
        Me.chkClosed.Value = 0
        '
        'slkTransIV
        '
        Me.slkTransIV.EnterMoveNextControl = True
        Me.slkTransIV.IsCanEdit = False
        Me.slkTransIV.IsMenuHide = True
        Me.slkTransIV.Location = New System.Drawing.Point(254, 32)
        Me.slkTransIV.Name = "slkTransIV"
        Me.slkTransIV.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkTransIV.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkTransIV.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkTransIV.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkTransIV.Properties.NullText = ""
        Me.slkTransIV.Properties.PopupView = Me.dgvTransIV
        Me.slkTransIV.Properties.ShowClearButton = False
        Me.slkTransIV.Properties.ValidateOnEnterKey = True
        Me.slkTransIV.Size = New System.Drawing.Size(47, 20)
        Me.slkTransIV.TabIndex = 29
        Me.slkTransIV.ToolTip = "Nghiệp vụ xuất kho"
        '
        'dgvTransIV
        '
        Me.dgvTransIV.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvTransIV.Name = "dgvTransIV"
        Me.dgvTransIV.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvTransIV.OptionsView.ShowGroupPanel = False
        '
        'cldDevDate
        '
        Me.cldDevDate.EditValue = Nothing
        Me.cldDevDate.EnterMoveNextControl = True
        Me.cldDevDate.IsCanEdit = False
        Me.cldDevDate.Location = New System.Drawing.Point(155, 32)
        Me.cldDevDate.Name = "cldDevDate"
        Me.cldDevDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDevDate.Properties.Appearance.Options.UseFont = True
        Me.cldDevDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDevDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDevDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDevDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDevDate.Size = New System.Drawing.Size(95, 20)
        Me.cldDevDate.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(12, 35)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(137, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Ngày yêu cầu xuất hàng:"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Tải dữ liệu"
        Me.JS_ActionBar1.AddToolTip = "Tải dữ liệu (Ctrl+T)"
        Me.JS_ActionBar1.AddVisible = False
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelToolTip = "Xóa tất cả dữ liệu lịch sx(Ctrl+B)"
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 703)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "In lệnh điều xe"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = True
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(749, 38)
        Me.JS_ActionBar1.TabIndex = 4
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.tabGrid)
        Me.JS_PanelControl1.Controls.Add(Me.JS_ActionBar1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(328, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(753, 743)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'tabGrid
        '
        Me.tabGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabGrid.Location = New System.Drawing.Point(2, 2)
        Me.tabGrid.Name = "tabGrid"
        Me.tabGrid.SelectedTabPage = Me.page1
        Me.tabGrid.Size = New System.Drawing.Size(749, 701)
        Me.tabGrid.TabIndex = 1
        Me.tabGrid.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.page1})
        '
        'page1
        '
        Me.page1.Controls.Add(Me.dgcItem)
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(747, 675)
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
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(12, 82)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(79, 14)
        Me.JS_Label2.TabIndex = 31
        Me.JS_Label2.Text = "Mã số chuyến:"
        '
        'nudDevShipNo
        '
        Me.nudDevShipNo.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDevShipNo.EnterMoveNextControl = True
        Me.nudDevShipNo.FormatString = "N0"
        Me.nudDevShipNo.IsCanEdit = False
        Me.nudDevShipNo.Location = New System.Drawing.Point(98, 79)
        Me.nudDevShipNo.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudDevShipNo.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDevShipNo.Name = "nudDevShipNo"
        Me.nudDevShipNo.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudDevShipNo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDevShipNo.Properties.Appearance.Options.UseFont = True
        Me.nudDevShipNo.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.nudDevShipNo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.nudDevShipNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudDevShipNo.Properties.DisplayFormat.FormatString = "N0"
        Me.nudDevShipNo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDevShipNo.Properties.EditFormat.FormatString = "N0"
        Me.nudDevShipNo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDevShipNo.Properties.ShowCloseButton = True
        Me.nudDevShipNo.Size = New System.Drawing.Size(59, 20)
        Me.nudDevShipNo.TabIndex = 32
        '
        'YP_frmDeliveryRequire
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 749)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "YP_frmDeliveryRequire"
        Me.Text = "Lệnh xuất hàng"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        Me.scrOption.ResumeLayout(False)
        CType(Me.grbEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbEntry.ResumeLayout(False)
        Me.grbEntry.PerformLayout()
        CType(Me.chkClosed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkTransIV.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvTransIV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDevDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDevDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.tabGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGrid.ResumeLayout(False)
        Me.page1.ResumeLayout(False)
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDevShipNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents tabGrid As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents page1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents scrOption As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents AP_TruckList1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents dgcItem As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgbItem As Welvotro.Libs.JS_GridBand
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents AP_ObjectListed1 As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents grbEntry As Welvotro.Libs.JS_GroupControl
    Friend WithEvents cldDevDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents AP_Branch1 As Welvotro.AP.AP_ucBranch
    Friend WithEvents slkTransIV As Welvotro.Libs.JS_Search
    Friend WithEvents dgvTransIV As Welvotro.Libs.JS_GridView
    Friend WithEvents chkClosed As Welvotro.Libs.JS_CheckBox
    Friend WithEvents nudDevShipNo As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
End Class
