Partial Class PM_frmReturn
    Inherits Welvotro.Libs.JS_Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions
        Dim ButtonImageOptions3 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions
        Dim ButtonImageOptions4 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PM_frmReturn))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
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
        Me.btnSum = New Welvotro.Libs.JS_Button
        Me.btnInvE = New Welvotro.Libs.JS_Button
        Me.btnDebtBal = New Welvotro.Libs.JS_Button
        Me.btnPrice = New Welvotro.Libs.JS_Button
        Me.btnItemBal = New Welvotro.Libs.JS_Button
        Me.btnExcel = New Welvotro.Libs.JS_Button
        Me.grbInherits = New Welvotro.Libs.JS_GroupControl
        Me.txtPIID = New Welvotro.Libs.JS_TextButton
        Me.LabelControl46 = New Welvotro.Libs.JS_Label
        Me.btnPIID = New Welvotro.Libs.JS_Button
        Me.txtPOID = New Welvotro.Libs.JS_TextButton
        Me.txtISID = New Welvotro.Libs.JS_TextButton
        Me.LabelControl43 = New Welvotro.Libs.JS_Label
        Me.btnISID = New Welvotro.Libs.JS_Button
        Me.LabelControl23 = New Welvotro.Libs.JS_Label
        Me.btnPOID = New Welvotro.Libs.JS_Button
        Me.pageItem = New DevExpress.XtraTab.XtraTabPage
        Me.dgcItem = New Welvotro.Libs.JS_GridControl
        Me.dgvItem = New Welvotro.Libs.JS_GridView
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl
        Me.btnCalc = New Welvotro.Libs.JS_Button
        Me.txtUMID = New Welvotro.Libs.JS_TextBox
        Me.JS_Label4 = New Welvotro.Libs.JS_Label
        Me.nudFactor1 = New Welvotro.Libs.JS_CalcEdit
        Me.JS_Label2 = New Welvotro.Libs.JS_Label
        Me.txtUMID3 = New Welvotro.Libs.JS_TextBox
        Me.JS_Label1 = New Welvotro.Libs.JS_Label
        Me.txtUMID2 = New Welvotro.Libs.JS_TextBox
        Me.LabelControl48 = New Welvotro.Libs.JS_Label
        Me.txtUMID1 = New Welvotro.Libs.JS_TextBox
        Me.LabelControl47 = New Welvotro.Libs.JS_Label
        Me.txtItemID = New Welvotro.Libs.JS_TextBox
        Me.JS_Label3 = New Welvotro.Libs.JS_Label
        Me.flpBarcode = New DevExpress.Utils.FlyoutPanel
        Me.BarScan1 = New Welvotro.AP.AP_ucBarcode
        Me.pageGeneral = New DevExpress.XtraTab.XtraTabPage
        Me.cldEntryTime = New Welvotro.Libs.JS_TimeEdit
        Me.slkProjID = New Welvotro.Libs.JS_Search
        Me.dgvProjID = New Welvotro.Libs.JS_GridView
        Me.slkCostID = New Welvotro.Libs.JS_Search
        Me.dgvCostID = New Welvotro.Libs.JS_GridView
        Me.slkJobID = New Welvotro.Libs.JS_Search
        Me.dgvJobID = New Welvotro.Libs.JS_GridView
        Me.txtMemo2 = New Welvotro.Libs.JS_MemoText
        Me.txtMemo1 = New Welvotro.Libs.JS_MemoText
        Me.slkStaffID = New Welvotro.Libs.JS_Search
        Me.dgvStaffID = New Welvotro.Libs.JS_GridView
        Me.slkDebtObjID = New Welvotro.Libs.JS_Search
        Me.dgvDebtObjID = New Welvotro.Libs.JS_GridView
        Me.slkObjectID = New Welvotro.Libs.JS_Search
        Me.dgvObjectID = New Welvotro.Libs.JS_GridView
        Me.cmbiData = New Welvotro.Libs.JS_Combo
        Me.txtiDataName = New Welvotro.Libs.JS_TextBox
        Me.lbliData = New Welvotro.Libs.JS_Label
        Me.chkiHadPV = New Welvotro.Libs.JS_CheckBox
        Me.chkIsNoneVat = New Welvotro.Libs.JS_CheckBox
        Me.LabelControl40 = New Welvotro.Libs.JS_Label
        Me.LabelControl39 = New Welvotro.Libs.JS_Label
        Me.LabelControl38 = New Welvotro.Libs.JS_Label
        Me.cmbVatAcctID = New Welvotro.Libs.JS_Combo
        Me.LabelControl37 = New Welvotro.Libs.JS_Label
        Me.cmbDebtAcctID = New Welvotro.Libs.JS_Combo
        Me.LabelControl36 = New Welvotro.Libs.JS_Label
        Me.cldDebtDate = New Welvotro.Libs.JS_DateEdit
        Me.LabelControl12 = New Welvotro.Libs.JS_Label
        Me.txtDebtObjName = New Welvotro.Libs.JS_TextBox
        Me.LabelControl21 = New Welvotro.Libs.JS_Label
        Me.btnRate = New Welvotro.Libs.JS_Button
        Me.txtStaffName = New Welvotro.Libs.JS_TextBox
        Me.txtObjectName = New Welvotro.Libs.JS_TextBox
        Me.nudOrglRate = New Welvotro.Libs.JS_CalcEdit
        Me.cmbOrglID = New Welvotro.Libs.JS_Combo
        Me.LabelControl6 = New Welvotro.Libs.JS_Label
        Me.cmbPaymentID = New Welvotro.Libs.JS_Combo
        Me.LabelControl10 = New Welvotro.Libs.JS_Label
        Me.LabelControl5 = New Welvotro.Libs.JS_Label
        Me.txtiAppName = New Welvotro.Libs.JS_TextBox
        Me.btnAutoID = New Welvotro.Libs.JS_Button
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox
        Me.cldDocumentDate = New Welvotro.Libs.JS_DateEdit
        Me.LabelControl9 = New Welvotro.Libs.JS_Label
        Me.txtiClosedName = New Welvotro.Libs.JS_TextBox
        Me.cmbiClosed = New Welvotro.Libs.JS_Combo
        Me.LabelControl8 = New Welvotro.Libs.JS_Label
        Me.LabelControl7 = New Welvotro.Libs.JS_Label
        Me.cmbiApp = New Welvotro.Libs.JS_Combo
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo
        Me.LabelControl4 = New Welvotro.Libs.JS_Label
        Me.LabelControl2 = New Welvotro.Libs.JS_Label
        Me.LabelControl1 = New Welvotro.Libs.JS_Label
        Me.txtDocumentID = New Welvotro.Libs.JS_TextBox
        Me.lbProjectID = New Welvotro.Libs.JS_Label
        Me.pageDoc = New DevExpress.XtraTab.XtraTabPage
        Me.tabDetail = New DevExpress.XtraTab.XtraTabControl
        Me.pageTax = New DevExpress.XtraTab.XtraTabPage
        Me.dgcTax = New Welvotro.Libs.JS_GridControl
        Me.dgvTax = New Welvotro.Libs.JS_GridView
        Me.tabCommon = New DevExpress.XtraTab.XtraTabControl
        Me.pageInv = New DevExpress.XtraTab.XtraTabPage
        Me.txtInvForm = New Welvotro.Libs.JS_TextBox
        Me.cmbEcsAcctID = New Welvotro.Libs.JS_Combo
        Me.LabelControl45 = New Welvotro.Libs.JS_Label
        Me.chkIsImport = New Welvotro.Libs.JS_CheckBox
        Me.cmbVatImpAcctID = New Welvotro.Libs.JS_Combo
        Me.LabelControl44 = New Welvotro.Libs.JS_Label
        Me.cmbTaxImpAcctID = New Welvotro.Libs.JS_Combo
        Me.LabelControl42 = New Welvotro.Libs.JS_Label
        Me.JS_GroupControl2 = New Welvotro.Libs.JS_GroupControl
        Me.txtCusItem = New Welvotro.Libs.JS_TextBox
        Me.LabelControl35 = New Welvotro.Libs.JS_Label
        Me.txtCusText = New Welvotro.Libs.JS_TextBox
        Me.LabelControl34 = New Welvotro.Libs.JS_Label
        Me.cmbCusNationID = New Welvotro.Libs.JS_Combo
        Me.LabelControl33 = New Welvotro.Libs.JS_Label
        Me.txtCusTruck = New Welvotro.Libs.JS_TextBox
        Me.LabelControl32 = New Welvotro.Libs.JS_Label
        Me.cldCusDate = New Welvotro.Libs.JS_DateEdit
        Me.LabelControl31 = New Welvotro.Libs.JS_Label
        Me.txtCusNo = New Welvotro.Libs.JS_TextBox
        Me.LabelControl30 = New Welvotro.Libs.JS_Label
        Me.txtInvRemark = New Welvotro.Libs.JS_TextBox
        Me.LabelControl29 = New Welvotro.Libs.JS_Label
        Me.txtInvMode = New Welvotro.Libs.JS_TextBox
        Me.LabelControl28 = New Welvotro.Libs.JS_Label
        Me.txtInvBuyer = New Welvotro.Libs.JS_TextBox
        Me.LabelControl27 = New Welvotro.Libs.JS_Label
        Me.txtInvCode = New Welvotro.Libs.JS_TextBox
        Me.LabelControl26 = New Welvotro.Libs.JS_Label
        Me.txtInvAddr = New Welvotro.Libs.JS_TextBox
        Me.LabelControl25 = New Welvotro.Libs.JS_Label
        Me.txtInvName = New Welvotro.Libs.JS_TextBox
        Me.LabelControl24 = New Welvotro.Libs.JS_Label
        Me.cldInvDate = New Welvotro.Libs.JS_DateEdit
        Me.LabelControl20 = New Welvotro.Libs.JS_Label
        Me.txtInvNo = New Welvotro.Libs.JS_TextBox
        Me.LabelControl19 = New Welvotro.Libs.JS_Label
        Me.txtInvSeri = New Welvotro.Libs.JS_TextBox
        Me.LabelControl18 = New Welvotro.Libs.JS_Label
        Me.pageDev = New DevExpress.XtraTab.XtraTabPage
        Me.btnWeigh = New Welvotro.Libs.JS_Button
        Me.slkDevTruckID = New Welvotro.Libs.JS_Search
        Me.dgvDevTruckID = New Welvotro.Libs.JS_GridView
        Me.LabelControl22 = New Welvotro.Libs.JS_Label
        Me.txtDevAddr = New Welvotro.Libs.JS_MemoText
        Me.txtDevWeigh = New Welvotro.Libs.JS_TextBox
        Me.LabelControl17 = New Welvotro.Libs.JS_Label
        Me.txtDevTel = New Welvotro.Libs.JS_TextBox
        Me.LabelControl16 = New Welvotro.Libs.JS_Label
        Me.txtDevReceiver = New Welvotro.Libs.JS_TextBox
        Me.LabelControl15 = New Welvotro.Libs.JS_Label
        Me.txtDevDriver = New Welvotro.Libs.JS_TextBox
        Me.LabelControl14 = New Welvotro.Libs.JS_Label
        Me.LabelControl13 = New Welvotro.Libs.JS_Label
        Me.txtDevShipper = New Welvotro.Libs.JS_TextBox
        Me.LabelControl11 = New Welvotro.Libs.JS_Label
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar
        Me.bgrWorker = New System.ComponentModel.BackgroundWorker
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
        CType(Me.txtPIID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPOID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtISID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageItem.SuspendLayout()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtUMID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFactor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.slkStaffID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvStaffID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkDebtObjID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDebtObjID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkObjectID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvObjectID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiDataName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkiHadPV.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsNoneVat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVatAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDebtAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDebtDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDebtDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDebtObjName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStaffName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pageDoc.SuspendLayout()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDetail.SuspendLayout()
        Me.pageTax.SuspendLayout()
        CType(Me.dgcTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCommon.SuspendLayout()
        Me.pageInv.SuspendLayout()
        CType(Me.txtInvForm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbEcsAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsImport.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVatImpAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTaxImpAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl2.SuspendLayout()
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
        Me.pageDev.SuspendLayout()
        CType(Me.slkDevTruckID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDevTruckID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevAddr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevWeigh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grbList.CaptionImageOptions.Image = My.Resources.Resources.right_16x16
        Me.grbList.Controls.Add(Me.tabList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        ButtonImageOptions1.Image = My.Resources.Resources.left_16x16
        ButtonImageOptions2.Image = My.Resources.Resources.up2_16x16
        ButtonImageOptions3.Image = My.Resources.Resources.viewsetting_16x16
        ButtonImageOptions4.Image = My.Resources.Resources.publicfix_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Setup", False, ButtonImageOptions3, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Thiết lập thông số nghiệp vụ", -1, True, Nothing, True, False, True, "Setup", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("", False, ButtonImageOptions4, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Thiết lập mã kho mặc định", -1, True, Nothing, True, False, True, "UDS", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(1070, 729)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "PHIẾU XUẤT TRẢ HÀNG"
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
        Me.dgcList.Location = New System.Drawing.Point(515, 17)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Margin = New System.Windows.Forms.Padding(0)
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(369, 212)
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
        Me.flpTools.Location = New System.Drawing.Point(96, 17)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Top
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = False
        Me.flpTools.OwnerControl = Me.pageItem
        Me.flpTools.Size = New System.Drawing.Size(388, 290)
        Me.flpTools.TabIndex = 1
        '
        'grbTool
        '
        Me.grbTool.Controls.Add(Me.btnSum)
        Me.grbTool.Controls.Add(Me.btnInvE)
        Me.grbTool.Controls.Add(Me.btnDebtBal)
        Me.grbTool.Controls.Add(Me.btnPrice)
        Me.grbTool.Controls.Add(Me.btnItemBal)
        Me.grbTool.Controls.Add(Me.btnExcel)
        Me.grbTool.Dock = System.Windows.Forms.DockStyle.Left
        Me.grbTool.IsCanEdit = False
        Me.grbTool.Location = New System.Drawing.Point(0, 0)
        Me.grbTool.Name = "grbTool"
        Me.grbTool.Size = New System.Drawing.Size(193, 290)
        Me.grbTool.TabIndex = 1
        Me.grbTool.Text = "Tiện ích"
        Me.grbTool.Value = CType(0, Byte)
        '
        'btnSum
        '
        Me.btnSum.Appearance.Options.UseTextOptions = True
        Me.btnSum.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnSum.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSum.ImageOptions.Image = CType(resources.GetObject("btnSum.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSum.IsCanEdit = False
        Me.btnSum.Location = New System.Drawing.Point(10, 84)
        Me.btnSum.MenuStrip = Nothing
        Me.btnSum.Name = "btnSum"
        Me.btnSum.Size = New System.Drawing.Size(173, 23)
        Me.btnSum.TabIndex = 2
        Me.btnSum.Text = "Tổng số lượng mặt hàng"
        '
        'btnInvE
        '
        Me.btnInvE.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInvE.Appearance.Options.UseFont = True
        Me.btnInvE.Appearance.Options.UseTextOptions = True
        Me.btnInvE.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnInvE.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnInvE.ImageOptions.Image = CType(resources.GetObject("btnInvE.ImageOptions.Image"), System.Drawing.Image)
        Me.btnInvE.IsCanEdit = False
        Me.btnInvE.Location = New System.Drawing.Point(10, 140)
        Me.btnInvE.MenuStrip = Nothing
        Me.btnInvE.Name = "btnInvE"
        Me.btnInvE.Size = New System.Drawing.Size(173, 23)
        Me.btnInvE.TabIndex = 5
        Me.btnInvE.Text = "Hóa đơn điện tử"
        '
        'btnDebtBal
        '
        Me.btnDebtBal.Appearance.Options.UseTextOptions = True
        Me.btnDebtBal.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnDebtBal.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnDebtBal.ImageOptions.Image = CType(resources.GetObject("btnDebtBal.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDebtBal.IsCanEdit = False
        Me.btnDebtBal.Location = New System.Drawing.Point(99, 111)
        Me.btnDebtBal.MenuStrip = Nothing
        Me.btnDebtBal.Name = "btnDebtBal"
        Me.btnDebtBal.Size = New System.Drawing.Size(84, 23)
        Me.btnDebtBal.TabIndex = 4
        Me.btnDebtBal.Text = "Công nợ"
        '
        'btnPrice
        '
        Me.btnPrice.Appearance.Options.UseTextOptions = True
        Me.btnPrice.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnPrice.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnPrice.ImageOptions.Image = My.Resources.Resources.viewsetting_16x16
        Me.btnPrice.IsCanEdit = False
        Me.btnPrice.Location = New System.Drawing.Point(10, 57)
        Me.btnPrice.MenuStrip = Nothing
        Me.btnPrice.Name = "btnPrice"
        Me.btnPrice.Size = New System.Drawing.Size(173, 23)
        Me.btnPrice.TabIndex = 1
        Me.btnPrice.Text = "Áp giá theo chính sách giá"
        '
        'btnItemBal
        '
        Me.btnItemBal.Appearance.Options.UseTextOptions = True
        Me.btnItemBal.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnItemBal.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnItemBal.ImageOptions.Image = CType(resources.GetObject("btnItemBal.ImageOptions.Image"), System.Drawing.Image)
        Me.btnItemBal.IsCanEdit = False
        Me.btnItemBal.Location = New System.Drawing.Point(10, 111)
        Me.btnItemBal.MenuStrip = Nothing
        Me.btnItemBal.Name = "btnItemBal"
        Me.btnItemBal.Size = New System.Drawing.Size(83, 23)
        Me.btnItemBal.TabIndex = 3
        Me.btnItemBal.Text = "Tồn kho"
        '
        'btnExcel
        '
        Me.btnExcel.Appearance.Options.UseTextOptions = True
        Me.btnExcel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnExcel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnExcel.ImageOptions.Image = My.Resources.Resources.Excel
        Me.btnExcel.IsCanEdit = False
        Me.btnExcel.Location = New System.Drawing.Point(10, 30)
        Me.btnExcel.MenuStrip = Nothing
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(173, 23)
        Me.btnExcel.TabIndex = 0
        Me.btnExcel.Text = "Nhận dữ liệu từ Excel"
        '
        'grbInherits
        '
        Me.grbInherits.Controls.Add(Me.txtPIID)
        Me.grbInherits.Controls.Add(Me.LabelControl46)
        Me.grbInherits.Controls.Add(Me.btnPIID)
        Me.grbInherits.Controls.Add(Me.txtPOID)
        Me.grbInherits.Controls.Add(Me.txtISID)
        Me.grbInherits.Controls.Add(Me.LabelControl43)
        Me.grbInherits.Controls.Add(Me.btnISID)
        Me.grbInherits.Controls.Add(Me.LabelControl23)
        Me.grbInherits.Controls.Add(Me.btnPOID)
        Me.grbInherits.Dock = System.Windows.Forms.DockStyle.Right
        Me.grbInherits.IsCanEdit = False
        Me.grbInherits.Location = New System.Drawing.Point(195, 0)
        Me.grbInherits.Name = "grbInherits"
        Me.grbInherits.Size = New System.Drawing.Size(193, 290)
        Me.grbInherits.TabIndex = 0
        Me.grbInherits.Text = "Thừa hưởng dữ liệu"
        Me.grbInherits.Value = CType(0, Byte)
        '
        'txtPIID
        '
        Me.txtPIID.EditValue = ""
        Me.txtPIID.EnterMoveNextControl = True
        Me.txtPIID.IsASCII = False
        Me.txtPIID.IsCanEdit = False
        Me.txtPIID.Location = New System.Drawing.Point(10, 139)
        Me.txtPIID.Name = "txtPIID"
        Me.txtPIID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtPIID.Size = New System.Drawing.Size(150, 20)
        Me.txtPIID.TabIndex = 7
        '
        'LabelControl46
        '
        Me.LabelControl46.Location = New System.Drawing.Point(10, 121)
        Me.LabelControl46.Name = "LabelControl46"
        Me.LabelControl46.Size = New System.Drawing.Size(88, 14)
        Me.LabelControl46.TabIndex = 6
        Me.LabelControl46.Text = "Phiếu mua hàng"
        '
        'btnPIID
        '
        Me.btnPIID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnPIID.ImageOptions.Image = CType(resources.GetObject("btnPIID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPIID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnPIID.IsCanEdit = False
        Me.btnPIID.Location = New System.Drawing.Point(163, 139)
        Me.btnPIID.MenuStrip = Nothing
        Me.btnPIID.Name = "btnPIID"
        Me.btnPIID.Size = New System.Drawing.Size(20, 20)
        Me.btnPIID.TabIndex = 8
        '
        'txtPOID
        '
        Me.txtPOID.EditValue = ""
        Me.txtPOID.EnterMoveNextControl = True
        Me.txtPOID.IsASCII = False
        Me.txtPOID.IsCanEdit = False
        Me.txtPOID.Location = New System.Drawing.Point(10, 50)
        Me.txtPOID.Name = "txtPOID"
        Me.txtPOID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtPOID.Size = New System.Drawing.Size(150, 20)
        Me.txtPOID.TabIndex = 1
        '
        'txtISID
        '
        Me.txtISID.EditValue = ""
        Me.txtISID.EnterMoveNextControl = True
        Me.txtISID.IsASCII = False
        Me.txtISID.IsCanEdit = False
        Me.txtISID.Location = New System.Drawing.Point(10, 94)
        Me.txtISID.Name = "txtISID"
        Me.txtISID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtISID.Size = New System.Drawing.Size(150, 20)
        Me.txtISID.TabIndex = 4
        '
        'LabelControl43
        '
        Me.LabelControl43.Location = New System.Drawing.Point(10, 76)
        Me.LabelControl43.Name = "LabelControl43"
        Me.LabelControl43.Size = New System.Drawing.Size(101, 14)
        Me.LabelControl43.TabIndex = 3
        Me.LabelControl43.Text = "Yêu cầu xuất kho:"
        '
        'btnISID
        '
        Me.btnISID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnISID.ImageOptions.Image = CType(resources.GetObject("btnISID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnISID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnISID.IsCanEdit = False
        Me.btnISID.Location = New System.Drawing.Point(163, 94)
        Me.btnISID.MenuStrip = Nothing
        Me.btnISID.Name = "btnISID"
        Me.btnISID.Size = New System.Drawing.Size(20, 20)
        Me.btnISID.TabIndex = 5
        '
        'LabelControl23
        '
        Me.LabelControl23.Location = New System.Drawing.Point(10, 32)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(79, 14)
        Me.LabelControl23.TabIndex = 0
        Me.LabelControl23.Text = "Đơn đặt hàng:"
        '
        'btnPOID
        '
        Me.btnPOID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnPOID.ImageOptions.Image = CType(resources.GetObject("btnPOID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPOID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnPOID.IsCanEdit = False
        Me.btnPOID.Location = New System.Drawing.Point(163, 50)
        Me.btnPOID.MenuStrip = Nothing
        Me.btnPOID.Name = "btnPOID"
        Me.btnPOID.Size = New System.Drawing.Size(20, 20)
        Me.btnPOID.TabIndex = 2
        '
        'pageItem
        '
        Me.pageItem.Controls.Add(Me.dgcItem)
        Me.pageItem.Controls.Add(Me.JS_PanelControl1)
        Me.pageItem.Controls.Add(Me.flpBarcode)
        Me.pageItem.Margin = New System.Windows.Forms.Padding(0)
        Me.pageItem.Name = "pageItem"
        Me.pageItem.Padding = New System.Windows.Forms.Padding(1)
        Me.pageItem.Size = New System.Drawing.Size(1060, 407)
        Me.pageItem.Text = "Mặt hàng"
        '
        'dgcItem
        '
        Me.dgcItem.Location = New System.Drawing.Point(44, 4)
        Me.dgcItem.MainView = Me.dgvItem
        Me.dgcItem.Name = "dgcItem"
        Me.dgcItem.Size = New System.Drawing.Size(335, 142)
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
        Me.JS_PanelControl1.Controls.Add(Me.btnCalc)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.nudFactor1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl48)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl47)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(1, 376)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1058, 30)
        Me.JS_PanelControl1.TabIndex = 6
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'btnCalc
        '
        Me.btnCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Appearance.Options.UseFont = True
        Me.btnCalc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalc.IsCanEdit = False
        Me.btnCalc.Location = New System.Drawing.Point(946, 5)
        Me.btnCalc.MenuStrip = Nothing
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(24, 20)
        Me.btnCalc.TabIndex = 14
        Me.btnCalc.TabStop = False
        Me.btnCalc.ToolTip = "Tính lại số lượng 2, 3 theo số lượng 1."
        '
        'txtUMID
        '
        Me.txtUMID.EditValue = ""
        Me.txtUMID.Enabled = False
        Me.txtUMID.EnterMoveNextControl = True
        Me.txtUMID.IsASCII = False
        Me.txtUMID.IsCanEdit = True
        Me.txtUMID.Location = New System.Drawing.Point(341, 5)
        Me.txtUMID.Name = "txtUMID"
        Me.txtUMID.Properties.MaxLength = 200
        Me.txtUMID.Properties.ReadOnly = True
        Me.txtUMID.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID.TabIndex = 13
        Me.txtUMID.TabStop = False
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(282, 8)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(55, 14)
        Me.JS_Label4.TabIndex = 12
        Me.JS_Label4.Text = "ĐVT mua:"
        '
        'nudFactor1
        '
        Me.nudFactor1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor1.Enabled = False
        Me.nudFactor1.EnterMoveNextControl = True
        Me.nudFactor1.FormatString = "N4"
        Me.nudFactor1.IsCanEdit = False
        Me.nudFactor1.Location = New System.Drawing.Point(820, 5)
        Me.nudFactor1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor1.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor1.Name = "nudFactor1"
        Me.nudFactor1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFactor1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFactor1.Properties.Appearance.Options.UseFont = True
        Me.nudFactor1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFactor1.Properties.DisplayFormat.FormatString = "N4"
        Me.nudFactor1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor1.Properties.EditFormat.FormatString = "N4"
        Me.nudFactor1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor1.Properties.ReadOnly = True
        Me.nudFactor1.Properties.ShowCloseButton = True
        Me.nudFactor1.Size = New System.Drawing.Size(120, 20)
        Me.nudFactor1.TabIndex = 11
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(748, 8)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label2.TabIndex = 10
        Me.JS_Label2.Text = "Hệ số 1->2:"
        '
        'txtUMID3
        '
        Me.txtUMID3.EditValue = ""
        Me.txtUMID3.Enabled = False
        Me.txtUMID3.EnterMoveNextControl = True
        Me.txtUMID3.IsASCII = False
        Me.txtUMID3.IsCanEdit = True
        Me.txtUMID3.Location = New System.Drawing.Point(678, 5)
        Me.txtUMID3.Name = "txtUMID3"
        Me.txtUMID3.Properties.MaxLength = 200
        Me.txtUMID3.Properties.ReadOnly = True
        Me.txtUMID3.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID3.TabIndex = 9
        Me.txtUMID3.TabStop = False
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(633, 8)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label1.TabIndex = 8
        Me.JS_Label1.Text = "ĐVT 3:"
        '
        'txtUMID2
        '
        Me.txtUMID2.EditValue = ""
        Me.txtUMID2.Enabled = False
        Me.txtUMID2.EnterMoveNextControl = True
        Me.txtUMID2.IsASCII = False
        Me.txtUMID2.IsCanEdit = True
        Me.txtUMID2.Location = New System.Drawing.Point(567, 5)
        Me.txtUMID2.Name = "txtUMID2"
        Me.txtUMID2.Properties.MaxLength = 200
        Me.txtUMID2.Properties.ReadOnly = True
        Me.txtUMID2.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID2.TabIndex = 7
        Me.txtUMID2.TabStop = False
        '
        'LabelControl48
        '
        Me.LabelControl48.Location = New System.Drawing.Point(522, 8)
        Me.LabelControl48.Name = "LabelControl48"
        Me.LabelControl48.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl48.TabIndex = 6
        Me.LabelControl48.Text = "ĐVT 2:"
        '
        'txtUMID1
        '
        Me.txtUMID1.EditValue = ""
        Me.txtUMID1.Enabled = False
        Me.txtUMID1.EnterMoveNextControl = True
        Me.txtUMID1.IsASCII = False
        Me.txtUMID1.IsCanEdit = True
        Me.txtUMID1.Location = New System.Drawing.Point(454, 5)
        Me.txtUMID1.Name = "txtUMID1"
        Me.txtUMID1.Properties.MaxLength = 200
        Me.txtUMID1.Properties.ReadOnly = True
        Me.txtUMID1.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID1.TabIndex = 5
        Me.txtUMID1.TabStop = False
        '
        'LabelControl47
        '
        Me.LabelControl47.Location = New System.Drawing.Point(409, 8)
        Me.LabelControl47.Name = "LabelControl47"
        Me.LabelControl47.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl47.TabIndex = 4
        Me.LabelControl47.Text = "ĐVT 1:"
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
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(13, 8)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(55, 14)
        Me.JS_Label3.TabIndex = 0
        Me.JS_Label3.Text = "Mặt hàng:"
        '
        'flpBarcode
        '
        Me.flpBarcode.Controls.Add(Me.BarScan1)
        Me.flpBarcode.Location = New System.Drawing.Point(385, 46)
        Me.flpBarcode.Name = "flpBarcode"
        Me.flpBarcode.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Top
        Me.flpBarcode.OwnerControl = Me.pageGeneral
        Me.flpBarcode.Size = New System.Drawing.Size(342, 150)
        Me.flpBarcode.TabIndex = 3
        '
        'BarScan1
        '
        Me.BarScan1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BarScan1.EnableEntry = True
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
        Me.pageGeneral.Controls.Add(Me.cldEntryTime)
        Me.pageGeneral.Controls.Add(Me.slkProjID)
        Me.pageGeneral.Controls.Add(Me.slkCostID)
        Me.pageGeneral.Controls.Add(Me.slkJobID)
        Me.pageGeneral.Controls.Add(Me.txtMemo2)
        Me.pageGeneral.Controls.Add(Me.txtMemo1)
        Me.pageGeneral.Controls.Add(Me.slkStaffID)
        Me.pageGeneral.Controls.Add(Me.slkDebtObjID)
        Me.pageGeneral.Controls.Add(Me.slkObjectID)
        Me.pageGeneral.Controls.Add(Me.cmbiData)
        Me.pageGeneral.Controls.Add(Me.txtiDataName)
        Me.pageGeneral.Controls.Add(Me.lbliData)
        Me.pageGeneral.Controls.Add(Me.chkiHadPV)
        Me.pageGeneral.Controls.Add(Me.chkIsNoneVat)
        Me.pageGeneral.Controls.Add(Me.LabelControl40)
        Me.pageGeneral.Controls.Add(Me.LabelControl39)
        Me.pageGeneral.Controls.Add(Me.LabelControl38)
        Me.pageGeneral.Controls.Add(Me.cmbVatAcctID)
        Me.pageGeneral.Controls.Add(Me.LabelControl37)
        Me.pageGeneral.Controls.Add(Me.cmbDebtAcctID)
        Me.pageGeneral.Controls.Add(Me.LabelControl36)
        Me.pageGeneral.Controls.Add(Me.cldDebtDate)
        Me.pageGeneral.Controls.Add(Me.LabelControl12)
        Me.pageGeneral.Controls.Add(Me.txtDebtObjName)
        Me.pageGeneral.Controls.Add(Me.LabelControl21)
        Me.pageGeneral.Controls.Add(Me.btnRate)
        Me.pageGeneral.Controls.Add(Me.txtStaffName)
        Me.pageGeneral.Controls.Add(Me.txtObjectName)
        Me.pageGeneral.Controls.Add(Me.nudOrglRate)
        Me.pageGeneral.Controls.Add(Me.cmbOrglID)
        Me.pageGeneral.Controls.Add(Me.LabelControl6)
        Me.pageGeneral.Controls.Add(Me.cmbPaymentID)
        Me.pageGeneral.Controls.Add(Me.LabelControl10)
        Me.pageGeneral.Controls.Add(Me.LabelControl5)
        Me.pageGeneral.Controls.Add(Me.txtiAppName)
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
        Me.pageGeneral.Size = New System.Drawing.Size(1060, 178)
        Me.pageGeneral.Text = "Thông tin chung"
        '
        'cldEntryTime
        '
        Me.cldEntryTime.EditValue = New Date(2019, 11, 28, 0, 0, 0, 0)
        Me.cldEntryTime.EnterMoveNextControl = True
        Me.cldEntryTime.IsCanEdit = True
        Me.cldEntryTime.Location = New System.Drawing.Point(410, 10)
        Me.cldEntryTime.Name = "cldEntryTime"
        Me.cldEntryTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldEntryTime.Properties.DisplayFormat.FormatString = "HH:mm"
        Me.cldEntryTime.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.cldEntryTime.Properties.EditFormat.FormatString = "HH:mm"
        Me.cldEntryTime.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.cldEntryTime.Properties.Mask.EditMask = "HH:mm"
        Me.cldEntryTime.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldEntryTime.Properties.TimeEditStyle = DevExpress.XtraEditors.Repository.TimeEditStyle.TouchUI
        Me.cldEntryTime.Size = New System.Drawing.Size(65, 20)
        Me.cldEntryTime.TabIndex = 5
        Me.cldEntryTime.ToolTip = "Thời điểm xuất kho"
        '
        'slkProjID
        '
        Me.slkProjID.EnterMoveNextControl = True
        Me.slkProjID.IsCanEdit = True
        Me.slkProjID.IsMenuHide = False
        Me.slkProjID.Location = New System.Drawing.Point(702, 79)
        Me.slkProjID.Name = "slkProjID"
        Me.slkProjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkProjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkProjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkProjID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkProjID.Properties.NullText = ""
        Me.slkProjID.Properties.PopupView = Me.dgvProjID
        Me.slkProjID.Size = New System.Drawing.Size(85, 20)
        Me.slkProjID.TabIndex = 30
        '
        'dgvProjID
        '
        Me.dgvProjID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvProjID.Name = "dgvProjID"
        Me.dgvProjID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvProjID.OptionsView.ShowGroupPanel = False
        '
        'slkCostID
        '
        Me.slkCostID.EnterMoveNextControl = True
        Me.slkCostID.IsCanEdit = True
        Me.slkCostID.IsMenuHide = False
        Me.slkCostID.Location = New System.Drawing.Point(702, 125)
        Me.slkCostID.Name = "slkCostID"
        Me.slkCostID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkCostID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkCostID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkCostID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkCostID.Properties.NullText = ""
        Me.slkCostID.Properties.PopupView = Me.dgvCostID
        Me.slkCostID.Size = New System.Drawing.Size(85, 20)
        Me.slkCostID.TabIndex = 34
        '
        'dgvCostID
        '
        Me.dgvCostID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvCostID.Name = "dgvCostID"
        Me.dgvCostID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvCostID.OptionsView.ShowGroupPanel = False
        '
        'slkJobID
        '
        Me.slkJobID.EnterMoveNextControl = True
        Me.slkJobID.IsCanEdit = True
        Me.slkJobID.IsMenuHide = False
        Me.slkJobID.Location = New System.Drawing.Point(702, 102)
        Me.slkJobID.Name = "slkJobID"
        Me.slkJobID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkJobID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkJobID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkJobID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkJobID.Properties.NullText = ""
        Me.slkJobID.Properties.PopupView = Me.dgvJobID
        Me.slkJobID.Size = New System.Drawing.Size(85, 20)
        Me.slkJobID.TabIndex = 32
        '
        'dgvJobID
        '
        Me.dgvJobID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvJobID.Name = "dgvJobID"
        Me.dgvJobID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvJobID.OptionsView.ShowGroupPanel = False
        '
        'txtMemo2
        '
        Me.txtMemo2.EditValue = ""
        Me.txtMemo2.EnterMoveNextControl = True
        Me.txtMemo2.IsCanEdit = True
        Me.txtMemo2.Location = New System.Drawing.Point(421, 102)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemo2.Properties.Appearance.Options.UseFont = True
        Me.txtMemo2.Properties.MaxLength = 250
        Me.txtMemo2.Size = New System.Drawing.Size(190, 50)
        Me.txtMemo2.TabIndex = 24
        Me.txtMemo2.ToolTip = "Nhấn giữ Ctrl+Enter để xuống dòng."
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
        Me.txtMemo1.Size = New System.Drawing.Size(312, 50)
        Me.txtMemo1.TabIndex = 23
        Me.txtMemo1.ToolTip = "Nhấn giữ Ctrl+Enter để xuống dòng."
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
        Me.slkDebtObjID.Location = New System.Drawing.Point(103, 56)
        Me.slkDebtObjID.Name = "slkDebtObjID"
        Me.slkDebtObjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDebtObjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDebtObjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkDebtObjID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkDebtObjID.Properties.NullText = ""
        Me.slkDebtObjID.Properties.PopupView = Me.dgvDebtObjID
        Me.slkDebtObjID.Size = New System.Drawing.Size(120, 20)
        Me.slkDebtObjID.TabIndex = 14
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
        Me.slkObjectID.TabIndex = 11
        '
        'dgvObjectID
        '
        Me.dgvObjectID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvObjectID.Name = "dgvObjectID"
        Me.dgvObjectID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvObjectID.OptionsView.ShowGroupPanel = False
        '
        'cmbiData
        '
        Me.cmbiData.EditValue = ""
        Me.cmbiData.Enabled = False
        Me.cmbiData.EnterMoveNextControl = True
        Me.cmbiData.IsCanEdit = True
        Me.cmbiData.IsMenuHide = False
        Me.cmbiData.Location = New System.Drawing.Point(891, 10)
        Me.cmbiData.Name = "cmbiData"
        Me.cmbiData.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiData.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiData.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiData.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiData.Properties.NullText = ""
        Me.cmbiData.Size = New System.Drawing.Size(50, 20)
        Me.cmbiData.TabIndex = 36
        Me.cmbiData.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'txtiDataName
        '
        Me.txtiDataName.EditValue = ""
        Me.txtiDataName.Enabled = False
        Me.txtiDataName.EnterMoveNextControl = True
        Me.txtiDataName.IsASCII = False
        Me.txtiDataName.IsCanEdit = False
        Me.txtiDataName.Location = New System.Drawing.Point(943, 10)
        Me.txtiDataName.Name = "txtiDataName"
        Me.txtiDataName.Properties.MaxLength = 200
        Me.txtiDataName.Size = New System.Drawing.Size(120, 20)
        Me.txtiDataName.TabIndex = 37
        '
        'lbliData
        '
        Me.lbliData.Location = New System.Drawing.Point(795, 13)
        Me.lbliData.Name = "lbliData"
        Me.lbliData.Size = New System.Drawing.Size(65, 14)
        Me.lbliData.TabIndex = 35
        Me.lbliData.Text = "Lớp dữ liệu:"
        '
        'chkiHadPV
        '
        Me.chkiHadPV.Enabled = False
        Me.chkiHadPV.EnterMoveNextControl = True
        Me.chkiHadPV.IsCanEdit = False
        Me.chkiHadPV.Location = New System.Drawing.Point(961, 125)
        Me.chkiHadPV.Name = "chkiHadPV"
        Me.chkiHadPV.Properties.AutoHeight = False
        Me.chkiHadPV.Properties.AutoWidth = True
        Me.chkiHadPV.Properties.Caption = "Đã có hóa đơn"
        Me.chkiHadPV.Size = New System.Drawing.Size(103, 20)
        Me.chkiHadPV.TabIndex = 48
        Me.chkiHadPV.Value = 0
        '
        'chkIsNoneVat
        '
        Me.chkIsNoneVat.EnterMoveNextControl = True
        Me.chkIsNoneVat.IsCanEdit = True
        Me.chkIsNoneVat.Location = New System.Drawing.Point(795, 125)
        Me.chkIsNoneVat.Name = "chkIsNoneVat"
        Me.chkIsNoneVat.Properties.AutoHeight = False
        Me.chkIsNoneVat.Properties.AutoWidth = True
        Me.chkIsNoneVat.Properties.Caption = "Hóa đơn về sau"
        Me.chkIsNoneVat.Size = New System.Drawing.Size(108, 20)
        Me.chkIsNoneVat.TabIndex = 47
        Me.chkIsNoneVat.Value = 0
        '
        'LabelControl40
        '
        Me.LabelControl40.Location = New System.Drawing.Point(619, 82)
        Me.LabelControl40.Name = "LabelControl40"
        Me.LabelControl40.Size = New System.Drawing.Size(43, 14)
        Me.LabelControl40.TabIndex = 29
        Me.LabelControl40.Text = "Dựa án:"
        '
        'LabelControl39
        '
        Me.LabelControl39.Location = New System.Drawing.Point(619, 128)
        Me.LabelControl39.Name = "LabelControl39"
        Me.LabelControl39.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl39.TabIndex = 33
        Me.LabelControl39.Text = "Mục phí:"
        '
        'LabelControl38
        '
        Me.LabelControl38.Location = New System.Drawing.Point(619, 105)
        Me.LabelControl38.Name = "LabelControl38"
        Me.LabelControl38.Size = New System.Drawing.Size(34, 14)
        Me.LabelControl38.TabIndex = 31
        Me.LabelControl38.Text = "TTCP:"
        '
        'cmbVatAcctID
        '
        Me.cmbVatAcctID.EditValue = ""
        Me.cmbVatAcctID.EnterMoveNextControl = True
        Me.cmbVatAcctID.IsCanEdit = True
        Me.cmbVatAcctID.IsMenuHide = False
        Me.cmbVatAcctID.Location = New System.Drawing.Point(702, 56)
        Me.cmbVatAcctID.Name = "cmbVatAcctID"
        Me.cmbVatAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbVatAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbVatAcctID.Properties.MaxLength = 5
        Me.cmbVatAcctID.Properties.NullText = ""
        Me.cmbVatAcctID.Size = New System.Drawing.Size(85, 20)
        Me.cmbVatAcctID.TabIndex = 28
        Me.cmbVatAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl37
        '
        Me.LabelControl37.Location = New System.Drawing.Point(619, 59)
        Me.LabelControl37.Name = "LabelControl37"
        Me.LabelControl37.Size = New System.Drawing.Size(76, 14)
        Me.LabelControl37.TabIndex = 27
        Me.LabelControl37.Text = "T.K thuế Vat:"
        '
        'cmbDebtAcctID
        '
        Me.cmbDebtAcctID.EditValue = ""
        Me.cmbDebtAcctID.EnterMoveNextControl = True
        Me.cmbDebtAcctID.IsCanEdit = True
        Me.cmbDebtAcctID.IsMenuHide = False
        Me.cmbDebtAcctID.Location = New System.Drawing.Point(702, 33)
        Me.cmbDebtAcctID.Name = "cmbDebtAcctID"
        Me.cmbDebtAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDebtAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDebtAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDebtAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbDebtAcctID.Properties.MaxLength = 5
        Me.cmbDebtAcctID.Properties.NullText = ""
        Me.cmbDebtAcctID.Size = New System.Drawing.Size(85, 20)
        Me.cmbDebtAcctID.TabIndex = 26
        Me.cmbDebtAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl36
        '
        Me.LabelControl36.Location = New System.Drawing.Point(619, 36)
        Me.LabelControl36.Name = "LabelControl36"
        Me.LabelControl36.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl36.TabIndex = 25
        Me.LabelControl36.Text = "T.khoản c.nợ:"
        '
        'cldDebtDate
        '
        Me.cldDebtDate.EditValue = New Date(2016, 7, 31, 0, 0, 0, 0)
        Me.cldDebtDate.EnterMoveNextControl = True
        Me.cldDebtDate.IsCanEdit = True
        Me.cldDebtDate.Location = New System.Drawing.Point(546, 10)
        Me.cldDebtDate.Name = "cldDebtDate"
        Me.cldDebtDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDebtDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDebtDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDebtDate.Size = New System.Drawing.Size(90, 20)
        Me.cldDebtDate.TabIndex = 7
        Me.cldDebtDate.ToolTip = "Ngày tính hạn công nợ"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(481, 13)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl12.TabIndex = 6
        Me.LabelControl12.Text = "Ngày c.nợ:"
        '
        'txtDebtObjName
        '
        Me.txtDebtObjName.EditValue = ""
        Me.txtDebtObjName.Enabled = False
        Me.txtDebtObjName.EnterMoveNextControl = True
        Me.txtDebtObjName.IsASCII = False
        Me.txtDebtObjName.IsCanEdit = False
        Me.txtDebtObjName.Location = New System.Drawing.Point(225, 56)
        Me.txtDebtObjName.Name = "txtDebtObjName"
        Me.txtDebtObjName.Properties.MaxLength = 200
        Me.txtDebtObjName.Size = New System.Drawing.Size(386, 20)
        Me.txtDebtObjName.TabIndex = 15
        Me.txtDebtObjName.TabStop = False
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(14, 59)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl21.TabIndex = 13
        Me.LabelControl21.Text = "Đối tượng hđ:"
        '
        'btnRate
        '
        Me.btnRate.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnRate.ImageOptions.Image = CType(resources.GetObject("btnRate.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRate.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnRate.IsCanEdit = False
        Me.btnRate.Location = New System.Drawing.Point(1043, 79)
        Me.btnRate.MenuStrip = Nothing
        Me.btnRate.Name = "btnRate"
        Me.btnRate.Size = New System.Drawing.Size(20, 20)
        Me.btnRate.TabIndex = 45
        Me.btnRate.TabStop = False
        '
        'txtStaffName
        '
        Me.txtStaffName.EditValue = ""
        Me.txtStaffName.Enabled = False
        Me.txtStaffName.EnterMoveNextControl = True
        Me.txtStaffName.IsASCII = False
        Me.txtStaffName.IsCanEdit = False
        Me.txtStaffName.Location = New System.Drawing.Point(225, 79)
        Me.txtStaffName.Name = "txtStaffName"
        Me.txtStaffName.Properties.MaxLength = 200
        Me.txtStaffName.Size = New System.Drawing.Size(190, 20)
        Me.txtStaffName.TabIndex = 18
        Me.txtStaffName.TabStop = False
        '
        'txtObjectName
        '
        Me.txtObjectName.EditValue = ""
        Me.txtObjectName.Enabled = False
        Me.txtObjectName.EnterMoveNextControl = True
        Me.txtObjectName.IsASCII = False
        Me.txtObjectName.IsCanEdit = False
        Me.txtObjectName.Location = New System.Drawing.Point(225, 33)
        Me.txtObjectName.Name = "txtObjectName"
        Me.txtObjectName.Properties.MaxLength = 200
        Me.txtObjectName.Size = New System.Drawing.Size(386, 20)
        Me.txtObjectName.TabIndex = 12
        Me.txtObjectName.TabStop = False
        '
        'nudOrglRate
        '
        Me.nudOrglRate.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudOrglRate.Enabled = False
        Me.nudOrglRate.EnterMoveNextControl = True
        Me.nudOrglRate.FormatString = "N2"
        Me.nudOrglRate.IsCanEdit = False
        Me.nudOrglRate.Location = New System.Drawing.Point(943, 79)
        Me.nudOrglRate.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudOrglRate.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudOrglRate.Name = "nudOrglRate"
        Me.nudOrglRate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudOrglRate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudOrglRate.Properties.DisplayFormat.FormatString = "N2"
        Me.nudOrglRate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOrglRate.Properties.EditFormat.FormatString = "N2"
        Me.nudOrglRate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOrglRate.Properties.ShowCloseButton = True
        Me.nudOrglRate.Size = New System.Drawing.Size(97, 20)
        Me.nudOrglRate.TabIndex = 46
        '
        'cmbOrglID
        '
        Me.cmbOrglID.EditValue = ""
        Me.cmbOrglID.Enabled = False
        Me.cmbOrglID.EnterMoveNextControl = True
        Me.cmbOrglID.IsCanEdit = True
        Me.cmbOrglID.IsMenuHide = False
        Me.cmbOrglID.Location = New System.Drawing.Point(891, 79)
        Me.cmbOrglID.Name = "cmbOrglID"
        Me.cmbOrglID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOrglID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOrglID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbOrglID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbOrglID.Properties.NullText = ""
        Me.cmbOrglID.Size = New System.Drawing.Size(50, 20)
        Me.cmbOrglID.TabIndex = 45
        Me.cmbOrglID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(795, 82)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl6.TabIndex = 44
        Me.LabelControl6.Text = "Mã nguyên tệ:"
        '
        'cmbPaymentID
        '
        Me.cmbPaymentID.EditValue = ""
        Me.cmbPaymentID.EnterMoveNextControl = True
        Me.cmbPaymentID.IsCanEdit = True
        Me.cmbPaymentID.IsMenuHide = False
        Me.cmbPaymentID.Location = New System.Drawing.Point(511, 79)
        Me.cmbPaymentID.Name = "cmbPaymentID"
        Me.cmbPaymentID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPaymentID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPaymentID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPaymentID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPaymentID.Properties.MaxLength = 20
        Me.cmbPaymentID.Properties.NullText = ""
        Me.cmbPaymentID.Size = New System.Drawing.Size(100, 20)
        Me.cmbPaymentID.TabIndex = 20
        Me.cmbPaymentID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(421, 82)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl10.TabIndex = 19
        Me.LabelControl10.Text = "Đ.khoản t.toán:"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(14, 82)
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
        Me.txtiAppName.Location = New System.Drawing.Point(943, 33)
        Me.txtiAppName.Name = "txtiAppName"
        Me.txtiAppName.Properties.MaxLength = 200
        Me.txtiAppName.Size = New System.Drawing.Size(120, 20)
        Me.txtiAppName.TabIndex = 40
        '
        'btnAutoID
        '
        Me.btnAutoID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAutoID.ImageOptions.Image = CType(resources.GetObject("btnAutoID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAutoID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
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
        Me.txtMRowID.IsCanEdit = False
        Me.txtMRowID.Location = New System.Drawing.Point(14, 127)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.MaxLength = 20
        Me.txtMRowID.Properties.ReadOnly = True
        Me.txtMRowID.Size = New System.Drawing.Size(30, 20)
        Me.txtMRowID.TabIndex = 22
        Me.txtMRowID.TabStop = False
        '
        'cldDocumentDate
        '
        Me.cldDocumentDate.EditValue = New Date(2016, 7, 31, 0, 0, 0, 0)
        Me.cldDocumentDate.EnterMoveNextControl = True
        Me.cldDocumentDate.IsCanEdit = True
        Me.cldDocumentDate.Location = New System.Drawing.Point(315, 10)
        Me.cldDocumentDate.Name = "cldDocumentDate"
        Me.cldDocumentDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDocumentDate.Size = New System.Drawing.Size(90, 20)
        Me.cldDocumentDate.TabIndex = 4
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(251, 13)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl9.TabIndex = 3
        Me.LabelControl9.Text = "Ngày c.từ:"
        '
        'txtiClosedName
        '
        Me.txtiClosedName.EditValue = ""
        Me.txtiClosedName.Enabled = False
        Me.txtiClosedName.EnterMoveNextControl = True
        Me.txtiClosedName.IsASCII = False
        Me.txtiClosedName.IsCanEdit = False
        Me.txtiClosedName.Location = New System.Drawing.Point(943, 56)
        Me.txtiClosedName.Name = "txtiClosedName"
        Me.txtiClosedName.Properties.MaxLength = 200
        Me.txtiClosedName.Size = New System.Drawing.Size(120, 20)
        Me.txtiClosedName.TabIndex = 43
        '
        'cmbiClosed
        '
        Me.cmbiClosed.EditValue = ""
        Me.cmbiClosed.Enabled = False
        Me.cmbiClosed.EnterMoveNextControl = True
        Me.cmbiClosed.IsCanEdit = False
        Me.cmbiClosed.IsMenuHide = False
        Me.cmbiClosed.Location = New System.Drawing.Point(891, 56)
        Me.cmbiClosed.Name = "cmbiClosed"
        Me.cmbiClosed.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiClosed.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiClosed.Properties.NullText = ""
        Me.cmbiClosed.Size = New System.Drawing.Size(50, 20)
        Me.cmbiClosed.TabIndex = 42
        Me.cmbiClosed.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(795, 36)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl8.TabIndex = 38
        Me.LabelControl8.Text = "T.trạng x.duyệt:"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(795, 59)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl7.TabIndex = 41
        Me.LabelControl7.Text = "Trạng thái c.từ:"
        '
        'cmbiApp
        '
        Me.cmbiApp.EditValue = ""
        Me.cmbiApp.Enabled = False
        Me.cmbiApp.EnterMoveNextControl = True
        Me.cmbiApp.IsCanEdit = False
        Me.cmbiApp.IsMenuHide = False
        Me.cmbiApp.Location = New System.Drawing.Point(891, 33)
        Me.cmbiApp.Name = "cmbiApp"
        Me.cmbiApp.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiApp.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiApp.Properties.NullText = ""
        Me.cmbiApp.Size = New System.Drawing.Size(50, 20)
        Me.cmbiApp.TabIndex = 39
        Me.cmbiApp.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'cmbBranchID
        '
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(702, 10)
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(85, 20)
        Me.cmbBranchID.TabIndex = 9
        Me.cmbBranchID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(656, 13)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl4.TabIndex = 8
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
        Me.LabelControl1.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl1.TabIndex = 10
        Me.LabelControl1.Text = "Đối tượng gd:"
        '
        'txtDocumentID
        '
        Me.txtDocumentID.EditValue = ""
        Me.txtDocumentID.EnterMoveNextControl = True
        Me.txtDocumentID.IsASCII = True
        Me.txtDocumentID.IsCanEdit = True
        Me.txtDocumentID.Location = New System.Drawing.Point(103, 10)
        Me.txtDocumentID.Name = "txtDocumentID"
        Me.txtDocumentID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDocumentID.Properties.MaxLength = 15
        Me.txtDocumentID.Size = New System.Drawing.Size(120, 20)
        Me.txtDocumentID.TabIndex = 1
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(14, 13)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(74, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Số chứng từ:"
        '
        'pageDoc
        '
        Me.pageDoc.Controls.Add(Me.tabDetail)
        Me.pageDoc.Controls.Add(Me.tabCommon)
        Me.pageDoc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pageDoc.Name = "pageDoc"
        Me.pageDoc.Padding = New System.Windows.Forms.Padding(1)
        Me.pageDoc.Size = New System.Drawing.Size(1064, 639)
        Me.pageDoc.Text = "Chứng từ"
        '
        'tabDetail
        '
        Me.tabDetail.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions1.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.tabDetail.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Tiện ích", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "", "Tool", Nothing)})
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(1, 205)
        Me.tabDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageItem
        Me.tabDetail.Size = New System.Drawing.Size(1062, 433)
        Me.tabDetail.TabIndex = 1
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageItem, Me.pageTax})
        '
        'pageTax
        '
        Me.pageTax.Controls.Add(Me.dgcTax)
        Me.pageTax.Name = "pageTax"
        Me.pageTax.Size = New System.Drawing.Size(1060, 407)
        Me.pageTax.Text = "Chiết khấu, thuế"
        '
        'dgcTax
        '
        Me.dgcTax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcTax.Location = New System.Drawing.Point(0, 0)
        Me.dgcTax.MainView = Me.dgvTax
        Me.dgcTax.Name = "dgcTax"
        Me.dgcTax.Size = New System.Drawing.Size(1060, 407)
        Me.dgcTax.TabIndex = 1
        Me.dgcTax.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvTax})
        '
        'dgvTax
        '
        Me.dgvTax.GridControl = Me.dgcTax
        Me.dgvTax.Name = "dgvTax"
        '
        'tabCommon
        '
        Me.tabCommon.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions2.Image = My.Resources.Resources.barcode_16x16
        EditorButtonImageOptions3.Image = My.Resources.Resources.gaugeshowcaptions_16x16
        EditorButtonImageOptions4.Image = My.Resources.Resources.createfromselection_16x16
        Me.tabCommon.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions2, SerializableAppearanceObject2, "Quét mã vạch đóng gói", "BC", Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions3, SerializableAppearanceObject3, "Cân xuất kho (F12)", "BS", Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions4, SerializableAppearanceObject4, "Quét mã định danh (F11)", "SB", Nothing)})
        Me.tabCommon.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabCommon.Location = New System.Drawing.Point(1, 1)
        Me.tabCommon.Margin = New System.Windows.Forms.Padding(0)
        Me.tabCommon.MultiLine = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabCommon.Name = "tabCommon"
        Me.tabCommon.RightToLeftLayout = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabCommon.SelectedTabPage = Me.pageGeneral
        Me.tabCommon.Size = New System.Drawing.Size(1062, 204)
        Me.tabCommon.TabIndex = 0
        Me.tabCommon.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGeneral, Me.pageInv, Me.pageDev})
        '
        'pageInv
        '
        Me.pageInv.AutoScroll = True
        Me.pageInv.Controls.Add(Me.txtInvForm)
        Me.pageInv.Controls.Add(Me.cmbEcsAcctID)
        Me.pageInv.Controls.Add(Me.LabelControl45)
        Me.pageInv.Controls.Add(Me.chkIsImport)
        Me.pageInv.Controls.Add(Me.cmbVatImpAcctID)
        Me.pageInv.Controls.Add(Me.LabelControl44)
        Me.pageInv.Controls.Add(Me.cmbTaxImpAcctID)
        Me.pageInv.Controls.Add(Me.LabelControl42)
        Me.pageInv.Controls.Add(Me.JS_GroupControl2)
        Me.pageInv.Controls.Add(Me.txtInvRemark)
        Me.pageInv.Controls.Add(Me.LabelControl29)
        Me.pageInv.Controls.Add(Me.txtInvMode)
        Me.pageInv.Controls.Add(Me.LabelControl28)
        Me.pageInv.Controls.Add(Me.txtInvBuyer)
        Me.pageInv.Controls.Add(Me.LabelControl27)
        Me.pageInv.Controls.Add(Me.txtInvCode)
        Me.pageInv.Controls.Add(Me.LabelControl26)
        Me.pageInv.Controls.Add(Me.txtInvAddr)
        Me.pageInv.Controls.Add(Me.LabelControl25)
        Me.pageInv.Controls.Add(Me.txtInvName)
        Me.pageInv.Controls.Add(Me.LabelControl24)
        Me.pageInv.Controls.Add(Me.cldInvDate)
        Me.pageInv.Controls.Add(Me.LabelControl20)
        Me.pageInv.Controls.Add(Me.txtInvNo)
        Me.pageInv.Controls.Add(Me.LabelControl19)
        Me.pageInv.Controls.Add(Me.txtInvSeri)
        Me.pageInv.Controls.Add(Me.LabelControl18)
        Me.pageInv.Name = "pageInv"
        Me.pageInv.Size = New System.Drawing.Size(1060, 178)
        Me.pageInv.Text = "Thông tin hóa đơn"
        '
        'txtInvForm
        '
        Me.txtInvForm.EditValue = ""
        Me.txtInvForm.EnterMoveNextControl = True
        Me.txtInvForm.IsASCII = False
        Me.txtInvForm.IsCanEdit = True
        Me.txtInvForm.Location = New System.Drawing.Point(121, 10)
        Me.txtInvForm.Name = "txtInvForm"
        Me.txtInvForm.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInvForm.Properties.MaxLength = 20
        Me.txtInvForm.Size = New System.Drawing.Size(90, 20)
        Me.txtInvForm.TabIndex = 1
        '
        'cmbEcsAcctID
        '
        Me.cmbEcsAcctID.EditValue = ""
        Me.cmbEcsAcctID.EnterMoveNextControl = True
        Me.cmbEcsAcctID.IsCanEdit = True
        Me.cmbEcsAcctID.IsMenuHide = False
        Me.cmbEcsAcctID.Location = New System.Drawing.Point(606, 125)
        Me.cmbEcsAcctID.Name = "cmbEcsAcctID"
        Me.cmbEcsAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbEcsAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbEcsAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbEcsAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbEcsAcctID.Properties.MaxLength = 5
        Me.cmbEcsAcctID.Properties.NullText = ""
        Me.cmbEcsAcctID.Size = New System.Drawing.Size(105, 20)
        Me.cmbEcsAcctID.TabIndex = 25
        Me.cmbEcsAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl45
        '
        Me.LabelControl45.Location = New System.Drawing.Point(481, 128)
        Me.LabelControl45.Name = "LabelControl45"
        Me.LabelControl45.Size = New System.Drawing.Size(122, 14)
        Me.LabelControl45.TabIndex = 24
        Me.LabelControl45.Text = "Tài khoản thuế TTĐB:"
        '
        'chkIsImport
        '
        Me.chkIsImport.EnterMoveNextControl = True
        Me.chkIsImport.IsCanEdit = True
        Me.chkIsImport.Location = New System.Drawing.Point(626, 10)
        Me.chkIsImport.Name = "chkIsImport"
        Me.chkIsImport.Properties.AutoHeight = False
        Me.chkIsImport.Properties.AutoWidth = True
        Me.chkIsImport.Properties.Caption = "Hóa đơn NK"
        Me.chkIsImport.Size = New System.Drawing.Size(89, 20)
        Me.chkIsImport.TabIndex = 7
        Me.chkIsImport.Value = 0
        '
        'cmbVatImpAcctID
        '
        Me.cmbVatImpAcctID.EditValue = ""
        Me.cmbVatImpAcctID.EnterMoveNextControl = True
        Me.cmbVatImpAcctID.IsCanEdit = True
        Me.cmbVatImpAcctID.IsMenuHide = False
        Me.cmbVatImpAcctID.Location = New System.Drawing.Point(375, 125)
        Me.cmbVatImpAcctID.Name = "cmbVatImpAcctID"
        Me.cmbVatImpAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatImpAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatImpAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbVatImpAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbVatImpAcctID.Properties.MaxLength = 5
        Me.cmbVatImpAcctID.Properties.NullText = ""
        Me.cmbVatImpAcctID.Size = New System.Drawing.Size(100, 20)
        Me.cmbVatImpAcctID.TabIndex = 23
        Me.cmbVatImpAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl44
        '
        Me.LabelControl44.Location = New System.Drawing.Point(228, 128)
        Me.LabelControl44.Name = "LabelControl44"
        Me.LabelControl44.Size = New System.Drawing.Size(142, 14)
        Me.LabelControl44.TabIndex = 22
        Me.LabelControl44.Text = "Tài khoản thuế GTGT NK:"
        '
        'cmbTaxImpAcctID
        '
        Me.cmbTaxImpAcctID.EditValue = ""
        Me.cmbTaxImpAcctID.EnterMoveNextControl = True
        Me.cmbTaxImpAcctID.IsCanEdit = True
        Me.cmbTaxImpAcctID.IsMenuHide = False
        Me.cmbTaxImpAcctID.Location = New System.Drawing.Point(121, 125)
        Me.cmbTaxImpAcctID.Name = "cmbTaxImpAcctID"
        Me.cmbTaxImpAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbTaxImpAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbTaxImpAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbTaxImpAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbTaxImpAcctID.Properties.MaxLength = 5
        Me.cmbTaxImpAcctID.Properties.NullText = ""
        Me.cmbTaxImpAcctID.Size = New System.Drawing.Size(100, 20)
        Me.cmbTaxImpAcctID.TabIndex = 21
        Me.cmbTaxImpAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl42
        '
        Me.LabelControl42.Location = New System.Drawing.Point(13, 128)
        Me.LabelControl42.Name = "LabelControl42"
        Me.LabelControl42.Size = New System.Drawing.Size(106, 14)
        Me.LabelControl42.TabIndex = 20
        Me.LabelControl42.Text = "Tài khoản thuế NK:"
        '
        'JS_GroupControl2
        '
        Me.JS_GroupControl2.Controls.Add(Me.txtCusItem)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl35)
        Me.JS_GroupControl2.Controls.Add(Me.txtCusText)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl34)
        Me.JS_GroupControl2.Controls.Add(Me.cmbCusNationID)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl33)
        Me.JS_GroupControl2.Controls.Add(Me.txtCusTruck)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl32)
        Me.JS_GroupControl2.Controls.Add(Me.cldCusDate)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl31)
        Me.JS_GroupControl2.Controls.Add(Me.txtCusNo)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl30)
        Me.JS_GroupControl2.IsCanEdit = False
        Me.JS_GroupControl2.Location = New System.Drawing.Point(721, 10)
        Me.JS_GroupControl2.Name = "JS_GroupControl2"
        Me.JS_GroupControl2.Size = New System.Drawing.Size(380, 135)
        Me.JS_GroupControl2.TabIndex = 26
        Me.JS_GroupControl2.Text = "Tờ khai hải quan:"
        Me.JS_GroupControl2.Value = CType(0, Byte)
        '
        'txtCusItem
        '
        Me.txtCusItem.EditValue = ""
        Me.txtCusItem.EnterMoveNextControl = True
        Me.txtCusItem.IsASCII = False
        Me.txtCusItem.IsCanEdit = True
        Me.txtCusItem.Location = New System.Drawing.Point(85, 96)
        Me.txtCusItem.Name = "txtCusItem"
        Me.txtCusItem.Properties.MaxLength = 100
        Me.txtCusItem.Size = New System.Drawing.Size(283, 20)
        Me.txtCusItem.TabIndex = 11
        '
        'LabelControl35
        '
        Me.LabelControl35.Location = New System.Drawing.Point(12, 99)
        Me.LabelControl35.Name = "LabelControl35"
        Me.LabelControl35.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl35.TabIndex = 10
        Me.LabelControl35.Text = "Hàng hóa:"
        '
        'txtCusText
        '
        Me.txtCusText.EditValue = ""
        Me.txtCusText.EnterMoveNextControl = True
        Me.txtCusText.IsASCII = False
        Me.txtCusText.IsCanEdit = True
        Me.txtCusText.Location = New System.Drawing.Point(85, 73)
        Me.txtCusText.Name = "txtCusText"
        Me.txtCusText.Properties.MaxLength = 100
        Me.txtCusText.Size = New System.Drawing.Size(283, 20)
        Me.txtCusText.TabIndex = 9
        '
        'LabelControl34
        '
        Me.LabelControl34.Location = New System.Drawing.Point(12, 76)
        Me.LabelControl34.Name = "LabelControl34"
        Me.LabelControl34.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl34.TabIndex = 8
        Me.LabelControl34.Text = "Tính chất:"
        '
        'cmbCusNationID
        '
        Me.cmbCusNationID.EditValue = ""
        Me.cmbCusNationID.EnterMoveNextControl = True
        Me.cmbCusNationID.IsCanEdit = True
        Me.cmbCusNationID.IsMenuHide = False
        Me.cmbCusNationID.Location = New System.Drawing.Point(278, 50)
        Me.cmbCusNationID.Name = "cmbCusNationID"
        Me.cmbCusNationID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCusNationID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCusNationID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbCusNationID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbCusNationID.Properties.MaxLength = 20
        Me.cmbCusNationID.Properties.NullText = ""
        Me.cmbCusNationID.Size = New System.Drawing.Size(90, 20)
        Me.cmbCusNationID.TabIndex = 7
        Me.cmbCusNationID.ToolTip = "Khách hàng giao dịch"
        '
        'LabelControl33
        '
        Me.LabelControl33.Location = New System.Drawing.Point(180, 53)
        Me.LabelControl33.Name = "LabelControl33"
        Me.LabelControl33.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl33.TabIndex = 6
        Me.LabelControl33.Text = "Nước xuất khẩu:"
        '
        'txtCusTruck
        '
        Me.txtCusTruck.EditValue = ""
        Me.txtCusTruck.EnterMoveNextControl = True
        Me.txtCusTruck.IsASCII = False
        Me.txtCusTruck.IsCanEdit = True
        Me.txtCusTruck.Location = New System.Drawing.Point(85, 50)
        Me.txtCusTruck.Name = "txtCusTruck"
        Me.txtCusTruck.Properties.MaxLength = 50
        Me.txtCusTruck.Size = New System.Drawing.Size(90, 20)
        Me.txtCusTruck.TabIndex = 5
        '
        'LabelControl32
        '
        Me.LabelControl32.Location = New System.Drawing.Point(12, 53)
        Me.LabelControl32.Name = "LabelControl32"
        Me.LabelControl32.Size = New System.Drawing.Size(69, 14)
        Me.LabelControl32.TabIndex = 4
        Me.LabelControl32.Text = "Vận chuyển:"
        '
        'cldCusDate
        '
        Me.cldCusDate.EditValue = Nothing
        Me.cldCusDate.EnterMoveNextControl = True
        Me.cldCusDate.IsCanEdit = True
        Me.cldCusDate.Location = New System.Drawing.Point(278, 27)
        Me.cldCusDate.Name = "cldCusDate"
        Me.cldCusDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldCusDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldCusDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldCusDate.Size = New System.Drawing.Size(90, 20)
        Me.cldCusDate.TabIndex = 3
        '
        'LabelControl31
        '
        Me.LabelControl31.Location = New System.Drawing.Point(180, 30)
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl31.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl31.TabIndex = 2
        Me.LabelControl31.Text = "Ngày khai HQ:"
        '
        'txtCusNo
        '
        Me.txtCusNo.EditValue = ""
        Me.txtCusNo.EnterMoveNextControl = True
        Me.txtCusNo.IsASCII = False
        Me.txtCusNo.IsCanEdit = True
        Me.txtCusNo.Location = New System.Drawing.Point(85, 27)
        Me.txtCusNo.Name = "txtCusNo"
        Me.txtCusNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCusNo.Properties.MaxLength = 15
        Me.txtCusNo.Size = New System.Drawing.Size(90, 20)
        Me.txtCusNo.TabIndex = 1
        '
        'LabelControl30
        '
        Me.LabelControl30.Location = New System.Drawing.Point(12, 30)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl30.TabIndex = 0
        Me.LabelControl30.Text = "Số tờ khai:"
        '
        'txtInvRemark
        '
        Me.txtInvRemark.EditValue = ""
        Me.txtInvRemark.EnterMoveNextControl = True
        Me.txtInvRemark.IsASCII = False
        Me.txtInvRemark.IsCanEdit = True
        Me.txtInvRemark.Location = New System.Drawing.Point(121, 102)
        Me.txtInvRemark.Name = "txtInvRemark"
        Me.txtInvRemark.Properties.MaxLength = 250
        Me.txtInvRemark.Size = New System.Drawing.Size(590, 20)
        Me.txtInvRemark.TabIndex = 19
        '
        'LabelControl29
        '
        Me.LabelControl29.Location = New System.Drawing.Point(16, 105)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(102, 14)
        Me.LabelControl29.TabIndex = 18
        Me.LabelControl29.Text = "Mặt hàng, dịch vụ:"
        '
        'txtInvMode
        '
        Me.txtInvMode.EditValue = ""
        Me.txtInvMode.EnterMoveNextControl = True
        Me.txtInvMode.IsASCII = False
        Me.txtInvMode.IsCanEdit = True
        Me.txtInvMode.Location = New System.Drawing.Point(530, 79)
        Me.txtInvMode.Name = "txtInvMode"
        Me.txtInvMode.Properties.MaxLength = 100
        Me.txtInvMode.Size = New System.Drawing.Size(181, 20)
        Me.txtInvMode.TabIndex = 17
        '
        'LabelControl28
        '
        Me.LabelControl28.Location = New System.Drawing.Point(444, 82)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl28.TabIndex = 16
        Me.LabelControl28.Text = "H.thức t.toán:"
        '
        'txtInvBuyer
        '
        Me.txtInvBuyer.EditValue = ""
        Me.txtInvBuyer.EnterMoveNextControl = True
        Me.txtInvBuyer.IsASCII = False
        Me.txtInvBuyer.IsCanEdit = True
        Me.txtInvBuyer.Location = New System.Drawing.Point(121, 79)
        Me.txtInvBuyer.Name = "txtInvBuyer"
        Me.txtInvBuyer.Properties.MaxLength = 100
        Me.txtInvBuyer.Size = New System.Drawing.Size(317, 20)
        Me.txtInvBuyer.TabIndex = 15
        '
        'LabelControl27
        '
        Me.LabelControl27.Location = New System.Drawing.Point(14, 82)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl27.TabIndex = 14
        Me.LabelControl27.Text = "Người bán hàng:"
        '
        'txtInvCode
        '
        Me.txtInvCode.EditValue = ""
        Me.txtInvCode.EnterMoveNextControl = True
        Me.txtInvCode.IsASCII = False
        Me.txtInvCode.IsCanEdit = True
        Me.txtInvCode.Location = New System.Drawing.Point(530, 33)
        Me.txtInvCode.Name = "txtInvCode"
        Me.txtInvCode.Properties.MaxLength = 15
        Me.txtInvCode.Size = New System.Drawing.Size(181, 20)
        Me.txtInvCode.TabIndex = 11
        '
        'LabelControl26
        '
        Me.LabelControl26.Location = New System.Drawing.Point(444, 36)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl26.TabIndex = 10
        Me.LabelControl26.Text = "Mã số thuế:"
        '
        'txtInvAddr
        '
        Me.txtInvAddr.EditValue = ""
        Me.txtInvAddr.EnterMoveNextControl = True
        Me.txtInvAddr.IsASCII = False
        Me.txtInvAddr.IsCanEdit = True
        Me.txtInvAddr.Location = New System.Drawing.Point(121, 56)
        Me.txtInvAddr.Name = "txtInvAddr"
        Me.txtInvAddr.Properties.MaxLength = 250
        Me.txtInvAddr.Size = New System.Drawing.Size(590, 20)
        Me.txtInvAddr.TabIndex = 13
        '
        'LabelControl25
        '
        Me.LabelControl25.Location = New System.Drawing.Point(14, 59)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl25.TabIndex = 12
        Me.LabelControl25.Text = "Địa chỉ:"
        '
        'txtInvName
        '
        Me.txtInvName.EditValue = ""
        Me.txtInvName.EnterMoveNextControl = True
        Me.txtInvName.IsASCII = False
        Me.txtInvName.IsCanEdit = True
        Me.txtInvName.Location = New System.Drawing.Point(121, 33)
        Me.txtInvName.Name = "txtInvName"
        Me.txtInvName.Properties.MaxLength = 250
        Me.txtInvName.Size = New System.Drawing.Size(317, 20)
        Me.txtInvName.TabIndex = 9
        '
        'LabelControl24
        '
        Me.LabelControl24.Location = New System.Drawing.Point(14, 36)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(93, 14)
        Me.LabelControl24.TabIndex = 8
        Me.LabelControl24.Text = "Đơn vị bán hàng:"
        '
        'cldInvDate
        '
        Me.cldInvDate.EditValue = Nothing
        Me.cldInvDate.EnterMoveNextControl = True
        Me.cldInvDate.IsCanEdit = True
        Me.cldInvDate.Location = New System.Drawing.Point(530, 10)
        Me.cldInvDate.Name = "cldInvDate"
        Me.cldInvDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldInvDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldInvDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldInvDate.Size = New System.Drawing.Size(90, 20)
        Me.cldInvDate.TabIndex = 6
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(444, 13)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl20.TabIndex = 5
        Me.LabelControl20.Text = "Ngày hóa đơn:"
        '
        'txtInvNo
        '
        Me.txtInvNo.EditValue = ""
        Me.txtInvNo.EnterMoveNextControl = True
        Me.txtInvNo.IsASCII = False
        Me.txtInvNo.IsCanEdit = True
        Me.txtInvNo.Location = New System.Drawing.Point(358, 10)
        Me.txtInvNo.Name = "txtInvNo"
        Me.txtInvNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInvNo.Properties.MaxLength = 50
        Me.txtInvNo.Size = New System.Drawing.Size(80, 20)
        Me.txtInvNo.TabIndex = 4
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(283, 13)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(67, 14)
        Me.LabelControl19.TabIndex = 3
        Me.LabelControl19.Text = "Số hóa đơn:"
        '
        'txtInvSeri
        '
        Me.txtInvSeri.EditValue = ""
        Me.txtInvSeri.EnterMoveNextControl = True
        Me.txtInvSeri.IsASCII = False
        Me.txtInvSeri.IsCanEdit = True
        Me.txtInvSeri.Location = New System.Drawing.Point(217, 10)
        Me.txtInvSeri.Name = "txtInvSeri"
        Me.txtInvSeri.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInvSeri.Properties.MaxLength = 20
        Me.txtInvSeri.Size = New System.Drawing.Size(60, 20)
        Me.txtInvSeri.TabIndex = 2
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(14, 13)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(105, 14)
        Me.LabelControl18.TabIndex = 0
        Me.LabelControl18.Text = "Mẫu-ký hiệu h.đơn:"
        '
        'pageDev
        '
        Me.pageDev.AutoScroll = True
        Me.pageDev.Controls.Add(Me.btnWeigh)
        Me.pageDev.Controls.Add(Me.slkDevTruckID)
        Me.pageDev.Controls.Add(Me.LabelControl22)
        Me.pageDev.Controls.Add(Me.txtDevAddr)
        Me.pageDev.Controls.Add(Me.txtDevWeigh)
        Me.pageDev.Controls.Add(Me.LabelControl17)
        Me.pageDev.Controls.Add(Me.txtDevTel)
        Me.pageDev.Controls.Add(Me.LabelControl16)
        Me.pageDev.Controls.Add(Me.txtDevReceiver)
        Me.pageDev.Controls.Add(Me.LabelControl15)
        Me.pageDev.Controls.Add(Me.txtDevDriver)
        Me.pageDev.Controls.Add(Me.LabelControl14)
        Me.pageDev.Controls.Add(Me.LabelControl13)
        Me.pageDev.Controls.Add(Me.txtDevShipper)
        Me.pageDev.Controls.Add(Me.LabelControl11)
        Me.pageDev.Name = "pageDev"
        Me.pageDev.Size = New System.Drawing.Size(1060, 178)
        Me.pageDev.Text = "Thông tin giao nhận"
        '
        'btnWeigh
        '
        Me.btnWeigh.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWeigh.Appearance.Options.UseFont = True
        Me.btnWeigh.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnWeigh.ImageOptions.Image = My.Resources.Resources.salesreport_16x16
        Me.btnWeigh.IsCanEdit = True
        Me.btnWeigh.Location = New System.Drawing.Point(273, 10)
        Me.btnWeigh.MenuStrip = Nothing
        Me.btnWeigh.Name = "btnWeigh"
        Me.btnWeigh.Size = New System.Drawing.Size(20, 20)
        Me.btnWeigh.TabIndex = 2
        '
        'slkDevTruckID
        '
        Me.slkDevTruckID.EnterMoveNextControl = True
        Me.slkDevTruckID.IsCanEdit = True
        Me.slkDevTruckID.IsMenuHide = False
        Me.slkDevTruckID.Location = New System.Drawing.Point(116, 33)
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
        Me.slkDevTruckID.Size = New System.Drawing.Size(151, 20)
        Me.slkDevTruckID.TabIndex = 4
        '
        'dgvDevTruckID
        '
        Me.dgvDevTruckID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvDevTruckID.Name = "dgvDevTruckID"
        Me.dgvDevTruckID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvDevTruckID.OptionsView.ShowGroupPanel = False
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(14, 36)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl22.TabIndex = 3
        Me.LabelControl22.Text = "Phương tiện VC:"
        '
        'txtDevAddr
        '
        Me.txtDevAddr.EditValue = ""
        Me.txtDevAddr.EnterMoveNextControl = True
        Me.txtDevAddr.IsCanEdit = False
        Me.txtDevAddr.Location = New System.Drawing.Point(307, 33)
        Me.txtDevAddr.Name = "txtDevAddr"
        Me.txtDevAddr.Properties.MaxLength = 250
        Me.txtDevAddr.Size = New System.Drawing.Size(270, 112)
        Me.txtDevAddr.TabIndex = 14
        '
        'txtDevWeigh
        '
        Me.txtDevWeigh.EditValue = ""
        Me.txtDevWeigh.Enabled = False
        Me.txtDevWeigh.EnterMoveNextControl = True
        Me.txtDevWeigh.IsASCII = False
        Me.txtDevWeigh.IsCanEdit = False
        Me.txtDevWeigh.Location = New System.Drawing.Point(116, 10)
        Me.txtDevWeigh.Name = "txtDevWeigh"
        Me.txtDevWeigh.Properties.MaxLength = 100
        Me.txtDevWeigh.Size = New System.Drawing.Size(151, 20)
        Me.txtDevWeigh.TabIndex = 1
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(14, 13)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(92, 14)
        Me.LabelControl17.TabIndex = 0
        Me.LabelControl17.Text = "Số phiếu cân xe:"
        '
        'txtDevTel
        '
        Me.txtDevTel.EditValue = ""
        Me.txtDevTel.EnterMoveNextControl = True
        Me.txtDevTel.IsASCII = False
        Me.txtDevTel.IsCanEdit = True
        Me.txtDevTel.Location = New System.Drawing.Point(116, 125)
        Me.txtDevTel.Name = "txtDevTel"
        Me.txtDevTel.Properties.MaxLength = 100
        Me.txtDevTel.Size = New System.Drawing.Size(177, 20)
        Me.txtDevTel.TabIndex = 12
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(14, 128)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl16.TabIndex = 11
        Me.LabelControl16.Text = "Điện thoại:"
        '
        'txtDevReceiver
        '
        Me.txtDevReceiver.EditValue = ""
        Me.txtDevReceiver.EnterMoveNextControl = True
        Me.txtDevReceiver.IsASCII = False
        Me.txtDevReceiver.IsCanEdit = True
        Me.txtDevReceiver.Location = New System.Drawing.Point(116, 79)
        Me.txtDevReceiver.Name = "txtDevReceiver"
        Me.txtDevReceiver.Properties.MaxLength = 100
        Me.txtDevReceiver.Size = New System.Drawing.Size(177, 20)
        Me.txtDevReceiver.TabIndex = 8
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(14, 82)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(98, 14)
        Me.LabelControl15.TabIndex = 7
        Me.LabelControl15.Text = "Người nhận hàng:"
        '
        'txtDevDriver
        '
        Me.txtDevDriver.EditValue = ""
        Me.txtDevDriver.EnterMoveNextControl = True
        Me.txtDevDriver.IsASCII = False
        Me.txtDevDriver.IsCanEdit = True
        Me.txtDevDriver.Location = New System.Drawing.Point(116, 102)
        Me.txtDevDriver.Name = "txtDevDriver"
        Me.txtDevDriver.Properties.MaxLength = 100
        Me.txtDevDriver.Size = New System.Drawing.Size(177, 20)
        Me.txtDevDriver.TabIndex = 10
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(14, 105)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(73, 14)
        Me.LabelControl14.TabIndex = 9
        Me.LabelControl14.Text = "Họ tên lái xe:"
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(307, 13)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(96, 14)
        Me.LabelControl13.TabIndex = 13
        Me.LabelControl13.Text = "Địa chỉ giao hàng:"
        '
        'txtDevShipper
        '
        Me.txtDevShipper.EditValue = ""
        Me.txtDevShipper.EnterMoveNextControl = True
        Me.txtDevShipper.IsASCII = False
        Me.txtDevShipper.IsCanEdit = True
        Me.txtDevShipper.Location = New System.Drawing.Point(116, 56)
        Me.txtDevShipper.Name = "txtDevShipper"
        Me.txtDevShipper.Properties.MaxLength = 100
        Me.txtDevShipper.Size = New System.Drawing.Size(177, 20)
        Me.txtDevShipper.TabIndex = 6
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(14, 59)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(93, 14)
        Me.LabelControl11.TabIndex = 5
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
        'PM_frmReturn
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "PM_frmReturn"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Phiếu xuất trả hàng"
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
        CType(Me.txtPIID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPOID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtISID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageItem.ResumeLayout(False)
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtUMID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFactor1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flpBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpBarcode.ResumeLayout(False)
        Me.pageGeneral.ResumeLayout(False)
        Me.pageGeneral.PerformLayout()
        CType(Me.cldEntryTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkProjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvProjID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkCostID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCostID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkJobID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvJobID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkStaffID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvStaffID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkDebtObjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDebtObjID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkObjectID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvObjectID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiDataName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkiHadPV.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsNoneVat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVatAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDebtAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDebtDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDebtDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDebtObjName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStaffName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOrglRate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbOrglID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPaymentID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiAppName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDocumentDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDocumentDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiClosedName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDoc.ResumeLayout(False)
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDetail.ResumeLayout(False)
        Me.pageTax.ResumeLayout(False)
        CType(Me.dgcTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCommon.ResumeLayout(False)
        Me.pageInv.ResumeLayout(False)
        Me.pageInv.PerformLayout()
        CType(Me.txtInvForm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbEcsAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsImport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVatImpAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbTaxImpAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl2.ResumeLayout(False)
        Me.JS_GroupControl2.PerformLayout()
        CType(Me.txtCusItem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCusText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCusNationID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCusTruck.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldCusDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldCusDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCusNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvMode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvBuyer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvAddr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldInvDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldInvDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvSeri.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDev.ResumeLayout(False)
        Me.pageDev.PerformLayout()
        CType(Me.slkDevTruckID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDevTruckID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevAddr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevWeigh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevTel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevReceiver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevDriver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevShipper.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
