<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YP_frmDailySche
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(YP_frmDailySche))
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.AP_Machine1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ProdLine1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ModelListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.grbEntry = New Welvotro.Libs.JS_GroupControl()
        Me.optShift = New Welvotro.Libs.JS_RadioGroup()
        Me.slkMacCateID = New Welvotro.Libs.JS_Search()
        Me.dgvMacCateID = New Welvotro.Libs.JS_GridView()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.slkDepartID = New Welvotro.Libs.JS_Search()
        Me.dgvDepartID = New Welvotro.Libs.JS_GridView()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.cldWorkDate = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.tabGrid = New DevExpress.XtraTab.XtraTabControl()
        Me.page1 = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcItem = New Welvotro.Libs.JS_GridControl()
        Me.dgbItem = New Welvotro.Libs.JS_GridBand()
        Me.page2 = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcInstBal = New Welvotro.Libs.JS_GridControl()
        Me.dgvInstBal = New Welvotro.Libs.JS_GridView()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        Me.XtraScrollableControl1.SuspendLayout()
        CType(Me.grbEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbEntry.SuspendLayout()
        CType(Me.optShift.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkMacCateID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMacCateID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkDepartID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDepartID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldWorkDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldWorkDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.tabGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGrid.SuspendLayout()
        Me.page1.SuspendLayout()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page2.SuspendLayout()
        CType(Me.dgcInstBal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvInstBal, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1_Container.Controls.Add(Me.XtraScrollableControl1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(3, 26)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(318, 714)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'XtraScrollableControl1
        '
        Me.XtraScrollableControl1.Controls.Add(Me.JS_ActionBar1)
        Me.XtraScrollableControl1.Controls.Add(Me.AP_Machine1)
        Me.XtraScrollableControl1.Controls.Add(Me.AP_ProdLine1)
        Me.XtraScrollableControl1.Controls.Add(Me.AP_ModelListed1)
        Me.XtraScrollableControl1.Controls.Add(Me.JS_Label5)
        Me.XtraScrollableControl1.Controls.Add(Me.grbEntry)
        Me.XtraScrollableControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(318, 714)
        Me.XtraScrollableControl1.TabIndex = 0
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Tải dữ liệu"
        Me.JS_ActionBar1.AddToolTip = "Tải dữ liệu (Ctrl+T)"
        Me.JS_ActionBar1.AddVisible = True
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
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(0, 229)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = False
        Me.JS_ActionBar1.Size = New System.Drawing.Size(318, 38)
        Me.JS_ActionBar1.TabIndex = 4
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'AP_Machine1
        '
        Me.AP_Machine1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Machine1.Appearance.Options.UseFont = True
        Me.AP_Machine1.ButtonChecked = False
        Me.AP_Machine1.ButtonVisible = False
        Me.AP_Machine1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Machine1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Machine1.IsAllowListed = True
        Me.AP_Machine1.Location = New System.Drawing.Point(0, 189)
        Me.AP_Machine1.Name = "AP_Machine1"
        Me.AP_Machine1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_Machine1.Size = New System.Drawing.Size(318, 40)
        Me.AP_Machine1.TabIndex = 3
        Me.AP_Machine1.TextTitle = "Máy sản xuất"
        '
        'AP_ProdLine1
        '
        Me.AP_ProdLine1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_ProdLine1.Appearance.Options.UseFont = True
        Me.AP_ProdLine1.ButtonChecked = False
        Me.AP_ProdLine1.ButtonVisible = False
        Me.AP_ProdLine1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ProdLine1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ProdLine1.IsAllowListed = True
        Me.AP_ProdLine1.Location = New System.Drawing.Point(0, 149)
        Me.AP_ProdLine1.Name = "AP_ProdLine1"
        Me.AP_ProdLine1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_ProdLine1.Size = New System.Drawing.Size(318, 40)
        Me.AP_ProdLine1.TabIndex = 2
        Me.AP_ProdLine1.TextTitle = "Nhóm máy"
        '
        'AP_ModelListed1
        '
        Me.AP_ModelListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_ModelListed1.Appearance.Options.UseFont = True
        Me.AP_ModelListed1.ButtonChecked = False
        Me.AP_ModelListed1.ButtonVisible = False
        Me.AP_ModelListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ModelListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ModelListed1.IsAllowListed = True
        Me.AP_ModelListed1.Location = New System.Drawing.Point(0, 109)
        Me.AP_ModelListed1.Name = "AP_ModelListed1"
        Me.AP_ModelListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_ModelListed1.Size = New System.Drawing.Size(318, 40)
        Me.AP_ModelListed1.TabIndex = 1
        Me.AP_ModelListed1.TextTitle = "Kiểu máy"
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.JS_Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_Label5.Location = New System.Drawing.Point(0, 107)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(318, 2)
        Me.JS_Label5.TabIndex = 11
        '
        'grbEntry
        '
        Me.grbEntry.Controls.Add(Me.optShift)
        Me.grbEntry.Controls.Add(Me.slkMacCateID)
        Me.grbEntry.Controls.Add(Me.JS_Label3)
        Me.grbEntry.Controls.Add(Me.slkDepartID)
        Me.grbEntry.Controls.Add(Me.JS_Label2)
        Me.grbEntry.Controls.Add(Me.cldWorkDate)
        Me.grbEntry.Controls.Add(Me.JS_Label1)
        ButtonImageOptions1.Image = Global.Welvotro.YP.My.Resources.Resources.Excel
        Me.grbEntry.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Nhận dữ liệu lịch sản xuất từ Excel", -1, True, Nothing, True, False, True, "Excel", -1)})
        Me.grbEntry.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbEntry.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbEntry.IsCanEdit = False
        Me.grbEntry.Location = New System.Drawing.Point(0, 0)
        Me.grbEntry.Name = "grbEntry"
        Me.grbEntry.Size = New System.Drawing.Size(318, 107)
        Me.grbEntry.TabIndex = 0
        Me.grbEntry.Text = "Thông số bắt buộc"
        Me.grbEntry.Value = CType(0, Byte)
        '
        'optShift
        '
        Me.optShift.EditValue = ""
        Me.optShift.EnterMoveNextControl = True
        Me.optShift.IsCanEdit = False
        Me.optShift.Location = New System.Drawing.Point(193, 30)
        Me.optShift.Name = "optShift"
        Me.optShift.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optShift.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optShift.Properties.Appearance.Options.UseBackColor = True
        Me.optShift.Properties.Appearance.Options.UseFont = True
        Me.optShift.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.optShift.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.optShift.Properties.ItemHorzAlignment = DevExpress.XtraEditors.RadioItemHorzAlignment.Near
        Me.optShift.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("1N", "Ca ngày"), New DevExpress.XtraEditors.Controls.RadioGroupItem("2D", "Ca đêm")})
        Me.optShift.Size = New System.Drawing.Size(75, 66)
        Me.optShift.TabIndex = 14
        '
        'slkMacCateID
        '
        Me.slkMacCateID.EnterMoveNextControl = True
        Me.slkMacCateID.IsCanEdit = True
        Me.slkMacCateID.IsMenuHide = True
        Me.slkMacCateID.Location = New System.Drawing.Point(97, 76)
        Me.slkMacCateID.Name = "slkMacCateID"
        Me.slkMacCateID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkMacCateID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkMacCateID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.slkMacCateID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.slkMacCateID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkMacCateID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkMacCateID.Properties.NullText = ""
        Me.slkMacCateID.Properties.PopupView = Me.dgvMacCateID
        Me.slkMacCateID.Properties.ShowClearButton = False
        Me.slkMacCateID.Properties.ShowNullValuePrompt = DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorFocused Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EmptyValue
        Me.slkMacCateID.Properties.ValidateOnEnterKey = True
        Me.slkMacCateID.Size = New System.Drawing.Size(90, 20)
        Me.slkMacCateID.TabIndex = 11
        '
        'dgvMacCateID
        '
        Me.dgvMacCateID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvMacCateID.Name = "dgvMacCateID"
        Me.dgvMacCateID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvMacCateID.OptionsView.ShowGroupPanel = False
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(10, 79)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(78, 14)
        Me.JS_Label3.TabIndex = 10
        Me.JS_Label3.Text = "Phân loại máy:"
        '
        'slkDepartID
        '
        Me.slkDepartID.EnterMoveNextControl = True
        Me.slkDepartID.IsCanEdit = False
        Me.slkDepartID.IsMenuHide = False
        Me.slkDepartID.Location = New System.Drawing.Point(97, 53)
        Me.slkDepartID.Name = "slkDepartID"
        Me.slkDepartID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDepartID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDepartID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkDepartID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkDepartID.Properties.NullText = ""
        Me.slkDepartID.Properties.PopupView = Me.dgvDepartID
        Me.slkDepartID.Properties.ShowClearButton = False
        Me.slkDepartID.Properties.ShowNullValuePrompt = DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorFocused Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EmptyValue
        Me.slkDepartID.Properties.ValidateOnEnterKey = True
        Me.slkDepartID.Size = New System.Drawing.Size(90, 20)
        Me.slkDepartID.TabIndex = 9
        '
        'dgvDepartID
        '
        Me.dgvDepartID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvDepartID.Name = "dgvDepartID"
        Me.dgvDepartID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvDepartID.OptionsView.ShowGroupPanel = False
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(10, 56)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(49, 14)
        Me.JS_Label2.TabIndex = 8
        Me.JS_Label2.Text = "Bộ phận:"
        '
        'cldWorkDate
        '
        Me.cldWorkDate.EditValue = Nothing
        Me.cldWorkDate.EnterMoveNextControl = True
        Me.cldWorkDate.IsCanEdit = False
        Me.cldWorkDate.Location = New System.Drawing.Point(97, 30)
        Me.cldWorkDate.Name = "cldWorkDate"
        Me.cldWorkDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldWorkDate.Properties.Appearance.Options.UseFont = True
        Me.cldWorkDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldWorkDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldWorkDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldWorkDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldWorkDate.Size = New System.Drawing.Size(90, 20)
        Me.cldWorkDate.TabIndex = 7
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(10, 33)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(81, 14)
        Me.JS_Label1.TabIndex = 6
        Me.JS_Label1.Text = "Ngày sản xuất:"
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.tabGrid)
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
        EditorButtonImageOptions1.Image = Global.Welvotro.YP.My.Resources.Resources.showdetail_16x16
        EditorButtonImageOptions2.Image = Global.Welvotro.YP.My.Resources.Resources.insert_16x16
        EditorButtonImageOptions3.Image = Global.Welvotro.YP.My.Resources.Resources.copy_16x16
        EditorButtonImageOptions4.Image = Global.Welvotro.YP.My.Resources.Resources.deletelist2_16x16
        Me.tabGrid.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "Thêm lịch cho máy đang chọn", "Add", Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions2, SerializableAppearanceObject2, "Sửa lịch cho dòng đang chọn", "Edit", Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions3, SerializableAppearanceObject3, "Sao chép từ lịch chạy gần nhất", "Copy", Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions4, SerializableAppearanceObject4, "Xóa dòng lịch đang chọn", "Del", Nothing)})
        Me.tabGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabGrid.Location = New System.Drawing.Point(2, 2)
        Me.tabGrid.Name = "tabGrid"
        Me.tabGrid.SelectedTabPage = Me.page1
        Me.tabGrid.Size = New System.Drawing.Size(749, 739)
        Me.tabGrid.TabIndex = 1
        Me.tabGrid.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.page1, Me.page2})
        '
        'page1
        '
        Me.page1.Controls.Add(Me.dgcItem)
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(747, 713)
        Me.page1.Text = "Lịch chạy máy"
        '
        'dgcItem
        '
        Me.dgcItem.Location = New System.Drawing.Point(200, 258)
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
        'page2
        '
        Me.page2.Controls.Add(Me.dgcInstBal)
        Me.page2.Name = "page2"
        Me.page2.Size = New System.Drawing.Size(747, 713)
        Me.page2.Text = "Tồn kho tức thời"
        '
        'dgcInstBal
        '
        Me.dgcInstBal.Location = New System.Drawing.Point(173, 256)
        Me.dgcInstBal.MainView = Me.dgvInstBal
        Me.dgcInstBal.Name = "dgcInstBal"
        Me.dgcInstBal.Size = New System.Drawing.Size(400, 200)
        Me.dgcInstBal.TabIndex = 1
        Me.dgcInstBal.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvInstBal})
        '
        'dgvInstBal
        '
        Me.dgvInstBal.GridControl = Me.dgcInstBal
        Me.dgvInstBal.Name = "dgvInstBal"
        '
        'YP_frmDailySche
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 749)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "YP_frmDailySche"
        Me.Text = "Lịch sản xuất theo ca"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        Me.XtraScrollableControl1.ResumeLayout(False)
        CType(Me.grbEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbEntry.ResumeLayout(False)
        Me.grbEntry.PerformLayout()
        CType(Me.optShift.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkMacCateID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMacCateID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkDepartID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDepartID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldWorkDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldWorkDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.tabGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGrid.ResumeLayout(False)
        Me.page1.ResumeLayout(False)
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page2.ResumeLayout(False)
        CType(Me.dgcInstBal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvInstBal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents tabGrid As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents page1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraScrollableControl1 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents grbEntry As Libs.JS_GroupControl
    Friend WithEvents slkMacCateID As Libs.JS_Search
    Friend WithEvents dgvMacCateID As Libs.JS_GridView
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents slkDepartID As Libs.JS_Search
    Friend WithEvents dgvDepartID As Libs.JS_GridView
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents cldWorkDate As Libs.JS_DateEdit
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents optShift As Libs.JS_RadioGroup
    Friend WithEvents JS_Label5 As Libs.JS_Label
    Friend WithEvents AP_ProdLine1 As AP.AP_ucPrintListed
    Friend WithEvents AP_Machine1 As AP.AP_ucPrintListed
    Friend WithEvents page2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcItem As Libs.JS_GridControl
    Friend WithEvents dgbItem As Libs.JS_GridBand
    Friend WithEvents dgcInstBal As Libs.JS_GridControl
    Friend WithEvents dgvInstBal As Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents AP_ModelListed1 As AP.AP_ucPrintListed
End Class
