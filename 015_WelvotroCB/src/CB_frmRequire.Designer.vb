Partial Class CB_frmRequire
    Inherits Libs.JS_Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GroupBoxButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim GroupBoxButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CB_frmRequire))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.tabList = New DevExpress.XtraTab.XtraTabControl()
        Me.pageDoc = New Welvotro.Libs.JS_XtraTabPage()
        Me.tabDetail = New DevExpress.XtraTab.XtraTabControl()
        Me.pageDetail = New Welvotro.Libs.JS_XtraTabPage()
        Me.flpTools = New DevExpress.Utils.FlyoutPanel()
        Me.grbTool = New Welvotro.Libs.JS_GroupControl()
        Me.btnRef = New Welvotro.Libs.JS_Button()
        Me.btnExcel = New Welvotro.Libs.JS_Button()
        Me.dgcDetail = New Welvotro.Libs.JS_GridControl()
        Me.dgvDetail = New Welvotro.Libs.JS_GridView()
        Me.pageVat = New Welvotro.Libs.JS_XtraTabPage()
        Me.dgcVat = New Welvotro.Libs.JS_GridControl()
        Me.dgvVat = New Welvotro.Libs.JS_GridView()
        Me.tabCommon = New DevExpress.XtraTab.XtraTabControl()
        Me.pageGeneral = New Welvotro.Libs.JS_XtraTabPage()
        Me.btnBase = New Welvotro.Libs.JS_Button()
        Me.btnSum = New Welvotro.Libs.JS_Button()
        Me.prgProcPer = New DevExpress.XtraEditors.ProgressBarControl()
        Me.cmbProjID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.cldRequireDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox()
        Me.txtMemo2 = New Welvotro.Libs.JS_TextBox()
        Me.txtMemo1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl17 = New Welvotro.Libs.JS_Label()
        Me.nudOrglRate = New Welvotro.Libs.JS_CalcEdit()
        Me.cmbOrglID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl16 = New Welvotro.Libs.JS_Label()
        Me.txtObjectName = New Welvotro.Libs.JS_TextBox()
        Me.cmbObjectID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl15 = New Welvotro.Libs.JS_Label()
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo()
        Me.cldDocumentDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl13 = New Welvotro.Libs.JS_Label()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.nudBaseAmt = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.nudOrglAmt = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.cmbPRTypeID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.btnAutoID = New Welvotro.Libs.JS_Button()
        Me.txtiClosedName = New Welvotro.Libs.JS_TextBox()
        Me.cmbiClosed = New Welvotro.Libs.JS_Combo()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.cmbiApp = New Welvotro.Libs.JS_Combo()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.txtPayer = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtPRTypeName = New Welvotro.Libs.JS_TextBox()
        Me.txtDocumentID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.txtiAppName = New Welvotro.Libs.JS_TextBox()
        Me.XtraTabPage1 = New Welvotro.Libs.JS_XtraTabPage()
        Me.grbObjBank = New Welvotro.Libs.JS_GroupControl()
        Me.btnObjBank = New Welvotro.Libs.JS_Button()
        Me.txtBankName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl14 = New Welvotro.Libs.JS_Label()
        Me.txtBankNo = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtDocAttach = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
        Me.pageList = New Welvotro.Libs.JS_XtraTabPage()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabList.SuspendLayout()
        Me.pageDoc.SuspendLayout()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDetail.SuspendLayout()
        Me.pageDetail.SuspendLayout()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTools.SuspendLayout()
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbTool.SuspendLayout()
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageVat.SuspendLayout()
        CType(Me.dgcVat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvVat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCommon.SuspendLayout()
        Me.pageGeneral.SuspendLayout()
        CType(Me.prgProcPer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbProjID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldRequireDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldRequireDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOrglRate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOrglID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbObjectID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDocumentDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDocumentDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBaseAmt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOrglAmt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPRTypeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiClosedName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPayer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPRTypeName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiAppName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.grbObjBank, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbObjBank.SuspendLayout()
        CType(Me.txtBankName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBankNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocAttach.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1.Size = New System.Drawing.Size(280, 733)
        Me.DockPanel1.Text = "Công cụ Tìm kiếm"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.JS_FindBar1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(5, 23)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(271, 706)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(271, 706)
        Me.JS_FindBar1.TabIndex = 0
        '
        'grbList
        '
        Me.grbList.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbList.AppearanceCaption.Options.UseFont = True
        Me.grbList.CaptionImageOptions.Image = My.Resources.Resources.right_16x16
        Me.grbList.Controls.Add(Me.tabList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        GroupBoxButtonImageOptions1.Image = My.Resources.Resources.left_16x16
        GroupBoxButtonImageOptions2.Image = My.Resources.Resources.up2_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, GroupBoxButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, GroupBoxButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(1070, 733)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "ĐỀ XUẤT CHI"
        Me.grbList.Text1 = Nothing
        Me.grbList.Text2 = Nothing
        Me.grbList.Value = CType(0, Byte)
        '
        'tabList
        '
        Me.tabList.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tabList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabList.Location = New System.Drawing.Point(2, 30)
        Me.tabList.Margin = New System.Windows.Forms.Padding(0)
        Me.tabList.Name = "tabList"
        Me.tabList.SelectedTabPage = Me.pageDoc
        Me.tabList.Size = New System.Drawing.Size(1066, 663)
        Me.tabList.TabIndex = 0
        Me.tabList.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageList, Me.pageDoc})
        '
        'pageDoc
        '
        Me.pageDoc.Controls.Add(Me.tabDetail)
        Me.pageDoc.Controls.Add(Me.tabCommon)
        Me.pageDoc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pageDoc.Name = "pageDoc"
        Me.pageDoc.Padding = New System.Windows.Forms.Padding(1)
        Me.pageDoc.Size = New System.Drawing.Size(1060, 634)
        Me.pageDoc.Text = "Chứng từ"
        Me.pageDoc.Text1 = Nothing
        Me.pageDoc.Text2 = Nothing
        '
        'tabDetail
        '
        Me.tabDetail.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        EditorButtonImageOptions1.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.tabDetail.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Tiện ích", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "", "Tool", Nothing)})
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(1, 186)
        Me.tabDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageDetail
        Me.tabDetail.Size = New System.Drawing.Size(1058, 447)
        Me.tabDetail.TabIndex = 1
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageDetail, Me.pageVat})
        '
        'pageDetail
        '
        Me.pageDetail.Controls.Add(Me.flpTools)
        Me.pageDetail.Controls.Add(Me.dgcDetail)
        Me.pageDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.pageDetail.Name = "pageDetail"
        Me.pageDetail.Padding = New System.Windows.Forms.Padding(1)
        Me.pageDetail.Size = New System.Drawing.Size(1052, 418)
        Me.pageDetail.Text = "Chi tiết yêu cầu"
        Me.pageDetail.Text1 = Nothing
        Me.pageDetail.Text2 = Nothing
        '
        'flpTools
        '
        Me.flpTools.Controls.Add(Me.grbTool)
        Me.flpTools.Location = New System.Drawing.Point(429, 1)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.TopRight
        Me.flpTools.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.None
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = False
        Me.flpTools.OwnerControl = Me.pageDetail
        Me.flpTools.Size = New System.Drawing.Size(200, 272)
        Me.flpTools.TabIndex = 2
        '
        'grbTool
        '
        Me.grbTool.Controls.Add(Me.btnRef)
        Me.grbTool.Controls.Add(Me.btnExcel)
        Me.grbTool.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbTool.IsCanEdit = False
        Me.grbTool.Location = New System.Drawing.Point(0, 0)
        Me.grbTool.Name = "grbTool"
        Me.grbTool.Size = New System.Drawing.Size(200, 272)
        Me.grbTool.TabIndex = 0
        Me.grbTool.Text = "Tiện ích"
        Me.grbTool.Text1 = Nothing
        Me.grbTool.Text2 = Nothing
        Me.grbTool.Value = CType(0, Byte)
        '
        'btnRef
        '
        Me.btnRef.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnRef.ImageOptions.Image = CType(resources.GetObject("btnRef.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRef.IsCanEdit = False
        Me.btnRef.Location = New System.Drawing.Point(14, 61)
        Me.btnRef.MenuStrip = Nothing
        Me.btnRef.Name = "btnRef"
        Me.btnRef.Size = New System.Drawing.Size(173, 23)
        Me.btnRef.TabIndex = 1
        Me.btnRef.Text = "Thu/Chi công nợ c.từ"
        Me.btnRef.Text1 = Nothing
        Me.btnRef.Text2 = Nothing
        '
        'btnExcel
        '
        Me.btnExcel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnExcel.ImageOptions.Image = CType(resources.GetObject("btnExcel.ImageOptions.Image"), System.Drawing.Image)
        Me.btnExcel.IsCanEdit = False
        Me.btnExcel.Location = New System.Drawing.Point(14, 32)
        Me.btnExcel.MenuStrip = Nothing
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(173, 23)
        Me.btnExcel.TabIndex = 0
        Me.btnExcel.Text = "Nhận dữ liệu từ Excel"
        Me.btnExcel.Text1 = Nothing
        Me.btnExcel.Text2 = Nothing
        '
        'dgcDetail
        '
        Me.dgcDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcDetail.Location = New System.Drawing.Point(1, 1)
        Me.dgcDetail.MainView = Me.dgvDetail
        Me.dgcDetail.Name = "dgcDetail"
        Me.dgcDetail.Size = New System.Drawing.Size(1050, 416)
        Me.dgcDetail.TabIndex = 0
        Me.dgcDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDetail})
        '
        'dgvDetail
        '
        Me.dgvDetail.CheckSelection = Nothing
        Me.dgvDetail.ColumnCheck = CType(resources.GetObject("dgvDetail.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvDetail.DeliLocked = CType(0, Byte)
        Me.dgvDetail.GridControl = Me.dgcDetail
        Me.dgvDetail.GridID = Nothing
        Me.dgvDetail.IsCopyRight = False
        Me.dgvDetail.IsCustomSelection = False
        Me.dgvDetail.IsEnterFocus = False
        Me.dgvDetail.IsRowHeader = True
        Me.dgvDetail.MenuID = ""
        Me.dgvDetail.MouseMoving = False
        Me.dgvDetail.Name = "dgvDetail"
        Me.dgvDetail.SetFocusCol = 0
        '
        'pageVat
        '
        Me.pageVat.Controls.Add(Me.dgcVat)
        Me.pageVat.Margin = New System.Windows.Forms.Padding(0)
        Me.pageVat.Name = "pageVat"
        Me.pageVat.Padding = New System.Windows.Forms.Padding(1)
        Me.pageVat.Size = New System.Drawing.Size(1052, 418)
        Me.pageVat.Text = "Thông tin hóa đơn"
        Me.pageVat.Text1 = Nothing
        Me.pageVat.Text2 = Nothing
        '
        'dgcVat
        '
        Me.dgcVat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcVat.Location = New System.Drawing.Point(1, 1)
        Me.dgcVat.MainView = Me.dgvVat
        Me.dgcVat.Name = "dgcVat"
        Me.dgcVat.Size = New System.Drawing.Size(1050, 416)
        Me.dgcVat.TabIndex = 5
        Me.dgcVat.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvVat})
        '
        'dgvVat
        '
        Me.dgvVat.CheckSelection = Nothing
        Me.dgvVat.ColumnCheck = CType(resources.GetObject("dgvVat.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvVat.DeliLocked = CType(0, Byte)
        Me.dgvVat.GridControl = Me.dgcVat
        Me.dgvVat.GridID = Nothing
        Me.dgvVat.IsCopyRight = False
        Me.dgvVat.IsCustomSelection = False
        Me.dgvVat.IsEnterFocus = False
        Me.dgvVat.IsRowHeader = True
        Me.dgvVat.MenuID = ""
        Me.dgvVat.MouseMoving = False
        Me.dgvVat.Name = "dgvVat"
        Me.dgvVat.SetFocusCol = 0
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
        Me.tabCommon.Size = New System.Drawing.Size(1058, 185)
        Me.tabCommon.TabIndex = 0
        Me.tabCommon.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGeneral, Me.XtraTabPage1})
        '
        'pageGeneral
        '
        Me.pageGeneral.AutoScroll = True
        Me.pageGeneral.Controls.Add(Me.btnBase)
        Me.pageGeneral.Controls.Add(Me.btnSum)
        Me.pageGeneral.Controls.Add(Me.prgProcPer)
        Me.pageGeneral.Controls.Add(Me.cmbProjID)
        Me.pageGeneral.Controls.Add(Me.LabelControl3)
        Me.pageGeneral.Controls.Add(Me.cldRequireDate)
        Me.pageGeneral.Controls.Add(Me.LabelControl1)
        Me.pageGeneral.Controls.Add(Me.txtMRowID)
        Me.pageGeneral.Controls.Add(Me.txtMemo2)
        Me.pageGeneral.Controls.Add(Me.txtMemo1)
        Me.pageGeneral.Controls.Add(Me.LabelControl17)
        Me.pageGeneral.Controls.Add(Me.nudOrglRate)
        Me.pageGeneral.Controls.Add(Me.cmbOrglID)
        Me.pageGeneral.Controls.Add(Me.LabelControl16)
        Me.pageGeneral.Controls.Add(Me.txtObjectName)
        Me.pageGeneral.Controls.Add(Me.cmbObjectID)
        Me.pageGeneral.Controls.Add(Me.LabelControl15)
        Me.pageGeneral.Controls.Add(Me.cmbBranchID)
        Me.pageGeneral.Controls.Add(Me.cldDocumentDate)
        Me.pageGeneral.Controls.Add(Me.LabelControl13)
        Me.pageGeneral.Controls.Add(Me.LabelControl12)
        Me.pageGeneral.Controls.Add(Me.nudBaseAmt)
        Me.pageGeneral.Controls.Add(Me.LabelControl9)
        Me.pageGeneral.Controls.Add(Me.nudOrglAmt)
        Me.pageGeneral.Controls.Add(Me.LabelControl4)
        Me.pageGeneral.Controls.Add(Me.cmbPRTypeID)
        Me.pageGeneral.Controls.Add(Me.LabelControl5)
        Me.pageGeneral.Controls.Add(Me.btnAutoID)
        Me.pageGeneral.Controls.Add(Me.txtiClosedName)
        Me.pageGeneral.Controls.Add(Me.cmbiClosed)
        Me.pageGeneral.Controls.Add(Me.LabelControl8)
        Me.pageGeneral.Controls.Add(Me.LabelControl7)
        Me.pageGeneral.Controls.Add(Me.cmbiApp)
        Me.pageGeneral.Controls.Add(Me.LabelControl6)
        Me.pageGeneral.Controls.Add(Me.txtPayer)
        Me.pageGeneral.Controls.Add(Me.LabelControl2)
        Me.pageGeneral.Controls.Add(Me.txtPRTypeName)
        Me.pageGeneral.Controls.Add(Me.txtDocumentID)
        Me.pageGeneral.Controls.Add(Me.lbProjectID)
        Me.pageGeneral.Controls.Add(Me.txtiAppName)
        Me.pageGeneral.Margin = New System.Windows.Forms.Padding(0)
        Me.pageGeneral.Name = "pageGeneral"
        Me.pageGeneral.Padding = New System.Windows.Forms.Padding(1)
        Me.pageGeneral.Size = New System.Drawing.Size(1052, 156)
        Me.pageGeneral.Text = "Thông tin chung"
        Me.pageGeneral.Text1 = Nothing
        Me.pageGeneral.Text2 = Nothing
        '
        'btnBase
        '
        Me.btnBase.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnBase.ImageOptions.Image = CType(resources.GetObject("btnBase.ImageOptions.Image"), System.Drawing.Image)
        Me.btnBase.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnBase.IsCanEdit = True
        Me.btnBase.Location = New System.Drawing.Point(1028, 125)
        Me.btnBase.MenuStrip = Nothing
        Me.btnBase.Name = "btnBase"
        Me.btnBase.Size = New System.Drawing.Size(20, 20)
        Me.btnBase.TabIndex = 45
        Me.btnBase.TabStop = False
        Me.btnBase.Text1 = Nothing
        Me.btnBase.Text2 = Nothing
        Me.btnBase.ToolTip = "Tính lại tiền hạch toán"
        '
        'btnSum
        '
        Me.btnSum.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSum.ImageOptions.Image = CType(resources.GetObject("btnSum.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSum.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnSum.IsCanEdit = True
        Me.btnSum.Location = New System.Drawing.Point(1028, 102)
        Me.btnSum.MenuStrip = Nothing
        Me.btnSum.Name = "btnSum"
        Me.btnSum.Size = New System.Drawing.Size(20, 20)
        Me.btnSum.TabIndex = 44
        Me.btnSum.TabStop = False
        Me.btnSum.Text1 = Nothing
        Me.btnSum.Text2 = Nothing
        Me.btnSum.ToolTip = "Lấy số Tổng cộng chi tiết"
        '
        'prgProcPer
        '
        Me.prgProcPer.EnterMoveNextControl = True
        Me.prgProcPer.Location = New System.Drawing.Point(880, 56)
        Me.prgProcPer.Name = "prgProcPer"
        Me.prgProcPer.Properties.ReadOnly = True
        Me.prgProcPer.Properties.ShowTitle = True
        Me.prgProcPer.Properties.Step = 50
        Me.prgProcPer.Size = New System.Drawing.Size(168, 20)
        Me.prgProcPer.TabIndex = 30
        '
        'cmbProjID
        '
        Me.cmbProjID.ComboID = Nothing
        Me.cmbProjID.DataSource = Nothing
        Me.cmbProjID.EditValue = ""
        Me.cmbProjID.EnterMoveNextControl = True
        Me.cmbProjID.IsCanEdit = True
        Me.cmbProjID.IsMenuHide = False
        Me.cmbProjID.Location = New System.Drawing.Point(684, 33)
        Me.cmbProjID.MenuID = ""
        Me.cmbProjID.Name = "cmbProjID"
        Me.cmbProjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbProjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbProjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbProjID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbProjID.Properties.MaxLength = 10
        Me.cmbProjID.Properties.NullText = ""
        Me.cmbProjID.Size = New System.Drawing.Size(90, 20)
        Me.cmbProjID.TabIndex = 13
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(619, 36)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(37, 14)
        Me.LabelControl3.TabIndex = 12
        Me.LabelControl3.Text = "Dự án:"
        Me.LabelControl3.Text1 = Nothing
        Me.LabelControl3.Text2 = Nothing
        '
        'cldRequireDate
        '
        Me.cldRequireDate.EditValue = New Date(CType(0, Long))
        Me.cldRequireDate.EnterMoveNextControl = True
        Me.cldRequireDate.IsCanEdit = True
        Me.cldRequireDate.Location = New System.Drawing.Point(502, 10)
        Me.cldRequireDate.Name = "cldRequireDate"
        Me.cldRequireDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldRequireDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldRequireDate.Size = New System.Drawing.Size(100, 20)
        Me.cldRequireDate.TabIndex = 6
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(417, 13)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(78, 14)
        Me.LabelControl1.TabIndex = 5
        Me.LabelControl1.Text = "Ngày yêu cầu:"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        '
        'txtMRowID
        '
        Me.txtMRowID.EditValue = ""
        Me.txtMRowID.Enabled = False
        Me.txtMRowID.EnterMoveNextControl = True
        Me.txtMRowID.IsASCII = False
        Me.txtMRowID.IsCanEdit = True
        Me.txtMRowID.Location = New System.Drawing.Point(14, 125)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.MaxLength = 15
        Me.txtMRowID.Properties.ReadOnly = True
        Me.txtMRowID.Size = New System.Drawing.Size(30, 20)
        Me.txtMRowID.TabIndex = 21
        Me.txtMRowID.TabStop = False
        '
        'txtMemo2
        '
        Me.txtMemo2.EditValue = ""
        Me.txtMemo2.EnterMoveNextControl = True
        Me.txtMemo2.IsASCII = False
        Me.txtMemo2.IsCanEdit = True
        Me.txtMemo2.Location = New System.Drawing.Point(114, 125)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Properties.MaxLength = 250
        Me.txtMemo2.Size = New System.Drawing.Size(660, 20)
        Me.txtMemo2.TabIndex = 22
        '
        'txtMemo1
        '
        Me.txtMemo1.EditValue = ""
        Me.txtMemo1.EnterMoveNextControl = True
        Me.txtMemo1.IsASCII = False
        Me.txtMemo1.IsCanEdit = True
        Me.txtMemo1.Location = New System.Drawing.Point(114, 102)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Properties.MaxLength = 250
        Me.txtMemo1.Size = New System.Drawing.Size(660, 20)
        Me.txtMemo1.TabIndex = 20
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(14, 105)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl17.TabIndex = 19
        Me.LabelControl17.Text = "Diễn giải:"
        Me.LabelControl17.Text1 = Nothing
        Me.LabelControl17.Text2 = Nothing
        '
        'nudOrglRate
        '
        Me.nudOrglRate.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudOrglRate.EnterMoveNextControl = True
        Me.nudOrglRate.FormatString = "N2"
        Me.nudOrglRate.IsCanEdit = True
        Me.nudOrglRate.Location = New System.Drawing.Point(936, 79)
        Me.nudOrglRate.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudOrglRate.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudOrglRate.Name = "nudOrglRate"
        Me.nudOrglRate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudOrglRate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudOrglRate.Properties.DisplayFormat.FormatString = "N2"
        Me.nudOrglRate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOrglRate.Properties.EditFormat.FormatString = "N2"
        Me.nudOrglRate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOrglRate.Size = New System.Drawing.Size(112, 20)
        Me.nudOrglRate.TabIndex = 33
        '
        'cmbOrglID
        '
        Me.cmbOrglID.ComboID = Nothing
        Me.cmbOrglID.DataSource = Nothing
        Me.cmbOrglID.EditValue = ""
        Me.cmbOrglID.Enabled = False
        Me.cmbOrglID.EnterMoveNextControl = True
        Me.cmbOrglID.IsCanEdit = True
        Me.cmbOrglID.IsMenuHide = False
        Me.cmbOrglID.Location = New System.Drawing.Point(880, 79)
        Me.cmbOrglID.MenuID = ""
        Me.cmbOrglID.Name = "cmbOrglID"
        Me.cmbOrglID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOrglID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOrglID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbOrglID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbOrglID.Properties.NullText = ""
        Me.cmbOrglID.Size = New System.Drawing.Size(50, 20)
        Me.cmbOrglID.TabIndex = 32
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(783, 82)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl16.TabIndex = 31
        Me.LabelControl16.Text = "Mã nguyên tệ:"
        Me.LabelControl16.Text1 = Nothing
        Me.LabelControl16.Text2 = Nothing
        '
        'txtObjectName
        '
        Me.txtObjectName.EditValue = ""
        Me.txtObjectName.Enabled = False
        Me.txtObjectName.EnterMoveNextControl = True
        Me.txtObjectName.IsASCII = False
        Me.txtObjectName.IsCanEdit = False
        Me.txtObjectName.Location = New System.Drawing.Point(246, 56)
        Me.txtObjectName.Name = "txtObjectName"
        Me.txtObjectName.Properties.MaxLength = 200
        Me.txtObjectName.Properties.ReadOnly = True
        Me.txtObjectName.Size = New System.Drawing.Size(528, 20)
        Me.txtObjectName.TabIndex = 16
        '
        'cmbObjectID
        '
        Me.cmbObjectID.ComboID = Nothing
        Me.cmbObjectID.DataSource = Nothing
        Me.cmbObjectID.EditValue = ""
        Me.cmbObjectID.EnterMoveNextControl = True
        Me.cmbObjectID.IsCanEdit = True
        Me.cmbObjectID.IsMenuHide = False
        Me.cmbObjectID.Location = New System.Drawing.Point(114, 56)
        Me.cmbObjectID.MenuID = ""
        Me.cmbObjectID.Name = "cmbObjectID"
        Me.cmbObjectID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbObjectID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbObjectID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbObjectID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbObjectID.Properties.MaxLength = 20
        Me.cmbObjectID.Properties.NullText = ""
        Me.cmbObjectID.Size = New System.Drawing.Size(125, 20)
        Me.cmbObjectID.TabIndex = 15
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(14, 59)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(88, 14)
        Me.LabelControl15.TabIndex = 14
        Me.LabelControl15.Text = "Đơn vị/bộ phận:"
        Me.LabelControl15.Text1 = Nothing
        Me.LabelControl15.Text2 = Nothing
        '
        'cmbBranchID
        '
        Me.cmbBranchID.ComboID = Nothing
        Me.cmbBranchID.DataSource = Nothing
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(684, 10)
        Me.cmbBranchID.MenuID = ""
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 10
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(90, 20)
        Me.cmbBranchID.TabIndex = 8
        '
        'cldDocumentDate
        '
        Me.cldDocumentDate.EditValue = New Date(2017, 3, 10, 0, 0, 0, 0)
        Me.cldDocumentDate.EnterMoveNextControl = True
        Me.cldDocumentDate.IsCanEdit = True
        Me.cldDocumentDate.Location = New System.Drawing.Point(305, 10)
        Me.cldDocumentDate.Name = "cldDocumentDate"
        Me.cldDocumentDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Size = New System.Drawing.Size(100, 20)
        Me.cldDocumentDate.TabIndex = 4
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(619, 13)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl13.TabIndex = 7
        Me.LabelControl13.Text = "Đơn vị:"
        Me.LabelControl13.Text1 = Nothing
        Me.LabelControl13.Text2 = Nothing
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(246, 13)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl12.TabIndex = 3
        Me.LabelControl12.Text = "Ngày lập:"
        Me.LabelControl12.Text1 = Nothing
        Me.LabelControl12.Text2 = Nothing
        '
        'nudBaseAmt
        '
        Me.nudBaseAmt.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudBaseAmt.EnterMoveNextControl = True
        Me.nudBaseAmt.FormatString = "N0"
        Me.nudBaseAmt.IsCanEdit = True
        Me.nudBaseAmt.Location = New System.Drawing.Point(880, 125)
        Me.nudBaseAmt.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudBaseAmt.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudBaseAmt.Name = "nudBaseAmt"
        Me.nudBaseAmt.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudBaseAmt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudBaseAmt.Properties.DisplayFormat.FormatString = "N0"
        Me.nudBaseAmt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudBaseAmt.Properties.EditFormat.FormatString = "N0"
        Me.nudBaseAmt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudBaseAmt.Properties.ReadOnly = True
        Me.nudBaseAmt.Properties.ShowCloseButton = True
        Me.nudBaseAmt.Size = New System.Drawing.Size(142, 20)
        Me.nudBaseAmt.TabIndex = 37
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(783, 128)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl9.TabIndex = 36
        Me.LabelControl9.Text = "Tiền hạch toán:"
        Me.LabelControl9.Text1 = Nothing
        Me.LabelControl9.Text2 = Nothing
        '
        'nudOrglAmt
        '
        Me.nudOrglAmt.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudOrglAmt.EnterMoveNextControl = True
        Me.nudOrglAmt.FormatString = "N2"
        Me.nudOrglAmt.IsCanEdit = True
        Me.nudOrglAmt.Location = New System.Drawing.Point(880, 102)
        Me.nudOrglAmt.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudOrglAmt.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudOrglAmt.Name = "nudOrglAmt"
        Me.nudOrglAmt.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudOrglAmt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudOrglAmt.Properties.DisplayFormat.FormatString = "N2"
        Me.nudOrglAmt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOrglAmt.Properties.EditFormat.FormatString = "N2"
        Me.nudOrglAmt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOrglAmt.Properties.ShowCloseButton = True
        Me.nudOrglAmt.Size = New System.Drawing.Size(142, 20)
        Me.nudOrglAmt.TabIndex = 35
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(783, 105)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(89, 14)
        Me.LabelControl4.TabIndex = 34
        Me.LabelControl4.Text = "Tiền nguyên tệ:"
        Me.LabelControl4.Text1 = Nothing
        Me.LabelControl4.Text2 = Nothing
        '
        'cmbPRTypeID
        '
        Me.cmbPRTypeID.ComboID = Nothing
        Me.cmbPRTypeID.DataSource = Nothing
        Me.cmbPRTypeID.EditValue = ""
        Me.cmbPRTypeID.EnterMoveNextControl = True
        Me.cmbPRTypeID.IsCanEdit = True
        Me.cmbPRTypeID.IsMenuHide = False
        Me.cmbPRTypeID.Location = New System.Drawing.Point(114, 33)
        Me.cmbPRTypeID.MenuID = ""
        Me.cmbPRTypeID.Name = "cmbPRTypeID"
        Me.cmbPRTypeID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPRTypeID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPRTypeID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPRTypeID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbPRTypeID.Properties.MaxLength = 10
        Me.cmbPRTypeID.Properties.NullText = ""
        Me.cmbPRTypeID.Size = New System.Drawing.Size(125, 20)
        Me.cmbPRTypeID.TabIndex = 10
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(14, 37)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(81, 14)
        Me.LabelControl5.TabIndex = 9
        Me.LabelControl5.Text = "Lý do yêu cầu:"
        Me.LabelControl5.Text1 = Nothing
        Me.LabelControl5.Text2 = Nothing
        '
        'btnAutoID
        '
        Me.btnAutoID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAutoID.ImageOptions.Image = CType(resources.GetObject("btnAutoID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAutoID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnAutoID.IsCanEdit = False
        Me.btnAutoID.Location = New System.Drawing.Point(219, 10)
        Me.btnAutoID.MenuStrip = Nothing
        Me.btnAutoID.Name = "btnAutoID"
        Me.btnAutoID.Size = New System.Drawing.Size(20, 20)
        Me.btnAutoID.TabIndex = 2
        Me.btnAutoID.TabStop = False
        Me.btnAutoID.Text1 = Nothing
        Me.btnAutoID.Text2 = Nothing
        '
        'txtiClosedName
        '
        Me.txtiClosedName.EditValue = ""
        Me.txtiClosedName.Enabled = False
        Me.txtiClosedName.EnterMoveNextControl = True
        Me.txtiClosedName.IsASCII = False
        Me.txtiClosedName.IsCanEdit = False
        Me.txtiClosedName.Location = New System.Drawing.Point(936, 33)
        Me.txtiClosedName.Name = "txtiClosedName"
        Me.txtiClosedName.Properties.ReadOnly = True
        Me.txtiClosedName.Size = New System.Drawing.Size(112, 20)
        Me.txtiClosedName.TabIndex = 28
        '
        'cmbiClosed
        '
        Me.cmbiClosed.ComboID = Nothing
        Me.cmbiClosed.DataSource = Nothing
        Me.cmbiClosed.EditValue = ""
        Me.cmbiClosed.Enabled = False
        Me.cmbiClosed.EnterMoveNextControl = True
        Me.cmbiClosed.IsCanEdit = False
        Me.cmbiClosed.IsMenuHide = False
        Me.cmbiClosed.Location = New System.Drawing.Point(880, 33)
        Me.cmbiClosed.MenuID = ""
        Me.cmbiClosed.Name = "cmbiClosed"
        Me.cmbiClosed.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiClosed.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbiClosed.Properties.NullText = ""
        Me.cmbiClosed.Size = New System.Drawing.Size(50, 20)
        Me.cmbiClosed.TabIndex = 27
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(783, 13)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl8.TabIndex = 23
        Me.LabelControl8.Text = "T.trạng x.duyệt:"
        Me.LabelControl8.Text1 = Nothing
        Me.LabelControl8.Text2 = Nothing
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(783, 36)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl7.TabIndex = 26
        Me.LabelControl7.Text = "Trạng thái c.từ:"
        Me.LabelControl7.Text1 = Nothing
        Me.LabelControl7.Text2 = Nothing
        '
        'cmbiApp
        '
        Me.cmbiApp.ComboID = Nothing
        Me.cmbiApp.DataSource = Nothing
        Me.cmbiApp.EditValue = ""
        Me.cmbiApp.Enabled = False
        Me.cmbiApp.EnterMoveNextControl = True
        Me.cmbiApp.IsCanEdit = False
        Me.cmbiApp.IsMenuHide = False
        Me.cmbiApp.Location = New System.Drawing.Point(880, 10)
        Me.cmbiApp.MenuID = ""
        Me.cmbiApp.Name = "cmbiApp"
        Me.cmbiApp.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiApp.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbiApp.Properties.NullText = ""
        Me.cmbiApp.Size = New System.Drawing.Size(50, 20)
        Me.cmbiApp.TabIndex = 24
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(783, 59)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(82, 14)
        Me.LabelControl6.TabIndex = 29
        Me.LabelControl6.Text = "Tiến độ t.hiện:"
        Me.LabelControl6.Text1 = Nothing
        Me.LabelControl6.Text2 = Nothing
        '
        'txtPayer
        '
        Me.txtPayer.EditValue = ""
        Me.txtPayer.EnterMoveNextControl = True
        Me.txtPayer.IsASCII = False
        Me.txtPayer.IsCanEdit = True
        Me.txtPayer.Location = New System.Drawing.Point(114, 79)
        Me.txtPayer.Name = "txtPayer"
        Me.txtPayer.Properties.MaxLength = 250
        Me.txtPayer.Size = New System.Drawing.Size(660, 20)
        Me.txtPayer.TabIndex = 18
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(14, 82)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(83, 14)
        Me.LabelControl2.TabIndex = 17
        Me.LabelControl2.Text = "Người yêu cầu:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        '
        'txtPRTypeName
        '
        Me.txtPRTypeName.EditValue = ""
        Me.txtPRTypeName.Enabled = False
        Me.txtPRTypeName.EnterMoveNextControl = True
        Me.txtPRTypeName.IsASCII = False
        Me.txtPRTypeName.IsCanEdit = False
        Me.txtPRTypeName.Location = New System.Drawing.Point(246, 33)
        Me.txtPRTypeName.Name = "txtPRTypeName"
        Me.txtPRTypeName.Properties.MaxLength = 200
        Me.txtPRTypeName.Properties.ReadOnly = True
        Me.txtPRTypeName.Size = New System.Drawing.Size(356, 20)
        Me.txtPRTypeName.TabIndex = 11
        '
        'txtDocumentID
        '
        Me.txtDocumentID.EditValue = ""
        Me.txtDocumentID.EnterMoveNextControl = True
        Me.txtDocumentID.IsASCII = True
        Me.txtDocumentID.IsCanEdit = True
        Me.txtDocumentID.Location = New System.Drawing.Point(114, 10)
        Me.txtDocumentID.Name = "txtDocumentID"
        Me.txtDocumentID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtDocumentID.Properties.MaxLength = 15
        Me.txtDocumentID.Size = New System.Drawing.Size(102, 20)
        Me.txtDocumentID.TabIndex = 1
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(14, 13)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(74, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Số chứng từ:"
        Me.lbProjectID.Text1 = Nothing
        Me.lbProjectID.Text2 = Nothing
        '
        'txtiAppName
        '
        Me.txtiAppName.EditValue = ""
        Me.txtiAppName.Enabled = False
        Me.txtiAppName.EnterMoveNextControl = True
        Me.txtiAppName.IsASCII = False
        Me.txtiAppName.IsCanEdit = False
        Me.txtiAppName.Location = New System.Drawing.Point(936, 10)
        Me.txtiAppName.Name = "txtiAppName"
        Me.txtiAppName.Properties.ReadOnly = True
        Me.txtiAppName.Size = New System.Drawing.Size(112, 20)
        Me.txtiAppName.TabIndex = 25
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.grbObjBank)
        Me.XtraTabPage1.Controls.Add(Me.txtDocAttach)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl10)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(1052, 156)
        Me.XtraTabPage1.Text = "Thông tin khác"
        Me.XtraTabPage1.Text1 = Nothing
        Me.XtraTabPage1.Text2 = Nothing
        '
        'grbObjBank
        '
        Me.grbObjBank.Controls.Add(Me.btnObjBank)
        Me.grbObjBank.Controls.Add(Me.txtBankName)
        Me.grbObjBank.Controls.Add(Me.LabelControl14)
        Me.grbObjBank.Controls.Add(Me.txtBankNo)
        Me.grbObjBank.Controls.Add(Me.JS_Label1)
        Me.grbObjBank.IsCanEdit = False
        Me.grbObjBank.Location = New System.Drawing.Point(16, 36)
        Me.grbObjBank.Name = "grbObjBank"
        Me.grbObjBank.Size = New System.Drawing.Size(350, 86)
        Me.grbObjBank.TabIndex = 9
        Me.grbObjBank.Text = "Tài khoản thụ hưởng"
        Me.grbObjBank.Text1 = Nothing
        Me.grbObjBank.Text2 = Nothing
        Me.grbObjBank.Value = CType(0, Byte)
        '
        'btnObjBank
        '
        Me.btnObjBank.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnObjBank.IsCanEdit = False
        Me.btnObjBank.Location = New System.Drawing.Point(318, 30)
        Me.btnObjBank.MenuStrip = Nothing
        Me.btnObjBank.Name = "btnObjBank"
        Me.btnObjBank.Size = New System.Drawing.Size(20, 20)
        Me.btnObjBank.TabIndex = 2
        Me.btnObjBank.Text = "..."
        Me.btnObjBank.Text1 = Nothing
        Me.btnObjBank.Text2 = Nothing
        '
        'txtBankName
        '
        Me.txtBankName.EditValue = ""
        Me.txtBankName.Enabled = False
        Me.txtBankName.EnterMoveNextControl = True
        Me.txtBankName.IsASCII = False
        Me.txtBankName.IsCanEdit = False
        Me.txtBankName.Location = New System.Drawing.Point(83, 53)
        Me.txtBankName.Name = "txtBankName"
        Me.txtBankName.Size = New System.Drawing.Size(255, 20)
        Me.txtBankName.TabIndex = 4
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(5, 56)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(63, 14)
        Me.LabelControl14.TabIndex = 3
        Me.LabelControl14.Text = "Ngân hàng:"
        Me.LabelControl14.Text1 = Nothing
        Me.LabelControl14.Text2 = Nothing
        '
        'txtBankNo
        '
        Me.txtBankNo.EditValue = ""
        Me.txtBankNo.Enabled = False
        Me.txtBankNo.EnterMoveNextControl = True
        Me.txtBankNo.IsASCII = False
        Me.txtBankNo.IsCanEdit = False
        Me.txtBankNo.Location = New System.Drawing.Point(83, 30)
        Me.txtBankNo.Name = "txtBankNo"
        Me.txtBankNo.Size = New System.Drawing.Size(233, 20)
        Me.txtBankNo.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(5, 33)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(72, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Số tài khoản:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'txtDocAttach
        '
        Me.txtDocAttach.EditValue = ""
        Me.txtDocAttach.EnterMoveNextControl = True
        Me.txtDocAttach.IsASCII = False
        Me.txtDocAttach.IsCanEdit = True
        Me.txtDocAttach.Location = New System.Drawing.Point(132, 10)
        Me.txtDocAttach.Name = "txtDocAttach"
        Me.txtDocAttach.Properties.MaxLength = 250
        Me.txtDocAttach.Size = New System.Drawing.Size(234, 20)
        Me.txtDocAttach.TabIndex = 1
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(16, 13)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(111, 14)
        Me.LabelControl10.TabIndex = 0
        Me.LabelControl10.Text = "Chứng từ đính kèm:"
        Me.LabelControl10.Text1 = Nothing
        Me.LabelControl10.Text2 = Nothing
        '
        'pageList
        '
        Me.pageList.Controls.Add(Me.dgcList)
        Me.pageList.Name = "pageList"
        Me.pageList.Padding = New System.Windows.Forms.Padding(1)
        Me.pageList.Size = New System.Drawing.Size(1060, 634)
        Me.pageList.Text = "Danh sách"
        Me.pageList.Text1 = Nothing
        Me.pageList.Text2 = Nothing
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(57, 146)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Margin = New System.Windows.Forms.Padding(0)
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(341, 215)
        Me.dgcList.TabIndex = 0
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.CheckSelection = Nothing
        Me.dgvList.ColumnCheck = CType(resources.GetObject("dgvList.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvList.DeliLocked = CType(0, Byte)
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.GridID = Nothing
        Me.dgvList.IsCopyRight = False
        Me.dgvList.IsCustomSelection = False
        Me.dgvList.IsEnterFocus = False
        Me.dgvList.IsRowHeader = True
        Me.dgvList.MenuID = ""
        Me.dgvList.MouseMoving = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.SetFocusCol = 0
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText1 = "Thêm"
        Me.JS_ActionBar1.AddText2 = "Add"
        Me.JS_ActionBar1.AddVisible = True
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText1 = "Đóng"
        Me.JS_ActionBar1.CloseText2 = "Close"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText1 = "Xóa"
        Me.JS_ActionBar1.DelText2 = "Del"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText1 = "Sửa"
        Me.JS_ActionBar1.EditText2 = "Edit"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 693)
        Me.JS_ActionBar1.Margin = New System.Windows.Forms.Padding(0)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText1 = "Xem/In"
        Me.JS_ActionBar1.PrintText2 = "Print"
        Me.JS_ActionBar1.PrintVisible = True
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText1 = "Lưu"
        Me.JS_ActionBar1.SaveText2 = "Save"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1066, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoText2 = "UnSave"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'CB_frmRequire
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 733)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "CB_frmRequire"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Đề xuất chi"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbList.ResumeLayout(False)
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabList.ResumeLayout(False)
        Me.pageDoc.ResumeLayout(False)
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDetail.ResumeLayout(False)
        Me.pageDetail.ResumeLayout(False)
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpTools.ResumeLayout(False)
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbTool.ResumeLayout(False)
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageVat.ResumeLayout(False)
        CType(Me.dgcVat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvVat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCommon.ResumeLayout(False)
        Me.pageGeneral.ResumeLayout(False)
        Me.pageGeneral.PerformLayout()
        CType(Me.prgProcPer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbProjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldRequireDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldRequireDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOrglRate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbOrglID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbObjectID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDocumentDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDocumentDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBaseAmt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOrglAmt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPRTypeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiClosedName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPayer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPRTypeName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiAppName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage1.ResumeLayout(False)
        Me.XtraTabPage1.PerformLayout()
        CType(Me.grbObjBank, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbObjBank.ResumeLayout(False)
        Me.grbObjBank.PerformLayout()
        CType(Me.txtBankName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBankNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocAttach.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageList.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
