Partial Class PM_frmOrder
    Inherits Welvotro.Libs.JS_Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GroupBoxButton3 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim GroupBoxButton4 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim GroupBoxButton2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim GroupBoxButton1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PM_frmOrder))
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.tabList = New DevExpress.XtraTab.XtraTabControl()
        Me.pageList = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.flpTools = New DevExpress.Utils.FlyoutPanel()
        Me.grbTool = New Welvotro.Libs.JS_GroupControl()
        Me.btnTool = New Welvotro.Libs.JS_Button()
        Me.btnSum = New Welvotro.Libs.JS_Button()
        Me.btnGet = New Welvotro.Libs.JS_Button()
        Me.btnMulti = New Welvotro.Libs.JS_Button()
        Me.btnDebtBal = New Welvotro.Libs.JS_Button()
        Me.btnPrice = New Welvotro.Libs.JS_Button()
        Me.btnItemBal = New Welvotro.Libs.JS_Button()
        Me.btnExcel = New Welvotro.Libs.JS_Button()
        Me.grbBarcode = New Welvotro.Libs.JS_GroupControl()
        Me.txtPCID = New Welvotro.Libs.JS_TextButton()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.btnPCID = New Welvotro.Libs.JS_Button()
        Me.btnCSO = New Welvotro.Libs.JS_Button()
        Me.txtMPID = New Welvotro.Libs.JS_TextButton()
        Me.LabelControl19 = New Welvotro.Libs.JS_Label()
        Me.btnMPID = New Welvotro.Libs.JS_Button()
        Me.txtSOID = New Welvotro.Libs.JS_TextButton()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.btnSOID = New Welvotro.Libs.JS_Button()
        Me.txtPRID = New Welvotro.Libs.JS_TextButton()
        Me.txtPOID = New Welvotro.Libs.JS_TextButton()
        Me.LabelControl23 = New Welvotro.Libs.JS_Label()
        Me.btnPOID = New Welvotro.Libs.JS_Button()
        Me.LabelControl22 = New Welvotro.Libs.JS_Label()
        Me.btnPRID = New Welvotro.Libs.JS_Button()
        Me.pageItem = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcItem = New Welvotro.Libs.JS_GridControl()
        Me.dgbItem = New Welvotro.Libs.JS_GridBand()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.nudFactor3 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtUMID3 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.btnCalc = New Welvotro.Libs.JS_Button()
        Me.nudFactor1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtUMID2 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl48 = New Welvotro.Libs.JS_Label()
        Me.txtUMID1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl47 = New Welvotro.Libs.JS_Label()
        Me.txtUMID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl46 = New Welvotro.Libs.JS_Label()
        Me.txtItemID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl45 = New Welvotro.Libs.JS_Label()
        Me.pageDoc = New DevExpress.XtraTab.XtraTabPage()
        Me.tabDetail = New DevExpress.XtraTab.XtraTabControl()
        Me.pageTax = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcTax = New Welvotro.Libs.JS_GridControl()
        Me.dgbTax = New Welvotro.Libs.JS_GridBand()
        Me.tabEntry = New DevExpress.XtraTab.XtraTabControl()
        Me.pageGeneral = New DevExpress.XtraTab.XtraTabPage()
        Me.btnDefault = New Welvotro.Libs.JS_Button()
        Me.txtMemo2 = New Welvotro.Libs.JS_MemoText()
        Me.txtMemo1 = New Welvotro.Libs.JS_MemoText()
        Me.chkIsOSS = New Welvotro.Libs.JS_CheckBox()
        Me.slkStaffID = New Welvotro.Libs.JS_Search()
        Me.dgvStaffID = New Welvotro.Libs.JS_GridView()
        Me.slkDebtObjID = New Welvotro.Libs.JS_Search()
        Me.dgvDebtObjID = New Welvotro.Libs.JS_GridView()
        Me.slkObjectID = New Welvotro.Libs.JS_Search()
        Me.dgvObjectID = New Welvotro.Libs.JS_GridView()
        Me.btnObjID2 = New Welvotro.Libs.JS_Button()
        Me.btnObjID1 = New Welvotro.Libs.JS_Button()
        Me.prgPO = New DevExpress.XtraEditors.ProgressBarControl()
        Me.chkIsParent = New Welvotro.Libs.JS_CheckBox()
        Me.txtObjectName2 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl21 = New Welvotro.Libs.JS_Label()
        Me.btnRate = New Welvotro.Libs.JS_Button()
        Me.txtStaffName = New Welvotro.Libs.JS_TextBox()
        Me.txtObjectName1 = New Welvotro.Libs.JS_TextBox()
        Me.nudOrglRate = New Welvotro.Libs.JS_CalcEdit()
        Me.cmbOrglID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.cmbPaymentID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.txtiAppName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.btnAutoID = New Welvotro.Libs.JS_Button()
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox()
        Me.cldOrderDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.txtiClosedName = New Welvotro.Libs.JS_TextBox()
        Me.cmbiClosed = New Welvotro.Libs.JS_Combo()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.cmbiApp = New Welvotro.Libs.JS_Combo()
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtOrderID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.pageDev = New DevExpress.XtraTab.XtraTabPage()
        Me.btnBank = New Welvotro.Libs.JS_Button()
        Me.txtContractNo = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.btnAddr = New Welvotro.Libs.JS_Button()
        Me.btnContent = New Welvotro.Libs.JS_Button()
        Me.txtQuotationNo = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl18 = New Welvotro.Libs.JS_Label()
        Me.txtDevAddr = New Welvotro.Libs.JS_MemoText()
        Me.txtDevMobile = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl17 = New Welvotro.Libs.JS_Label()
        Me.txtDevTel = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl16 = New Welvotro.Libs.JS_Label()
        Me.txtDevReceiver = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl15 = New Welvotro.Libs.JS_Label()
        Me.txtDevDriver = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl14 = New Welvotro.Libs.JS_Label()
        Me.txtDevShipper = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl11 = New Welvotro.Libs.JS_Label()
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
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTools.SuspendLayout()
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbTool.SuspendLayout()
        CType(Me.grbBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbBarcode.SuspendLayout()
        CType(Me.txtPCID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMPID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSOID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPRID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPOID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageItem.SuspendLayout()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudFactor3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFactor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDoc.SuspendLayout()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDetail.SuspendLayout()
        Me.pageTax.SuspendLayout()
        CType(Me.dgcTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabEntry.SuspendLayout()
        Me.pageGeneral.SuspendLayout()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsOSS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkStaffID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvStaffID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkDebtObjID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDebtObjID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkObjectID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvObjectID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.prgPO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsParent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStaffName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOrglRate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOrglID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPaymentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiAppName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldOrderDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldOrderDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiClosedName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOrderID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDev.SuspendLayout()
        CType(Me.txtContractNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtQuotationNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevAddr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevMobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevTel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevReceiver.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevDriver.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevShipper.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grbList.CaptionImageOptions.Image = Global.Welvotro.PM.My.Resources.Resources.right_16x16
        Me.grbList.Controls.Add(Me.tabList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        GroupBoxButton3.Image = Global.Welvotro.PM.My.Resources.Resources.left_16x16
        GroupBoxButton4.Image = Global.Welvotro.PM.My.Resources.Resources.up2_16x16
        GroupBoxButton2.Image = Global.Welvotro.PM.My.Resources.Resources.viewsetting_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, GroupBoxButton3, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, GroupBoxButton4, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Setup", False, GroupBoxButton2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Thiết lập thông số nghiệp vụ", -1, True, Nothing, True, False, True, "Setup", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("", False, GroupBoxButton1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Thiết lập mã kho mặc định", -1, True, Nothing, True, False, True, "UDS", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(1070, 729)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "ĐƠN ĐẶT HÀNG"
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
        Me.dgcList.Location = New System.Drawing.Point(597, 13)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Margin = New System.Windows.Forms.Padding(0)
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(324, 221)
        Me.dgcList.TabIndex = 1
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        '
        'flpTools
        '
        Me.flpTools.AutoScroll = True
        Me.flpTools.Controls.Add(Me.grbTool)
        Me.flpTools.Controls.Add(Me.grbBarcode)
        Me.flpTools.Location = New System.Drawing.Point(357, 13)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Right
        Me.flpTools.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.Fade
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = False
        Me.flpTools.OwnerControl = Me.pageItem
        Me.flpTools.Size = New System.Drawing.Size(200, 570)
        Me.flpTools.TabIndex = 1
        '
        'grbTool
        '
        Me.grbTool.Controls.Add(Me.btnTool)
        Me.grbTool.Controls.Add(Me.btnSum)
        Me.grbTool.Controls.Add(Me.btnGet)
        Me.grbTool.Controls.Add(Me.btnMulti)
        Me.grbTool.Controls.Add(Me.btnDebtBal)
        Me.grbTool.Controls.Add(Me.btnPrice)
        Me.grbTool.Controls.Add(Me.btnItemBal)
        Me.grbTool.Controls.Add(Me.btnExcel)
        Me.grbTool.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbTool.IsCanEdit = False
        Me.grbTool.Location = New System.Drawing.Point(0, 264)
        Me.grbTool.Name = "grbTool"
        Me.grbTool.Size = New System.Drawing.Size(200, 199)
        Me.grbTool.TabIndex = 1
        Me.grbTool.Text = "Tiện ích"
        Me.grbTool.Value = CType(0, Byte)
        '
        'btnTool
        '
        Me.btnTool.Appearance.Options.UseTextOptions = True
        Me.btnTool.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnTool.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnTool.ImageOptions.Image = Global.Welvotro.PM.My.Resources.Resources.savepagesetup_16x16
        Me.btnTool.IsCanEdit = False
        Me.btnTool.Location = New System.Drawing.Point(14, 107)
        Me.btnTool.MenuStrip = Nothing
        Me.btnTool.Name = "btnTool"
        Me.btnTool.Size = New System.Drawing.Size(173, 23)
        Me.btnTool.TabIndex = 4
        Me.btnTool.Text = "Danh sách hàng gửi sửa "
        '
        'btnSum
        '
        Me.btnSum.Appearance.Options.UseTextOptions = True
        Me.btnSum.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnSum.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSum.ImageOptions.Image = CType(resources.GetObject("btnSum.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSum.IsCanEdit = False
        Me.btnSum.Location = New System.Drawing.Point(14, 135)
        Me.btnSum.MenuStrip = Nothing
        Me.btnSum.Name = "btnSum"
        Me.btnSum.Size = New System.Drawing.Size(173, 23)
        Me.btnSum.TabIndex = 5
        Me.btnSum.Text = "Tổng số lượng mặt hàng"
        '
        'btnGet
        '
        Me.btnGet.Appearance.Options.UseTextOptions = True
        Me.btnGet.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnGet.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnGet.ImageOptions.Image = CType(resources.GetObject("btnGet.ImageOptions.Image"), System.Drawing.Image)
        Me.btnGet.IsCanEdit = False
        Me.btnGet.Location = New System.Drawing.Point(14, 52)
        Me.btnGet.MenuStrip = Nothing
        Me.btnGet.Name = "btnGet"
        Me.btnGet.Size = New System.Drawing.Size(173, 23)
        Me.btnGet.TabIndex = 2
        Me.btnGet.Text = "Lấy dữ liệu từ phiếu khác"
        Me.btnGet.ToolTip = "Sao chép dữ liệu từ nghiệp vụ khác"
        '
        'btnMulti
        '
        Me.btnMulti.Appearance.Options.UseTextOptions = True
        Me.btnMulti.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnMulti.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnMulti.ImageOptions.Image = CType(resources.GetObject("btnMulti.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMulti.IsCanEdit = False
        Me.btnMulti.Location = New System.Drawing.Point(104, 25)
        Me.btnMulti.MenuStrip = Nothing
        Me.btnMulti.Name = "btnMulti"
        Me.btnMulti.Size = New System.Drawing.Size(83, 23)
        Me.btnMulti.TabIndex = 1
        Me.btnMulti.Text = "Tự chọn"
        Me.btnMulti.ToolTip = "Tự chọn nhanh nhiều mặt hang2"
        '
        'btnDebtBal
        '
        Me.btnDebtBal.Appearance.Options.UseTextOptions = True
        Me.btnDebtBal.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnDebtBal.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnDebtBal.ImageOptions.Image = CType(resources.GetObject("btnDebtBal.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDebtBal.IsCanEdit = False
        Me.btnDebtBal.Location = New System.Drawing.Point(104, 162)
        Me.btnDebtBal.MenuStrip = Nothing
        Me.btnDebtBal.Name = "btnDebtBal"
        Me.btnDebtBal.Size = New System.Drawing.Size(83, 23)
        Me.btnDebtBal.TabIndex = 7
        Me.btnDebtBal.Text = "Công nợ"
        '
        'btnPrice
        '
        Me.btnPrice.Appearance.Options.UseTextOptions = True
        Me.btnPrice.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnPrice.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnPrice.ImageOptions.Image = Global.Welvotro.PM.My.Resources.Resources.viewsetting_16x16
        Me.btnPrice.IsCanEdit = False
        Me.btnPrice.Location = New System.Drawing.Point(14, 79)
        Me.btnPrice.MenuStrip = Nothing
        Me.btnPrice.Name = "btnPrice"
        Me.btnPrice.Size = New System.Drawing.Size(173, 23)
        Me.btnPrice.TabIndex = 3
        Me.btnPrice.Text = "Áp giá theo chính sách giá"
        '
        'btnItemBal
        '
        Me.btnItemBal.Appearance.Options.UseTextOptions = True
        Me.btnItemBal.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnItemBal.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnItemBal.ImageOptions.Image = CType(resources.GetObject("btnItemBal.ImageOptions.Image"), System.Drawing.Image)
        Me.btnItemBal.IsCanEdit = False
        Me.btnItemBal.Location = New System.Drawing.Point(14, 162)
        Me.btnItemBal.MenuStrip = Nothing
        Me.btnItemBal.Name = "btnItemBal"
        Me.btnItemBal.Size = New System.Drawing.Size(83, 23)
        Me.btnItemBal.TabIndex = 6
        Me.btnItemBal.Text = "Tồn kho"
        '
        'btnExcel
        '
        Me.btnExcel.Appearance.Options.UseTextOptions = True
        Me.btnExcel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnExcel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnExcel.ImageOptions.Image = Global.Welvotro.PM.My.Resources.Resources.Excel
        Me.btnExcel.IsCanEdit = False
        Me.btnExcel.Location = New System.Drawing.Point(14, 25)
        Me.btnExcel.MenuStrip = Nothing
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(83, 23)
        Me.btnExcel.TabIndex = 0
        Me.btnExcel.Text = "Lấy Excel"
        Me.btnExcel.ToolTip = "Lấy dữ liệu từ file Excel"
        '
        'grbBarcode
        '
        Me.grbBarcode.Controls.Add(Me.txtPCID)
        Me.grbBarcode.Controls.Add(Me.JS_Label1)
        Me.grbBarcode.Controls.Add(Me.btnPCID)
        Me.grbBarcode.Controls.Add(Me.btnCSO)
        Me.grbBarcode.Controls.Add(Me.txtMPID)
        Me.grbBarcode.Controls.Add(Me.LabelControl19)
        Me.grbBarcode.Controls.Add(Me.btnMPID)
        Me.grbBarcode.Controls.Add(Me.txtSOID)
        Me.grbBarcode.Controls.Add(Me.LabelControl12)
        Me.grbBarcode.Controls.Add(Me.btnSOID)
        Me.grbBarcode.Controls.Add(Me.txtPRID)
        Me.grbBarcode.Controls.Add(Me.txtPOID)
        Me.grbBarcode.Controls.Add(Me.LabelControl23)
        Me.grbBarcode.Controls.Add(Me.btnPOID)
        Me.grbBarcode.Controls.Add(Me.LabelControl22)
        Me.grbBarcode.Controls.Add(Me.btnPRID)
        Me.grbBarcode.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbBarcode.IsCanEdit = False
        Me.grbBarcode.Location = New System.Drawing.Point(0, 0)
        Me.grbBarcode.Name = "grbBarcode"
        Me.grbBarcode.Size = New System.Drawing.Size(200, 264)
        Me.grbBarcode.TabIndex = 0
        Me.grbBarcode.Text = "Thừa hưởng dữ liệu"
        Me.grbBarcode.Value = CType(0, Byte)
        '
        'txtPCID
        '
        Me.txtPCID.EditValue = ""
        Me.txtPCID.EnterMoveNextControl = True
        Me.txtPCID.IsASCII = False
        Me.txtPCID.IsCanEdit = False
        Me.txtPCID.Location = New System.Drawing.Point(14, 81)
        Me.txtPCID.Name = "txtPCID"
        Me.txtPCID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPCID.Size = New System.Drawing.Size(150, 20)
        Me.txtPCID.TabIndex = 4
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(14, 65)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(94, 14)
        Me.JS_Label1.TabIndex = 3
        Me.JS_Label1.Text = "Phiếu so sánh giá"
        '
        'btnPCID
        '
        Me.btnPCID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnPCID.ImageOptions.Image = CType(resources.GetObject("btnPCID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPCID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.btnPCID.IsCanEdit = False
        Me.btnPCID.Location = New System.Drawing.Point(167, 81)
        Me.btnPCID.MenuStrip = Nothing
        Me.btnPCID.Name = "btnPCID"
        Me.btnPCID.Size = New System.Drawing.Size(20, 20)
        Me.btnPCID.TabIndex = 5
        '
        'btnCSO
        '
        Me.btnCSO.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCSO.ImageOptions.Image = Global.Welvotro.PM.My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCSO.IsCanEdit = False
        Me.btnCSO.Location = New System.Drawing.Point(14, 231)
        Me.btnCSO.MenuStrip = Nothing
        Me.btnCSO.Name = "btnCSO"
        Me.btnCSO.Size = New System.Drawing.Size(173, 23)
        Me.btnCSO.TabIndex = 15
        Me.btnCSO.Text = "Theo Định mức Đơn hàng"
        '
        'txtMPID
        '
        Me.txtMPID.EditValue = ""
        Me.txtMPID.EnterMoveNextControl = True
        Me.txtMPID.IsASCII = False
        Me.txtMPID.IsCanEdit = False
        Me.txtMPID.Location = New System.Drawing.Point(14, 205)
        Me.txtMPID.Name = "txtMPID"
        Me.txtMPID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtMPID.Size = New System.Drawing.Size(150, 20)
        Me.txtMPID.TabIndex = 13
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(14, 187)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(109, 14)
        Me.LabelControl19.TabIndex = 12
        Me.LabelControl19.Text = "Kế hoạch triển khai:"
        '
        'btnMPID
        '
        Me.btnMPID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnMPID.ImageOptions.Image = CType(resources.GetObject("btnMPID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMPID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.btnMPID.IsCanEdit = False
        Me.btnMPID.Location = New System.Drawing.Point(167, 205)
        Me.btnMPID.MenuStrip = Nothing
        Me.btnMPID.Name = "btnMPID"
        Me.btnMPID.Size = New System.Drawing.Size(20, 20)
        Me.btnMPID.TabIndex = 14
        '
        'txtSOID
        '
        Me.txtSOID.EditValue = ""
        Me.txtSOID.EnterMoveNextControl = True
        Me.txtSOID.IsASCII = False
        Me.txtSOID.IsCanEdit = False
        Me.txtSOID.Location = New System.Drawing.Point(14, 165)
        Me.txtSOID.Name = "txtSOID"
        Me.txtSOID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSOID.Size = New System.Drawing.Size(150, 20)
        Me.txtSOID.TabIndex = 10
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(14, 147)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl12.TabIndex = 9
        Me.LabelControl12.Text = "Đơn hàng (bán):"
        '
        'btnSOID
        '
        Me.btnSOID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSOID.ImageOptions.Image = CType(resources.GetObject("btnSOID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSOID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.btnSOID.IsCanEdit = False
        Me.btnSOID.Location = New System.Drawing.Point(167, 165)
        Me.btnSOID.MenuStrip = Nothing
        Me.btnSOID.Name = "btnSOID"
        Me.btnSOID.Size = New System.Drawing.Size(20, 20)
        Me.btnSOID.TabIndex = 11
        '
        'txtPRID
        '
        Me.txtPRID.EditValue = ""
        Me.txtPRID.EnterMoveNextControl = True
        Me.txtPRID.IsASCII = False
        Me.txtPRID.IsCanEdit = False
        Me.txtPRID.Location = New System.Drawing.Point(14, 39)
        Me.txtPRID.Name = "txtPRID"
        Me.txtPRID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPRID.Size = New System.Drawing.Size(150, 20)
        Me.txtPRID.TabIndex = 1
        '
        'txtPOID
        '
        Me.txtPOID.EditValue = ""
        Me.txtPOID.EnterMoveNextControl = True
        Me.txtPOID.IsASCII = False
        Me.txtPOID.IsCanEdit = False
        Me.txtPOID.Location = New System.Drawing.Point(14, 125)
        Me.txtPOID.Name = "txtPOID"
        Me.txtPOID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPOID.Size = New System.Drawing.Size(150, 20)
        Me.txtPOID.TabIndex = 7
        '
        'LabelControl23
        '
        Me.LabelControl23.Location = New System.Drawing.Point(14, 107)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(98, 14)
        Me.LabelControl23.TabIndex = 6
        Me.LabelControl23.Text = "Đơn đ.hàng tổng:"
        '
        'btnPOID
        '
        Me.btnPOID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnPOID.ImageOptions.Image = CType(resources.GetObject("btnPOID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPOID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.btnPOID.IsCanEdit = False
        Me.btnPOID.Location = New System.Drawing.Point(167, 125)
        Me.btnPOID.MenuStrip = Nothing
        Me.btnPOID.Name = "btnPOID"
        Me.btnPOID.Size = New System.Drawing.Size(20, 20)
        Me.btnPOID.TabIndex = 8
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(14, 23)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(107, 14)
        Me.LabelControl22.TabIndex = 0
        Me.LabelControl22.Text = "Yêu cầu mua hàng:"
        '
        'btnPRID
        '
        Me.btnPRID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnPRID.ImageOptions.Image = CType(resources.GetObject("btnPRID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPRID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.btnPRID.IsCanEdit = False
        Me.btnPRID.Location = New System.Drawing.Point(167, 39)
        Me.btnPRID.MenuStrip = Nothing
        Me.btnPRID.Name = "btnPRID"
        Me.btnPRID.Size = New System.Drawing.Size(20, 20)
        Me.btnPRID.TabIndex = 2
        '
        'pageItem
        '
        Me.pageItem.Controls.Add(Me.dgcItem)
        Me.pageItem.Controls.Add(Me.JS_PanelControl1)
        Me.pageItem.Margin = New System.Windows.Forms.Padding(0)
        Me.pageItem.Name = "pageItem"
        Me.pageItem.Padding = New System.Windows.Forms.Padding(1)
        Me.pageItem.Size = New System.Drawing.Size(1060, 419)
        Me.pageItem.Text = "Mặt hàng"
        '
        'dgcItem
        '
        Me.dgcItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcItem.Location = New System.Drawing.Point(1, 1)
        Me.dgcItem.MainView = Me.dgbItem
        Me.dgcItem.Name = "dgcItem"
        Me.dgcItem.Size = New System.Drawing.Size(1058, 387)
        Me.dgcItem.TabIndex = 0
        Me.dgcItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbItem})
        '
        'dgbItem
        '
        Me.dgbItem.GridControl = Me.dgcItem
        Me.dgbItem.IsCustomSelection = False
        Me.dgbItem.Name = "dgbItem"
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.nudFactor3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.btnCalc)
        Me.JS_PanelControl1.Controls.Add(Me.nudFactor1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl48)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl47)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl46)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl45)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(1, 388)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1058, 30)
        Me.JS_PanelControl1.TabIndex = 1
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'nudFactor3
        '
        Me.nudFactor3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor3.Enabled = False
        Me.nudFactor3.EnterMoveNextControl = True
        Me.nudFactor3.FormatString = "N4"
        Me.nudFactor3.IsCanEdit = False
        Me.nudFactor3.Location = New System.Drawing.Point(926, 5)
        Me.nudFactor3.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor3.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor3.Name = "nudFactor3"
        Me.nudFactor3.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFactor3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFactor3.Properties.Appearance.Options.UseFont = True
        Me.nudFactor3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudFactor3.Properties.DisplayFormat.FormatString = "N4"
        Me.nudFactor3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor3.Properties.EditFormat.FormatString = "N4"
        Me.nudFactor3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor3.Properties.ReadOnly = True
        Me.nudFactor3.Properties.ShowCloseButton = True
        Me.nudFactor3.Size = New System.Drawing.Size(90, 20)
        Me.nudFactor3.TabIndex = 20
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(854, 8)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label4.TabIndex = 19
        Me.JS_Label4.Text = "Hệ số 1->3:"
        '
        'txtUMID3
        '
        Me.txtUMID3.EditValue = ""
        Me.txtUMID3.EnterMoveNextControl = True
        Me.txtUMID3.IsASCII = False
        Me.txtUMID3.IsCanEdit = True
        Me.txtUMID3.Location = New System.Drawing.Point(621, 5)
        Me.txtUMID3.Name = "txtUMID3"
        Me.txtUMID3.Properties.MaxLength = 200
        Me.txtUMID3.Properties.ReadOnly = True
        Me.txtUMID3.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID3.TabIndex = 18
        Me.txtUMID3.TabStop = False
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(581, 8)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(34, 14)
        Me.JS_Label3.TabIndex = 17
        Me.JS_Label3.Text = "Đvt 3:"
        '
        'btnCalc
        '
        Me.btnCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Appearance.Options.UseFont = True
        Me.btnCalc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc.ImageOptions.Image = Global.Welvotro.PM.My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalc.IsCanEdit = False
        Me.btnCalc.Location = New System.Drawing.Point(1020, 5)
        Me.btnCalc.MenuStrip = Nothing
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(24, 20)
        Me.btnCalc.TabIndex = 16
        Me.btnCalc.TabStop = False
        Me.btnCalc.ToolTip = "Tính lại số lượng 2, 3 theo số lượng 1."
        '
        'nudFactor1
        '
        Me.nudFactor1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor1.Enabled = False
        Me.nudFactor1.EnterMoveNextControl = True
        Me.nudFactor1.FormatString = "N4"
        Me.nudFactor1.IsCanEdit = False
        Me.nudFactor1.Location = New System.Drawing.Point(758, 5)
        Me.nudFactor1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor1.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor1.Name = "nudFactor1"
        Me.nudFactor1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFactor1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFactor1.Properties.Appearance.Options.UseFont = True
        Me.nudFactor1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudFactor1.Properties.DisplayFormat.FormatString = "N4"
        Me.nudFactor1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor1.Properties.EditFormat.FormatString = "N4"
        Me.nudFactor1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor1.Properties.ReadOnly = True
        Me.nudFactor1.Properties.ShowCloseButton = True
        Me.nudFactor1.Size = New System.Drawing.Size(90, 20)
        Me.nudFactor1.TabIndex = 15
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(686, 8)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label2.TabIndex = 14
        Me.JS_Label2.Text = "Hệ số 1->2:"
        '
        'txtUMID2
        '
        Me.txtUMID2.EditValue = ""
        Me.txtUMID2.EnterMoveNextControl = True
        Me.txtUMID2.IsASCII = False
        Me.txtUMID2.IsCanEdit = True
        Me.txtUMID2.Location = New System.Drawing.Point(515, 5)
        Me.txtUMID2.Name = "txtUMID2"
        Me.txtUMID2.Properties.MaxLength = 200
        Me.txtUMID2.Properties.ReadOnly = True
        Me.txtUMID2.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID2.TabIndex = 7
        Me.txtUMID2.TabStop = False
        '
        'LabelControl48
        '
        Me.LabelControl48.Location = New System.Drawing.Point(475, 8)
        Me.LabelControl48.Name = "LabelControl48"
        Me.LabelControl48.Size = New System.Drawing.Size(34, 14)
        Me.LabelControl48.TabIndex = 6
        Me.LabelControl48.Text = "Đvt 2:"
        '
        'txtUMID1
        '
        Me.txtUMID1.EditValue = ""
        Me.txtUMID1.EnterMoveNextControl = True
        Me.txtUMID1.IsASCII = False
        Me.txtUMID1.IsCanEdit = True
        Me.txtUMID1.Location = New System.Drawing.Point(410, 5)
        Me.txtUMID1.Name = "txtUMID1"
        Me.txtUMID1.Properties.MaxLength = 200
        Me.txtUMID1.Properties.ReadOnly = True
        Me.txtUMID1.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID1.TabIndex = 5
        Me.txtUMID1.TabStop = False
        '
        'LabelControl47
        '
        Me.LabelControl47.Location = New System.Drawing.Point(370, 8)
        Me.LabelControl47.Name = "LabelControl47"
        Me.LabelControl47.Size = New System.Drawing.Size(34, 14)
        Me.LabelControl47.TabIndex = 4
        Me.LabelControl47.Text = "Đvt 1:"
        '
        'txtUMID
        '
        Me.txtUMID.EditValue = ""
        Me.txtUMID.EnterMoveNextControl = True
        Me.txtUMID.IsASCII = False
        Me.txtUMID.IsCanEdit = True
        Me.txtUMID.Location = New System.Drawing.Point(304, 5)
        Me.txtUMID.Name = "txtUMID"
        Me.txtUMID.Properties.MaxLength = 200
        Me.txtUMID.Properties.ReadOnly = True
        Me.txtUMID.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID.TabIndex = 3
        Me.txtUMID.TabStop = False
        '
        'LabelControl46
        '
        Me.LabelControl46.Location = New System.Drawing.Point(248, 8)
        Me.LabelControl46.Name = "LabelControl46"
        Me.LabelControl46.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl46.TabIndex = 2
        Me.LabelControl46.Text = "Đvt mua:"
        '
        'txtItemID
        '
        Me.txtItemID.EditValue = ""
        Me.txtItemID.EnterMoveNextControl = True
        Me.txtItemID.IsASCII = False
        Me.txtItemID.IsCanEdit = True
        Me.txtItemID.Location = New System.Drawing.Point(73, 5)
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.Properties.MaxLength = 200
        Me.txtItemID.Properties.ReadOnly = True
        Me.txtItemID.Size = New System.Drawing.Size(170, 20)
        Me.txtItemID.TabIndex = 1
        Me.txtItemID.TabStop = False
        '
        'LabelControl45
        '
        Me.LabelControl45.Location = New System.Drawing.Point(12, 8)
        Me.LabelControl45.Name = "LabelControl45"
        Me.LabelControl45.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl45.TabIndex = 0
        Me.LabelControl45.Text = "Mặt hàng:"
        '
        'pageDoc
        '
        Me.pageDoc.Controls.Add(Me.tabDetail)
        Me.pageDoc.Controls.Add(Me.tabEntry)
        Me.pageDoc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pageDoc.Name = "pageDoc"
        Me.pageDoc.Padding = New System.Windows.Forms.Padding(1)
        Me.pageDoc.Size = New System.Drawing.Size(1064, 639)
        Me.pageDoc.Text = "Chứng từ"
        '
        'tabDetail
        '
        Me.tabDetail.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions3.Location = DevExpress.XtraEditors.ImageLocation.TopRight
        Me.tabDetail.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Tiện ích", -1, True, True, EditorButtonImageOptions3, SerializableAppearanceObject1, "", "Tool", Nothing)})
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(1, 193)
        Me.tabDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageItem
        Me.tabDetail.Size = New System.Drawing.Size(1062, 445)
        Me.tabDetail.TabIndex = 1
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageItem, Me.pageTax})
        '
        'pageTax
        '
        Me.pageTax.Controls.Add(Me.dgcTax)
        Me.pageTax.Name = "pageTax"
        Me.pageTax.Size = New System.Drawing.Size(1060, 419)
        Me.pageTax.Text = "Chiết khấu, thuế"
        '
        'dgcTax
        '
        Me.dgcTax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcTax.Location = New System.Drawing.Point(0, 0)
        Me.dgcTax.MainView = Me.dgbTax
        Me.dgcTax.Name = "dgcTax"
        Me.dgcTax.Size = New System.Drawing.Size(1060, 419)
        Me.dgcTax.TabIndex = 1
        Me.dgcTax.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbTax})
        '
        'dgbTax
        '
        Me.dgbTax.GridControl = Me.dgcTax
        Me.dgbTax.IsCustomSelection = False
        Me.dgbTax.Name = "dgbTax"
        '
        'tabEntry
        '
        Me.tabEntry.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions4.Image = Global.Welvotro.PM.My.Resources.Resources.refresh_16x16
        Me.tabEntry.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions4, SerializableAppearanceObject2, "Tải lại danh mục hàng", "Reload", Nothing)})
        Me.tabEntry.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabEntry.Location = New System.Drawing.Point(1, 1)
        Me.tabEntry.Margin = New System.Windows.Forms.Padding(0)
        Me.tabEntry.MultiLine = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabEntry.Name = "tabEntry"
        Me.tabEntry.RightToLeftLayout = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabEntry.SelectedTabPage = Me.pageGeneral
        Me.tabEntry.Size = New System.Drawing.Size(1062, 192)
        Me.tabEntry.TabIndex = 0
        Me.tabEntry.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGeneral, Me.pageDev})
        '
        'pageGeneral
        '
        Me.pageGeneral.AutoScroll = True
        Me.pageGeneral.Controls.Add(Me.btnDefault)
        Me.pageGeneral.Controls.Add(Me.txtMemo2)
        Me.pageGeneral.Controls.Add(Me.txtMemo1)
        Me.pageGeneral.Controls.Add(Me.chkIsOSS)
        Me.pageGeneral.Controls.Add(Me.slkStaffID)
        Me.pageGeneral.Controls.Add(Me.slkDebtObjID)
        Me.pageGeneral.Controls.Add(Me.slkObjectID)
        Me.pageGeneral.Controls.Add(Me.btnObjID2)
        Me.pageGeneral.Controls.Add(Me.btnObjID1)
        Me.pageGeneral.Controls.Add(Me.prgPO)
        Me.pageGeneral.Controls.Add(Me.chkIsParent)
        Me.pageGeneral.Controls.Add(Me.txtObjectName2)
        Me.pageGeneral.Controls.Add(Me.LabelControl21)
        Me.pageGeneral.Controls.Add(Me.btnRate)
        Me.pageGeneral.Controls.Add(Me.txtStaffName)
        Me.pageGeneral.Controls.Add(Me.txtObjectName1)
        Me.pageGeneral.Controls.Add(Me.nudOrglRate)
        Me.pageGeneral.Controls.Add(Me.cmbOrglID)
        Me.pageGeneral.Controls.Add(Me.LabelControl6)
        Me.pageGeneral.Controls.Add(Me.cmbPaymentID)
        Me.pageGeneral.Controls.Add(Me.LabelControl10)
        Me.pageGeneral.Controls.Add(Me.LabelControl5)
        Me.pageGeneral.Controls.Add(Me.txtiAppName)
        Me.pageGeneral.Controls.Add(Me.LabelControl3)
        Me.pageGeneral.Controls.Add(Me.btnAutoID)
        Me.pageGeneral.Controls.Add(Me.txtMRowID)
        Me.pageGeneral.Controls.Add(Me.cldOrderDate)
        Me.pageGeneral.Controls.Add(Me.LabelControl9)
        Me.pageGeneral.Controls.Add(Me.txtiClosedName)
        Me.pageGeneral.Controls.Add(Me.cmbiClosed)
        Me.pageGeneral.Controls.Add(Me.LabelControl8)
        Me.pageGeneral.Controls.Add(Me.LabelControl7)
        Me.pageGeneral.Controls.Add(Me.cmbiApp)
        Me.pageGeneral.Controls.Add(Me.cmbBranchID)
        Me.pageGeneral.Controls.Add(Me.LabelControl4)
        Me.pageGeneral.Controls.Add(Me.LabelControl2)
        Me.pageGeneral.Controls.Add(Me.LabelControl1)
        Me.pageGeneral.Controls.Add(Me.txtOrderID)
        Me.pageGeneral.Controls.Add(Me.lbProjectID)
        Me.pageGeneral.Margin = New System.Windows.Forms.Padding(0)
        Me.pageGeneral.Name = "pageGeneral"
        Me.pageGeneral.Padding = New System.Windows.Forms.Padding(1)
        Me.pageGeneral.Size = New System.Drawing.Size(1060, 166)
        Me.pageGeneral.Text = "Thông tin chung"
        '
        'btnDefault
        '
        Me.btnDefault.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefault.Appearance.Options.UseFont = True
        Me.btnDefault.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnDefault.ImageOptions.Image = Global.Welvotro.PM.My.Resources.Resources.download_16x16
        Me.btnDefault.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.btnDefault.IsCanEdit = True
        Me.btnDefault.Location = New System.Drawing.Point(582, 10)
        Me.btnDefault.MenuStrip = Nothing
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(20, 20)
        Me.btnDefault.TabIndex = 7
        Me.btnDefault.TabStop = False
        Me.btnDefault.ToolTip = "Áp dữ liệu mặc định"
        '
        'txtMemo2
        '
        Me.txtMemo2.EditValue = ""
        Me.txtMemo2.EnterMoveNextControl = True
        Me.txtMemo2.IsCanEdit = True
        Me.txtMemo2.Location = New System.Drawing.Point(433, 102)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemo2.Properties.Appearance.Options.UseFont = True
        Me.txtMemo2.Properties.MaxLength = 250
        Me.txtMemo2.Size = New System.Drawing.Size(169, 50)
        Me.txtMemo2.TabIndex = 23
        Me.txtMemo2.ToolTip = "Nhấn giữ Ctrl+Enter để xuống dòng."
        '
        'txtMemo1
        '
        Me.txtMemo1.EditValue = ""
        Me.txtMemo1.EnterMoveNextControl = True
        Me.txtMemo1.IsCanEdit = True
        Me.txtMemo1.Location = New System.Drawing.Point(104, 102)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemo1.Properties.Appearance.Options.UseFont = True
        Me.txtMemo1.Properties.MaxLength = 250
        Me.txtMemo1.Size = New System.Drawing.Size(323, 50)
        Me.txtMemo1.TabIndex = 22
        Me.txtMemo1.ToolTip = "Nhấn giữ Ctrl+Enter để xuống dòng."
        '
        'chkIsOSS
        '
        Me.chkIsOSS.EnterMoveNextControl = True
        Me.chkIsOSS.IsCanEdit = True
        Me.chkIsOSS.Location = New System.Drawing.Point(611, 125)
        Me.chkIsOSS.Name = "chkIsOSS"
        Me.chkIsOSS.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsOSS.Properties.Appearance.Options.UseFont = True
        Me.chkIsOSS.Properties.AutoHeight = False
        Me.chkIsOSS.Properties.AutoWidth = True
        Me.chkIsOSS.Properties.Caption = "Là Đơn đặt dv sửa chữa"
        Me.chkIsOSS.Size = New System.Drawing.Size(154, 20)
        Me.chkIsOSS.TabIndex = 37
        Me.chkIsOSS.Value = 0
        '
        'slkStaffID
        '
        Me.slkStaffID.EnterMoveNextControl = True
        Me.slkStaffID.IsCanEdit = True
        Me.slkStaffID.IsMenuHide = False
        Me.slkStaffID.Location = New System.Drawing.Point(104, 79)
        Me.slkStaffID.Name = "slkStaffID"
        Me.slkStaffID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkStaffID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkStaffID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.slkStaffID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkStaffID.Properties.NullText = ""
        Me.slkStaffID.Properties.PopupView = Me.dgvStaffID
        Me.slkStaffID.Size = New System.Drawing.Size(120, 20)
        Me.slkStaffID.TabIndex = 17
        '
        'dgvStaffID
        '
        Me.dgvStaffID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvStaffID.Name = "dgvStaffID"
        Me.dgvStaffID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvStaffID.OptionsView.ShowGroupPanel = False
        '
        'slkDebtObjID
        '
        Me.slkDebtObjID.EnterMoveNextControl = True
        Me.slkDebtObjID.IsCanEdit = True
        Me.slkDebtObjID.IsMenuHide = False
        Me.slkDebtObjID.Location = New System.Drawing.Point(104, 56)
        Me.slkDebtObjID.Name = "slkDebtObjID"
        Me.slkDebtObjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDebtObjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDebtObjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.slkDebtObjID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkDebtObjID.Properties.NullText = ""
        Me.slkDebtObjID.Properties.PopupView = Me.dgvDebtObjID
        Me.slkDebtObjID.Size = New System.Drawing.Size(120, 20)
        Me.slkDebtObjID.TabIndex = 13
        '
        'dgvDebtObjID
        '
        Me.dgvDebtObjID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvDebtObjID.Name = "dgvDebtObjID"
        Me.dgvDebtObjID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvDebtObjID.OptionsView.ShowGroupPanel = False
        '
        'slkObjectID
        '
        Me.slkObjectID.EnterMoveNextControl = True
        Me.slkObjectID.IsCanEdit = True
        Me.slkObjectID.IsMenuHide = False
        Me.slkObjectID.Location = New System.Drawing.Point(104, 33)
        Me.slkObjectID.Name = "slkObjectID"
        Me.slkObjectID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkObjectID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkObjectID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.slkObjectID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkObjectID.Properties.NullText = ""
        Me.slkObjectID.Properties.PopupView = Me.dgvObjectID
        Me.slkObjectID.Size = New System.Drawing.Size(120, 20)
        Me.slkObjectID.TabIndex = 9
        '
        'dgvObjectID
        '
        Me.dgvObjectID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvObjectID.Name = "dgvObjectID"
        Me.dgvObjectID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvObjectID.OptionsView.ShowGroupPanel = False
        '
        'btnObjID2
        '
        Me.btnObjID2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnObjID2.ImageOptions.Image = CType(resources.GetObject("btnObjID2.ImageOptions.Image"), System.Drawing.Image)
        Me.btnObjID2.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.btnObjID2.IsCanEdit = False
        Me.btnObjID2.Location = New System.Drawing.Point(582, 56)
        Me.btnObjID2.MenuStrip = Nothing
        Me.btnObjID2.Name = "btnObjID2"
        Me.btnObjID2.Size = New System.Drawing.Size(20, 20)
        Me.btnObjID2.TabIndex = 15
        Me.btnObjID2.TabStop = False
        Me.btnObjID2.ToolTip = "Đổi đối tượng hóa đơn"
        '
        'btnObjID1
        '
        Me.btnObjID1.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnObjID1.ImageOptions.Image = CType(resources.GetObject("btnObjID1.ImageOptions.Image"), System.Drawing.Image)
        Me.btnObjID1.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.btnObjID1.IsCanEdit = False
        Me.btnObjID1.Location = New System.Drawing.Point(582, 33)
        Me.btnObjID1.MenuStrip = Nothing
        Me.btnObjID1.Name = "btnObjID1"
        Me.btnObjID1.Size = New System.Drawing.Size(20, 20)
        Me.btnObjID1.TabIndex = 11
        Me.btnObjID1.TabStop = False
        Me.btnObjID1.ToolTip = "Đổi đối tượng giao dịch"
        '
        'prgPO
        '
        Me.prgPO.EnterMoveNextControl = True
        Me.prgPO.Location = New System.Drawing.Point(707, 56)
        Me.prgPO.Name = "prgPO"
        Me.prgPO.Properties.ReadOnly = True
        Me.prgPO.Properties.ShowTitle = True
        Me.prgPO.Properties.Step = 50
        Me.prgPO.Size = New System.Drawing.Size(172, 20)
        Me.prgPO.TabIndex = 31
        Me.prgPO.ToolTip = "Tiến độ nhận hàng"
        '
        'chkIsParent
        '
        Me.chkIsParent.EnterMoveNextControl = True
        Me.chkIsParent.IsCanEdit = True
        Me.chkIsParent.Location = New System.Drawing.Point(611, 102)
        Me.chkIsParent.Name = "chkIsParent"
        Me.chkIsParent.Properties.AutoHeight = False
        Me.chkIsParent.Properties.AutoWidth = True
        Me.chkIsParent.Properties.Caption = "Là Đơn đặt hàng tổng"
        Me.chkIsParent.Size = New System.Drawing.Size(144, 20)
        Me.chkIsParent.TabIndex = 36
        Me.chkIsParent.Value = 0
        '
        'txtObjectName2
        '
        Me.txtObjectName2.EditValue = ""
        Me.txtObjectName2.Enabled = False
        Me.txtObjectName2.EnterMoveNextControl = True
        Me.txtObjectName2.IsASCII = False
        Me.txtObjectName2.IsCanEdit = False
        Me.txtObjectName2.Location = New System.Drawing.Point(226, 56)
        Me.txtObjectName2.Name = "txtObjectName2"
        Me.txtObjectName2.Properties.MaxLength = 200
        Me.txtObjectName2.Properties.ReadOnly = True
        Me.txtObjectName2.Size = New System.Drawing.Size(349, 20)
        Me.txtObjectName2.TabIndex = 14
        Me.txtObjectName2.TabStop = False
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(15, 59)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl21.TabIndex = 12
        Me.LabelControl21.Text = "Đối tượng hđ:"
        '
        'btnRate
        '
        Me.btnRate.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnRate.ImageOptions.Image = CType(resources.GetObject("btnRate.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRate.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.btnRate.IsCanEdit = False
        Me.btnRate.Location = New System.Drawing.Point(859, 79)
        Me.btnRate.MenuStrip = Nothing
        Me.btnRate.Name = "btnRate"
        Me.btnRate.Size = New System.Drawing.Size(20, 20)
        Me.btnRate.TabIndex = 35
        Me.btnRate.TabStop = False
        '
        'txtStaffName
        '
        Me.txtStaffName.EditValue = ""
        Me.txtStaffName.Enabled = False
        Me.txtStaffName.EnterMoveNextControl = True
        Me.txtStaffName.IsASCII = False
        Me.txtStaffName.IsCanEdit = False
        Me.txtStaffName.Location = New System.Drawing.Point(226, 79)
        Me.txtStaffName.Name = "txtStaffName"
        Me.txtStaffName.Properties.MaxLength = 200
        Me.txtStaffName.Properties.ReadOnly = True
        Me.txtStaffName.Size = New System.Drawing.Size(201, 20)
        Me.txtStaffName.TabIndex = 18
        Me.txtStaffName.TabStop = False
        '
        'txtObjectName1
        '
        Me.txtObjectName1.EditValue = ""
        Me.txtObjectName1.Enabled = False
        Me.txtObjectName1.EnterMoveNextControl = True
        Me.txtObjectName1.IsASCII = False
        Me.txtObjectName1.IsCanEdit = False
        Me.txtObjectName1.Location = New System.Drawing.Point(226, 33)
        Me.txtObjectName1.Name = "txtObjectName1"
        Me.txtObjectName1.Properties.MaxLength = 200
        Me.txtObjectName1.Properties.ReadOnly = True
        Me.txtObjectName1.Size = New System.Drawing.Size(349, 20)
        Me.txtObjectName1.TabIndex = 10
        Me.txtObjectName1.TabStop = False
        '
        'nudOrglRate
        '
        Me.nudOrglRate.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudOrglRate.Enabled = False
        Me.nudOrglRate.EnterMoveNextControl = True
        Me.nudOrglRate.FormatString = "N2"
        Me.nudOrglRate.IsCanEdit = False
        Me.nudOrglRate.Location = New System.Drawing.Point(759, 79)
        Me.nudOrglRate.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudOrglRate.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudOrglRate.Name = "nudOrglRate"
        Me.nudOrglRate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudOrglRate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudOrglRate.Properties.DisplayFormat.FormatString = "N2"
        Me.nudOrglRate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOrglRate.Properties.EditFormat.FormatString = "N2"
        Me.nudOrglRate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOrglRate.Properties.ShowCloseButton = True
        Me.nudOrglRate.Size = New System.Drawing.Size(97, 20)
        Me.nudOrglRate.TabIndex = 34
        '
        'cmbOrglID
        '
        Me.cmbOrglID.EditValue = ""
        Me.cmbOrglID.Enabled = False
        Me.cmbOrglID.EnterMoveNextControl = True
        Me.cmbOrglID.IsCanEdit = True
        Me.cmbOrglID.IsMenuHide = False
        Me.cmbOrglID.Location = New System.Drawing.Point(707, 79)
        Me.cmbOrglID.Name = "cmbOrglID"
        Me.cmbOrglID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOrglID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOrglID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.cmbOrglID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbOrglID.Properties.NullText = ""
        Me.cmbOrglID.Size = New System.Drawing.Size(50, 20)
        Me.cmbOrglID.TabIndex = 33
        Me.cmbOrglID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(611, 82)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl6.TabIndex = 32
        Me.LabelControl6.Text = "Mã nguyên tệ:"
        '
        'cmbPaymentID
        '
        Me.cmbPaymentID.EditValue = ""
        Me.cmbPaymentID.EnterMoveNextControl = True
        Me.cmbPaymentID.IsCanEdit = True
        Me.cmbPaymentID.IsMenuHide = False
        Me.cmbPaymentID.Location = New System.Drawing.Point(526, 79)
        Me.cmbPaymentID.Name = "cmbPaymentID"
        Me.cmbPaymentID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPaymentID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPaymentID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.cmbPaymentID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPaymentID.Properties.MaxLength = 20
        Me.cmbPaymentID.Properties.NullText = ""
        Me.cmbPaymentID.Size = New System.Drawing.Size(76, 20)
        Me.cmbPaymentID.TabIndex = 20
        Me.cmbPaymentID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(433, 82)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl10.TabIndex = 19
        Me.LabelControl10.Text = "Đ.khoản t.toán:"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(15, 82)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(79, 14)
        Me.LabelControl5.TabIndex = 16
        Me.LabelControl5.Text = "Nhân viên MH:"
        '
        'txtiAppName
        '
        Me.txtiAppName.EditValue = ""
        Me.txtiAppName.Enabled = False
        Me.txtiAppName.EnterMoveNextControl = True
        Me.txtiAppName.IsASCII = False
        Me.txtiAppName.IsCanEdit = False
        Me.txtiAppName.Location = New System.Drawing.Point(759, 10)
        Me.txtiAppName.Name = "txtiAppName"
        Me.txtiAppName.Properties.MaxLength = 200
        Me.txtiAppName.Size = New System.Drawing.Size(120, 20)
        Me.txtiAppName.TabIndex = 26
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(611, 59)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(82, 14)
        Me.LabelControl3.TabIndex = 30
        Me.LabelControl3.Text = "Tiến độ t.hiện:"
        '
        'btnAutoID
        '
        Me.btnAutoID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAutoID.ImageOptions.Image = CType(resources.GetObject("btnAutoID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAutoID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.btnAutoID.IsCanEdit = False
        Me.btnAutoID.Location = New System.Drawing.Point(226, 10)
        Me.btnAutoID.MenuStrip = Nothing
        Me.btnAutoID.Name = "btnAutoID"
        Me.btnAutoID.Size = New System.Drawing.Size(20, 20)
        Me.btnAutoID.TabIndex = 2
        Me.btnAutoID.TabStop = False
        '
        'txtMRowID
        '
        Me.txtMRowID.EditValue = ""
        Me.txtMRowID.Enabled = False
        Me.txtMRowID.EnterMoveNextControl = True
        Me.txtMRowID.IsASCII = False
        Me.txtMRowID.IsCanEdit = False
        Me.txtMRowID.Location = New System.Drawing.Point(1001, 10)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.MaxLength = 20
        Me.txtMRowID.Properties.ReadOnly = True
        Me.txtMRowID.Size = New System.Drawing.Size(30, 20)
        Me.txtMRowID.TabIndex = 38
        Me.txtMRowID.TabStop = False
        '
        'cldOrderDate
        '
        Me.cldOrderDate.EditValue = New Date(0L)
        Me.cldOrderDate.EnterMoveNextControl = True
        Me.cldOrderDate.IsCanEdit = True
        Me.cldOrderDate.Location = New System.Drawing.Point(327, 10)
        Me.cldOrderDate.Name = "cldOrderDate"
        Me.cldOrderDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.cldOrderDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.cldOrderDate.Size = New System.Drawing.Size(100, 20)
        Me.cldOrderDate.TabIndex = 4
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(251, 13)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(73, 14)
        Me.LabelControl9.TabIndex = 3
        Me.LabelControl9.Text = "Ngày đ.hàng:"
        '
        'txtiClosedName
        '
        Me.txtiClosedName.EditValue = ""
        Me.txtiClosedName.Enabled = False
        Me.txtiClosedName.EnterMoveNextControl = True
        Me.txtiClosedName.IsASCII = False
        Me.txtiClosedName.IsCanEdit = False
        Me.txtiClosedName.Location = New System.Drawing.Point(759, 33)
        Me.txtiClosedName.Name = "txtiClosedName"
        Me.txtiClosedName.Properties.MaxLength = 200
        Me.txtiClosedName.Size = New System.Drawing.Size(120, 20)
        Me.txtiClosedName.TabIndex = 29
        '
        'cmbiClosed
        '
        Me.cmbiClosed.EditValue = ""
        Me.cmbiClosed.Enabled = False
        Me.cmbiClosed.EnterMoveNextControl = True
        Me.cmbiClosed.IsCanEdit = False
        Me.cmbiClosed.IsMenuHide = False
        Me.cmbiClosed.Location = New System.Drawing.Point(707, 33)
        Me.cmbiClosed.Name = "cmbiClosed"
        Me.cmbiClosed.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.cmbiClosed.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiClosed.Properties.NullText = ""
        Me.cmbiClosed.Size = New System.Drawing.Size(50, 20)
        Me.cmbiClosed.TabIndex = 28
        Me.cmbiClosed.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(611, 13)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl8.TabIndex = 24
        Me.LabelControl8.Text = "T.trạng x.duyệt:"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(611, 36)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl7.TabIndex = 27
        Me.LabelControl7.Text = "Trạng thái c.từ:"
        '
        'cmbiApp
        '
        Me.cmbiApp.EditValue = ""
        Me.cmbiApp.Enabled = False
        Me.cmbiApp.EnterMoveNextControl = True
        Me.cmbiApp.IsCanEdit = False
        Me.cmbiApp.IsMenuHide = False
        Me.cmbiApp.Location = New System.Drawing.Point(707, 10)
        Me.cmbiApp.Name = "cmbiApp"
        Me.cmbiApp.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.cmbiApp.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiApp.Properties.NullText = ""
        Me.cmbiApp.Size = New System.Drawing.Size(50, 20)
        Me.cmbiApp.TabIndex = 25
        Me.cmbiApp.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'cmbBranchID
        '
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(477, 10)
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(98, 20)
        Me.cmbBranchID.TabIndex = 6
        Me.cmbBranchID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(433, 13)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl4.TabIndex = 5
        Me.LabelControl4.Text = "Đơn vị:"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(15, 106)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl2.TabIndex = 21
        Me.LabelControl2.Text = "Diễn giải:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl1.TabIndex = 8
        Me.LabelControl1.Text = "Đối tượng gd:"
        '
        'txtOrderID
        '
        Me.txtOrderID.EditValue = ""
        Me.txtOrderID.EnterMoveNextControl = True
        Me.txtOrderID.IsASCII = True
        Me.txtOrderID.IsCanEdit = True
        Me.txtOrderID.Location = New System.Drawing.Point(104, 10)
        Me.txtOrderID.Name = "txtOrderID"
        Me.txtOrderID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOrderID.Properties.MaxLength = 15
        Me.txtOrderID.Size = New System.Drawing.Size(120, 20)
        Me.txtOrderID.TabIndex = 1
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(15, 13)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(86, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Số Đơn đ.hàng:"
        '
        'pageDev
        '
        Me.pageDev.AutoScroll = True
        Me.pageDev.Controls.Add(Me.btnBank)
        Me.pageDev.Controls.Add(Me.txtContractNo)
        Me.pageDev.Controls.Add(Me.JS_Label5)
        Me.pageDev.Controls.Add(Me.btnAddr)
        Me.pageDev.Controls.Add(Me.btnContent)
        Me.pageDev.Controls.Add(Me.txtQuotationNo)
        Me.pageDev.Controls.Add(Me.LabelControl18)
        Me.pageDev.Controls.Add(Me.txtDevAddr)
        Me.pageDev.Controls.Add(Me.txtDevMobile)
        Me.pageDev.Controls.Add(Me.LabelControl17)
        Me.pageDev.Controls.Add(Me.txtDevTel)
        Me.pageDev.Controls.Add(Me.LabelControl16)
        Me.pageDev.Controls.Add(Me.txtDevReceiver)
        Me.pageDev.Controls.Add(Me.LabelControl15)
        Me.pageDev.Controls.Add(Me.txtDevDriver)
        Me.pageDev.Controls.Add(Me.LabelControl14)
        Me.pageDev.Controls.Add(Me.txtDevShipper)
        Me.pageDev.Controls.Add(Me.LabelControl11)
        Me.pageDev.Name = "pageDev"
        Me.pageDev.Size = New System.Drawing.Size(1060, 166)
        Me.pageDev.Text = "Thông tin giao nhận"
        '
        'btnBank
        '
        Me.btnBank.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBank.Appearance.Options.UseFont = True
        Me.btnBank.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnBank.ImageOptions.Image = Global.Welvotro.PM.My.Resources.Resources.bosale_16x16
        Me.btnBank.IsCanEdit = False
        Me.btnBank.Location = New System.Drawing.Point(605, 125)
        Me.btnBank.MenuStrip = Nothing
        Me.btnBank.Name = "btnBank"
        Me.btnBank.Size = New System.Drawing.Size(20, 20)
        Me.btnBank.TabIndex = 17
        Me.btnBank.ToolTip = "Chọn tài khoản ngân hàng"
        '
        'txtContractNo
        '
        Me.txtContractNo.EditValue = ""
        Me.txtContractNo.EnterMoveNextControl = True
        Me.txtContractNo.IsASCII = False
        Me.txtContractNo.IsCanEdit = True
        Me.txtContractNo.Location = New System.Drawing.Point(392, 125)
        Me.txtContractNo.Name = "txtContractNo"
        Me.txtContractNo.Properties.MaxLength = 100
        Me.txtContractNo.Size = New System.Drawing.Size(208, 20)
        Me.txtContractNo.TabIndex = 13
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(311, 128)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(75, 14)
        Me.JS_Label5.TabIndex = 12
        Me.JS_Label5.Text = "Số hợp đồng:"
        '
        'btnAddr
        '
        Me.btnAddr.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddr.Appearance.Options.UseFont = True
        Me.btnAddr.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAddr.IsCanEdit = True
        Me.btnAddr.Location = New System.Drawing.Point(311, 10)
        Me.btnAddr.MenuStrip = Nothing
        Me.btnAddr.Name = "btnAddr"
        Me.btnAddr.Size = New System.Drawing.Size(112, 20)
        Me.btnAddr.TabIndex = 14
        Me.btnAddr.Text = "Địa chỉ nhận hàng"
        '
        'btnContent
        '
        Me.btnContent.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnContent.ImageOptions.Image = CType(resources.GetObject("btnContent.ImageOptions.Image"), System.Drawing.Image)
        Me.btnContent.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopRight
        Me.btnContent.IsCanEdit = False
        Me.btnContent.Location = New System.Drawing.Point(458, 10)
        Me.btnContent.MenuStrip = Nothing
        Me.btnContent.Name = "btnContent"
        Me.btnContent.Size = New System.Drawing.Size(169, 20)
        Me.btnContent.TabIndex = 15
        Me.btnContent.Text = "Điều khoản đơn đặt hàng"
        Me.btnContent.ToolTip = "Thông tin điều khoản đơn hàng"
        '
        'txtQuotationNo
        '
        Me.txtQuotationNo.EditValue = ""
        Me.txtQuotationNo.EnterMoveNextControl = True
        Me.txtQuotationNo.IsASCII = False
        Me.txtQuotationNo.IsCanEdit = True
        Me.txtQuotationNo.Location = New System.Drawing.Point(122, 125)
        Me.txtQuotationNo.Name = "txtQuotationNo"
        Me.txtQuotationNo.Properties.MaxLength = 100
        Me.txtQuotationNo.Size = New System.Drawing.Size(177, 20)
        Me.txtQuotationNo.TabIndex = 11
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(18, 128)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(95, 14)
        Me.LabelControl18.TabIndex = 10
        Me.LabelControl18.Text = "Số phiếu báo giá:"
        '
        'txtDevAddr
        '
        Me.txtDevAddr.EditValue = ""
        Me.txtDevAddr.EnterMoveNextControl = True
        Me.txtDevAddr.IsCanEdit = False
        Me.txtDevAddr.Location = New System.Drawing.Point(311, 33)
        Me.txtDevAddr.Name = "txtDevAddr"
        Me.txtDevAddr.Properties.MaxLength = 250
        Me.txtDevAddr.Size = New System.Drawing.Size(316, 89)
        Me.txtDevAddr.TabIndex = 16
        '
        'txtDevMobile
        '
        Me.txtDevMobile.EditValue = ""
        Me.txtDevMobile.EnterMoveNextControl = True
        Me.txtDevMobile.IsASCII = False
        Me.txtDevMobile.IsCanEdit = True
        Me.txtDevMobile.Location = New System.Drawing.Point(122, 102)
        Me.txtDevMobile.Name = "txtDevMobile"
        Me.txtDevMobile.Properties.MaxLength = 100
        Me.txtDevMobile.Size = New System.Drawing.Size(177, 20)
        Me.txtDevMobile.TabIndex = 9
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(18, 105)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl17.TabIndex = 8
        Me.LabelControl17.Text = "Di động:"
        '
        'txtDevTel
        '
        Me.txtDevTel.EditValue = ""
        Me.txtDevTel.EnterMoveNextControl = True
        Me.txtDevTel.IsASCII = False
        Me.txtDevTel.IsCanEdit = True
        Me.txtDevTel.Location = New System.Drawing.Point(122, 79)
        Me.txtDevTel.Name = "txtDevTel"
        Me.txtDevTel.Properties.MaxLength = 100
        Me.txtDevTel.Size = New System.Drawing.Size(177, 20)
        Me.txtDevTel.TabIndex = 7
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(18, 82)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl16.TabIndex = 6
        Me.LabelControl16.Text = "Điện thoại:"
        '
        'txtDevReceiver
        '
        Me.txtDevReceiver.EditValue = ""
        Me.txtDevReceiver.EnterMoveNextControl = True
        Me.txtDevReceiver.IsASCII = False
        Me.txtDevReceiver.IsCanEdit = True
        Me.txtDevReceiver.Location = New System.Drawing.Point(122, 33)
        Me.txtDevReceiver.Name = "txtDevReceiver"
        Me.txtDevReceiver.Properties.MaxLength = 100
        Me.txtDevReceiver.Size = New System.Drawing.Size(177, 20)
        Me.txtDevReceiver.TabIndex = 3
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(18, 36)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(98, 14)
        Me.LabelControl15.TabIndex = 2
        Me.LabelControl15.Text = "Người nhận hàng:"
        '
        'txtDevDriver
        '
        Me.txtDevDriver.EditValue = ""
        Me.txtDevDriver.EnterMoveNextControl = True
        Me.txtDevDriver.IsASCII = False
        Me.txtDevDriver.IsCanEdit = True
        Me.txtDevDriver.Location = New System.Drawing.Point(122, 56)
        Me.txtDevDriver.Name = "txtDevDriver"
        Me.txtDevDriver.Properties.MaxLength = 100
        Me.txtDevDriver.Size = New System.Drawing.Size(177, 20)
        Me.txtDevDriver.TabIndex = 5
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(18, 59)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(73, 14)
        Me.LabelControl14.TabIndex = 4
        Me.LabelControl14.Text = "Họ tên lái xe:"
        '
        'txtDevShipper
        '
        Me.txtDevShipper.EditValue = ""
        Me.txtDevShipper.EnterMoveNextControl = True
        Me.txtDevShipper.IsASCII = False
        Me.txtDevShipper.IsCanEdit = True
        Me.txtDevShipper.Location = New System.Drawing.Point(122, 10)
        Me.txtDevShipper.Name = "txtDevShipper"
        Me.txtDevShipper.Properties.MaxLength = 100
        Me.txtDevShipper.Size = New System.Drawing.Size(177, 20)
        Me.txtDevShipper.TabIndex = 1
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(18, 13)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(93, 14)
        Me.LabelControl11.TabIndex = 0
        Me.LabelControl11.Text = "Người giao hàng:"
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
        'PM_frmOrder
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "PM_frmOrder"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Đơn đặt hàng"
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
        CType(Me.grbBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbBarcode.ResumeLayout(False)
        Me.grbBarcode.PerformLayout()
        CType(Me.txtPCID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMPID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSOID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPRID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPOID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageItem.ResumeLayout(False)
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.nudFactor3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFactor1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDoc.ResumeLayout(False)
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDetail.ResumeLayout(False)
        Me.pageTax.ResumeLayout(False)
        CType(Me.dgcTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabEntry.ResumeLayout(False)
        Me.pageGeneral.ResumeLayout(False)
        Me.pageGeneral.PerformLayout()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsOSS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkStaffID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvStaffID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkDebtObjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDebtObjID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkObjectID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvObjectID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.prgPO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsParent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStaffName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOrglRate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbOrglID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPaymentID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiAppName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldOrderDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldOrderDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiClosedName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOrderID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDev.ResumeLayout(False)
        Me.pageDev.PerformLayout()
        CType(Me.txtContractNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtQuotationNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevAddr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevMobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevTel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevReceiver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevDriver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevShipper.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
