<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YS_frmPacking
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
        Me.components = New System.ComponentModel.Container
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(YS_frmPacking))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar
        Me.grbList = New Welvotro.Libs.JS_GroupControl
        Me.tabList = New DevExpress.XtraTab.XtraTabControl
        Me.pageList = New DevExpress.XtraTab.XtraTabPage
        Me.dgcList = New Welvotro.Libs.JS_GridControl
        Me.dgvList = New Welvotro.Libs.JS_GridView
        Me.flpTools = New DevExpress.Utils.FlyoutPanel
        Me.grbTool = New Welvotro.Libs.JS_GroupControl
        Me.btnPack = New Welvotro.Libs.JS_Button
        Me.btnExcel = New Welvotro.Libs.JS_Button
        Me.pageDetail = New DevExpress.XtraTab.XtraTabPage
        Me.dgcItem = New Welvotro.Libs.JS_GridControl
        Me.dgbItem = New Welvotro.Libs.JS_GridBand
        Me.pageDoc = New DevExpress.XtraTab.XtraTabPage
        Me.tabDetail = New DevExpress.XtraTab.XtraTabControl
        Me.tabCommon = New DevExpress.XtraTab.XtraTabControl
        Me.pageGeneral = New DevExpress.XtraTab.XtraTabPage
        Me.JS_Label2 = New Welvotro.Libs.JS_Label
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo
        Me.txtInvoiceNo = New Welvotro.Libs.JS_TextBox
        Me.JS_Label1 = New Welvotro.Libs.JS_Label
        Me.txtPort2Name = New Welvotro.Libs.JS_TextBox
        Me.JS_Label5 = New Welvotro.Libs.JS_Label
        Me.txtPort1Name = New Welvotro.Libs.JS_TextBox
        Me.JS_Label4 = New Welvotro.Libs.JS_Label
        Me.slkObjectID = New Welvotro.Libs.JS_Search
        Me.dgvObjectID = New Welvotro.Libs.JS_GridView
        Me.LabelControl9 = New Welvotro.Libs.JS_Label
        Me.LabelControl1 = New Welvotro.Libs.JS_Label
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox
        Me.txtBarcode = New Welvotro.Libs.JS_TextBox
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabList.SuspendLayout()
        Me.pageList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTools.SuspendLayout()
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbTool.SuspendLayout()
        Me.pageDetail.SuspendLayout()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDoc.SuspendLayout()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDetail.SuspendLayout()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCommon.SuspendLayout()
        Me.pageGeneral.SuspendLayout()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvoiceNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPort2Name.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPort1Name.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkObjectID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvObjectID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBarcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.DockPanel1.ID = New System.Guid("0d30177e-116c-40f5-88ce-65f6e64017c0")
        Me.DockPanel1.Location = New System.Drawing.Point(1070, 0)
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.Options.AllowDockAsTabbedDocument = False
        Me.DockPanel1.Options.AllowDockFill = False
        Me.DockPanel1.Options.FloatOnDblClick = False
        Me.DockPanel1.Options.ShowCloseButton = False
        Me.DockPanel1.Options.ShowMaximizeButton = False
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(280, 200)
        Me.DockPanel1.Size = New System.Drawing.Size(280, 729)
        Me.DockPanel1.Text = "Công cụ Tìm kiếm"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.JS_FindBar1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(4, 26)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(273, 700)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.IsExcelUpdate = False
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(273, 700)
        Me.JS_FindBar1.TabIndex = 0
        '
        'grbList
        '
        Me.grbList.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbList.AppearanceCaption.Options.UseFont = True
        Me.grbList.CaptionImageOptions.Image = My.Resources.Resources.right_16x16
        Me.grbList.Controls.Add(Me.tabList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        ButtonImageOptions1.Image = My.Resources.Resources.up2_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(1070, 729)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "PACKING LIST"
        Me.grbList.Value = CType(0, Byte)
        '
        'tabList
        '
        Me.tabList.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tabList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabList.Location = New System.Drawing.Point(2, 24)
        Me.tabList.Margin = New System.Windows.Forms.Padding(0)
        Me.tabList.Name = "tabList"
        Me.tabList.SelectedTabPage = Me.pageList
        Me.tabList.Size = New System.Drawing.Size(1066, 665)
        Me.tabList.TabIndex = 0
        Me.tabList.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageList, Me.pageDoc})
        '
        'pageList
        '
        Me.pageList.Controls.Add(Me.dgcList)
        Me.pageList.Controls.Add(Me.flpTools)
        Me.pageList.Name = "pageList"
        Me.pageList.Padding = New System.Windows.Forms.Padding(1)
        Me.pageList.Size = New System.Drawing.Size(1064, 639)
        Me.pageList.Text = "Danh sách"
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(548, 29)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Margin = New System.Windows.Forms.Padding(0)
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(329, 226)
        Me.dgcList.TabIndex = 0
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        '
        'flpTools
        '
        Me.flpTools.Controls.Add(Me.grbTool)
        Me.flpTools.Location = New System.Drawing.Point(278, 4)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Bottom
        Me.flpTools.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.Fade
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = False
        Me.flpTools.OwnerControl = Me.pageDetail
        Me.flpTools.Size = New System.Drawing.Size(200, 272)
        Me.flpTools.TabIndex = 1
        '
        'grbTool
        '
        Me.grbTool.Controls.Add(Me.btnPack)
        Me.grbTool.Controls.Add(Me.btnExcel)
        Me.grbTool.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbTool.IsCanEdit = False
        Me.grbTool.Location = New System.Drawing.Point(0, 0)
        Me.grbTool.Name = "grbTool"
        Me.grbTool.Size = New System.Drawing.Size(200, 272)
        Me.grbTool.TabIndex = 0
        Me.grbTool.Text = "Tiện ích"
        Me.grbTool.Value = CType(0, Byte)
        '
        'btnPack
        '
        Me.btnPack.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPack.Appearance.Options.UseFont = True
        Me.btnPack.Appearance.Options.UseTextOptions = True
        Me.btnPack.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnPack.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnPack.ImageOptions.Image = My.Resources.Resources.Apply_16x16
        Me.btnPack.IsCanEdit = False
        Me.btnPack.Location = New System.Drawing.Point(15, 30)
        Me.btnPack.MenuStrip = Nothing
        Me.btnPack.Name = "btnPack"
        Me.btnPack.Size = New System.Drawing.Size(170, 23)
        Me.btnPack.TabIndex = 0
        Me.btnPack.Text = "Chọn d.sách mã đóng gói"
        '
        'btnExcel
        '
        Me.btnExcel.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcel.Appearance.Options.UseFont = True
        Me.btnExcel.Appearance.Options.UseTextOptions = True
        Me.btnExcel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnExcel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnExcel.ImageOptions.Image = My.Resources.Resources.Excel
        Me.btnExcel.IsCanEdit = False
        Me.btnExcel.Location = New System.Drawing.Point(15, 59)
        Me.btnExcel.MenuStrip = Nothing
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(170, 23)
        Me.btnExcel.TabIndex = 1
        Me.btnExcel.Text = "Lấy dữ liệu từ Excel"
        '
        'pageDetail
        '
        Me.pageDetail.Controls.Add(Me.dgcItem)
        Me.pageDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.pageDetail.Name = "pageDetail"
        Me.pageDetail.Padding = New System.Windows.Forms.Padding(1)
        Me.pageDetail.Size = New System.Drawing.Size(1060, 493)
        Me.pageDetail.Text = "Chi tiết mặt hàng"
        '
        'dgcItem
        '
        Me.dgcItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcItem.Location = New System.Drawing.Point(1, 1)
        Me.dgcItem.MainView = Me.dgbItem
        Me.dgcItem.Name = "dgcItem"
        Me.dgcItem.Size = New System.Drawing.Size(1058, 491)
        Me.dgcItem.TabIndex = 0
        Me.dgcItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbItem})
        '
        'dgbItem
        '
        Me.dgbItem.GridControl = Me.dgcItem
        Me.dgbItem.IsCustomSelection = False
        Me.dgbItem.Name = "dgbItem"
        '
        'pageDoc
        '
        Me.pageDoc.Controls.Add(Me.tabDetail)
        Me.pageDoc.Controls.Add(Me.tabCommon)
        Me.pageDoc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pageDoc.Name = "pageDoc"
        Me.pageDoc.Padding = New System.Windows.Forms.Padding(1)
        Me.pageDoc.Size = New System.Drawing.Size(1064, 639)
        Me.pageDoc.Text = "Chi tiết"
        '
        'tabDetail
        '
        Me.tabDetail.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions1.Image = My.Resources.Resources.left_16x16
        EditorButtonImageOptions1.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.tabDetail.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Tiện ích", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "", "Tool", Nothing)})
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(1, 119)
        Me.tabDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageDetail
        Me.tabDetail.Size = New System.Drawing.Size(1062, 519)
        Me.tabDetail.TabIndex = 1
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageDetail})
        '
        'tabCommon
        '
        Me.tabCommon.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions2.Image = My.Resources.Resources.copy_16x16
        Me.tabCommon.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions2, SerializableAppearanceObject2, "Sao chép mã số thùng", "Copy", Nothing)})
        Me.tabCommon.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabCommon.Location = New System.Drawing.Point(1, 1)
        Me.tabCommon.Margin = New System.Windows.Forms.Padding(0)
        Me.tabCommon.MultiLine = DevExpress.Utils.DefaultBoolean.False
        Me.tabCommon.Name = "tabCommon"
        Me.tabCommon.RightToLeftLayout = DevExpress.Utils.DefaultBoolean.False
        Me.tabCommon.SelectedTabPage = Me.pageGeneral
        Me.tabCommon.Size = New System.Drawing.Size(1062, 118)
        Me.tabCommon.TabIndex = 0
        Me.tabCommon.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGeneral})
        '
        'pageGeneral
        '
        Me.pageGeneral.AutoScroll = True
        Me.pageGeneral.Controls.Add(Me.JS_Label2)
        Me.pageGeneral.Controls.Add(Me.cmbBranchID)
        Me.pageGeneral.Controls.Add(Me.txtInvoiceNo)
        Me.pageGeneral.Controls.Add(Me.JS_Label1)
        Me.pageGeneral.Controls.Add(Me.txtPort2Name)
        Me.pageGeneral.Controls.Add(Me.JS_Label5)
        Me.pageGeneral.Controls.Add(Me.txtPort1Name)
        Me.pageGeneral.Controls.Add(Me.JS_Label4)
        Me.pageGeneral.Controls.Add(Me.slkObjectID)
        Me.pageGeneral.Controls.Add(Me.LabelControl9)
        Me.pageGeneral.Controls.Add(Me.LabelControl1)
        Me.pageGeneral.Controls.Add(Me.txtMRowID)
        Me.pageGeneral.Controls.Add(Me.txtBarcode)
        Me.pageGeneral.Margin = New System.Windows.Forms.Padding(0)
        Me.pageGeneral.Name = "pageGeneral"
        Me.pageGeneral.Padding = New System.Windows.Forms.Padding(1)
        Me.pageGeneral.Size = New System.Drawing.Size(1060, 92)
        Me.pageGeneral.Text = "Thông tin chung"
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(13, 15)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(53, 14)
        Me.JS_Label2.TabIndex = 0
        Me.JS_Label2.Text = "Mã phiếu:"
        '
        'cmbBranchID
        '
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(272, 12)
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.False
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.True
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.True
        Me.cmbBranchID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBranchID.Properties.Appearance.Options.UseFont = True
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.DropDownRows = 10
        Me.cmbBranchID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbBranchID.Size = New System.Drawing.Size(60, 20)
        Me.cmbBranchID.TabIndex = 3
        Me.cmbBranchID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'txtInvoiceNo
        '
        Me.txtInvoiceNo.EditValue = ""
        Me.txtInvoiceNo.EnterMoveNextControl = True
        Me.txtInvoiceNo.IsASCII = False
        Me.txtInvoiceNo.IsCanEdit = True
        Me.txtInvoiceNo.Location = New System.Drawing.Point(315, 35)
        Me.txtInvoiceNo.Name = "txtInvoiceNo"
        Me.txtInvoiceNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInvoiceNo.Properties.MaxLength = 20
        Me.txtInvoiceNo.Size = New System.Drawing.Size(140, 20)
        Me.txtInvoiceNo.TabIndex = 7
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(228, 38)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(59, 14)
        Me.JS_Label1.TabIndex = 6
        Me.JS_Label1.Text = "Số invoice:"
        '
        'txtPort2Name
        '
        Me.txtPort2Name.EditValue = ""
        Me.txtPort2Name.EnterMoveNextControl = True
        Me.txtPort2Name.IsASCII = False
        Me.txtPort2Name.IsCanEdit = True
        Me.txtPort2Name.Location = New System.Drawing.Point(315, 58)
        Me.txtPort2Name.Name = "txtPort2Name"
        Me.txtPort2Name.Properties.MaxLength = 50
        Me.txtPort2Name.Size = New System.Drawing.Size(140, 20)
        Me.txtPort2Name.TabIndex = 11
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(228, 61)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(81, 14)
        Me.JS_Label5.TabIndex = 10
        Me.JS_Label5.Text = "Tên cảng đến:"
        '
        'txtPort1Name
        '
        Me.txtPort1Name.EditValue = ""
        Me.txtPort1Name.EnterMoveNextControl = True
        Me.txtPort1Name.IsASCII = False
        Me.txtPort1Name.IsCanEdit = True
        Me.txtPort1Name.Location = New System.Drawing.Point(89, 58)
        Me.txtPort1Name.Name = "txtPort1Name"
        Me.txtPort1Name.Properties.MaxLength = 50
        Me.txtPort1Name.Size = New System.Drawing.Size(125, 20)
        Me.txtPort1Name.TabIndex = 9
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(13, 61)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(69, 14)
        Me.JS_Label4.TabIndex = 8
        Me.JS_Label4.Text = "Tên cảng đi:"
        '
        'slkObjectID
        '
        Me.slkObjectID.EnterMoveNextControl = True
        Me.slkObjectID.IsCanEdit = True
        Me.slkObjectID.IsMenuHide = False
        Me.slkObjectID.Location = New System.Drawing.Point(89, 35)
        Me.slkObjectID.Name = "slkObjectID"
        Me.slkObjectID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.True
        Me.slkObjectID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.True
        Me.slkObjectID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkObjectID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkObjectID.Properties.NullText = ""
        Me.slkObjectID.Properties.PopupView = Me.dgvObjectID
        Me.slkObjectID.Size = New System.Drawing.Size(125, 20)
        Me.slkObjectID.TabIndex = 5
        '
        'dgvObjectID
        '
        Me.dgvObjectID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvObjectID.Name = "dgvObjectID"
        Me.dgvObjectID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvObjectID.OptionsView.ShowGroupPanel = False
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(228, 15)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl9.TabIndex = 2
        Me.LabelControl9.Text = "Đơn vị:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(13, 38)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(68, 14)
        Me.LabelControl1.TabIndex = 4
        Me.LabelControl1.Text = "Khách hàng:"
        '
        'txtMRowID
        '
        Me.txtMRowID.EditValue = ""
        Me.txtMRowID.Enabled = False
        Me.txtMRowID.EnterMoveNextControl = True
        Me.txtMRowID.IsASCII = False
        Me.txtMRowID.IsCanEdit = False
        Me.txtMRowID.Location = New System.Drawing.Point(726, 12)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMRowID.Properties.MaxLength = 20
        Me.txtMRowID.Size = New System.Drawing.Size(125, 20)
        Me.txtMRowID.TabIndex = 1
        '
        'txtBarcode
        '
        Me.txtBarcode.EditValue = ""
        Me.txtBarcode.Enabled = False
        Me.txtBarcode.EnterMoveNextControl = True
        Me.txtBarcode.IsASCII = False
        Me.txtBarcode.IsCanEdit = False
        Me.txtBarcode.Location = New System.Drawing.Point(89, 12)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBarcode.Properties.MaxLength = 20
        Me.txtBarcode.Size = New System.Drawing.Size(125, 20)
        Me.txtBarcode.TabIndex = 1
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddToolTip = "Thêm mới (Ctrl+T)"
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
        Me.JS_ActionBar1.DelToolTip = "Xóa (Ctrl+B)"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 689)
        Me.JS_ActionBar1.Margin = New System.Windows.Forms.Padding(0)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = True
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1066, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'YS_frmPacking
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "YS_frmPacking"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Packing List"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbList.ResumeLayout(False)
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabList.ResumeLayout(False)
        Me.pageList.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpTools.ResumeLayout(False)
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbTool.ResumeLayout(False)
        Me.pageDetail.ResumeLayout(False)
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDoc.ResumeLayout(False)
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDetail.ResumeLayout(False)
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCommon.ResumeLayout(False)
        Me.pageGeneral.ResumeLayout(False)
        Me.pageGeneral.PerformLayout()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvoiceNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPort2Name.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPort1Name.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkObjectID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvObjectID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBarcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grbList As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_FindBar1 As Welvotro.Libs.JS_FindBar
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents tabList As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageList As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents flpTools As DevExpress.Utils.FlyoutPanel
    Friend WithEvents grbTool As Welvotro.Libs.JS_GroupControl
    Friend WithEvents pageDetail As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcItem As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgbItem As Welvotro.Libs.JS_GridBand
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents pageDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabCommon As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageGeneral As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LabelControl9 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtMRowID As Welvotro.Libs.JS_TextBox
    Friend WithEvents slkObjectID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvObjectID As Welvotro.Libs.JS_GridView
    Friend WithEvents txtPort2Name As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents txtPort1Name As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents btnExcel As Welvotro.Libs.JS_Button
    Friend WithEvents txtInvoiceNo As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbBranchID As Welvotro.Libs.JS_Combo
    Friend WithEvents btnPack As Welvotro.Libs.JS_Button
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtBarcode As Welvotro.Libs.JS_TextBox
End Class
