Partial Class SM_frmReturn
    Inherits Welvotro.Libs.JS_Form

    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SM_frmReturn))
        Dim EditorButtonImageOptions6 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions7 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions8 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions9 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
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
        Me.btnInvE = New Welvotro.Libs.JS_Button()
        Me.btnWO = New Welvotro.Libs.JS_Button()
        Me.btnCom2 = New Welvotro.Libs.JS_Button()
        Me.btnCom1 = New Welvotro.Libs.JS_Button()
        Me.btnDis = New Welvotro.Libs.JS_Button()
        Me.btnDebtBal = New Welvotro.Libs.JS_Button()
        Me.btnPrice = New Welvotro.Libs.JS_Button()
        Me.btnItemBal = New Welvotro.Libs.JS_Button()
        Me.btnExcel = New Welvotro.Libs.JS_Button()
        Me.grbInherits = New Welvotro.Libs.JS_GroupControl()
        Me.txtSIID = New Welvotro.Libs.JS_TextButton()
        Me.txtSOID = New Welvotro.Libs.JS_TextButton()
        Me.txtIRID = New Welvotro.Libs.JS_TextButton()
        Me.LabelControl44 = New Welvotro.Libs.JS_Label()
        Me.btnIRID = New Welvotro.Libs.JS_Button()
        Me.LabelControl43 = New Welvotro.Libs.JS_Label()
        Me.btnSIID = New Welvotro.Libs.JS_Button()
        Me.LabelControl23 = New Welvotro.Libs.JS_Label()
        Me.btnSOID = New Welvotro.Libs.JS_Button()
        Me.pageItem = New DevExpress.XtraTab.XtraTabPage()
        Me.flpBarcode = New DevExpress.Utils.FlyoutPanel()
        Me.BarScan1 = New Welvotro.AP.AP_ucBarcode()
        Me.pageGeneral = New DevExpress.XtraTab.XtraTabPage()
        Me.cldEntryTime = New Welvotro.Libs.JS_TimeEdit()
        Me.slkProjID = New Welvotro.Libs.JS_Search()
        Me.dgvProjID = New Welvotro.Libs.JS_GridView()
        Me.slkCostID = New Welvotro.Libs.JS_Search()
        Me.dgvCostID = New Welvotro.Libs.JS_GridView()
        Me.slkJobID = New Welvotro.Libs.JS_Search()
        Me.dgvJobID = New Welvotro.Libs.JS_GridView()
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
        Me.LabelControl45 = New Welvotro.Libs.JS_Label()
        Me.cmbiData = New Welvotro.Libs.JS_Combo()
        Me.txtiDataName = New Welvotro.Libs.JS_TextBox()
        Me.lbliData = New Welvotro.Libs.JS_Label()
        Me.chkiHadSV = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsNoneVat = New Welvotro.Libs.JS_CheckBox()
        Me.LabelControl40 = New Welvotro.Libs.JS_Label()
        Me.LabelControl39 = New Welvotro.Libs.JS_Label()
        Me.LabelControl38 = New Welvotro.Libs.JS_Label()
        Me.cmbVatAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl37 = New Welvotro.Libs.JS_Label()
        Me.cmbDebtAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl36 = New Welvotro.Libs.JS_Label()
        Me.cldDebtDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.txtDebtObjName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl21 = New Welvotro.Libs.JS_Label()
        Me.btnRate = New Welvotro.Libs.JS_Button()
        Me.txtObjectName = New Welvotro.Libs.JS_TextBox()
        Me.nudOrglRate = New Welvotro.Libs.JS_CalcEdit()
        Me.cmbOrglID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.cmbPaymentID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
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
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtDocumentID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.dgcItem = New Welvotro.Libs.JS_GridControl()
        Me.dgvItem = New Welvotro.Libs.JS_GridView()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.nudFactor = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.btnCalc = New Welvotro.Libs.JS_Button()
        Me.nudFactor1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtUMID3 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtUMID2 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl48 = New Welvotro.Libs.JS_Label()
        Me.txtUMID1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl47 = New Welvotro.Libs.JS_Label()
        Me.txtUMID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl46 = New Welvotro.Libs.JS_Label()
        Me.txtItemID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.pageDoc = New DevExpress.XtraTab.XtraTabPage()
        Me.tabDetail = New DevExpress.XtraTab.XtraTabControl()
        Me.pageAcct = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcAcct = New Welvotro.Libs.JS_GridControl()
        Me.dgvAcct = New Welvotro.Libs.JS_GridView()
        Me.pageCom = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcCom = New Welvotro.Libs.JS_GridControl()
        Me.dgvCom = New Welvotro.Libs.JS_GridView()
        Me.tabCommon = New DevExpress.XtraTab.XtraTabControl()
        Me.pageInv = New DevExpress.XtraTab.XtraTabPage()
        Me.txtInvForm = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl18 = New Welvotro.Libs.JS_Label()
        Me.cmbCostAcctID = New Welvotro.Libs.JS_Combo()
        Me.chkIsVatCost = New Welvotro.Libs.JS_CheckBox()
        Me.JS_GroupControl2 = New Welvotro.Libs.JS_GroupControl()
        Me.txtCusItem = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl35 = New Welvotro.Libs.JS_Label()
        Me.txtCusText = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl34 = New Welvotro.Libs.JS_Label()
        Me.cmbCusNationID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl33 = New Welvotro.Libs.JS_Label()
        Me.txtCusTruck = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl32 = New Welvotro.Libs.JS_Label()
        Me.cldCusDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl31 = New Welvotro.Libs.JS_Label()
        Me.txtCusNo = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl30 = New Welvotro.Libs.JS_Label()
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
        Me.LabelControl17 = New Welvotro.Libs.JS_Label()
        Me.btnWeigh = New Welvotro.Libs.JS_Button()
        Me.txtDevWeigh = New Welvotro.Libs.JS_TextBox()
        Me.slkDevTruckID = New Welvotro.Libs.JS_Search()
        Me.dgvDevTruckID = New Welvotro.Libs.JS_GridView()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.txtDebtID = New Welvotro.Libs.JS_TextBox()
        Me.txtRefID = New Welvotro.Libs.JS_TextButton()
        Me.txtDebtAcctID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.LabelControl22 = New Welvotro.Libs.JS_Label()
        Me.txtDevAddr = New Welvotro.Libs.JS_MemoText()
        Me.txtDevTel = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl16 = New Welvotro.Libs.JS_Label()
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
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTools.SuspendLayout()
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbTool.SuspendLayout()
        CType(Me.grbInherits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbInherits.SuspendLayout()
        CType(Me.txtSIID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSOID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIRID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pageDoc.SuspendLayout()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDetail.SuspendLayout()
        Me.pageAcct.SuspendLayout()
        CType(Me.dgcAcct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAcct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageCom.SuspendLayout()
        CType(Me.dgcCom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCommon.SuspendLayout()
        Me.pageInv.SuspendLayout()
        CType(Me.txtInvForm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCostAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsVatCost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.txtDevWeigh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkDevTruckID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDevTruckID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.txtDebtID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRefID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDebtAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevAddr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        EditorButtonImageOptions1.Image = My.Resources.Resources.left_16x16
        EditorButtonImageOptions2.Image = My.Resources.Resources.up2_16x16
        EditorButtonImageOptions3.Image = My.Resources.Resources.viewsetting_16x16
        EditorButtonImageOptions4.Image = My.Resources.Resources.publicfix_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, EditorButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, EditorButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Setup", False, EditorButtonImageOptions3, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Thiết lập thông số nghiệp vụ", -1, True, Nothing, True, False, True, "Setup", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Button", False, EditorButtonImageOptions4, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Thiết lập mã kho mặc định", -1, True, Nothing, True, False, True, "UDS", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(1070, 729)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "PHIẾU NHẬP TRẢ HÀNG"
        Me.grbList.Value = 0
        '
        'tabList
        '
        Me.tabList.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions5.Image = My.Resources.Resources.upload_16x16
        Me.tabList.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions5, SerializableAppearanceObject1, "Đẩy dữ liệu lên SF", "SF", Nothing)})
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
        Me.dgcList.Location = New System.Drawing.Point(575, 24)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Margin = New System.Windows.Forms.Padding(0)
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(289, 190)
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
        Me.flpTools.Controls.Add(Me.grbInherits)
        Me.flpTools.Location = New System.Drawing.Point(124, 24)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Center
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = False
        Me.flpTools.OwnerControl = Me.pageItem
        Me.flpTools.Size = New System.Drawing.Size(390, 281)
        Me.flpTools.TabIndex = 1
        '
        'grbTool
        '
        Me.grbTool.Controls.Add(Me.btnInvE)
        Me.grbTool.Controls.Add(Me.btnWO)
        Me.grbTool.Controls.Add(Me.btnCom2)
        Me.grbTool.Controls.Add(Me.btnCom1)
        Me.grbTool.Controls.Add(Me.btnDis)
        Me.grbTool.Controls.Add(Me.btnDebtBal)
        Me.grbTool.Controls.Add(Me.btnPrice)
        Me.grbTool.Controls.Add(Me.btnItemBal)
        Me.grbTool.Controls.Add(Me.btnExcel)
        Me.grbTool.Dock = System.Windows.Forms.DockStyle.Right
        Me.grbTool.IsCanEdit = False
        Me.grbTool.Location = New System.Drawing.Point(195, 0)
        Me.grbTool.Name = "grbTool"
        Me.grbTool.Size = New System.Drawing.Size(195, 281)
        Me.grbTool.TabIndex = 1
        Me.grbTool.Text = "Tiện ích"
        Me.grbTool.Value = 0
        '
        'btnInvE
        '
        Me.btnInvE.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInvE.Appearance.Options.UseFont = True
        Me.btnInvE.Appearance.Options.UseTextOptions = True
        Me.btnInvE.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnInvE.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnInvE.ImageOptions.Image = My.Resources.Resources.printviapdf_16x16
        Me.btnInvE.IsCanEdit = False
        Me.btnInvE.Location = New System.Drawing.Point(10, 162)
        Me.btnInvE.MenuStrip = Nothing
        Me.btnInvE.Name = "btnInvE"
        Me.btnInvE.Size = New System.Drawing.Size(173, 23)
        Me.btnInvE.TabIndex = 11
        Me.btnInvE.Text = "Hóa đơn điện tử"
        '
        'btnWO
        '
        Me.btnWO.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnWO.ImageOptions.Image = CType(resources.GetObject("btnWO.ImageOptions.Image"), System.Drawing.Image)
        Me.btnWO.IsCanEdit = False
        Me.btnWO.Location = New System.Drawing.Point(10, 136)
        Me.btnWO.MenuStrip = Nothing
        Me.btnWO.Name = "btnWO"
        Me.btnWO.Size = New System.Drawing.Size(173, 23)
        Me.btnWO.TabIndex = 7
        Me.btnWO.Text = "Giảm trừ nguyên liệu GC"
        '
        'btnCom2
        '
        Me.btnCom2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCom2.Appearance.Options.UseFont = True
        Me.btnCom2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCom2.ImageOptions.Image = My.Resources.Resources.viewsetting_16x16
        Me.btnCom2.IsCanEdit = False
        Me.btnCom2.Location = New System.Drawing.Point(98, 84)
        Me.btnCom2.MenuStrip = Nothing
        Me.btnCom2.Name = "btnCom2"
        Me.btnCom2.Size = New System.Drawing.Size(85, 23)
        Me.btnCom2.TabIndex = 4
        Me.btnCom2.Text = "CPBH 2"
        Me.btnCom2.ToolTip = "Hoa hồng trên tổng phiếu bán"
        '
        'btnCom1
        '
        Me.btnCom1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCom1.Appearance.Options.UseFont = True
        Me.btnCom1.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCom1.ImageOptions.Image = My.Resources.Resources.viewsetting_16x16
        Me.btnCom1.IsCanEdit = False
        Me.btnCom1.Location = New System.Drawing.Point(10, 84)
        Me.btnCom1.MenuStrip = Nothing
        Me.btnCom1.Name = "btnCom1"
        Me.btnCom1.Size = New System.Drawing.Size(85, 23)
        Me.btnCom1.TabIndex = 3
        Me.btnCom1.Text = "CPBH 1"
        Me.btnCom1.ToolTip = "Hoa hồng chi tiết mặt hàng"
        '
        'btnDis
        '
        Me.btnDis.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDis.Appearance.Options.UseFont = True
        Me.btnDis.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnDis.ImageOptions.Image = My.Resources.Resources.viewsetting_16x16
        Me.btnDis.IsCanEdit = False
        Me.btnDis.Location = New System.Drawing.Point(98, 58)
        Me.btnDis.MenuStrip = Nothing
        Me.btnDis.Name = "btnDis"
        Me.btnDis.Size = New System.Drawing.Size(85, 23)
        Me.btnDis.TabIndex = 2
        Me.btnDis.Text = "Tính C.K"
        Me.btnDis.ToolTip = "Tính chiếu khấu ngay:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Chiếu khấu doanh số mặt hàng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Chiết khấu doanh số hóa" &
    " đơn"
        '
        'btnDebtBal
        '
        Me.btnDebtBal.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnDebtBal.ImageOptions.Image = CType(resources.GetObject("btnDebtBal.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDebtBal.IsCanEdit = False
        Me.btnDebtBal.Location = New System.Drawing.Point(98, 110)
        Me.btnDebtBal.MenuStrip = Nothing
        Me.btnDebtBal.Name = "btnDebtBal"
        Me.btnDebtBal.Size = New System.Drawing.Size(85, 23)
        Me.btnDebtBal.TabIndex = 6
        Me.btnDebtBal.Text = "Công nợ"
        Me.btnDebtBal.ToolTip = "Kiểm tra số dư công nợ"
        '
        'btnPrice
        '
        Me.btnPrice.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnPrice.ImageOptions.Image = My.Resources.Resources.viewsetting_16x16
        Me.btnPrice.IsCanEdit = False
        Me.btnPrice.Location = New System.Drawing.Point(10, 58)
        Me.btnPrice.MenuStrip = Nothing
        Me.btnPrice.Name = "btnPrice"
        Me.btnPrice.Size = New System.Drawing.Size(85, 23)
        Me.btnPrice.TabIndex = 1
        Me.btnPrice.Text = "Áp giá bán"
        '
        'btnItemBal
        '
        Me.btnItemBal.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnItemBal.ImageOptions.Image = CType(resources.GetObject("btnItemBal.ImageOptions.Image"), System.Drawing.Image)
        Me.btnItemBal.IsCanEdit = False
        Me.btnItemBal.Location = New System.Drawing.Point(10, 110)
        Me.btnItemBal.MenuStrip = Nothing
        Me.btnItemBal.Name = "btnItemBal"
        Me.btnItemBal.Size = New System.Drawing.Size(85, 23)
        Me.btnItemBal.TabIndex = 5
        Me.btnItemBal.Text = "Tồn kho"
        Me.btnItemBal.ToolTip = "Kiểm tra số dư tồn kho"
        '
        'btnExcel
        '
        Me.btnExcel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnExcel.ImageOptions.Image = My.Resources.Resources.Excel
        Me.btnExcel.IsCanEdit = False
        Me.btnExcel.Location = New System.Drawing.Point(10, 32)
        Me.btnExcel.MenuStrip = Nothing
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(173, 23)
        Me.btnExcel.TabIndex = 0
        Me.btnExcel.Text = "Nhận dữ liệu từ Excel"
        '
        'grbInherits
        '
        Me.grbInherits.Controls.Add(Me.txtSIID)
        Me.grbInherits.Controls.Add(Me.txtSOID)
        Me.grbInherits.Controls.Add(Me.txtIRID)
        Me.grbInherits.Controls.Add(Me.LabelControl44)
        Me.grbInherits.Controls.Add(Me.btnIRID)
        Me.grbInherits.Controls.Add(Me.LabelControl43)
        Me.grbInherits.Controls.Add(Me.btnSIID)
        Me.grbInherits.Controls.Add(Me.LabelControl23)
        Me.grbInherits.Controls.Add(Me.btnSOID)
        Me.grbInherits.Dock = System.Windows.Forms.DockStyle.Left
        Me.grbInherits.IsCanEdit = False
        Me.grbInherits.Location = New System.Drawing.Point(0, 0)
        Me.grbInherits.Name = "grbInherits"
        Me.grbInherits.Size = New System.Drawing.Size(193, 281)
        Me.grbInherits.TabIndex = 0
        Me.grbInherits.Text = "Thừa hưởng dữ liệu"
        Me.grbInherits.Value = 0
        '
        'txtSIID
        '
        Me.txtSIID.EditValue = ""
        Me.txtSIID.EnterMoveNextControl = True
        Me.txtSIID.IsASCII = False
        Me.txtSIID.IsCanEdit = False
        Me.txtSIID.Location = New System.Drawing.Point(10, 50)
        Me.txtSIID.Name = "txtSIID"
        Me.txtSIID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSIID.Size = New System.Drawing.Size(150, 20)
        Me.txtSIID.TabIndex = 0
        '
        'txtSOID
        '
        Me.txtSOID.EditValue = ""
        Me.txtSOID.EnterMoveNextControl = True
        Me.txtSOID.IsASCII = False
        Me.txtSOID.IsCanEdit = False
        Me.txtSOID.Location = New System.Drawing.Point(10, 97)
        Me.txtSOID.Name = "txtSOID"
        Me.txtSOID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSOID.Size = New System.Drawing.Size(150, 20)
        Me.txtSOID.TabIndex = 3
        '
        'txtIRID
        '
        Me.txtIRID.EditValue = ""
        Me.txtIRID.EnterMoveNextControl = True
        Me.txtIRID.IsASCII = False
        Me.txtIRID.IsCanEdit = False
        Me.txtIRID.Location = New System.Drawing.Point(10, 144)
        Me.txtIRID.Name = "txtIRID"
        Me.txtIRID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtIRID.Size = New System.Drawing.Size(150, 20)
        Me.txtIRID.TabIndex = 6
        '
        'LabelControl44
        '
        Me.LabelControl44.Location = New System.Drawing.Point(10, 126)
        Me.LabelControl44.Name = "LabelControl44"
        Me.LabelControl44.Size = New System.Drawing.Size(104, 14)
        Me.LabelControl44.TabIndex = 5
        Me.LabelControl44.Text = "Yêu cầu nhập kho:"
        '
        'btnIRID
        '
        Me.btnIRID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnIRID.ImageOptions.Image = CType(resources.GetObject("btnIRID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnIRID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnIRID.IsCanEdit = False
        Me.btnIRID.Location = New System.Drawing.Point(163, 144)
        Me.btnIRID.MenuStrip = Nothing
        Me.btnIRID.Name = "btnIRID"
        Me.btnIRID.Size = New System.Drawing.Size(20, 20)
        Me.btnIRID.TabIndex = 7
        '
        'LabelControl43
        '
        Me.LabelControl43.Location = New System.Drawing.Point(10, 32)
        Me.LabelControl43.Name = "LabelControl43"
        Me.LabelControl43.Size = New System.Drawing.Size(89, 14)
        Me.LabelControl43.TabIndex = 0
        Me.LabelControl43.Text = "Phiếu bán hàng:"
        '
        'btnSIID
        '
        Me.btnSIID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSIID.ImageOptions.Image = CType(resources.GetObject("btnSIID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSIID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnSIID.IsCanEdit = False
        Me.btnSIID.Location = New System.Drawing.Point(163, 50)
        Me.btnSIID.MenuStrip = Nothing
        Me.btnSIID.Name = "btnSIID"
        Me.btnSIID.Size = New System.Drawing.Size(20, 20)
        Me.btnSIID.TabIndex = 1
        '
        'LabelControl23
        '
        Me.LabelControl23.Location = New System.Drawing.Point(10, 77)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(57, 14)
        Me.LabelControl23.TabIndex = 2
        Me.LabelControl23.Text = "Đơn hàng:"
        '
        'btnSOID
        '
        Me.btnSOID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSOID.ImageOptions.Image = CType(resources.GetObject("btnSOID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSOID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnSOID.IsCanEdit = False
        Me.btnSOID.Location = New System.Drawing.Point(163, 97)
        Me.btnSOID.MenuStrip = Nothing
        Me.btnSOID.Name = "btnSOID"
        Me.btnSOID.Size = New System.Drawing.Size(20, 20)
        Me.btnSOID.TabIndex = 4
        '
        'pageItem
        '
        Me.pageItem.Controls.Add(Me.flpBarcode)
        Me.pageItem.Controls.Add(Me.dgcItem)
        Me.pageItem.Controls.Add(Me.JS_PanelControl1)
        Me.pageItem.Margin = New System.Windows.Forms.Padding(0)
        Me.pageItem.Name = "pageItem"
        Me.pageItem.Padding = New System.Windows.Forms.Padding(1)
        Me.pageItem.Size = New System.Drawing.Size(1060, 409)
        Me.pageItem.Text = "4.Mặt hàng"
        '
        'flpBarcode
        '
        Me.flpBarcode.Controls.Add(Me.BarScan1)
        Me.flpBarcode.Location = New System.Drawing.Point(385, 96)
        Me.flpBarcode.Name = "flpBarcode"
        Me.flpBarcode.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Center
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
        Me.pageGeneral.Controls.Add(Me.slkDeliverID)
        Me.pageGeneral.Controls.Add(Me.slkStaffID)
        Me.pageGeneral.Controls.Add(Me.slkDebtObjID)
        Me.pageGeneral.Controls.Add(Me.slkObjectID)
        Me.pageGeneral.Controls.Add(Me.LabelControl45)
        Me.pageGeneral.Controls.Add(Me.cmbiData)
        Me.pageGeneral.Controls.Add(Me.txtiDataName)
        Me.pageGeneral.Controls.Add(Me.lbliData)
        Me.pageGeneral.Controls.Add(Me.chkiHadSV)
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
        Me.pageGeneral.Size = New System.Drawing.Size(1060, 176)
        Me.pageGeneral.Text = "1.Thông tin chung"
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
        'slkProjID
        '
        Me.slkProjID.EnterMoveNextControl = True
        Me.slkProjID.IsCanEdit = True
        Me.slkProjID.IsMenuHide = False
        Me.slkProjID.Location = New System.Drawing.Point(700, 81)
        Me.slkProjID.Name = "slkProjID"
        Me.slkProjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkProjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkProjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkProjID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkProjID.Properties.NullText = ""
        Me.slkProjID.Properties.PopupView = Me.dgvProjID
        Me.slkProjID.Size = New System.Drawing.Size(88, 20)
        Me.slkProjID.TabIndex = 31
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
        Me.slkCostID.Location = New System.Drawing.Point(700, 127)
        Me.slkCostID.Name = "slkCostID"
        Me.slkCostID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkCostID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkCostID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkCostID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkCostID.Properties.NullText = ""
        Me.slkCostID.Properties.PopupView = Me.dgvCostID
        Me.slkCostID.Size = New System.Drawing.Size(88, 20)
        Me.slkCostID.TabIndex = 35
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
        Me.slkJobID.Location = New System.Drawing.Point(700, 104)
        Me.slkJobID.Name = "slkJobID"
        Me.slkJobID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkJobID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkJobID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkJobID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkJobID.Properties.NullText = ""
        Me.slkJobID.Properties.PopupView = Me.dgvJobID
        Me.slkJobID.Size = New System.Drawing.Size(88, 20)
        Me.slkJobID.TabIndex = 33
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
        Me.txtMemo2.Location = New System.Drawing.Point(421, 104)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemo2.Properties.Appearance.Options.UseFont = True
        Me.txtMemo2.Properties.MaxLength = 250
        Me.txtMemo2.Size = New System.Drawing.Size(190, 43)
        Me.txtMemo2.TabIndex = 24
        Me.txtMemo2.ToolTip = "Nhấn giữ Ctrl+Enter để xuống dòng."
        '
        'txtMemo1
        '
        Me.txtMemo1.EditValue = ""
        Me.txtMemo1.EnterMoveNextControl = True
        Me.txtMemo1.IsCanEdit = True
        Me.txtMemo1.Location = New System.Drawing.Point(103, 104)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemo1.Properties.Appearance.Options.UseFont = True
        Me.txtMemo1.Properties.MaxLength = 250
        Me.txtMemo1.Size = New System.Drawing.Size(312, 43)
        Me.txtMemo1.TabIndex = 23
        Me.txtMemo1.ToolTip = "Nhấn giữ Ctrl+Enter để xuống dòng."
        '
        'slkDeliverID
        '
        Me.slkDeliverID.EnterMoveNextControl = True
        Me.slkDeliverID.IsCanEdit = True
        Me.slkDeliverID.IsMenuHide = False
        Me.slkDeliverID.Location = New System.Drawing.Point(315, 81)
        Me.slkDeliverID.Name = "slkDeliverID"
        Me.slkDeliverID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDeliverID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDeliverID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkDeliverID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkDeliverID.Properties.NullText = ""
        Me.slkDeliverID.Properties.PopupView = Me.dgvDeliverID
        Me.slkDeliverID.Size = New System.Drawing.Size(100, 20)
        Me.slkDeliverID.TabIndex = 19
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
        Me.slkStaffID.Location = New System.Drawing.Point(103, 81)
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
        Me.slkDebtObjID.Location = New System.Drawing.Point(103, 58)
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
        Me.slkObjectID.Location = New System.Drawing.Point(103, 35)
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
        'LabelControl45
        '
        Me.LabelControl45.Location = New System.Drawing.Point(231, 84)
        Me.LabelControl45.Name = "LabelControl45"
        Me.LabelControl45.Size = New System.Drawing.Size(78, 14)
        Me.LabelControl45.TabIndex = 18
        Me.LabelControl45.Text = "Nhân viên GH:"
        '
        'cmbiData
        '
        Me.cmbiData.EditValue = ""
        Me.cmbiData.Enabled = False
        Me.cmbiData.EnterMoveNextControl = True
        Me.cmbiData.IsCanEdit = True
        Me.cmbiData.IsMenuHide = False
        Me.cmbiData.Location = New System.Drawing.Point(892, 12)
        Me.cmbiData.Name = "cmbiData"
        Me.cmbiData.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiData.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiData.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiData.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiData.Properties.NullText = ""
        Me.cmbiData.Size = New System.Drawing.Size(50, 20)
        Me.cmbiData.TabIndex = 37
        Me.cmbiData.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'txtiDataName
        '
        Me.txtiDataName.EditValue = ""
        Me.txtiDataName.Enabled = False
        Me.txtiDataName.EnterMoveNextControl = True
        Me.txtiDataName.IsASCII = False
        Me.txtiDataName.IsCanEdit = False
        Me.txtiDataName.Location = New System.Drawing.Point(944, 12)
        Me.txtiDataName.Name = "txtiDataName"
        Me.txtiDataName.Properties.MaxLength = 200
        Me.txtiDataName.Size = New System.Drawing.Size(120, 20)
        Me.txtiDataName.TabIndex = 38
        '
        'lbliData
        '
        Me.lbliData.Location = New System.Drawing.Point(796, 15)
        Me.lbliData.Name = "lbliData"
        Me.lbliData.Size = New System.Drawing.Size(65, 14)
        Me.lbliData.TabIndex = 36
        Me.lbliData.Text = "Lớp dữ liệu:"
        '
        'chkiHadSV
        '
        Me.chkiHadSV.Enabled = False
        Me.chkiHadSV.EnterMoveNextControl = True
        Me.chkiHadSV.IsCanEdit = False
        Me.chkiHadSV.Location = New System.Drawing.Point(796, 127)
        Me.chkiHadSV.Name = "chkiHadSV"
        Me.chkiHadSV.Properties.AutoHeight = False
        Me.chkiHadSV.Properties.AutoWidth = True
        Me.chkiHadSV.Properties.Caption = "Đã có hóa đơn"
        Me.chkiHadSV.Size = New System.Drawing.Size(103, 20)
        Me.chkiHadSV.TabIndex = 50
        Me.chkiHadSV.Value = 0
        '
        'chkIsNoneVat
        '
        Me.chkIsNoneVat.EnterMoveNextControl = True
        Me.chkIsNoneVat.IsCanEdit = True
        Me.chkIsNoneVat.Location = New System.Drawing.Point(796, 104)
        Me.chkIsNoneVat.Name = "chkIsNoneVat"
        Me.chkIsNoneVat.Properties.AutoHeight = False
        Me.chkIsNoneVat.Properties.AutoWidth = True
        Me.chkIsNoneVat.Properties.Caption = "Xuất hóa đơn sau"
        Me.chkIsNoneVat.Size = New System.Drawing.Size(119, 20)
        Me.chkIsNoneVat.TabIndex = 49
        Me.chkIsNoneVat.Value = 0
        '
        'LabelControl40
        '
        Me.LabelControl40.Location = New System.Drawing.Point(619, 84)
        Me.LabelControl40.Name = "LabelControl40"
        Me.LabelControl40.Size = New System.Drawing.Size(43, 14)
        Me.LabelControl40.TabIndex = 30
        Me.LabelControl40.Text = "Dựa án:"
        '
        'LabelControl39
        '
        Me.LabelControl39.Location = New System.Drawing.Point(619, 130)
        Me.LabelControl39.Name = "LabelControl39"
        Me.LabelControl39.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl39.TabIndex = 34
        Me.LabelControl39.Text = "Mục phí:"
        '
        'LabelControl38
        '
        Me.LabelControl38.Location = New System.Drawing.Point(619, 107)
        Me.LabelControl38.Name = "LabelControl38"
        Me.LabelControl38.Size = New System.Drawing.Size(34, 14)
        Me.LabelControl38.TabIndex = 32
        Me.LabelControl38.Text = "TTCP:"
        '
        'cmbVatAcctID
        '
        Me.cmbVatAcctID.EditValue = ""
        Me.cmbVatAcctID.EnterMoveNextControl = True
        Me.cmbVatAcctID.IsCanEdit = True
        Me.cmbVatAcctID.IsMenuHide = False
        Me.cmbVatAcctID.Location = New System.Drawing.Point(700, 58)
        Me.cmbVatAcctID.Name = "cmbVatAcctID"
        Me.cmbVatAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbVatAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbVatAcctID.Properties.MaxLength = 5
        Me.cmbVatAcctID.Properties.NullText = ""
        Me.cmbVatAcctID.Size = New System.Drawing.Size(88, 20)
        Me.cmbVatAcctID.TabIndex = 29
        Me.cmbVatAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl37
        '
        Me.LabelControl37.Location = New System.Drawing.Point(619, 61)
        Me.LabelControl37.Name = "LabelControl37"
        Me.LabelControl37.Size = New System.Drawing.Size(76, 14)
        Me.LabelControl37.TabIndex = 28
        Me.LabelControl37.Text = "T.K thuế Vat:"
        '
        'cmbDebtAcctID
        '
        Me.cmbDebtAcctID.EditValue = ""
        Me.cmbDebtAcctID.EnterMoveNextControl = True
        Me.cmbDebtAcctID.IsCanEdit = True
        Me.cmbDebtAcctID.IsMenuHide = False
        Me.cmbDebtAcctID.Location = New System.Drawing.Point(700, 35)
        Me.cmbDebtAcctID.Name = "cmbDebtAcctID"
        Me.cmbDebtAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDebtAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDebtAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDebtAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbDebtAcctID.Properties.MaxLength = 5
        Me.cmbDebtAcctID.Properties.NullText = ""
        Me.cmbDebtAcctID.Size = New System.Drawing.Size(88, 20)
        Me.cmbDebtAcctID.TabIndex = 27
        Me.cmbDebtAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl36
        '
        Me.LabelControl36.Location = New System.Drawing.Point(619, 38)
        Me.LabelControl36.Name = "LabelControl36"
        Me.LabelControl36.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl36.TabIndex = 26
        Me.LabelControl36.Text = "T.khoản c.nợ:"
        '
        'cldDebtDate
        '
        Me.cldDebtDate.EditValue = New Date(2016, 7, 5, 0, 0, 0, 0)
        Me.cldDebtDate.EnterMoveNextControl = True
        Me.cldDebtDate.IsCanEdit = True
        Me.cldDebtDate.Location = New System.Drawing.Point(544, 12)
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
        Me.LabelControl12.Location = New System.Drawing.Point(479, 15)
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
        Me.txtDebtObjName.Location = New System.Drawing.Point(225, 58)
        Me.txtDebtObjName.Name = "txtDebtObjName"
        Me.txtDebtObjName.Properties.MaxLength = 200
        Me.txtDebtObjName.Size = New System.Drawing.Size(386, 20)
        Me.txtDebtObjName.TabIndex = 15
        Me.txtDebtObjName.TabStop = False
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(14, 61)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(86, 14)
        Me.LabelControl21.TabIndex = 13
        Me.LabelControl21.Text = "Khách hàng hđ:"
        '
        'btnRate
        '
        Me.btnRate.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnRate.ImageOptions.Image = CType(resources.GetObject("btnRate.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRate.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnRate.IsCanEdit = False
        Me.btnRate.Location = New System.Drawing.Point(1044, 79)
        Me.btnRate.MenuStrip = Nothing
        Me.btnRate.Name = "btnRate"
        Me.btnRate.Size = New System.Drawing.Size(20, 20)
        Me.btnRate.TabIndex = 48
        Me.btnRate.TabStop = False
        '
        'txtObjectName
        '
        Me.txtObjectName.EditValue = ""
        Me.txtObjectName.Enabled = False
        Me.txtObjectName.EnterMoveNextControl = True
        Me.txtObjectName.IsASCII = False
        Me.txtObjectName.IsCanEdit = False
        Me.txtObjectName.Location = New System.Drawing.Point(225, 35)
        Me.txtObjectName.Name = "txtObjectName"
        Me.txtObjectName.Properties.MaxLength = 200
        Me.txtObjectName.Size = New System.Drawing.Size(386, 20)
        Me.txtObjectName.TabIndex = 12
        Me.txtObjectName.TabStop = False
        '
        'nudOrglRate
        '
        Me.nudOrglRate.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudOrglRate.EnterMoveNextControl = True
        Me.nudOrglRate.FormatString = "N0"
        Me.nudOrglRate.IsCanEdit = True
        Me.nudOrglRate.Location = New System.Drawing.Point(944, 81)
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
        Me.nudOrglRate.TabIndex = 47
        '
        'cmbOrglID
        '
        Me.cmbOrglID.EditValue = ""
        Me.cmbOrglID.Enabled = False
        Me.cmbOrglID.EnterMoveNextControl = True
        Me.cmbOrglID.IsCanEdit = True
        Me.cmbOrglID.IsMenuHide = False
        Me.cmbOrglID.Location = New System.Drawing.Point(892, 81)
        Me.cmbOrglID.Name = "cmbOrglID"
        Me.cmbOrglID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOrglID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOrglID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbOrglID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbOrglID.Properties.NullText = ""
        Me.cmbOrglID.Size = New System.Drawing.Size(50, 20)
        Me.cmbOrglID.TabIndex = 46
        Me.cmbOrglID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(796, 84)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl6.TabIndex = 45
        Me.LabelControl6.Text = "Mã nguyên tệ:"
        '
        'cmbPaymentID
        '
        Me.cmbPaymentID.EditValue = ""
        Me.cmbPaymentID.EnterMoveNextControl = True
        Me.cmbPaymentID.IsCanEdit = True
        Me.cmbPaymentID.IsMenuHide = False
        Me.cmbPaymentID.Location = New System.Drawing.Point(511, 81)
        Me.cmbPaymentID.Name = "cmbPaymentID"
        Me.cmbPaymentID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPaymentID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPaymentID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPaymentID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPaymentID.Properties.MaxLength = 20
        Me.cmbPaymentID.Properties.NullText = ""
        Me.cmbPaymentID.Size = New System.Drawing.Size(100, 20)
        Me.cmbPaymentID.TabIndex = 21
        Me.cmbPaymentID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(421, 84)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl10.TabIndex = 20
        Me.LabelControl10.Text = "Đ.khoản t.toán:"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(14, 84)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl5.TabIndex = 16
        Me.LabelControl5.Text = "Nhân viên BH:"
        '
        'txtiAppName
        '
        Me.txtiAppName.EditValue = ""
        Me.txtiAppName.Enabled = False
        Me.txtiAppName.EnterMoveNextControl = True
        Me.txtiAppName.IsASCII = False
        Me.txtiAppName.IsCanEdit = False
        Me.txtiAppName.Location = New System.Drawing.Point(944, 35)
        Me.txtiAppName.Name = "txtiAppName"
        Me.txtiAppName.Properties.MaxLength = 200
        Me.txtiAppName.Size = New System.Drawing.Size(120, 20)
        Me.txtiAppName.TabIndex = 41
        '
        'btnAutoID
        '
        Me.btnAutoID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAutoID.ImageOptions.Image = CType(resources.GetObject("btnAutoID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAutoID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAutoID.IsCanEdit = False
        Me.btnAutoID.Location = New System.Drawing.Point(225, 12)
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
        Me.txtMRowID.Location = New System.Drawing.Point(14, 129)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.MaxLength = 20
        Me.txtMRowID.Properties.ReadOnly = True
        Me.txtMRowID.Size = New System.Drawing.Size(30, 20)
        Me.txtMRowID.TabIndex = 25
        Me.txtMRowID.TabStop = False
        '
        'cldDocumentDate
        '
        Me.cldDocumentDate.EditValue = New Date(2016, 6, 27, 0, 0, 0, 0)
        Me.cldDocumentDate.EnterMoveNextControl = True
        Me.cldDocumentDate.IsCanEdit = True
        Me.cldDocumentDate.Location = New System.Drawing.Point(315, 12)
        Me.cldDocumentDate.Name = "cldDocumentDate"
        Me.cldDocumentDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDocumentDate.Size = New System.Drawing.Size(90, 20)
        Me.cldDocumentDate.TabIndex = 4
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(251, 15)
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
        Me.txtiClosedName.Location = New System.Drawing.Point(944, 58)
        Me.txtiClosedName.Name = "txtiClosedName"
        Me.txtiClosedName.Properties.MaxLength = 200
        Me.txtiClosedName.Size = New System.Drawing.Size(120, 20)
        Me.txtiClosedName.TabIndex = 44
        '
        'cmbiClosed
        '
        Me.cmbiClosed.EditValue = ""
        Me.cmbiClosed.Enabled = False
        Me.cmbiClosed.EnterMoveNextControl = True
        Me.cmbiClosed.IsCanEdit = False
        Me.cmbiClosed.IsMenuHide = False
        Me.cmbiClosed.Location = New System.Drawing.Point(892, 58)
        Me.cmbiClosed.Name = "cmbiClosed"
        Me.cmbiClosed.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiClosed.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiClosed.Properties.NullText = ""
        Me.cmbiClosed.Size = New System.Drawing.Size(50, 20)
        Me.cmbiClosed.TabIndex = 43
        Me.cmbiClosed.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(796, 38)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl8.TabIndex = 39
        Me.LabelControl8.Text = "T.trạng x.duyệt:"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(796, 61)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl7.TabIndex = 42
        Me.LabelControl7.Text = "Trạng thái c.từ:"
        '
        'cmbiApp
        '
        Me.cmbiApp.EditValue = ""
        Me.cmbiApp.Enabled = False
        Me.cmbiApp.EnterMoveNextControl = True
        Me.cmbiApp.IsCanEdit = False
        Me.cmbiApp.IsMenuHide = False
        Me.cmbiApp.Location = New System.Drawing.Point(892, 35)
        Me.cmbiApp.Name = "cmbiApp"
        Me.cmbiApp.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiApp.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiApp.Properties.NullText = ""
        Me.cmbiApp.Size = New System.Drawing.Size(50, 20)
        Me.cmbiApp.TabIndex = 40
        Me.cmbiApp.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'cmbBranchID
        '
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(700, 12)
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(88, 20)
        Me.cmbBranchID.TabIndex = 9
        Me.cmbBranchID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(654, 15)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl4.TabIndex = 8
        Me.LabelControl4.Text = "Đơn vị:"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(14, 108)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl2.TabIndex = 22
        Me.LabelControl2.Text = "Diễn giải:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(14, 38)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(86, 14)
        Me.LabelControl1.TabIndex = 10
        Me.LabelControl1.Text = "Khách hàng gd:"
        '
        'txtDocumentID
        '
        Me.txtDocumentID.EditValue = ""
        Me.txtDocumentID.EnterMoveNextControl = True
        Me.txtDocumentID.IsASCII = True
        Me.txtDocumentID.IsCanEdit = True
        Me.txtDocumentID.Location = New System.Drawing.Point(103, 12)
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
        'dgcItem
        '
        Me.dgcItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcItem.Location = New System.Drawing.Point(1, 1)
        Me.dgcItem.MainView = Me.dgvItem
        Me.dgcItem.Name = "dgcItem"
        Me.dgcItem.Size = New System.Drawing.Size(1058, 377)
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
        Me.JS_PanelControl1.Controls.Add(Me.nudFactor)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.btnCalc)
        Me.JS_PanelControl1.Controls.Add(Me.nudFactor1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl48)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl47)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl46)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(1, 378)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1058, 30)
        Me.JS_PanelControl1.TabIndex = 1
        Me.JS_PanelControl1.Value = 0
        '
        'nudFactor
        '
        Me.nudFactor.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor.Enabled = False
        Me.nudFactor.EnterMoveNextControl = True
        Me.nudFactor.FormatString = "N4"
        Me.nudFactor.IsCanEdit = False
        Me.nudFactor.Location = New System.Drawing.Point(755, 5)
        Me.nudFactor.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor.Name = "nudFactor"
        Me.nudFactor.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFactor.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFactor.Properties.Appearance.Options.UseFont = True
        Me.nudFactor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFactor.Properties.DisplayFormat.FormatString = "N4"
        Me.nudFactor.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor.Properties.EditFormat.FormatString = "N4"
        Me.nudFactor.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor.Properties.ReadOnly = True
        Me.nudFactor.Properties.ShowCloseButton = True
        Me.nudFactor.Size = New System.Drawing.Size(120, 20)
        Me.nudFactor.TabIndex = 11
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(683, 8)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label3.TabIndex = 10
        Me.JS_Label3.Text = "Hệ số 1->2:"
        '
        'btnCalc
        '
        Me.btnCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Appearance.Options.UseFont = True
        Me.btnCalc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalc.IsCanEdit = False
        Me.btnCalc.Location = New System.Drawing.Point(1076, 5)
        Me.btnCalc.MenuStrip = Nothing
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(24, 20)
        Me.btnCalc.TabIndex = 14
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
        Me.nudFactor1.Location = New System.Drawing.Point(950, 5)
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
        Me.nudFactor1.TabIndex = 13
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(878, 8)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label2.TabIndex = 12
        Me.JS_Label2.Text = "Hệ số 1->2:"
        '
        'txtUMID3
        '
        Me.txtUMID3.EditValue = ""
        Me.txtUMID3.Enabled = False
        Me.txtUMID3.EnterMoveNextControl = True
        Me.txtUMID3.IsASCII = False
        Me.txtUMID3.IsCanEdit = True
        Me.txtUMID3.Location = New System.Drawing.Point(619, 5)
        Me.txtUMID3.Name = "txtUMID3"
        Me.txtUMID3.Properties.MaxLength = 200
        Me.txtUMID3.Properties.ReadOnly = True
        Me.txtUMID3.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID3.TabIndex = 9
        Me.txtUMID3.TabStop = False
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(574, 8)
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
        Me.txtUMID2.Location = New System.Drawing.Point(508, 5)
        Me.txtUMID2.Name = "txtUMID2"
        Me.txtUMID2.Properties.MaxLength = 200
        Me.txtUMID2.Properties.ReadOnly = True
        Me.txtUMID2.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID2.TabIndex = 7
        Me.txtUMID2.TabStop = False
        '
        'LabelControl48
        '
        Me.LabelControl48.Location = New System.Drawing.Point(463, 8)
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
        Me.txtUMID1.Location = New System.Drawing.Point(397, 5)
        Me.txtUMID1.Name = "txtUMID1"
        Me.txtUMID1.Properties.MaxLength = 200
        Me.txtUMID1.Properties.ReadOnly = True
        Me.txtUMID1.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID1.TabIndex = 5
        Me.txtUMID1.TabStop = False
        '
        'LabelControl47
        '
        Me.LabelControl47.Location = New System.Drawing.Point(352, 8)
        Me.LabelControl47.Name = "LabelControl47"
        Me.LabelControl47.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl47.TabIndex = 4
        Me.LabelControl47.Text = "ĐVT 1:"
        '
        'txtUMID
        '
        Me.txtUMID.EditValue = ""
        Me.txtUMID.Enabled = False
        Me.txtUMID.EnterMoveNextControl = True
        Me.txtUMID.IsASCII = False
        Me.txtUMID.IsCanEdit = True
        Me.txtUMID.Location = New System.Drawing.Point(286, 5)
        Me.txtUMID.Name = "txtUMID"
        Me.txtUMID.Properties.MaxLength = 200
        Me.txtUMID.Properties.ReadOnly = True
        Me.txtUMID.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID.TabIndex = 3
        Me.txtUMID.TabStop = False
        '
        'LabelControl46
        '
        Me.LabelControl46.Location = New System.Drawing.Point(228, 8)
        Me.LabelControl46.Name = "LabelControl46"
        Me.LabelControl46.Size = New System.Drawing.Size(52, 14)
        Me.LabelControl46.TabIndex = 2
        Me.LabelControl46.Text = "ĐVT bán:"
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
        Me.txtItemID.Size = New System.Drawing.Size(150, 20)
        Me.txtItemID.TabIndex = 1
        Me.txtItemID.TabStop = False
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(13, 8)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl3.TabIndex = 0
        Me.LabelControl3.Text = "Mặt hàng:"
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
        EditorButtonImageOptions6.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.tabDetail.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Tiện ích", -1, True, True, EditorButtonImageOptions6, SerializableAppearanceObject2, "", "Tool", Nothing)})
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(1, 203)
        Me.tabDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageItem
        Me.tabDetail.Size = New System.Drawing.Size(1062, 435)
        Me.tabDetail.TabIndex = 1
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageItem, Me.pageAcct, Me.pageCom})
        '
        'pageAcct
        '
        Me.pageAcct.Controls.Add(Me.dgcAcct)
        Me.pageAcct.Name = "pageAcct"
        Me.pageAcct.Size = New System.Drawing.Size(1060, 409)
        Me.pageAcct.Text = "5.Hạch toán"
        '
        'dgcAcct
        '
        Me.dgcAcct.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcAcct.Location = New System.Drawing.Point(0, 0)
        Me.dgcAcct.MainView = Me.dgvAcct
        Me.dgcAcct.Name = "dgcAcct"
        Me.dgcAcct.Size = New System.Drawing.Size(1060, 409)
        Me.dgcAcct.TabIndex = 1
        Me.dgcAcct.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvAcct})
        '
        'dgvAcct
        '
        Me.dgvAcct.GridControl = Me.dgcAcct
        Me.dgvAcct.Name = "dgvAcct"
        '
        'pageCom
        '
        Me.pageCom.Controls.Add(Me.dgcCom)
        Me.pageCom.Name = "pageCom"
        Me.pageCom.Size = New System.Drawing.Size(1060, 409)
        Me.pageCom.Text = "6.Chi phí bán hàng"
        Me.pageCom.Tooltip = "Hoa hồng bán hàng"
        '
        'dgcCom
        '
        Me.dgcCom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcCom.Location = New System.Drawing.Point(0, 0)
        Me.dgcCom.MainView = Me.dgvCom
        Me.dgcCom.Name = "dgcCom"
        Me.dgcCom.Size = New System.Drawing.Size(1060, 409)
        Me.dgcCom.TabIndex = 3
        Me.dgcCom.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvCom})
        '
        'dgvCom
        '
        Me.dgvCom.GridControl = Me.dgcCom
        Me.dgvCom.Name = "dgvCom"
        '
        'tabCommon
        '
        Me.tabCommon.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions7.Image = CType(resources.GetObject("EditorButtonImageOptions3.Image"), System.Drawing.Image)
        EditorButtonImageOptions8.Image = My.Resources.Resources.weightedpies_16x16
        EditorButtonImageOptions9.Image = My.Resources.Resources.createfromselection_16x16
        Me.tabCommon.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions7, SerializableAppearanceObject3, "Quét mã vạch đóng gói", "BC", Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions8, SerializableAppearanceObject4, "Cấp mã định danh (F10)", "SS", Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions9, SerializableAppearanceObject5, "Quét mã định danh (F12)", "SB", Nothing)})
        Me.tabCommon.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabCommon.Location = New System.Drawing.Point(1, 1)
        Me.tabCommon.Margin = New System.Windows.Forms.Padding(0)
        Me.tabCommon.MultiLine = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabCommon.Name = "tabCommon"
        Me.tabCommon.RightToLeftLayout = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabCommon.SelectedTabPage = Me.pageGeneral
        Me.tabCommon.Size = New System.Drawing.Size(1062, 202)
        Me.tabCommon.TabIndex = 0
        Me.tabCommon.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGeneral, Me.pageInv, Me.pageDev})
        '
        'pageInv
        '
        Me.pageInv.AutoScroll = True
        Me.pageInv.Controls.Add(Me.txtInvForm)
        Me.pageInv.Controls.Add(Me.LabelControl18)
        Me.pageInv.Controls.Add(Me.cmbCostAcctID)
        Me.pageInv.Controls.Add(Me.chkIsVatCost)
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
        Me.pageInv.Name = "pageInv"
        Me.pageInv.Size = New System.Drawing.Size(1060, 176)
        Me.pageInv.Text = "2.Thông tin hóa đơn"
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
        Me.txtInvForm.Properties.MaxLength = 15
        Me.txtInvForm.Size = New System.Drawing.Size(90, 20)
        Me.txtInvForm.TabIndex = 1
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(14, 13)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(99, 14)
        Me.LabelControl18.TabIndex = 0
        Me.LabelControl18.Text = "Mẫu - ký hiệu h.đ:"
        '
        'cmbCostAcctID
        '
        Me.cmbCostAcctID.EditValue = ""
        Me.cmbCostAcctID.EnterMoveNextControl = True
        Me.cmbCostAcctID.IsCanEdit = True
        Me.cmbCostAcctID.IsMenuHide = False
        Me.cmbCostAcctID.Location = New System.Drawing.Point(491, 102)
        Me.cmbCostAcctID.Name = "cmbCostAcctID"
        Me.cmbCostAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCostAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCostAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbCostAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbCostAcctID.Properties.MaxLength = 5
        Me.cmbCostAcctID.Properties.NullText = ""
        Me.cmbCostAcctID.Size = New System.Drawing.Size(95, 20)
        Me.cmbCostAcctID.TabIndex = 18
        Me.cmbCostAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'chkIsVatCost
        '
        Me.chkIsVatCost.EnterMoveNextControl = True
        Me.chkIsVatCost.IsCanEdit = True
        Me.chkIsVatCost.Location = New System.Drawing.Point(314, 102)
        Me.chkIsVatCost.Name = "chkIsVatCost"
        Me.chkIsVatCost.Properties.AutoHeight = False
        Me.chkIsVatCost.Properties.AutoWidth = True
        Me.chkIsVatCost.Properties.Caption = "Không thu tiền thuế GTGT"
        Me.chkIsVatCost.Size = New System.Drawing.Size(172, 20)
        Me.chkIsVatCost.TabIndex = 17
        Me.chkIsVatCost.Value = 0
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
        Me.JS_GroupControl2.Location = New System.Drawing.Point(595, 10)
        Me.JS_GroupControl2.Name = "JS_GroupControl2"
        Me.JS_GroupControl2.Size = New System.Drawing.Size(403, 135)
        Me.JS_GroupControl2.TabIndex = 21
        Me.JS_GroupControl2.Text = "Tờ khai hải quan:"
        Me.JS_GroupControl2.Value = 0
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
        Me.txtCusItem.Size = New System.Drawing.Size(304, 20)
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
        Me.txtCusText.Size = New System.Drawing.Size(304, 20)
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
        Me.cmbCusNationID.Location = New System.Drawing.Point(289, 50)
        Me.cmbCusNationID.Name = "cmbCusNationID"
        Me.cmbCusNationID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCusNationID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCusNationID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbCusNationID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbCusNationID.Properties.MaxLength = 20
        Me.cmbCusNationID.Properties.NullText = ""
        Me.cmbCusNationID.Size = New System.Drawing.Size(100, 20)
        Me.cmbCusNationID.TabIndex = 7
        Me.cmbCusNationID.ToolTip = "Khách hàng giao dịch"
        '
        'LabelControl33
        '
        Me.LabelControl33.Location = New System.Drawing.Point(191, 53)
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
        Me.txtCusTruck.Size = New System.Drawing.Size(100, 20)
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
        Me.cldCusDate.Location = New System.Drawing.Point(289, 27)
        Me.cldCusDate.Name = "cldCusDate"
        Me.cldCusDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldCusDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldCusDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldCusDate.Size = New System.Drawing.Size(100, 20)
        Me.cldCusDate.TabIndex = 3
        '
        'LabelControl31
        '
        Me.LabelControl31.Location = New System.Drawing.Point(191, 30)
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
        Me.txtCusNo.Properties.MaxLength = 15
        Me.txtCusNo.Size = New System.Drawing.Size(100, 20)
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
        Me.txtInvRemark.Location = New System.Drawing.Point(121, 125)
        Me.txtInvRemark.Name = "txtInvRemark"
        Me.txtInvRemark.Properties.MaxLength = 250
        Me.txtInvRemark.Size = New System.Drawing.Size(465, 20)
        Me.txtInvRemark.TabIndex = 20
        '
        'LabelControl29
        '
        Me.LabelControl29.Location = New System.Drawing.Point(16, 128)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(102, 14)
        Me.LabelControl29.TabIndex = 19
        Me.LabelControl29.Text = "Mặt hàng, dịch vụ:"
        '
        'txtInvMode
        '
        Me.txtInvMode.EditValue = ""
        Me.txtInvMode.EnterMoveNextControl = True
        Me.txtInvMode.IsASCII = False
        Me.txtInvMode.IsCanEdit = True
        Me.txtInvMode.Location = New System.Drawing.Point(443, 79)
        Me.txtInvMode.Name = "txtInvMode"
        Me.txtInvMode.Properties.MaxLength = 100
        Me.txtInvMode.Size = New System.Drawing.Size(143, 20)
        Me.txtInvMode.TabIndex = 14
        '
        'LabelControl28
        '
        Me.LabelControl28.Location = New System.Drawing.Point(314, 82)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(123, 14)
        Me.LabelControl28.TabIndex = 13
        Me.LabelControl28.Text = "Hình thức thanh toán:"
        '
        'txtInvBuyer
        '
        Me.txtInvBuyer.EditValue = ""
        Me.txtInvBuyer.EnterMoveNextControl = True
        Me.txtInvBuyer.IsASCII = False
        Me.txtInvBuyer.IsCanEdit = True
        Me.txtInvBuyer.Location = New System.Drawing.Point(121, 102)
        Me.txtInvBuyer.Name = "txtInvBuyer"
        Me.txtInvBuyer.Properties.MaxLength = 50
        Me.txtInvBuyer.Size = New System.Drawing.Size(187, 20)
        Me.txtInvBuyer.TabIndex = 16
        '
        'LabelControl27
        '
        Me.LabelControl27.Location = New System.Drawing.Point(14, 105)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(94, 14)
        Me.LabelControl27.TabIndex = 15
        Me.LabelControl27.Text = "Người mua hàng:"
        '
        'txtInvCode
        '
        Me.txtInvCode.EditValue = ""
        Me.txtInvCode.EnterMoveNextControl = True
        Me.txtInvCode.IsASCII = False
        Me.txtInvCode.IsCanEdit = True
        Me.txtInvCode.Location = New System.Drawing.Point(121, 79)
        Me.txtInvCode.Name = "txtInvCode"
        Me.txtInvCode.Properties.MaxLength = 15
        Me.txtInvCode.Size = New System.Drawing.Size(187, 20)
        Me.txtInvCode.TabIndex = 12
        '
        'LabelControl26
        '
        Me.LabelControl26.Location = New System.Drawing.Point(14, 82)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl26.TabIndex = 11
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
        Me.txtInvAddr.Size = New System.Drawing.Size(465, 20)
        Me.txtInvAddr.TabIndex = 10
        '
        'LabelControl25
        '
        Me.LabelControl25.Location = New System.Drawing.Point(14, 59)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl25.TabIndex = 9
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
        Me.txtInvName.Size = New System.Drawing.Size(465, 20)
        Me.txtInvName.TabIndex = 8
        '
        'LabelControl24
        '
        Me.LabelControl24.Location = New System.Drawing.Point(14, 36)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(96, 14)
        Me.LabelControl24.TabIndex = 7
        Me.LabelControl24.Text = "Đơn vị mua hàng:"
        '
        'cldInvDate
        '
        Me.cldInvDate.EditValue = Nothing
        Me.cldInvDate.EnterMoveNextControl = True
        Me.cldInvDate.IsCanEdit = True
        Me.cldInvDate.Location = New System.Drawing.Point(486, 10)
        Me.cldInvDate.Name = "cldInvDate"
        Me.cldInvDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldInvDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldInvDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldInvDate.Size = New System.Drawing.Size(100, 20)
        Me.cldInvDate.TabIndex = 6
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(431, 13)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl20.TabIndex = 5
        Me.LabelControl20.Text = "Ngày hđ:"
        '
        'txtInvNo
        '
        Me.txtInvNo.EditValue = ""
        Me.txtInvNo.EnterMoveNextControl = True
        Me.txtInvNo.IsASCII = False
        Me.txtInvNo.IsCanEdit = True
        Me.txtInvNo.Location = New System.Drawing.Point(325, 10)
        Me.txtInvNo.Name = "txtInvNo"
        Me.txtInvNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInvNo.Properties.MaxLength = 15
        Me.txtInvNo.Size = New System.Drawing.Size(100, 20)
        Me.txtInvNo.TabIndex = 4
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(283, 13)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(36, 14)
        Me.LabelControl19.TabIndex = 3
        Me.LabelControl19.Text = "Số hđ:"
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
        Me.txtInvSeri.Properties.MaxLength = 15
        Me.txtInvSeri.Size = New System.Drawing.Size(60, 20)
        Me.txtInvSeri.TabIndex = 2
        '
        'pageDev
        '
        Me.pageDev.AutoScroll = True
        Me.pageDev.Controls.Add(Me.LabelControl17)
        Me.pageDev.Controls.Add(Me.btnWeigh)
        Me.pageDev.Controls.Add(Me.txtDevWeigh)
        Me.pageDev.Controls.Add(Me.slkDevTruckID)
        Me.pageDev.Controls.Add(Me.JS_GroupControl1)
        Me.pageDev.Controls.Add(Me.LabelControl22)
        Me.pageDev.Controls.Add(Me.txtDevAddr)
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
        Me.pageDev.Size = New System.Drawing.Size(1060, 176)
        Me.pageDev.Text = "3.Thông tin giao nhận"
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(14, 13)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(92, 14)
        Me.LabelControl17.TabIndex = 0
        Me.LabelControl17.Text = "Số phiếu cân xe:"
        '
        'btnWeigh
        '
        Me.btnWeigh.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWeigh.Appearance.Options.UseFont = True
        Me.btnWeigh.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnWeigh.ImageOptions.Image = My.Resources.Resources.salesreport_16x16
        Me.btnWeigh.IsCanEdit = False
        Me.btnWeigh.Location = New System.Drawing.Point(273, 10)
        Me.btnWeigh.MenuStrip = Nothing
        Me.btnWeigh.Name = "btnWeigh"
        Me.btnWeigh.Size = New System.Drawing.Size(20, 20)
        Me.btnWeigh.TabIndex = 2
        Me.btnWeigh.Text = "Thông tin giao hàng"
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
        Me.txtDevWeigh.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDevWeigh.Properties.MaxLength = 20
        Me.txtDevWeigh.Size = New System.Drawing.Size(154, 20)
        Me.txtDevWeigh.TabIndex = 1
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
        Me.slkDevTruckID.Properties.ShowNullValuePrompt = CType(5, DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.slkDevTruckID.Properties.ValidateOnEnterKey = True
        Me.slkDevTruckID.Size = New System.Drawing.Size(177, 20)
        Me.slkDevTruckID.TabIndex = 4
        '
        'dgvDevTruckID
        '
        Me.dgvDevTruckID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvDevTruckID.Name = "dgvDevTruckID"
        Me.dgvDevTruckID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvDevTruckID.OptionsView.ShowGroupPanel = False
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.txtDebtID)
        Me.JS_GroupControl1.Controls.Add(Me.txtRefID)
        Me.JS_GroupControl1.Controls.Add(Me.txtDebtAcctID)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label4)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label5)
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(592, 56)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(250, 89)
        Me.JS_GroupControl1.TabIndex = 15
        Me.JS_GroupControl1.Text = "C.từ c.nợ (cho hạch toán c.nợ khác)"
        Me.JS_GroupControl1.Value = 0
        '
        'txtDebtID
        '
        Me.txtDebtID.EditValue = ""
        Me.txtDebtID.Enabled = False
        Me.txtDebtID.EnterMoveNextControl = True
        Me.txtDebtID.IsASCII = False
        Me.txtDebtID.IsCanEdit = False
        Me.txtDebtID.Location = New System.Drawing.Point(225, 30)
        Me.txtDebtID.Name = "txtDebtID"
        Me.txtDebtID.Properties.MaxLength = 100
        Me.txtDebtID.Size = New System.Drawing.Size(0, 20)
        Me.txtDebtID.TabIndex = 4
        '
        'txtRefID
        '
        Me.txtRefID.EditValue = ""
        Me.txtRefID.EnterMoveNextControl = True
        Me.txtRefID.IsASCII = False
        Me.txtRefID.IsCanEdit = True
        Me.txtRefID.Location = New System.Drawing.Point(101, 30)
        Me.txtRefID.Name = "txtRefID"
        Me.txtRefID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRefID.Properties.Appearance.Options.UseFont = True
        Me.txtRefID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtRefID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRefID.Properties.TextEditStyle = CType(2, DevExpress.XtraEditors.Controls.TextEditStyles)
        Me.txtRefID.Size = New System.Drawing.Size(120, 20)
        Me.txtRefID.TabIndex = 1
        '
        'txtDebtAcctID
        '
        Me.txtDebtAcctID.EditValue = ""
        Me.txtDebtAcctID.Enabled = False
        Me.txtDebtAcctID.EnterMoveNextControl = True
        Me.txtDebtAcctID.IsASCII = False
        Me.txtDebtAcctID.IsCanEdit = False
        Me.txtDebtAcctID.Location = New System.Drawing.Point(101, 53)
        Me.txtDebtAcctID.Name = "txtDebtAcctID"
        Me.txtDebtAcctID.Properties.MaxLength = 100
        Me.txtDebtAcctID.Size = New System.Drawing.Size(120, 20)
        Me.txtDebtAcctID.TabIndex = 3
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(10, 56)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(85, 14)
        Me.JS_Label4.TabIndex = 2
        Me.JS_Label4.Text = "Tài khoản c.nợ:"
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(10, 33)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(77, 14)
        Me.JS_Label5.TabIndex = 0
        Me.JS_Label5.Text = "C.từ công nợ:"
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
        'txtDevTel
        '
        Me.txtDevTel.EditValue = ""
        Me.txtDevTel.EnterMoveNextControl = True
        Me.txtDevTel.IsASCII = False
        Me.txtDevTel.IsCanEdit = True
        Me.txtDevTel.Location = New System.Drawing.Point(116, 125)
        Me.txtDevTel.Name = "txtDevTel"
        Me.txtDevTel.Properties.MaxLength = 50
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
        Me.txtDevReceiver.Properties.MaxLength = 50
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
        Me.txtDevDriver.Properties.MaxLength = 50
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
        Me.txtDevShipper.Properties.MaxLength = 50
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
        'SM_frmReturn
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "SM_frmReturn"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Phiếu nhập trả hàng"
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
        CType(Me.txtSIID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSOID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIRID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageItem.ResumeLayout(False)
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
        CType(Me.slkDeliverID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDeliverID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkStaffID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvStaffID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkDebtObjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDebtObjID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkObjectID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvObjectID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiDataName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkiHadSV.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsNoneVat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVatAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDebtAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDebtDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDebtDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDebtObjName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.nudFactor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFactor1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDoc.ResumeLayout(False)
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDetail.ResumeLayout(False)
        Me.pageAcct.ResumeLayout(False)
        CType(Me.dgcAcct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAcct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageCom.ResumeLayout(False)
        CType(Me.dgcCom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCommon.ResumeLayout(False)
        Me.pageInv.ResumeLayout(False)
        Me.pageInv.PerformLayout()
        CType(Me.txtInvForm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCostAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsVatCost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.txtDevWeigh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkDevTruckID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDevTruckID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.txtDebtID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRefID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDebtAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevAddr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevTel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevReceiver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevDriver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevShipper.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
