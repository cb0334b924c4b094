Partial Class OM_frmOrder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OM_frmOrder))
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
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
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.tabList = New DevExpress.XtraTab.XtraTabControl()
        Me.pageList = New DevExpress.XtraTab.XtraTabPage()
        Me.flpTools = New DevExpress.Utils.FlyoutPanel()
        Me.grbTool = New Welvotro.Libs.JS_GroupControl()
        Me.btnReCalcM = New Welvotro.Libs.JS_Button()
        Me.btnCalcM2 = New Welvotro.Libs.JS_Button()
        Me.btnPrice = New Welvotro.Libs.JS_Button()
        Me.btnSumM = New Welvotro.Libs.JS_Button()
        Me.btnSumF = New Welvotro.Libs.JS_Button()
        Me.btnExcel = New Welvotro.Libs.JS_Button()
        Me.btnItemBal = New Welvotro.Libs.JS_Button()
        Me.grbBarcode = New Welvotro.Libs.JS_GroupControl()
        Me.btnCSO = New Welvotro.Libs.JS_Button()
        Me.txtMRID = New Welvotro.Libs.JS_TextButton()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.btnMRID = New Welvotro.Libs.JS_Button()
        Me.txtMPID = New Welvotro.Libs.JS_TextButton()
        Me.LabelControl23 = New Welvotro.Libs.JS_Label()
        Me.btnMPID = New Welvotro.Libs.JS_Button()
        Me.pageF = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcItemF = New Welvotro.Libs.JS_GridControl()
        Me.dgbItemF = New Welvotro.Libs.JS_GridBand()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.nudFFactor3 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label12 = New Welvotro.Libs.JS_Label()
        Me.txtFUMID3 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label11 = New Welvotro.Libs.JS_Label()
        Me.nudFFactor = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label10 = New Welvotro.Libs.JS_Label()
        Me.btnCalcF = New Welvotro.Libs.JS_Button()
        Me.nudFFactor1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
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
        Me.dgvItemS = New Welvotro.Libs.JS_GridBand()
        Me.JS_PanelControl2 = New Welvotro.Libs.JS_PanelControl()
        Me.nudSFactor3 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label14 = New Welvotro.Libs.JS_Label()
        Me.txtSUMID3 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label13 = New Welvotro.Libs.JS_Label()
        Me.btnCalcS = New Welvotro.Libs.JS_Button()
        Me.nudSFactor1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtSUMID2 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtSUMID1 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtSItemID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.pageM = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcItemM = New Welvotro.Libs.JS_GridControl()
        Me.dgvItemM = New Welvotro.Libs.JS_GridBand()
        Me.JS_PanelControl3 = New Welvotro.Libs.JS_PanelControl()
        Me.nudMFactor3 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label16 = New Welvotro.Libs.JS_Label()
        Me.txtMUMID3 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label15 = New Welvotro.Libs.JS_Label()
        Me.btnCalcM = New Welvotro.Libs.JS_Button()
        Me.nudMFactor1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.txtMUMID2 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.txtMUMID1 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.txtMItemID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label9 = New Welvotro.Libs.JS_Label()
        Me.tabEntry = New DevExpress.XtraTab.XtraTabControl()
        Me.pageGeneral = New DevExpress.XtraTab.XtraTabPage()
        Me.prgMF = New DevExpress.XtraEditors.ProgressBarControl()
        Me.txtMemo2 = New Welvotro.Libs.JS_MemoText()
        Me.txtMemo1 = New Welvotro.Libs.JS_MemoText()
        Me.btnDefault = New Welvotro.Libs.JS_Button()
        Me.slkObjectID = New Welvotro.Libs.JS_Search()
        Me.dgvObjectID = New Welvotro.Libs.JS_GridView()
        Me.prgMM = New DevExpress.XtraEditors.ProgressBarControl()
        Me.chkIsWrap = New Welvotro.Libs.JS_CheckBox()
        Me.cmbStageID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtObjectName = New Welvotro.Libs.JS_TextBox()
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
        Me.txtOrderID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.pageDev = New DevExpress.XtraTab.XtraTabPage()
        Me.cmbStoreID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label17 = New Welvotro.Libs.JS_Label()
        Me.chkIsDebtM = New Welvotro.Libs.JS_CheckBox()
        Me.btnAddr = New Welvotro.Libs.JS_Button()
        Me.btnContent = New Welvotro.Libs.JS_Button()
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
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTools.SuspendLayout()
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbTool.SuspendLayout()
        CType(Me.grbBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbBarcode.SuspendLayout()
        CType(Me.txtMRID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMPID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageF.SuspendLayout()
        CType(Me.dgcItemF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbItemF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudFFactor3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFUMID3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFFactor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFFactor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.nudSFactor3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSUMID3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSFactor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSUMID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageM.SuspendLayout()
        CType(Me.dgcItemM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl3.SuspendLayout()
        CType(Me.nudMFactor3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMUMID3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMFactor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMUMID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabEntry.SuspendLayout()
        Me.pageGeneral.SuspendLayout()
        CType(Me.prgMF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkObjectID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvObjectID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.prgMM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsWrap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbStageID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.cmbStoreID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsDebtM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevAddr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevMobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevTel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevReceiver.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevDriver.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevShipper.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'DockManager1
        Me.DockManager1.DockingOptions.ShowCloseButton = False
        Me.DockManager1.DockingOptions.ShowMaximizeButton = False
        Me.DockManager1.Form = Me
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.DockPanel1})
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.StatusBar", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl", "DevExpress.XtraBars.Navigation.OfficeNavigationBar", "DevExpress.XtraBars.Navigation.TileNavPane", "DevExpress.XtraBars.TabFormControl"})
        'DockPanel1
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
        'DockPanel1_Container
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.JS_FindBar1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(4, 26)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(273, 700)
        Me.DockPanel1_Container.TabIndex = 0
        'JS_FindBar1
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.IsExcelUpdate = False
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(273, 700)
        Me.JS_FindBar1.TabIndex = 0
        'grbList
        Me.grbList.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbList.AppearanceCaption.Options.UseFont = True
        Me.grbList.CaptionImageOptions.Image = My.Resources.Resources.right_16x16
        Me.grbList.Controls.Add(Me.tabList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        ButtonImageOptions1.Image = My.Resources.Resources.Left_16x16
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
        Me.grbList.Text = "ĐƠN ĐẶT HÀNG GIA CÔNG"
        Me.grbList.Value = CType(0, Byte)
        'tabList
        Me.tabList.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tabList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabList.Location = New System.Drawing.Point(2, 24)
        Me.tabList.Margin = New System.Windows.Forms.Padding(0)
        Me.tabList.Name = "tabList"
        Me.tabList.SelectedTabPage = Me.pageList
        Me.tabList.Size = New System.Drawing.Size(1066, 665)
        Me.tabList.TabIndex = 0
        Me.tabList.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageList, Me.pageDoc})
        'pageList
        Me.pageList.Controls.Add(Me.flpTools)
        Me.pageList.Controls.Add(Me.dgcList)
        Me.pageList.Name = "pageList"
        Me.pageList.Padding = New System.Windows.Forms.Padding(1)
        Me.pageList.Size = New System.Drawing.Size(1064, 639)
        Me.pageList.Text = "Danh sách"
        'flpTools
        Me.flpTools.AutoScroll = True
        Me.flpTools.Controls.Add(Me.grbTool)
        Me.flpTools.Controls.Add(Me.grbBarcode)
        Me.flpTools.Location = New System.Drawing.Point(400, 29)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Bottom
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = False
        Me.flpTools.OwnerControl = Me.pageF
        Me.flpTools.Size = New System.Drawing.Size(200, 511)
        Me.flpTools.TabIndex = 1
        'grbTool
        Me.grbTool.Controls.Add(Me.btnReCalcM)
        Me.grbTool.Controls.Add(Me.btnCalcM2)
        Me.grbTool.Controls.Add(Me.btnPrice)
        Me.grbTool.Controls.Add(Me.btnSumM)
        Me.grbTool.Controls.Add(Me.btnSumF)
        Me.grbTool.Controls.Add(Me.btnExcel)
        Me.grbTool.Controls.Add(Me.btnItemBal)
        Me.grbTool.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbTool.IsCanEdit = False
        Me.grbTool.Location = New System.Drawing.Point(0, 147)
        Me.grbTool.Name = "grbTool"
        Me.grbTool.Size = New System.Drawing.Size(200, 327)
        Me.grbTool.TabIndex = 1
        Me.grbTool.Text = "Tiện ích"
        Me.grbTool.Value = CType(0, Byte)
        'btnReCalcM
        Me.btnReCalcM.Appearance.Options.UseTextOptions = True
        Me.btnReCalcM.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnReCalcM.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnReCalcM.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnReCalcM.IsCanEdit = False
        Me.btnReCalcM.Location = New System.Drawing.Point(14, 290)
        Me.btnReCalcM.MenuStrip = Nothing
        Me.btnReCalcM.Name = "btnReCalcM"
        Me.btnReCalcM.Size = New System.Drawing.Size(173, 23)
        Me.btnReCalcM.TabIndex = 6
        Me.btnReCalcM.Text = "Tính lại NL cho tất cả SP"
        Me.btnReCalcM.ToolTip = "Tính lại NL cho tất cả SP" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(kể cả SP/NL đã có thừa h" & _
    "ưởng)"
        'btnCalcM2
        Me.btnCalcM2.Appearance.Options.UseTextOptions = True
        Me.btnCalcM2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnCalcM2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalcM2.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalcM2.IsCanEdit = False
        Me.btnCalcM2.Location = New System.Drawing.Point(14, 30)
        Me.btnCalcM2.MenuStrip = Nothing
        Me.btnCalcM2.Name = "btnCalcM2"
        Me.btnCalcM2.Size = New System.Drawing.Size(173, 23)
        Me.btnCalcM2.TabIndex = 0
        Me.btnCalcM2.Text = "Tính NL cho SP bổ sung"
        Me.btnCalcM2.ToolTip = "Chỉ tính NL cho những dòng SP mới bổ sung vào."
        'btnPrice
        Me.btnPrice.Appearance.Options.UseTextOptions = True
        Me.btnPrice.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnPrice.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnPrice.ImageOptions.Image = CType(resources.GetObject("btnPrice.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPrice.IsCanEdit = False
        Me.btnPrice.Location = New System.Drawing.Point(14, 117)
        Me.btnPrice.MenuStrip = Nothing
        Me.btnPrice.Name = "btnPrice"
        Me.btnPrice.Size = New System.Drawing.Size(173, 23)
        Me.btnPrice.TabIndex = 3
        Me.btnPrice.Text = "Áp giá theo chính sách giá"
        'btnSumM
        Me.btnSumM.Appearance.Options.UseTextOptions = True
        Me.btnSumM.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnSumM.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSumM.ImageOptions.Image = CType(resources.GetObject("btnSumM.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSumM.IsCanEdit = False
        Me.btnSumM.Location = New System.Drawing.Point(14, 88)
        Me.btnSumM.MenuStrip = Nothing
        Me.btnSumM.Name = "btnSumM"
        Me.btnSumM.Size = New System.Drawing.Size(173, 23)
        Me.btnSumM.TabIndex = 2
        Me.btnSumM.Text = "Tổng lượng nguyên liệu"
        'btnSumF
        Me.btnSumF.Appearance.Options.UseTextOptions = True
        Me.btnSumF.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnSumF.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSumF.ImageOptions.Image = CType(resources.GetObject("btnSumF.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSumF.IsCanEdit = False
        Me.btnSumF.Location = New System.Drawing.Point(14, 59)
        Me.btnSumF.MenuStrip = Nothing
        Me.btnSumF.Name = "btnSumF"
        Me.btnSumF.Size = New System.Drawing.Size(173, 23)
        Me.btnSumF.TabIndex = 1
        Me.btnSumF.Text = "Tổng lượng sản phẩm"
        'btnExcel
        Me.btnExcel.Appearance.Options.UseTextOptions = True
        Me.btnExcel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnExcel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnExcel.ImageOptions.Image = My.Resources.Resources.Excel
        Me.btnExcel.IsCanEdit = False
        Me.btnExcel.Location = New System.Drawing.Point(14, 146)
        Me.btnExcel.MenuStrip = Nothing
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(173, 23)
        Me.btnExcel.TabIndex = 4
        Me.btnExcel.Text = "Nhận dữ liệu từ Excel"
        'btnItemBal
        Me.btnItemBal.Appearance.Options.UseTextOptions = True
        Me.btnItemBal.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnItemBal.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnItemBal.ImageOptions.Image = CType(resources.GetObject("btnItemBal.ImageOptions.Image"), System.Drawing.Image)
        Me.btnItemBal.IsCanEdit = False
        Me.btnItemBal.Location = New System.Drawing.Point(14, 175)
        Me.btnItemBal.MenuStrip = Nothing
        Me.btnItemBal.Name = "btnItemBal"
        Me.btnItemBal.Size = New System.Drawing.Size(173, 23)
        Me.btnItemBal.TabIndex = 5
        Me.btnItemBal.Text = "Kiểm tra số dư tồn kho"
        'grbBarcode
        Me.grbBarcode.Controls.Add(Me.btnCSO)
        Me.grbBarcode.Controls.Add(Me.txtMRID)
        Me.grbBarcode.Controls.Add(Me.LabelControl6)
        Me.grbBarcode.Controls.Add(Me.btnMRID)
        Me.grbBarcode.Controls.Add(Me.txtMPID)
        Me.grbBarcode.Controls.Add(Me.LabelControl23)
        Me.grbBarcode.Controls.Add(Me.btnMPID)
        Me.grbBarcode.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbBarcode.IsCanEdit = False
        Me.grbBarcode.Location = New System.Drawing.Point(0, 0)
        Me.grbBarcode.Name = "grbBarcode"
        Me.grbBarcode.Size = New System.Drawing.Size(200, 147)
        Me.grbBarcode.TabIndex = 0
        Me.grbBarcode.Text = "Thừa hưởng dữ liệu"
        Me.grbBarcode.Value = CType(0, Byte)
        'btnCSO
        Me.btnCSO.Appearance.Options.UseTextOptions = True
        Me.btnCSO.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnCSO.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCSO.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCSO.IsCanEdit = False
        Me.btnCSO.Location = New System.Drawing.Point(14, 115)
        Me.btnCSO.MenuStrip = Nothing
        Me.btnCSO.Name = "btnCSO"
        Me.btnCSO.Size = New System.Drawing.Size(173, 23)
        Me.btnCSO.TabIndex = 6
        Me.btnCSO.Text = "Theo Định mức Đơn hàng"
        'txtMRID
        Me.txtMRID.EditValue = ""
        Me.txtMRID.EnterMoveNextControl = True
        Me.txtMRID.IsASCII = False
        Me.txtMRID.IsCanEdit = False
        Me.txtMRID.Location = New System.Drawing.Point(14, 45)
        Me.txtMRID.Name = "txtMRID"
        Me.txtMRID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.txtMRID.Size = New System.Drawing.Size(150, 20)
        Me.txtMRID.TabIndex = 1
        'LabelControl6
        Me.LabelControl6.Location = New System.Drawing.Point(14, 27)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(117, 14)
        Me.LabelControl6.TabIndex = 0
        Me.LabelControl6.Text = "Yêu cầu đặt gia công"
        'btnMRID
        Me.btnMRID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnMRID.ImageOptions.Image = CType(resources.GetObject("btnMRID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMRID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnMRID.IsCanEdit = False
        Me.btnMRID.Location = New System.Drawing.Point(167, 45)
        Me.btnMRID.MenuStrip = Nothing
        Me.btnMRID.Name = "btnMRID"
        Me.btnMRID.Size = New System.Drawing.Size(20, 20)
        Me.btnMRID.TabIndex = 2
        'txtMPID
        Me.txtMPID.EditValue = ""
        Me.txtMPID.EnterMoveNextControl = True
        Me.txtMPID.IsASCII = False
        Me.txtMPID.IsCanEdit = False
        Me.txtMPID.Location = New System.Drawing.Point(14, 89)
        Me.txtMPID.Name = "txtMPID"
        Me.txtMPID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.txtMPID.Size = New System.Drawing.Size(150, 20)
        Me.txtMPID.TabIndex = 4
        'LabelControl23
        Me.LabelControl23.Location = New System.Drawing.Point(14, 71)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(109, 14)
        Me.LabelControl23.TabIndex = 3
        Me.LabelControl23.Text = "Kế hoạch triển khai:"
        'btnMPID
        Me.btnMPID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnMPID.ImageOptions.Image = CType(resources.GetObject("btnMPID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMPID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnMPID.IsCanEdit = False
        Me.btnMPID.Location = New System.Drawing.Point(167, 89)
        Me.btnMPID.MenuStrip = Nothing
        Me.btnMPID.Name = "btnMPID"
        Me.btnMPID.Size = New System.Drawing.Size(20, 20)
        Me.btnMPID.TabIndex = 5
        'pageF
        Me.pageF.Controls.Add(Me.dgcItemF)
        Me.pageF.Controls.Add(Me.JS_PanelControl1)
        Me.pageF.Margin = New System.Windows.Forms.Padding(0)
        Me.pageF.Name = "pageF"
        Me.pageF.Padding = New System.Windows.Forms.Padding(1)
        Me.pageF.Size = New System.Drawing.Size(1060, 460)
        Me.pageF.Text = "Sản phẩm"
        'dgcItemF
        GridLevelNode1.RelationName = "Level1"
        Me.dgcItemF.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.dgcItemF.Location = New System.Drawing.Point(660, 49)
        Me.dgcItemF.MainView = Me.dgbItemF
        Me.dgcItemF.Name = "dgcItemF"
        Me.dgcItemF.Size = New System.Drawing.Size(344, 156)
        Me.dgcItemF.TabIndex = 0
        Me.dgcItemF.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbItemF})
        'dgbItemF
        Me.dgbItemF.GridControl = Me.dgcItemF
        Me.dgbItemF.IsCustomSelection = False
        Me.dgbItemF.Name = "dgbItemF"
        'JS_PanelControl1
        Me.JS_PanelControl1.Controls.Add(Me.nudFFactor3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label12)
        Me.JS_PanelControl1.Controls.Add(Me.txtFUMID3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label11)
        Me.JS_PanelControl1.Controls.Add(Me.nudFFactor)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label10)
        Me.JS_PanelControl1.Controls.Add(Me.btnCalcF)
        Me.JS_PanelControl1.Controls.Add(Me.nudFFactor1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtFUMID2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl48)
        Me.JS_PanelControl1.Controls.Add(Me.txtFUMID1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl47)
        Me.JS_PanelControl1.Controls.Add(Me.txtFItemID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl45)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(1, 429)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1058, 30)
        Me.JS_PanelControl1.TabIndex = 1
        Me.JS_PanelControl1.Value = CType(0, Byte)
        'nudFFactor3
        Me.nudFFactor3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFFactor3.Enabled = False
        Me.nudFFactor3.EnterMoveNextControl = True
        Me.nudFFactor3.FormatString = "N6"
        Me.nudFFactor3.IsCanEdit = False
        Me.nudFFactor3.Location = New System.Drawing.Point(919, 5)
        Me.nudFFactor3.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFFactor3.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFFactor3.Name = "nudFFactor3"
        Me.nudFFactor3.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFFactor3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFFactor3.Properties.Appearance.Options.UseFont = True
        Me.nudFFactor3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFFactor3.Properties.DisplayFormat.FormatString = "N6"
        Me.nudFFactor3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFFactor3.Properties.EditFormat.FormatString = "N6"
        Me.nudFFactor3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFFactor3.Properties.ReadOnly = True
        Me.nudFFactor3.Properties.ShowCloseButton = True
        Me.nudFFactor3.Size = New System.Drawing.Size(95, 20)
        Me.nudFFactor3.TabIndex = 13
        'JS_Label12
        Me.JS_Label12.Location = New System.Drawing.Point(849, 8)
        Me.JS_Label12.Name = "JS_Label12"
        Me.JS_Label12.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label12.TabIndex = 12
        Me.JS_Label12.Text = "Hệ số 1->3:"
        'txtFUMID3
        Me.txtFUMID3.EditValue = ""
        Me.txtFUMID3.Enabled = False
        Me.txtFUMID3.EnterMoveNextControl = True
        Me.txtFUMID3.IsASCII = False
        Me.txtFUMID3.IsCanEdit = True
        Me.txtFUMID3.Location = New System.Drawing.Point(451, 5)
        Me.txtFUMID3.Name = "txtFUMID3"
        Me.txtFUMID3.Properties.MaxLength = 200
        Me.txtFUMID3.Properties.ReadOnly = True
        Me.txtFUMID3.Size = New System.Drawing.Size(50, 20)
        Me.txtFUMID3.TabIndex = 7
        Me.txtFUMID3.TabStop = False
        'JS_Label11
        Me.JS_Label11.Location = New System.Drawing.Point(413, 8)
        Me.JS_Label11.Name = "JS_Label11"
        Me.JS_Label11.Size = New System.Drawing.Size(34, 14)
        Me.JS_Label11.TabIndex = 6
        Me.JS_Label11.Text = "Đvt 3:"
        'nudFFactor
        Me.nudFFactor.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFFactor.Enabled = False
        Me.nudFFactor.EnterMoveNextControl = True
        Me.nudFFactor.FormatString = "N6"
        Me.nudFFactor.IsCanEdit = False
        Me.nudFFactor.Location = New System.Drawing.Point(577, 5)
        Me.nudFFactor.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFFactor.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFFactor.Name = "nudFFactor"
        Me.nudFFactor.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFFactor.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFFactor.Properties.Appearance.Options.UseFont = True
        Me.nudFFactor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFFactor.Properties.DisplayFormat.FormatString = "N6"
        Me.nudFFactor.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFFactor.Properties.EditFormat.FormatString = "N6"
        Me.nudFFactor.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFFactor.Properties.ReadOnly = True
        Me.nudFFactor.Properties.ShowCloseButton = True
        Me.nudFFactor.Size = New System.Drawing.Size(95, 20)
        Me.nudFFactor.TabIndex = 9
        'JS_Label10
        Me.JS_Label10.Location = New System.Drawing.Point(507, 8)
        Me.JS_Label10.Name = "JS_Label10"
        Me.JS_Label10.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label10.TabIndex = 8
        Me.JS_Label10.Text = "Hệ số 1->0:"
        'btnCalcF
        Me.btnCalcF.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalcF.Appearance.Options.UseFont = True
        Me.btnCalcF.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalcF.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalcF.IsCanEdit = False
        Me.btnCalcF.Location = New System.Drawing.Point(1018, 5)
        Me.btnCalcF.MenuStrip = Nothing
        Me.btnCalcF.Name = "btnCalcF"
        Me.btnCalcF.Size = New System.Drawing.Size(24, 20)
        Me.btnCalcF.TabIndex = 14
        Me.btnCalcF.TabStop = False
        Me.btnCalcF.ToolTip = "Tính lại số lượng 2, 3 theo số lượng 1."
        'nudFFactor1
        Me.nudFFactor1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFFactor1.Enabled = False
        Me.nudFFactor1.EnterMoveNextControl = True
        Me.nudFFactor1.FormatString = "N6"
        Me.nudFFactor1.IsCanEdit = False
        Me.nudFFactor1.Location = New System.Drawing.Point(748, 5)
        Me.nudFFactor1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFFactor1.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFFactor1.Name = "nudFFactor1"
        Me.nudFFactor1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFFactor1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFFactor1.Properties.Appearance.Options.UseFont = True
        Me.nudFFactor1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFFactor1.Properties.DisplayFormat.FormatString = "N6"
        Me.nudFFactor1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFFactor1.Properties.EditFormat.FormatString = "N6"
        Me.nudFFactor1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFFactor1.Properties.ReadOnly = True
        Me.nudFFactor1.Properties.ShowCloseButton = True
        Me.nudFFactor1.Size = New System.Drawing.Size(95, 20)
        Me.nudFFactor1.TabIndex = 11
        'JS_Label2
        Me.JS_Label2.Location = New System.Drawing.Point(678, 8)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label2.TabIndex = 10
        Me.JS_Label2.Text = "Hệ số 1->2:"
        'txtFUMID2
        Me.txtFUMID2.EditValue = ""
        Me.txtFUMID2.Enabled = False
        Me.txtFUMID2.EnterMoveNextControl = True
        Me.txtFUMID2.IsASCII = False
        Me.txtFUMID2.IsCanEdit = True
        Me.txtFUMID2.Location = New System.Drawing.Point(357, 5)
        Me.txtFUMID2.Name = "txtFUMID2"
        Me.txtFUMID2.Properties.MaxLength = 200
        Me.txtFUMID2.Properties.ReadOnly = True
        Me.txtFUMID2.Size = New System.Drawing.Size(50, 20)
        Me.txtFUMID2.TabIndex = 5
        Me.txtFUMID2.TabStop = False
        'LabelControl48
        Me.LabelControl48.Location = New System.Drawing.Point(319, 8)
        Me.LabelControl48.Name = "LabelControl48"
        Me.LabelControl48.Size = New System.Drawing.Size(34, 14)
        Me.LabelControl48.TabIndex = 4
        Me.LabelControl48.Text = "Đvt 2:"
        'txtFUMID1
        Me.txtFUMID1.EditValue = ""
        Me.txtFUMID1.Enabled = False
        Me.txtFUMID1.EnterMoveNextControl = True
        Me.txtFUMID1.IsASCII = False
        Me.txtFUMID1.IsCanEdit = True
        Me.txtFUMID1.Location = New System.Drawing.Point(263, 5)
        Me.txtFUMID1.Name = "txtFUMID1"
        Me.txtFUMID1.Properties.MaxLength = 200
        Me.txtFUMID1.Properties.ReadOnly = True
        Me.txtFUMID1.Size = New System.Drawing.Size(50, 20)
        Me.txtFUMID1.TabIndex = 3
        Me.txtFUMID1.TabStop = False
        'LabelControl47
        Me.LabelControl47.Location = New System.Drawing.Point(225, 8)
        Me.LabelControl47.Name = "LabelControl47"
        Me.LabelControl47.Size = New System.Drawing.Size(34, 14)
        Me.LabelControl47.TabIndex = 2
        Me.LabelControl47.Text = "Đvt 1:"
        'txtFItemID
        Me.txtFItemID.EditValue = ""
        Me.txtFItemID.Enabled = False
        Me.txtFItemID.EnterMoveNextControl = True
        Me.txtFItemID.IsASCII = False
        Me.txtFItemID.IsCanEdit = True
        Me.txtFItemID.Location = New System.Drawing.Point(69, 5)
        Me.txtFItemID.Name = "txtFItemID"
        Me.txtFItemID.Properties.MaxLength = 200
        Me.txtFItemID.Properties.ReadOnly = True
        Me.txtFItemID.Size = New System.Drawing.Size(150, 20)
        Me.txtFItemID.TabIndex = 1
        Me.txtFItemID.TabStop = False
        'LabelControl45
        Me.LabelControl45.Location = New System.Drawing.Point(10, 8)
        Me.LabelControl45.Name = "LabelControl45"
        Me.LabelControl45.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl45.TabIndex = 0
        Me.LabelControl45.Text = "Mặt hàng:"
        'dgcList
        Me.dgcList.Location = New System.Drawing.Point(40, 19)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Margin = New System.Windows.Forms.Padding(0)
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(322, 188)
        Me.dgcList.TabIndex = 0
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        'dgvList
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        'pageDoc
        Me.pageDoc.Controls.Add(Me.tabDetail)
        Me.pageDoc.Controls.Add(Me.tabEntry)
        Me.pageDoc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pageDoc.Name = "pageDoc"
        Me.pageDoc.Padding = New System.Windows.Forms.Padding(1)
        Me.pageDoc.Size = New System.Drawing.Size(1064, 639)
        Me.pageDoc.Text = "Chứng từ"
        'tabDetail
        Me.tabDetail.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        EditorButtonImageOptions1.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        EditorButtonImageOptions2.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        EditorButtonImageOptions3.Image = CType(resources.GetObject("EditorButtonImageOptions3.Image"), System.Drawing.Image)
        EditorButtonImageOptions3.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        EditorButtonImageOptions4.Image = CType(resources.GetObject("EditorButtonImageOptions4.Image"), System.Drawing.Image)
        EditorButtonImageOptions4.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.tabDetail.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Phế/thứ phẩm", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "Tính phế liệu thu hồi theo định mức", "CalcS", Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Nguyên liệu", -1, True, True, EditorButtonImageOptions2, SerializableAppearanceObject2, "Tính lượng nguyên liệu sử dụng theo định mức", "CalcM", Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Công việc", -1, True, False, EditorButtonImageOptions3, SerializableAppearanceObject3, "Tính công việc thực hiện", "CalcJ", Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Tiện ích", -1, True, True, EditorButtonImageOptions4, SerializableAppearanceObject4, "", "Tool", Nothing)})
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(1, 152)
        Me.tabDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageF
        Me.tabDetail.Size = New System.Drawing.Size(1062, 486)
        Me.tabDetail.TabIndex = 1
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageF, Me.pageS, Me.pageM})
        'pageS
        Me.pageS.Controls.Add(Me.dgcItemS)
        Me.pageS.Controls.Add(Me.JS_PanelControl2)
        Me.pageS.Name = "pageS"
        Me.pageS.Size = New System.Drawing.Size(1060, 460)
        Me.pageS.Text = "Phế/thứ phẩm"
        'dgcItemS
        Me.dgcItemS.Location = New System.Drawing.Point(542, 3)
        Me.dgcItemS.MainView = Me.dgvItemS
        Me.dgcItemS.Name = "dgcItemS"
        Me.dgcItemS.Size = New System.Drawing.Size(405, 166)
        Me.dgcItemS.TabIndex = 1
        Me.dgcItemS.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItemS})
        'dgvItemS
        Me.dgvItemS.GridControl = Me.dgcItemS
        Me.dgvItemS.IsCustomSelection = False
        Me.dgvItemS.Name = "dgvItemS"
        'JS_PanelControl2
        Me.JS_PanelControl2.Controls.Add(Me.nudSFactor3)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label14)
        Me.JS_PanelControl2.Controls.Add(Me.txtSUMID3)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label13)
        Me.JS_PanelControl2.Controls.Add(Me.btnCalcS)
        Me.JS_PanelControl2.Controls.Add(Me.nudSFactor1)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl2.Controls.Add(Me.txtSUMID2)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl2.Controls.Add(Me.txtSUMID1)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl2.Controls.Add(Me.txtSItemID)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl2.IsCanEdit = False
        Me.JS_PanelControl2.Location = New System.Drawing.Point(0, 430)
        Me.JS_PanelControl2.Name = "JS_PanelControl2"
        Me.JS_PanelControl2.Size = New System.Drawing.Size(1060, 30)
        Me.JS_PanelControl2.TabIndex = 7
        Me.JS_PanelControl2.Value = CType(0, Byte)
        'nudSFactor3
        Me.nudSFactor3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSFactor3.Enabled = False
        Me.nudSFactor3.EnterMoveNextControl = True
        Me.nudSFactor3.FormatString = "N4"
        Me.nudSFactor3.IsCanEdit = False
        Me.nudSFactor3.Location = New System.Drawing.Point(859, 5)
        Me.nudSFactor3.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudSFactor3.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudSFactor3.Name = "nudSFactor3"
        Me.nudSFactor3.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudSFactor3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSFactor3.Properties.Appearance.Options.UseFont = True
        Me.nudSFactor3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudSFactor3.Properties.DisplayFormat.FormatString = "N4"
        Me.nudSFactor3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSFactor3.Properties.EditFormat.FormatString = "N4"
        Me.nudSFactor3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSFactor3.Properties.ReadOnly = True
        Me.nudSFactor3.Properties.ShowCloseButton = True
        Me.nudSFactor3.Size = New System.Drawing.Size(120, 20)
        Me.nudSFactor3.TabIndex = 11
        'JS_Label14
        Me.JS_Label14.Location = New System.Drawing.Point(788, 8)
        Me.JS_Label14.Name = "JS_Label14"
        Me.JS_Label14.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label14.TabIndex = 10
        Me.JS_Label14.Text = "Hệ số 1->3:"
        'txtSUMID3
        Me.txtSUMID3.EditValue = ""
        Me.txtSUMID3.Enabled = False
        Me.txtSUMID3.EnterMoveNextControl = True
        Me.txtSUMID3.IsASCII = False
        Me.txtSUMID3.IsCanEdit = True
        Me.txtSUMID3.Location = New System.Drawing.Point(525, 5)
        Me.txtSUMID3.Name = "txtSUMID3"
        Me.txtSUMID3.Properties.MaxLength = 200
        Me.txtSUMID3.Properties.ReadOnly = True
        Me.txtSUMID3.Size = New System.Drawing.Size(60, 20)
        Me.txtSUMID3.TabIndex = 7
        Me.txtSUMID3.TabStop = False
        'JS_Label13
        Me.JS_Label13.Location = New System.Drawing.Point(486, 8)
        Me.JS_Label13.Name = "JS_Label13"
        Me.JS_Label13.Size = New System.Drawing.Size(34, 14)
        Me.JS_Label13.TabIndex = 6
        Me.JS_Label13.Text = "Đvt 3:"
        'btnCalcS
        Me.btnCalcS.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalcS.Appearance.Options.UseFont = True
        Me.btnCalcS.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalcS.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalcS.IsCanEdit = False
        Me.btnCalcS.Location = New System.Drawing.Point(983, 5)
        Me.btnCalcS.MenuStrip = Nothing
        Me.btnCalcS.Name = "btnCalcS"
        Me.btnCalcS.Size = New System.Drawing.Size(24, 20)
        Me.btnCalcS.TabIndex = 12
        Me.btnCalcS.TabStop = False
        Me.btnCalcS.ToolTip = "Tính lại số lượng 2, 3 theo số lượng 1."
        'nudSFactor1
        Me.nudSFactor1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSFactor1.Enabled = False
        Me.nudSFactor1.EnterMoveNextControl = True
        Me.nudSFactor1.FormatString = "N4"
        Me.nudSFactor1.IsCanEdit = False
        Me.nudSFactor1.Location = New System.Drawing.Point(662, 5)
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
        Me.nudSFactor1.TabIndex = 9
        'JS_Label1
        Me.JS_Label1.Location = New System.Drawing.Point(591, 8)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label1.TabIndex = 8
        Me.JS_Label1.Text = "Hệ số 1->2:"
        'txtSUMID2
        Me.txtSUMID2.EditValue = ""
        Me.txtSUMID2.Enabled = False
        Me.txtSUMID2.EnterMoveNextControl = True
        Me.txtSUMID2.IsASCII = False
        Me.txtSUMID2.IsCanEdit = True
        Me.txtSUMID2.Location = New System.Drawing.Point(421, 5)
        Me.txtSUMID2.Name = "txtSUMID2"
        Me.txtSUMID2.Properties.MaxLength = 200
        Me.txtSUMID2.Properties.ReadOnly = True
        Me.txtSUMID2.Size = New System.Drawing.Size(60, 20)
        Me.txtSUMID2.TabIndex = 5
        Me.txtSUMID2.TabStop = False
        'JS_Label3
        Me.JS_Label3.Location = New System.Drawing.Point(383, 8)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(34, 14)
        Me.JS_Label3.TabIndex = 4
        Me.JS_Label3.Text = "Đvt 2:"
        'txtSUMID1
        Me.txtSUMID1.EditValue = ""
        Me.txtSUMID1.Enabled = False
        Me.txtSUMID1.EnterMoveNextControl = True
        Me.txtSUMID1.IsASCII = False
        Me.txtSUMID1.IsCanEdit = True
        Me.txtSUMID1.Location = New System.Drawing.Point(318, 5)
        Me.txtSUMID1.Name = "txtSUMID1"
        Me.txtSUMID1.Properties.MaxLength = 200
        Me.txtSUMID1.Properties.ReadOnly = True
        Me.txtSUMID1.Size = New System.Drawing.Size(60, 20)
        Me.txtSUMID1.TabIndex = 3
        Me.txtSUMID1.TabStop = False
        'JS_Label4
        Me.JS_Label4.Location = New System.Drawing.Point(280, 8)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(34, 14)
        Me.JS_Label4.TabIndex = 2
        Me.JS_Label4.Text = "Đvt 1:"
        'txtSItemID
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
        'JS_Label5
        Me.JS_Label5.Location = New System.Drawing.Point(13, 8)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(55, 14)
        Me.JS_Label5.TabIndex = 0
        Me.JS_Label5.Text = "Mặt hàng:"
        'pageM
        Me.pageM.Controls.Add(Me.dgcItemM)
        Me.pageM.Controls.Add(Me.JS_PanelControl3)
        Me.pageM.Name = "pageM"
        Me.pageM.Size = New System.Drawing.Size(1060, 460)
        Me.pageM.Text = "Nguyên liệu"
        'dgcItemM
        Me.dgcItemM.Location = New System.Drawing.Point(393, 16)
        Me.dgcItemM.MainView = Me.dgvItemM
        Me.dgcItemM.Name = "dgcItemM"
        Me.dgcItemM.Size = New System.Drawing.Size(330, 180)
        Me.dgcItemM.TabIndex = 1
        Me.dgcItemM.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItemM})
        'dgvItemM
        Me.dgvItemM.GridControl = Me.dgcItemM
        Me.dgvItemM.IsCustomSelection = False
        Me.dgvItemM.Name = "dgvItemM"
        'JS_PanelControl3
        Me.JS_PanelControl3.Controls.Add(Me.nudMFactor3)
        Me.JS_PanelControl3.Controls.Add(Me.JS_Label16)
        Me.JS_PanelControl3.Controls.Add(Me.txtMUMID3)
        Me.JS_PanelControl3.Controls.Add(Me.JS_Label15)
        Me.JS_PanelControl3.Controls.Add(Me.btnCalcM)
        Me.JS_PanelControl3.Controls.Add(Me.nudMFactor1)
        Me.JS_PanelControl3.Controls.Add(Me.JS_Label6)
        Me.JS_PanelControl3.Controls.Add(Me.txtMUMID2)
        Me.JS_PanelControl3.Controls.Add(Me.JS_Label7)
        Me.JS_PanelControl3.Controls.Add(Me.txtMUMID1)
        Me.JS_PanelControl3.Controls.Add(Me.JS_Label8)
        Me.JS_PanelControl3.Controls.Add(Me.txtMItemID)
        Me.JS_PanelControl3.Controls.Add(Me.JS_Label9)
        Me.JS_PanelControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl3.IsCanEdit = False
        Me.JS_PanelControl3.Location = New System.Drawing.Point(0, 430)
        Me.JS_PanelControl3.Name = "JS_PanelControl3"
        Me.JS_PanelControl3.Size = New System.Drawing.Size(1060, 30)
        Me.JS_PanelControl3.TabIndex = 0
        Me.JS_PanelControl3.Value = CType(0, Byte)
        'nudMFactor3
        Me.nudMFactor3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudMFactor3.Enabled = False
        Me.nudMFactor3.EnterMoveNextControl = True
        Me.nudMFactor3.FormatString = "N4"
        Me.nudMFactor3.IsCanEdit = False
        Me.nudMFactor3.Location = New System.Drawing.Point(865, 5)
        Me.nudMFactor3.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudMFactor3.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudMFactor3.Name = "nudMFactor3"
        Me.nudMFactor3.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudMFactor3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMFactor3.Properties.Appearance.Options.UseFont = True
        Me.nudMFactor3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudMFactor3.Properties.DisplayFormat.FormatString = "N4"
        Me.nudMFactor3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudMFactor3.Properties.EditFormat.FormatString = "N4"
        Me.nudMFactor3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudMFactor3.Properties.ReadOnly = True
        Me.nudMFactor3.Properties.ShowCloseButton = True
        Me.nudMFactor3.Size = New System.Drawing.Size(120, 20)
        Me.nudMFactor3.TabIndex = 11
        'JS_Label16
        Me.JS_Label16.Location = New System.Drawing.Point(792, 8)
        Me.JS_Label16.Name = "JS_Label16"
        Me.JS_Label16.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label16.TabIndex = 10
        Me.JS_Label16.Text = "Hệ số 1->3:"
        'txtMUMID3
        Me.txtMUMID3.EditValue = ""
        Me.txtMUMID3.Enabled = False
        Me.txtMUMID3.EnterMoveNextControl = True
        Me.txtMUMID3.IsASCII = False
        Me.txtMUMID3.IsCanEdit = True
        Me.txtMUMID3.Location = New System.Drawing.Point(528, 5)
        Me.txtMUMID3.Name = "txtMUMID3"
        Me.txtMUMID3.Properties.MaxLength = 200
        Me.txtMUMID3.Properties.ReadOnly = True
        Me.txtMUMID3.Size = New System.Drawing.Size(60, 20)
        Me.txtMUMID3.TabIndex = 7
        Me.txtMUMID3.TabStop = False
        'JS_Label15
        Me.JS_Label15.Location = New System.Drawing.Point(490, 8)
        Me.JS_Label15.Name = "JS_Label15"
        Me.JS_Label15.Size = New System.Drawing.Size(34, 14)
        Me.JS_Label15.TabIndex = 6
        Me.JS_Label15.Text = "Đvt 3:"
        'btnCalcM
        Me.btnCalcM.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalcM.Appearance.Options.UseFont = True
        Me.btnCalcM.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalcM.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalcM.IsCanEdit = False
        Me.btnCalcM.Location = New System.Drawing.Point(989, 5)
        Me.btnCalcM.MenuStrip = Nothing
        Me.btnCalcM.Name = "btnCalcM"
        Me.btnCalcM.Size = New System.Drawing.Size(24, 20)
        Me.btnCalcM.TabIndex = 12
        Me.btnCalcM.TabStop = False
        Me.btnCalcM.ToolTip = "Tính lại số lượng 2, 3 theo số lượng 1."
        'nudMFactor1
        Me.nudMFactor1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudMFactor1.Enabled = False
        Me.nudMFactor1.EnterMoveNextControl = True
        Me.nudMFactor1.FormatString = "N4"
        Me.nudMFactor1.IsCanEdit = False
        Me.nudMFactor1.Location = New System.Drawing.Point(666, 5)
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
        Me.nudMFactor1.TabIndex = 9
        'JS_Label6
        Me.JS_Label6.Location = New System.Drawing.Point(593, 8)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label6.TabIndex = 8
        Me.JS_Label6.Text = "Hệ số 1->2:"
        'txtMUMID2
        Me.txtMUMID2.EditValue = ""
        Me.txtMUMID2.Enabled = False
        Me.txtMUMID2.EnterMoveNextControl = True
        Me.txtMUMID2.IsASCII = False
        Me.txtMUMID2.IsCanEdit = True
        Me.txtMUMID2.Location = New System.Drawing.Point(424, 5)
        Me.txtMUMID2.Name = "txtMUMID2"
        Me.txtMUMID2.Properties.MaxLength = 200
        Me.txtMUMID2.Properties.ReadOnly = True
        Me.txtMUMID2.Size = New System.Drawing.Size(60, 20)
        Me.txtMUMID2.TabIndex = 5
        Me.txtMUMID2.TabStop = False
        'JS_Label7
        Me.JS_Label7.Location = New System.Drawing.Point(386, 8)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(34, 14)
        Me.JS_Label7.TabIndex = 4
        Me.JS_Label7.Text = "Đvt 2:"
        'txtMUMID1
        Me.txtMUMID1.EditValue = ""
        Me.txtMUMID1.Enabled = False
        Me.txtMUMID1.EnterMoveNextControl = True
        Me.txtMUMID1.IsASCII = False
        Me.txtMUMID1.IsCanEdit = True
        Me.txtMUMID1.Location = New System.Drawing.Point(320, 5)
        Me.txtMUMID1.Name = "txtMUMID1"
        Me.txtMUMID1.Properties.MaxLength = 200
        Me.txtMUMID1.Properties.ReadOnly = True
        Me.txtMUMID1.Size = New System.Drawing.Size(60, 20)
        Me.txtMUMID1.TabIndex = 3
        Me.txtMUMID1.TabStop = False
        'JS_Label8
        Me.JS_Label8.Location = New System.Drawing.Point(282, 8)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(34, 14)
        Me.JS_Label8.TabIndex = 2
        Me.JS_Label8.Text = "Đvt 1:"
        'txtMItemID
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
        'JS_Label9
        Me.JS_Label9.Location = New System.Drawing.Point(13, 8)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(55, 14)
        Me.JS_Label9.TabIndex = 0
        Me.JS_Label9.Text = "Mặt hàng:"
        'tabEntry
        Me.tabEntry.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions5.Image = My.Resources.Resources.refresh_16x16
        Me.tabEntry.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions5, SerializableAppearanceObject5, "Tải lại danh mục hàng", "Reload", Nothing)})
        Me.tabEntry.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabEntry.Location = New System.Drawing.Point(1, 1)
        Me.tabEntry.Margin = New System.Windows.Forms.Padding(0)
        Me.tabEntry.MultiLine = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabEntry.Name = "tabEntry"
        Me.tabEntry.RightToLeftLayout = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabEntry.SelectedTabPage = Me.pageGeneral
        Me.tabEntry.Size = New System.Drawing.Size(1062, 151)
        Me.tabEntry.TabIndex = 0
        Me.tabEntry.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGeneral, Me.pageDev})
        'pageGeneral
        Me.pageGeneral.AutoScroll = True
        Me.pageGeneral.Controls.Add(Me.prgMF)
        Me.pageGeneral.Controls.Add(Me.txtMemo2)
        Me.pageGeneral.Controls.Add(Me.txtMemo1)
        Me.pageGeneral.Controls.Add(Me.btnDefault)
        Me.pageGeneral.Controls.Add(Me.slkObjectID)
        Me.pageGeneral.Controls.Add(Me.prgMM)
        Me.pageGeneral.Controls.Add(Me.chkIsWrap)
        Me.pageGeneral.Controls.Add(Me.cmbStageID)
        Me.pageGeneral.Controls.Add(Me.LabelControl1)
        Me.pageGeneral.Controls.Add(Me.txtObjectName)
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
        Me.pageGeneral.Controls.Add(Me.txtOrderID)
        Me.pageGeneral.Controls.Add(Me.lbProjectID)
        Me.pageGeneral.Margin = New System.Windows.Forms.Padding(0)
        Me.pageGeneral.Name = "pageGeneral"
        Me.pageGeneral.Padding = New System.Windows.Forms.Padding(1)
        Me.pageGeneral.Size = New System.Drawing.Size(1060, 125)
        Me.pageGeneral.Text = "Thông tin chung"
        'prgMF
        Me.prgMF.EnterMoveNextControl = True
        Me.prgMF.Location = New System.Drawing.Point(770, 58)
        Me.prgMF.Name = "prgMF"
        Me.prgMF.Properties.ReadOnly = True
        Me.prgMF.Properties.ShowTitle = True
        Me.prgMF.Properties.Step = 50
        Me.prgMF.Size = New System.Drawing.Size(84, 20)
        Me.prgMF.TabIndex = 22
        Me.prgMF.ToolTip = "Tiến độ nhập SP GC"
        'txtMemo2
        Me.txtMemo2.EditValue = ""
        Me.txtMemo2.EnterMoveNextControl = True
        Me.txtMemo2.IsCanEdit = True
        Me.txtMemo2.Location = New System.Drawing.Point(416, 58)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemo2.Properties.Appearance.Options.UseFont = True
        Me.txtMemo2.Properties.MaxLength = 250
        Me.txtMemo2.Size = New System.Drawing.Size(158, 50)
        Me.txtMemo2.TabIndex = 13
        Me.txtMemo2.ToolTip = "Nhấn giữ Ctrl+Enter để xuống dòng."
        'txtMemo1
        Me.txtMemo1.EditValue = ""
        Me.txtMemo1.EnterMoveNextControl = True
        Me.txtMemo1.IsCanEdit = True
        Me.txtMemo1.Location = New System.Drawing.Point(96, 58)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemo1.Properties.Appearance.Options.UseFont = True
        Me.txtMemo1.Properties.MaxLength = 250
        Me.txtMemo1.Size = New System.Drawing.Size(314, 50)
        Me.txtMemo1.TabIndex = 12
        Me.txtMemo1.ToolTip = "Nhấn giữ Ctrl+Enter để xuống dòng."
        'btnDefault
        Me.btnDefault.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefault.Appearance.Options.UseFont = True
        Me.btnDefault.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnDefault.ImageOptions.Image = My.Resources.Resources.download_16x16
        Me.btnDefault.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnDefault.IsCanEdit = True
        Me.btnDefault.Location = New System.Drawing.Point(554, 12)
        Me.btnDefault.MenuStrip = Nothing
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(20, 20)
        Me.btnDefault.TabIndex = 7
        Me.btnDefault.TabStop = False
        Me.btnDefault.ToolTip = "Áp dữ liệu mặc định"
        'slkObjectID
        Me.slkObjectID.EnterMoveNextControl = True
        Me.slkObjectID.IsCanEdit = True
        Me.slkObjectID.IsMenuHide = False
        Me.slkObjectID.Location = New System.Drawing.Point(96, 35)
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
        Me.slkObjectID.TabIndex = 9
        'dgvObjectID
        Me.dgvObjectID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvObjectID.Name = "dgvObjectID"
        Me.dgvObjectID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvObjectID.OptionsView.ShowGroupPanel = False
        'prgMM
        Me.prgMM.EnterMoveNextControl = True
        Me.prgMM.Location = New System.Drawing.Point(682, 58)
        Me.prgMM.Name = "prgMM"
        Me.prgMM.Properties.ReadOnly = True
        Me.prgMM.Properties.ShowTitle = True
        Me.prgMM.Properties.Step = 50
        Me.prgMM.Size = New System.Drawing.Size(84, 20)
        Me.prgMM.TabIndex = 21
        Me.prgMM.ToolTip = "Tiến độ xuất cấp NL"
        'chkIsWrap
        Me.chkIsWrap.EnterMoveNextControl = True
        Me.chkIsWrap.IsCanEdit = True
        Me.chkIsWrap.Location = New System.Drawing.Point(797, 81)
        Me.chkIsWrap.Name = "chkIsWrap"
        Me.chkIsWrap.Properties.AutoHeight = False
        Me.chkIsWrap.Properties.AutoWidth = True
        Me.chkIsWrap.Properties.Caption = "ĐG/SC"
        Me.chkIsWrap.Size = New System.Drawing.Size(58, 20)
        Me.chkIsWrap.TabIndex = 25
        Me.chkIsWrap.ToolTip = "Đóng gói/sửa chữa"
        Me.chkIsWrap.Value = 0
        'cmbStageID
        Me.cmbStageID.EditValue = ""
        Me.cmbStageID.EnterMoveNextControl = True
        Me.cmbStageID.IsCanEdit = True
        Me.cmbStageID.IsMenuHide = False
        Me.cmbStageID.Location = New System.Drawing.Point(682, 81)
        Me.cmbStageID.Name = "cmbStageID"
        Me.cmbStageID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStageID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStageID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbStageID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbStageID.Properties.MaxLength = 5
        Me.cmbStageID.Properties.NullText = ""
        Me.cmbStageID.Size = New System.Drawing.Size(100, 20)
        Me.cmbStageID.TabIndex = 24
        Me.cmbStageID.ToolTip = "Tính kế hoạch cho công đoạn nào:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Bỏ trống hoặc công đoạn có mã trình tự =0: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-> Tính kế hoạch t" & _
    "ất cả công đoạn" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nhập mã công đoạn có trình tự >0:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-> Tính kế hoạch cho công đó"
        'LabelControl1
        Me.LabelControl1.Location = New System.Drawing.Point(586, 84)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(63, 14)
        Me.LabelControl1.TabIndex = 23
        Me.LabelControl1.Text = "Công đoạn:"
        'txtObjectName
        Me.txtObjectName.EditValue = ""
        Me.txtObjectName.Enabled = False
        Me.txtObjectName.EnterMoveNextControl = True
        Me.txtObjectName.IsASCII = False
        Me.txtObjectName.IsCanEdit = False
        Me.txtObjectName.Location = New System.Drawing.Point(220, 35)
        Me.txtObjectName.Name = "txtObjectName"
        Me.txtObjectName.Properties.MaxLength = 200
        Me.txtObjectName.Properties.ReadOnly = True
        Me.txtObjectName.Size = New System.Drawing.Size(354, 20)
        Me.txtObjectName.TabIndex = 10
        'LabelControl5
        Me.LabelControl5.Location = New System.Drawing.Point(14, 38)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(78, 14)
        Me.LabelControl5.TabIndex = 8
        Me.LabelControl5.Text = "Đối tượng GC:"
        'txtiAppName
        Me.txtiAppName.EditValue = ""
        Me.txtiAppName.Enabled = False
        Me.txtiAppName.EnterMoveNextControl = True
        Me.txtiAppName.IsASCII = False
        Me.txtiAppName.IsCanEdit = False
        Me.txtiAppName.Location = New System.Drawing.Point(734, 12)
        Me.txtiAppName.Name = "txtiAppName"
        Me.txtiAppName.Properties.MaxLength = 200
        Me.txtiAppName.Size = New System.Drawing.Size(120, 20)
        Me.txtiAppName.TabIndex = 16
        'LabelControl3
        Me.LabelControl3.Location = New System.Drawing.Point(586, 61)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(82, 14)
        Me.LabelControl3.TabIndex = 20
        Me.LabelControl3.Text = "Tiến độ t.hiện:"
        'btnAutoID
        Me.btnAutoID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAutoID.ImageOptions.Image = CType(resources.GetObject("btnAutoID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAutoID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAutoID.IsCanEdit = False
        Me.btnAutoID.Location = New System.Drawing.Point(220, 12)
        Me.btnAutoID.MenuStrip = Nothing
        Me.btnAutoID.Name = "btnAutoID"
        Me.btnAutoID.Size = New System.Drawing.Size(20, 20)
        Me.btnAutoID.TabIndex = 2
        Me.btnAutoID.TabStop = False
        'txtMRowID
        Me.txtMRowID.EditValue = ""
        Me.txtMRowID.Enabled = False
        Me.txtMRowID.EnterMoveNextControl = True
        Me.txtMRowID.IsASCII = False
        Me.txtMRowID.IsCanEdit = False
        Me.txtMRowID.Location = New System.Drawing.Point(886, 12)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.MaxLength = 20
        Me.txtMRowID.Properties.ReadOnly = True
        Me.txtMRowID.Size = New System.Drawing.Size(30, 20)
        Me.txtMRowID.TabIndex = 26
        Me.txtMRowID.TabStop = False
        'cldOrderDate
        Me.cldOrderDate.EditValue = New Date(2016, 8, 8, 0, 0, 0, 0)
        Me.cldOrderDate.EnterMoveNextControl = True
        Me.cldOrderDate.IsCanEdit = True
        Me.cldOrderDate.Location = New System.Drawing.Point(310, 12)
        Me.cldOrderDate.Name = "cldOrderDate"
        Me.cldOrderDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldOrderDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldOrderDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldOrderDate.Size = New System.Drawing.Size(100, 20)
        Me.cldOrderDate.TabIndex = 4
        'LabelControl9
        Me.LabelControl9.Location = New System.Drawing.Point(246, 15)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl9.TabIndex = 3
        Me.LabelControl9.Text = "Ngày c.từ:"
        'txtiClosedName
        Me.txtiClosedName.EditValue = ""
        Me.txtiClosedName.Enabled = False
        Me.txtiClosedName.EnterMoveNextControl = True
        Me.txtiClosedName.IsASCII = False
        Me.txtiClosedName.IsCanEdit = False
        Me.txtiClosedName.Location = New System.Drawing.Point(734, 35)
        Me.txtiClosedName.Name = "txtiClosedName"
        Me.txtiClosedName.Properties.MaxLength = 200
        Me.txtiClosedName.Size = New System.Drawing.Size(120, 20)
        Me.txtiClosedName.TabIndex = 19
        'cmbiClosed
        Me.cmbiClosed.EditValue = ""
        Me.cmbiClosed.Enabled = False
        Me.cmbiClosed.EnterMoveNextControl = True
        Me.cmbiClosed.IsCanEdit = False
        Me.cmbiClosed.IsMenuHide = False
        Me.cmbiClosed.Location = New System.Drawing.Point(682, 35)
        Me.cmbiClosed.Name = "cmbiClosed"
        Me.cmbiClosed.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiClosed.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiClosed.Properties.NullText = ""
        Me.cmbiClosed.Size = New System.Drawing.Size(50, 20)
        Me.cmbiClosed.TabIndex = 18
        Me.cmbiClosed.ToolTip = "Nhấn chuột phải để gọi menu"
        'LabelControl8
        Me.LabelControl8.Location = New System.Drawing.Point(586, 15)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl8.TabIndex = 14
        Me.LabelControl8.Text = "T.trạng x.duyệt:"
        'LabelControl7
        Me.LabelControl7.Location = New System.Drawing.Point(586, 38)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl7.TabIndex = 17
        Me.LabelControl7.Text = "Trạng thái c.từ:"
        'cmbiApp
        Me.cmbiApp.EditValue = ""
        Me.cmbiApp.Enabled = False
        Me.cmbiApp.EnterMoveNextControl = True
        Me.cmbiApp.IsCanEdit = False
        Me.cmbiApp.IsMenuHide = False
        Me.cmbiApp.Location = New System.Drawing.Point(682, 12)
        Me.cmbiApp.Name = "cmbiApp"
        Me.cmbiApp.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiApp.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiApp.Properties.NullText = ""
        Me.cmbiApp.Size = New System.Drawing.Size(50, 20)
        Me.cmbiApp.TabIndex = 15
        Me.cmbiApp.ToolTip = "Nhấn chuột phải để gọi menu"
        'cmbBranchID
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(460, 12)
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
        'LabelControl4
        Me.LabelControl4.Location = New System.Drawing.Point(416, 15)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl4.TabIndex = 5
        Me.LabelControl4.Text = "Đơn vị:"
        'LabelControl2
        Me.LabelControl2.Location = New System.Drawing.Point(14, 61)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl2.TabIndex = 11
        Me.LabelControl2.Text = "Diễn giải:"
        'txtOrderID
        Me.txtOrderID.EditValue = ""
        Me.txtOrderID.EnterMoveNextControl = True
        Me.txtOrderID.IsASCII = True
        Me.txtOrderID.IsCanEdit = True
        Me.txtOrderID.Location = New System.Drawing.Point(96, 12)
        Me.txtOrderID.Name = "txtOrderID"
        Me.txtOrderID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOrderID.Properties.MaxLength = 15
        Me.txtOrderID.Size = New System.Drawing.Size(120, 20)
        Me.txtOrderID.TabIndex = 1
        'lbProjectID
        Me.lbProjectID.Location = New System.Drawing.Point(14, 15)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(74, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Số chứng từ:"
        'pageDev
        Me.pageDev.AutoScroll = True
        Me.pageDev.Controls.Add(Me.cmbStoreID)
        Me.pageDev.Controls.Add(Me.JS_Label17)
        Me.pageDev.Controls.Add(Me.chkIsDebtM)
        Me.pageDev.Controls.Add(Me.btnAddr)
        Me.pageDev.Controls.Add(Me.btnContent)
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
        Me.pageDev.Size = New System.Drawing.Size(1060, 125)
        Me.pageDev.Text = "Thông tin giao nhận"
        'cmbStoreID
        Me.cmbStoreID.EditValue = ""
        Me.cmbStoreID.EnterMoveNextControl = True
        Me.cmbStoreID.IsCanEdit = True
        Me.cmbStoreID.IsMenuHide = False
        Me.cmbStoreID.Location = New System.Drawing.Point(658, 59)
        Me.cmbStoreID.Name = "cmbStoreID"
        Me.cmbStoreID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStoreID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStoreID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbStoreID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbStoreID.Properties.MaxLength = 5
        Me.cmbStoreID.Properties.NullText = ""
        Me.cmbStoreID.Size = New System.Drawing.Size(80, 20)
        Me.cmbStoreID.TabIndex = 14
        Me.cmbStoreID.ToolTip = "Tính kế hoạch cho công đoạn nào:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Bỏ trống hoặc công đoạn có mã trình tự =0: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-> Tính kế hoạch t" & _
    "ất cả công đoạn" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nhập mã công đoạn có trình tự >0:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-> Tính kế hoạch cho công đó"
        'JS_Label17
        Me.JS_Label17.Location = New System.Drawing.Point(539, 62)
        Me.JS_Label17.Name = "JS_Label17"
        Me.JS_Label17.Size = New System.Drawing.Size(116, 14)
        Me.JS_Label17.TabIndex = 13
        Me.JS_Label17.Text = "Kho NL tồn của ĐGC:"
        'chkIsDebtM
        Me.chkIsDebtM.EnterMoveNextControl = True
        Me.chkIsDebtM.IsCanEdit = True
        Me.chkIsDebtM.Location = New System.Drawing.Point(539, 82)
        Me.chkIsDebtM.Name = "chkIsDebtM"
        Me.chkIsDebtM.Properties.AutoHeight = False
        Me.chkIsDebtM.Properties.AutoWidth = True
        Me.chkIsDebtM.Properties.Caption = "Cho phép ĐGC nợ nguyên liệu"
        Me.chkIsDebtM.Size = New System.Drawing.Size(188, 20)
        Me.chkIsDebtM.TabIndex = 15
        Me.chkIsDebtM.ToolTip = "Nhập SP trước, xuất cấp NL sau"
        Me.chkIsDebtM.Value = 0
        'btnAddr
        Me.btnAddr.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddr.Appearance.Options.UseFont = True
        Me.btnAddr.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAddr.IsCanEdit = True
        Me.btnAddr.Location = New System.Drawing.Point(304, 33)
        Me.btnAddr.MenuStrip = Nothing
        Me.btnAddr.Name = "btnAddr"
        Me.btnAddr.Size = New System.Drawing.Size(112, 20)
        Me.btnAddr.TabIndex = 10
        Me.btnAddr.Text = "Địa chỉ nhận hàng"
        'btnContent
        Me.btnContent.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnContent.ImageOptions.Image = CType(resources.GetObject("btnContent.ImageOptions.Image"), System.Drawing.Image)
        Me.btnContent.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnContent.IsCanEdit = False
        Me.btnContent.Location = New System.Drawing.Point(539, 10)
        Me.btnContent.MenuStrip = Nothing
        Me.btnContent.Name = "btnContent"
        Me.btnContent.Size = New System.Drawing.Size(146, 20)
        Me.btnContent.TabIndex = 12
        Me.btnContent.Text = "Điều khoản đặt hàng"
        Me.btnContent.ToolTip = "Thông tin điều khoản đơn hàng"
        'txtDevAddr
        Me.txtDevAddr.EditValue = ""
        Me.txtDevAddr.EnterMoveNextControl = True
        Me.txtDevAddr.IsCanEdit = False
        Me.txtDevAddr.Location = New System.Drawing.Point(304, 59)
        Me.txtDevAddr.Name = "txtDevAddr"
        Me.txtDevAddr.Properties.MaxLength = 250
        Me.txtDevAddr.Size = New System.Drawing.Size(229, 43)
        Me.txtDevAddr.TabIndex = 11
        'txtDevMobile
        Me.txtDevMobile.EditValue = ""
        Me.txtDevMobile.EnterMoveNextControl = True
        Me.txtDevMobile.IsASCII = False
        Me.txtDevMobile.IsCanEdit = True
        Me.txtDevMobile.Location = New System.Drawing.Point(356, 10)
        Me.txtDevMobile.Name = "txtDevMobile"
        Me.txtDevMobile.Properties.MaxLength = 100
        Me.txtDevMobile.Size = New System.Drawing.Size(177, 20)
        Me.txtDevMobile.TabIndex = 3
        'LabelControl17
        Me.LabelControl17.Location = New System.Drawing.Point(304, 13)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl17.TabIndex = 2
        Me.LabelControl17.Text = "Di động:"
        'txtDevTel
        Me.txtDevTel.EditValue = ""
        Me.txtDevTel.EnterMoveNextControl = True
        Me.txtDevTel.IsASCII = False
        Me.txtDevTel.IsCanEdit = True
        Me.txtDevTel.Location = New System.Drawing.Point(116, 79)
        Me.txtDevTel.Name = "txtDevTel"
        Me.txtDevTel.Properties.MaxLength = 100
        Me.txtDevTel.Size = New System.Drawing.Size(177, 20)
        Me.txtDevTel.TabIndex = 9
        'LabelControl16
        Me.LabelControl16.Location = New System.Drawing.Point(14, 82)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl16.TabIndex = 8
        Me.LabelControl16.Text = "Điện thoại:"
        'txtDevReceiver
        Me.txtDevReceiver.EditValue = ""
        Me.txtDevReceiver.EnterMoveNextControl = True
        Me.txtDevReceiver.IsASCII = False
        Me.txtDevReceiver.IsCanEdit = True
        Me.txtDevReceiver.Location = New System.Drawing.Point(116, 33)
        Me.txtDevReceiver.Name = "txtDevReceiver"
        Me.txtDevReceiver.Properties.MaxLength = 100
        Me.txtDevReceiver.Size = New System.Drawing.Size(177, 20)
        Me.txtDevReceiver.TabIndex = 5
        'LabelControl15
        Me.LabelControl15.Location = New System.Drawing.Point(14, 36)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(98, 14)
        Me.LabelControl15.TabIndex = 4
        Me.LabelControl15.Text = "Người nhận hàng:"
        'txtDevDriver
        Me.txtDevDriver.EditValue = ""
        Me.txtDevDriver.EnterMoveNextControl = True
        Me.txtDevDriver.IsASCII = False
        Me.txtDevDriver.IsCanEdit = True
        Me.txtDevDriver.Location = New System.Drawing.Point(116, 56)
        Me.txtDevDriver.Name = "txtDevDriver"
        Me.txtDevDriver.Properties.MaxLength = 100
        Me.txtDevDriver.Size = New System.Drawing.Size(177, 20)
        Me.txtDevDriver.TabIndex = 7
        'LabelControl14
        Me.LabelControl14.Location = New System.Drawing.Point(14, 59)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(73, 14)
        Me.LabelControl14.TabIndex = 6
        Me.LabelControl14.Text = "Họ tên lái xe:"
        'txtDevShipper
        Me.txtDevShipper.EditValue = ""
        Me.txtDevShipper.EnterMoveNextControl = True
        Me.txtDevShipper.IsASCII = False
        Me.txtDevShipper.IsCanEdit = True
        Me.txtDevShipper.Location = New System.Drawing.Point(116, 10)
        Me.txtDevShipper.Name = "txtDevShipper"
        Me.txtDevShipper.Properties.MaxLength = 100
        Me.txtDevShipper.Size = New System.Drawing.Size(177, 20)
        Me.txtDevShipper.TabIndex = 1
        'LabelControl11
        Me.LabelControl11.Location = New System.Drawing.Point(14, 13)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(93, 14)
        Me.LabelControl11.TabIndex = 0
        Me.LabelControl11.Text = "Người giao hàng:"
        'JS_ActionBar1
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
        'OM_frmOrder
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "OM_frmOrder"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Đơn đặt hàng gia công"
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
        CType(Me.grbBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbBarcode.ResumeLayout(False)
        Me.grbBarcode.PerformLayout()
        CType(Me.txtMRID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMPID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageF.ResumeLayout(False)
        CType(Me.dgcItemF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbItemF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.nudFFactor3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFUMID3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFFactor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFFactor1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.nudSFactor3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSUMID3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSFactor1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSUMID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageM.ResumeLayout(False)
        CType(Me.dgcItemM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl3.ResumeLayout(False)
        Me.JS_PanelControl3.PerformLayout()
        CType(Me.nudMFactor3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMUMID3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMFactor1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMUMID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabEntry.ResumeLayout(False)
        Me.pageGeneral.ResumeLayout(False)
        Me.pageGeneral.PerformLayout()
        CType(Me.prgMF.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkObjectID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvObjectID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.prgMM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsWrap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbStageID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.cmbStoreID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsDebtM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevAddr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevMobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevTel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevReceiver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevDriver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevShipper.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
