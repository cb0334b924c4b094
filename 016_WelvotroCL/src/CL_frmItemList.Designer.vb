Partial Class CL_frmItemList
    Inherits Welvotro.Libs.JS_Form


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmItemList))
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions6 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.flpTool = New DevExpress.Utils.FlyoutPanel()
        Me.btnLock = New Welvotro.Libs.JS_Button()
        Me.btnReg = New Welvotro.Libs.JS_Button()
        Me.btnFiles = New Welvotro.Libs.JS_Button()
        Me.tabList = New DevExpress.XtraTab.XtraTabControl()
        Me.pageItem = New DevExpress.XtraTab.XtraTabPage()
        Me.tabItem = New DevExpress.XtraTab.XtraTabControl()
        Me.pageBasic = New Welvotro.Libs.JS_XtraTabPage()
        Me.flpBarcode = New DevExpress.Utils.FlyoutPanel()
        Me.txtBarcode2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.btnBarSave = New Welvotro.Libs.JS_Button()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtRemark = New Welvotro.Libs.JS_MemoText()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.btnBarPrt = New Welvotro.Libs.JS_Button()
        Me.btnBarcode = New Welvotro.Libs.JS_Button()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtBarcode1 = New Welvotro.Libs.JS_TextBox()
        Me.txtOrigin = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label9 = New Welvotro.Libs.JS_Label()
        Me.cmbItemPlanID = New Welvotro.Libs.JS_Combo()
        Me.cmbSeriesID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.JS_Label10 = New Welvotro.Libs.JS_Label()
        Me.txtOldcode = New Welvotro.Libs.JS_TextBox()
        Me.btnAbc = New Welvotro.Libs.JS_Button()
        Me.btnSize = New Welvotro.Libs.JS_Button()
        Me.btnColor = New Welvotro.Libs.JS_Button()
        Me.chkIsAbc = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsSize = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsColor = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsLotSeri = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.btnIvm = New Welvotro.Libs.JS_Button()
        Me.btnNone1 = New Welvotro.Libs.JS_Button()
        Me.txtFactor = New Welvotro.Libs.JS_TextBox()
        Me.nudFactor = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.btnNone3 = New Welvotro.Libs.JS_Button()
        Me.btnQtyUM3 = New Welvotro.Libs.JS_Button()
        Me.txtFactor3 = New Welvotro.Libs.JS_TextBox()
        Me.nudFactor3 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.btnNone2 = New Welvotro.Libs.JS_Button()
        Me.btnUM3 = New Welvotro.Libs.JS_Button()
        Me.nudiDecUM3 = New Welvotro.Libs.JS_CalcEdit()
        Me.cmbUMID3 = New Welvotro.Libs.JS_Combo()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.nudiDecUM = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.cmbUMID = New Welvotro.Libs.JS_Combo()
        Me.btnQtyUM2 = New Welvotro.Libs.JS_Button()
        Me.btnUMR = New Welvotro.Libs.JS_Button()
        Me.cmbSaleAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl16 = New Welvotro.Libs.JS_Label()
        Me.cmbCostAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl17 = New Welvotro.Libs.JS_Label()
        Me.btnUM2 = New Welvotro.Libs.JS_Button()
        Me.btnUM1 = New Welvotro.Libs.JS_Button()
        Me.btnID = New Welvotro.Libs.JS_Button()
        Me.cmbOffAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl15 = New Welvotro.Libs.JS_Label()
        Me.cmbiItem = New Welvotro.Libs.JS_Combo()
        Me.txtFactor2 = New Welvotro.Libs.JS_TextBox()
        Me.nudFactor1 = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl11 = New Welvotro.Libs.JS_Label()
        Me.cmbItemGrpID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl14 = New Welvotro.Libs.JS_Label()
        Me.nudiDecUM2 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudiDecUM1 = New Welvotro.Libs.JS_CalcEdit()
        Me.txtiItemName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
        Me.cmbStageID = New Welvotro.Libs.JS_Combo()
        Me.cmbVatID2 = New Welvotro.Libs.JS_Combo()
        Me.cmbVatID1 = New Welvotro.Libs.JS_Combo()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.cmbJobID = New Welvotro.Libs.JS_Combo()
        Me.cmbIvmAcctID = New Welvotro.Libs.JS_Combo()
        Me.cmbStoreID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.cmbUMID2 = New Welvotro.Libs.JS_Combo()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.cmbUMID1 = New Welvotro.Libs.JS_Combo()
        Me.txtItemName2 = New Welvotro.Libs.JS_TextBox()
        Me.txtItemName1 = New Welvotro.Libs.JS_TextBox()
        Me.lbBankName = New Welvotro.Libs.JS_Label()
        Me.txtItemID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label66 = New Welvotro.Libs.JS_Label()
        Me.pageProp = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcPro = New Welvotro.Libs.JS_GridControl()
        Me.dgvProp = New Welvotro.Libs.JS_GridView()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.btnPrint = New Welvotro.Libs.JS_Button()
        Me.btnCreate = New Welvotro.Libs.JS_Button()
        Me.pageList = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgbList = New Welvotro.Libs.JS_GridBand()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.flpTool, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTool.SuspendLayout()
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabList.SuspendLayout()
        Me.pageItem.SuspendLayout()
        CType(Me.tabItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabItem.SuspendLayout()
        Me.pageBasic.SuspendLayout()
        CType(Me.flpBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpBarcode.SuspendLayout()
        CType(Me.txtBarcode2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBarcode1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOrigin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbItemPlanID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbSeriesID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOldcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAbc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsSize.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLotSeri.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFactor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFactor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFactor3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFactor3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiDecUM3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbUMID3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiDecUM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbUMID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbSaleAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCostAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOffAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiItem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFactor2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFactor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbItemGrpID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiDecUM2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiDecUM1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiItemName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbStageID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVatID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVatID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbJobID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbIvmAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbStoreID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbUMID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageProp.SuspendLayout()
        CType(Me.dgcPro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvProp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        Me.pageList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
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
        Me.DockPanel1.Size = New System.Drawing.Size(280, 631)
        Me.DockPanel1.Text = "Công cụ Tìm kiếm"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.JS_FindBar1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(5, 23)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(271, 604)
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
        Me.JS_FindBar1.Size = New System.Drawing.Size(271, 604)
        Me.JS_FindBar1.TabIndex = 0
        '
        'flpTool
        '
        Me.flpTool.Controls.Add(Me.btnLock)
        Me.flpTool.Controls.Add(Me.btnReg)
        Me.flpTool.Controls.Add(Me.btnFiles)
        Me.flpTool.Location = New System.Drawing.Point(836, 64)
        Me.flpTool.Name = "flpTool"
        Me.flpTool.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.BottomRight
        Me.flpTool.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.None
        Me.flpTool.Options.CloseOnOuterClick = True
        Me.flpTool.OwnerControl = Me.tabList
        Me.flpTool.ParentForm = Me
        Me.flpTool.Size = New System.Drawing.Size(200, 291)
        Me.flpTool.TabIndex = 1
        '
        'btnLock
        '
        Me.btnLock.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLock.Appearance.Options.UseFont = True
        Me.btnLock.Appearance.Options.UseTextOptions = True
        Me.btnLock.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnLock.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnLock.ImageOptions.Image = CType(resources.GetObject("btnLock.ImageOptions.Image"), System.Drawing.Image)
        Me.btnLock.IsCanEdit = False
        Me.btnLock.Location = New System.Drawing.Point(21, 89)
        Me.btnLock.MenuStrip = Nothing
        Me.btnLock.Name = "btnLock"
        Me.btnLock.Size = New System.Drawing.Size(159, 23)
        Me.btnLock.TabIndex = 2
        Me.btnLock.Text = "Khóa/Mở danh mục"
        Me.btnLock.Text1 = Nothing
        Me.btnLock.Text2 = Nothing
        '
        'btnReg
        '
        Me.btnReg.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReg.Appearance.Options.UseFont = True
        Me.btnReg.Appearance.Options.UseTextOptions = True
        Me.btnReg.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnReg.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnReg.ImageOptions.Image = CType(resources.GetObject("btnReg.ImageOptions.Image"), System.Drawing.Image)
        Me.btnReg.IsCanEdit = False
        Me.btnReg.Location = New System.Drawing.Point(22, 60)
        Me.btnReg.MenuStrip = Nothing
        Me.btnReg.Name = "btnReg"
        Me.btnReg.Size = New System.Drawing.Size(159, 23)
        Me.btnReg.TabIndex = 1
        Me.btnReg.Text = "Thông tin đăng ký"
        Me.btnReg.Text1 = Nothing
        Me.btnReg.Text2 = Nothing
        '
        'btnFiles
        '
        Me.btnFiles.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiles.Appearance.Options.UseFont = True
        Me.btnFiles.Appearance.Options.UseTextOptions = True
        Me.btnFiles.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnFiles.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnFiles.ImageOptions.Image = My.Resources.Resources.Notes2
        Me.btnFiles.IsCanEdit = False
        Me.btnFiles.Location = New System.Drawing.Point(22, 30)
        Me.btnFiles.MenuStrip = Nothing
        Me.btnFiles.Name = "btnFiles"
        Me.btnFiles.Size = New System.Drawing.Size(159, 23)
        Me.btnFiles.TabIndex = 0
        Me.btnFiles.Text = "Quản lý files đính kèm"
        Me.btnFiles.Text1 = Nothing
        Me.btnFiles.Text2 = Nothing
        '
        'tabList
        '
        Me.tabList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabList.Location = New System.Drawing.Point(2, 30)
        Me.tabList.Name = "tabList"
        Me.tabList.SelectedTabPage = Me.pageItem
        Me.tabList.Size = New System.Drawing.Size(1066, 561)
        Me.tabList.TabIndex = 0
        Me.tabList.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageList, Me.pageItem})
        '
        'pageItem
        '
        Me.pageItem.Controls.Add(Me.tabItem)
        Me.pageItem.Name = "pageItem"
        Me.pageItem.Size = New System.Drawing.Size(1060, 532)
        Me.pageItem.Text = "Mặt hàng"
        Me.pageItem.Tooltip = "Chi tiết một mã hàng"
        '
        'tabItem
        '
        EditorButtonImageOptions1.Image = My.Resources.Resources.Notes2
        EditorButtonImageOptions1.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        SerializableAppearanceObject1.Image = My.Resources.Resources.Notes2
        SerializableAppearanceObject1.Options.UseImage = True
        EditorButtonImageOptions2.Image = My.Resources.Resources.insertfigurecaption_16x16
        EditorButtonImageOptions2.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.tabItem.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Tồn kho", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "Xem số dư tồn kho tức thời", "Bal", Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Hình", -1, True, True, EditorButtonImageOptions2, SerializableAppearanceObject2, "Hình sản phẩm", "Pic", Nothing)})
        Me.tabItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabItem.Location = New System.Drawing.Point(0, 0)
        Me.tabItem.Name = "tabItem"
        Me.tabItem.SelectedTabPage = Me.pageBasic
        Me.tabItem.Size = New System.Drawing.Size(1060, 532)
        Me.tabItem.TabIndex = 0
        Me.tabItem.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageBasic, Me.pageProp})
        '
        'pageBasic
        '
        Me.pageBasic.Controls.Add(Me.flpBarcode)
        Me.pageBasic.Controls.Add(Me.LabelControl1)
        Me.pageBasic.Controls.Add(Me.btnBarPrt)
        Me.pageBasic.Controls.Add(Me.btnBarcode)
        Me.pageBasic.Controls.Add(Me.JS_Label1)
        Me.pageBasic.Controls.Add(Me.txtBarcode1)
        Me.pageBasic.Controls.Add(Me.txtOrigin)
        Me.pageBasic.Controls.Add(Me.JS_Label9)
        Me.pageBasic.Controls.Add(Me.cmbItemPlanID)
        Me.pageBasic.Controls.Add(Me.cmbSeriesID)
        Me.pageBasic.Controls.Add(Me.JS_Label7)
        Me.pageBasic.Controls.Add(Me.JS_Label3)
        Me.pageBasic.Controls.Add(Me.JS_Label10)
        Me.pageBasic.Controls.Add(Me.txtOldcode)
        Me.pageBasic.Controls.Add(Me.btnAbc)
        Me.pageBasic.Controls.Add(Me.btnSize)
        Me.pageBasic.Controls.Add(Me.btnColor)
        Me.pageBasic.Controls.Add(Me.chkIsAbc)
        Me.pageBasic.Controls.Add(Me.chkIsSize)
        Me.pageBasic.Controls.Add(Me.chkIsColor)
        Me.pageBasic.Controls.Add(Me.chkIsLotSeri)
        Me.pageBasic.Controls.Add(Me.chkIsLocked)
        Me.pageBasic.Controls.Add(Me.btnIvm)
        Me.pageBasic.Controls.Add(Me.btnNone1)
        Me.pageBasic.Controls.Add(Me.txtFactor)
        Me.pageBasic.Controls.Add(Me.nudFactor)
        Me.pageBasic.Controls.Add(Me.JS_Label8)
        Me.pageBasic.Controls.Add(Me.btnNone3)
        Me.pageBasic.Controls.Add(Me.btnQtyUM3)
        Me.pageBasic.Controls.Add(Me.txtFactor3)
        Me.pageBasic.Controls.Add(Me.nudFactor3)
        Me.pageBasic.Controls.Add(Me.JS_Label6)
        Me.pageBasic.Controls.Add(Me.btnNone2)
        Me.pageBasic.Controls.Add(Me.btnUM3)
        Me.pageBasic.Controls.Add(Me.nudiDecUM3)
        Me.pageBasic.Controls.Add(Me.cmbUMID3)
        Me.pageBasic.Controls.Add(Me.JS_Label5)
        Me.pageBasic.Controls.Add(Me.nudiDecUM)
        Me.pageBasic.Controls.Add(Me.JS_Label4)
        Me.pageBasic.Controls.Add(Me.cmbUMID)
        Me.pageBasic.Controls.Add(Me.btnQtyUM2)
        Me.pageBasic.Controls.Add(Me.btnUMR)
        Me.pageBasic.Controls.Add(Me.cmbSaleAcctID)
        Me.pageBasic.Controls.Add(Me.LabelControl16)
        Me.pageBasic.Controls.Add(Me.cmbCostAcctID)
        Me.pageBasic.Controls.Add(Me.LabelControl17)
        Me.pageBasic.Controls.Add(Me.btnUM2)
        Me.pageBasic.Controls.Add(Me.btnUM1)
        Me.pageBasic.Controls.Add(Me.btnID)
        Me.pageBasic.Controls.Add(Me.cmbOffAcctID)
        Me.pageBasic.Controls.Add(Me.LabelControl15)
        Me.pageBasic.Controls.Add(Me.cmbiItem)
        Me.pageBasic.Controls.Add(Me.txtFactor2)
        Me.pageBasic.Controls.Add(Me.nudFactor1)
        Me.pageBasic.Controls.Add(Me.LabelControl11)
        Me.pageBasic.Controls.Add(Me.cmbItemGrpID)
        Me.pageBasic.Controls.Add(Me.LabelControl14)
        Me.pageBasic.Controls.Add(Me.nudiDecUM2)
        Me.pageBasic.Controls.Add(Me.nudiDecUM1)
        Me.pageBasic.Controls.Add(Me.txtiItemName)
        Me.pageBasic.Controls.Add(Me.LabelControl10)
        Me.pageBasic.Controls.Add(Me.cmbStageID)
        Me.pageBasic.Controls.Add(Me.cmbVatID2)
        Me.pageBasic.Controls.Add(Me.cmbVatID1)
        Me.pageBasic.Controls.Add(Me.LabelControl9)
        Me.pageBasic.Controls.Add(Me.LabelControl8)
        Me.pageBasic.Controls.Add(Me.LabelControl7)
        Me.pageBasic.Controls.Add(Me.cmbJobID)
        Me.pageBasic.Controls.Add(Me.cmbIvmAcctID)
        Me.pageBasic.Controls.Add(Me.cmbStoreID)
        Me.pageBasic.Controls.Add(Me.LabelControl6)
        Me.pageBasic.Controls.Add(Me.LabelControl5)
        Me.pageBasic.Controls.Add(Me.LabelControl4)
        Me.pageBasic.Controls.Add(Me.cmbUMID2)
        Me.pageBasic.Controls.Add(Me.LabelControl3)
        Me.pageBasic.Controls.Add(Me.LabelControl2)
        Me.pageBasic.Controls.Add(Me.cmbUMID1)
        Me.pageBasic.Controls.Add(Me.txtItemName2)
        Me.pageBasic.Controls.Add(Me.txtItemName1)
        Me.pageBasic.Controls.Add(Me.lbBankName)
        Me.pageBasic.Controls.Add(Me.txtItemID)
        Me.pageBasic.Controls.Add(Me.JS_Label66)
        Me.pageBasic.Controls.Add(Me.txtRemark)
        Me.pageBasic.Name = "pageBasic"
        Me.pageBasic.Size = New System.Drawing.Size(1054, 503)
        Me.pageBasic.Text = "Thông tin cơ bản"
        Me.pageBasic.Text1 = Nothing
        Me.pageBasic.Text2 = Nothing
        '
        'flpBarcode
        '
        Me.flpBarcode.Controls.Add(Me.txtBarcode2)
        Me.flpBarcode.Controls.Add(Me.btnBarSave)
        Me.flpBarcode.Controls.Add(Me.JS_Label2)
        Me.flpBarcode.Location = New System.Drawing.Point(277, 324)
        Me.flpBarcode.Name = "flpBarcode"
        Me.flpBarcode.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Right
        Me.flpBarcode.OwnerControl = Me.txtRemark
        Me.flpBarcode.ParentForm = Me
        Me.flpBarcode.Size = New System.Drawing.Size(310, 98)
        Me.flpBarcode.TabIndex = 82
        '
        'txtBarcode2
        '
        Me.txtBarcode2.Location = New System.Drawing.Point(12, 30)
        Me.txtBarcode2.Name = "txtBarcode2"
        Me.txtBarcode2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarcode2.Properties.Appearance.Options.UseFont = True
        Me.txtBarcode2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtBarcode2.Size = New System.Drawing.Size(283, 30)
        Me.txtBarcode2.TabIndex = 1
        '
        'btnBarSave
        '
        Me.btnBarSave.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnBarSave.ImageOptions.Image = CType(resources.GetObject("btnBarSave.ImageOptions.Image"), System.Drawing.Image)
        Me.btnBarSave.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnBarSave.IsCanEdit = False
        Me.btnBarSave.Location = New System.Drawing.Point(193, 65)
        Me.btnBarSave.MenuStrip = Nothing
        Me.btnBarSave.Name = "btnBarSave"
        Me.btnBarSave.Size = New System.Drawing.Size(102, 20)
        Me.btnBarSave.TabIndex = 2
        Me.btnBarSave.TabStop = False
        Me.btnBarSave.Text = "Lưu Barcode"
        Me.btnBarSave.Text1 = Nothing
        Me.btnBarSave.Text2 = Nothing
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(12, 10)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(142, 14)
        Me.JS_Label2.TabIndex = 0
        Me.JS_Label2.Text = "Quét hoặc nhập mã vạch:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'txtRemark
        '
        Me.txtRemark.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRemark.EditValue = ""
        Me.txtRemark.IsCanEdit = False
        Me.txtRemark.Location = New System.Drawing.Point(15, 307)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(795, 183)
        Me.txtRemark.TabIndex = 81
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 287)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(129, 14)
        Me.LabelControl1.TabIndex = 76
        Me.LabelControl1.Text = "Mô tả chi tiết mặt hàng"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        '
        'btnBarPrt
        '
        Me.btnBarPrt.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnBarPrt.ImageOptions.Image = CType(resources.GetObject("btnBarPrt.ImageOptions.Image"), System.Drawing.Image)
        Me.btnBarPrt.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnBarPrt.IsCanEdit = False
        Me.btnBarPrt.Location = New System.Drawing.Point(786, 284)
        Me.btnBarPrt.MenuStrip = Nothing
        Me.btnBarPrt.Name = "btnBarPrt"
        Me.btnBarPrt.Size = New System.Drawing.Size(24, 20)
        Me.btnBarPrt.TabIndex = 80
        Me.btnBarPrt.TabStop = False
        Me.btnBarPrt.Text1 = Nothing
        Me.btnBarPrt.Text2 = Nothing
        '
        'btnBarcode
        '
        Me.btnBarcode.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnBarcode.ImageOptions.Image = CType(resources.GetObject("btnBarcode.ImageOptions.Image"), System.Drawing.Image)
        Me.btnBarcode.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnBarcode.IsCanEdit = False
        Me.btnBarcode.Location = New System.Drawing.Point(762, 284)
        Me.btnBarcode.MenuStrip = Nothing
        Me.btnBarcode.Name = "btnBarcode"
        Me.btnBarcode.Size = New System.Drawing.Size(20, 20)
        Me.btnBarcode.TabIndex = 79
        Me.btnBarcode.TabStop = False
        Me.btnBarcode.Text1 = Nothing
        Me.btnBarcode.Text2 = Nothing
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(529, 287)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(48, 14)
        Me.JS_Label1.TabIndex = 77
        Me.JS_Label1.Text = "Mã vạch:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'txtBarcode1
        '
        Me.txtBarcode1.EditValue = ""
        Me.txtBarcode1.EnterMoveNextControl = True
        Me.txtBarcode1.IsASCII = True
        Me.txtBarcode1.IsCanEdit = True
        Me.txtBarcode1.Location = New System.Drawing.Point(583, 284)
        Me.txtBarcode1.Name = "txtBarcode1"
        Me.txtBarcode1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBarcode1.Properties.MaxLength = 25
        Me.txtBarcode1.Size = New System.Drawing.Size(175, 20)
        Me.txtBarcode1.TabIndex = 78
        '
        'txtOrigin
        '
        Me.txtOrigin.EditValue = ""
        Me.txtOrigin.EnterMoveNextControl = True
        Me.txtOrigin.IsASCII = False
        Me.txtOrigin.IsCanEdit = True
        Me.txtOrigin.Location = New System.Drawing.Point(364, 250)
        Me.txtOrigin.Name = "txtOrigin"
        Me.txtOrigin.Properties.MaxLength = 250
        Me.txtOrigin.Size = New System.Drawing.Size(446, 20)
        Me.txtOrigin.TabIndex = 69
        '
        'JS_Label9
        '
        Me.JS_Label9.Location = New System.Drawing.Point(242, 253)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(114, 14)
        Me.JS_Label9.TabIndex = 68
        Me.JS_Label9.Text = "Nguồn gốc, xuất xứ:"
        Me.JS_Label9.Text1 = Nothing
        Me.JS_Label9.Text2 = Nothing
        '
        'cmbItemPlanID
        '
        Me.cmbItemPlanID.ComboID = ""
        Me.cmbItemPlanID.DataSource = Nothing
        Me.cmbItemPlanID.EditValue = ""
        Me.cmbItemPlanID.EnterMoveNextControl = True
        Me.cmbItemPlanID.IsCanEdit = True
        Me.cmbItemPlanID.IsMenuHide = False
        Me.cmbItemPlanID.Location = New System.Drawing.Point(633, 204)
        Me.cmbItemPlanID.MenuID = ""
        Me.cmbItemPlanID.Name = "cmbItemPlanID"
        Me.cmbItemPlanID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbItemPlanID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbItemPlanID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbItemPlanID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbItemPlanID.Properties.MaxLength = 10
        Me.cmbItemPlanID.Properties.NullText = ""
        Me.cmbItemPlanID.Size = New System.Drawing.Size(177, 20)
        Me.cmbItemPlanID.TabIndex = 73
        '
        'cmbSeriesID
        '
        Me.cmbSeriesID.ComboID = ""
        Me.cmbSeriesID.DataSource = Nothing
        Me.cmbSeriesID.EditValue = ""
        Me.cmbSeriesID.EnterMoveNextControl = True
        Me.cmbSeriesID.IsCanEdit = True
        Me.cmbSeriesID.IsMenuHide = False
        Me.cmbSeriesID.Location = New System.Drawing.Point(633, 227)
        Me.cmbSeriesID.MenuID = ""
        Me.cmbSeriesID.Name = "cmbSeriesID"
        Me.cmbSeriesID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSeriesID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSeriesID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbSeriesID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbSeriesID.Properties.MaxLength = 10
        Me.cmbSeriesID.Properties.NullText = ""
        Me.cmbSeriesID.Size = New System.Drawing.Size(177, 20)
        Me.cmbSeriesID.TabIndex = 75
        '
        'JS_Label7
        '
        Me.JS_Label7.Location = New System.Drawing.Point(504, 230)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(82, 14)
        Me.JS_Label7.TabIndex = 74
        Me.JS_Label7.Text = "Mã dòng hàng:"
        Me.JS_Label7.Text1 = Nothing
        Me.JS_Label7.Text2 = Nothing
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(504, 207)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(123, 14)
        Me.JS_Label3.TabIndex = 72
        Me.JS_Label3.Text = "Mã hàng lập kế hoạch:"
        Me.JS_Label3.Text1 = Nothing
        Me.JS_Label3.Text2 = Nothing
        '
        'JS_Label10
        '
        Me.JS_Label10.Location = New System.Drawing.Point(462, 184)
        Me.JS_Label10.Name = "JS_Label10"
        Me.JS_Label10.Size = New System.Drawing.Size(36, 14)
        Me.JS_Label10.TabIndex = 70
        Me.JS_Label10.Text = "Mã cũ:"
        Me.JS_Label10.Text1 = Nothing
        Me.JS_Label10.Text2 = Nothing
        '
        'txtOldcode
        '
        Me.txtOldcode.EditValue = ""
        Me.txtOldcode.EnterMoveNextControl = True
        Me.txtOldcode.IsASCII = False
        Me.txtOldcode.IsCanEdit = True
        Me.txtOldcode.Location = New System.Drawing.Point(504, 181)
        Me.txtOldcode.Name = "txtOldcode"
        Me.txtOldcode.Properties.MaxLength = 50
        Me.txtOldcode.Size = New System.Drawing.Size(306, 20)
        Me.txtOldcode.TabIndex = 71
        '
        'btnAbc
        '
        Me.btnAbc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAbc.ImageOptions.Image = CType(resources.GetObject("btnAbc.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAbc.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnAbc.IsCanEdit = False
        Me.btnAbc.Location = New System.Drawing.Point(811, 125)
        Me.btnAbc.MenuStrip = Nothing
        Me.btnAbc.Name = "btnAbc"
        Me.btnAbc.Size = New System.Drawing.Size(20, 20)
        Me.btnAbc.TabIndex = 51
        Me.btnAbc.TabStop = False
        Me.btnAbc.Text1 = Nothing
        Me.btnAbc.Text2 = Nothing
        Me.btnAbc.ToolTip = resources.GetString("btnAbc.ToolTip")
        '
        'btnSize
        '
        Me.btnSize.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSize.ImageOptions.Image = CType(resources.GetObject("btnSize.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSize.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnSize.IsCanEdit = False
        Me.btnSize.Location = New System.Drawing.Point(811, 102)
        Me.btnSize.MenuStrip = Nothing
        Me.btnSize.Name = "btnSize"
        Me.btnSize.Size = New System.Drawing.Size(20, 20)
        Me.btnSize.TabIndex = 49
        Me.btnSize.TabStop = False
        Me.btnSize.Text1 = Nothing
        Me.btnSize.Text2 = Nothing
        Me.btnSize.ToolTip = resources.GetString("btnSize.ToolTip")
        '
        'btnColor
        '
        Me.btnColor.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnColor.ImageOptions.Image = CType(resources.GetObject("btnColor.ImageOptions.Image"), System.Drawing.Image)
        Me.btnColor.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnColor.IsCanEdit = False
        Me.btnColor.Location = New System.Drawing.Point(811, 79)
        Me.btnColor.MenuStrip = Nothing
        Me.btnColor.Name = "btnColor"
        Me.btnColor.Size = New System.Drawing.Size(20, 20)
        Me.btnColor.TabIndex = 47
        Me.btnColor.TabStop = False
        Me.btnColor.Text1 = Nothing
        Me.btnColor.Text2 = Nothing
        Me.btnColor.ToolTip = resources.GetString("btnColor.ToolTip")
        '
        'chkIsAbc
        '
        Me.chkIsAbc.EnterMoveNextControl = True
        Me.chkIsAbc.IsCanEdit = True
        Me.chkIsAbc.Location = New System.Drawing.Point(660, 125)
        Me.chkIsAbc.Name = "chkIsAbc"
        Me.chkIsAbc.Properties.AutoHeight = False
        Me.chkIsAbc.Properties.AutoWidth = True
        Me.chkIsAbc.Properties.Caption = "Bắt buộc nhập Mã Abc"
        Me.chkIsAbc.Size = New System.Drawing.Size(146, 20)
        Me.chkIsAbc.TabIndex = 50
        Me.chkIsAbc.Text1 = Nothing
        Me.chkIsAbc.Text2 = Nothing
        Me.chkIsAbc.Value = 0
        '
        'chkIsSize
        '
        Me.chkIsSize.EnterMoveNextControl = True
        Me.chkIsSize.IsCanEdit = True
        Me.chkIsSize.Location = New System.Drawing.Point(660, 102)
        Me.chkIsSize.Name = "chkIsSize"
        Me.chkIsSize.Properties.AutoHeight = False
        Me.chkIsSize.Properties.AutoWidth = True
        Me.chkIsSize.Properties.Caption = "Bắt buộc nhập Mã Size"
        Me.chkIsSize.Size = New System.Drawing.Size(146, 20)
        Me.chkIsSize.TabIndex = 48
        Me.chkIsSize.Text1 = Nothing
        Me.chkIsSize.Text2 = Nothing
        Me.chkIsSize.Value = 0
        '
        'chkIsColor
        '
        Me.chkIsColor.EnterMoveNextControl = True
        Me.chkIsColor.IsCanEdit = True
        Me.chkIsColor.Location = New System.Drawing.Point(660, 79)
        Me.chkIsColor.Name = "chkIsColor"
        Me.chkIsColor.Properties.AutoHeight = False
        Me.chkIsColor.Properties.AutoWidth = True
        Me.chkIsColor.Properties.Caption = "Bắt buộc nhập Mã màu"
        Me.chkIsColor.Size = New System.Drawing.Size(148, 20)
        Me.chkIsColor.TabIndex = 46
        Me.chkIsColor.Text1 = Nothing
        Me.chkIsColor.Text2 = Nothing
        Me.chkIsColor.Value = 0
        '
        'chkIsLotSeri
        '
        Me.chkIsLotSeri.EnterMoveNextControl = True
        Me.chkIsLotSeri.IsCanEdit = True
        Me.chkIsLotSeri.Location = New System.Drawing.Point(660, 148)
        Me.chkIsLotSeri.Name = "chkIsLotSeri"
        Me.chkIsLotSeri.Properties.AutoHeight = False
        Me.chkIsLotSeri.Properties.AutoWidth = True
        Me.chkIsLotSeri.Properties.Caption = "Quản lý Số cuộn/Lô/Seri"
        Me.chkIsLotSeri.Size = New System.Drawing.Size(155, 20)
        Me.chkIsLotSeri.TabIndex = 52
        Me.chkIsLotSeri.Text1 = Nothing
        Me.chkIsLotSeri.Text2 = Nothing
        Me.chkIsLotSeri.Value = 0
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(782, 10)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(49, 20)
        Me.chkIsLocked.TabIndex = 8
        Me.chkIsLocked.Text1 = Nothing
        Me.chkIsLocked.Text2 = Nothing
        Me.chkIsLocked.Value = 0
        '
        'btnIvm
        '
        Me.btnIvm.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnIvm.ImageOptions.Image = CType(resources.GetObject("btnIvm.ImageOptions.Image"), System.Drawing.Image)
        Me.btnIvm.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnIvm.IsCanEdit = False
        Me.btnIvm.Location = New System.Drawing.Point(216, 181)
        Me.btnIvm.MenuStrip = Nothing
        Me.btnIvm.Name = "btnIvm"
        Me.btnIvm.Size = New System.Drawing.Size(20, 20)
        Me.btnIvm.TabIndex = 55
        Me.btnIvm.TabStop = False
        Me.btnIvm.Text1 = Nothing
        Me.btnIvm.Text2 = Nothing
        Me.btnIvm.ToolTip = "Sửa tài khoản tồn kho ở tất cả Phiếu " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "theo tài khoản tồn kho mặc định."
        '
        'btnNone1
        '
        Me.btnNone1.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnNone1.Enabled = False
        Me.btnNone1.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnNone1.IsCanEdit = False
        Me.btnNone1.Location = New System.Drawing.Point(433, 148)
        Me.btnNone1.MenuStrip = Nothing
        Me.btnNone1.Name = "btnNone1"
        Me.btnNone1.Size = New System.Drawing.Size(20, 20)
        Me.btnNone1.TabIndex = 44
        Me.btnNone1.TabStop = False
        Me.btnNone1.Text1 = Nothing
        Me.btnNone1.Text2 = Nothing
        Me.btnNone1.ToolTip = "Không sử dụng"
        '
        'txtFactor
        '
        Me.txtFactor.EditValue = ""
        Me.txtFactor.EnterMoveNextControl = True
        Me.txtFactor.IsASCII = False
        Me.txtFactor.IsCanEdit = True
        Me.txtFactor.Location = New System.Drawing.Point(462, 148)
        Me.txtFactor.Name = "txtFactor"
        Me.txtFactor.Properties.ReadOnly = True
        Me.txtFactor.Size = New System.Drawing.Size(188, 20)
        Me.txtFactor.TabIndex = 45
        Me.txtFactor.TabStop = False
        '
        'nudFactor
        '
        Me.nudFactor.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor.EnterMoveNextControl = True
        Me.nudFactor.FormatString = "N7"
        Me.nudFactor.IsCanEdit = True
        Me.nudFactor.Location = New System.Drawing.Point(330, 148)
        Me.nudFactor.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor.Name = "nudFactor"
        Me.nudFactor.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFactor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFactor.Properties.DisplayFormat.FormatString = "N7"
        Me.nudFactor.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor.Properties.EditFormat.FormatString = "N7"
        Me.nudFactor.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor.Properties.ShowCloseButton = True
        Me.nudFactor.Size = New System.Drawing.Size(100, 20)
        Me.nudFactor.TabIndex = 43
        Me.nudFactor.ToolTip = "Hệ số quy đổi Đvt 1 sang Đvt mua bán"
        '
        'JS_Label8
        '
        Me.JS_Label8.Location = New System.Drawing.Point(242, 151)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(86, 14)
        Me.JS_Label8.TabIndex = 42
        Me.JS_Label8.Text = "Hệ số đổi 1->0:"
        Me.JS_Label8.Text1 = Nothing
        Me.JS_Label8.Text2 = Nothing
        '
        'btnNone3
        '
        Me.btnNone3.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnNone3.Enabled = False
        Me.btnNone3.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnNone3.IsCanEdit = False
        Me.btnNone3.Location = New System.Drawing.Point(216, 148)
        Me.btnNone3.MenuStrip = Nothing
        Me.btnNone3.Name = "btnNone3"
        Me.btnNone3.Size = New System.Drawing.Size(20, 20)
        Me.btnNone3.TabIndex = 29
        Me.btnNone3.TabStop = False
        Me.btnNone3.Text1 = Nothing
        Me.btnNone3.Text2 = Nothing
        Me.btnNone3.ToolTip = "Không sử dụng"
        '
        'btnQtyUM3
        '
        Me.btnQtyUM3.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnQtyUM3.ImageOptions.Image = CType(resources.GetObject("btnQtyUM3.ImageOptions.Image"), System.Drawing.Image)
        Me.btnQtyUM3.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnQtyUM3.IsCanEdit = False
        Me.btnQtyUM3.Location = New System.Drawing.Point(433, 125)
        Me.btnQtyUM3.MenuStrip = Nothing
        Me.btnQtyUM3.Name = "btnQtyUM3"
        Me.btnQtyUM3.Size = New System.Drawing.Size(20, 20)
        Me.btnQtyUM3.TabIndex = 40
        Me.btnQtyUM3.TabStop = False
        Me.btnQtyUM3.Text1 = Nothing
        Me.btnQtyUM3.Text2 = Nothing
        Me.btnQtyUM3.ToolTip = "Tính lại Số lượng ĐVT 3, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "theo Số lượng ĐVT 1"
        '
        'txtFactor3
        '
        Me.txtFactor3.EditValue = ""
        Me.txtFactor3.EnterMoveNextControl = True
        Me.txtFactor3.IsASCII = False
        Me.txtFactor3.IsCanEdit = True
        Me.txtFactor3.Location = New System.Drawing.Point(462, 125)
        Me.txtFactor3.Name = "txtFactor3"
        Me.txtFactor3.Properties.ReadOnly = True
        Me.txtFactor3.Size = New System.Drawing.Size(188, 20)
        Me.txtFactor3.TabIndex = 41
        Me.txtFactor3.TabStop = False
        '
        'nudFactor3
        '
        Me.nudFactor3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor3.EnterMoveNextControl = True
        Me.nudFactor3.FormatString = "N7"
        Me.nudFactor3.IsCanEdit = True
        Me.nudFactor3.Location = New System.Drawing.Point(330, 125)
        Me.nudFactor3.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor3.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor3.Name = "nudFactor3"
        Me.nudFactor3.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFactor3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFactor3.Properties.DisplayFormat.FormatString = "N7"
        Me.nudFactor3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor3.Properties.EditFormat.FormatString = "N7"
        Me.nudFactor3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor3.Properties.ShowCloseButton = True
        Me.nudFactor3.Size = New System.Drawing.Size(100, 20)
        Me.nudFactor3.TabIndex = 39
        Me.nudFactor3.ToolTip = "Hệ số quy đổi Đvt 1 sang Đvt 3"
        '
        'JS_Label6
        '
        Me.JS_Label6.Location = New System.Drawing.Point(242, 128)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(86, 14)
        Me.JS_Label6.TabIndex = 38
        Me.JS_Label6.Text = "Hệ số đổi 1->3:"
        Me.JS_Label6.Text1 = Nothing
        Me.JS_Label6.Text2 = Nothing
        '
        'btnNone2
        '
        Me.btnNone2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnNone2.Enabled = False
        Me.btnNone2.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnNone2.IsCanEdit = False
        Me.btnNone2.Location = New System.Drawing.Point(193, 79)
        Me.btnNone2.MenuStrip = Nothing
        Me.btnNone2.Name = "btnNone2"
        Me.btnNone2.Size = New System.Drawing.Size(43, 20)
        Me.btnNone2.TabIndex = 15
        Me.btnNone2.TabStop = False
        Me.btnNone2.Text1 = Nothing
        Me.btnNone2.Text2 = Nothing
        Me.btnNone2.ToolTip = "Không sử dụng"
        '
        'btnUM3
        '
        Me.btnUM3.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnUM3.Enabled = False
        Me.btnUM3.ImageOptions.Image = CType(resources.GetObject("btnUM3.ImageOptions.Image"), System.Drawing.Image)
        Me.btnUM3.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnUM3.IsCanEdit = False
        Me.btnUM3.Location = New System.Drawing.Point(193, 148)
        Me.btnUM3.MenuStrip = Nothing
        Me.btnUM3.Name = "btnUM3"
        Me.btnUM3.Size = New System.Drawing.Size(20, 20)
        Me.btnUM3.TabIndex = 28
        Me.btnUM3.TabStop = False
        Me.btnUM3.Text1 = Nothing
        Me.btnUM3.Text2 = Nothing
        Me.btnUM3.ToolTip = "Đổi đơn vị tính 3"
        '
        'nudiDecUM3
        '
        Me.nudiDecUM3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDecUM3.EnterMoveNextControl = True
        Me.nudiDecUM3.FormatString = "N0"
        Me.nudiDecUM3.IsCanEdit = True
        Me.nudiDecUM3.Location = New System.Drawing.Point(170, 148)
        Me.nudiDecUM3.MaxValue = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudiDecUM3.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDecUM3.Name = "nudiDecUM3"
        Me.nudiDecUM3.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiDecUM3.Properties.Appearance.Options.UseTextOptions = True
        Me.nudiDecUM3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudiDecUM3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, SerializableAppearanceObject4, SerializableAppearanceObject5, SerializableAppearanceObject6, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudiDecUM3.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiDecUM3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDecUM3.Properties.EditFormat.FormatString = "N0"
        Me.nudiDecUM3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDecUM3.Properties.ShowCloseButton = True
        Me.nudiDecUM3.Properties.ShowPopupShadow = False
        Me.nudiDecUM3.Size = New System.Drawing.Size(20, 20)
        Me.nudiDecUM3.TabIndex = 27
        Me.nudiDecUM3.ToolTip = "Số số lẻ làm tròn cho ĐVT 3"
        '
        'cmbUMID3
        '
        Me.cmbUMID3.ComboID = ""
        Me.cmbUMID3.DataSource = Nothing
        Me.cmbUMID3.EditValue = ""
        Me.cmbUMID3.EnterMoveNextControl = True
        Me.cmbUMID3.IsCanEdit = True
        Me.cmbUMID3.IsMenuHide = False
        Me.cmbUMID3.Location = New System.Drawing.Point(103, 148)
        Me.cmbUMID3.MenuID = ""
        Me.cmbUMID3.Name = "cmbUMID3"
        Me.cmbUMID3.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID3.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbUMID3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbUMID3.Properties.MaxLength = 10
        Me.cmbUMID3.Properties.NullText = ""
        Me.cmbUMID3.Size = New System.Drawing.Size(64, 20)
        Me.cmbUMID3.TabIndex = 26
        Me.cmbUMID3.ToolTip = "ĐVT tồn kho phụ 2"
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(15, 151)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(86, 14)
        Me.JS_Label5.TabIndex = 25
        Me.JS_Label5.Text = "ĐVT tồn kho 3:"
        Me.JS_Label5.Text1 = Nothing
        Me.JS_Label5.Text2 = Nothing
        '
        'nudiDecUM
        '
        Me.nudiDecUM.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDecUM.EnterMoveNextControl = True
        Me.nudiDecUM.FormatString = "N0"
        Me.nudiDecUM.IsCanEdit = True
        Me.nudiDecUM.Location = New System.Drawing.Point(170, 79)
        Me.nudiDecUM.MaxValue = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudiDecUM.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDecUM.Name = "nudiDecUM"
        Me.nudiDecUM.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiDecUM.Properties.Appearance.Options.UseTextOptions = True
        Me.nudiDecUM.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudiDecUM.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject7, SerializableAppearanceObject8, SerializableAppearanceObject9, SerializableAppearanceObject10, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudiDecUM.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiDecUM.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDecUM.Properties.EditFormat.FormatString = "N0"
        Me.nudiDecUM.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDecUM.Properties.ShowCloseButton = True
        Me.nudiDecUM.Properties.ShowPopupShadow = False
        Me.nudiDecUM.Size = New System.Drawing.Size(20, 20)
        Me.nudiDecUM.TabIndex = 14
        Me.nudiDecUM.ToolTip = "Số số lẻ làm tròn cho Đơn vị tính mua, bán"
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(15, 82)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(79, 14)
        Me.JS_Label4.TabIndex = 12
        Me.JS_Label4.Text = "ĐVT mua bán:"
        Me.JS_Label4.Text1 = Nothing
        Me.JS_Label4.Text2 = Nothing
        '
        'cmbUMID
        '
        Me.cmbUMID.ComboID = ""
        Me.cmbUMID.DataSource = Nothing
        Me.cmbUMID.EditValue = ""
        Me.cmbUMID.EnterMoveNextControl = True
        Me.cmbUMID.IsCanEdit = True
        Me.cmbUMID.IsMenuHide = False
        Me.cmbUMID.Location = New System.Drawing.Point(103, 79)
        Me.cmbUMID.MenuID = ""
        Me.cmbUMID.Name = "cmbUMID"
        Me.cmbUMID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbUMID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbUMID.Properties.MaxLength = 10
        Me.cmbUMID.Properties.NullText = ""
        Me.cmbUMID.Size = New System.Drawing.Size(64, 20)
        Me.cmbUMID.TabIndex = 13
        Me.cmbUMID.ToolTip = "ĐVT mặc định, dùng trong " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "giao dịch mua, bán, gia công"
        '
        'btnQtyUM2
        '
        Me.btnQtyUM2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnQtyUM2.ImageOptions.Image = CType(resources.GetObject("btnQtyUM2.ImageOptions.Image"), System.Drawing.Image)
        Me.btnQtyUM2.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnQtyUM2.IsCanEdit = False
        Me.btnQtyUM2.Location = New System.Drawing.Point(433, 102)
        Me.btnQtyUM2.MenuStrip = Nothing
        Me.btnQtyUM2.Name = "btnQtyUM2"
        Me.btnQtyUM2.Size = New System.Drawing.Size(20, 20)
        Me.btnQtyUM2.TabIndex = 36
        Me.btnQtyUM2.TabStop = False
        Me.btnQtyUM2.Text1 = Nothing
        Me.btnQtyUM2.Text2 = Nothing
        Me.btnQtyUM2.ToolTip = "Tính lại Số lượng ĐVT 2, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "theo Số lượng ĐVT 1"
        '
        'btnUMR
        '
        Me.btnUMR.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnUMR.ImageOptions.Image = CType(resources.GetObject("btnUMR.ImageOptions.Image"), System.Drawing.Image)
        Me.btnUMR.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnUMR.IsCanEdit = False
        Me.btnUMR.Location = New System.Drawing.Point(216, 102)
        Me.btnUMR.MenuStrip = Nothing
        Me.btnUMR.Name = "btnUMR"
        Me.btnUMR.Size = New System.Drawing.Size(20, 43)
        Me.btnUMR.TabIndex = 20
        Me.btnUMR.TabStop = False
        Me.btnUMR.Text1 = Nothing
        Me.btnUMR.Text2 = Nothing
        Me.btnUMR.ToolTip = "Đảo ngược đơn vị tính" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(1 thành 2; 2 thành 1)"
        '
        'cmbSaleAcctID
        '
        Me.cmbSaleAcctID.ComboID = ""
        Me.cmbSaleAcctID.DataSource = Nothing
        Me.cmbSaleAcctID.EditValue = ""
        Me.cmbSaleAcctID.EnterMoveNextControl = True
        Me.cmbSaleAcctID.IsCanEdit = True
        Me.cmbSaleAcctID.IsMenuHide = False
        Me.cmbSaleAcctID.Location = New System.Drawing.Point(139, 250)
        Me.cmbSaleAcctID.MenuID = ""
        Me.cmbSaleAcctID.Name = "cmbSaleAcctID"
        Me.cmbSaleAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSaleAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSaleAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbSaleAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbSaleAcctID.Properties.MaxLength = 20
        Me.cmbSaleAcctID.Properties.NullText = ""
        Me.cmbSaleAcctID.Size = New System.Drawing.Size(97, 20)
        Me.cmbSaleAcctID.TabIndex = 61
        Me.cmbSaleAcctID.ToolTip = "Tài khoản hạch toán doanh thu bán hàng"
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(15, 253)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(118, 14)
        Me.LabelControl16.TabIndex = 60
        Me.LabelControl16.Text = "Tài khoản doanh thu:"
        Me.LabelControl16.Text1 = Nothing
        Me.LabelControl16.Text2 = Nothing
        '
        'cmbCostAcctID
        '
        Me.cmbCostAcctID.ComboID = ""
        Me.cmbCostAcctID.DataSource = Nothing
        Me.cmbCostAcctID.EditValue = ""
        Me.cmbCostAcctID.EnterMoveNextControl = True
        Me.cmbCostAcctID.IsCanEdit = True
        Me.cmbCostAcctID.IsMenuHide = False
        Me.cmbCostAcctID.Location = New System.Drawing.Point(125, 227)
        Me.cmbCostAcctID.MenuID = ""
        Me.cmbCostAcctID.Name = "cmbCostAcctID"
        Me.cmbCostAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCostAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCostAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbCostAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbCostAcctID.Properties.MaxLength = 20
        Me.cmbCostAcctID.Properties.NullText = ""
        Me.cmbCostAcctID.Size = New System.Drawing.Size(111, 20)
        Me.cmbCostAcctID.TabIndex = 53
        Me.cmbCostAcctID.ToolTip = "Tài khoản hạch toán giá vốn hàng bán"
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(15, 230)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(100, 14)
        Me.LabelControl17.TabIndex = 59
        Me.LabelControl17.Text = "Tài khoản giá vốn:"
        Me.LabelControl17.Text1 = Nothing
        Me.LabelControl17.Text2 = Nothing
        '
        'btnUM2
        '
        Me.btnUM2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnUM2.ImageOptions.Image = CType(resources.GetObject("btnUM2.ImageOptions.Image"), System.Drawing.Image)
        Me.btnUM2.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnUM2.IsCanEdit = False
        Me.btnUM2.Location = New System.Drawing.Point(193, 125)
        Me.btnUM2.MenuStrip = Nothing
        Me.btnUM2.Name = "btnUM2"
        Me.btnUM2.Size = New System.Drawing.Size(20, 20)
        Me.btnUM2.TabIndex = 24
        Me.btnUM2.TabStop = False
        Me.btnUM2.Text1 = Nothing
        Me.btnUM2.Text2 = Nothing
        Me.btnUM2.ToolTip = "Đổi đơn vị tính 2"
        '
        'btnUM1
        '
        Me.btnUM1.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnUM1.ImageOptions.Image = CType(resources.GetObject("btnUM1.ImageOptions.Image"), System.Drawing.Image)
        Me.btnUM1.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnUM1.IsCanEdit = False
        Me.btnUM1.Location = New System.Drawing.Point(193, 102)
        Me.btnUM1.MenuStrip = Nothing
        Me.btnUM1.Name = "btnUM1"
        Me.btnUM1.Size = New System.Drawing.Size(20, 20)
        Me.btnUM1.TabIndex = 19
        Me.btnUM1.TabStop = False
        Me.btnUM1.Text1 = Nothing
        Me.btnUM1.Text2 = Nothing
        Me.btnUM1.ToolTip = "Đổi đơn vị tính 1"
        '
        'btnID
        '
        Me.btnID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnID.ImageOptions.Image = CType(resources.GetObject("btnID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnID.IsCanEdit = False
        Me.btnID.Location = New System.Drawing.Point(469, 10)
        Me.btnID.MenuStrip = Nothing
        Me.btnID.Name = "btnID"
        Me.btnID.Size = New System.Drawing.Size(20, 20)
        Me.btnID.TabIndex = 4
        Me.btnID.TabStop = False
        Me.btnID.Text1 = Nothing
        Me.btnID.Text2 = Nothing
        Me.btnID.ToolTip = "Đang ở chế độ Xem: Đổi mã hàng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Đang ở chế độ Thêm: Lấy mã hàng gần nhất"
        '
        'cmbOffAcctID
        '
        Me.cmbOffAcctID.ComboID = ""
        Me.cmbOffAcctID.DataSource = Nothing
        Me.cmbOffAcctID.EditValue = ""
        Me.cmbOffAcctID.EnterMoveNextControl = True
        Me.cmbOffAcctID.IsCanEdit = True
        Me.cmbOffAcctID.IsMenuHide = False
        Me.cmbOffAcctID.Location = New System.Drawing.Point(125, 204)
        Me.cmbOffAcctID.MenuID = ""
        Me.cmbOffAcctID.Name = "cmbOffAcctID"
        Me.cmbOffAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOffAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOffAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbOffAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbOffAcctID.Properties.MaxLength = 20
        Me.cmbOffAcctID.Properties.NullText = ""
        Me.cmbOffAcctID.Size = New System.Drawing.Size(111, 20)
        Me.cmbOffAcctID.TabIndex = 57
        Me.cmbOffAcctID.ToolTip = "Tài khoản đối ứng khi xuất kho sử dụng (chi phí/giá vốn)"
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(15, 207)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(96, 14)
        Me.LabelControl15.TabIndex = 56
        Me.LabelControl15.Text = "Tài khoản chi phí:"
        Me.LabelControl15.Text1 = Nothing
        Me.LabelControl15.Text2 = Nothing
        '
        'cmbiItem
        '
        Me.cmbiItem.ComboID = ""
        Me.cmbiItem.DataSource = Nothing
        Me.cmbiItem.EditValue = ""
        Me.cmbiItem.EnterMoveNextControl = True
        Me.cmbiItem.IsCanEdit = True
        Me.cmbiItem.IsMenuHide = False
        Me.cmbiItem.Location = New System.Drawing.Point(554, 10)
        Me.cmbiItem.MenuID = ""
        Me.cmbiItem.Name = "cmbiItem"
        Me.cmbiItem.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiItem.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiItem.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiItem.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiItem.Properties.NullText = ""
        Me.cmbiItem.Size = New System.Drawing.Size(47, 20)
        Me.cmbiItem.TabIndex = 6
        '
        'txtFactor2
        '
        Me.txtFactor2.EditValue = ""
        Me.txtFactor2.EnterMoveNextControl = True
        Me.txtFactor2.IsASCII = False
        Me.txtFactor2.IsCanEdit = True
        Me.txtFactor2.Location = New System.Drawing.Point(462, 102)
        Me.txtFactor2.Name = "txtFactor2"
        Me.txtFactor2.Properties.ReadOnly = True
        Me.txtFactor2.Size = New System.Drawing.Size(188, 20)
        Me.txtFactor2.TabIndex = 37
        Me.txtFactor2.TabStop = False
        '
        'nudFactor1
        '
        Me.nudFactor1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor1.EnterMoveNextControl = True
        Me.nudFactor1.FormatString = "N7"
        Me.nudFactor1.IsCanEdit = True
        Me.nudFactor1.Location = New System.Drawing.Point(330, 102)
        Me.nudFactor1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor1.Name = "nudFactor1"
        Me.nudFactor1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFactor1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFactor1.Properties.DisplayFormat.FormatString = "N7"
        Me.nudFactor1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor1.Properties.EditFormat.FormatString = "N7"
        Me.nudFactor1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor1.Properties.ShowCloseButton = True
        Me.nudFactor1.Size = New System.Drawing.Size(100, 20)
        Me.nudFactor1.TabIndex = 35
        Me.nudFactor1.ToolTip = "Hệ số quy đổi Đvt 1 sang Đvt 2"
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(242, 105)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(86, 14)
        Me.LabelControl11.TabIndex = 34
        Me.LabelControl11.Text = "Hệ số đổi 1->2:"
        Me.LabelControl11.Text1 = Nothing
        Me.LabelControl11.Text2 = Nothing
        '
        'cmbItemGrpID
        '
        Me.cmbItemGrpID.ComboID = ""
        Me.cmbItemGrpID.DataSource = Nothing
        Me.cmbItemGrpID.EditValue = ""
        Me.cmbItemGrpID.EnterMoveNextControl = True
        Me.cmbItemGrpID.IsCanEdit = True
        Me.cmbItemGrpID.IsMenuHide = False
        Me.cmbItemGrpID.Location = New System.Drawing.Point(103, 10)
        Me.cmbItemGrpID.MenuID = ""
        Me.cmbItemGrpID.Name = "cmbItemGrpID"
        Me.cmbItemGrpID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbItemGrpID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbItemGrpID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbItemGrpID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbItemGrpID.Properties.MaxLength = 10
        Me.cmbItemGrpID.Properties.NullText = ""
        Me.cmbItemGrpID.Size = New System.Drawing.Size(120, 20)
        Me.cmbItemGrpID.TabIndex = 1
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(231, 13)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl14.TabIndex = 2
        Me.LabelControl14.Text = "Mã hàng:"
        Me.LabelControl14.Text1 = Nothing
        Me.LabelControl14.Text2 = Nothing
        '
        'nudiDecUM2
        '
        Me.nudiDecUM2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDecUM2.EnterMoveNextControl = True
        Me.nudiDecUM2.FormatString = "N0"
        Me.nudiDecUM2.IsCanEdit = True
        Me.nudiDecUM2.Location = New System.Drawing.Point(170, 125)
        Me.nudiDecUM2.MaxValue = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudiDecUM2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDecUM2.Name = "nudiDecUM2"
        Me.nudiDecUM2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiDecUM2.Properties.Appearance.Options.UseTextOptions = True
        Me.nudiDecUM2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudiDecUM2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject11, SerializableAppearanceObject12, SerializableAppearanceObject13, SerializableAppearanceObject14, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudiDecUM2.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiDecUM2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDecUM2.Properties.EditFormat.FormatString = "N0"
        Me.nudiDecUM2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDecUM2.Properties.ShowCloseButton = True
        Me.nudiDecUM2.Properties.ShowPopupShadow = False
        Me.nudiDecUM2.Size = New System.Drawing.Size(20, 20)
        Me.nudiDecUM2.TabIndex = 23
        Me.nudiDecUM2.ToolTip = "Số số lẻ làm tròn cho ĐVT 2"
        '
        'nudiDecUM1
        '
        Me.nudiDecUM1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDecUM1.EnterMoveNextControl = True
        Me.nudiDecUM1.FormatString = "N0"
        Me.nudiDecUM1.IsCanEdit = True
        Me.nudiDecUM1.Location = New System.Drawing.Point(170, 102)
        Me.nudiDecUM1.MaxValue = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudiDecUM1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDecUM1.Name = "nudiDecUM1"
        Me.nudiDecUM1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiDecUM1.Properties.Appearance.Options.UseTextOptions = True
        Me.nudiDecUM1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudiDecUM1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject15, SerializableAppearanceObject16, SerializableAppearanceObject17, SerializableAppearanceObject18, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudiDecUM1.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiDecUM1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDecUM1.Properties.EditFormat.FormatString = "N0"
        Me.nudiDecUM1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDecUM1.Properties.ShowCloseButton = True
        Me.nudiDecUM1.Properties.ShowPopupShadow = False
        Me.nudiDecUM1.Size = New System.Drawing.Size(20, 20)
        Me.nudiDecUM1.TabIndex = 18
        Me.nudiDecUM1.ToolTip = "Số số lẻ làm tròn cho ĐVT 1"
        '
        'txtiItemName
        '
        Me.txtiItemName.EditValue = ""
        Me.txtiItemName.EnterMoveNextControl = True
        Me.txtiItemName.IsASCII = False
        Me.txtiItemName.IsCanEdit = True
        Me.txtiItemName.Location = New System.Drawing.Point(605, 10)
        Me.txtiItemName.Name = "txtiItemName"
        Me.txtiItemName.Properties.ReadOnly = True
        Me.txtiItemName.Size = New System.Drawing.Size(171, 20)
        Me.txtiItemName.TabIndex = 7
        Me.txtiItemName.TabStop = False
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(496, 13)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(52, 14)
        Me.LabelControl10.TabIndex = 5
        Me.LabelControl10.Text = "Phân loại:"
        Me.LabelControl10.Text1 = Nothing
        Me.LabelControl10.Text2 = Nothing
        '
        'cmbStageID
        '
        Me.cmbStageID.ComboID = ""
        Me.cmbStageID.DataSource = Nothing
        Me.cmbStageID.EditValue = ""
        Me.cmbStageID.EnterMoveNextControl = True
        Me.cmbStageID.IsCanEdit = True
        Me.cmbStageID.IsMenuHide = False
        Me.cmbStageID.Location = New System.Drawing.Point(359, 79)
        Me.cmbStageID.MenuID = ""
        Me.cmbStageID.Name = "cmbStageID"
        Me.cmbStageID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStageID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStageID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbStageID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbStageID.Properties.MaxLength = 10
        Me.cmbStageID.Properties.NullText = ""
        Me.cmbStageID.Size = New System.Drawing.Size(71, 20)
        Me.cmbStageID.TabIndex = 31
        '
        'cmbVatID2
        '
        Me.cmbVatID2.ComboID = ""
        Me.cmbVatID2.DataSource = Nothing
        Me.cmbVatID2.EditValue = ""
        Me.cmbVatID2.EnterMoveNextControl = True
        Me.cmbVatID2.IsCanEdit = True
        Me.cmbVatID2.IsMenuHide = False
        Me.cmbVatID2.Location = New System.Drawing.Point(364, 227)
        Me.cmbVatID2.MenuID = ""
        Me.cmbVatID2.Name = "cmbVatID2"
        Me.cmbVatID2.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatID2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatID2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbVatID2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbVatID2.Properties.MaxLength = 5
        Me.cmbVatID2.Properties.NullText = ""
        Me.cmbVatID2.Size = New System.Drawing.Size(89, 20)
        Me.cmbVatID2.TabIndex = 67
        '
        'cmbVatID1
        '
        Me.cmbVatID1.ComboID = ""
        Me.cmbVatID1.DataSource = Nothing
        Me.cmbVatID1.EditValue = ""
        Me.cmbVatID1.EnterMoveNextControl = True
        Me.cmbVatID1.IsCanEdit = True
        Me.cmbVatID1.IsMenuHide = False
        Me.cmbVatID1.Location = New System.Drawing.Point(364, 204)
        Me.cmbVatID1.MenuID = ""
        Me.cmbVatID1.Name = "cmbVatID1"
        Me.cmbVatID1.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatID1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatID1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbVatID1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbVatID1.Properties.MaxLength = 5
        Me.cmbVatID1.Properties.NullText = ""
        Me.cmbVatID1.Size = New System.Drawing.Size(89, 20)
        Me.cmbVatID1.TabIndex = 65
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(242, 82)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(113, 14)
        Me.LabelControl9.TabIndex = 30
        Me.LabelControl9.Text = "Công đoạn sản xuất:"
        Me.LabelControl9.Text1 = Nothing
        Me.LabelControl9.Text2 = Nothing
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(242, 230)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(107, 14)
        Me.LabelControl8.TabIndex = 66
        Me.LabelControl8.Text = "Thuế GTGT đầu ra:"
        Me.LabelControl8.Text1 = Nothing
        Me.LabelControl8.Text2 = Nothing
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(242, 207)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(116, 14)
        Me.LabelControl7.TabIndex = 64
        Me.LabelControl7.Text = "Thuế GTGT đầu vào:"
        Me.LabelControl7.Text1 = Nothing
        Me.LabelControl7.Text2 = Nothing
        '
        'cmbJobID
        '
        Me.cmbJobID.ComboID = ""
        Me.cmbJobID.DataSource = Nothing
        Me.cmbJobID.EditValue = ""
        Me.cmbJobID.EnterMoveNextControl = True
        Me.cmbJobID.IsCanEdit = True
        Me.cmbJobID.IsMenuHide = False
        Me.cmbJobID.Location = New System.Drawing.Point(579, 79)
        Me.cmbJobID.MenuID = ""
        Me.cmbJobID.Name = "cmbJobID"
        Me.cmbJobID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbJobID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbJobID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbJobID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbJobID.Properties.MaxLength = 20
        Me.cmbJobID.Properties.NullText = ""
        Me.cmbJobID.Size = New System.Drawing.Size(71, 20)
        Me.cmbJobID.TabIndex = 33
        '
        'cmbIvmAcctID
        '
        Me.cmbIvmAcctID.ComboID = ""
        Me.cmbIvmAcctID.DataSource = Nothing
        Me.cmbIvmAcctID.EditValue = ""
        Me.cmbIvmAcctID.EnterMoveNextControl = True
        Me.cmbIvmAcctID.IsCanEdit = True
        Me.cmbIvmAcctID.IsMenuHide = False
        Me.cmbIvmAcctID.Location = New System.Drawing.Point(125, 181)
        Me.cmbIvmAcctID.MenuID = ""
        Me.cmbIvmAcctID.Name = "cmbIvmAcctID"
        Me.cmbIvmAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbIvmAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbIvmAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbIvmAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbIvmAcctID.Properties.MaxLength = 20
        Me.cmbIvmAcctID.Properties.NullText = ""
        Me.cmbIvmAcctID.Size = New System.Drawing.Size(85, 20)
        Me.cmbIvmAcctID.TabIndex = 54
        '
        'cmbStoreID
        '
        Me.cmbStoreID.ComboID = ""
        Me.cmbStoreID.DataSource = Nothing
        Me.cmbStoreID.EditValue = ""
        Me.cmbStoreID.EnterMoveNextControl = True
        Me.cmbStoreID.IsCanEdit = True
        Me.cmbStoreID.IsMenuHide = False
        Me.cmbStoreID.Location = New System.Drawing.Point(349, 181)
        Me.cmbStoreID.MenuID = ""
        Me.cmbStoreID.Name = "cmbStoreID"
        Me.cmbStoreID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStoreID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStoreID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbStoreID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbStoreID.Properties.MaxLength = 10
        Me.cmbStoreID.Properties.NullText = ""
        Me.cmbStoreID.Size = New System.Drawing.Size(104, 20)
        Me.cmbStoreID.TabIndex = 63
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(462, 82)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(114, 14)
        Me.LabelControl6.TabIndex = 32
        Me.LabelControl6.Text = "TTCP tính giá thành:"
        Me.LabelControl6.Text1 = Nothing
        Me.LabelControl6.Text2 = Nothing
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(15, 184)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(104, 14)
        Me.LabelControl5.TabIndex = 53
        Me.LabelControl5.Text = "Tài khoản tồn kho:"
        Me.LabelControl5.Text1 = Nothing
        Me.LabelControl5.Text2 = Nothing
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(242, 184)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(101, 14)
        Me.LabelControl4.TabIndex = 62
        Me.LabelControl4.Text = "Kho tồn mặc định:"
        Me.LabelControl4.Text1 = Nothing
        Me.LabelControl4.Text2 = Nothing
        '
        'cmbUMID2
        '
        Me.cmbUMID2.ComboID = ""
        Me.cmbUMID2.DataSource = Nothing
        Me.cmbUMID2.EditValue = ""
        Me.cmbUMID2.EnterMoveNextControl = True
        Me.cmbUMID2.IsCanEdit = True
        Me.cmbUMID2.IsMenuHide = False
        Me.cmbUMID2.Location = New System.Drawing.Point(103, 125)
        Me.cmbUMID2.MenuID = ""
        Me.cmbUMID2.Name = "cmbUMID2"
        Me.cmbUMID2.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbUMID2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbUMID2.Properties.MaxLength = 10
        Me.cmbUMID2.Properties.NullText = ""
        Me.cmbUMID2.Size = New System.Drawing.Size(64, 20)
        Me.cmbUMID2.TabIndex = 22
        Me.cmbUMID2.ToolTip = "ĐVT tồn kho phụ 1"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(15, 105)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(86, 14)
        Me.LabelControl3.TabIndex = 16
        Me.LabelControl3.Text = "ĐVT tồn kho 1:"
        Me.LabelControl3.Text1 = Nothing
        Me.LabelControl3.Text2 = Nothing
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(15, 128)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(86, 14)
        Me.LabelControl2.TabIndex = 21
        Me.LabelControl2.Text = "ĐVT tồn kho 2:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        '
        'cmbUMID1
        '
        Me.cmbUMID1.ComboID = ""
        Me.cmbUMID1.DataSource = Nothing
        Me.cmbUMID1.EditValue = ""
        Me.cmbUMID1.EnterMoveNextControl = True
        Me.cmbUMID1.IsCanEdit = True
        Me.cmbUMID1.IsMenuHide = False
        Me.cmbUMID1.Location = New System.Drawing.Point(103, 102)
        Me.cmbUMID1.MenuID = ""
        Me.cmbUMID1.Name = "cmbUMID1"
        Me.cmbUMID1.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbUMID1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbUMID1.Properties.MaxLength = 10
        Me.cmbUMID1.Properties.NullText = ""
        Me.cmbUMID1.Size = New System.Drawing.Size(64, 20)
        Me.cmbUMID1.TabIndex = 17
        Me.cmbUMID1.ToolTip = "ĐVT tồn kho chính." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tất cả tính toán đều dựa vào ĐVT này."
        '
        'txtItemName2
        '
        Me.txtItemName2.EditValue = ""
        Me.txtItemName2.EnterMoveNextControl = True
        Me.txtItemName2.IsASCII = False
        Me.txtItemName2.IsCanEdit = True
        Me.txtItemName2.Location = New System.Drawing.Point(103, 56)
        Me.txtItemName2.Name = "txtItemName2"
        Me.txtItemName2.Properties.MaxLength = 250
        Me.txtItemName2.Size = New System.Drawing.Size(728, 20)
        Me.txtItemName2.TabIndex = 11
        '
        'txtItemName1
        '
        Me.txtItemName1.EditValue = ""
        Me.txtItemName1.EnterMoveNextControl = True
        Me.txtItemName1.IsASCII = False
        Me.txtItemName1.IsCanEdit = True
        Me.txtItemName1.Location = New System.Drawing.Point(103, 33)
        Me.txtItemName1.Name = "txtItemName1"
        Me.txtItemName1.Properties.MaxLength = 250
        Me.txtItemName1.Size = New System.Drawing.Size(728, 20)
        Me.txtItemName1.TabIndex = 10
        '
        'lbBankName
        '
        Me.lbBankName.Location = New System.Drawing.Point(15, 36)
        Me.lbBankName.Name = "lbBankName"
        Me.lbBankName.Size = New System.Drawing.Size(57, 14)
        Me.lbBankName.TabIndex = 9
        Me.lbBankName.Text = "Tên hàng:"
        Me.lbBankName.Text1 = Nothing
        Me.lbBankName.Text2 = Nothing
        '
        'txtItemID
        '
        Me.txtItemID.EditValue = ""
        Me.txtItemID.EnterMoveNextControl = True
        Me.txtItemID.IsASCII = True
        Me.txtItemID.IsCanEdit = True
        Me.txtItemID.Location = New System.Drawing.Point(287, 10)
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtItemID.Properties.MaxLength = 25
        Me.txtItemID.Size = New System.Drawing.Size(180, 20)
        Me.txtItemID.TabIndex = 3
        '
        'JS_Label66
        '
        Me.JS_Label66.Location = New System.Drawing.Point(15, 13)
        Me.JS_Label66.Name = "JS_Label66"
        Me.JS_Label66.Size = New System.Drawing.Size(67, 14)
        Me.JS_Label66.TabIndex = 0
        Me.JS_Label66.Text = "Nhóm hàng:"
        Me.JS_Label66.Text1 = Nothing
        Me.JS_Label66.Text2 = Nothing
        '
        'pageProp
        '
        Me.pageProp.Controls.Add(Me.dgcPro)
        Me.pageProp.Controls.Add(Me.JS_PanelControl1)
        Me.pageProp.Name = "pageProp"
        Me.pageProp.Size = New System.Drawing.Size(1054, 503)
        Me.pageProp.Text = "Thuộc tính hàng"
        '
        'dgcPro
        '
        Me.dgcPro.Location = New System.Drawing.Point(193, 69)
        Me.dgcPro.MainView = Me.dgvProp
        Me.dgcPro.Name = "dgcPro"
        Me.dgcPro.Size = New System.Drawing.Size(319, 291)
        Me.dgcPro.TabIndex = 0
        Me.dgcPro.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvProp})
        '
        'dgvProp
        '
        Me.dgvProp.CheckSelection = Nothing
        Me.dgvProp.ColumnCheck = CType(resources.GetObject("dgvProp.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvProp.DeliLocked = CType(0, Byte)
        Me.dgvProp.GridControl = Me.dgcPro
        Me.dgvProp.GridID = ""
        Me.dgvProp.IsCopyRight = False
        Me.dgvProp.IsCustomSelection = False
        Me.dgvProp.IsEnterFocus = False
        Me.dgvProp.IsRowHeader = True
        Me.dgvProp.MenuID = ""
        Me.dgvProp.MouseMoving = False
        Me.dgvProp.Name = "dgvProp"
        Me.dgvProp.SetFocusCol = 0
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.btnPrint)
        Me.JS_PanelControl1.Controls.Add(Me.btnCreate)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 460)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1054, 43)
        Me.JS_PanelControl1.TabIndex = 1
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Appearance.Options.UseFont = True
        Me.btnPrint.Appearance.Options.UseTextOptions = True
        Me.btnPrint.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnPrint.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnPrint.ImageOptions.Image = CType(resources.GetObject("btnPrint.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPrint.IsCanEdit = False
        Me.btnPrint.Location = New System.Drawing.Point(935, 10)
        Me.btnPrint.MenuStrip = Nothing
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(104, 23)
        Me.btnPrint.TabIndex = 1
        Me.btnPrint.Text = "In thuộc tính"
        Me.btnPrint.Text1 = Nothing
        Me.btnPrint.Text2 = Nothing
        '
        'btnCreate
        '
        Me.btnCreate.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreate.Appearance.Options.UseFont = True
        Me.btnCreate.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCreate.ImageOptions.Image = CType(resources.GetObject("btnCreate.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCreate.IsCanEdit = False
        Me.btnCreate.Location = New System.Drawing.Point(15, 10)
        Me.btnCreate.MenuStrip = Nothing
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.Size = New System.Drawing.Size(83, 23)
        Me.btnCreate.TabIndex = 0
        Me.btnCreate.Text = "Tạo mã"
        Me.btnCreate.Text1 = Nothing
        Me.btnCreate.Text2 = Nothing
        '
        'pageList
        '
        Me.pageList.Controls.Add(Me.flpTool)
        Me.pageList.Controls.Add(Me.dgcList)
        Me.pageList.Name = "pageList"
        Me.pageList.Size = New System.Drawing.Size(1060, 532)
        Me.pageList.Text = "Danh sách"
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(277, 105)
        Me.dgcList.MainView = Me.dgbList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(335, 182)
        Me.dgcList.TabIndex = 3
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbList})
        '
        'dgbList
        '
        Me.dgbList.CheckSelection = Nothing
        Me.dgbList.DeliLocked = CType(0, Byte)
        Me.dgbList.GridControl = Me.dgcList
        Me.dgbList.GridID = Nothing
        Me.dgbList.IsCustomSelection = False
        Me.dgbList.IsEnterFocus = False
        Me.dgbList.MenuID = ""
        Me.dgbList.MouseMoving = False
        Me.dgbList.Name = "dgbList"
        Me.dgbList.SetFocusCol = 0
        '
        'grbList
        '
        Me.grbList.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbList.AppearanceCaption.Options.UseFont = True
        Me.grbList.CaptionImageOptions.Image = My.Resources.Resources.right_16x16
        Me.grbList.Controls.Add(Me.tabList)
        ButtonImageOptions1.Image = My.Resources.Resources.left_16x16
        ButtonImageOptions2.Image = My.Resources.Resources.up2_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(1070, 593)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "DANH MỤC HÀNG HÓA VẬT TƯ"
        Me.grbList.Text1 = Nothing
        Me.grbList.Text2 = Nothing
        Me.grbList.Value = CType(0, Byte)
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(0, 593)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1070, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoText2 = "UnSave"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'CL_frmItemList
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 631)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "CL_frmItemList"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Danh mục hàng hóa vật tư"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.flpTool, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpTool.ResumeLayout(False)
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabList.ResumeLayout(False)
        Me.pageItem.ResumeLayout(False)
        CType(Me.tabItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabItem.ResumeLayout(False)
        Me.pageBasic.ResumeLayout(False)
        Me.pageBasic.PerformLayout()
        CType(Me.flpBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpBarcode.ResumeLayout(False)
        Me.flpBarcode.PerformLayout()
        CType(Me.txtBarcode2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBarcode1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOrigin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbItemPlanID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSeriesID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOldcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAbc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsSize.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLotSeri.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFactor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFactor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFactor3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFactor3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiDecUM3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbUMID3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiDecUM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbUMID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSaleAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCostAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbOffAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiItem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFactor2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFactor1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbItemGrpID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiDecUM2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiDecUM1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiItemName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbStageID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVatID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVatID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbJobID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbIvmAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbStoreID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbUMID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageProp.ResumeLayout(False)
        CType(Me.dgcPro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvProp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.pageList.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
