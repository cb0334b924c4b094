Partial Class IM_frmRequire
    Inherits Welvotro.Libs.JS_Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GroupBoxButton1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim GroupBoxButton3 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim GroupBoxButton4 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IM_frmRequire))
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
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
        Me.btnOSS = New Welvotro.Libs.JS_Button()
        Me.btnGet = New Welvotro.Libs.JS_Button()
        Me.btnSum = New Welvotro.Libs.JS_Button()
        Me.btnMulti = New Welvotro.Libs.JS_Button()
        Me.btnItemBal = New Welvotro.Libs.JS_Button()
        Me.btnExcel = New Welvotro.Libs.JS_Button()
        Me.grbInherits = New Welvotro.Libs.JS_GroupControl()
        Me.LabelControl13 = New Welvotro.Libs.JS_Label()
        Me.txtEOID = New Welvotro.Libs.JS_TextButton()
        Me.btnEOID = New Welvotro.Libs.JS_Button()
        Me.txtMOID = New Welvotro.Libs.JS_TextButton()
        Me.txtPOID = New Welvotro.Libs.JS_TextButton()
        Me.txtSOID = New Welvotro.Libs.JS_TextButton()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
        Me.btnMOID = New Welvotro.Libs.JS_Button()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.btnPOID = New Welvotro.Libs.JS_Button()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.btnSOID = New Welvotro.Libs.JS_Button()
        Me.pageItem = New DevExpress.XtraTab.XtraTabPage()
        Me.flpBarcode = New DevExpress.Utils.FlyoutPanel()
        Me.BarScan1 = New Welvotro.AP.AP_ucBarcode()
        Me.pageGeneral = New DevExpress.XtraTab.XtraTabPage()
        Me.slkDevTruckID = New Welvotro.Libs.JS_Search()
        Me.dgvDevTruckID = New Welvotro.Libs.JS_GridView()
        Me.nudDevShipNo = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label17 = New Welvotro.Libs.JS_Label()
        Me.cldDevDate2 = New Welvotro.Libs.JS_TimeEdit()
        Me.cldDevDate1 = New Welvotro.Libs.JS_TimeEdit()
        Me.cldDevDate = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label16 = New Welvotro.Libs.JS_Label()
        Me.JS_Label15 = New Welvotro.Libs.JS_Label()
        Me.txtMemo2 = New Welvotro.Libs.JS_MemoText()
        Me.txtMemo1 = New Welvotro.Libs.JS_MemoText()
        Me.slkDevRequirer = New Welvotro.Libs.JS_Search()
        Me.dgvDevRequirer = New Welvotro.Libs.JS_GridView()
        Me.JS_Label14 = New Welvotro.Libs.JS_Label()
        Me.slkAssignTo = New Welvotro.Libs.JS_Search()
        Me.dgvAssignTo = New Welvotro.Libs.JS_GridView()
        Me.slkObjectID = New Welvotro.Libs.JS_Search()
        Me.dgvObjectID = New Welvotro.Libs.JS_GridView()
        Me.slkTransIV = New Welvotro.Libs.JS_Search()
        Me.dgvTransIV = New Welvotro.Libs.JS_GridView()
        Me.slkIEmodeID = New Welvotro.Libs.JS_Search()
        Me.dgvIEmodeID = New Welvotro.Libs.JS_GridView()
        Me.JS_Label13 = New Welvotro.Libs.JS_Label()
        Me.JS_Label12 = New Welvotro.Libs.JS_Label()
        Me.prgRS = New DevExpress.XtraEditors.ProgressBarControl()
        Me.txtObjectName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl18 = New Welvotro.Libs.JS_Label()
        Me.cmbTransRQ = New Welvotro.Libs.JS_Combo()
        Me.txtiAppName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.btnAutoID = New Welvotro.Libs.JS_Button()
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox()
        Me.cldDocumentDate = New Welvotro.Libs.JS_DateEdit()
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
        Me.txtDocumentID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.dgcItem = New Welvotro.Libs.JS_GridControl()
        Me.dgvItem = New Welvotro.Libs.JS_GridView()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.nudFactor3 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label11 = New Welvotro.Libs.JS_Label()
        Me.btnCalc = New Welvotro.Libs.JS_Button()
        Me.nudFactor1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtUMID3 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtUMID2 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl48 = New Welvotro.Libs.JS_Label()
        Me.txtUMID1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl47 = New Welvotro.Libs.JS_Label()
        Me.txtItemID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl45 = New Welvotro.Libs.JS_Label()
        Me.pageDoc = New DevExpress.XtraTab.XtraTabPage()
        Me.tabDetail = New DevExpress.XtraTab.XtraTabControl()
        Me.tabEntry = New DevExpress.XtraTab.XtraTabControl()
        Me.pageDev = New DevExpress.XtraTab.XtraTabPage()
        Me.txtDevAddrID = New Welvotro.Libs.JS_TextBox()
        Me.txtTruckOwner = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.txtDevDriver = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl14 = New Welvotro.Libs.JS_Label()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtDevReceiver = New Welvotro.Libs.JS_MemoText()
        Me.btnAddr = New Welvotro.Libs.JS_Button()
        Me.txtDevAddr = New Welvotro.Libs.JS_MemoText()
        Me.cldDeclDate = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label9 = New Welvotro.Libs.JS_Label()
        Me.cldContDate = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.txtDevRemark = New Welvotro.Libs.JS_MemoText()
        Me.txtDevChecker = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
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
        CType(Me.grbInherits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbInherits.SuspendLayout()
        CType(Me.txtEOID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMOID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPOID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSOID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageItem.SuspendLayout()
        CType(Me.flpBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpBarcode.SuspendLayout()
        Me.pageGeneral.SuspendLayout()
        CType(Me.slkDevTruckID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDevTruckID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDevShipNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDevDate2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDevDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDevDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDevDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkDevRequirer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDevRequirer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkAssignTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAssignTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkObjectID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvObjectID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkTransIV.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvTransIV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkIEmodeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvIEmodeID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.prgRS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTransRQ.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiAppName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDocumentDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDocumentDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiClosedName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudFactor3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFactor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDoc.SuspendLayout()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDetail.SuspendLayout()
        CType(Me.tabEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabEntry.SuspendLayout()
        Me.pageDev.SuspendLayout()
        CType(Me.txtDevAddrID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTruckOwner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevDriver.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevReceiver.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevAddr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDeclDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDeclDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldContDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldContDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevChecker.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grbList.CaptionImageOptions.Image = Global.Welvotro.IM.My.Resources.Resources.right_16x16
        Me.grbList.Controls.Add(Me.tabList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        GroupBoxButton1.Image = Global.Welvotro.IM.My.Resources.Resources.Left_16x16
        GroupBoxButton3.Image = Global.Welvotro.IM.My.Resources.Resources.up2_16x16
        GroupBoxButton4.Image = Global.Welvotro.IM.My.Resources.Resources.viewsetting_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, GroupBoxButton1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, GroupBoxButton3, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Setup", False, GroupBoxButton4, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Thiết lập thông số nghiệp vụ", -1, True, Nothing, True, False, True, "Setup", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.BeforeText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(1070, 729)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "YÊU CẦU XUẤT KHO"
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
        Me.dgcList.Location = New System.Drawing.Point(513, 12)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Margin = New System.Windows.Forms.Padding(0)
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(356, 217)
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
        Me.flpTools.Controls.Add(Me.grbInherits)
        Me.flpTools.Location = New System.Drawing.Point(287, 12)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Right
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = False
        Me.flpTools.OwnerControl = Me.pageItem
        Me.flpTools.Size = New System.Drawing.Size(200, 369)
        Me.flpTools.TabIndex = 2
        '
        'grbTool
        '
        Me.grbTool.Controls.Add(Me.btnOSS)
        Me.grbTool.Controls.Add(Me.btnGet)
        Me.grbTool.Controls.Add(Me.btnSum)
        Me.grbTool.Controls.Add(Me.btnMulti)
        Me.grbTool.Controls.Add(Me.btnItemBal)
        Me.grbTool.Controls.Add(Me.btnExcel)
        Me.grbTool.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbTool.IsCanEdit = False
        Me.grbTool.Location = New System.Drawing.Point(0, 218)
        Me.grbTool.Name = "grbTool"
        Me.grbTool.Size = New System.Drawing.Size(200, 150)
        Me.grbTool.TabIndex = 1
        Me.grbTool.Text = "Tiện ích"
        Me.grbTool.Value = CType(0, Byte)
        '
        'btnOSS
        '
        Me.btnOSS.Appearance.Options.UseTextOptions = True
        Me.btnOSS.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnOSS.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnOSS.ImageOptions.Image = Global.Welvotro.IM.My.Resources.Resources.savepagesetup_16x16
        Me.btnOSS.IsCanEdit = False
        Me.btnOSS.Location = New System.Drawing.Point(14, 57)
        Me.btnOSS.MenuStrip = Nothing
        Me.btnOSS.Name = "btnOSS"
        Me.btnOSS.Size = New System.Drawing.Size(173, 23)
        Me.btnOSS.TabIndex = 2
        Me.btnOSS.Text = "Lấy từ đơn đặt sửa chữa"
        '
        'btnGet
        '
        Me.btnGet.Appearance.Options.UseTextOptions = True
        Me.btnGet.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnGet.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnGet.ImageOptions.Image = CType(resources.GetObject("btnGet.ImageOptions.Image"), System.Drawing.Image)
        Me.btnGet.IsCanEdit = False
        Me.btnGet.Location = New System.Drawing.Point(14, 84)
        Me.btnGet.MenuStrip = Nothing
        Me.btnGet.Name = "btnGet"
        Me.btnGet.Size = New System.Drawing.Size(173, 23)
        Me.btnGet.TabIndex = 3
        Me.btnGet.Text = "Lấy dữ liệu từ phiếu khác"
        '
        'btnSum
        '
        Me.btnSum.Appearance.Options.UseTextOptions = True
        Me.btnSum.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnSum.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSum.ImageOptions.Image = CType(resources.GetObject("btnSum.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSum.IsCanEdit = False
        Me.btnSum.Location = New System.Drawing.Point(14, 111)
        Me.btnSum.MenuStrip = Nothing
        Me.btnSum.Name = "btnSum"
        Me.btnSum.Size = New System.Drawing.Size(75, 23)
        Me.btnSum.TabIndex = 4
        Me.btnSum.Text = "Tổng SL"
        Me.btnSum.ToolTip = "Xem/Sửa tổng số lượng, nếu 1 mã hàng có nhiều dòng"
        '
        'btnMulti
        '
        Me.btnMulti.Appearance.Options.UseTextOptions = True
        Me.btnMulti.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnMulti.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnMulti.ImageOptions.Image = CType(resources.GetObject("btnMulti.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMulti.IsCanEdit = False
        Me.btnMulti.Location = New System.Drawing.Point(94, 30)
        Me.btnMulti.MenuStrip = Nothing
        Me.btnMulti.Name = "btnMulti"
        Me.btnMulti.Size = New System.Drawing.Size(93, 23)
        Me.btnMulti.TabIndex = 1
        Me.btnMulti.Text = "Chọn nhanh"
        '
        'btnItemBal
        '
        Me.btnItemBal.Appearance.Options.UseTextOptions = True
        Me.btnItemBal.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnItemBal.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnItemBal.ImageOptions.Image = CType(resources.GetObject("btnItemBal.ImageOptions.Image"), System.Drawing.Image)
        Me.btnItemBal.IsCanEdit = False
        Me.btnItemBal.Location = New System.Drawing.Point(94, 111)
        Me.btnItemBal.MenuStrip = Nothing
        Me.btnItemBal.Name = "btnItemBal"
        Me.btnItemBal.Size = New System.Drawing.Size(93, 23)
        Me.btnItemBal.TabIndex = 5
        Me.btnItemBal.Text = "Số tồn kho"
        Me.btnItemBal.ToolTip = "Kiểm tra số dư tồn kho"
        '
        'btnExcel
        '
        Me.btnExcel.Appearance.Options.UseTextOptions = True
        Me.btnExcel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnExcel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnExcel.ImageOptions.Image = Global.Welvotro.IM.My.Resources.Resources.Excel
        Me.btnExcel.IsCanEdit = False
        Me.btnExcel.Location = New System.Drawing.Point(14, 30)
        Me.btnExcel.MenuStrip = Nothing
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(75, 23)
        Me.btnExcel.TabIndex = 0
        Me.btnExcel.Text = "Từ Excel"
        '
        'grbInherits
        '
        Me.grbInherits.Controls.Add(Me.LabelControl13)
        Me.grbInherits.Controls.Add(Me.txtEOID)
        Me.grbInherits.Controls.Add(Me.btnEOID)
        Me.grbInherits.Controls.Add(Me.txtMOID)
        Me.grbInherits.Controls.Add(Me.txtPOID)
        Me.grbInherits.Controls.Add(Me.txtSOID)
        Me.grbInherits.Controls.Add(Me.LabelControl10)
        Me.grbInherits.Controls.Add(Me.btnMOID)
        Me.grbInherits.Controls.Add(Me.LabelControl6)
        Me.grbInherits.Controls.Add(Me.btnPOID)
        Me.grbInherits.Controls.Add(Me.LabelControl3)
        Me.grbInherits.Controls.Add(Me.btnSOID)
        Me.grbInherits.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbInherits.IsCanEdit = False
        Me.grbInherits.Location = New System.Drawing.Point(0, 0)
        Me.grbInherits.Name = "grbInherits"
        Me.grbInherits.Size = New System.Drawing.Size(200, 218)
        Me.grbInherits.TabIndex = 0
        Me.grbInherits.Text = "Thừa hưởng dữ liệu"
        Me.grbInherits.Value = CType(0, Byte)
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(14, 167)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl13.TabIndex = 9
        Me.LabelControl13.Text = "Lệnh BT/SC"
        '
        'txtEOID
        '
        Me.txtEOID.EditValue = ""
        Me.txtEOID.EnterMoveNextControl = True
        Me.txtEOID.IsASCII = False
        Me.txtEOID.IsCanEdit = False
        Me.txtEOID.Location = New System.Drawing.Point(14, 187)
        Me.txtEOID.Name = "txtEOID"
        Me.txtEOID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Search)})
        Me.txtEOID.Size = New System.Drawing.Size(150, 20)
        Me.txtEOID.TabIndex = 10
        '
        'btnEOID
        '
        Me.btnEOID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnEOID.ImageOptions.Image = CType(resources.GetObject("btnEOID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEOID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnEOID.IsCanEdit = False
        Me.btnEOID.Location = New System.Drawing.Point(167, 187)
        Me.btnEOID.MenuStrip = Nothing
        Me.btnEOID.Name = "btnEOID"
        Me.btnEOID.Size = New System.Drawing.Size(20, 20)
        Me.btnEOID.TabIndex = 11
        '
        'txtMOID
        '
        Me.txtMOID.EditValue = ""
        Me.txtMOID.EnterMoveNextControl = True
        Me.txtMOID.IsASCII = False
        Me.txtMOID.IsCanEdit = False
        Me.txtMOID.Location = New System.Drawing.Point(14, 138)
        Me.txtMOID.Name = "txtMOID"
        Me.txtMOID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Left, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "Xuất NL theo lượng SP cần SX", "MO1", Nothing, DevExpress.Utils.ToolTipAnchor.[Default]), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Search, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "Xuất NL theo số dư LSX", "MO2", Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtMOID.Size = New System.Drawing.Size(150, 20)
        Me.txtMOID.TabIndex = 7
        '
        'txtPOID
        '
        Me.txtPOID.EditValue = ""
        Me.txtPOID.EnterMoveNextControl = True
        Me.txtPOID.IsASCII = False
        Me.txtPOID.IsCanEdit = False
        Me.txtPOID.Location = New System.Drawing.Point(14, 91)
        Me.txtPOID.Name = "txtPOID"
        Me.txtPOID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Search)})
        Me.txtPOID.Size = New System.Drawing.Size(150, 20)
        Me.txtPOID.TabIndex = 4
        '
        'txtSOID
        '
        Me.txtSOID.EditValue = ""
        Me.txtSOID.EnterMoveNextControl = True
        Me.txtSOID.IsASCII = False
        Me.txtSOID.IsCanEdit = False
        Me.txtSOID.Location = New System.Drawing.Point(14, 44)
        Me.txtSOID.Name = "txtSOID"
        Me.txtSOID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Search)})
        Me.txtSOID.Size = New System.Drawing.Size(150, 20)
        Me.txtSOID.TabIndex = 1
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(14, 120)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl10.TabIndex = 6
        Me.LabelControl10.Text = "Lệnh SX/GC"
        '
        'btnMOID
        '
        Me.btnMOID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnMOID.ImageOptions.Image = CType(resources.GetObject("btnMOID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMOID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnMOID.IsCanEdit = False
        Me.btnMOID.Location = New System.Drawing.Point(167, 138)
        Me.btnMOID.MenuStrip = Nothing
        Me.btnMOID.Name = "btnMOID"
        Me.btnMOID.Size = New System.Drawing.Size(20, 20)
        Me.btnMOID.TabIndex = 8
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(14, 73)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(75, 14)
        Me.LabelControl6.TabIndex = 3
        Me.LabelControl6.Text = "Đơn đặt hàng"
        '
        'btnPOID
        '
        Me.btnPOID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnPOID.ImageOptions.Image = CType(resources.GetObject("btnPOID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPOID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnPOID.IsCanEdit = False
        Me.btnPOID.Location = New System.Drawing.Point(167, 91)
        Me.btnPOID.MenuStrip = Nothing
        Me.btnPOID.Name = "btnPOID"
        Me.btnPOID.Size = New System.Drawing.Size(20, 20)
        Me.btnPOID.TabIndex = 5
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(14, 26)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(53, 14)
        Me.LabelControl3.TabIndex = 0
        Me.LabelControl3.Text = "Đơn hàng"
        '
        'btnSOID
        '
        Me.btnSOID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSOID.ImageOptions.Image = CType(resources.GetObject("btnSOID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSOID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnSOID.IsCanEdit = False
        Me.btnSOID.Location = New System.Drawing.Point(167, 44)
        Me.btnSOID.MenuStrip = Nothing
        Me.btnSOID.Name = "btnSOID"
        Me.btnSOID.Size = New System.Drawing.Size(20, 20)
        Me.btnSOID.TabIndex = 2
        '
        'pageItem
        '
        Me.pageItem.Controls.Add(Me.flpBarcode)
        Me.pageItem.Controls.Add(Me.dgcItem)
        Me.pageItem.Controls.Add(Me.JS_PanelControl1)
        Me.pageItem.Margin = New System.Windows.Forms.Padding(0)
        Me.pageItem.Name = "pageItem"
        Me.pageItem.Padding = New System.Windows.Forms.Padding(1)
        Me.pageItem.Size = New System.Drawing.Size(1060, 424)
        Me.pageItem.Text = "Mặt hàng"
        '
        'flpBarcode
        '
        Me.flpBarcode.Controls.Add(Me.BarScan1)
        Me.flpBarcode.Location = New System.Drawing.Point(394, 38)
        Me.flpBarcode.Name = "flpBarcode"
        Me.flpBarcode.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Right
        Me.flpBarcode.OwnerControl = Me.pageGeneral
        Me.flpBarcode.Size = New System.Drawing.Size(342, 150)
        Me.flpBarcode.TabIndex = 6
        '
        'BarScan1
        '
        Me.BarScan1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BarScan1.EnableEntry = False
        Me.BarScan1.EnableItem = True
        Me.BarScan1.Location = New System.Drawing.Point(0, 0)
        Me.BarScan1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BarScan1.Name = "BarScan1"
        Me.BarScan1.Size = New System.Drawing.Size(342, 150)
        Me.BarScan1.TabIndex = 0
        '
        'pageGeneral
        '
        Me.pageGeneral.AutoScroll = True
        Me.pageGeneral.Controls.Add(Me.slkDevTruckID)
        Me.pageGeneral.Controls.Add(Me.nudDevShipNo)
        Me.pageGeneral.Controls.Add(Me.JS_Label17)
        Me.pageGeneral.Controls.Add(Me.cldDevDate2)
        Me.pageGeneral.Controls.Add(Me.cldDevDate1)
        Me.pageGeneral.Controls.Add(Me.cldDevDate)
        Me.pageGeneral.Controls.Add(Me.JS_Label16)
        Me.pageGeneral.Controls.Add(Me.JS_Label15)
        Me.pageGeneral.Controls.Add(Me.txtMemo2)
        Me.pageGeneral.Controls.Add(Me.txtMemo1)
        Me.pageGeneral.Controls.Add(Me.slkDevRequirer)
        Me.pageGeneral.Controls.Add(Me.JS_Label14)
        Me.pageGeneral.Controls.Add(Me.slkAssignTo)
        Me.pageGeneral.Controls.Add(Me.slkObjectID)
        Me.pageGeneral.Controls.Add(Me.slkTransIV)
        Me.pageGeneral.Controls.Add(Me.slkIEmodeID)
        Me.pageGeneral.Controls.Add(Me.JS_Label13)
        Me.pageGeneral.Controls.Add(Me.JS_Label12)
        Me.pageGeneral.Controls.Add(Me.prgRS)
        Me.pageGeneral.Controls.Add(Me.txtObjectName)
        Me.pageGeneral.Controls.Add(Me.LabelControl18)
        Me.pageGeneral.Controls.Add(Me.cmbTransRQ)
        Me.pageGeneral.Controls.Add(Me.txtiAppName)
        Me.pageGeneral.Controls.Add(Me.LabelControl5)
        Me.pageGeneral.Controls.Add(Me.btnAutoID)
        Me.pageGeneral.Controls.Add(Me.txtMRowID)
        Me.pageGeneral.Controls.Add(Me.cldDocumentDate)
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
        Me.pageGeneral.Controls.Add(Me.txtDocumentID)
        Me.pageGeneral.Controls.Add(Me.lbProjectID)
        Me.pageGeneral.Margin = New System.Windows.Forms.Padding(0)
        Me.pageGeneral.Name = "pageGeneral"
        Me.pageGeneral.Padding = New System.Windows.Forms.Padding(1)
        Me.pageGeneral.Size = New System.Drawing.Size(1060, 161)
        Me.pageGeneral.Text = "Thông tin chung"
        '
        'slkDevTruckID
        '
        Me.slkDevTruckID.EnterMoveNextControl = True
        Me.slkDevTruckID.IsCanEdit = True
        Me.slkDevTruckID.IsMenuHide = False
        Me.slkDevTruckID.Location = New System.Drawing.Point(93, 35)
        Me.slkDevTruckID.Name = "slkDevTruckID"
        Me.slkDevTruckID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDevTruckID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDevTruckID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.slkDevTruckID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.slkDevTruckID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkDevTruckID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkDevTruckID.Properties.NullText = ""
        Me.slkDevTruckID.Properties.PopupView = Me.dgvDevTruckID
        Me.slkDevTruckID.Properties.ShowClearButton = False
        Me.slkDevTruckID.Properties.ShowNullValuePrompt = DevExpress.XtraEditors.ShowNullValuePromptOptions.ShowAlways
        Me.slkDevTruckID.Properties.ValidateOnEnterKey = True
        Me.slkDevTruckID.Size = New System.Drawing.Size(123, 20)
        Me.slkDevTruckID.TabIndex = 8
        '
        'dgvDevTruckID
        '
        Me.dgvDevTruckID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvDevTruckID.Name = "dgvDevTruckID"
        Me.dgvDevTruckID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvDevTruckID.OptionsView.ShowGroupPanel = False
        '
        'nudDevShipNo
        '
        Me.nudDevShipNo.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDevShipNo.EnterMoveNextControl = True
        Me.nudDevShipNo.FormatString = "N0"
        Me.nudDevShipNo.IsCanEdit = True
        Me.nudDevShipNo.Location = New System.Drawing.Point(493, 12)
        Me.nudDevShipNo.MaxValue = New Decimal(New Integer() {254, 0, 0, 0})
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
        Me.nudDevShipNo.Size = New System.Drawing.Size(77, 20)
        Me.nudDevShipNo.TabIndex = 6
        Me.nudDevShipNo.ToolTip = "Mã số chuyến hàng/ngày"
        '
        'JS_Label17
        '
        Me.JS_Label17.Location = New System.Drawing.Point(410, 15)
        Me.JS_Label17.Name = "JS_Label17"
        Me.JS_Label17.Size = New System.Drawing.Size(79, 14)
        Me.JS_Label17.TabIndex = 5
        Me.JS_Label17.Text = "Mã số chuyến:"
        '
        'cldDevDate2
        '
        Me.cldDevDate2.EditValue = New Date(2020, 10, 5, 10, 26, 37, 67)
        Me.cldDevDate2.EnterMoveNextControl = True
        Me.cldDevDate2.IsCanEdit = True
        Me.cldDevDate2.Location = New System.Drawing.Point(493, 35)
        Me.cldDevDate2.Name = "cldDevDate2"
        Me.cldDevDate2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDevDate2.Properties.Appearance.Options.UseFont = True
        Me.cldDevDate2.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.cldDevDate2.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cldDevDate2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDevDate2.Properties.DisplayFormat.FormatString = "hh:mm tt"
        Me.cldDevDate2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.cldDevDate2.Properties.EditFormat.FormatString = "hh:mm tt"
        Me.cldDevDate2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.cldDevDate2.Properties.Mask.EditMask = "t"
        Me.cldDevDate2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDevDate2.Properties.TimeEditStyle = DevExpress.XtraEditors.Repository.TimeEditStyle.TouchUI
        Me.cldDevDate2.Size = New System.Drawing.Size(77, 20)
        Me.cldDevDate2.TabIndex = 12
        Me.cldDevDate2.ToolTip = "Giờ xe ra dự kiến"
        '
        'cldDevDate1
        '
        Me.cldDevDate1.EditValue = New Date(2020, 10, 5, 10, 26, 37, 67)
        Me.cldDevDate1.EnterMoveNextControl = True
        Me.cldDevDate1.IsCanEdit = True
        Me.cldDevDate1.Location = New System.Drawing.Point(410, 35)
        Me.cldDevDate1.Name = "cldDevDate1"
        Me.cldDevDate1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDevDate1.Properties.Appearance.Options.UseFont = True
        Me.cldDevDate1.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.cldDevDate1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cldDevDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDevDate1.Properties.DisplayFormat.FormatString = "hh:mm tt"
        Me.cldDevDate1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.cldDevDate1.Properties.EditFormat.FormatString = "hh:mm tt"
        Me.cldDevDate1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.cldDevDate1.Properties.Mask.EditMask = "t"
        Me.cldDevDate1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDevDate1.Properties.TimeEditStyle = DevExpress.XtraEditors.Repository.TimeEditStyle.TouchUI
        Me.cldDevDate1.Size = New System.Drawing.Size(77, 20)
        Me.cldDevDate1.TabIndex = 11
        Me.cldDevDate1.ToolTip = "Giờ xe vào dự kiến"
        '
        'cldDevDate
        '
        Me.cldDevDate.EditValue = New Date(2016, 8, 11, 0, 0, 0, 0)
        Me.cldDevDate.EnterMoveNextControl = True
        Me.cldDevDate.IsCanEdit = True
        Me.cldDevDate.Location = New System.Drawing.Point(317, 35)
        Me.cldDevDate.Name = "cldDevDate"
        Me.cldDevDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDevDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDevDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDevDate.Size = New System.Drawing.Size(90, 20)
        Me.cldDevDate.TabIndex = 10
        Me.cldDevDate.ToolTip = "Ngày sẽ vận chuyển"
        '
        'JS_Label16
        '
        Me.JS_Label16.Location = New System.Drawing.Point(219, 38)
        Me.JS_Label16.Name = "JS_Label16"
        Me.JS_Label16.Size = New System.Drawing.Size(89, 14)
        Me.JS_Label16.TabIndex = 9
        Me.JS_Label16.Text = "Ngày/giờ vào-ra:"
        '
        'JS_Label15
        '
        Me.JS_Label15.Location = New System.Drawing.Point(14, 38)
        Me.JS_Label15.Name = "JS_Label15"
        Me.JS_Label15.Size = New System.Drawing.Size(72, 14)
        Me.JS_Label15.TabIndex = 7
        Me.JS_Label15.Text = "Xe v.chuyển:"
        '
        'txtMemo2
        '
        Me.txtMemo2.EditValue = ""
        Me.txtMemo2.EnterMoveNextControl = True
        Me.txtMemo2.IsCanEdit = True
        Me.txtMemo2.Location = New System.Drawing.Point(321, 81)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemo2.Properties.Appearance.Options.UseFont = True
        Me.txtMemo2.Properties.MaxLength = 250
        Me.txtMemo2.Size = New System.Drawing.Size(249, 43)
        Me.txtMemo2.TabIndex = 19
        Me.txtMemo2.ToolTip = "Nhấn giữ Ctrl+Enter để xuống dòng."
        '
        'txtMemo1
        '
        Me.txtMemo1.EditValue = ""
        Me.txtMemo1.EnterMoveNextControl = True
        Me.txtMemo1.IsCanEdit = True
        Me.txtMemo1.Location = New System.Drawing.Point(93, 81)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemo1.Properties.Appearance.Options.UseFont = True
        Me.txtMemo1.Properties.MaxLength = 250
        Me.txtMemo1.Size = New System.Drawing.Size(222, 43)
        Me.txtMemo1.TabIndex = 18
        Me.txtMemo1.ToolTip = "Nhấn giữ Ctrl+Enter để xuống dòng."
        '
        'slkDevRequirer
        '
        Me.slkDevRequirer.EnterMoveNextControl = True
        Me.slkDevRequirer.IsCanEdit = True
        Me.slkDevRequirer.IsMenuHide = False
        Me.slkDevRequirer.Location = New System.Drawing.Point(665, 35)
        Me.slkDevRequirer.Name = "slkDevRequirer"
        Me.slkDevRequirer.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDevRequirer.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDevRequirer.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkDevRequirer.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkDevRequirer.Properties.NullText = ""
        Me.slkDevRequirer.Properties.PopupView = Me.dgvDevRequirer
        Me.slkDevRequirer.Size = New System.Drawing.Size(100, 20)
        Me.slkDevRequirer.TabIndex = 23
        '
        'dgvDevRequirer
        '
        Me.dgvDevRequirer.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvDevRequirer.Name = "dgvDevRequirer"
        Me.dgvDevRequirer.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvDevRequirer.OptionsView.ShowGroupPanel = False
        '
        'JS_Label14
        '
        Me.JS_Label14.Location = New System.Drawing.Point(580, 38)
        Me.JS_Label14.Name = "JS_Label14"
        Me.JS_Label14.Size = New System.Drawing.Size(69, 14)
        Me.JS_Label14.TabIndex = 22
        Me.JS_Label14.Text = "Người y.cầu:"
        '
        'slkAssignTo
        '
        Me.slkAssignTo.EnterMoveNextControl = True
        Me.slkAssignTo.IsCanEdit = True
        Me.slkAssignTo.IsMenuHide = False
        Me.slkAssignTo.Location = New System.Drawing.Point(665, 58)
        Me.slkAssignTo.Name = "slkAssignTo"
        Me.slkAssignTo.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkAssignTo.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkAssignTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkAssignTo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkAssignTo.Properties.NullText = ""
        Me.slkAssignTo.Properties.PopupView = Me.dgvAssignTo
        Me.slkAssignTo.Properties.ShowClearButton = False
        Me.slkAssignTo.Properties.ValidateOnEnterKey = True
        Me.slkAssignTo.Size = New System.Drawing.Size(100, 20)
        Me.slkAssignTo.TabIndex = 25
        '
        'dgvAssignTo
        '
        Me.dgvAssignTo.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvAssignTo.Name = "dgvAssignTo"
        Me.dgvAssignTo.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvAssignTo.OptionsView.ShowGroupPanel = False
        '
        'slkObjectID
        '
        Me.slkObjectID.EnterMoveNextControl = True
        Me.slkObjectID.IsCanEdit = True
        Me.slkObjectID.IsMenuHide = False
        Me.slkObjectID.Location = New System.Drawing.Point(93, 58)
        Me.slkObjectID.Name = "slkObjectID"
        Me.slkObjectID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkObjectID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkObjectID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkObjectID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkObjectID.Properties.NullText = ""
        Me.slkObjectID.Properties.PopupView = Me.dgvObjectID
        Me.slkObjectID.Properties.ShowClearButton = False
        Me.slkObjectID.Properties.ValidateOnEnterKey = True
        Me.slkObjectID.Size = New System.Drawing.Size(123, 20)
        Me.slkObjectID.TabIndex = 14
        '
        'dgvObjectID
        '
        Me.dgvObjectID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvObjectID.Name = "dgvObjectID"
        Me.dgvObjectID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvObjectID.OptionsView.ShowGroupPanel = False
        '
        'slkTransIV
        '
        Me.slkTransIV.EnterMoveNextControl = True
        Me.slkTransIV.IsCanEdit = True
        Me.slkTransIV.IsMenuHide = False
        Me.slkTransIV.Location = New System.Drawing.Point(717, 81)
        Me.slkTransIV.Name = "slkTransIV"
        Me.slkTransIV.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkTransIV.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkTransIV.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkTransIV.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkTransIV.Properties.NullText = ""
        Me.slkTransIV.Properties.PopupView = Me.dgvTransIV
        Me.slkTransIV.Properties.ShowClearButton = False
        Me.slkTransIV.Properties.ValidateOnEnterKey = True
        Me.slkTransIV.Size = New System.Drawing.Size(48, 20)
        Me.slkTransIV.TabIndex = 28
        '
        'dgvTransIV
        '
        Me.dgvTransIV.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvTransIV.Name = "dgvTransIV"
        Me.dgvTransIV.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvTransIV.OptionsView.ShowGroupPanel = False
        '
        'slkIEmodeID
        '
        Me.slkIEmodeID.EnterMoveNextControl = True
        Me.slkIEmodeID.IsCanEdit = True
        Me.slkIEmodeID.IsMenuHide = False
        Me.slkIEmodeID.Location = New System.Drawing.Point(665, 104)
        Me.slkIEmodeID.Name = "slkIEmodeID"
        Me.slkIEmodeID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkIEmodeID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkIEmodeID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkIEmodeID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkIEmodeID.Properties.NullText = ""
        Me.slkIEmodeID.Properties.PopupView = Me.dgvIEmodeID
        Me.slkIEmodeID.Properties.ShowClearButton = False
        Me.slkIEmodeID.Properties.ValidateOnEnterKey = True
        Me.slkIEmodeID.Size = New System.Drawing.Size(100, 20)
        Me.slkIEmodeID.TabIndex = 30
        '
        'dgvIEmodeID
        '
        Me.dgvIEmodeID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvIEmodeID.Name = "dgvIEmodeID"
        Me.dgvIEmodeID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvIEmodeID.OptionsView.ShowGroupPanel = False
        '
        'JS_Label13
        '
        Me.JS_Label13.Location = New System.Drawing.Point(580, 107)
        Me.JS_Label13.Name = "JS_Label13"
        Me.JS_Label13.Size = New System.Drawing.Size(81, 14)
        Me.JS_Label13.TabIndex = 29
        Me.JS_Label13.Text = "Lý do yêu cầu:"
        '
        'JS_Label12
        '
        Me.JS_Label12.Location = New System.Drawing.Point(580, 61)
        Me.JS_Label12.Name = "JS_Label12"
        Me.JS_Label12.Size = New System.Drawing.Size(72, 14)
        Me.JS_Label12.TabIndex = 24
        Me.JS_Label12.Text = "Người t.hiện:"
        '
        'prgRS
        '
        Me.prgRS.EnterMoveNextControl = True
        Me.prgRS.Location = New System.Drawing.Point(867, 58)
        Me.prgRS.Name = "prgRS"
        Me.prgRS.Properties.ReadOnly = True
        Me.prgRS.Properties.ShowTitle = True
        Me.prgRS.Properties.Step = 50
        Me.prgRS.Size = New System.Drawing.Size(172, 20)
        Me.prgRS.TabIndex = 38
        Me.prgRS.ToolTip = "Tiến độ nhập/xuất"
        '
        'txtObjectName
        '
        Me.txtObjectName.EditValue = ""
        Me.txtObjectName.Enabled = False
        Me.txtObjectName.EnterMoveNextControl = True
        Me.txtObjectName.IsASCII = False
        Me.txtObjectName.IsCanEdit = False
        Me.txtObjectName.Location = New System.Drawing.Point(219, 58)
        Me.txtObjectName.Name = "txtObjectName"
        Me.txtObjectName.Properties.MaxLength = 250
        Me.txtObjectName.Size = New System.Drawing.Size(351, 20)
        Me.txtObjectName.TabIndex = 15
        Me.txtObjectName.TabStop = False
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(773, 61)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(82, 14)
        Me.LabelControl18.TabIndex = 37
        Me.LabelControl18.Text = "Tiến độ t.hiện:"
        '
        'cmbTransRQ
        '
        Me.cmbTransRQ.EditValue = ""
        Me.cmbTransRQ.EnterMoveNextControl = True
        Me.cmbTransRQ.IsCanEdit = True
        Me.cmbTransRQ.IsMenuHide = False
        Me.cmbTransRQ.Location = New System.Drawing.Point(665, 81)
        Me.cmbTransRQ.Name = "cmbTransRQ"
        Me.cmbTransRQ.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbTransRQ.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbTransRQ.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbTransRQ.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbTransRQ.Properties.MaxLength = 5
        Me.cmbTransRQ.Properties.NullText = ""
        Me.cmbTransRQ.Size = New System.Drawing.Size(48, 20)
        Me.cmbTransRQ.TabIndex = 27
        Me.cmbTransRQ.ToolTip = "Nghiệp vụ yêu cầu/thừa hưởng"
        '
        'txtiAppName
        '
        Me.txtiAppName.EditValue = ""
        Me.txtiAppName.Enabled = False
        Me.txtiAppName.EnterMoveNextControl = True
        Me.txtiAppName.IsASCII = False
        Me.txtiAppName.IsCanEdit = False
        Me.txtiAppName.Location = New System.Drawing.Point(919, 12)
        Me.txtiAppName.Name = "txtiAppName"
        Me.txtiAppName.Properties.MaxLength = 200
        Me.txtiAppName.Size = New System.Drawing.Size(120, 20)
        Me.txtiAppName.TabIndex = 33
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(580, 84)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl5.TabIndex = 26
        Me.LabelControl5.Text = "Nghiệp vụ:"
        '
        'btnAutoID
        '
        Me.btnAutoID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAutoID.ImageOptions.Image = CType(resources.GetObject("btnAutoID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAutoID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnAutoID.IsCanEdit = False
        Me.btnAutoID.Location = New System.Drawing.Point(219, 12)
        Me.btnAutoID.MenuStrip = Nothing
        Me.btnAutoID.Name = "btnAutoID"
        Me.btnAutoID.Size = New System.Drawing.Size(20, 20)
        Me.btnAutoID.TabIndex = 2
        Me.btnAutoID.TabStop = False
        '
        'txtMRowID
        '
        Me.txtMRowID.EditValue = ""
        Me.txtMRowID.EnterMoveNextControl = True
        Me.txtMRowID.IsASCII = False
        Me.txtMRowID.IsCanEdit = False
        Me.txtMRowID.Location = New System.Drawing.Point(14, 104)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.MaxLength = 20
        Me.txtMRowID.Properties.ReadOnly = True
        Me.txtMRowID.Size = New System.Drawing.Size(26, 20)
        Me.txtMRowID.TabIndex = 17
        '
        'cldDocumentDate
        '
        Me.cldDocumentDate.EditValue = New Date(2016, 8, 11, 0, 0, 0, 0)
        Me.cldDocumentDate.EnterMoveNextControl = True
        Me.cldDocumentDate.IsCanEdit = True
        Me.cldDocumentDate.Location = New System.Drawing.Point(317, 12)
        Me.cldDocumentDate.Name = "cldDocumentDate"
        Me.cldDocumentDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDocumentDate.Size = New System.Drawing.Size(90, 20)
        Me.cldDocumentDate.TabIndex = 4
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(245, 15)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(66, 14)
        Me.LabelControl9.TabIndex = 3
        Me.LabelControl9.Text = "Ngày lập yc:"
        '
        'txtiClosedName
        '
        Me.txtiClosedName.EditValue = ""
        Me.txtiClosedName.Enabled = False
        Me.txtiClosedName.EnterMoveNextControl = True
        Me.txtiClosedName.IsASCII = False
        Me.txtiClosedName.IsCanEdit = False
        Me.txtiClosedName.Location = New System.Drawing.Point(919, 35)
        Me.txtiClosedName.Name = "txtiClosedName"
        Me.txtiClosedName.Properties.MaxLength = 200
        Me.txtiClosedName.Size = New System.Drawing.Size(120, 20)
        Me.txtiClosedName.TabIndex = 36
        '
        'cmbiClosed
        '
        Me.cmbiClosed.EditValue = ""
        Me.cmbiClosed.Enabled = False
        Me.cmbiClosed.EnterMoveNextControl = True
        Me.cmbiClosed.IsCanEdit = False
        Me.cmbiClosed.IsMenuHide = False
        Me.cmbiClosed.Location = New System.Drawing.Point(867, 35)
        Me.cmbiClosed.Name = "cmbiClosed"
        Me.cmbiClosed.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiClosed.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiClosed.Properties.NullText = ""
        Me.cmbiClosed.Size = New System.Drawing.Size(50, 20)
        Me.cmbiClosed.TabIndex = 35
        Me.cmbiClosed.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(773, 15)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl8.TabIndex = 31
        Me.LabelControl8.Text = "T.trạng x.duyệt:"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(773, 38)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl7.TabIndex = 34
        Me.LabelControl7.Text = "Trạng thái c.từ:"
        '
        'cmbiApp
        '
        Me.cmbiApp.EditValue = ""
        Me.cmbiApp.Enabled = False
        Me.cmbiApp.EnterMoveNextControl = True
        Me.cmbiApp.IsCanEdit = False
        Me.cmbiApp.IsMenuHide = False
        Me.cmbiApp.Location = New System.Drawing.Point(867, 12)
        Me.cmbiApp.Name = "cmbiApp"
        Me.cmbiApp.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiApp.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiApp.Properties.NullText = ""
        Me.cmbiApp.Size = New System.Drawing.Size(50, 20)
        Me.cmbiApp.TabIndex = 32
        Me.cmbiApp.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'cmbBranchID
        '
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(665, 12)
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(100, 20)
        Me.cmbBranchID.TabIndex = 21
        Me.cmbBranchID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(623, 15)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl4.TabIndex = 20
        Me.LabelControl4.Text = "Đơn vị:"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(14, 84)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl2.TabIndex = 16
        Me.LabelControl2.Text = "Diễn giải:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(14, 61)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl1.TabIndex = 13
        Me.LabelControl1.Text = "Đối tượng:"
        '
        'txtDocumentID
        '
        Me.txtDocumentID.EditValue = ""
        Me.txtDocumentID.EnterMoveNextControl = True
        Me.txtDocumentID.IsASCII = True
        Me.txtDocumentID.IsCanEdit = True
        Me.txtDocumentID.Location = New System.Drawing.Point(93, 12)
        Me.txtDocumentID.Name = "txtDocumentID"
        Me.txtDocumentID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDocumentID.Properties.MaxLength = 15
        Me.txtDocumentID.Size = New System.Drawing.Size(123, 20)
        Me.txtDocumentID.TabIndex = 1
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(14, 15)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(74, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Số chứng từ:"
        '
        'dgcItem
        '
        Me.dgcItem.Location = New System.Drawing.Point(31, 32)
        Me.dgcItem.MainView = Me.dgvItem
        Me.dgcItem.Name = "dgcItem"
        Me.dgcItem.Size = New System.Drawing.Size(347, 156)
        Me.dgcItem.TabIndex = 0
        Me.dgcItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItem})
        '
        'dgvItem
        '
        Me.dgvItem.GridControl = Me.dgcItem
        Me.dgvItem.Name = "dgvItem"
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.nudFactor3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label11)
        Me.JS_PanelControl1.Controls.Add(Me.btnCalc)
        Me.JS_PanelControl1.Controls.Add(Me.nudFactor1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl48)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl47)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl45)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(1, 393)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1058, 30)
        Me.JS_PanelControl1.TabIndex = 5
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'nudFactor3
        '
        Me.nudFactor3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor3.Enabled = False
        Me.nudFactor3.EnterMoveNextControl = True
        Me.nudFactor3.FormatString = "N6"
        Me.nudFactor3.IsCanEdit = False
        Me.nudFactor3.Location = New System.Drawing.Point(870, 5)
        Me.nudFactor3.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor3.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor3.Name = "nudFactor3"
        Me.nudFactor3.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFactor3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFactor3.Properties.Appearance.Options.UseFont = True
        Me.nudFactor3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFactor3.Properties.DisplayFormat.FormatString = "N6"
        Me.nudFactor3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor3.Properties.EditFormat.FormatString = "N6"
        Me.nudFactor3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor3.Properties.ReadOnly = True
        Me.nudFactor3.Properties.ShowCloseButton = True
        Me.nudFactor3.Size = New System.Drawing.Size(120, 20)
        Me.nudFactor3.TabIndex = 11
        '
        'JS_Label11
        '
        Me.JS_Label11.Location = New System.Drawing.Point(798, 8)
        Me.JS_Label11.Name = "JS_Label11"
        Me.JS_Label11.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label11.TabIndex = 10
        Me.JS_Label11.Text = "Hệ số 1->3:"
        '
        'btnCalc
        '
        Me.btnCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Appearance.Options.UseFont = True
        Me.btnCalc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc.ImageOptions.Image = Global.Welvotro.IM.My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalc.IsCanEdit = False
        Me.btnCalc.Location = New System.Drawing.Point(996, 5)
        Me.btnCalc.MenuStrip = Nothing
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(24, 20)
        Me.btnCalc.TabIndex = 12
        Me.btnCalc.TabStop = False
        Me.btnCalc.ToolTip = "Tính lại số lượng 2, 3 theo số lượng 1."
        '
        'nudFactor1
        '
        Me.nudFactor1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor1.Enabled = False
        Me.nudFactor1.EnterMoveNextControl = True
        Me.nudFactor1.FormatString = "N6"
        Me.nudFactor1.IsCanEdit = False
        Me.nudFactor1.Location = New System.Drawing.Point(670, 5)
        Me.nudFactor1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor1.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor1.Name = "nudFactor1"
        Me.nudFactor1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFactor1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFactor1.Properties.Appearance.Options.UseFont = True
        Me.nudFactor1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFactor1.Properties.DisplayFormat.FormatString = "N6"
        Me.nudFactor1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor1.Properties.EditFormat.FormatString = "N6"
        Me.nudFactor1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor1.Properties.ReadOnly = True
        Me.nudFactor1.Properties.ShowCloseButton = True
        Me.nudFactor1.Size = New System.Drawing.Size(120, 20)
        Me.nudFactor1.TabIndex = 9
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(598, 8)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label2.TabIndex = 8
        Me.JS_Label2.Text = "Hệ số 1->2:"
        '
        'txtUMID3
        '
        Me.txtUMID3.EditValue = ""
        Me.txtUMID3.Enabled = False
        Me.txtUMID3.EnterMoveNextControl = True
        Me.txtUMID3.IsASCII = False
        Me.txtUMID3.IsCanEdit = True
        Me.txtUMID3.Location = New System.Drawing.Point(532, 5)
        Me.txtUMID3.Name = "txtUMID3"
        Me.txtUMID3.Properties.MaxLength = 200
        Me.txtUMID3.Properties.ReadOnly = True
        Me.txtUMID3.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID3.TabIndex = 7
        Me.txtUMID3.TabStop = False
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(492, 8)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(34, 14)
        Me.JS_Label1.TabIndex = 6
        Me.JS_Label1.Text = "Đvt 3:"
        '
        'txtUMID2
        '
        Me.txtUMID2.EditValue = ""
        Me.txtUMID2.Enabled = False
        Me.txtUMID2.EnterMoveNextControl = True
        Me.txtUMID2.IsASCII = False
        Me.txtUMID2.IsCanEdit = True
        Me.txtUMID2.Location = New System.Drawing.Point(426, 5)
        Me.txtUMID2.Name = "txtUMID2"
        Me.txtUMID2.Properties.MaxLength = 200
        Me.txtUMID2.Properties.ReadOnly = True
        Me.txtUMID2.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID2.TabIndex = 5
        Me.txtUMID2.TabStop = False
        '
        'LabelControl48
        '
        Me.LabelControl48.Location = New System.Drawing.Point(386, 8)
        Me.LabelControl48.Name = "LabelControl48"
        Me.LabelControl48.Size = New System.Drawing.Size(34, 14)
        Me.LabelControl48.TabIndex = 4
        Me.LabelControl48.Text = "Đvt 2:"
        '
        'txtUMID1
        '
        Me.txtUMID1.EditValue = ""
        Me.txtUMID1.Enabled = False
        Me.txtUMID1.EnterMoveNextControl = True
        Me.txtUMID1.IsASCII = False
        Me.txtUMID1.IsCanEdit = True
        Me.txtUMID1.Location = New System.Drawing.Point(320, 5)
        Me.txtUMID1.Name = "txtUMID1"
        Me.txtUMID1.Properties.MaxLength = 200
        Me.txtUMID1.Properties.ReadOnly = True
        Me.txtUMID1.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID1.TabIndex = 3
        Me.txtUMID1.TabStop = False
        '
        'LabelControl47
        '
        Me.LabelControl47.Location = New System.Drawing.Point(280, 8)
        Me.LabelControl47.Name = "LabelControl47"
        Me.LabelControl47.Size = New System.Drawing.Size(34, 14)
        Me.LabelControl47.TabIndex = 2
        Me.LabelControl47.Text = "Đvt 1:"
        '
        'txtItemID
        '
        Me.txtItemID.EditValue = ""
        Me.txtItemID.Enabled = False
        Me.txtItemID.EnterMoveNextControl = True
        Me.txtItemID.IsASCII = False
        Me.txtItemID.IsCanEdit = True
        Me.txtItemID.Location = New System.Drawing.Point(74, 5)
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.Properties.MaxLength = 200
        Me.txtItemID.Properties.ReadOnly = True
        Me.txtItemID.Size = New System.Drawing.Size(200, 20)
        Me.txtItemID.TabIndex = 1
        Me.txtItemID.TabStop = False
        '
        'LabelControl45
        '
        Me.LabelControl45.Location = New System.Drawing.Point(13, 8)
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
        EditorButtonImageOptions4.Location = DevExpress.XtraEditors.ImageLocation.BottomCenter
        Me.tabDetail.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Tiện ích", -1, True, True, EditorButtonImageOptions4, SerializableAppearanceObject1, "", "Tool", Nothing)})
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(1, 188)
        Me.tabDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageItem
        Me.tabDetail.Size = New System.Drawing.Size(1062, 450)
        Me.tabDetail.TabIndex = 1
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageItem})
        '
        'tabEntry
        '
        Me.tabEntry.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions3.Image = CType(resources.GetObject("EditorButtonImageOptions4.Image"), System.Drawing.Image)
        EditorButtonImageOptions5.Image = Global.Welvotro.IM.My.Resources.Resources.refresh_16x16
        Me.tabEntry.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Barcode", -1, True, True, EditorButtonImageOptions3, SerializableAppearanceObject17, "Barcode", Nothing, Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions5, SerializableAppearanceObject18, "Tải lại danh mục hàng", "Reload", Nothing)})
        Me.tabEntry.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabEntry.Location = New System.Drawing.Point(1, 1)
        Me.tabEntry.Margin = New System.Windows.Forms.Padding(0)
        Me.tabEntry.MultiLine = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabEntry.Name = "tabEntry"
        Me.tabEntry.RightToLeftLayout = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabEntry.SelectedTabPage = Me.pageGeneral
        Me.tabEntry.Size = New System.Drawing.Size(1062, 187)
        Me.tabEntry.TabIndex = 0
        Me.tabEntry.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGeneral, Me.pageDev})
        '
        'pageDev
        '
        Me.pageDev.Controls.Add(Me.txtDevAddrID)
        Me.pageDev.Controls.Add(Me.txtTruckOwner)
        Me.pageDev.Controls.Add(Me.JS_Label5)
        Me.pageDev.Controls.Add(Me.JS_Label6)
        Me.pageDev.Controls.Add(Me.txtDevDriver)
        Me.pageDev.Controls.Add(Me.LabelControl14)
        Me.pageDev.Controls.Add(Me.JS_Label3)
        Me.pageDev.Controls.Add(Me.txtDevReceiver)
        Me.pageDev.Controls.Add(Me.btnAddr)
        Me.pageDev.Controls.Add(Me.txtDevAddr)
        Me.pageDev.Controls.Add(Me.cldDeclDate)
        Me.pageDev.Controls.Add(Me.JS_Label9)
        Me.pageDev.Controls.Add(Me.cldContDate)
        Me.pageDev.Controls.Add(Me.JS_Label8)
        Me.pageDev.Controls.Add(Me.txtDevRemark)
        Me.pageDev.Controls.Add(Me.txtDevChecker)
        Me.pageDev.Controls.Add(Me.JS_Label4)
        Me.pageDev.Controls.Add(Me.txtDevShipper)
        Me.pageDev.Controls.Add(Me.LabelControl11)
        Me.pageDev.Name = "pageDev"
        Me.pageDev.Size = New System.Drawing.Size(1060, 161)
        Me.pageDev.Text = "Thông tin giao nhận"
        '
        'txtDevAddrID
        '
        Me.txtDevAddrID.EditValue = ""
        Me.txtDevAddrID.Enabled = False
        Me.txtDevAddrID.EnterMoveNextControl = True
        Me.txtDevAddrID.IsASCII = False
        Me.txtDevAddrID.IsCanEdit = False
        Me.txtDevAddrID.Location = New System.Drawing.Point(262, 127)
        Me.txtDevAddrID.Name = "txtDevAddrID"
        Me.txtDevAddrID.Size = New System.Drawing.Size(20, 20)
        Me.txtDevAddrID.TabIndex = 12
        '
        'txtTruckOwner
        '
        Me.txtTruckOwner.EditValue = ""
        Me.txtTruckOwner.Enabled = False
        Me.txtTruckOwner.EnterMoveNextControl = True
        Me.txtTruckOwner.IsASCII = False
        Me.txtTruckOwner.IsCanEdit = False
        Me.txtTruckOwner.Location = New System.Drawing.Point(63, 12)
        Me.txtTruckOwner.Name = "txtTruckOwner"
        Me.txtTruckOwner.Properties.MaxLength = 50
        Me.txtTruckOwner.Size = New System.Drawing.Size(366, 20)
        Me.txtTruckOwner.TabIndex = 1
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(15, 15)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(42, 14)
        Me.JS_Label5.TabIndex = 0
        Me.JS_Label5.Text = "Chủ xe:"
        '
        'JS_Label6
        '
        Me.JS_Label6.Location = New System.Drawing.Point(752, 18)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(112, 14)
        Me.JS_Label6.TabIndex = 17
        Me.JS_Label6.Text = "Ghi chú (giao nhận):"
        '
        'txtDevDriver
        '
        Me.txtDevDriver.EditValue = ""
        Me.txtDevDriver.EnterMoveNextControl = True
        Me.txtDevDriver.IsASCII = False
        Me.txtDevDriver.IsCanEdit = True
        Me.txtDevDriver.Location = New System.Drawing.Point(117, 35)
        Me.txtDevDriver.Name = "txtDevDriver"
        Me.txtDevDriver.Properties.MaxLength = 50
        Me.txtDevDriver.Size = New System.Drawing.Size(312, 20)
        Me.txtDevDriver.TabIndex = 3
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(15, 38)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(73, 14)
        Me.LabelControl14.TabIndex = 2
        Me.LabelControl14.Text = "Họ tên lái xe:"
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(596, 18)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(96, 14)
        Me.JS_Label3.TabIndex = 15
        Me.JS_Label3.Text = "Địa chỉ giao nhận:"
        '
        'txtDevReceiver
        '
        Me.txtDevReceiver.EditValue = ""
        Me.txtDevReceiver.EnterMoveNextControl = True
        Me.txtDevReceiver.IsCanEdit = True
        Me.txtDevReceiver.Location = New System.Drawing.Point(440, 35)
        Me.txtDevReceiver.Name = "txtDevReceiver"
        Me.txtDevReceiver.Properties.MaxLength = 250
        Me.txtDevReceiver.Size = New System.Drawing.Size(150, 112)
        Me.txtDevReceiver.TabIndex = 14
        Me.txtDevReceiver.ToolTip = "Người/Đơn vị giao nhận hàng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nhấn Ctrl+Enter để xuống dòng." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nhấn F3 để mở Zoom ô này l" & _
    "ớn h" & Global.Microsoft.VisualBasic.ChrW(417) & "n"
        '
        'btnAddr
        '
        Me.btnAddr.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddr.Appearance.Options.UseFont = True
        Me.btnAddr.Appearance.Options.UseTextOptions = True
        Me.btnAddr.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnAddr.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAddr.ImageOptions.Image = Global.Welvotro.IM.My.Resources.Resources.next_16x16
        Me.btnAddr.IsCanEdit = True
        Me.btnAddr.Location = New System.Drawing.Point(440, 12)
        Me.btnAddr.MenuStrip = Nothing
        Me.btnAddr.Name = "btnAddr"
        Me.btnAddr.Size = New System.Drawing.Size(150, 20)
        Me.btnAddr.TabIndex = 13
        Me.btnAddr.Text = "Thông tin giao hàng"
        '
        'txtDevAddr
        '
        Me.txtDevAddr.EditValue = ""
        Me.txtDevAddr.EnterMoveNextControl = True
        Me.txtDevAddr.IsCanEdit = True
        Me.txtDevAddr.Location = New System.Drawing.Point(596, 35)
        Me.txtDevAddr.Name = "txtDevAddr"
        Me.txtDevAddr.Properties.MaxLength = 250
        Me.txtDevAddr.Size = New System.Drawing.Size(150, 112)
        Me.txtDevAddr.TabIndex = 16
        Me.txtDevAddr.ToolTip = "Người/Đơn vị giao nhận hàng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nhấn Ctrl+Enter để xuống dòng." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nhấn F3 để mở Zoom ô này l" & _
    "ớn h" & Global.Microsoft.VisualBasic.ChrW(417) & "n"
        '
        'cldDeclDate
        '
        Me.cldDeclDate.EditValue = New Date(2016, 8, 11, 0, 0, 0, 0)
        Me.cldDeclDate.EnterMoveNextControl = True
        Me.cldDeclDate.IsCanEdit = True
        Me.cldDeclDate.Location = New System.Drawing.Point(117, 127)
        Me.cldDeclDate.Name = "cldDeclDate"
        Me.cldDeclDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDeclDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDeclDate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.cldDeclDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cldDeclDate.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.cldDeclDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cldDeclDate.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.cldDeclDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDeclDate.Size = New System.Drawing.Size(100, 20)
        Me.cldDeclDate.TabIndex = 11
        '
        'JS_Label9
        '
        Me.JS_Label9.Location = New System.Drawing.Point(15, 130)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(93, 14)
        Me.JS_Label9.TabIndex = 10
        Me.JS_Label9.Text = "Ngày mở tờ khai:"
        '
        'cldContDate
        '
        Me.cldContDate.EditValue = New Date(2016, 8, 11, 0, 0, 0, 0)
        Me.cldContDate.EnterMoveNextControl = True
        Me.cldContDate.IsCanEdit = True
        Me.cldContDate.Location = New System.Drawing.Point(133, 104)
        Me.cldContDate.Name = "cldContDate"
        Me.cldContDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldContDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldContDate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm tt"
        Me.cldContDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cldContDate.Properties.EditFormat.FormatString = "dd/MM/yyyy HH:mm tt"
        Me.cldContDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cldContDate.Properties.Mask.EditMask = "dd/MM/yyyy HH:mm tt"
        Me.cldContDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldContDate.Size = New System.Drawing.Size(149, 20)
        Me.cldContDate.TabIndex = 9
        '
        'JS_Label8
        '
        Me.JS_Label8.Location = New System.Drawing.Point(15, 107)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(112, 14)
        Me.JS_Label8.TabIndex = 8
        Me.JS_Label8.Text = "Ngày - giờ kéo cont:"
        '
        'txtDevRemark
        '
        Me.txtDevRemark.EditValue = ""
        Me.txtDevRemark.EnterMoveNextControl = True
        Me.txtDevRemark.IsCanEdit = False
        Me.txtDevRemark.Location = New System.Drawing.Point(752, 35)
        Me.txtDevRemark.Name = "txtDevRemark"
        Me.txtDevRemark.Size = New System.Drawing.Size(150, 112)
        Me.txtDevRemark.TabIndex = 18
        Me.txtDevRemark.ToolTip = "Ghi chú giao nhận hàng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nhấn Ctrl+Enter để xuống dòng." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nhấn F3 để mở Zoom ô này l" & _
    "ớn hơn" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtDevChecker
        '
        Me.txtDevChecker.EditValue = ""
        Me.txtDevChecker.EnterMoveNextControl = True
        Me.txtDevChecker.IsASCII = False
        Me.txtDevChecker.IsCanEdit = True
        Me.txtDevChecker.Location = New System.Drawing.Point(117, 81)
        Me.txtDevChecker.Name = "txtDevChecker"
        Me.txtDevChecker.Properties.MaxLength = 250
        Me.txtDevChecker.Size = New System.Drawing.Size(312, 20)
        Me.txtDevChecker.TabIndex = 7
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(15, 84)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(96, 14)
        Me.JS_Label4.TabIndex = 6
        Me.JS_Label4.Text = "Người kiểm hàng:"
        '
        'txtDevShipper
        '
        Me.txtDevShipper.EditValue = ""
        Me.txtDevShipper.EnterMoveNextControl = True
        Me.txtDevShipper.IsASCII = False
        Me.txtDevShipper.IsCanEdit = True
        Me.txtDevShipper.Location = New System.Drawing.Point(117, 58)
        Me.txtDevShipper.Name = "txtDevShipper"
        Me.txtDevShipper.Properties.MaxLength = 250
        Me.txtDevShipper.Size = New System.Drawing.Size(312, 20)
        Me.txtDevShipper.TabIndex = 5
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(15, 61)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(93, 14)
        Me.LabelControl11.TabIndex = 4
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
        Me.JS_ActionBar1.TabIndex = 2
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'IM_frmRequire
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "IM_frmRequire"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Yêu cầu xuất kho"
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
        CType(Me.grbInherits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbInherits.ResumeLayout(False)
        Me.grbInherits.PerformLayout()
        CType(Me.txtEOID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMOID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPOID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSOID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageItem.ResumeLayout(False)
        CType(Me.flpBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpBarcode.ResumeLayout(False)
        Me.pageGeneral.ResumeLayout(False)
        Me.pageGeneral.PerformLayout()
        CType(Me.slkDevTruckID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDevTruckID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDevShipNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDevDate2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDevDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDevDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDevDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkDevRequirer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDevRequirer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkAssignTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAssignTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkObjectID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvObjectID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkTransIV.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvTransIV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkIEmodeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvIEmodeID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.prgRS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbTransRQ.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiAppName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDocumentDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDocumentDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiClosedName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.nudFactor3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFactor1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDoc.ResumeLayout(False)
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDetail.ResumeLayout(False)
        CType(Me.tabEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabEntry.ResumeLayout(False)
        Me.pageDev.ResumeLayout(False)
        Me.pageDev.PerformLayout()
        CType(Me.txtDevAddrID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTruckOwner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevDriver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevReceiver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevAddr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDeclDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDeclDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldContDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldContDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevChecker.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevShipper.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
