<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HT_frmItemGroup2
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
		Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
		Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
		Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HT_frmItemGroup2))
		Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
		Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
		Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
		Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
		Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
		Me.grbList = New Welvotro.Libs.JS_GroupControl()
		Me.tabList = New DevExpress.XtraTab.XtraTabControl()
		Me.pageList = New DevExpress.XtraTab.XtraTabPage()
		Me.dgcList = New Welvotro.Libs.JS_GridControl()
		Me.dgvList = New Welvotro.Libs.JS_GridView()
		Me.pageDoc = New DevExpress.XtraTab.XtraTabPage()
		Me.tabDetail = New DevExpress.XtraTab.XtraTabControl()
		Me.pageDetail = New DevExpress.XtraTab.XtraTabPage()
		Me.flpTools = New DevExpress.Utils.FlyoutPanel()
		Me.grbTool = New Welvotro.Libs.JS_GroupControl()
		Me.btnSeries = New Welvotro.Libs.JS_Button()
		Me.btnShift = New Welvotro.Libs.JS_Button()
		Me.btnItem = New Welvotro.Libs.JS_Button()
		Me.btnEmp = New Welvotro.Libs.JS_Button()
		Me.btnExcel = New Welvotro.Libs.JS_Button()
		Me.dgcItem = New Welvotro.Libs.JS_GridControl()
		Me.dgvItem = New Welvotro.Libs.JS_GridBand()
		Me.pageEmp = New DevExpress.XtraTab.XtraTabPage()
		Me.dgcEmp = New Welvotro.Libs.JS_GridControl()
		Me.dgvEmp = New Welvotro.Libs.JS_GridBand()
		Me.pageShift = New DevExpress.XtraTab.XtraTabPage()
		Me.dgcShift = New Welvotro.Libs.JS_GridControl()
		Me.dgvShift = New Welvotro.Libs.JS_GridView()
		Me.tabCommon = New DevExpress.XtraTab.XtraTabControl()
		Me.pageGeneral = New DevExpress.XtraTab.XtraTabPage()
		Me.slkDepartID = New Welvotro.Libs.JS_Search()
		Me.dgvDepartID = New Welvotro.Libs.JS_GridView()
		Me.chkIsShift = New Welvotro.Libs.JS_CheckBox()
		Me.JS_Label4 = New Welvotro.Libs.JS_Label()
		Me.cldDate2 = New Welvotro.Libs.JS_DateEdit()
		Me.cldDate1 = New Welvotro.Libs.JS_DateEdit()
		Me.JS_Label5 = New Welvotro.Libs.JS_Label()
		Me.cmbPeriodID = New Welvotro.Libs.JS_Combo()
		Me.LabelControl9 = New Welvotro.Libs.JS_Label()
		Me.JS_Label2 = New Welvotro.Libs.JS_Label()
		Me.txtMRowID = New Welvotro.Libs.JS_TextBox()
		Me.cmbBranchID = New Welvotro.Libs.JS_Combo()
		Me.LabelControl4 = New Welvotro.Libs.JS_Label()
		Me.txtMemo1 = New Welvotro.Libs.JS_TextBox()
		Me.txtMemo2 = New Welvotro.Libs.JS_TextBox()
		Me.LabelControl2 = New Welvotro.Libs.JS_Label()
		Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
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
		Me.pageDoc.SuspendLayout()
		CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tabDetail.SuspendLayout()
		Me.pageDetail.SuspendLayout()
		CType(Me.flpTools, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.flpTools.SuspendLayout()
		CType(Me.grbTool, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grbTool.SuspendLayout()
		CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pageEmp.SuspendLayout()
		CType(Me.dgcEmp, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dgvEmp, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pageShift.SuspendLayout()
		CType(Me.dgcShift, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dgvShift, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tabCommon.SuspendLayout()
		Me.pageGeneral.SuspendLayout()
		CType(Me.slkDepartID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dgvDepartID, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.chkIsShift.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmbPeriodID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
		Me.grbList.CaptionImageOptions.Image = Global.Welvotro.HT.My.Resources.Resources.right_16x16
		Me.grbList.Controls.Add(Me.tabList)
		Me.grbList.Controls.Add(Me.JS_ActionBar1)
		ButtonImageOptions1.Image = Global.Welvotro.HT.My.Resources.Resources.left_16x16
		ButtonImageOptions2.Image = Global.Welvotro.HT.My.Resources.Resources.up2_16x16
		Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1)})
		Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.BeforeText
		Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
		Me.grbList.IsCanEdit = False
		Me.grbList.Location = New System.Drawing.Point(0, 0)
		Me.grbList.Name = "grbList"
		Me.grbList.Size = New System.Drawing.Size(1070, 729)
		Me.grbList.TabIndex = 0
		Me.grbList.Text = "CHẤM CÔNG SẢN PHẨM CHUNG (THÁNG)"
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
		Me.pageList.Name = "pageList"
		Me.pageList.Padding = New System.Windows.Forms.Padding(1)
		Me.pageList.Size = New System.Drawing.Size(1064, 639)
		Me.pageList.Text = "Danh sách"
		'
		'dgcList
		'
		Me.dgcList.Location = New System.Drawing.Point(334, 58)
		Me.dgcList.MainView = Me.dgvList
		Me.dgcList.Margin = New System.Windows.Forms.Padding(0)
		Me.dgcList.Name = "dgcList"
		Me.dgcList.Size = New System.Drawing.Size(315, 185)
		Me.dgcList.TabIndex = 0
		Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
		'
		'dgvList
		'
		Me.dgvList.GridControl = Me.dgcList
		Me.dgvList.Name = "dgvList"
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
		EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
		EditorButtonImageOptions1.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
		Me.tabDetail.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Tiện ích", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "", "Tool", Nothing)})
		Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
		Me.tabDetail.Location = New System.Drawing.Point(1, 135)
		Me.tabDetail.Margin = New System.Windows.Forms.Padding(0)
		Me.tabDetail.MultiLine = DevExpress.Utils.DefaultBoolean.[False]
		Me.tabDetail.Name = "tabDetail"
		Me.tabDetail.SelectedTabPage = Me.pageDetail
		Me.tabDetail.Size = New System.Drawing.Size(1062, 503)
		Me.tabDetail.TabIndex = 1
		Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageDetail, Me.pageEmp, Me.pageShift})
		'
		'pageDetail
		'
		Me.pageDetail.Controls.Add(Me.flpTools)
		Me.pageDetail.Controls.Add(Me.dgcItem)
		Me.pageDetail.Name = "pageDetail"
		Me.pageDetail.Size = New System.Drawing.Size(1060, 477)
		Me.pageDetail.Text = "Sản phẩm"
		'
		'flpTools
		'
		Me.flpTools.Controls.Add(Me.grbTool)
		Me.flpTools.Location = New System.Drawing.Point(115, 34)
		Me.flpTools.Name = "flpTools"
		Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Bottom
		Me.flpTools.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.Slide
		Me.flpTools.Options.CloseOnHidingOwner = False
		Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = False
		Me.flpTools.OwnerControl = Me.pageDetail
		Me.flpTools.Size = New System.Drawing.Size(179, 241)
		Me.flpTools.TabIndex = 1
		'
		'grbTool
		'
		Me.grbTool.Controls.Add(Me.btnSeries)
		Me.grbTool.Controls.Add(Me.btnShift)
		Me.grbTool.Controls.Add(Me.btnItem)
		Me.grbTool.Controls.Add(Me.btnEmp)
		Me.grbTool.Controls.Add(Me.btnExcel)
		Me.grbTool.Dock = System.Windows.Forms.DockStyle.Fill
		Me.grbTool.IsCanEdit = False
		Me.grbTool.Location = New System.Drawing.Point(0, 0)
		Me.grbTool.Name = "grbTool"
		Me.grbTool.Size = New System.Drawing.Size(179, 241)
		Me.grbTool.TabIndex = 0
		Me.grbTool.Text = "Tiện ích"
		Me.grbTool.Value = CType(0, Byte)
		'
		'btnSeries
		'
		Me.btnSeries.Appearance.Options.UseTextOptions = True
		Me.btnSeries.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
		Me.btnSeries.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
		Me.btnSeries.ImageOptions.Image = CType(resources.GetObject("btnSeries.ImageOptions.Image"), System.Drawing.Image)
		Me.btnSeries.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
		Me.btnSeries.IsCanEdit = False
		Me.btnSeries.Location = New System.Drawing.Point(14, 34)
		Me.btnSeries.MenuStrip = Nothing
		Me.btnSeries.Name = "btnSeries"
		Me.btnSeries.Size = New System.Drawing.Size(150, 23)
		Me.btnSeries.TabIndex = 0
		Me.btnSeries.Text = "Chọn dòng sản phẩm"
		'
		'btnShift
		'
		Me.btnShift.Appearance.Options.UseTextOptions = True
		Me.btnShift.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
		Me.btnShift.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
		Me.btnShift.ImageOptions.Image = CType(resources.GetObject("btnShift.ImageOptions.Image"), System.Drawing.Image)
		Me.btnShift.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
		Me.btnShift.IsCanEdit = False
		Me.btnShift.Location = New System.Drawing.Point(14, 121)
		Me.btnShift.MenuStrip = Nothing
		Me.btnShift.Name = "btnShift"
		Me.btnShift.Size = New System.Drawing.Size(150, 23)
		Me.btnShift.TabIndex = 3
		Me.btnShift.Text = "Chọn ca làm việc"
		'
		'btnItem
		'
		Me.btnItem.Appearance.Options.UseTextOptions = True
		Me.btnItem.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
		Me.btnItem.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
		Me.btnItem.ImageOptions.Image = CType(resources.GetObject("btnItem.ImageOptions.Image"), System.Drawing.Image)
		Me.btnItem.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
		Me.btnItem.IsCanEdit = False
		Me.btnItem.Location = New System.Drawing.Point(13, 63)
		Me.btnItem.MenuStrip = Nothing
		Me.btnItem.Name = "btnItem"
		Me.btnItem.Size = New System.Drawing.Size(150, 23)
		Me.btnItem.TabIndex = 1
		Me.btnItem.Text = "Chọn sản phẩm"
		'
		'btnEmp
		'
		Me.btnEmp.Appearance.Options.UseTextOptions = True
		Me.btnEmp.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
		Me.btnEmp.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
		Me.btnEmp.ImageOptions.Image = CType(resources.GetObject("btnEmp.ImageOptions.Image"), System.Drawing.Image)
		Me.btnEmp.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
		Me.btnEmp.IsCanEdit = False
		Me.btnEmp.Location = New System.Drawing.Point(13, 92)
		Me.btnEmp.MenuStrip = Nothing
		Me.btnEmp.Name = "btnEmp"
		Me.btnEmp.Size = New System.Drawing.Size(150, 23)
		Me.btnEmp.TabIndex = 2
		Me.btnEmp.Text = "Chọn nhân viên"
		'
		'btnExcel
		'
		Me.btnExcel.Appearance.Options.UseTextOptions = True
		Me.btnExcel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
		Me.btnExcel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
		Me.btnExcel.ImageOptions.Image = Global.Welvotro.HT.My.Resources.Resources.Excel
		Me.btnExcel.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
		Me.btnExcel.IsCanEdit = False
		Me.btnExcel.Location = New System.Drawing.Point(13, 150)
		Me.btnExcel.MenuStrip = Nothing
		Me.btnExcel.Name = "btnExcel"
		Me.btnExcel.Size = New System.Drawing.Size(150, 23)
		Me.btnExcel.TabIndex = 4
		Me.btnExcel.Text = "Nhận từ Excel"
		'
		'dgcItem
		'
		Me.dgcItem.Location = New System.Drawing.Point(659, 48)
		Me.dgcItem.MainView = Me.dgvItem
		Me.dgcItem.Name = "dgcItem"
		Me.dgcItem.Size = New System.Drawing.Size(400, 200)
		Me.dgcItem.TabIndex = 0
		Me.dgcItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItem})
		'
		'dgvItem
		'
		Me.dgvItem.GridControl = Me.dgcItem
		Me.dgvItem.Name = "dgvItem"
		'
		'pageEmp
		'
		Me.pageEmp.Controls.Add(Me.dgcEmp)
		Me.pageEmp.Name = "pageEmp"
		Me.pageEmp.Size = New System.Drawing.Size(1060, 477)
		Me.pageEmp.Text = "Nhân viên"
		'
		'dgcEmp
		'
		Me.dgcEmp.Location = New System.Drawing.Point(331, 46)
		Me.dgcEmp.MainView = Me.dgvEmp
		Me.dgcEmp.Name = "dgcEmp"
		Me.dgcEmp.Size = New System.Drawing.Size(400, 200)
		Me.dgcEmp.TabIndex = 4
		Me.dgcEmp.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvEmp})
		'
		'dgvEmp
		'
		Me.dgvEmp.GridControl = Me.dgcEmp
		Me.dgvEmp.Name = "dgvEmp"
		'
		'pageShift
		'
		Me.pageShift.Controls.Add(Me.dgcShift)
		Me.pageShift.Name = "pageShift"
		Me.pageShift.Size = New System.Drawing.Size(1060, 477)
		Me.pageShift.Text = "Ca làm việc"
		'
		'dgcShift
		'
		Me.dgcShift.Location = New System.Drawing.Point(331, 46)
		Me.dgcShift.MainView = Me.dgvShift
		Me.dgcShift.Name = "dgcShift"
		Me.dgcShift.Size = New System.Drawing.Size(400, 200)
		Me.dgcShift.TabIndex = 4
		Me.dgcShift.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvShift})
		'
		'dgvShift
		'
		Me.dgvShift.GridControl = Me.dgcShift
		Me.dgvShift.Name = "dgvShift"
		'
		'tabCommon
		'
		Me.tabCommon.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.tabCommon.Dock = System.Windows.Forms.DockStyle.Top
		Me.tabCommon.Location = New System.Drawing.Point(1, 1)
		Me.tabCommon.Margin = New System.Windows.Forms.Padding(0)
		Me.tabCommon.MultiLine = DevExpress.Utils.DefaultBoolean.[False]
		Me.tabCommon.Name = "tabCommon"
		Me.tabCommon.RightToLeftLayout = DevExpress.Utils.DefaultBoolean.[False]
		Me.tabCommon.SelectedTabPage = Me.pageGeneral
		Me.tabCommon.Size = New System.Drawing.Size(1062, 134)
		Me.tabCommon.TabIndex = 0
		Me.tabCommon.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGeneral})
		'
		'pageGeneral
		'
		Me.pageGeneral.AutoScroll = True
		Me.pageGeneral.Controls.Add(Me.slkDepartID)
		Me.pageGeneral.Controls.Add(Me.chkIsShift)
		Me.pageGeneral.Controls.Add(Me.JS_Label4)
		Me.pageGeneral.Controls.Add(Me.cldDate2)
		Me.pageGeneral.Controls.Add(Me.cldDate1)
		Me.pageGeneral.Controls.Add(Me.JS_Label5)
		Me.pageGeneral.Controls.Add(Me.cmbPeriodID)
		Me.pageGeneral.Controls.Add(Me.LabelControl9)
		Me.pageGeneral.Controls.Add(Me.JS_Label2)
		Me.pageGeneral.Controls.Add(Me.txtMRowID)
		Me.pageGeneral.Controls.Add(Me.cmbBranchID)
		Me.pageGeneral.Controls.Add(Me.LabelControl4)
		Me.pageGeneral.Controls.Add(Me.txtMemo1)
		Me.pageGeneral.Controls.Add(Me.txtMemo2)
		Me.pageGeneral.Controls.Add(Me.LabelControl2)
		Me.pageGeneral.Margin = New System.Windows.Forms.Padding(0)
		Me.pageGeneral.Name = "pageGeneral"
		Me.pageGeneral.Padding = New System.Windows.Forms.Padding(1)
		Me.pageGeneral.Size = New System.Drawing.Size(1060, 108)
		Me.pageGeneral.Text = "Thông tin chung"
		'
		'slkDepartID
		'
		Me.slkDepartID.EnterMoveNextControl = True
		Me.slkDepartID.IsCanEdit = True
		Me.slkDepartID.IsMenuHide = False
		Me.slkDepartID.Location = New System.Drawing.Point(93, 20)
		Me.slkDepartID.Name = "slkDepartID"
		Me.slkDepartID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
		Me.slkDepartID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
		Me.slkDepartID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.slkDepartID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.slkDepartID.Properties.NullText = ""
		Me.slkDepartID.Properties.PopupView = Me.dgvDepartID
		Me.slkDepartID.Properties.ShowClearButton = False
		Me.slkDepartID.Properties.ShowNullValuePrompt = DevExpress.XtraEditors.ShowNullValuePromptOptions.EmptyValue Or DevExpress.XtraEditors.ShowNullValuePromptOptions.Focused
		Me.slkDepartID.Properties.ValidateOnEnterKey = True
		Me.slkDepartID.Size = New System.Drawing.Size(100, 20)
		Me.slkDepartID.TabIndex = 15
		'
		'dgvDepartID
		'
		Me.dgvDepartID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
		Me.dgvDepartID.Name = "dgvDepartID"
		Me.dgvDepartID.OptionsSelection.EnableAppearanceFocusedCell = False
		Me.dgvDepartID.OptionsView.ShowGroupPanel = False
		'
		'chkIsShift
		'
		Me.chkIsShift.EnterMoveNextControl = True
		Me.chkIsShift.IsCanEdit = True
		Me.chkIsShift.Location = New System.Drawing.Point(549, 66)
		Me.chkIsShift.Name = "chkIsShift"
		Me.chkIsShift.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkIsShift.Properties.Appearance.Options.UseFont = True
		Me.chkIsShift.Properties.AutoHeight = False
		Me.chkIsShift.Properties.AutoWidth = True
		Me.chkIsShift.Properties.Caption = "Phân bổ theo Ca"
		Me.chkIsShift.Size = New System.Drawing.Size(115, 20)
		Me.chkIsShift.TabIndex = 14
		Me.chkIsShift.Value = 0
		'
		'JS_Label4
		'
		Me.JS_Label4.Location = New System.Drawing.Point(355, 46)
		Me.JS_Label4.Name = "JS_Label4"
		Me.JS_Label4.Size = New System.Drawing.Size(50, 14)
		Me.JS_Label4.TabIndex = 10
		Me.JS_Label4.Text = "Từ ngày:"
		'
		'cldDate2
		'
		Me.cldDate2.EditValue = Nothing
		Me.cldDate2.Enabled = False
		Me.cldDate2.EnterMoveNextControl = True
		Me.cldDate2.IsCanEdit = False
		Me.cldDate2.Location = New System.Drawing.Point(443, 66)
		Me.cldDate2.Name = "cldDate2"
		Me.cldDate2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cldDate2.Properties.Appearance.Options.UseFont = True
		Me.cldDate2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.cldDate2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.cldDate2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
		Me.cldDate2.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
		Me.cldDate2.Size = New System.Drawing.Size(100, 20)
		Me.cldDate2.TabIndex = 13
		'
		'cldDate1
		'
		Me.cldDate1.EditValue = Nothing
		Me.cldDate1.Enabled = False
		Me.cldDate1.EnterMoveNextControl = True
		Me.cldDate1.IsCanEdit = False
		Me.cldDate1.Location = New System.Drawing.Point(443, 43)
		Me.cldDate1.Name = "cldDate1"
		Me.cldDate1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cldDate1.Properties.Appearance.Options.UseFont = True
		Me.cldDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.cldDate1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.cldDate1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
		Me.cldDate1.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
		Me.cldDate1.Size = New System.Drawing.Size(100, 20)
		Me.cldDate1.TabIndex = 11
		'
		'JS_Label5
		'
		Me.JS_Label5.Location = New System.Drawing.Point(355, 69)
		Me.JS_Label5.Name = "JS_Label5"
		Me.JS_Label5.Size = New System.Drawing.Size(56, 14)
		Me.JS_Label5.TabIndex = 12
		Me.JS_Label5.Text = "Đến ngày:"
		'
		'cmbPeriodID
		'
		Me.cmbPeriodID.ComboID = Nothing
		Me.cmbPeriodID.DataSource = Nothing
		Me.cmbPeriodID.EditValue = ""
		Me.cmbPeriodID.EnterMoveNextControl = True
		Me.cmbPeriodID.IsCanEdit = True
		Me.cmbPeriodID.IsMenuHide = False
		Me.cmbPeriodID.Location = New System.Drawing.Point(443, 20)
		Me.cmbPeriodID.MenuID = ""
		Me.cmbPeriodID.Name = "cmbPeriodID"
		Me.cmbPeriodID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
		Me.cmbPeriodID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
		Me.cmbPeriodID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.cmbPeriodID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.cmbPeriodID.Properties.MaxLength = 5
		Me.cmbPeriodID.Properties.NullText = ""
		Me.cmbPeriodID.Size = New System.Drawing.Size(100, 20)
		Me.cmbPeriodID.TabIndex = 9
		'
		'LabelControl9
		'
		Me.LabelControl9.Location = New System.Drawing.Point(355, 23)
		Me.LabelControl9.Name = "LabelControl9"
		Me.LabelControl9.Size = New System.Drawing.Size(81, 14)
		Me.LabelControl9.TabIndex = 8
		Me.LabelControl9.Text = "Kỳ chấm công:"
		'
		'JS_Label2
		'
		Me.JS_Label2.Location = New System.Drawing.Point(25, 23)
		Me.JS_Label2.Name = "JS_Label2"
		Me.JS_Label2.Size = New System.Drawing.Size(49, 14)
		Me.JS_Label2.TabIndex = 0
		Me.JS_Label2.Text = "Bộ phận:"
		'
		'txtMRowID
		'
		Me.txtMRowID.EditValue = ""
		Me.txtMRowID.Enabled = False
		Me.txtMRowID.EnterMoveNextControl = True
		Me.txtMRowID.IsASCII = False
		Me.txtMRowID.IsCanEdit = False
		Me.txtMRowID.Location = New System.Drawing.Point(25, 68)
		Me.txtMRowID.Name = "txtMRowID"
		Me.txtMRowID.Properties.MaxLength = 20
		Me.txtMRowID.Properties.ReadOnly = True
		Me.txtMRowID.Size = New System.Drawing.Size(30, 20)
		Me.txtMRowID.TabIndex = 6
		Me.txtMRowID.TabStop = False
		'
		'cmbBranchID
		'
		Me.cmbBranchID.ComboID = Nothing
		Me.cmbBranchID.DataSource = Nothing
		Me.cmbBranchID.EditValue = ""
		Me.cmbBranchID.Enabled = False
		Me.cmbBranchID.EnterMoveNextControl = True
		Me.cmbBranchID.IsCanEdit = False
		Me.cmbBranchID.IsMenuHide = False
		Me.cmbBranchID.Location = New System.Drawing.Point(243, 20)
		Me.cmbBranchID.MenuID = ""
		Me.cmbBranchID.Name = "cmbBranchID"
		Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
		Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
		Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.cmbBranchID.Properties.MaxLength = 5
		Me.cmbBranchID.Properties.NullText = ""
		Me.cmbBranchID.Size = New System.Drawing.Size(100, 20)
		Me.cmbBranchID.TabIndex = 3
		'
		'LabelControl4
		'
		Me.LabelControl4.Location = New System.Drawing.Point(199, 23)
		Me.LabelControl4.Name = "LabelControl4"
		Me.LabelControl4.Size = New System.Drawing.Size(38, 14)
		Me.LabelControl4.TabIndex = 2
		Me.LabelControl4.Text = "Đơn vị:"
		'
		'txtMemo1
		'
		Me.txtMemo1.EditValue = ""
		Me.txtMemo1.EnterMoveNextControl = True
		Me.txtMemo1.IsASCII = False
		Me.txtMemo1.IsCanEdit = True
		Me.txtMemo1.Location = New System.Drawing.Point(93, 43)
		Me.txtMemo1.Name = "txtMemo1"
		Me.txtMemo1.Properties.MaxLength = 250
		Me.txtMemo1.Size = New System.Drawing.Size(250, 20)
		Me.txtMemo1.TabIndex = 5
		'
		'txtMemo2
		'
		Me.txtMemo2.EditValue = ""
		Me.txtMemo2.EnterMoveNextControl = True
		Me.txtMemo2.IsASCII = False
		Me.txtMemo2.IsCanEdit = True
		Me.txtMemo2.Location = New System.Drawing.Point(93, 66)
		Me.txtMemo2.Name = "txtMemo2"
		Me.txtMemo2.Properties.MaxLength = 250
		Me.txtMemo2.Size = New System.Drawing.Size(250, 20)
		Me.txtMemo2.TabIndex = 7
		'
		'LabelControl2
		'
		Me.LabelControl2.Location = New System.Drawing.Point(25, 47)
		Me.LabelControl2.Name = "LabelControl2"
		Me.LabelControl2.Size = New System.Drawing.Size(49, 14)
		Me.LabelControl2.TabIndex = 4
		Me.LabelControl2.Text = "Diễn giải:"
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
		'HT_frmItemGroup2
		'
		Me.Appearance.Options.UseFont = True
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(1350, 729)
		Me.Controls.Add(Me.grbList)
		Me.Controls.Add(Me.DockPanel1)
		Me.Name = "HT_frmItemGroup2"
		Me.Padding = New System.Windows.Forms.Padding(0)
		Me.Text = "Chấm công sản phẩm chung (tháng)"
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
		Me.pageDoc.ResumeLayout(False)
		CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tabDetail.ResumeLayout(False)
		Me.pageDetail.ResumeLayout(False)
		CType(Me.flpTools, System.ComponentModel.ISupportInitialize).EndInit()
		Me.flpTools.ResumeLayout(False)
		CType(Me.grbTool, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grbTool.ResumeLayout(False)
		CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pageEmp.ResumeLayout(False)
		CType(Me.dgcEmp, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dgvEmp, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pageShift.ResumeLayout(False)
		CType(Me.dgcShift, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dgvShift, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tabCommon.ResumeLayout(False)
		Me.pageGeneral.ResumeLayout(False)
		Me.pageGeneral.PerformLayout()
		CType(Me.slkDepartID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dgvDepartID, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkIsShift.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmbPeriodID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents pageDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageDetail As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents flpTools As DevExpress.Utils.FlyoutPanel
    Friend WithEvents grbTool As Welvotro.Libs.JS_GroupControl
    Friend WithEvents btnSeries As Welvotro.Libs.JS_Button
    Friend WithEvents btnShift As Welvotro.Libs.JS_Button
    Friend WithEvents btnItem As Welvotro.Libs.JS_Button
    Friend WithEvents btnEmp As Welvotro.Libs.JS_Button
    Friend WithEvents btnExcel As Welvotro.Libs.JS_Button
    Friend WithEvents dgcItem As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvItem As Welvotro.Libs.JS_GridBand
    Friend WithEvents pageEmp As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcEmp As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvEmp As Welvotro.Libs.JS_GridBand
    Friend WithEvents pageShift As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcShift As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvShift As Welvotro.Libs.JS_GridView
    Friend WithEvents tabCommon As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageGeneral As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents chkIsShift As Welvotro.Libs.JS_CheckBox
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents cldDate2 As Welvotro.Libs.JS_DateEdit
    Friend WithEvents cldDate1 As Welvotro.Libs.JS_DateEdit
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbPeriodID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl9 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtMRowID As Welvotro.Libs.JS_TextBox
    Friend WithEvents cmbBranchID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl4 As Welvotro.Libs.JS_Label
    Friend WithEvents txtMemo1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtMemo2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents slkDepartID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvDepartID As Welvotro.Libs.JS_GridView
End Class
