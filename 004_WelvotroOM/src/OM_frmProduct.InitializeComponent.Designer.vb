Partial Class OM_frmProduct
    Inherits Welvotro.Libs.JS_Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions3 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions4 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OM_frmProduct))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions6 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions7 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.tabList = New DevExpress.XtraTab.XtraTabControl()
        Me.pageList = New DevExpress.XtraTab.XtraTabPage()
        Me.flpTools = New DevExpress.Utils.FlyoutPanel()
        Me.grbTool = New Welvotro.Libs.JS_GroupControl()
        Me.btnPrice = New Welvotro.Libs.JS_Button()
        Me.btnClear = New Welvotro.Libs.JS_Button()
        Me.btnSumM = New Welvotro.Libs.JS_Button()
        Me.btnSumF = New Welvotro.Libs.JS_Button()
        Me.btnItemBal = New Welvotro.Libs.JS_Button()
        Me.grbInherits = New Welvotro.Libs.JS_GroupControl()
        Me.txtIRID = New Welvotro.Libs.JS_TextButton()
        Me.LabelControl21 = New Welvotro.Libs.JS_Label()
        Me.btnIRID = New Welvotro.Libs.JS_Button()
        Me.txtMOID = New Welvotro.Libs.JS_TextButton()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.btnMOID = New Welvotro.Libs.JS_Button()
        Me.pageF = New DevExpress.XtraTab.XtraTabPage()
        Me.flpBarcode = New DevExpress.Utils.FlyoutPanel()
        Me.BarScan1 = New Welvotro.AP.AP_ucBarcode()
        Me.pageGeneral = New DevExpress.XtraTab.XtraTabPage()
        Me.cldEntryTime = New Welvotro.Libs.JS_TimeEdit()
        Me.txtMemo2 = New Welvotro.Libs.JS_MemoText()
        Me.txtMemo1 = New Welvotro.Libs.JS_MemoText()
        Me.slkObjectID = New Welvotro.Libs.JS_Search()
        Me.dgvObjectID = New Welvotro.Libs.JS_GridView()
        Me.cmbExpAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl23 = New Welvotro.Libs.JS_Label()
        Me.cmbDebtAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl36 = New Welvotro.Libs.JS_Label()
        Me.cldDebtDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.cmbPaymentID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl22 = New Welvotro.Libs.JS_Label()
        Me.chkIsHadOV = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsNoneVat = New Welvotro.Libs.JS_CheckBox()
        Me.cmbIEModeID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.cmbiData = New Welvotro.Libs.JS_Combo()
        Me.txtiDataName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
        Me.chkIsWrap = New Welvotro.Libs.JS_CheckBox()
        Me.cmbStageID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.txtiAppName = New Welvotro.Libs.JS_TextBox()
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
        Me.txtDocumentID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.dgcItemF = New Welvotro.Libs.JS_GridControl()
        Me.dgvItemF = New Welvotro.Libs.JS_GridView()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.nudFFactor = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label14 = New Welvotro.Libs.JS_Label()
        Me.btnCalcF = New Welvotro.Libs.JS_Button()
        Me.nudFFactor1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtFUMID3 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtFUMID2 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl48 = New Welvotro.Libs.JS_Label()
        Me.txtFUMID1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl47 = New Welvotro.Libs.JS_Label()
        Me.txtFItemID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl45 = New Welvotro.Libs.JS_Label()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.pageDoc = New DevExpress.XtraTab.XtraTabPage()
        Me.tabDetail = New DevExpress.XtraTab.XtraTabControl()
        Me.pageS = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcItemS = New Welvotro.Libs.JS_GridControl()
        Me.dgvItemS = New Welvotro.Libs.JS_GridView()
        Me.JS_PanelControl2 = New Welvotro.Libs.JS_PanelControl()
        Me.btnCalcS = New Welvotro.Libs.JS_Button()
        Me.nudSFactor1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtSUMID3 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtSUMID2 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.txtSUMID1 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.txtSItemID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.pageM = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcItemM = New Welvotro.Libs.JS_GridControl()
        Me.dgvItemM = New Welvotro.Libs.JS_GridView()
        Me.JS_PanelControl3 = New Welvotro.Libs.JS_PanelControl()
        Me.btnCalcM = New Welvotro.Libs.JS_Button()
        Me.nudMFactor1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.txtMUMID3 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label9 = New Welvotro.Libs.JS_Label()
        Me.txtMUMID2 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label10 = New Welvotro.Libs.JS_Label()
        Me.txtMUMID1 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label11 = New Welvotro.Libs.JS_Label()
        Me.txtMItemID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label12 = New Welvotro.Libs.JS_Label()
        Me.pageV = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcItemV = New Welvotro.Libs.JS_GridControl()
        Me.dgvItemV = New Welvotro.Libs.JS_GridView()
        Me.tabCommon = New DevExpress.XtraTab.XtraTabControl()
        Me.pageInv = New DevExpress.XtraTab.XtraTabPage()
        Me.slkProjID = New Welvotro.Libs.JS_Search()
        Me.dgvProjID = New Welvotro.Libs.JS_GridView()
        Me.slkCostID = New Welvotro.Libs.JS_Search()
        Me.dgvCostID = New Welvotro.Libs.JS_GridView()
        Me.slkJobID = New Welvotro.Libs.JS_Search()
        Me.dgvJobID = New Welvotro.Libs.JS_GridView()
        Me.txtInvForm = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl18 = New Welvotro.Libs.JS_Label()
        Me.chkIsNoneCost = New Welvotro.Libs.JS_CheckBox()
        Me.LabelControl40 = New Welvotro.Libs.JS_Label()
        Me.LabelControl39 = New Welvotro.Libs.JS_Label()
        Me.LabelControl38 = New Welvotro.Libs.JS_Label()
        Me.cmbVatAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl37 = New Welvotro.Libs.JS_Label()
        Me.chkIsImport = New Welvotro.Libs.JS_CheckBox()
        Me.txtInvRemark = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl29 = New Welvotro.Libs.JS_Label()
        Me.txtInvMode = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl28 = New Welvotro.Libs.JS_Label()
        Me.txtInvBuyer = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl27 = New Welvotro.Libs.JS_Label()
        Me.txtInvCode = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl26 = New Welvotro.Libs.JS_Label()
        Me.txtInvAddr = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl25 = New Welvotro.Libs.JS_Label()
        Me.txtInvName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl24 = New Welvotro.Libs.JS_Label()
        Me.cldInvDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl20 = New Welvotro.Libs.JS_Label()
        Me.txtInvNo = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl19 = New Welvotro.Libs.JS_Label()
        Me.txtInvSeri = New Welvotro.Libs.JS_TextBox()
        Me.pageDev = New DevExpress.XtraTab.XtraTabPage()
        Me.btnWeigh = New Welvotro.Libs.JS_Button()
        Me.txtDevWeigh = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl17 = New Welvotro.Libs.JS_Label()
        Me.slkDevTruckID = New Welvotro.Libs.JS_Search()
        Me.dgvDevTruckID = New Welvotro.Libs.JS_GridView()
        Me.JS_Label13 = New Welvotro.Libs.JS_Label()
        Me.txtDevAddr = New Welvotro.Libs.JS_MemoText()
        Me.txtDevReceiver = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl15 = New Welvotro.Libs.JS_Label()
        Me.txtDevDriver = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl14 = New Welvotro.Libs.JS_Label()
        Me.LabelControl13 = New Welvotro.Libs.JS_Label()
        Me.txtDevShipper = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl11 = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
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
        CType(Me.grbInherits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbInherits.SuspendLayout()
        CType(Me.txtIRID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMOID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageF.SuspendLayout()
        CType(Me.flpBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpBarcode.SuspendLayout()
        Me.pageGeneral.SuspendLayout()
        CType(Me.cldEntryTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkObjectID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvObjectID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbExpAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDebtAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDebtDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDebtDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPaymentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsHadOV.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsNoneVat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbIEModeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiDataName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsWrap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbStageID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiAppName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDocumentDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDocumentDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiClosedName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcItemF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudFFactor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFFactor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFUMID3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFUMID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDoc.SuspendLayout()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDetail.SuspendLayout()
        Me.pageS.SuspendLayout()
        CType(Me.dgcItemS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl2.SuspendLayout()
        CType(Me.nudSFactor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSUMID3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSUMID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageM.SuspendLayout()
        CType(Me.dgcItemM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl3.SuspendLayout()
        CType(Me.nudMFactor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMUMID3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMUMID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageV.SuspendLayout()
        CType(Me.dgcItemV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCommon.SuspendLayout()
        Me.pageInv.SuspendLayout()
        CType(Me.slkProjID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvProjID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkCostID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCostID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkJobID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvJobID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvForm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsNoneCost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVatAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsImport.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.txtDevWeigh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkDevTruckID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDevTruckID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevAddr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        ButtonImageOptions1.Image = My.Resources.Resources.Left_16x16
        ButtonImageOptions2.Image = My.Resources.Resources.up2_16x16
        ButtonImageOptions3.Image = My.Resources.Resources.viewsetting_16x16
        ButtonImageOptions4.Image = My.Resources.Resources.publicfix_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, CObj("Status"), -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, CObj("Task"), -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Setup", False, ButtonImageOptions3, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Thiết lập thông số nghiệp vụ", -1, True, Nothing, True, False, True, CObj("Setup"), -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Button", False, ButtonImageOptions4, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Thiết lập mã kho mặc định", -1, True, Nothing, True, False, True, CObj("USD"), -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(1070, 729)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "NHẬP KHO HÀNG ĐẶT GIA CÔNG"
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
        Me.pageList.Controls.Add(Me.flpTools)
        Me.pageList.Controls.Add(Me.dgcList)
        Me.pageList.Name = "pageList"
        Me.pageList.Padding = New System.Windows.Forms.Padding(1)
        Me.pageList.Size = New System.Drawing.Size(1064, 639)
        Me.pageList.Text = "Danh sách"
        '
        'flpTools
        '
        Me.flpTools.AutoScroll = True
        Me.flpTools.Controls.Add(Me.grbTool)
        Me.flpTools.Controls.Add(Me.grbInherits)
        Me.flpTools.Location = New System.Drawing.Point(124, 139)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Center
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = False
        Me.flpTools.OwnerControl = Me.pageF
        Me.flpTools.Size = New System.Drawing.Size(200, 317)
        Me.flpTools.TabIndex = 1
        '
        'grbTool
        '
        Me.grbTool.Controls.Add(Me.btnPrice)
        Me.grbTool.Controls.Add(Me.btnClear)
        Me.grbTool.Controls.Add(Me.btnSumM)
        Me.grbTool.Controls.Add(Me.btnSumF)
        Me.grbTool.Controls.Add(Me.btnItemBal)
        Me.grbTool.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbTool.IsCanEdit = False
        Me.grbTool.Location = New System.Drawing.Point(0, 120)
        Me.grbTool.Name = "grbTool"
        Me.grbTool.Size = New System.Drawing.Size(200, 167)
        Me.grbTool.TabIndex = 1
        Me.grbTool.Text = "Tiện ích"
        Me.grbTool.Value = CType(0, Byte)
        '
        'btnPrice
        '
        Me.btnPrice.Appearance.Options.UseTextOptions = True
        Me.btnPrice.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnPrice.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnPrice.ImageOptions.Image = CType(resources.GetObject("btnPrice.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPrice.IsCanEdit = False
        Me.btnPrice.Location = New System.Drawing.Point(14, 82)
        Me.btnPrice.MenuStrip = Nothing
        Me.btnPrice.Name = "btnPrice"
        Me.btnPrice.Size = New System.Drawing.Size(173, 23)
        Me.btnPrice.TabIndex = 2
        Me.btnPrice.Text = "Áp giá theo chính sách giá"
        '
        'btnClear
        '
        Me.btnClear.Appearance.Options.UseTextOptions = True
        Me.btnClear.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnClear.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnClear.ImageOptions.Image = CType(resources.GetObject("btnClear.ImageOptions.Image"), System.Drawing.Image)
        Me.btnClear.IsCanEdit = False
        Me.btnClear.Location = New System.Drawing.Point(14, 108)
        Me.btnClear.MenuStrip = Nothing
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(173, 23)
        Me.btnClear.TabIndex = 3
        Me.btnClear.Text = "Trừ hết NL đã xuất GC"
        '
        'btnSumM
        '
        Me.btnSumM.Appearance.Options.UseTextOptions = True
        Me.btnSumM.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnSumM.ImageOptions.Image = CType(resources.GetObject("btnSumM.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSumM.IsCanEdit = False
        Me.btnSumM.Location = New System.Drawing.Point(14, 56)
        Me.btnSumM.MenuStrip = Nothing
        Me.btnSumM.Name = "btnSumM"
        Me.btnSumM.Size = New System.Drawing.Size(173, 23)
        Me.btnSumM.TabIndex = 1
        Me.btnSumM.Text = "Tổng lượng nguyên liệu"
        '
        'btnSumF
        '
        Me.btnSumF.Appearance.Options.UseTextOptions = True
        Me.btnSumF.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnSumF.ImageOptions.Image = CType(resources.GetObject("btnSumF.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSumF.IsCanEdit = False
        Me.btnSumF.Location = New System.Drawing.Point(14, 30)
        Me.btnSumF.MenuStrip = Nothing
        Me.btnSumF.Name = "btnSumF"
        Me.btnSumF.Size = New System.Drawing.Size(173, 23)
        Me.btnSumF.TabIndex = 0
        Me.btnSumF.Text = "Tổng lượng sản phẩm"
        '
        'btnItemBal
        '
        Me.btnItemBal.Appearance.Options.UseTextOptions = True
        Me.btnItemBal.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnItemBal.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnItemBal.ImageOptions.Image = CType(resources.GetObject("btnItemBal.ImageOptions.Image"), System.Drawing.Image)
        Me.btnItemBal.IsCanEdit = False
        Me.btnItemBal.Location = New System.Drawing.Point(14, 134)
        Me.btnItemBal.MenuStrip = Nothing
        Me.btnItemBal.Name = "btnItemBal"
        Me.btnItemBal.Size = New System.Drawing.Size(173, 23)
        Me.btnItemBal.TabIndex = 4
        Me.btnItemBal.Text = "Kiểm tra số dư tồn kho"
        '
        'grbInherits
        '
        Me.grbInherits.Controls.Add(Me.txtIRID)
        Me.grbInherits.Controls.Add(Me.LabelControl21)
        Me.grbInherits.Controls.Add(Me.btnIRID)
        Me.grbInherits.Controls.Add(Me.txtMOID)
        Me.grbInherits.Controls.Add(Me.LabelControl6)
        Me.grbInherits.Controls.Add(Me.btnMOID)
        Me.grbInherits.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbInherits.IsCanEdit = False
        Me.grbInherits.Location = New System.Drawing.Point(0, 0)
        Me.grbInherits.Name = "grbInherits"
        Me.grbInherits.Size = New System.Drawing.Size(200, 120)
        Me.grbInherits.TabIndex = 0
        Me.grbInherits.Text = "Thừa hưởng dữ liệu"
        Me.grbInherits.Value = CType(0, Byte)
        '
        'txtIRID
        '
        Me.txtIRID.EditValue = ""
        Me.txtIRID.EnterMoveNextControl = True
        Me.txtIRID.IsASCII = False
        Me.txtIRID.IsCanEdit = False
        Me.txtIRID.Location = New System.Drawing.Point(14, 86)
        Me.txtIRID.Name = "txtIRID"
        Me.txtIRID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(9, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.txtIRID.Properties.MaxLength = 15
        Me.txtIRID.Properties.NullText = "<Nhập Số Lịch n.kho>"
        Me.txtIRID.Size = New System.Drawing.Size(150, 20)
        Me.txtIRID.TabIndex = 4
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(14, 68)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(100, 14)
        Me.LabelControl21.TabIndex = 3
        Me.LabelControl21.Text = "Yêu cầu nhập kho"
        '
        'btnIRID
        '
        Me.btnIRID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnIRID.ImageOptions.Image = CType(resources.GetObject("btnIRID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnIRID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnIRID.IsCanEdit = False
        Me.btnIRID.Location = New System.Drawing.Point(167, 86)
        Me.btnIRID.MenuStrip = Nothing
        Me.btnIRID.Name = "btnIRID"
        Me.btnIRID.Size = New System.Drawing.Size(20, 20)
        Me.btnIRID.TabIndex = 5
        '
        'txtMOID
        '
        Me.txtMOID.EditValue = ""
        Me.txtMOID.EnterMoveNextControl = True
        Me.txtMOID.IsASCII = False
        Me.txtMOID.IsCanEdit = False
        Me.txtMOID.Location = New System.Drawing.Point(14, 44)
        Me.txtMOID.Name = "txtMOID"
        Me.txtMOID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(9, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.txtMOID.Properties.MaxLength = 15
        Me.txtMOID.Properties.NullText = "<Nhập Số Đ.Đ.H GC>"
        Me.txtMOID.Size = New System.Drawing.Size(150, 20)
        Me.txtMOID.TabIndex = 1
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(14, 28)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(125, 14)
        Me.LabelControl6.TabIndex = 0
        Me.LabelControl6.Text = "Đơn đặt hàng gia công"
        '
        'btnMOID
        '
        Me.btnMOID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnMOID.ImageOptions.Image = CType(resources.GetObject("btnMOID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMOID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnMOID.IsCanEdit = False
        Me.btnMOID.Location = New System.Drawing.Point(167, 44)
        Me.btnMOID.MenuStrip = Nothing
        Me.btnMOID.Name = "btnMOID"
        Me.btnMOID.Size = New System.Drawing.Size(20, 20)
        Me.btnMOID.TabIndex = 2
        '
        'pageF
        '
        Me.pageF.Controls.Add(Me.flpBarcode)
        Me.pageF.Controls.Add(Me.dgcItemF)
        Me.pageF.Controls.Add(Me.JS_PanelControl1)
        Me.pageF.Margin = New System.Windows.Forms.Padding(0)
        Me.pageF.Name = "pageF"
        Me.pageF.Padding = New System.Windows.Forms.Padding(1)
        Me.pageF.Size = New System.Drawing.Size(1060, 445)
        Me.pageF.Text = "Sản phẩm"
        '
        'flpBarcode
        '
        Me.flpBarcode.Controls.Add(Me.BarScan1)
        Me.flpBarcode.Location = New System.Drawing.Point(242, 22)
        Me.flpBarcode.Name = "flpBarcode"
        Me.flpBarcode.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Center
        Me.flpBarcode.OwnerControl = Me.pageGeneral
        Me.flpBarcode.ParentForm = Me
        Me.flpBarcode.Size = New System.Drawing.Size(342, 150)
        Me.flpBarcode.TabIndex = 5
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
        Me.pageGeneral.Controls.Add(Me.txtMemo2)
        Me.pageGeneral.Controls.Add(Me.txtMemo1)
        Me.pageGeneral.Controls.Add(Me.slkObjectID)
        Me.pageGeneral.Controls.Add(Me.cmbExpAcctID)
        Me.pageGeneral.Controls.Add(Me.LabelControl23)
        Me.pageGeneral.Controls.Add(Me.cmbDebtAcctID)
        Me.pageGeneral.Controls.Add(Me.LabelControl36)
        Me.pageGeneral.Controls.Add(Me.cldDebtDate)
        Me.pageGeneral.Controls.Add(Me.LabelControl12)
        Me.pageGeneral.Controls.Add(Me.cmbPaymentID)
        Me.pageGeneral.Controls.Add(Me.LabelControl22)
        Me.pageGeneral.Controls.Add(Me.chkIsHadOV)
        Me.pageGeneral.Controls.Add(Me.chkIsNoneVat)
        Me.pageGeneral.Controls.Add(Me.cmbIEModeID)
        Me.pageGeneral.Controls.Add(Me.LabelControl3)
        Me.pageGeneral.Controls.Add(Me.cmbiData)
        Me.pageGeneral.Controls.Add(Me.txtiDataName)
        Me.pageGeneral.Controls.Add(Me.LabelControl10)
        Me.pageGeneral.Controls.Add(Me.chkIsWrap)
        Me.pageGeneral.Controls.Add(Me.cmbStageID)
        Me.pageGeneral.Controls.Add(Me.LabelControl1)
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
        Me.pageGeneral.Controls.Add(Me.txtDocumentID)
        Me.pageGeneral.Controls.Add(Me.lbProjectID)
        Me.pageGeneral.Margin = New System.Windows.Forms.Padding(0)
        Me.pageGeneral.Name = "pageGeneral"
        Me.pageGeneral.Padding = New System.Windows.Forms.Padding(1)
        Me.pageGeneral.Size = New System.Drawing.Size(1060, 140)
        Me.pageGeneral.Text = "Thông tin chung"
        '
        'cldEntryTime
        '
        Me.cldEntryTime.EditValue = New Date(2019, 11, 28, 0, 0, 0, 0)
        Me.cldEntryTime.EnterMoveNextControl = True
        Me.cldEntryTime.IsCanEdit = True
        Me.cldEntryTime.Location = New System.Drawing.Point(408, 12)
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
        Me.cldEntryTime.ToolTip = "Thời điểm nhập kho"
        '
        'txtMemo2
        '
        Me.txtMemo2.EditValue = ""
        Me.txtMemo2.EnterMoveNextControl = True
        Me.txtMemo2.IsCanEdit = True
        Me.txtMemo2.Location = New System.Drawing.Point(408, 58)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemo2.Properties.Appearance.Options.UseFont = True
        Me.txtMemo2.Properties.MaxLength = 250
        Me.txtMemo2.Size = New System.Drawing.Size(186, 43)
        Me.txtMemo2.TabIndex = 18
        Me.txtMemo2.ToolTip = "Nhấn giữ Ctrl+Enter để xuống dòng."
        '
        'txtMemo1
        '
        Me.txtMemo1.EditValue = ""
        Me.txtMemo1.EnterMoveNextControl = True
        Me.txtMemo1.IsCanEdit = True
        Me.txtMemo1.Location = New System.Drawing.Point(97, 58)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemo1.Properties.Appearance.Options.UseFont = True
        Me.txtMemo1.Properties.MaxLength = 250
        Me.txtMemo1.Size = New System.Drawing.Size(305, 43)
        Me.txtMemo1.TabIndex = 17
        Me.txtMemo1.ToolTip = "Nhấn giữ Ctrl+Enter để xuống dòng."
        '
        'slkObjectID
        '
        Me.slkObjectID.EnterMoveNextControl = True
        Me.slkObjectID.IsCanEdit = True
        Me.slkObjectID.IsMenuHide = False
        Me.slkObjectID.Location = New System.Drawing.Point(97, 35)
        Me.slkObjectID.Name = "slkObjectID"
        Me.slkObjectID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkObjectID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkObjectID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkObjectID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkObjectID.Properties.NullText = ""
        Me.slkObjectID.Properties.PopupView = Me.dgvObjectID
        Me.slkObjectID.Properties.ShowClearButton = False
        Me.slkObjectID.Properties.ValidateOnEnterKey = True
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
        'cmbExpAcctID
        '
        Me.cmbExpAcctID.EditValue = ""
        Me.cmbExpAcctID.EnterMoveNextControl = True
        Me.cmbExpAcctID.IsCanEdit = True
        Me.cmbExpAcctID.IsMenuHide = False
        Me.cmbExpAcctID.Location = New System.Drawing.Point(685, 58)
        Me.cmbExpAcctID.Name = "cmbExpAcctID"
        Me.cmbExpAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbExpAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbExpAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbExpAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbExpAcctID.Properties.MaxLength = 5
        Me.cmbExpAcctID.Properties.NullText = ""
        Me.cmbExpAcctID.Size = New System.Drawing.Size(90, 20)
        Me.cmbExpAcctID.TabIndex = 22
        Me.cmbExpAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl23
        '
        Me.LabelControl23.Location = New System.Drawing.Point(602, 61)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(72, 14)
        Me.LabelControl23.TabIndex = 21
        Me.LabelControl23.Text = "T.K c.phí GC:"
        '
        'cmbDebtAcctID
        '
        Me.cmbDebtAcctID.EditValue = ""
        Me.cmbDebtAcctID.EnterMoveNextControl = True
        Me.cmbDebtAcctID.IsCanEdit = True
        Me.cmbDebtAcctID.IsMenuHide = False
        Me.cmbDebtAcctID.Location = New System.Drawing.Point(685, 35)
        Me.cmbDebtAcctID.Name = "cmbDebtAcctID"
        Me.cmbDebtAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDebtAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDebtAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDebtAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbDebtAcctID.Properties.MaxLength = 5
        Me.cmbDebtAcctID.Properties.NullText = ""
        Me.cmbDebtAcctID.Size = New System.Drawing.Size(90, 20)
        Me.cmbDebtAcctID.TabIndex = 20
        Me.cmbDebtAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl36
        '
        Me.LabelControl36.Location = New System.Drawing.Point(602, 38)
        Me.LabelControl36.Name = "LabelControl36"
        Me.LabelControl36.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl36.TabIndex = 19
        Me.LabelControl36.Text = "T.khoản c.nợ:"
        '
        'cldDebtDate
        '
        Me.cldDebtDate.EditValue = New Date(2016, 9, 3, 0, 0, 0, 0)
        Me.cldDebtDate.EnterMoveNextControl = True
        Me.cldDebtDate.IsCanEdit = True
        Me.cldDebtDate.Location = New System.Drawing.Point(559, 12)
        Me.cldDebtDate.Name = "cldDebtDate"
        Me.cldDebtDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDebtDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDebtDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDebtDate.Size = New System.Drawing.Size(90, 20)
        Me.cldDebtDate.TabIndex = 7
        Me.cldDebtDate.ToolTip = "Ngày tính công nợ"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(494, 15)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl12.TabIndex = 6
        Me.LabelControl12.Text = "Ngày c.nợ:"
        '
        'cmbPaymentID
        '
        Me.cmbPaymentID.EditValue = ""
        Me.cmbPaymentID.EnterMoveNextControl = True
        Me.cmbPaymentID.IsCanEdit = True
        Me.cmbPaymentID.IsMenuHide = False
        Me.cmbPaymentID.Location = New System.Drawing.Point(694, 81)
        Me.cmbPaymentID.Name = "cmbPaymentID"
        Me.cmbPaymentID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPaymentID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPaymentID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPaymentID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPaymentID.Properties.MaxLength = 20
        Me.cmbPaymentID.Properties.NullText = ""
        Me.cmbPaymentID.Size = New System.Drawing.Size(81, 20)
        Me.cmbPaymentID.TabIndex = 24
        Me.cmbPaymentID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(602, 84)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl22.TabIndex = 23
        Me.LabelControl22.Text = "Đ.khoản t.toán:"
        '
        'chkIsHadOV
        '
        Me.chkIsHadOV.Enabled = False
        Me.chkIsHadOV.EnterMoveNextControl = True
        Me.chkIsHadOV.IsCanEdit = False
        Me.chkIsHadOV.Location = New System.Drawing.Point(952, 81)
        Me.chkIsHadOV.Name = "chkIsHadOV"
        Me.chkIsHadOV.Properties.AutoHeight = False
        Me.chkIsHadOV.Properties.AutoWidth = True
        Me.chkIsHadOV.Properties.Caption = "Đã có hóa đơn"
        Me.chkIsHadOV.Size = New System.Drawing.Size(103, 20)
        Me.chkIsHadOV.TabIndex = 36
        Me.chkIsHadOV.Value = 0
        '
        'chkIsNoneVat
        '
        Me.chkIsNoneVat.EnterMoveNextControl = True
        Me.chkIsNoneVat.IsCanEdit = True
        Me.chkIsNoneVat.Location = New System.Drawing.Point(845, 81)
        Me.chkIsNoneVat.Name = "chkIsNoneVat"
        Me.chkIsNoneVat.Properties.AutoHeight = False
        Me.chkIsNoneVat.Properties.AutoWidth = True
        Me.chkIsNoneVat.Properties.Caption = "Hóa đơn về sau"
        Me.chkIsNoneVat.Size = New System.Drawing.Size(108, 20)
        Me.chkIsNoneVat.TabIndex = 35
        Me.chkIsNoneVat.Value = 0
        '
        'cmbIEModeID
        '
        Me.cmbIEModeID.EditValue = ""
        Me.cmbIEModeID.EnterMoveNextControl = True
        Me.cmbIEModeID.IsCanEdit = True
        Me.cmbIEModeID.IsMenuHide = False
        Me.cmbIEModeID.Location = New System.Drawing.Point(312, 35)
        Me.cmbIEModeID.Name = "cmbIEModeID"
        Me.cmbIEModeID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbIEModeID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbIEModeID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbIEModeID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbIEModeID.Properties.MaxLength = 5
        Me.cmbIEModeID.Properties.NullText = ""
        Me.cmbIEModeID.Size = New System.Drawing.Size(90, 20)
        Me.cmbIEModeID.TabIndex = 13
        Me.cmbIEModeID.ToolTip = "Tính kế hoạch cho công đoạn nào:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Bỏ trống hoặc công đoạn có " &
    "mã trình tự =0: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-> Tính kế hoạch tất cả công đoạn" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nhậ" &
    "p mã công đoạn có trình tự >0:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-> Tính kế hoạch cho công đó"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(242, 38)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl3.TabIndex = 12
        Me.LabelControl3.Text = "Lý do nhập:"
        '
        'cmbiData
        '
        Me.cmbiData.EditValue = ""
        Me.cmbiData.Enabled = False
        Me.cmbiData.EnterMoveNextControl = True
        Me.cmbiData.IsCanEdit = True
        Me.cmbiData.IsMenuHide = False
        Me.cmbiData.Location = New System.Drawing.Point(879, 12)
        Me.cmbiData.Name = "cmbiData"
        Me.cmbiData.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiData.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiData.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiData.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiData.Properties.NullText = ""
        Me.cmbiData.Size = New System.Drawing.Size(50, 20)
        Me.cmbiData.TabIndex = 26
        Me.cmbiData.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'txtiDataName
        '
        Me.txtiDataName.EditValue = ""
        Me.txtiDataName.Enabled = False
        Me.txtiDataName.EnterMoveNextControl = True
        Me.txtiDataName.IsASCII = False
        Me.txtiDataName.IsCanEdit = False
        Me.txtiDataName.Location = New System.Drawing.Point(931, 12)
        Me.txtiDataName.Name = "txtiDataName"
        Me.txtiDataName.Properties.MaxLength = 200
        Me.txtiDataName.Size = New System.Drawing.Size(120, 20)
        Me.txtiDataName.TabIndex = 27
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(783, 15)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl10.TabIndex = 25
        Me.LabelControl10.Text = "Lớp dữ liệu:"
        '
        'chkIsWrap
        '
        Me.chkIsWrap.EnterMoveNextControl = True
        Me.chkIsWrap.IsCanEdit = True
        Me.chkIsWrap.Location = New System.Drawing.Point(784, 81)
        Me.chkIsWrap.Name = "chkIsWrap"
        Me.chkIsWrap.Properties.AutoHeight = False
        Me.chkIsWrap.Properties.AutoWidth = True
        Me.chkIsWrap.Properties.Caption = "ĐG/SC"
        Me.chkIsWrap.Size = New System.Drawing.Size(58, 20)
        Me.chkIsWrap.TabIndex = 34
        Me.chkIsWrap.ToolTip = "Đóng gói/sửa chữa"
        Me.chkIsWrap.Value = 0
        '
        'cmbStageID
        '
        Me.cmbStageID.EditValue = ""
        Me.cmbStageID.EnterMoveNextControl = True
        Me.cmbStageID.IsCanEdit = True
        Me.cmbStageID.IsMenuHide = False
        Me.cmbStageID.Location = New System.Drawing.Point(494, 35)
        Me.cmbStageID.Name = "cmbStageID"
        Me.cmbStageID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStageID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStageID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbStageID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbStageID.Properties.MaxLength = 5
        Me.cmbStageID.Properties.NullText = ""
        Me.cmbStageID.Size = New System.Drawing.Size(100, 20)
        Me.cmbStageID.TabIndex = 15
        Me.cmbStageID.ToolTip = "Tính kế hoạch cho công đoạn nào:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Bỏ trống hoặc công đoạn có " &
    "mã trình tự =0: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-> Tính kế hoạch tất cả công đoạn" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nhậ" &
    "p mã công đoạn có trình tự >0:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-> Tính kế hoạch cho công đó"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(408, 38)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(82, 14)
        Me.LabelControl1.TabIndex = 14
        Me.LabelControl1.Text = "Công đoạn GC:"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(14, 38)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(78, 14)
        Me.LabelControl5.TabIndex = 10
        Me.LabelControl5.Text = "Đối tượng GC:"
        '
        'txtiAppName
        '
        Me.txtiAppName.EditValue = ""
        Me.txtiAppName.Enabled = False
        Me.txtiAppName.EnterMoveNextControl = True
        Me.txtiAppName.IsASCII = False
        Me.txtiAppName.IsCanEdit = False
        Me.txtiAppName.Location = New System.Drawing.Point(931, 35)
        Me.txtiAppName.Name = "txtiAppName"
        Me.txtiAppName.Properties.MaxLength = 200
        Me.txtiAppName.Size = New System.Drawing.Size(120, 20)
        Me.txtiAppName.TabIndex = 30
        '
        'btnAutoID
        '
        Me.btnAutoID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAutoID.ImageOptions.Image = CType(resources.GetObject("btnAutoID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAutoID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAutoID.IsCanEdit = False
        Me.btnAutoID.Location = New System.Drawing.Point(223, 12)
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
        Me.txtMRowID.Location = New System.Drawing.Point(14, 81)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.MaxLength = 20
        Me.txtMRowID.Properties.ReadOnly = True
        Me.txtMRowID.Size = New System.Drawing.Size(30, 20)
        Me.txtMRowID.TabIndex = 37
        Me.txtMRowID.TabStop = False
        '
        'cldDocumentDate
        '
        Me.cldDocumentDate.EditValue = New Date(2016, 9, 3, 0, 0, 0, 0)
        Me.cldDocumentDate.EnterMoveNextControl = True
        Me.cldDocumentDate.IsCanEdit = True
        Me.cldDocumentDate.Location = New System.Drawing.Point(312, 12)
        Me.cldDocumentDate.Name = "cldDocumentDate"
        Me.cldDocumentDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDocumentDate.Size = New System.Drawing.Size(90, 20)
        Me.cldDocumentDate.TabIndex = 4
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(249, 15)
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
        Me.txtiClosedName.Location = New System.Drawing.Point(931, 58)
        Me.txtiClosedName.Name = "txtiClosedName"
        Me.txtiClosedName.Properties.MaxLength = 200
        Me.txtiClosedName.Size = New System.Drawing.Size(120, 20)
        Me.txtiClosedName.TabIndex = 33
        '
        'cmbiClosed
        '
        Me.cmbiClosed.EditValue = ""
        Me.cmbiClosed.Enabled = False
        Me.cmbiClosed.EnterMoveNextControl = True
        Me.cmbiClosed.IsCanEdit = False
        Me.cmbiClosed.IsMenuHide = False
        Me.cmbiClosed.Location = New System.Drawing.Point(879, 58)
        Me.cmbiClosed.Name = "cmbiClosed"
        Me.cmbiClosed.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiClosed.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiClosed.Properties.NullText = ""
        Me.cmbiClosed.Size = New System.Drawing.Size(50, 20)
        Me.cmbiClosed.TabIndex = 32
        Me.cmbiClosed.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(783, 38)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl8.TabIndex = 28
        Me.LabelControl8.Text = "T.trạng x.duyệt:"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(783, 61)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl7.TabIndex = 31
        Me.LabelControl7.Text = "Trạng thái c.từ:"
        '
        'cmbiApp
        '
        Me.cmbiApp.EditValue = ""
        Me.cmbiApp.Enabled = False
        Me.cmbiApp.EnterMoveNextControl = True
        Me.cmbiApp.IsCanEdit = False
        Me.cmbiApp.IsMenuHide = False
        Me.cmbiApp.Location = New System.Drawing.Point(879, 35)
        Me.cmbiApp.Name = "cmbiApp"
        Me.cmbiApp.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiApp.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiApp.Properties.NullText = ""
        Me.cmbiApp.Size = New System.Drawing.Size(50, 20)
        Me.cmbiApp.TabIndex = 29
        Me.cmbiApp.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'cmbBranchID
        '
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(701, 12)
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(74, 20)
        Me.cmbBranchID.TabIndex = 9
        Me.cmbBranchID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(657, 15)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl4.TabIndex = 8
        Me.LabelControl4.Text = "Đơn vị:"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(14, 61)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl2.TabIndex = 16
        Me.LabelControl2.Text = "Diễn giải:"
        '
        'txtDocumentID
        '
        Me.txtDocumentID.EditValue = ""
        Me.txtDocumentID.EnterMoveNextControl = True
        Me.txtDocumentID.IsASCII = True
        Me.txtDocumentID.IsCanEdit = True
        Me.txtDocumentID.Location = New System.Drawing.Point(97, 12)
        Me.txtDocumentID.Name = "txtDocumentID"
        Me.txtDocumentID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDocumentID.Properties.MaxLength = 15
        Me.txtDocumentID.Size = New System.Drawing.Size(120, 20)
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
        'dgcItemF
        '
        Me.dgcItemF.Location = New System.Drawing.Point(652, 4)
        Me.dgcItemF.MainView = Me.dgvItemF
        Me.dgcItemF.Name = "dgcItemF"
        Me.dgcItemF.Size = New System.Drawing.Size(354, 138)
        Me.dgcItemF.TabIndex = 0
        Me.dgcItemF.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItemF})
        '
        'dgvItemF
        '
        Me.dgvItemF.GridControl = Me.dgcItemF
        Me.dgvItemF.Name = "dgvItemF"
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.nudFFactor)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label14)
        Me.JS_PanelControl1.Controls.Add(Me.btnCalcF)
        Me.JS_PanelControl1.Controls.Add(Me.nudFFactor1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtFUMID3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.txtFUMID2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl48)
        Me.JS_PanelControl1.Controls.Add(Me.txtFUMID1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl47)
        Me.JS_PanelControl1.Controls.Add(Me.txtFItemID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl45)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(1, 414)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1058, 30)
        Me.JS_PanelControl1.TabIndex = 1
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'nudFFactor
        '
        Me.nudFFactor.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFFactor.Enabled = False
        Me.nudFFactor.EnterMoveNextControl = True
        Me.nudFFactor.FormatString = "N4"
        Me.nudFFactor.IsCanEdit = False
        Me.nudFFactor.Location = New System.Drawing.Point(688, 5)
        Me.nudFFactor.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFFactor.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFFactor.Name = "nudFFactor"
        Me.nudFFactor.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFFactor.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFFactor.Properties.Appearance.Options.UseFont = True
        Me.nudFFactor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFFactor.Properties.DisplayFormat.FormatString = "N4"
        Me.nudFFactor.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFFactor.Properties.EditFormat.FormatString = "N4"
        Me.nudFFactor.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFFactor.Properties.ReadOnly = True
        Me.nudFFactor.Properties.ShowCloseButton = True
        Me.nudFFactor.Size = New System.Drawing.Size(120, 20)
        Me.nudFFactor.TabIndex = 9
        '
        'JS_Label14
        '
        Me.JS_Label14.Location = New System.Drawing.Point(616, 8)
        Me.JS_Label14.Name = "JS_Label14"
        Me.JS_Label14.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label14.TabIndex = 8
        Me.JS_Label14.Text = "Hệ số 1->0:"
        '
        'btnCalcF
        '
        Me.btnCalcF.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalcF.Appearance.Options.UseFont = True
        Me.btnCalcF.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalcF.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalcF.IsCanEdit = False
        Me.btnCalcF.Location = New System.Drawing.Point(1014, 5)
        Me.btnCalcF.MenuStrip = Nothing
        Me.btnCalcF.Name = "btnCalcF"
        Me.btnCalcF.Size = New System.Drawing.Size(24, 20)
        Me.btnCalcF.TabIndex = 12
        Me.btnCalcF.TabStop = False
        Me.btnCalcF.ToolTip = "Tính lại số lượng 2, 3 theo số lượng 1."
        '
        'nudFFactor1
        '
        Me.nudFFactor1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFFactor1.Enabled = False
        Me.nudFFactor1.EnterMoveNextControl = True
        Me.nudFFactor1.FormatString = "N4"
        Me.nudFFactor1.IsCanEdit = False
        Me.nudFFactor1.Location = New System.Drawing.Point(888, 5)
        Me.nudFFactor1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFFactor1.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFFactor1.Name = "nudFFactor1"
        Me.nudFFactor1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFFactor1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFFactor1.Properties.Appearance.Options.UseFont = True
        Me.nudFFactor1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFFactor1.Properties.DisplayFormat.FormatString = "N4"
        Me.nudFFactor1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFFactor1.Properties.EditFormat.FormatString = "N4"
        Me.nudFFactor1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFFactor1.Properties.ReadOnly = True
        Me.nudFFactor1.Properties.ShowCloseButton = True
        Me.nudFFactor1.Size = New System.Drawing.Size(120, 20)
        Me.nudFFactor1.TabIndex = 11
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(816, 8)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label2.TabIndex = 10
        Me.JS_Label2.Text = "Hệ số 1->2:"
        '
        'txtFUMID3
        '
        Me.txtFUMID3.EditValue = ""
        Me.txtFUMID3.Enabled = False
        Me.txtFUMID3.EnterMoveNextControl = True
        Me.txtFUMID3.IsASCII = False
        Me.txtFUMID3.IsCanEdit = True
        Me.txtFUMID3.Location = New System.Drawing.Point(549, 5)
        Me.txtFUMID3.Name = "txtFUMID3"
        Me.txtFUMID3.Properties.MaxLength = 200
        Me.txtFUMID3.Properties.ReadOnly = True
        Me.txtFUMID3.Size = New System.Drawing.Size(60, 20)
        Me.txtFUMID3.TabIndex = 7
        Me.txtFUMID3.TabStop = False
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(504, 8)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label1.TabIndex = 6
        Me.JS_Label1.Text = "ĐVT 3:"
        '
        'txtFUMID2
        '
        Me.txtFUMID2.EditValue = ""
        Me.txtFUMID2.Enabled = False
        Me.txtFUMID2.EnterMoveNextControl = True
        Me.txtFUMID2.IsASCII = False
        Me.txtFUMID2.IsCanEdit = True
        Me.txtFUMID2.Location = New System.Drawing.Point(438, 5)
        Me.txtFUMID2.Name = "txtFUMID2"
        Me.txtFUMID2.Properties.MaxLength = 200
        Me.txtFUMID2.Properties.ReadOnly = True
        Me.txtFUMID2.Size = New System.Drawing.Size(60, 20)
        Me.txtFUMID2.TabIndex = 5
        Me.txtFUMID2.TabStop = False
        '
        'LabelControl48
        '
        Me.LabelControl48.Location = New System.Drawing.Point(393, 8)
        Me.LabelControl48.Name = "LabelControl48"
        Me.LabelControl48.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl48.TabIndex = 4
        Me.LabelControl48.Text = "ĐVT 2:"
        '
        'txtFUMID1
        '
        Me.txtFUMID1.EditValue = ""
        Me.txtFUMID1.Enabled = False
        Me.txtFUMID1.EnterMoveNextControl = True
        Me.txtFUMID1.IsASCII = False
        Me.txtFUMID1.IsCanEdit = True
        Me.txtFUMID1.Location = New System.Drawing.Point(327, 5)
        Me.txtFUMID1.Name = "txtFUMID1"
        Me.txtFUMID1.Properties.MaxLength = 200
        Me.txtFUMID1.Properties.ReadOnly = True
        Me.txtFUMID1.Size = New System.Drawing.Size(60, 20)
        Me.txtFUMID1.TabIndex = 3
        Me.txtFUMID1.TabStop = False
        '
        'LabelControl47
        '
        Me.LabelControl47.Location = New System.Drawing.Point(282, 8)
        Me.LabelControl47.Name = "LabelControl47"
        Me.LabelControl47.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl47.TabIndex = 2
        Me.LabelControl47.Text = "ĐVT 1:"
        '
        'txtFItemID
        '
        Me.txtFItemID.EditValue = ""
        Me.txtFItemID.Enabled = False
        Me.txtFItemID.EnterMoveNextControl = True
        Me.txtFItemID.IsASCII = False
        Me.txtFItemID.IsCanEdit = True
        Me.txtFItemID.Location = New System.Drawing.Point(74, 5)
        Me.txtFItemID.Name = "txtFItemID"
        Me.txtFItemID.Properties.MaxLength = 200
        Me.txtFItemID.Properties.ReadOnly = True
        Me.txtFItemID.Size = New System.Drawing.Size(200, 20)
        Me.txtFItemID.TabIndex = 1
        Me.txtFItemID.TabStop = False
        '
        'LabelControl45
        '
        Me.LabelControl45.Location = New System.Drawing.Point(13, 8)
        Me.LabelControl45.Name = "LabelControl45"
        Me.LabelControl45.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl45.TabIndex = 0
        Me.LabelControl45.Text = "Mặt hàng:"
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(386, 139)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Margin = New System.Windows.Forms.Padding(0)
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(352, 159)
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
        Me.pageDoc.Text = "Chứng từ"
        '
        'tabDetail
        '
        Me.tabDetail.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        EditorButtonImageOptions1.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        EditorButtonImageOptions2.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        EditorButtonImageOptions3.Image = CType(resources.GetObject("EditorButtonImageOptions3.Image"), System.Drawing.Image)
        EditorButtonImageOptions3.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        EditorButtonImageOptions4.Image = CType(resources.GetObject("EditorButtonImageOptions4.Image"), System.Drawing.Image)
        EditorButtonImageOptions4.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.tabDetail.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Phế/thứ phẩm", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "Tính phế liệu thu hồi theo định mức", CObj("CalcS"), Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Nguyên liệu", -1, True, True, EditorButtonImageOptions2, SerializableAppearanceObject2, "Tính lượng nguyên liệu sử dụng theo định mức", CObj("CalcM"), Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Điều chỉnh", -1, True, True, EditorButtonImageOptions3, SerializableAppearanceObject3, "", CObj("CalcV"), Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Tiện ích", -1, True, True, EditorButtonImageOptions4, SerializableAppearanceObject4, "", CObj("Tool"), Nothing)})
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(1, 167)
        Me.tabDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageF
        Me.tabDetail.Size = New System.Drawing.Size(1062, 471)
        Me.tabDetail.TabIndex = 1
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageF, Me.pageS, Me.pageM, Me.pageV})
        '
        'pageS
        '
        Me.pageS.Controls.Add(Me.dgcItemS)
        Me.pageS.Controls.Add(Me.JS_PanelControl2)
        Me.pageS.Name = "pageS"
        Me.pageS.Size = New System.Drawing.Size(1060, 445)
        Me.pageS.Text = "Phế/thứ phẩm"
        '
        'dgcItemS
        '
        Me.dgcItemS.Location = New System.Drawing.Point(289, 19)
        Me.dgcItemS.MainView = Me.dgvItemS
        Me.dgcItemS.Name = "dgcItemS"
        Me.dgcItemS.Size = New System.Drawing.Size(379, 132)
        Me.dgcItemS.TabIndex = 1
        Me.dgcItemS.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItemS})
        '
        'dgvItemS
        '
        Me.dgvItemS.GridControl = Me.dgcItemS
        Me.dgvItemS.Name = "dgvItemS"
        '
        'JS_PanelControl2
        '
        Me.JS_PanelControl2.Controls.Add(Me.btnCalcS)
        Me.JS_PanelControl2.Controls.Add(Me.nudSFactor1)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl2.Controls.Add(Me.txtSUMID3)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl2.Controls.Add(Me.txtSUMID2)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl2.Controls.Add(Me.txtSUMID1)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label6)
        Me.JS_PanelControl2.Controls.Add(Me.txtSItemID)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label7)
        Me.JS_PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl2.IsCanEdit = False
        Me.JS_PanelControl2.Location = New System.Drawing.Point(0, 415)
        Me.JS_PanelControl2.Name = "JS_PanelControl2"
        Me.JS_PanelControl2.Size = New System.Drawing.Size(1060, 30)
        Me.JS_PanelControl2.TabIndex = 7
        Me.JS_PanelControl2.Value = CType(0, Byte)
        '
        'btnCalcS
        '
        Me.btnCalcS.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalcS.Appearance.Options.UseFont = True
        Me.btnCalcS.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalcS.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalcS.IsCanEdit = False
        Me.btnCalcS.Location = New System.Drawing.Point(817, 5)
        Me.btnCalcS.MenuStrip = Nothing
        Me.btnCalcS.Name = "btnCalcS"
        Me.btnCalcS.Size = New System.Drawing.Size(24, 20)
        Me.btnCalcS.TabIndex = 14
        Me.btnCalcS.TabStop = False
        Me.btnCalcS.ToolTip = "Tính lại số lượng 2, 3 theo số lượng 1."
        '
        'nudSFactor1
        '
        Me.nudSFactor1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSFactor1.Enabled = False
        Me.nudSFactor1.EnterMoveNextControl = True
        Me.nudSFactor1.FormatString = "N4"
        Me.nudSFactor1.IsCanEdit = False
        Me.nudSFactor1.Location = New System.Drawing.Point(691, 5)
        Me.nudSFactor1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudSFactor1.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudSFactor1.Name = "nudSFactor1"
        Me.nudSFactor1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudSFactor1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSFactor1.Properties.Appearance.Options.UseFont = True
        Me.nudSFactor1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudSFactor1.Properties.DisplayFormat.FormatString = "N4"
        Me.nudSFactor1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSFactor1.Properties.EditFormat.FormatString = "N4"
        Me.nudSFactor1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSFactor1.Properties.ReadOnly = True
        Me.nudSFactor1.Properties.ShowCloseButton = True
        Me.nudSFactor1.Size = New System.Drawing.Size(120, 20)
        Me.nudSFactor1.TabIndex = 11
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(619, 8)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label3.TabIndex = 10
        Me.JS_Label3.Text = "Hệ số 1->2:"
        '
        'txtSUMID3
        '
        Me.txtSUMID3.EditValue = ""
        Me.txtSUMID3.Enabled = False
        Me.txtSUMID3.EnterMoveNextControl = True
        Me.txtSUMID3.IsASCII = False
        Me.txtSUMID3.IsCanEdit = True
        Me.txtSUMID3.Location = New System.Drawing.Point(549, 5)
        Me.txtSUMID3.Name = "txtSUMID3"
        Me.txtSUMID3.Properties.MaxLength = 200
        Me.txtSUMID3.Properties.ReadOnly = True
        Me.txtSUMID3.Size = New System.Drawing.Size(60, 20)
        Me.txtSUMID3.TabIndex = 9
        Me.txtSUMID3.TabStop = False
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(504, 8)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label4.TabIndex = 8
        Me.JS_Label4.Text = "ĐVT 3:"
        '
        'txtSUMID2
        '
        Me.txtSUMID2.EditValue = ""
        Me.txtSUMID2.Enabled = False
        Me.txtSUMID2.EnterMoveNextControl = True
        Me.txtSUMID2.IsASCII = False
        Me.txtSUMID2.IsCanEdit = True
        Me.txtSUMID2.Location = New System.Drawing.Point(438, 5)
        Me.txtSUMID2.Name = "txtSUMID2"
        Me.txtSUMID2.Properties.MaxLength = 200
        Me.txtSUMID2.Properties.ReadOnly = True
        Me.txtSUMID2.Size = New System.Drawing.Size(60, 20)
        Me.txtSUMID2.TabIndex = 7
        Me.txtSUMID2.TabStop = False
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(393, 8)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label5.TabIndex = 6
        Me.JS_Label5.Text = "ĐVT 2:"
        '
        'txtSUMID1
        '
        Me.txtSUMID1.EditValue = ""
        Me.txtSUMID1.Enabled = False
        Me.txtSUMID1.EnterMoveNextControl = True
        Me.txtSUMID1.IsASCII = False
        Me.txtSUMID1.IsCanEdit = True
        Me.txtSUMID1.Location = New System.Drawing.Point(327, 5)
        Me.txtSUMID1.Name = "txtSUMID1"
        Me.txtSUMID1.Properties.MaxLength = 200
        Me.txtSUMID1.Properties.ReadOnly = True
        Me.txtSUMID1.Size = New System.Drawing.Size(60, 20)
        Me.txtSUMID1.TabIndex = 5
        Me.txtSUMID1.TabStop = False
        '
        'JS_Label6
        '
        Me.JS_Label6.Location = New System.Drawing.Point(282, 8)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label6.TabIndex = 4
        Me.JS_Label6.Text = "ĐVT 1:"
        '
        'txtSItemID
        '
        Me.txtSItemID.EditValue = ""
        Me.txtSItemID.Enabled = False
        Me.txtSItemID.EnterMoveNextControl = True
        Me.txtSItemID.IsASCII = False
        Me.txtSItemID.IsCanEdit = True
        Me.txtSItemID.Location = New System.Drawing.Point(74, 5)
        Me.txtSItemID.Name = "txtSItemID"
        Me.txtSItemID.Properties.MaxLength = 200
        Me.txtSItemID.Properties.ReadOnly = True
        Me.txtSItemID.Size = New System.Drawing.Size(200, 20)
        Me.txtSItemID.TabIndex = 1
        Me.txtSItemID.TabStop = False
        '
        'JS_Label7
        '
        Me.JS_Label7.Location = New System.Drawing.Point(13, 8)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(55, 14)
        Me.JS_Label7.TabIndex = 0
        Me.JS_Label7.Text = "Mặt hàng:"
        '
        'pageM
        '
        Me.pageM.Controls.Add(Me.dgcItemM)
        Me.pageM.Controls.Add(Me.JS_PanelControl3)
        Me.pageM.Name = "pageM"
        Me.pageM.Size = New System.Drawing.Size(1060, 445)
        Me.pageM.Text = "Nguyên liệu"
        '
        'dgcItemM
        '
        Me.dgcItemM.Location = New System.Drawing.Point(486, 3)
        Me.dgcItemM.MainView = Me.dgvItemM
        Me.dgcItemM.Name = "dgcItemM"
        Me.dgcItemM.Size = New System.Drawing.Size(356, 181)
        Me.dgcItemM.TabIndex = 1
        Me.dgcItemM.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItemM})
        '
        'dgvItemM
        '
        Me.dgvItemM.GridControl = Me.dgcItemM
        Me.dgvItemM.Name = "dgvItemM"
        '
        'JS_PanelControl3
        '
        Me.JS_PanelControl3.Controls.Add(Me.btnCalcM)
        Me.JS_PanelControl3.Controls.Add(Me.nudMFactor1)
        Me.JS_PanelControl3.Controls.Add(Me.JS_Label8)
        Me.JS_PanelControl3.Controls.Add(Me.txtMUMID3)
        Me.JS_PanelControl3.Controls.Add(Me.JS_Label9)
        Me.JS_PanelControl3.Controls.Add(Me.txtMUMID2)
        Me.JS_PanelControl3.Controls.Add(Me.JS_Label10)
        Me.JS_PanelControl3.Controls.Add(Me.txtMUMID1)
        Me.JS_PanelControl3.Controls.Add(Me.JS_Label11)
        Me.JS_PanelControl3.Controls.Add(Me.txtMItemID)
        Me.JS_PanelControl3.Controls.Add(Me.JS_Label12)
        Me.JS_PanelControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl3.IsCanEdit = False
        Me.JS_PanelControl3.Location = New System.Drawing.Point(0, 415)
        Me.JS_PanelControl3.Name = "JS_PanelControl3"
        Me.JS_PanelControl3.Size = New System.Drawing.Size(1060, 30)
        Me.JS_PanelControl3.TabIndex = 7
        Me.JS_PanelControl3.Value = CType(0, Byte)
        '
        'btnCalcM
        '
        Me.btnCalcM.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalcM.Appearance.Options.UseFont = True
        Me.btnCalcM.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalcM.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalcM.IsCanEdit = False
        Me.btnCalcM.Location = New System.Drawing.Point(818, 5)
        Me.btnCalcM.MenuStrip = Nothing
        Me.btnCalcM.Name = "btnCalcM"
        Me.btnCalcM.Size = New System.Drawing.Size(24, 20)
        Me.btnCalcM.TabIndex = 14
        Me.btnCalcM.TabStop = False
        Me.btnCalcM.ToolTip = "Tính lại số lượng 2, 3 theo số lượng 1."
        '
        'nudMFactor1
        '
        Me.nudMFactor1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudMFactor1.Enabled = False
        Me.nudMFactor1.EnterMoveNextControl = True
        Me.nudMFactor1.FormatString = "N4"
        Me.nudMFactor1.IsCanEdit = False
        Me.nudMFactor1.Location = New System.Drawing.Point(691, 5)
        Me.nudMFactor1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudMFactor1.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudMFactor1.Name = "nudMFactor1"
        Me.nudMFactor1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudMFactor1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMFactor1.Properties.Appearance.Options.UseFont = True
        Me.nudMFactor1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudMFactor1.Properties.DisplayFormat.FormatString = "N4"
        Me.nudMFactor1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudMFactor1.Properties.EditFormat.FormatString = "N4"
        Me.nudMFactor1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudMFactor1.Properties.ReadOnly = True
        Me.nudMFactor1.Properties.ShowCloseButton = True
        Me.nudMFactor1.Size = New System.Drawing.Size(120, 20)
        Me.nudMFactor1.TabIndex = 11
        '
        'JS_Label8
        '
        Me.JS_Label8.Location = New System.Drawing.Point(619, 8)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label8.TabIndex = 10
        Me.JS_Label8.Text = "Hệ số 1->2:"
        '
        'txtMUMID3
        '
        Me.txtMUMID3.EditValue = ""
        Me.txtMUMID3.Enabled = False
        Me.txtMUMID3.EnterMoveNextControl = True
        Me.txtMUMID3.IsASCII = False
        Me.txtMUMID3.IsCanEdit = True
        Me.txtMUMID3.Location = New System.Drawing.Point(549, 5)
        Me.txtMUMID3.Name = "txtMUMID3"
        Me.txtMUMID3.Properties.MaxLength = 200
        Me.txtMUMID3.Properties.ReadOnly = True
        Me.txtMUMID3.Size = New System.Drawing.Size(60, 20)
        Me.txtMUMID3.TabIndex = 9
        Me.txtMUMID3.TabStop = False
        '
        'JS_Label9
        '
        Me.JS_Label9.Location = New System.Drawing.Point(504, 8)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label9.TabIndex = 8
        Me.JS_Label9.Text = "ĐVT 3:"
        '
        'txtMUMID2
        '
        Me.txtMUMID2.EditValue = ""
        Me.txtMUMID2.Enabled = False
        Me.txtMUMID2.EnterMoveNextControl = True
        Me.txtMUMID2.IsASCII = False
        Me.txtMUMID2.IsCanEdit = True
        Me.txtMUMID2.Location = New System.Drawing.Point(438, 5)
        Me.txtMUMID2.Name = "txtMUMID2"
        Me.txtMUMID2.Properties.MaxLength = 200
        Me.txtMUMID2.Properties.ReadOnly = True
        Me.txtMUMID2.Size = New System.Drawing.Size(60, 20)
        Me.txtMUMID2.TabIndex = 7
        Me.txtMUMID2.TabStop = False
        '
        'JS_Label10
        '
        Me.JS_Label10.Location = New System.Drawing.Point(393, 8)
        Me.JS_Label10.Name = "JS_Label10"
        Me.JS_Label10.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label10.TabIndex = 6
        Me.JS_Label10.Text = "ĐVT 2:"
        '
        'txtMUMID1
        '
        Me.txtMUMID1.EditValue = ""
        Me.txtMUMID1.Enabled = False
        Me.txtMUMID1.EnterMoveNextControl = True
        Me.txtMUMID1.IsASCII = False
        Me.txtMUMID1.IsCanEdit = True
        Me.txtMUMID1.Location = New System.Drawing.Point(327, 5)
        Me.txtMUMID1.Name = "txtMUMID1"
        Me.txtMUMID1.Properties.MaxLength = 200
        Me.txtMUMID1.Properties.ReadOnly = True
        Me.txtMUMID1.Size = New System.Drawing.Size(60, 20)
        Me.txtMUMID1.TabIndex = 5
        Me.txtMUMID1.TabStop = False
        '
        'JS_Label11
        '
        Me.JS_Label11.Location = New System.Drawing.Point(282, 8)
        Me.JS_Label11.Name = "JS_Label11"
        Me.JS_Label11.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label11.TabIndex = 4
        Me.JS_Label11.Text = "ĐVT 1:"
        '
        'txtMItemID
        '
        Me.txtMItemID.EditValue = ""
        Me.txtMItemID.Enabled = False
        Me.txtMItemID.EnterMoveNextControl = True
        Me.txtMItemID.IsASCII = False
        Me.txtMItemID.IsCanEdit = True
        Me.txtMItemID.Location = New System.Drawing.Point(74, 5)
        Me.txtMItemID.Name = "txtMItemID"
        Me.txtMItemID.Properties.MaxLength = 200
        Me.txtMItemID.Properties.ReadOnly = True
        Me.txtMItemID.Size = New System.Drawing.Size(200, 20)
        Me.txtMItemID.TabIndex = 1
        Me.txtMItemID.TabStop = False
        '
        'JS_Label12
        '
        Me.JS_Label12.Location = New System.Drawing.Point(13, 8)
        Me.JS_Label12.Name = "JS_Label12"
        Me.JS_Label12.Size = New System.Drawing.Size(55, 14)
        Me.JS_Label12.TabIndex = 0
        Me.JS_Label12.Text = "Mặt hàng:"
        '
        'pageV
        '
        Me.pageV.Controls.Add(Me.dgcItemV)
        Me.pageV.Name = "pageV"
        Me.pageV.Size = New System.Drawing.Size(1060, 445)
        Me.pageV.Text = "Điều chỉnh"
        '
        'dgcItemV
        '
        Me.dgcItemV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcItemV.Location = New System.Drawing.Point(0, 0)
        Me.dgcItemV.MainView = Me.dgvItemV
        Me.dgcItemV.Name = "dgcItemV"
        Me.dgcItemV.Size = New System.Drawing.Size(1060, 445)
        Me.dgcItemV.TabIndex = 2
        Me.dgcItemV.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItemV})
        '
        'dgvItemV
        '
        Me.dgvItemV.GridControl = Me.dgcItemV
        Me.dgvItemV.Name = "dgvItemV"
        '
        'tabCommon
        '
        Me.tabCommon.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions5.Image = My.Resources.Resources.barcode_16x16
        EditorButtonImageOptions6.Image = My.Resources.Resources.weightedpies_16x16
        EditorButtonImageOptions7.Image = My.Resources.Resources.createfromselection_16x16
        Me.tabCommon.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions5, SerializableAppearanceObject5, "Quét mã vạch đóng gói", CObj("BC"), Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions6, SerializableAppearanceObject6, "Cấp mã định danh (F10)", CObj("SS"), Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions7, SerializableAppearanceObject7, "Quét mã định danh (F11)", CObj("SB"), Nothing)})
        Me.tabCommon.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabCommon.Location = New System.Drawing.Point(1, 1)
        Me.tabCommon.Margin = New System.Windows.Forms.Padding(0)
        Me.tabCommon.MultiLine = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabCommon.Name = "tabCommon"
        Me.tabCommon.RightToLeftLayout = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabCommon.SelectedTabPage = Me.pageGeneral
        Me.tabCommon.Size = New System.Drawing.Size(1062, 166)
        Me.tabCommon.TabIndex = 0
        Me.tabCommon.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGeneral, Me.pageInv, Me.pageDev})
        '
        'pageInv
        '
        Me.pageInv.AutoScroll = True
        Me.pageInv.Controls.Add(Me.slkProjID)
        Me.pageInv.Controls.Add(Me.slkCostID)
        Me.pageInv.Controls.Add(Me.slkJobID)
        Me.pageInv.Controls.Add(Me.txtInvForm)
        Me.pageInv.Controls.Add(Me.LabelControl18)
        Me.pageInv.Controls.Add(Me.chkIsNoneCost)
        Me.pageInv.Controls.Add(Me.LabelControl40)
        Me.pageInv.Controls.Add(Me.LabelControl39)
        Me.pageInv.Controls.Add(Me.LabelControl38)
        Me.pageInv.Controls.Add(Me.cmbVatAcctID)
        Me.pageInv.Controls.Add(Me.LabelControl37)
        Me.pageInv.Controls.Add(Me.chkIsImport)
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
        Me.pageInv.Name = "pageInv"
        Me.pageInv.Size = New System.Drawing.Size(1060, 140)
        Me.pageInv.Text = "Thông tin hóa đơn"
        '
        'slkProjID
        '
        Me.slkProjID.EnterMoveNextControl = True
        Me.slkProjID.IsCanEdit = True
        Me.slkProjID.IsMenuHide = False
        Me.slkProjID.Location = New System.Drawing.Point(804, 58)
        Me.slkProjID.Name = "slkProjID"
        Me.slkProjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkProjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkProjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkProjID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkProjID.Properties.NullText = ""
        Me.slkProjID.Properties.PopupView = Me.dgvProjID
        Me.slkProjID.Size = New System.Drawing.Size(90, 20)
        Me.slkProjID.TabIndex = 24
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
        Me.slkCostID.Location = New System.Drawing.Point(804, 104)
        Me.slkCostID.Name = "slkCostID"
        Me.slkCostID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkCostID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkCostID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkCostID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkCostID.Properties.NullText = ""
        Me.slkCostID.Properties.PopupView = Me.dgvCostID
        Me.slkCostID.Size = New System.Drawing.Size(90, 20)
        Me.slkCostID.TabIndex = 28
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
        Me.slkJobID.Location = New System.Drawing.Point(804, 81)
        Me.slkJobID.Name = "slkJobID"
        Me.slkJobID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkJobID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkJobID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkJobID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkJobID.Properties.NullText = ""
        Me.slkJobID.Properties.PopupView = Me.dgvJobID
        Me.slkJobID.Size = New System.Drawing.Size(90, 20)
        Me.slkJobID.TabIndex = 26
        '
        'dgvJobID
        '
        Me.dgvJobID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvJobID.Name = "dgvJobID"
        Me.dgvJobID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvJobID.OptionsView.ShowGroupPanel = False
        '
        'txtInvForm
        '
        Me.txtInvForm.EditValue = ""
        Me.txtInvForm.EnterMoveNextControl = True
        Me.txtInvForm.IsASCII = False
        Me.txtInvForm.IsCanEdit = True
        Me.txtInvForm.Location = New System.Drawing.Point(121, 12)
        Me.txtInvForm.Name = "txtInvForm"
        Me.txtInvForm.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInvForm.Properties.MaxLength = 20
        Me.txtInvForm.Size = New System.Drawing.Size(81, 20)
        Me.txtInvForm.TabIndex = 1
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(14, 15)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(105, 14)
        Me.LabelControl18.TabIndex = 0
        Me.LabelControl18.Text = "Mẫu-ký hiệu h.đơn:"
        '
        'chkIsNoneCost
        '
        Me.chkIsNoneCost.EnterMoveNextControl = True
        Me.chkIsNoneCost.IsCanEdit = True
        Me.chkIsNoneCost.Location = New System.Drawing.Point(721, 12)
        Me.chkIsNoneCost.Name = "chkIsNoneCost"
        Me.chkIsNoneCost.Properties.AutoHeight = False
        Me.chkIsNoneCost.Properties.AutoWidth = True
        Me.chkIsNoneCost.Properties.Caption = "Không hạch toán chi phí gia công"
        Me.chkIsNoneCost.Size = New System.Drawing.Size(206, 20)
        Me.chkIsNoneCost.TabIndex = 20
        Me.chkIsNoneCost.Value = 0
        '
        'LabelControl40
        '
        Me.LabelControl40.Location = New System.Drawing.Point(725, 61)
        Me.LabelControl40.Name = "LabelControl40"
        Me.LabelControl40.Size = New System.Drawing.Size(43, 14)
        Me.LabelControl40.TabIndex = 23
        Me.LabelControl40.Text = "Dựa án:"
        '
        'LabelControl39
        '
        Me.LabelControl39.Location = New System.Drawing.Point(725, 107)
        Me.LabelControl39.Name = "LabelControl39"
        Me.LabelControl39.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl39.TabIndex = 27
        Me.LabelControl39.Text = "Mục phí:"
        '
        'LabelControl38
        '
        Me.LabelControl38.Location = New System.Drawing.Point(725, 84)
        Me.LabelControl38.Name = "LabelControl38"
        Me.LabelControl38.Size = New System.Drawing.Size(34, 14)
        Me.LabelControl38.TabIndex = 25
        Me.LabelControl38.Text = "TTCP:"
        '
        'cmbVatAcctID
        '
        Me.cmbVatAcctID.EditValue = ""
        Me.cmbVatAcctID.EnterMoveNextControl = True
        Me.cmbVatAcctID.IsCanEdit = True
        Me.cmbVatAcctID.IsMenuHide = False
        Me.cmbVatAcctID.Location = New System.Drawing.Point(804, 35)
        Me.cmbVatAcctID.Name = "cmbVatAcctID"
        Me.cmbVatAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbVatAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbVatAcctID.Properties.MaxLength = 5
        Me.cmbVatAcctID.Properties.NullText = ""
        Me.cmbVatAcctID.Size = New System.Drawing.Size(90, 20)
        Me.cmbVatAcctID.TabIndex = 22
        Me.cmbVatAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl37
        '
        Me.LabelControl37.Location = New System.Drawing.Point(725, 38)
        Me.LabelControl37.Name = "LabelControl37"
        Me.LabelControl37.Size = New System.Drawing.Size(76, 14)
        Me.LabelControl37.TabIndex = 21
        Me.LabelControl37.Text = "T.K thuế Vat:"
        '
        'chkIsImport
        '
        Me.chkIsImport.Enabled = False
        Me.chkIsImport.EnterMoveNextControl = True
        Me.chkIsImport.IsCanEdit = False
        Me.chkIsImport.Location = New System.Drawing.Point(623, 12)
        Me.chkIsImport.Name = "chkIsImport"
        Me.chkIsImport.Properties.AutoHeight = False
        Me.chkIsImport.Properties.AutoWidth = True
        Me.chkIsImport.Properties.Caption = "Hóa đơn NK"
        Me.chkIsImport.Size = New System.Drawing.Size(89, 20)
        Me.chkIsImport.TabIndex = 7
        Me.chkIsImport.Value = 0
        '
        'txtInvRemark
        '
        Me.txtInvRemark.EditValue = ""
        Me.txtInvRemark.EnterMoveNextControl = True
        Me.txtInvRemark.IsASCII = False
        Me.txtInvRemark.IsCanEdit = True
        Me.txtInvRemark.Location = New System.Drawing.Point(121, 104)
        Me.txtInvRemark.Name = "txtInvRemark"
        Me.txtInvRemark.Properties.MaxLength = 250
        Me.txtInvRemark.Size = New System.Drawing.Size(585, 20)
        Me.txtInvRemark.TabIndex = 19
        '
        'LabelControl29
        '
        Me.LabelControl29.Location = New System.Drawing.Point(16, 107)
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
        Me.txtInvMode.Location = New System.Drawing.Point(517, 81)
        Me.txtInvMode.Name = "txtInvMode"
        Me.txtInvMode.Properties.MaxLength = 100
        Me.txtInvMode.Size = New System.Drawing.Size(189, 20)
        Me.txtInvMode.TabIndex = 17
        '
        'LabelControl28
        '
        Me.LabelControl28.Location = New System.Drawing.Point(431, 84)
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
        Me.txtInvBuyer.Location = New System.Drawing.Point(121, 81)
        Me.txtInvBuyer.Name = "txtInvBuyer"
        Me.txtInvBuyer.Properties.MaxLength = 100
        Me.txtInvBuyer.Size = New System.Drawing.Size(304, 20)
        Me.txtInvBuyer.TabIndex = 15
        '
        'LabelControl27
        '
        Me.LabelControl27.Location = New System.Drawing.Point(14, 84)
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
        Me.txtInvCode.Location = New System.Drawing.Point(517, 35)
        Me.txtInvCode.Name = "txtInvCode"
        Me.txtInvCode.Properties.MaxLength = 15
        Me.txtInvCode.Size = New System.Drawing.Size(189, 20)
        Me.txtInvCode.TabIndex = 11
        '
        'LabelControl26
        '
        Me.LabelControl26.Location = New System.Drawing.Point(431, 38)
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
        Me.txtInvAddr.Location = New System.Drawing.Point(121, 58)
        Me.txtInvAddr.Name = "txtInvAddr"
        Me.txtInvAddr.Properties.MaxLength = 250
        Me.txtInvAddr.Size = New System.Drawing.Size(585, 20)
        Me.txtInvAddr.TabIndex = 13
        '
        'LabelControl25
        '
        Me.LabelControl25.Location = New System.Drawing.Point(14, 61)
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
        Me.txtInvName.Location = New System.Drawing.Point(121, 35)
        Me.txtInvName.Name = "txtInvName"
        Me.txtInvName.Properties.MaxLength = 250
        Me.txtInvName.Size = New System.Drawing.Size(304, 20)
        Me.txtInvName.TabIndex = 9
        '
        'LabelControl24
        '
        Me.LabelControl24.Location = New System.Drawing.Point(14, 38)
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
        Me.cldInvDate.Location = New System.Drawing.Point(517, 12)
        Me.cldInvDate.Name = "cldInvDate"
        Me.cldInvDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldInvDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldInvDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldInvDate.Size = New System.Drawing.Size(100, 20)
        Me.cldInvDate.TabIndex = 6
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(431, 15)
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
        Me.txtInvNo.Location = New System.Drawing.Point(345, 12)
        Me.txtInvNo.Name = "txtInvNo"
        Me.txtInvNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInvNo.Properties.MaxLength = 50
        Me.txtInvNo.Size = New System.Drawing.Size(80, 20)
        Me.txtInvNo.TabIndex = 4
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(272, 15)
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
        Me.txtInvSeri.Location = New System.Drawing.Point(206, 12)
        Me.txtInvSeri.Name = "txtInvSeri"
        Me.txtInvSeri.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInvSeri.Properties.MaxLength = 20
        Me.txtInvSeri.Size = New System.Drawing.Size(60, 20)
        Me.txtInvSeri.TabIndex = 2
        '
        'pageDev
        '
        Me.pageDev.AutoScroll = True
        Me.pageDev.Controls.Add(Me.btnWeigh)
        Me.pageDev.Controls.Add(Me.txtDevWeigh)
        Me.pageDev.Controls.Add(Me.LabelControl17)
        Me.pageDev.Controls.Add(Me.slkDevTruckID)
        Me.pageDev.Controls.Add(Me.JS_Label13)
        Me.pageDev.Controls.Add(Me.txtDevAddr)
        Me.pageDev.Controls.Add(Me.txtDevReceiver)
        Me.pageDev.Controls.Add(Me.LabelControl15)
        Me.pageDev.Controls.Add(Me.txtDevDriver)
        Me.pageDev.Controls.Add(Me.LabelControl14)
        Me.pageDev.Controls.Add(Me.LabelControl13)
        Me.pageDev.Controls.Add(Me.txtDevShipper)
        Me.pageDev.Controls.Add(Me.LabelControl11)
        Me.pageDev.Name = "pageDev"
        Me.pageDev.Size = New System.Drawing.Size(1060, 140)
        Me.pageDev.Text = "Thông tin giao nhận"
        '
        'btnWeigh
        '
        Me.btnWeigh.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWeigh.Appearance.Options.UseFont = True
        Me.btnWeigh.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnWeigh.ImageOptions.Image = My.Resources.Resources.salesreport_16x16
        Me.btnWeigh.IsCanEdit = False
        Me.btnWeigh.Location = New System.Drawing.Point(273, 12)
        Me.btnWeigh.MenuStrip = Nothing
        Me.btnWeigh.Name = "btnWeigh"
        Me.btnWeigh.Size = New System.Drawing.Size(20, 20)
        Me.btnWeigh.TabIndex = 2
        Me.btnWeigh.ToolTip = "Gắn phiếu cân xe"
        '
        'txtDevWeigh
        '
        Me.txtDevWeigh.EditValue = ""
        Me.txtDevWeigh.Enabled = False
        Me.txtDevWeigh.EnterMoveNextControl = True
        Me.txtDevWeigh.IsASCII = False
        Me.txtDevWeigh.IsCanEdit = False
        Me.txtDevWeigh.Location = New System.Drawing.Point(116, 12)
        Me.txtDevWeigh.Name = "txtDevWeigh"
        Me.txtDevWeigh.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDevWeigh.Properties.MaxLength = 20
        Me.txtDevWeigh.Size = New System.Drawing.Size(154, 20)
        Me.txtDevWeigh.TabIndex = 1
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(14, 15)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(92, 14)
        Me.LabelControl17.TabIndex = 0
        Me.LabelControl17.Text = "Số phiếu cân xe:"
        '
        'slkDevTruckID
        '
        Me.slkDevTruckID.EnterMoveNextControl = True
        Me.slkDevTruckID.IsCanEdit = True
        Me.slkDevTruckID.IsMenuHide = False
        Me.slkDevTruckID.Location = New System.Drawing.Point(116, 35)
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
        Me.slkDevTruckID.Properties.ShowNullValuePrompt = DevExpress.XtraEditors.ShowNullValuePromptOptions.ShowAway
        Me.slkDevTruckID.Properties.ValidateOnEnterKey = True
        Me.slkDevTruckID.Size = New System.Drawing.Size(154, 20)
        Me.slkDevTruckID.TabIndex = 4
        '
        'dgvDevTruckID
        '
        Me.dgvDevTruckID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvDevTruckID.Name = "dgvDevTruckID"
        Me.dgvDevTruckID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvDevTruckID.OptionsView.ShowGroupPanel = False
        '
        'JS_Label13
        '
        Me.JS_Label13.Location = New System.Drawing.Point(14, 38)
        Me.JS_Label13.Name = "JS_Label13"
        Me.JS_Label13.Size = New System.Drawing.Size(91, 14)
        Me.JS_Label13.TabIndex = 3
        Me.JS_Label13.Text = "Phương tiện VC:"
        '
        'txtDevAddr
        '
        Me.txtDevAddr.EditValue = ""
        Me.txtDevAddr.EnterMoveNextControl = True
        Me.txtDevAddr.IsCanEdit = False
        Me.txtDevAddr.Location = New System.Drawing.Point(304, 34)
        Me.txtDevAddr.Name = "txtDevAddr"
        Me.txtDevAddr.Properties.MaxLength = 250
        Me.txtDevAddr.Size = New System.Drawing.Size(229, 90)
        Me.txtDevAddr.TabIndex = 12
        '
        'txtDevReceiver
        '
        Me.txtDevReceiver.EditValue = ""
        Me.txtDevReceiver.EnterMoveNextControl = True
        Me.txtDevReceiver.IsASCII = False
        Me.txtDevReceiver.IsCanEdit = True
        Me.txtDevReceiver.Location = New System.Drawing.Point(116, 81)
        Me.txtDevReceiver.Name = "txtDevReceiver"
        Me.txtDevReceiver.Properties.MaxLength = 100
        Me.txtDevReceiver.Size = New System.Drawing.Size(154, 20)
        Me.txtDevReceiver.TabIndex = 8
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(14, 84)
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
        Me.txtDevDriver.Location = New System.Drawing.Point(116, 104)
        Me.txtDevDriver.Name = "txtDevDriver"
        Me.txtDevDriver.Properties.MaxLength = 100
        Me.txtDevDriver.Size = New System.Drawing.Size(154, 20)
        Me.txtDevDriver.TabIndex = 10
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(14, 107)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(73, 14)
        Me.LabelControl14.TabIndex = 9
        Me.LabelControl14.Text = "Họ tên lái xe:"
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(304, 15)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(96, 14)
        Me.LabelControl13.TabIndex = 11
        Me.LabelControl13.Text = "Địa chỉ giao hàng:"
        '
        'txtDevShipper
        '
        Me.txtDevShipper.EditValue = ""
        Me.txtDevShipper.EnterMoveNextControl = True
        Me.txtDevShipper.IsASCII = False
        Me.txtDevShipper.IsCanEdit = True
        Me.txtDevShipper.Location = New System.Drawing.Point(116, 58)
        Me.txtDevShipper.Name = "txtDevShipper"
        Me.txtDevShipper.Properties.MaxLength = 100
        Me.txtDevShipper.Size = New System.Drawing.Size(154, 20)
        Me.txtDevShipper.TabIndex = 6
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(14, 61)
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
        'OM_frmProduct
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "OM_frmProduct"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Nhập kho hàng đặt gia công"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbList.ResumeLayout(False)
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabList.ResumeLayout(False)
        Me.pageList.ResumeLayout(False)
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpTools.ResumeLayout(False)
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbTool.ResumeLayout(False)
        CType(Me.grbInherits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbInherits.ResumeLayout(False)
        Me.grbInherits.PerformLayout()
        CType(Me.txtIRID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMOID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageF.ResumeLayout(False)
        CType(Me.flpBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpBarcode.ResumeLayout(False)
        Me.pageGeneral.ResumeLayout(False)
        Me.pageGeneral.PerformLayout()
        CType(Me.cldEntryTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkObjectID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvObjectID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbExpAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDebtAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDebtDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDebtDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPaymentID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsHadOV.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsNoneVat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbIEModeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiDataName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsWrap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbStageID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiAppName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDocumentDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDocumentDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiClosedName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcItemF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.nudFFactor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFFactor1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFUMID3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFUMID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDoc.ResumeLayout(False)
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDetail.ResumeLayout(False)
        Me.pageS.ResumeLayout(False)
        CType(Me.dgcItemS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl2.ResumeLayout(False)
        Me.JS_PanelControl2.PerformLayout()
        CType(Me.nudSFactor1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSUMID3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSUMID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageM.ResumeLayout(False)
        CType(Me.dgcItemM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl3.ResumeLayout(False)
        Me.JS_PanelControl3.PerformLayout()
        CType(Me.nudMFactor1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMUMID3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMUMID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageV.ResumeLayout(False)
        CType(Me.dgcItemV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCommon.ResumeLayout(False)
        Me.pageInv.ResumeLayout(False)
        Me.pageInv.PerformLayout()
        CType(Me.slkProjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvProjID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkCostID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCostID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkJobID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvJobID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvForm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsNoneCost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVatAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsImport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.txtDevWeigh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkDevTruckID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDevTruckID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevAddr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevReceiver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevDriver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevShipper.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
