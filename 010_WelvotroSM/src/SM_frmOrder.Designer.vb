Partial Class SM_frmOrder
    Inherits Libs.JS_Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me.components = New System.ComponentModel.Container()
        Dim GroupBoxButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim GroupBoxButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim GroupBoxButtonImageOptions3 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim GroupBoxButtonImageOptions4 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SM_frmOrder))
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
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
        Me.btnGet = New Welvotro.Libs.JS_Button()
        Me.btnCom2 = New Welvotro.Libs.JS_Button()
        Me.btnCom1 = New Welvotro.Libs.JS_Button()
        Me.btnWO = New Welvotro.Libs.JS_Button()
        Me.btnDis = New Welvotro.Libs.JS_Button()
        Me.btnMulti = New Welvotro.Libs.JS_Button()
        Me.btnDebtBal = New Welvotro.Libs.JS_Button()
        Me.btnPrice = New Welvotro.Libs.JS_Button()
        Me.btnItemBal = New Welvotro.Libs.JS_Button()
        Me.btnExcel = New Welvotro.Libs.JS_Button()
        Me.grbBarcode = New Welvotro.Libs.JS_GroupControl()
        Me.txtSQID = New Welvotro.Libs.JS_TextButton()
        Me.txtSOID = New Welvotro.Libs.JS_TextButton()
        Me.LabelControl23 = New Welvotro.Libs.JS_Label()
        Me.btnSOID = New Welvotro.Libs.JS_Button()
        Me.LabelControl22 = New Welvotro.Libs.JS_Label()
        Me.btnSQID = New Welvotro.Libs.JS_Button()
        Me.pageItem = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcItem = New Welvotro.Libs.JS_GridControl()
        Me.dgbItem = New Welvotro.Libs.JS_GridBand()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtUMID3 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.nudFactor = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.nudFactor1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.txtUMID2 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl48 = New Welvotro.Libs.JS_Label()
        Me.txtUMID1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl47 = New Welvotro.Libs.JS_Label()
        Me.txtUMID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl46 = New Welvotro.Libs.JS_Label()
        Me.txtItemID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl45 = New Welvotro.Libs.JS_Label()
        Me.btnCalc = New Welvotro.Libs.JS_Button()
        Me.pageDoc = New DevExpress.XtraTab.XtraTabPage()
        Me.tabDetail = New DevExpress.XtraTab.XtraTabControl()
        Me.pageOther = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcOther = New Welvotro.Libs.JS_GridControl()
        Me.dgbOther = New Welvotro.Libs.JS_GridBand()
        Me.pageCom = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcCom = New Welvotro.Libs.JS_GridControl()
        Me.dgvCom = New Welvotro.Libs.JS_GridView()
        Me.tabEntry = New DevExpress.XtraTab.XtraTabControl()
        Me.pageGeneral = New DevExpress.XtraTab.XtraTabPage()
        Me.prgMP = New DevExpress.XtraEditors.ProgressBarControl()
        Me.txtMemo2 = New Welvotro.Libs.JS_MemoText()
        Me.txtMemo1 = New Welvotro.Libs.JS_MemoText()
        Me.slkDeliverID = New Welvotro.Libs.JS_Search()
        Me.dgvDeliverID = New Welvotro.Libs.JS_GridView()
        Me.slkStaffID = New Welvotro.Libs.JS_Search()
        Me.dgvStaffID = New Welvotro.Libs.JS_GridView()
        Me.slkDebtObjID = New Welvotro.Libs.JS_Search()
        Me.dgvDebtObjID = New Welvotro.Libs.JS_GridView()
        Me.slkObjectID = New Welvotro.Libs.JS_Search()
        Me.dgvObjectID = New Welvotro.Libs.JS_GridView()
        Me.btnObjID2 = New Welvotro.Libs.JS_Button()
        Me.btnObjID1 = New Welvotro.Libs.JS_Button()
        Me.chkIsWO = New Welvotro.Libs.JS_CheckBox()
        Me.prgSO = New DevExpress.XtraEditors.ProgressBarControl()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.LabelControl24 = New Welvotro.Libs.JS_Label()
        Me.chkIsParent = New Welvotro.Libs.JS_CheckBox()
        Me.txtObjectName2 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl21 = New Welvotro.Libs.JS_Label()
        Me.txtiSOTypeText = New Welvotro.Libs.JS_TextBox()
        Me.cmbiSOType = New Welvotro.Libs.JS_Combo()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.btnRate = New Welvotro.Libs.JS_Button()
        Me.txtObjectName1 = New Welvotro.Libs.JS_TextBox()
        Me.nudOrglRate = New Welvotro.Libs.JS_CalcEdit()
        Me.cmbOrglID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.cmbPaymentID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.txtiAppName = New Welvotro.Libs.JS_TextBox()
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
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.txtDevRemark = New Welvotro.Libs.JS_MemoText()
        Me.cmbDevPortID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.txtContractNo = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.txtDevAddrID = New Welvotro.Libs.JS_TextBox()
        Me.txtNationID = New Welvotro.Libs.JS_TextBox()
        Me.btnObjSign = New Welvotro.Libs.JS_Button()
        Me.txtSNSigner = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.LabelControl13 = New Welvotro.Libs.JS_Label()
        Me.txtDevReceiver = New Welvotro.Libs.JS_MemoText()
        Me.btnAddr = New Welvotro.Libs.JS_Button()
        Me.btnContent = New Welvotro.Libs.JS_Button()
        Me.cldDevDateShip = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl20 = New Welvotro.Libs.JS_Label()
        Me.cldDevDateCount = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl19 = New Welvotro.Libs.JS_Label()
        Me.txtDevObjectPO = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl18 = New Welvotro.Libs.JS_Label()
        Me.txtDevAddr = New Welvotro.Libs.JS_MemoText()
        Me.txtDevMobile = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl17 = New Welvotro.Libs.JS_Label()
        Me.txtDevTel = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl16 = New Welvotro.Libs.JS_Label()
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
        CType(Me.txtSQID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSOID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageItem.SuspendLayout()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtUMID3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFactor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFactor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDoc.SuspendLayout()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDetail.SuspendLayout()
        Me.pageOther.SuspendLayout()
        CType(Me.dgcOther, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbOther, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageCom.SuspendLayout()
        CType(Me.dgcCom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabEntry.SuspendLayout()
        Me.pageGeneral.SuspendLayout()
        CType(Me.prgMP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkDeliverID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDeliverID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkStaffID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvStaffID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkDebtObjID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDebtObjID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkObjectID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvObjectID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsWO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.prgSO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsParent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiSOTypeText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiSOType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOrglRate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOrglID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPaymentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiAppName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldOrderDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldOrderDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiClosedName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOrderID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDev.SuspendLayout()
        CType(Me.txtDevRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDevPortID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtContractNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevAddrID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNationID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSNSigner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevReceiver.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDevDateShip.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDevDateShip.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDevDateCount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDevDateCount.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevObjectPO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevAddr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevMobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevTel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grbList.CaptionImageOptions.Image = My.Resources.Resources.right_16x16
        Me.grbList.Controls.Add(Me.tabList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        GroupBoxButtonImageOptions1.Image = My.Resources.Resources.left_16x16
        GroupBoxButtonImageOptions2.Image = My.Resources.Resources.up2_16x16
        GroupBoxButtonImageOptions3.Image = My.Resources.Resources.viewsetting_16x16
        GroupBoxButtonImageOptions4.Image = My.Resources.Resources.publicfix_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, GroupBoxButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, GroupBoxButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Setup", False, GroupBoxButtonImageOptions3, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Thiết lập thông số nghiệp vụ", -1, True, Nothing, True, False, True, "Setup", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Button", False, GroupBoxButtonImageOptions4, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Thiết lập mã kho mặc định", -1, True, Nothing, True, False, True, "UDS", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(1070, 729)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "ĐƠN HÀNG"
        Me.grbList.Value = CType(0, Byte)
        '
        'tabList
        '
        Me.tabList.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions1.Image = My.Resources.Resources.download_16x16
        Me.tabList.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "Cập nhật Đơn hàng từ SF", "SF", Nothing)})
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
        Me.pageList.Tag = "Orders list"
        Me.pageList.Text = "Danh sách"
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(628, 42)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Margin = New System.Windows.Forms.Padding(0)
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(359, 199)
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
        Me.flpTools.Controls.Add(Me.grbBarcode)
        Me.flpTools.Location = New System.Drawing.Point(353, 16)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = CType(5, DevExpress.Utils.Win.PopupToolWindowAnchor)
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = False
        Me.flpTools.OwnerControl = Me.pageItem
        Me.flpTools.Size = New System.Drawing.Size(200, 332)
        Me.flpTools.TabIndex = 1
        '
        'grbTool
        '
        Me.grbTool.Controls.Add(Me.btnGet)
        Me.grbTool.Controls.Add(Me.btnCom2)
        Me.grbTool.Controls.Add(Me.btnCom1)
        Me.grbTool.Controls.Add(Me.btnWO)
        Me.grbTool.Controls.Add(Me.btnDis)
        Me.grbTool.Controls.Add(Me.btnMulti)
        Me.grbTool.Controls.Add(Me.btnDebtBal)
        Me.grbTool.Controls.Add(Me.btnPrice)
        Me.grbTool.Controls.Add(Me.btnItemBal)
        Me.grbTool.Controls.Add(Me.btnExcel)
        Me.grbTool.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbTool.IsCanEdit = False
        Me.grbTool.Location = New System.Drawing.Point(0, 122)
        Me.grbTool.Name = "grbTool"
        Me.grbTool.Size = New System.Drawing.Size(200, 210)
        Me.grbTool.TabIndex = 1
        Me.grbTool.Text = "Tiện ích"
        Me.grbTool.Value = CType(0, Byte)
        '
        'btnGet
        '
        Me.btnGet.Appearance.Options.UseTextOptions = True
        Me.btnGet.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnGet.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnGet.ImageOptions.Image = CType(resources.GetObject("btnGet.ImageOptions.Image"), System.Drawing.Image)
        Me.btnGet.IsCanEdit = False
        Me.btnGet.Location = New System.Drawing.Point(14, 52)
        Me.btnGet.MenuStrip = Nothing
        Me.btnGet.Name = "btnGet"
        Me.btnGet.Size = New System.Drawing.Size(173, 23)
        Me.btnGet.TabIndex = 13
        Me.btnGet.Text = "Lấy dữ liệu từ phiếu khác"
        '
        'btnCom2
        '
        Me.btnCom2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCom2.Appearance.Options.UseFont = True
        Me.btnCom2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnCom2.ImageOptions.Image = My.Resources.Resources.viewsetting_16x16
        Me.btnCom2.IsCanEdit = False
        Me.btnCom2.Location = New System.Drawing.Point(102, 105)
        Me.btnCom2.MenuStrip = Nothing
        Me.btnCom2.Name = "btnCom2"
        Me.btnCom2.Size = New System.Drawing.Size(85, 23)
        Me.btnCom2.TabIndex = 10
        Me.btnCom2.Text = "CPBH 2"
        Me.btnCom2.ToolTip = "Hoa hồng trên tổng phiếu bán"
        '
        'btnCom1
        '
        Me.btnCom1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCom1.Appearance.Options.UseFont = True
        Me.btnCom1.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnCom1.ImageOptions.Image = My.Resources.Resources.viewsetting_16x16
        Me.btnCom1.IsCanEdit = False
        Me.btnCom1.Location = New System.Drawing.Point(14, 105)
        Me.btnCom1.MenuStrip = Nothing
        Me.btnCom1.Name = "btnCom1"
        Me.btnCom1.Size = New System.Drawing.Size(85, 23)
        Me.btnCom1.TabIndex = 9
        Me.btnCom1.Text = "CPBH 1"
        Me.btnCom1.ToolTip = "Hoa hồng chi tiết mặt hàng"
        '
        'btnWO
        '
        Me.btnWO.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnWO.ImageOptions.Image = CType(resources.GetObject("btnWO.ImageOptions.Image"), System.Drawing.Image)
        Me.btnWO.IsCanEdit = False
        Me.btnWO.Location = New System.Drawing.Point(14, 157)
        Me.btnWO.MenuStrip = Nothing
        Me.btnWO.Name = "btnWO"
        Me.btnWO.Size = New System.Drawing.Size(173, 23)
        Me.btnWO.TabIndex = 6
        Me.btnWO.Text = "Định mức nguyên liệu GC"
        '
        'btnDis
        '
        Me.btnDis.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDis.Appearance.Options.UseFont = True
        Me.btnDis.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnDis.ImageOptions.Image = My.Resources.Resources.viewsetting_16x16
        Me.btnDis.IsCanEdit = False
        Me.btnDis.Location = New System.Drawing.Point(102, 79)
        Me.btnDis.MenuStrip = Nothing
        Me.btnDis.Name = "btnDis"
        Me.btnDis.Size = New System.Drawing.Size(85, 23)
        Me.btnDis.TabIndex = 3
        Me.btnDis.Text = "Tính C.K"
        Me.btnDis.ToolTip = "Tính chiếu khấu ngay:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Chiếu khấu doanh số mặt hàng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Chiết khấu doanh số hóa đơn"
        '
        'btnMulti
        '
        Me.btnMulti.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnMulti.ImageOptions.Image = CType(resources.GetObject("btnMulti.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMulti.IsCanEdit = False
        Me.btnMulti.Location = New System.Drawing.Point(102, 25)
        Me.btnMulti.MenuStrip = Nothing
        Me.btnMulti.Name = "btnMulti"
        Me.btnMulti.Size = New System.Drawing.Size(85, 23)
        Me.btnMulti.TabIndex = 1
        Me.btnMulti.Text = "Tự chọn"
        Me.btnMulti.ToolTip = "Tự chọn nhanh nhiều mã hàng"
        '
        'btnDebtBal
        '
        Me.btnDebtBal.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnDebtBal.ImageOptions.Image = CType(resources.GetObject("btnDebtBal.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDebtBal.IsCanEdit = False
        Me.btnDebtBal.Location = New System.Drawing.Point(102, 131)
        Me.btnDebtBal.MenuStrip = Nothing
        Me.btnDebtBal.Name = "btnDebtBal"
        Me.btnDebtBal.Size = New System.Drawing.Size(85, 23)
        Me.btnDebtBal.TabIndex = 5
        Me.btnDebtBal.Text = "Công nợ"
        Me.btnDebtBal.ToolTip = "Kiểm tra số dư công nợ"
        '
        'btnPrice
        '
        Me.btnPrice.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnPrice.ImageOptions.Image = My.Resources.Resources.viewsetting_16x16
        Me.btnPrice.IsCanEdit = False
        Me.btnPrice.Location = New System.Drawing.Point(14, 79)
        Me.btnPrice.MenuStrip = Nothing
        Me.btnPrice.Name = "btnPrice"
        Me.btnPrice.Size = New System.Drawing.Size(85, 23)
        Me.btnPrice.TabIndex = 2
        Me.btnPrice.Text = "Áp giá bán"
        '
        'btnItemBal
        '
        Me.btnItemBal.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnItemBal.ImageOptions.Image = CType(resources.GetObject("btnItemBal.ImageOptions.Image"), System.Drawing.Image)
        Me.btnItemBal.IsCanEdit = False
        Me.btnItemBal.Location = New System.Drawing.Point(14, 131)
        Me.btnItemBal.MenuStrip = Nothing
        Me.btnItemBal.Name = "btnItemBal"
        Me.btnItemBal.Size = New System.Drawing.Size(85, 23)
        Me.btnItemBal.TabIndex = 4
        Me.btnItemBal.Text = "Tồn kho"
        Me.btnItemBal.ToolTip = "Kiểm tra số dư tồn kho"
        '
        'btnExcel
        '
        Me.btnExcel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnExcel.ImageOptions.Image = My.Resources.Resources.Excel
        Me.btnExcel.IsCanEdit = False
        Me.btnExcel.Location = New System.Drawing.Point(14, 25)
        Me.btnExcel.MenuStrip = Nothing
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(85, 23)
        Me.btnExcel.TabIndex = 0
        Me.btnExcel.Text = "Từ Excel"
        Me.btnExcel.ToolTip = "Nhận dữ liệu từ Excel"
        '
        'grbBarcode
        '
        Me.grbBarcode.Controls.Add(Me.txtSQID)
        Me.grbBarcode.Controls.Add(Me.txtSOID)
        Me.grbBarcode.Controls.Add(Me.LabelControl23)
        Me.grbBarcode.Controls.Add(Me.btnSOID)
        Me.grbBarcode.Controls.Add(Me.LabelControl22)
        Me.grbBarcode.Controls.Add(Me.btnSQID)
        Me.grbBarcode.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbBarcode.IsCanEdit = False
        Me.grbBarcode.Location = New System.Drawing.Point(0, 0)
        Me.grbBarcode.Name = "grbBarcode"
        Me.grbBarcode.Size = New System.Drawing.Size(200, 122)
        Me.grbBarcode.TabIndex = 0
        Me.grbBarcode.Text = "Thừa hưởng dữ liệu"
        Me.grbBarcode.Value = CType(0, Byte)
        '
        'txtSQID
        '
        Me.txtSQID.EditValue = ""
        Me.txtSQID.EnterMoveNextControl = True
        Me.txtSQID.IsASCII = False
        Me.txtSQID.IsCanEdit = False
        Me.txtSQID.Location = New System.Drawing.Point(14, 44)
        Me.txtSQID.Name = "txtSQID"
        Me.txtSQID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSQID.Size = New System.Drawing.Size(150, 20)
        Me.txtSQID.TabIndex = 1
        '
        'txtSOID
        '
        Me.txtSOID.EditValue = ""
        Me.txtSOID.EnterMoveNextControl = True
        Me.txtSOID.IsASCII = False
        Me.txtSOID.IsCanEdit = False
        Me.txtSOID.Location = New System.Drawing.Point(14, 89)
        Me.txtSOID.Name = "txtSOID"
        Me.txtSOID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSOID.Size = New System.Drawing.Size(150, 20)
        Me.txtSOID.TabIndex = 4
        '
        'LabelControl23
        '
        Me.LabelControl23.Location = New System.Drawing.Point(14, 71)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl23.TabIndex = 3
        Me.LabelControl23.Text = "Đơn hàng tổng:"
        '
        'btnSOID
        '
        Me.btnSOID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnSOID.ImageOptions.Image = CType(resources.GetObject("btnSOID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSOID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnSOID.IsCanEdit = False
        Me.btnSOID.Location = New System.Drawing.Point(167, 89)
        Me.btnSOID.MenuStrip = Nothing
        Me.btnSOID.Name = "btnSOID"
        Me.btnSOID.Size = New System.Drawing.Size(20, 20)
        Me.btnSOID.TabIndex = 5
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(14, 26)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl22.TabIndex = 0
        Me.LabelControl22.Text = "Phiếu báo giá:"
        '
        'btnSQID
        '
        Me.btnSQID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnSQID.ImageOptions.Image = CType(resources.GetObject("btnSQID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSQID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnSQID.IsCanEdit = False
        Me.btnSQID.Location = New System.Drawing.Point(167, 44)
        Me.btnSQID.MenuStrip = Nothing
        Me.btnSQID.Name = "btnSQID"
        Me.btnSQID.Size = New System.Drawing.Size(20, 20)
        Me.btnSQID.TabIndex = 2
        '
        'pageItem
        '
        Me.pageItem.Controls.Add(Me.dgcItem)
        Me.pageItem.Controls.Add(Me.JS_PanelControl1)
        Me.pageItem.Margin = New System.Windows.Forms.Padding(0)
        Me.pageItem.Name = "pageItem"
        Me.pageItem.Padding = New System.Windows.Forms.Padding(1)
        Me.pageItem.Size = New System.Drawing.Size(1060, 424)
        Me.pageItem.Tag = "Item"
        Me.pageItem.Text = "Chi tiết đơn hàng"
        '
        'dgcItem
        '
        Me.dgcItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcItem.Location = New System.Drawing.Point(1, 1)
        Me.dgcItem.MainView = Me.dgbItem
        Me.dgcItem.Name = "dgcItem"
        Me.dgcItem.Size = New System.Drawing.Size(1058, 392)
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
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.nudFactor)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.nudFactor1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl48)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl47)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl46)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl45)
        Me.JS_PanelControl1.Controls.Add(Me.btnCalc)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(1, 393)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1058, 30)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtUMID3
        '
        Me.txtUMID3.EditValue = ""
        Me.txtUMID3.EnterMoveNextControl = True
        Me.txtUMID3.IsASCII = False
        Me.txtUMID3.IsCanEdit = True
        Me.txtUMID3.Location = New System.Drawing.Point(580, 5)
        Me.txtUMID3.Name = "txtUMID3"
        Me.txtUMID3.Properties.MaxLength = 200
        Me.txtUMID3.Properties.ReadOnly = True
        Me.txtUMID3.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID3.TabIndex = 9
        Me.txtUMID3.TabStop = False
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(542, 8)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(34, 14)
        Me.JS_Label3.TabIndex = 8
        Me.JS_Label3.Text = "Đvt 3:"
        '
        'nudFactor
        '
        Me.nudFactor.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor.Enabled = False
        Me.nudFactor.EnterMoveNextControl = True
        Me.nudFactor.FormatString = "N6"
        Me.nudFactor.IsCanEdit = False
        Me.nudFactor.Location = New System.Drawing.Point(716, 5)
        Me.nudFactor.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor.Name = "nudFactor"
        Me.nudFactor.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFactor.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFactor.Properties.Appearance.Options.UseFont = True
        Me.nudFactor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFactor.Properties.DisplayFormat.FormatString = "N6"
        Me.nudFactor.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor.Properties.EditFormat.FormatString = "N6"
        Me.nudFactor.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor.Properties.ReadOnly = True
        Me.nudFactor.Properties.ShowCloseButton = True
        Me.nudFactor.Size = New System.Drawing.Size(100, 20)
        Me.nudFactor.TabIndex = 11
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(646, 8)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label2.TabIndex = 10
        Me.JS_Label2.Text = "Hệ số 1->0:"
        '
        'nudFactor1
        '
        Me.nudFactor1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor1.Enabled = False
        Me.nudFactor1.EnterMoveNextControl = True
        Me.nudFactor1.FormatString = "N6"
        Me.nudFactor1.IsCanEdit = False
        Me.nudFactor1.Location = New System.Drawing.Point(892, 5)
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
        Me.nudFactor1.Size = New System.Drawing.Size(100, 20)
        Me.nudFactor1.TabIndex = 13
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(822, 8)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label5.TabIndex = 12
        Me.JS_Label5.Text = "Hệ số 1->2:"
        '
        'txtUMID2
        '
        Me.txtUMID2.EditValue = ""
        Me.txtUMID2.EnterMoveNextControl = True
        Me.txtUMID2.IsASCII = False
        Me.txtUMID2.IsCanEdit = True
        Me.txtUMID2.Location = New System.Drawing.Point(478, 5)
        Me.txtUMID2.Name = "txtUMID2"
        Me.txtUMID2.Properties.MaxLength = 200
        Me.txtUMID2.Properties.ReadOnly = True
        Me.txtUMID2.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID2.TabIndex = 7
        Me.txtUMID2.TabStop = False
        '
        'LabelControl48
        '
        Me.LabelControl48.Location = New System.Drawing.Point(440, 8)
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
        Me.txtUMID1.Location = New System.Drawing.Point(376, 5)
        Me.txtUMID1.Name = "txtUMID1"
        Me.txtUMID1.Properties.MaxLength = 200
        Me.txtUMID1.Properties.ReadOnly = True
        Me.txtUMID1.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID1.TabIndex = 5
        Me.txtUMID1.TabStop = False
        '
        'LabelControl47
        '
        Me.LabelControl47.Location = New System.Drawing.Point(338, 8)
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
        Me.txtUMID.Location = New System.Drawing.Point(274, 5)
        Me.txtUMID.Name = "txtUMID"
        Me.txtUMID.Properties.MaxLength = 200
        Me.txtUMID.Properties.ReadOnly = True
        Me.txtUMID.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID.TabIndex = 3
        Me.txtUMID.TabStop = False
        '
        'LabelControl46
        '
        Me.LabelControl46.Location = New System.Drawing.Point(223, 8)
        Me.LabelControl46.Name = "LabelControl46"
        Me.LabelControl46.Size = New System.Drawing.Size(47, 14)
        Me.LabelControl46.TabIndex = 2
        Me.LabelControl46.Text = "Đvt bán:"
        '
        'txtItemID
        '
        Me.txtItemID.EditValue = ""
        Me.txtItemID.EnterMoveNextControl = True
        Me.txtItemID.IsASCII = False
        Me.txtItemID.IsCanEdit = True
        Me.txtItemID.Location = New System.Drawing.Point(69, 5)
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.Properties.MaxLength = 200
        Me.txtItemID.Properties.ReadOnly = True
        Me.txtItemID.Size = New System.Drawing.Size(150, 20)
        Me.txtItemID.TabIndex = 1
        Me.txtItemID.TabStop = False
        '
        'LabelControl45
        '
        Me.LabelControl45.Location = New System.Drawing.Point(10, 8)
        Me.LabelControl45.Name = "LabelControl45"
        Me.LabelControl45.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl45.TabIndex = 0
        Me.LabelControl45.Text = "Mặt hàng:"
        '
        'btnCalc
        '
        Me.btnCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Appearance.Options.UseFont = True
        Me.btnCalc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnCalc.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalc.IsCanEdit = False
        Me.btnCalc.Location = New System.Drawing.Point(996, 5)
        Me.btnCalc.MenuStrip = Nothing
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(24, 20)
        Me.btnCalc.TabIndex = 14
        Me.btnCalc.TabStop = False
        Me.btnCalc.ToolTip = "Tính lại số lượng 2, 3 theo số lượng 1."
        '
        'pageDoc
        '
        Me.pageDoc.Controls.Add(Me.tabDetail)
        Me.pageDoc.Controls.Add(Me.tabEntry)
        Me.pageDoc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pageDoc.Name = "pageDoc"
        Me.pageDoc.Padding = New System.Windows.Forms.Padding(1)
        Me.pageDoc.Size = New System.Drawing.Size(1064, 639)
        Me.pageDoc.Tag = "Orders"
        Me.pageDoc.Text = "Chứng từ"
        '
        'tabDetail
        '
        Me.tabDetail.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions2.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.tabDetail.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Tiện ích", -1, True, True, EditorButtonImageOptions2, SerializableAppearanceObject2, "", "Ultilites", Nothing)})
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(1, 188)
        Me.tabDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageItem
        Me.tabDetail.Size = New System.Drawing.Size(1062, 450)
        Me.tabDetail.TabIndex = 1
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageItem, Me.pageOther, Me.pageCom})
        '
        'pageOther
        '
        Me.pageOther.Controls.Add(Me.dgcOther)
        Me.pageOther.Name = "pageOther"
        Me.pageOther.Size = New System.Drawing.Size(1060, 424)
        Me.pageOther.Tag = "Other"
        Me.pageOther.Text = "Thông tin khác"
        '
        'dgcOther
        '
        Me.dgcOther.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcOther.Location = New System.Drawing.Point(0, 0)
        Me.dgcOther.MainView = Me.dgbOther
        Me.dgcOther.Name = "dgcOther"
        Me.dgcOther.Size = New System.Drawing.Size(1060, 424)
        Me.dgcOther.TabIndex = 1
        Me.dgcOther.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbOther})
        '
        'dgbOther
        '
        Me.dgbOther.GridControl = Me.dgcOther
        Me.dgbOther.IsCustomSelection = False
        Me.dgbOther.Name = "dgbOther"
        '
        'pageCom
        '
        Me.pageCom.Controls.Add(Me.dgcCom)
        Me.pageCom.Name = "pageCom"
        Me.pageCom.Size = New System.Drawing.Size(1060, 424)
        Me.pageCom.Tag = "Commission"
        Me.pageCom.Text = "Chi phí bán hàng"
        Me.pageCom.Tooltip = "Hoa hồng bán hàng"
        '
        'dgcCom
        '
        Me.dgcCom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcCom.Location = New System.Drawing.Point(0, 0)
        Me.dgcCom.MainView = Me.dgvCom
        Me.dgcCom.Name = "dgcCom"
        Me.dgcCom.Size = New System.Drawing.Size(1060, 424)
        Me.dgcCom.TabIndex = 3
        Me.dgcCom.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvCom})
        '
        'dgvCom
        '
        Me.dgvCom.GridControl = Me.dgcCom
        Me.dgvCom.Name = "dgvCom"
        '
        'tabEntry
        '
        Me.tabEntry.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions3.Image = My.Resources.Resources.refresh_16x16
        Me.tabEntry.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions3, SerializableAppearanceObject3, "Tải lại danh mục mặt hàng", "Reload", Nothing)})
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
        'pageGeneral
        '
        Me.pageGeneral.AutoScroll = True
        Me.pageGeneral.Controls.Add(Me.prgMP)
        Me.pageGeneral.Controls.Add(Me.txtMemo2)
        Me.pageGeneral.Controls.Add(Me.txtMemo1)
        Me.pageGeneral.Controls.Add(Me.slkDeliverID)
        Me.pageGeneral.Controls.Add(Me.slkStaffID)
        Me.pageGeneral.Controls.Add(Me.slkDebtObjID)
        Me.pageGeneral.Controls.Add(Me.slkObjectID)
        Me.pageGeneral.Controls.Add(Me.btnObjID2)
        Me.pageGeneral.Controls.Add(Me.btnObjID1)
        Me.pageGeneral.Controls.Add(Me.chkIsWO)
        Me.pageGeneral.Controls.Add(Me.prgSO)
        Me.pageGeneral.Controls.Add(Me.LabelControl3)
        Me.pageGeneral.Controls.Add(Me.LabelControl24)
        Me.pageGeneral.Controls.Add(Me.chkIsParent)
        Me.pageGeneral.Controls.Add(Me.txtObjectName2)
        Me.pageGeneral.Controls.Add(Me.LabelControl21)
        Me.pageGeneral.Controls.Add(Me.txtiSOTypeText)
        Me.pageGeneral.Controls.Add(Me.cmbiSOType)
        Me.pageGeneral.Controls.Add(Me.LabelControl12)
        Me.pageGeneral.Controls.Add(Me.btnRate)
        Me.pageGeneral.Controls.Add(Me.txtObjectName1)
        Me.pageGeneral.Controls.Add(Me.nudOrglRate)
        Me.pageGeneral.Controls.Add(Me.cmbOrglID)
        Me.pageGeneral.Controls.Add(Me.LabelControl6)
        Me.pageGeneral.Controls.Add(Me.cmbPaymentID)
        Me.pageGeneral.Controls.Add(Me.LabelControl10)
        Me.pageGeneral.Controls.Add(Me.LabelControl5)
        Me.pageGeneral.Controls.Add(Me.txtiAppName)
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
        Me.pageGeneral.Size = New System.Drawing.Size(1060, 161)
        Me.pageGeneral.Text = "Thông tin chung"
        '
        'prgMP
        '
        Me.prgMP.EnterMoveNextControl = True
        Me.prgMP.Location = New System.Drawing.Point(699, 79)
        Me.prgMP.Name = "prgMP"
        Me.prgMP.Properties.ReadOnly = True
        Me.prgMP.Properties.ShowTitle = True
        Me.prgMP.Properties.Step = 50
        Me.prgMP.Size = New System.Drawing.Size(84, 20)
        Me.prgMP.TabIndex = 34
        Me.prgMP.ToolTip = "Tiến độ lập KHTK"
        '
        'txtMemo2
        '
        Me.txtMemo2.EditValue = ""
        Me.txtMemo2.EnterMoveNextControl = True
        Me.txtMemo2.IsCanEdit = True
        Me.txtMemo2.Location = New System.Drawing.Point(436, 102)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemo2.Properties.Appearance.Options.UseFont = True
        Me.txtMemo2.Properties.MaxLength = 250
        Me.txtMemo2.Size = New System.Drawing.Size(158, 50)
        Me.txtMemo2.TabIndex = 23
        Me.txtMemo2.ToolTip = "- Nhấn Ctrl+Enter để xuống dòng." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nhấn F3 để mở Zoom ô này lớn hơn"
        '
        'txtMemo1
        '
        Me.txtMemo1.EditValue = ""
        Me.txtMemo1.EnterMoveNextControl = True
        Me.txtMemo1.IsCanEdit = True
        Me.txtMemo1.Location = New System.Drawing.Point(103, 102)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemo1.Properties.Appearance.Options.UseFont = True
        Me.txtMemo1.Properties.MaxLength = 250
        Me.txtMemo1.Size = New System.Drawing.Size(327, 50)
        Me.txtMemo1.TabIndex = 22
        Me.txtMemo1.ToolTip = "- Nhấn Ctrl+Enter để xuống dòng." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nhấn F3 để mở Zoom ô này lớn hơn"
        '
        'slkDeliverID
        '
        Me.slkDeliverID.EnterMoveNextControl = True
        Me.slkDeliverID.IsCanEdit = True
        Me.slkDeliverID.IsMenuHide = False
        Me.slkDeliverID.Location = New System.Drawing.Point(330, 79)
        Me.slkDeliverID.Name = "slkDeliverID"
        Me.slkDeliverID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDeliverID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDeliverID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkDeliverID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkDeliverID.Properties.NullText = ""
        Me.slkDeliverID.Properties.PopupView = Me.dgvDeliverID
        Me.slkDeliverID.Size = New System.Drawing.Size(100, 20)
        Me.slkDeliverID.TabIndex = 18
        Me.slkDeliverID.ToolTip = "Người điều phối sản xuất, giao hàng"
        '
        'dgvDeliverID
        '
        Me.dgvDeliverID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvDeliverID.Name = "dgvDeliverID"
        Me.dgvDeliverID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvDeliverID.OptionsView.ShowGroupPanel = False
        '
        'slkStaffID
        '
        Me.slkStaffID.EnterMoveNextControl = True
        Me.slkStaffID.IsCanEdit = True
        Me.slkStaffID.IsMenuHide = False
        Me.slkStaffID.Location = New System.Drawing.Point(103, 79)
        Me.slkStaffID.Name = "slkStaffID"
        Me.slkStaffID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkStaffID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkStaffID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkStaffID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkStaffID.Properties.NullText = ""
        Me.slkStaffID.Properties.PopupView = Me.dgvStaffID
        Me.slkStaffID.Size = New System.Drawing.Size(120, 20)
        Me.slkStaffID.TabIndex = 16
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
        Me.slkDebtObjID.Location = New System.Drawing.Point(103, 56)
        Me.slkDebtObjID.Name = "slkDebtObjID"
        Me.slkDebtObjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDebtObjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDebtObjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkDebtObjID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkDebtObjID.Properties.NullText = ""
        Me.slkDebtObjID.Properties.PopupView = Me.dgvDebtObjID
        Me.slkDebtObjID.Size = New System.Drawing.Size(120, 20)
        Me.slkDebtObjID.TabIndex = 12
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
        Me.slkObjectID.Location = New System.Drawing.Point(103, 33)
        Me.slkObjectID.Name = "slkObjectID"
        Me.slkObjectID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkObjectID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkObjectID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkObjectID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkObjectID.Properties.NullText = ""
        Me.slkObjectID.Properties.PopupView = Me.dgvObjectID
        Me.slkObjectID.Size = New System.Drawing.Size(120, 20)
        Me.slkObjectID.TabIndex = 8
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
        Me.btnObjID2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnObjID2.ImageOptions.Image = CType(resources.GetObject("btnObjID2.ImageOptions.Image"), System.Drawing.Image)
        Me.btnObjID2.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnObjID2.IsCanEdit = False
        Me.btnObjID2.Location = New System.Drawing.Point(574, 56)
        Me.btnObjID2.MenuStrip = Nothing
        Me.btnObjID2.Name = "btnObjID2"
        Me.btnObjID2.Size = New System.Drawing.Size(20, 20)
        Me.btnObjID2.TabIndex = 14
        Me.btnObjID2.TabStop = False
        Me.btnObjID2.ToolTip = "Đổi đối tượng hóa đơn"
        '
        'btnObjID1
        '
        Me.btnObjID1.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnObjID1.ImageOptions.Image = CType(resources.GetObject("btnObjID1.ImageOptions.Image"), System.Drawing.Image)
        Me.btnObjID1.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnObjID1.IsCanEdit = False
        Me.btnObjID1.Location = New System.Drawing.Point(574, 33)
        Me.btnObjID1.MenuStrip = Nothing
        Me.btnObjID1.Name = "btnObjID1"
        Me.btnObjID1.Size = New System.Drawing.Size(20, 20)
        Me.btnObjID1.TabIndex = 10
        Me.btnObjID1.TabStop = False
        Me.btnObjID1.ToolTip = "Đổi đối tượng giao dịch"
        '
        'chkIsWO
        '
        Me.chkIsWO.EnterMoveNextControl = True
        Me.chkIsWO.IsCanEdit = True
        Me.chkIsWO.Location = New System.Drawing.Point(730, 125)
        Me.chkIsWO.Name = "chkIsWO"
        Me.chkIsWO.Properties.AutoHeight = False
        Me.chkIsWO.Properties.AutoWidth = True
        Me.chkIsWO.Properties.Caption = "Là Đơn hàng GC"
        Me.chkIsWO.Size = New System.Drawing.Size(111, 20)
        Me.chkIsWO.TabIndex = 40
        Me.chkIsWO.Value = 0
        '
        'prgSO
        '
        Me.prgSO.EnterMoveNextControl = True
        Me.prgSO.Location = New System.Drawing.Point(787, 79)
        Me.prgSO.Name = "prgSO"
        Me.prgSO.Properties.ReadOnly = True
        Me.prgSO.Properties.ShowTitle = True
        Me.prgSO.Properties.Step = 50
        Me.prgSO.Size = New System.Drawing.Size(84, 20)
        Me.prgSO.TabIndex = 34
        Me.prgSO.ToolTip = "Tiến độ giao hàng (Đơn con)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tiến độ đặt hàng (Đơn tổng)"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(603, 82)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(82, 14)
        Me.LabelControl3.TabIndex = 33
        Me.LabelControl3.Text = "Tiến độ t.hiện:"
        '
        'LabelControl24
        '
        Me.LabelControl24.Location = New System.Drawing.Point(229, 82)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(90, 14)
        Me.LabelControl24.TabIndex = 17
        Me.LabelControl24.Text = "Người điều phối:"
        '
        'chkIsParent
        '
        Me.chkIsParent.EnterMoveNextControl = True
        Me.chkIsParent.IsCanEdit = True
        Me.chkIsParent.Location = New System.Drawing.Point(603, 125)
        Me.chkIsParent.Name = "chkIsParent"
        Me.chkIsParent.Properties.AutoHeight = False
        Me.chkIsParent.Properties.AutoWidth = True
        Me.chkIsParent.Properties.Caption = "Là Đơn hàng tổng"
        Me.chkIsParent.Size = New System.Drawing.Size(122, 20)
        Me.chkIsParent.TabIndex = 39
        Me.chkIsParent.Value = 0
        '
        'txtObjectName2
        '
        Me.txtObjectName2.EditValue = ""
        Me.txtObjectName2.EnterMoveNextControl = True
        Me.txtObjectName2.IsASCII = False
        Me.txtObjectName2.IsCanEdit = True
        Me.txtObjectName2.Location = New System.Drawing.Point(225, 56)
        Me.txtObjectName2.Name = "txtObjectName2"
        Me.txtObjectName2.Properties.MaxLength = 200
        Me.txtObjectName2.Properties.ReadOnly = True
        Me.txtObjectName2.Size = New System.Drawing.Size(345, 20)
        Me.txtObjectName2.TabIndex = 13
        Me.txtObjectName2.TabStop = False
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(14, 59)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(86, 14)
        Me.LabelControl21.TabIndex = 11
        Me.LabelControl21.Text = "Khách hàng hđ:"
        '
        'txtiSOTypeText
        '
        Me.txtiSOTypeText.EditValue = ""
        Me.txtiSOTypeText.Enabled = False
        Me.txtiSOTypeText.EnterMoveNextControl = True
        Me.txtiSOTypeText.IsASCII = False
        Me.txtiSOTypeText.IsCanEdit = False
        Me.txtiSOTypeText.Location = New System.Drawing.Point(751, 10)
        Me.txtiSOTypeText.Name = "txtiSOTypeText"
        Me.txtiSOTypeText.Properties.MaxLength = 200
        Me.txtiSOTypeText.Size = New System.Drawing.Size(120, 20)
        Me.txtiSOTypeText.TabIndex = 26
        '
        'cmbiSOType
        '
        Me.cmbiSOType.EditValue = ""
        Me.cmbiSOType.EnterMoveNextControl = True
        Me.cmbiSOType.IsCanEdit = True
        Me.cmbiSOType.IsMenuHide = False
        Me.cmbiSOType.Location = New System.Drawing.Point(699, 10)
        Me.cmbiSOType.Name = "cmbiSOType"
        Me.cmbiSOType.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiSOType.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiSOType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiSOType.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiSOType.Properties.NullText = ""
        Me.cmbiSOType.Size = New System.Drawing.Size(50, 20)
        Me.cmbiSOType.TabIndex = 25
        Me.cmbiSOType.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(603, 13)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(94, 14)
        Me.LabelControl12.TabIndex = 24
        Me.LabelControl12.Text = "Phân loại đ.hàng:"
        '
        'btnRate
        '
        Me.btnRate.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnRate.ImageOptions.Image = CType(resources.GetObject("btnRate.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRate.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnRate.IsCanEdit = False
        Me.btnRate.Location = New System.Drawing.Point(851, 102)
        Me.btnRate.MenuStrip = Nothing
        Me.btnRate.Name = "btnRate"
        Me.btnRate.Size = New System.Drawing.Size(20, 20)
        Me.btnRate.TabIndex = 38
        Me.btnRate.TabStop = False
        '
        'txtObjectName1
        '
        Me.txtObjectName1.EditValue = ""
        Me.txtObjectName1.EnterMoveNextControl = True
        Me.txtObjectName1.IsASCII = False
        Me.txtObjectName1.IsCanEdit = True
        Me.txtObjectName1.Location = New System.Drawing.Point(225, 33)
        Me.txtObjectName1.Name = "txtObjectName1"
        Me.txtObjectName1.Properties.MaxLength = 200
        Me.txtObjectName1.Properties.ReadOnly = True
        Me.txtObjectName1.Size = New System.Drawing.Size(345, 20)
        Me.txtObjectName1.TabIndex = 9
        Me.txtObjectName1.TabStop = False
        '
        'nudOrglRate
        '
        Me.nudOrglRate.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudOrglRate.Enabled = False
        Me.nudOrglRate.EnterMoveNextControl = True
        Me.nudOrglRate.FormatString = "N0"
        Me.nudOrglRate.IsCanEdit = False
        Me.nudOrglRate.Location = New System.Drawing.Point(751, 102)
        Me.nudOrglRate.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudOrglRate.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudOrglRate.Name = "nudOrglRate"
        Me.nudOrglRate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudOrglRate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudOrglRate.Properties.DisplayFormat.FormatString = "N0"
        Me.nudOrglRate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOrglRate.Properties.EditFormat.FormatString = "N0"
        Me.nudOrglRate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOrglRate.Properties.ShowCloseButton = True
        Me.nudOrglRate.Size = New System.Drawing.Size(97, 20)
        Me.nudOrglRate.TabIndex = 37
        '
        'cmbOrglID
        '
        Me.cmbOrglID.EditValue = ""
        Me.cmbOrglID.Enabled = False
        Me.cmbOrglID.EnterMoveNextControl = True
        Me.cmbOrglID.IsCanEdit = True
        Me.cmbOrglID.IsMenuHide = False
        Me.cmbOrglID.Location = New System.Drawing.Point(699, 102)
        Me.cmbOrglID.Name = "cmbOrglID"
        Me.cmbOrglID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOrglID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOrglID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbOrglID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbOrglID.Properties.NullText = ""
        Me.cmbOrglID.Size = New System.Drawing.Size(50, 20)
        Me.cmbOrglID.TabIndex = 36
        Me.cmbOrglID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(603, 105)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl6.TabIndex = 35
        Me.LabelControl6.Text = "Mã nguyên tệ:"
        '
        'cmbPaymentID
        '
        Me.cmbPaymentID.EditValue = ""
        Me.cmbPaymentID.EnterMoveNextControl = True
        Me.cmbPaymentID.IsCanEdit = True
        Me.cmbPaymentID.IsMenuHide = False
        Me.cmbPaymentID.Location = New System.Drawing.Point(524, 79)
        Me.cmbPaymentID.Name = "cmbPaymentID"
        Me.cmbPaymentID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPaymentID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPaymentID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPaymentID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPaymentID.Properties.MaxLength = 20
        Me.cmbPaymentID.Properties.NullText = ""
        Me.cmbPaymentID.Size = New System.Drawing.Size(70, 20)
        Me.cmbPaymentID.TabIndex = 20
        Me.cmbPaymentID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(436, 82)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl10.TabIndex = 19
        Me.LabelControl10.Text = "Đ.khoản t.toán:"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(14, 82)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl5.TabIndex = 15
        Me.LabelControl5.Text = "Nhân viên BH:"
        '
        'txtiAppName
        '
        Me.txtiAppName.EditValue = ""
        Me.txtiAppName.Enabled = False
        Me.txtiAppName.EnterMoveNextControl = True
        Me.txtiAppName.IsASCII = False
        Me.txtiAppName.IsCanEdit = False
        Me.txtiAppName.Location = New System.Drawing.Point(751, 33)
        Me.txtiAppName.Name = "txtiAppName"
        Me.txtiAppName.Properties.MaxLength = 200
        Me.txtiAppName.Size = New System.Drawing.Size(120, 20)
        Me.txtiAppName.TabIndex = 29
        '
        'btnAutoID
        '
        Me.btnAutoID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnAutoID.ImageOptions.Image = CType(resources.GetObject("btnAutoID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAutoID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAutoID.IsCanEdit = False
        Me.btnAutoID.Location = New System.Drawing.Point(225, 10)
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
        Me.txtMRowID.IsCanEdit = True
        Me.txtMRowID.Location = New System.Drawing.Point(14, 127)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.MaxLength = 20
        Me.txtMRowID.Properties.ReadOnly = True
        Me.txtMRowID.Size = New System.Drawing.Size(30, 20)
        Me.txtMRowID.TabIndex = 42
        Me.txtMRowID.TabStop = False
        '
        'cldOrderDate
        '
        Me.cldOrderDate.EditValue = New Date(CType(0, Long))
        Me.cldOrderDate.EnterMoveNextControl = True
        Me.cldOrderDate.IsCanEdit = True
        Me.cldOrderDate.Location = New System.Drawing.Point(330, 10)
        Me.cldOrderDate.Name = "cldOrderDate"
        Me.cldOrderDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldOrderDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldOrderDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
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
        Me.txtiClosedName.Location = New System.Drawing.Point(751, 56)
        Me.txtiClosedName.Name = "txtiClosedName"
        Me.txtiClosedName.Properties.MaxLength = 200
        Me.txtiClosedName.Size = New System.Drawing.Size(120, 20)
        Me.txtiClosedName.TabIndex = 32
        '
        'cmbiClosed
        '
        Me.cmbiClosed.EditValue = ""
        Me.cmbiClosed.Enabled = False
        Me.cmbiClosed.EnterMoveNextControl = True
        Me.cmbiClosed.IsCanEdit = False
        Me.cmbiClosed.IsMenuHide = False
        Me.cmbiClosed.Location = New System.Drawing.Point(699, 56)
        Me.cmbiClosed.Name = "cmbiClosed"
        Me.cmbiClosed.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiClosed.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiClosed.Properties.NullText = ""
        Me.cmbiClosed.Size = New System.Drawing.Size(50, 20)
        Me.cmbiClosed.TabIndex = 31
        Me.cmbiClosed.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(603, 36)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl8.TabIndex = 27
        Me.LabelControl8.Text = "T.trạng x.duyệt:"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(603, 59)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl7.TabIndex = 30
        Me.LabelControl7.Text = "Trạng thái c.từ:"
        '
        'cmbiApp
        '
        Me.cmbiApp.EditValue = ""
        Me.cmbiApp.Enabled = False
        Me.cmbiApp.EnterMoveNextControl = True
        Me.cmbiApp.IsCanEdit = False
        Me.cmbiApp.IsMenuHide = False
        Me.cmbiApp.Location = New System.Drawing.Point(699, 33)
        Me.cmbiApp.Name = "cmbiApp"
        Me.cmbiApp.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiApp.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiApp.Properties.NullText = ""
        Me.cmbiApp.Size = New System.Drawing.Size(50, 20)
        Me.cmbiApp.TabIndex = 28
        Me.cmbiApp.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'cmbBranchID
        '
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(480, 10)
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(90, 20)
        Me.cmbBranchID.TabIndex = 6
        Me.cmbBranchID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(436, 13)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl4.TabIndex = 5
        Me.LabelControl4.Text = "Đơn vị:"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(14, 106)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl2.TabIndex = 21
        Me.LabelControl2.Text = "Diễn giải:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(14, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(86, 14)
        Me.LabelControl1.TabIndex = 7
        Me.LabelControl1.Text = "Khách hàng gd:"
        '
        'txtOrderID
        '
        Me.txtOrderID.EditValue = ""
        Me.txtOrderID.EnterMoveNextControl = True
        Me.txtOrderID.IsASCII = True
        Me.txtOrderID.IsCanEdit = True
        Me.txtOrderID.Location = New System.Drawing.Point(103, 10)
        Me.txtOrderID.Name = "txtOrderID"
        Me.txtOrderID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOrderID.Properties.MaxLength = 15
        Me.txtOrderID.Size = New System.Drawing.Size(120, 20)
        Me.txtOrderID.TabIndex = 1
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(14, 13)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(75, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Số Đơn hàng:"
        '
        'pageDev
        '
        Me.pageDev.AutoScroll = True
        Me.pageDev.Controls.Add(Me.JS_Label8)
        Me.pageDev.Controls.Add(Me.txtDevRemark)
        Me.pageDev.Controls.Add(Me.cmbDevPortID)
        Me.pageDev.Controls.Add(Me.JS_Label7)
        Me.pageDev.Controls.Add(Me.txtContractNo)
        Me.pageDev.Controls.Add(Me.JS_Label6)
        Me.pageDev.Controls.Add(Me.txtDevAddrID)
        Me.pageDev.Controls.Add(Me.txtNationID)
        Me.pageDev.Controls.Add(Me.btnObjSign)
        Me.pageDev.Controls.Add(Me.txtSNSigner)
        Me.pageDev.Controls.Add(Me.JS_Label4)
        Me.pageDev.Controls.Add(Me.JS_Label1)
        Me.pageDev.Controls.Add(Me.LabelControl13)
        Me.pageDev.Controls.Add(Me.txtDevReceiver)
        Me.pageDev.Controls.Add(Me.btnAddr)
        Me.pageDev.Controls.Add(Me.btnContent)
        Me.pageDev.Controls.Add(Me.cldDevDateShip)
        Me.pageDev.Controls.Add(Me.LabelControl20)
        Me.pageDev.Controls.Add(Me.cldDevDateCount)
        Me.pageDev.Controls.Add(Me.LabelControl19)
        Me.pageDev.Controls.Add(Me.txtDevObjectPO)
        Me.pageDev.Controls.Add(Me.LabelControl18)
        Me.pageDev.Controls.Add(Me.txtDevAddr)
        Me.pageDev.Controls.Add(Me.txtDevMobile)
        Me.pageDev.Controls.Add(Me.LabelControl17)
        Me.pageDev.Controls.Add(Me.txtDevTel)
        Me.pageDev.Controls.Add(Me.LabelControl16)
        Me.pageDev.Controls.Add(Me.txtDevDriver)
        Me.pageDev.Controls.Add(Me.LabelControl14)
        Me.pageDev.Controls.Add(Me.txtDevShipper)
        Me.pageDev.Controls.Add(Me.LabelControl11)
        Me.pageDev.Name = "pageDev"
        Me.pageDev.Size = New System.Drawing.Size(1060, 161)
        Me.pageDev.Text = "Thông tin giao nhận"
        '
        'JS_Label8
        '
        Me.JS_Label8.Location = New System.Drawing.Point(861, 16)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(112, 14)
        Me.JS_Label8.TabIndex = 29
        Me.JS_Label8.Text = "Ghi chú (giao hàng):"
        '
        'txtDevRemark
        '
        Me.txtDevRemark.EditValue = ""
        Me.txtDevRemark.EnterMoveNextControl = True
        Me.txtDevRemark.IsCanEdit = True
        Me.txtDevRemark.Location = New System.Drawing.Point(861, 33)
        Me.txtDevRemark.Name = "txtDevRemark"
        Me.txtDevRemark.Properties.MaxLength = 250
        Me.txtDevRemark.Size = New System.Drawing.Size(150, 112)
        Me.txtDevRemark.TabIndex = 30
        Me.txtDevRemark.ToolTip = "Ghi chú giao nhận hàng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nhấn Ctrl+Enter để xuống dòng." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nhấn F3 để mở Zoom ô này lớn hơn"
        '
        'cmbDevPortID
        '
        Me.cmbDevPortID.EditValue = ""
        Me.cmbDevPortID.EnterMoveNextControl = True
        Me.cmbDevPortID.IsCanEdit = True
        Me.cmbDevPortID.IsMenuHide = False
        Me.cmbDevPortID.Location = New System.Drawing.Point(365, 10)
        Me.cmbDevPortID.Name = "cmbDevPortID"
        Me.cmbDevPortID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDevPortID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDevPortID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDevPortID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbDevPortID.Properties.MaxLength = 20
        Me.cmbDevPortID.Properties.NullText = ""
        Me.cmbDevPortID.Size = New System.Drawing.Size(177, 20)
        Me.cmbDevPortID.TabIndex = 13
        Me.cmbDevPortID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'JS_Label7
        '
        Me.JS_Label7.Location = New System.Drawing.Point(268, 13)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(88, 14)
        Me.JS_Label7.TabIndex = 12
        Me.JS_Label7.Text = "Cảng giao hàng:"
        '
        'txtContractNo
        '
        Me.txtContractNo.EditValue = ""
        Me.txtContractNo.EnterMoveNextControl = True
        Me.txtContractNo.IsASCII = False
        Me.txtContractNo.IsCanEdit = True
        Me.txtContractNo.Location = New System.Drawing.Point(111, 10)
        Me.txtContractNo.Name = "txtContractNo"
        Me.txtContractNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtContractNo.Properties.MaxLength = 50
        Me.txtContractNo.Size = New System.Drawing.Size(150, 20)
        Me.txtContractNo.TabIndex = 1
        '
        'JS_Label6
        '
        Me.JS_Label6.Location = New System.Drawing.Point(18, 13)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(75, 14)
        Me.JS_Label6.TabIndex = 0
        Me.JS_Label6.Text = "Số hợp đồng:"
        '
        'txtDevAddrID
        '
        Me.txtDevAddrID.EditValue = ""
        Me.txtDevAddrID.Enabled = False
        Me.txtDevAddrID.EnterMoveNextControl = True
        Me.txtDevAddrID.IsASCII = False
        Me.txtDevAddrID.IsCanEdit = False
        Me.txtDevAddrID.Location = New System.Drawing.Point(522, 125)
        Me.txtDevAddrID.Name = "txtDevAddrID"
        Me.txtDevAddrID.Size = New System.Drawing.Size(20, 20)
        Me.txtDevAddrID.TabIndex = 24
        '
        'txtNationID
        '
        Me.txtNationID.EditValue = ""
        Me.txtNationID.Enabled = False
        Me.txtNationID.EnterMoveNextControl = True
        Me.txtNationID.IsASCII = False
        Me.txtNationID.IsCanEdit = False
        Me.txtNationID.Location = New System.Drawing.Point(111, 102)
        Me.txtNationID.Name = "txtNationID"
        Me.txtNationID.Size = New System.Drawing.Size(150, 20)
        Me.txtNationID.TabIndex = 9
        '
        'btnObjSign
        '
        Me.btnObjSign.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnObjSign.IsCanEdit = False
        Me.btnObjSign.Location = New System.Drawing.Point(267, 125)
        Me.btnObjSign.MenuStrip = Nothing
        Me.btnObjSign.Name = "btnObjSign"
        Me.btnObjSign.Size = New System.Drawing.Size(20, 20)
        Me.btnObjSign.TabIndex = 22
        Me.btnObjSign.Text = "..."
        '
        'txtSNSigner
        '
        Me.txtSNSigner.EditValue = ""
        Me.txtSNSigner.Enabled = False
        Me.txtSNSigner.EnterMoveNextControl = True
        Me.txtSNSigner.IsASCII = False
        Me.txtSNSigner.IsCanEdit = False
        Me.txtSNSigner.Location = New System.Drawing.Point(111, 125)
        Me.txtSNSigner.Name = "txtSNSigner"
        Me.txtSNSigner.Size = New System.Drawing.Size(150, 20)
        Me.txtSNSigner.TabIndex = 11
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(18, 128)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(82, 14)
        Me.JS_Label4.TabIndex = 10
        Me.JS_Label4.Text = "Người đại diện:"
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(18, 105)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(74, 14)
        Me.JS_Label1.TabIndex = 8
        Me.JS_Label1.Text = "Nước n.khẩu:"
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(705, 16)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(96, 14)
        Me.LabelControl13.TabIndex = 27
        Me.LabelControl13.Text = "Địa chỉ giao hàng:"
        '
        'txtDevReceiver
        '
        Me.txtDevReceiver.EditValue = ""
        Me.txtDevReceiver.EnterMoveNextControl = True
        Me.txtDevReceiver.IsCanEdit = True
        Me.txtDevReceiver.Location = New System.Drawing.Point(549, 33)
        Me.txtDevReceiver.Name = "txtDevReceiver"
        Me.txtDevReceiver.Properties.MaxLength = 250
        Me.txtDevReceiver.Size = New System.Drawing.Size(150, 112)
        Me.txtDevReceiver.TabIndex = 26
        Me.txtDevReceiver.ToolTip = "Người/Điểm/Đơn vị nhận hàng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nhấn Ctrl+Enter để xuống dòng." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nhấn F3 để mở" & _
            " Zoom ô này lớn hơn"
        '
        'btnAddr
        '
        Me.btnAddr.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddr.Appearance.Options.UseFont = True
        Me.btnAddr.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnAddr.ImageOptions.Image = My.Resources.Resources.pagenext_16x16
        Me.btnAddr.IsCanEdit = True
        Me.btnAddr.Location = New System.Drawing.Point(549, 10)
        Me.btnAddr.MenuStrip = Nothing
        Me.btnAddr.Name = "btnAddr"
        Me.btnAddr.Size = New System.Drawing.Size(141, 20)
        Me.btnAddr.TabIndex = 25
        Me.btnAddr.Text = "Thông tin giao hàng"
        '
        'btnContent
        '
        Me.btnContent.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnContent.ImageOptions.Image = CType(resources.GetObject("btnContent.ImageOptions.Image"), System.Drawing.Image)
        Me.btnContent.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnContent.IsCanEdit = False
        Me.btnContent.Location = New System.Drawing.Point(365, 125)
        Me.btnContent.MenuStrip = Nothing
        Me.btnContent.Name = "btnContent"
        Me.btnContent.Size = New System.Drawing.Size(146, 20)
        Me.btnContent.TabIndex = 23
        Me.btnContent.Text = "Điều khoản đơn hàng"
        Me.btnContent.ToolTip = "Thông tin điều khoản đơn hàng"
        '
        'cldDevDateShip
        '
        Me.cldDevDateShip.EditValue = Nothing
        Me.cldDevDateShip.EnterMoveNextControl = True
        Me.cldDevDateShip.IsCanEdit = True
        Me.cldDevDateShip.Location = New System.Drawing.Point(111, 79)
        Me.cldDevDateShip.Name = "cldDevDateShip"
        Me.cldDevDateShip.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDevDateShip.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDevDateShip.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDevDateShip.Size = New System.Drawing.Size(150, 20)
        Me.cldDevDateShip.TabIndex = 7
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(18, 82)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(82, 14)
        Me.LabelControl20.TabIndex = 6
        Me.LabelControl20.Text = "Ngày tàu chạy:"
        '
        'cldDevDateCount
        '
        Me.cldDevDateCount.EditValue = Nothing
        Me.cldDevDateCount.EnterMoveNextControl = True
        Me.cldDevDateCount.IsCanEdit = True
        Me.cldDevDateCount.Location = New System.Drawing.Point(111, 56)
        Me.cldDevDateCount.Name = "cldDevDateCount"
        Me.cldDevDateCount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDevDateCount.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDevDateCount.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDevDateCount.Size = New System.Drawing.Size(150, 20)
        Me.cldDevDateCount.TabIndex = 5
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(18, 59)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl19.TabIndex = 4
        Me.LabelControl19.Text = "Ngày kiểm hàng:"
        '
        'txtDevObjectPO
        '
        Me.txtDevObjectPO.EditValue = ""
        Me.txtDevObjectPO.EnterMoveNextControl = True
        Me.txtDevObjectPO.IsASCII = False
        Me.txtDevObjectPO.IsCanEdit = True
        Me.txtDevObjectPO.Location = New System.Drawing.Point(111, 33)
        Me.txtDevObjectPO.Name = "txtDevObjectPO"
        Me.txtDevObjectPO.Properties.MaxLength = 50
        Me.txtDevObjectPO.Size = New System.Drawing.Size(150, 20)
        Me.txtDevObjectPO.TabIndex = 3
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(18, 36)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl18.TabIndex = 2
        Me.LabelControl18.Text = "PO khách hàng:"
        '
        'txtDevAddr
        '
        Me.txtDevAddr.EditValue = ""
        Me.txtDevAddr.EnterMoveNextControl = True
        Me.txtDevAddr.IsCanEdit = True
        Me.txtDevAddr.Location = New System.Drawing.Point(705, 33)
        Me.txtDevAddr.Name = "txtDevAddr"
        Me.txtDevAddr.Properties.MaxLength = 250
        Me.txtDevAddr.Size = New System.Drawing.Size(150, 112)
        Me.txtDevAddr.TabIndex = 28
        Me.txtDevAddr.ToolTip = "Địa chỉ giao nhận hàng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nhấn Ctrl+Enter để xuống dòng." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nhấn F3 để mở Zoom ô" & _
            " này lớn hơn"
        '
        'txtDevMobile
        '
        Me.txtDevMobile.EditValue = ""
        Me.txtDevMobile.EnterMoveNextControl = True
        Me.txtDevMobile.IsASCII = False
        Me.txtDevMobile.IsCanEdit = True
        Me.txtDevMobile.Location = New System.Drawing.Point(365, 102)
        Me.txtDevMobile.Name = "txtDevMobile"
        Me.txtDevMobile.Properties.MaxLength = 50
        Me.txtDevMobile.Size = New System.Drawing.Size(177, 20)
        Me.txtDevMobile.TabIndex = 21
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(268, 105)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl17.TabIndex = 20
        Me.LabelControl17.Text = "Di động:"
        '
        'txtDevTel
        '
        Me.txtDevTel.EditValue = ""
        Me.txtDevTel.EnterMoveNextControl = True
        Me.txtDevTel.IsASCII = False
        Me.txtDevTel.IsCanEdit = True
        Me.txtDevTel.Location = New System.Drawing.Point(365, 79)
        Me.txtDevTel.Name = "txtDevTel"
        Me.txtDevTel.Properties.MaxLength = 50
        Me.txtDevTel.Size = New System.Drawing.Size(177, 20)
        Me.txtDevTel.TabIndex = 19
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(268, 82)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl16.TabIndex = 18
        Me.LabelControl16.Text = "Điện thoại:"
        '
        'txtDevDriver
        '
        Me.txtDevDriver.EditValue = ""
        Me.txtDevDriver.EnterMoveNextControl = True
        Me.txtDevDriver.IsASCII = False
        Me.txtDevDriver.IsCanEdit = True
        Me.txtDevDriver.Location = New System.Drawing.Point(365, 56)
        Me.txtDevDriver.Name = "txtDevDriver"
        Me.txtDevDriver.Properties.MaxLength = 50
        Me.txtDevDriver.Size = New System.Drawing.Size(177, 20)
        Me.txtDevDriver.TabIndex = 17
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(268, 59)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(73, 14)
        Me.LabelControl14.TabIndex = 16
        Me.LabelControl14.Text = "Họ tên lái xe:"
        '
        'txtDevShipper
        '
        Me.txtDevShipper.EditValue = ""
        Me.txtDevShipper.EnterMoveNextControl = True
        Me.txtDevShipper.IsASCII = False
        Me.txtDevShipper.IsCanEdit = True
        Me.txtDevShipper.Location = New System.Drawing.Point(365, 33)
        Me.txtDevShipper.Name = "txtDevShipper"
        Me.txtDevShipper.Properties.MaxLength = 50
        Me.txtDevShipper.Size = New System.Drawing.Size(177, 20)
        Me.txtDevShipper.TabIndex = 15
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(268, 36)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(93, 14)
        Me.LabelControl11.TabIndex = 14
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
        Me.JS_ActionBar1.TabIndex = 2
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'SM_frmOrder
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "SM_frmOrder"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Đơn hàng"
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
        CType(Me.txtSQID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSOID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageItem.ResumeLayout(False)
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtUMID3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFactor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFactor1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDoc.ResumeLayout(False)
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDetail.ResumeLayout(False)
        Me.pageOther.ResumeLayout(False)
        CType(Me.dgcOther, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbOther, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageCom.ResumeLayout(False)
        CType(Me.dgcCom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabEntry.ResumeLayout(False)
        Me.pageGeneral.ResumeLayout(False)
        Me.pageGeneral.PerformLayout()
        CType(Me.prgMP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkDeliverID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDeliverID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkStaffID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvStaffID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkDebtObjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDebtObjID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkObjectID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvObjectID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsWO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.prgSO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsParent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiSOTypeText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiSOType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.txtDevRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDevPortID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtContractNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevAddrID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNationID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSNSigner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevReceiver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDevDateShip.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDevDateShip.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDevDateCount.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDevDateCount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevObjectPO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevAddr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevMobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevTel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevDriver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevShipper.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
