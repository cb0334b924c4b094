Partial Class SM_frmDelivery
    Inherits Libs.JS_Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions3 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions4 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SM_frmDelivery))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Libs.JS_FindBar()
        Me.grbList = New Libs.JS_GroupControl()
        Me.tabList = New DevExpress.XtraTab.XtraTabControl()
        Me.pageList = New DevExpress.XtraTab.XtraTabPage()
        Me.flpTools = New DevExpress.Utils.FlyoutPanel()
        Me.grbTool = New Libs.JS_GroupControl()
        Me.btnGet = New Libs.JS_Button()
        Me.btnInvE = New Libs.JS_Button()
        Me.btnBR = New Libs.JS_Button()
        Me.btnCom2 = New Libs.JS_Button()
        Me.btnDis = New Libs.JS_Button()
        Me.btnMulti = New Libs.JS_Button()
        Me.btnCR = New Libs.JS_Button()
        Me.btnCom1 = New Libs.JS_Button()
        Me.btnPrice = New Libs.JS_Button()
        Me.btnExcel = New Libs.JS_Button()
        Me.JS_PanelControl2 = New Libs.JS_PanelControl()
        Me.JS_GroupControl3 = New Libs.JS_GroupControl()
        Me.btnWO = New Libs.JS_Button()
        Me.btnItemBal = New Libs.JS_Button()
        Me.btnDebtBal = New Libs.JS_Button()
        Me.grbInherits = New Libs.JS_GroupControl()
        Me.txtSOID = New Libs.JS_TextButton()
        Me.txtISID = New Libs.JS_TextButton()
        Me.LabelControl43 = New Libs.JS_Label()
        Me.btnISID = New Libs.JS_Button()
        Me.LabelControl23 = New Libs.JS_Label()
        Me.btnSOID = New Libs.JS_Button()
        Me.pageItem = New DevExpress.XtraTab.XtraTabPage()
        Me.flpBarcode = New DevExpress.Utils.FlyoutPanel()
        Me.BarScan1 = New AP.AP_ucBarcode()
        Me.pageGeneral = New DevExpress.XtraTab.XtraTabPage()
        Me.cldEntryTime = New Libs.JS_TimeEdit()
        Me.slkProjID = New Libs.JS_Search()
        Me.dgvProjID = New Libs.JS_GridView()
        Me.slkCostID = New Libs.JS_Search()
        Me.dgvCostID = New Libs.JS_GridView()
        Me.slkJobID = New Libs.JS_Search()
        Me.dgvJobID = New Libs.JS_GridView()
        Me.txtMemo2 = New Libs.JS_MemoText()
        Me.txtMemo1 = New Libs.JS_MemoText()
        Me.slkDeliverID = New Libs.JS_Search()
        Me.dgvDeliverID = New Libs.JS_GridView()
        Me.slkStaffID = New Libs.JS_Search()
        Me.dgvStaffID = New Libs.JS_GridView()
        Me.slkDebtObjID = New Libs.JS_Search()
        Me.dgvDebtObjID = New Libs.JS_GridView()
        Me.slkObjectID = New Libs.JS_Search()
        Me.dgvObjectID = New Libs.JS_GridView()
        Me.LabelControl44 = New Libs.JS_Label()
        Me.cmbiData = New Libs.JS_Combo()
        Me.txtiDataName = New Libs.JS_TextBox()
        Me.lbliData = New Libs.JS_Label()
        Me.chkiHadSV = New Libs.JS_CheckBox()
        Me.chkIsNoneVat = New Libs.JS_CheckBox()
        Me.LabelControl40 = New Libs.JS_Label()
        Me.LabelControl39 = New Libs.JS_Label()
        Me.LabelControl38 = New Libs.JS_Label()
        Me.cmbVatAcctID = New Libs.JS_Combo()
        Me.LabelControl37 = New Libs.JS_Label()
        Me.cmbDebtAcctID = New Libs.JS_Combo()
        Me.LabelControl36 = New Libs.JS_Label()
        Me.cldDebtDate = New Libs.JS_DateEdit()
        Me.LabelControl12 = New Libs.JS_Label()
        Me.txtDebtObjName = New Libs.JS_TextBox()
        Me.LabelControl21 = New Libs.JS_Label()
        Me.btnRate = New Libs.JS_Button()
        Me.txtObjectName = New Libs.JS_TextBox()
        Me.nudOrglRate = New Libs.JS_CalcEdit()
        Me.cmbOrglID = New Libs.JS_Combo()
        Me.LabelControl6 = New Libs.JS_Label()
        Me.cmbPaymentID = New Libs.JS_Combo()
        Me.LabelControl10 = New Libs.JS_Label()
        Me.LabelControl5 = New Libs.JS_Label()
        Me.txtiAppName = New Libs.JS_TextBox()
        Me.btnAutoID = New Libs.JS_Button()
        Me.txtMRowID = New Libs.JS_TextBox()
        Me.cldDocumentDate = New Libs.JS_DateEdit()
        Me.LabelControl9 = New Libs.JS_Label()
        Me.txtiClosedName = New Libs.JS_TextBox()
        Me.cmbiClosed = New Libs.JS_Combo()
        Me.LabelControl8 = New Libs.JS_Label()
        Me.LabelControl7 = New Libs.JS_Label()
        Me.cmbiApp = New Libs.JS_Combo()
        Me.cmbBranchID = New Libs.JS_Combo()
        Me.LabelControl4 = New Libs.JS_Label()
        Me.LabelControl2 = New Libs.JS_Label()
        Me.LabelControl1 = New Libs.JS_Label()
        Me.txtDocumentID = New Libs.JS_TextBox()
        Me.lbProjectID = New Libs.JS_Label()
        Me.dgcItem = New Libs.JS_GridControl()
        Me.dgvItem = New Libs.JS_GridView()
        Me.JS_PanelControl1 = New Libs.JS_PanelControl()
        Me.nudFactor = New Libs.JS_CalcEdit()
        Me.JS_Label3 = New Libs.JS_Label()
        Me.btnCalc = New Libs.JS_Button()
        Me.nudFactor1 = New Libs.JS_CalcEdit()
        Me.JS_Label2 = New Libs.JS_Label()
        Me.txtUMID3 = New Libs.JS_TextBox()
        Me.JS_Label1 = New Libs.JS_Label()
        Me.txtUMID2 = New Libs.JS_TextBox()
        Me.LabelControl48 = New Libs.JS_Label()
        Me.txtUMID1 = New Libs.JS_TextBox()
        Me.LabelControl47 = New Libs.JS_Label()
        Me.txtUMID = New Libs.JS_TextBox()
        Me.LabelControl46 = New Libs.JS_Label()
        Me.txtItemID = New Libs.JS_TextBox()
        Me.LabelControl45 = New Libs.JS_Label()
        Me.dgcList = New Libs.JS_GridControl()
        Me.dgvList = New Libs.JS_GridView()
        Me.pageDoc = New DevExpress.XtraTab.XtraTabPage()
        Me.tabDetail = New DevExpress.XtraTab.XtraTabControl()
        Me.pageAcct = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcAcct = New Libs.JS_GridControl()
        Me.dgvAcct = New Libs.JS_GridView()
        Me.pageCom = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcCom = New Libs.JS_GridControl()
        Me.dgvCom = New Libs.JS_GridView()
        Me.tabEntry = New DevExpress.XtraTab.XtraTabControl()
        Me.pageInv = New DevExpress.XtraTab.XtraTabPage()
        Me.JS_Label8 = New Libs.JS_Label()
        Me.txtInvForm = New Libs.JS_TextBox()
        Me.btnBank = New Libs.JS_Button()
        Me.btnInvNo = New Libs.JS_Button()
        Me.cmbCostAcctID = New Libs.JS_Combo()
        Me.chkIsVatCost = New Libs.JS_CheckBox()
        Me.JS_GroupControl2 = New Libs.JS_GroupControl()
        Me.txtInvoice = New Libs.JS_TextBox()
        Me.JS_Label6 = New Libs.JS_Label()
        Me.txtCusItem = New Libs.JS_TextBox()
        Me.LabelControl35 = New Libs.JS_Label()
        Me.txtCusText = New Libs.JS_TextBox()
        Me.LabelControl34 = New Libs.JS_Label()
        Me.cmbCusNationID = New Libs.JS_Combo()
        Me.LabelControl33 = New Libs.JS_Label()
        Me.txtCusTruck = New Libs.JS_TextBox()
        Me.LabelControl32 = New Libs.JS_Label()
        Me.cldCusDate = New Libs.JS_DateEdit()
        Me.LabelControl31 = New Libs.JS_Label()
        Me.txtCusNo = New Libs.JS_TextBox()
        Me.LabelControl30 = New Libs.JS_Label()
        Me.txtInvRemark = New Libs.JS_TextBox()
        Me.LabelControl29 = New Libs.JS_Label()
        Me.txtInvMode = New Libs.JS_TextBox()
        Me.LabelControl28 = New Libs.JS_Label()
        Me.txtInvBuyer = New Libs.JS_TextBox()
        Me.LabelControl27 = New Libs.JS_Label()
        Me.txtInvCode = New Libs.JS_TextBox()
        Me.LabelControl26 = New Libs.JS_Label()
        Me.txtInvAddr = New Libs.JS_TextBox()
        Me.LabelControl25 = New Libs.JS_Label()
        Me.txtInvName = New Libs.JS_TextBox()
        Me.LabelControl24 = New Libs.JS_Label()
        Me.cldInvDate = New Libs.JS_DateEdit()
        Me.LabelControl20 = New Libs.JS_Label()
        Me.txtInvNo = New Libs.JS_TextBox()
        Me.LabelControl19 = New Libs.JS_Label()
        Me.txtInvSeri = New Libs.JS_TextBox()
        Me.LabelControl18 = New Libs.JS_Label()
        Me.txtInvIDNo = New Libs.JS_TextBox()
        Me.pageDev = New DevExpress.XtraTab.XtraTabPage()
        Me.JS_Label7 = New Libs.JS_Label()
        Me.txtDevRemark = New Libs.JS_MemoText()
        Me.btnWeigh = New Libs.JS_Button()
        Me.slkDevTruckID = New Libs.JS_Search()
        Me.dgvDevTruckID = New Libs.JS_GridView()
        Me.txtDevAddrID = New Libs.JS_TextBox()
        Me.JS_GroupControl1 = New Libs.JS_GroupControl()
        Me.txtDebtID = New Libs.JS_TextBox()
        Me.txtRefID = New Libs.JS_TextButton()
        Me.txtDebtAcctID = New Libs.JS_TextBox()
        Me.JS_Label4 = New Libs.JS_Label()
        Me.JS_Label5 = New Libs.JS_Label()
        Me.btnContent = New Libs.JS_Button()
        Me.txtDevTruck = New Libs.JS_TextBox()
        Me.LabelControl13 = New Libs.JS_Label()
        Me.LabelControl3 = New Libs.JS_Label()
        Me.txtDevReceiver = New Libs.JS_MemoText()
        Me.btnAddr = New Libs.JS_Button()
        Me.LabelControl22 = New Libs.JS_Label()
        Me.txtDevAddr = New Libs.JS_MemoText()
        Me.txtDevWeigh = New Libs.JS_TextBox()
        Me.LabelControl17 = New Libs.JS_Label()
        Me.txtDevTel = New Libs.JS_TextBox()
        Me.LabelControl16 = New Libs.JS_Label()
        Me.txtDevDriver = New Libs.JS_TextBox()
        Me.LabelControl14 = New Libs.JS_Label()
        Me.txtDevShipper = New Libs.JS_TextBox()
        Me.LabelControl11 = New Libs.JS_Label()
        Me.JS_ActionBar1 = New Libs.JS_ActionBar()
        Me.bgrWorker = New System.ComponentModel.BackgroundWorker()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabList.SuspendLayout()
        Me.pageList.SuspendLayout()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTools.SuspendLayout()
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbTool.SuspendLayout()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl2.SuspendLayout()
        CType(Me.JS_GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl3.SuspendLayout()
        CType(Me.grbInherits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbInherits.SuspendLayout()
        CType(Me.txtSOID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtISID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageItem.SuspendLayout()
        CType(Me.flpBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpBarcode.SuspendLayout()
        Me.pageGeneral.SuspendLayout()
        CType(Me.cldEntryTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkProjID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvProjID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkCostID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCostID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkJobID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvJobID, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.cmbiData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiDataName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkiHadSV.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsNoneVat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVatAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDebtAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDebtDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDebtDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDebtObjName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOrglRate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOrglID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPaymentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiAppName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDocumentDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDocumentDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiClosedName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudFactor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFactor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDoc.SuspendLayout()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDetail.SuspendLayout()
        Me.pageAcct.SuspendLayout()
        CType(Me.dgcAcct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAcct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageCom.SuspendLayout()
        CType(Me.dgcCom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabEntry.SuspendLayout()
        Me.pageInv.SuspendLayout()
        CType(Me.txtInvForm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCostAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsVatCost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl2.SuspendLayout()
        CType(Me.txtInvoice.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCusItem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCusText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCusNationID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCusTruck.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldCusDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldCusDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCusNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvMode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvBuyer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvAddr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldInvDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldInvDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvSeri.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvIDNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDev.SuspendLayout()
        CType(Me.txtDevRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkDevTruckID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDevTruckID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevAddrID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.txtDebtID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRefID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDebtAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevTruck.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevReceiver.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevAddr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevWeigh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockManager1.HiddenPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.DockPanel1})
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.StatusBar", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl", "DevExpress.XtraBars.Navigation.OfficeNavigationBar", "DevExpress.XtraBars.Navigation.TileNavPane", "DevExpress.XtraBars.TabFormControl"})
        '
        'DockPanel1
        '
        Me.DockPanel1.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.DockPanel1.ID = New System.Guid("0d30177e-116c-40f5-88ce-65f6e64017c0")
        Me.DockPanel1.Location = New System.Drawing.Point(1076, 0)
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.Options.AllowDockAsTabbedDocument = False
        Me.DockPanel1.Options.AllowDockFill = False
        Me.DockPanel1.Options.FloatOnDblClick = False
        Me.DockPanel1.Options.ShowCloseButton = False
        Me.DockPanel1.Options.ShowMaximizeButton = False
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(280, 200)
        Me.DockPanel1.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.DockPanel1.SavedIndex = 0
        Me.DockPanel1.Size = New System.Drawing.Size(280, 729)
        Me.DockPanel1.Text = "Công cụ Tìm kiếm"
        Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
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
        Me.grbList.CaptionImageOptions.Image = My.Resources.right_16x16
        Me.grbList.Controls.Add(Me.tabList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        ButtonImageOptions1.Image = My.Resources.left_16x16
        ButtonImageOptions2.Image = My.Resources.up2_16x16
        ButtonImageOptions3.Image = My.Resources.viewsetting_16x16
        ButtonImageOptions4.Image = My.Resources.publicfix_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Setup", False, ButtonImageOptions3, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Thiết lập thông số nghiệp vụ", -1, True, Nothing, True, False, True, "Setup", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("", False, ButtonImageOptions4, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Thiết lập mã kho mặc định", -1, True, Nothing, True, False, True, "UDS", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(1356, 729)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "PHIẾU BÁN HÀNG"
        Me.grbList.Value = CType(0, Byte)
        '
        'tabList
        '
        Me.tabList.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions1.Image = My.Resources.upload_16x16
        Me.tabList.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "Đẩy phiếu bán hàng lên SF", "SF", Nothing)})
        Me.tabList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabList.Location = New System.Drawing.Point(2, 24)
        Me.tabList.Margin = New System.Windows.Forms.Padding(0)
        Me.tabList.Name = "tabList"
        Me.tabList.SelectedTabPage = Me.pageList
        Me.tabList.Size = New System.Drawing.Size(1352, 665)
        Me.tabList.TabIndex = 0
        Me.tabList.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageList, Me.pageDoc})
        '
        'pageList
        '
        Me.pageList.Controls.Add(Me.flpTools)
        Me.pageList.Controls.Add(Me.dgcList)
        Me.pageList.Name = "pageList"
        Me.pageList.Padding = New System.Windows.Forms.Padding(1)
        Me.pageList.Size = New System.Drawing.Size(1350, 639)
        Me.pageList.Tag = "List"
        Me.pageList.Text = "Danh sách"
        '
        'flpTools
        '
        Me.flpTools.Controls.Add(Me.grbTool)
        Me.flpTools.Controls.Add(Me.JS_PanelControl2)
        Me.flpTools.Location = New System.Drawing.Point(217, 74)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.TopRight
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = False
        Me.flpTools.OwnerControl = Me.pageItem
        Me.flpTools.Size = New System.Drawing.Size(392, 285)
        Me.flpTools.TabIndex = 2
        '
        'grbTool
        '
        Me.grbTool.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbTool.AppearanceCaption.Options.UseFont = True
        Me.grbTool.Controls.Add(Me.btnGet)
        Me.grbTool.Controls.Add(Me.btnInvE)
        Me.grbTool.Controls.Add(Me.btnBR)
        Me.grbTool.Controls.Add(Me.btnCom2)
        Me.grbTool.Controls.Add(Me.btnDis)
        Me.grbTool.Controls.Add(Me.btnMulti)
        Me.grbTool.Controls.Add(Me.btnCR)
        Me.grbTool.Controls.Add(Me.btnCom1)
        Me.grbTool.Controls.Add(Me.btnPrice)
        Me.grbTool.Controls.Add(Me.btnExcel)
        Me.grbTool.Dock = System.Windows.Forms.DockStyle.Right
        Me.grbTool.IsCanEdit = False
        Me.grbTool.Location = New System.Drawing.Point(200, 0)
        Me.grbTool.Name = "grbTool"
        Me.grbTool.Size = New System.Drawing.Size(192, 285)
        Me.grbTool.TabIndex = 0
        Me.grbTool.Text = "Tiện ích"
        Me.grbTool.Value = CType(0, Byte)
        '
        'btnGet
        '
        Me.btnGet.Appearance.Options.UseTextOptions = True
        Me.btnGet.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnGet.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnGet.ImageOptions.Image = CType(resources.GetObject("btnGet.ImageOptions.Image"), System.Drawing.Image)
        Me.btnGet.IsCanEdit = False
        Me.btnGet.Location = New System.Drawing.Point(10, 61)
        Me.btnGet.MenuStrip = Nothing
        Me.btnGet.Name = "btnGet"
        Me.btnGet.Size = New System.Drawing.Size(173, 23)
        Me.btnGet.TabIndex = 12
        Me.btnGet.Text = "Lấy dữ liệu từ phiếu khác"
        '
        'btnInvE
        '
        Me.btnInvE.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInvE.Appearance.Options.UseFont = True
        Me.btnInvE.Appearance.Options.UseTextOptions = True
        Me.btnInvE.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnInvE.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnInvE.ImageOptions.Image = My.Resources.printviapdf_16x16
        Me.btnInvE.IsCanEdit = False
        Me.btnInvE.Location = New System.Drawing.Point(10, 178)
        Me.btnInvE.MenuStrip = Nothing
        Me.btnInvE.Name = "btnInvE"
        Me.btnInvE.Size = New System.Drawing.Size(173, 23)
        Me.btnInvE.TabIndex = 10
        Me.btnInvE.Text = "Hóa đơn điện tử"
        '
        'btnBR
        '
        Me.btnBR.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBR.Appearance.Options.UseFont = True
        Me.btnBR.Appearance.Options.UseTextOptions = True
        Me.btnBR.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnBR.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnBR.ImageOptions.Image = CType(resources.GetObject("btnBR.ImageOptions.Image"), System.Drawing.Image)
        Me.btnBR.IsCanEdit = False
        Me.btnBR.Location = New System.Drawing.Point(98, 149)
        Me.btnBR.MenuStrip = Nothing
        Me.btnBR.Name = "btnBR"
        Me.btnBR.Size = New System.Drawing.Size(85, 23)
        Me.btnBR.TabIndex = 7
        Me.btnBR.Text = "Quẹt thẻ"
        Me.btnBR.ToolTip = "Thanh toán ngay: Quẹt thẻ"
        '
        'btnCom2
        '
        Me.btnCom2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCom2.Appearance.Options.UseFont = True
        Me.btnCom2.Appearance.Options.UseTextOptions = True
        Me.btnCom2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnCom2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCom2.ImageOptions.Image = My.Resources.viewsetting_16x16
        Me.btnCom2.IsCanEdit = False
        Me.btnCom2.Location = New System.Drawing.Point(98, 119)
        Me.btnCom2.MenuStrip = Nothing
        Me.btnCom2.Name = "btnCom2"
        Me.btnCom2.Size = New System.Drawing.Size(85, 23)
        Me.btnCom2.TabIndex = 5
        Me.btnCom2.Text = "CPBH 2"
        Me.btnCom2.ToolTip = "Hoa hồng trên tổng phiếu bán"
        '
        'btnDis
        '
        Me.btnDis.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDis.Appearance.Options.UseFont = True
        Me.btnDis.Appearance.Options.UseTextOptions = True
        Me.btnDis.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnDis.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnDis.ImageOptions.Image = My.Resources.viewsetting_16x16
        Me.btnDis.IsCanEdit = False
        Me.btnDis.Location = New System.Drawing.Point(98, 90)
        Me.btnDis.MenuStrip = Nothing
        Me.btnDis.Name = "btnDis"
        Me.btnDis.Size = New System.Drawing.Size(85, 23)
        Me.btnDis.TabIndex = 3
        Me.btnDis.Text = "Tính C.K"
        Me.btnDis.ToolTip = "Tính chiếu khấu ngay:" & vbCrLf & "- Chiếu khấu doanh số mặt hàng" & vbCrLf & "- Chiết khấu doanh số hóa đơn"
        '
        'btnMulti
        '
        Me.btnMulti.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMulti.Appearance.Options.UseFont = True
        Me.btnMulti.Appearance.Options.UseTextOptions = True
        Me.btnMulti.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnMulti.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnMulti.ImageOptions.Image = CType(resources.GetObject("btnMulti.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMulti.IsCanEdit = False
        Me.btnMulti.Location = New System.Drawing.Point(98, 32)
        Me.btnMulti.MenuStrip = Nothing
        Me.btnMulti.Name = "btnMulti"
        Me.btnMulti.Size = New System.Drawing.Size(85, 23)
        Me.btnMulti.TabIndex = 1
        Me.btnMulti.Text = "Tự chọn"
        Me.btnMulti.ToolTip = "Tự chọn nhanh nhiều mã hàng"
        '
        'btnCR
        '
        Me.btnCR.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCR.Appearance.Options.UseFont = True
        Me.btnCR.Appearance.Options.UseTextOptions = True
        Me.btnCR.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnCR.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCR.ImageOptions.Image = CType(resources.GetObject("btnCR.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCR.IsCanEdit = False
        Me.btnCR.Location = New System.Drawing.Point(10, 149)
        Me.btnCR.MenuStrip = Nothing
        Me.btnCR.Name = "btnCR"
        Me.btnCR.Size = New System.Drawing.Size(85, 23)
        Me.btnCR.TabIndex = 6
        Me.btnCR.Text = "Thu tiền"
        Me.btnCR.ToolTip = "Thanh toán ngay: Tiền mặt"
        '
        'btnCom1
        '
        Me.btnCom1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCom1.Appearance.Options.UseFont = True
        Me.btnCom1.Appearance.Options.UseTextOptions = True
        Me.btnCom1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnCom1.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCom1.ImageOptions.Image = My.Resources.viewsetting_16x16
        Me.btnCom1.IsCanEdit = False
        Me.btnCom1.Location = New System.Drawing.Point(10, 119)
        Me.btnCom1.MenuStrip = Nothing
        Me.btnCom1.Name = "btnCom1"
        Me.btnCom1.Size = New System.Drawing.Size(85, 23)
        Me.btnCom1.TabIndex = 4
        Me.btnCom1.Text = "CPBH 1"
        Me.btnCom1.ToolTip = "Hoa hồng chi tiết mặt hàng"
        '
        'btnPrice
        '
        Me.btnPrice.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrice.Appearance.Options.UseFont = True
        Me.btnPrice.Appearance.Options.UseTextOptions = True
        Me.btnPrice.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnPrice.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnPrice.ImageOptions.Image = My.Resources.viewsetting_16x16
        Me.btnPrice.IsCanEdit = False
        Me.btnPrice.Location = New System.Drawing.Point(10, 90)
        Me.btnPrice.MenuStrip = Nothing
        Me.btnPrice.Name = "btnPrice"
        Me.btnPrice.Size = New System.Drawing.Size(85, 23)
        Me.btnPrice.TabIndex = 2
        Me.btnPrice.Text = "Áp giá bán"
        Me.btnPrice.ToolTip = "Tính và áp giá bán theo chính sách giá bán"
        '
        'btnExcel
        '
        Me.btnExcel.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcel.Appearance.Options.UseFont = True
        Me.btnExcel.Appearance.Options.UseTextOptions = True
        Me.btnExcel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnExcel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnExcel.ImageOptions.Image = My.Resources.Excel
        Me.btnExcel.IsCanEdit = False
        Me.btnExcel.Location = New System.Drawing.Point(10, 32)
        Me.btnExcel.MenuStrip = Nothing
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(85, 23)
        Me.btnExcel.TabIndex = 0
        Me.btnExcel.Text = "Từ Excel"
        Me.btnExcel.ToolTip = "Lấy dữ liệu từ Excel"
        '
        'JS_PanelControl2
        '
        Me.JS_PanelControl2.Controls.Add(Me.JS_GroupControl3)
        Me.JS_PanelControl2.Controls.Add(Me.grbInherits)
        Me.JS_PanelControl2.Dock = System.Windows.Forms.DockStyle.Left
        Me.JS_PanelControl2.IsCanEdit = False
        Me.JS_PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl2.Name = "JS_PanelControl2"
        Me.JS_PanelControl2.Size = New System.Drawing.Size(197, 285)
        Me.JS_PanelControl2.TabIndex = 2
        Me.JS_PanelControl2.Value = CType(0, Byte)
        '
        'JS_GroupControl3
        '
        Me.JS_GroupControl3.Controls.Add(Me.btnWO)
        Me.JS_GroupControl3.Controls.Add(Me.btnItemBal)
        Me.JS_GroupControl3.Controls.Add(Me.btnDebtBal)
        Me.JS_GroupControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_GroupControl3.IsCanEdit = False
        Me.JS_GroupControl3.Location = New System.Drawing.Point(2, 150)
        Me.JS_GroupControl3.Name = "JS_GroupControl3"
        Me.JS_GroupControl3.Size = New System.Drawing.Size(193, 133)
        Me.JS_GroupControl3.TabIndex = 1
        Me.JS_GroupControl3.Text = "Truy vấn thông tin"
        Me.JS_GroupControl3.Value = CType(0, Byte)
        '
        'btnWO
        '
        Me.btnWO.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnWO.ImageOptions.Image = CType(resources.GetObject("btnWO.ImageOptions.Image"), System.Drawing.Image)
        Me.btnWO.IsCanEdit = False
        Me.btnWO.Location = New System.Drawing.Point(10, 32)
        Me.btnWO.MenuStrip = Nothing
        Me.btnWO.Name = "btnWO"
        Me.btnWO.Size = New System.Drawing.Size(173, 23)
        Me.btnWO.TabIndex = 0
        Me.btnWO.Text = "Giảm trừ nguyên liệu GC"
        '
        'btnItemBal
        '
        Me.btnItemBal.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnItemBal.Appearance.Options.UseFont = True
        Me.btnItemBal.Appearance.Options.UseTextOptions = True
        Me.btnItemBal.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnItemBal.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnItemBal.ImageOptions.Image = CType(resources.GetObject("btnItemBal.ImageOptions.Image"), System.Drawing.Image)
        Me.btnItemBal.IsCanEdit = False
        Me.btnItemBal.Location = New System.Drawing.Point(10, 61)
        Me.btnItemBal.MenuStrip = Nothing
        Me.btnItemBal.Name = "btnItemBal"
        Me.btnItemBal.Size = New System.Drawing.Size(173, 23)
        Me.btnItemBal.TabIndex = 1
        Me.btnItemBal.Text = "Kiểm tra số dư tồn kho"
        Me.btnItemBal.ToolTip = "Kiểm tra số dư tồn kho"
        '
        'btnDebtBal
        '
        Me.btnDebtBal.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDebtBal.Appearance.Options.UseFont = True
        Me.btnDebtBal.Appearance.Options.UseTextOptions = True
        Me.btnDebtBal.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnDebtBal.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnDebtBal.ImageOptions.Image = CType(resources.GetObject("btnDebtBal.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDebtBal.IsCanEdit = False
        Me.btnDebtBal.Location = New System.Drawing.Point(10, 90)
        Me.btnDebtBal.MenuStrip = Nothing
        Me.btnDebtBal.Name = "btnDebtBal"
        Me.btnDebtBal.Size = New System.Drawing.Size(173, 23)
        Me.btnDebtBal.TabIndex = 2
        Me.btnDebtBal.Text = "Kiểm tra số dư công nợ"
        Me.btnDebtBal.ToolTip = "Kiểm tra số dư công nợ"
        '
        'grbInherits
        '
        Me.grbInherits.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbInherits.AppearanceCaption.Options.UseFont = True
        Me.grbInherits.Controls.Add(Me.txtSOID)
        Me.grbInherits.Controls.Add(Me.txtISID)
        Me.grbInherits.Controls.Add(Me.LabelControl43)
        Me.grbInherits.Controls.Add(Me.btnISID)
        Me.grbInherits.Controls.Add(Me.LabelControl23)
        Me.grbInherits.Controls.Add(Me.btnSOID)
        Me.grbInherits.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbInherits.IsCanEdit = False
        Me.grbInherits.Location = New System.Drawing.Point(2, 2)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
