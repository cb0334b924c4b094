Partial Class CL_frmObjectList : Inherits Welvotro.Libs.JS_Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GroupBoxButton1 As DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton = New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton()
        Dim GroupBoxButton2 As DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton = New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmObjectList))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.flpTool = New DevExpress.Utils.FlyoutPanel()
        Me.btnPartners = New Welvotro.Libs.JS_Button()
        Me.btnExcelSign = New Welvotro.Libs.JS_Button()
        Me.btnObjSigner = New Welvotro.Libs.JS_Button()
        Me.btnExcelAddr = New Welvotro.Libs.JS_Button()
        Me.btnLock = New Welvotro.Libs.JS_Button()
        Me.btnExcelBank = New Welvotro.Libs.JS_Button()
        Me.btnObjBank = New Welvotro.Libs.JS_Button()
        Me.btnObjAddr = New Welvotro.Libs.JS_Button()
        Me.tabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.pageCommon = New Welvotro.Libs.JS_XtraTabPage()
        Me.cmbOrglID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.btnObjDepart = New Welvotro.Libs.JS_Button()
        Me.btnID = New Welvotro.Libs.JS_Button()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.cmbStaffID = New Welvotro.Libs.JS_Combo()
        Me.btnAuto = New Welvotro.Libs.JS_Button()
        Me.cmbObjGrpID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.cmbNationID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl20 = New Welvotro.Libs.JS_Label()
        Me.cmbZoneID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl19 = New Welvotro.Libs.JS_Label()
        Me.cmbProvinceID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl18 = New Welvotro.Libs.JS_Label()
        Me.cmbDistrictID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl17 = New Welvotro.Libs.JS_Label()
        Me.txtAddress2 = New Welvotro.Libs.JS_TextBox()
        Me.txtObjectName2 = New Welvotro.Libs.JS_TextBox()
        Me.txtCodeID = New Welvotro.Libs.JS_TextBox()
        Me.chkIsDepartment = New Welvotro.Libs.JS_CheckBox()
        Me.cmbDebtRecAcctID = New Welvotro.Libs.JS_Combo()
        Me.txtEmail = New Welvotro.Libs.JS_TextBox()
        Me.txtTel = New Welvotro.Libs.JS_TextBox()
        Me.chkIsEmployee = New Welvotro.Libs.JS_CheckBox()
        Me.cmbPaymentID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl16 = New Welvotro.Libs.JS_Label()
        Me.LabelControl15 = New Welvotro.Libs.JS_Label()
        Me.txtTaxCode = New Welvotro.Libs.JS_TextBox()
        Me.txtObjectName1 = New Welvotro.Libs.JS_TextBox()
        Me.txtMobile = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.txtContact = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl11 = New Welvotro.Libs.JS_Label()
        Me.txtFax = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.cmbDebtPayAcctID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label66 = New Welvotro.Libs.JS_Label()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.txtTitle = New Welvotro.Libs.JS_TextBox()
        Me.chkIsVendor = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsCustomer = New Welvotro.Libs.JS_CheckBox()
        Me.txtAddress1 = New Welvotro.Libs.JS_TextBox()
        Me.txtObjectID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.pageOther = New Welvotro.Libs.JS_XtraTabPage()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtInvForm = New Welvotro.Libs.JS_TextBox()
        Me.txtRemark = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl21 = New Welvotro.Libs.JS_Label()
        Me.chkIsBorrow = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsNoneVat = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsOversea = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsDenySelling = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsDenyPayment = New Welvotro.Libs.JS_CheckBox()
        Me.LabelControl23 = New Welvotro.Libs.JS_Label()
        Me.txtBuyMobile = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl24 = New Welvotro.Libs.JS_Label()
        Me.LabelControl25 = New Welvotro.Libs.JS_Label()
        Me.txtBuyEmail = New Welvotro.Libs.JS_TextBox()
        Me.txtBuyer = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl22 = New Welvotro.Libs.JS_Label()
        Me.txtInvSeri = New Welvotro.Libs.JS_TextBox()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.chkIsBank = New Welvotro.Libs.JS_CheckBox()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.flpTool, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTool.SuspendLayout()
        CType(Me.tabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabControl.SuspendLayout()
        Me.pageCommon.SuspendLayout()
        CType(Me.cmbOrglID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbStaffID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbObjGrpID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbNationID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbZoneID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbProvinceID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDistrictID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsDepartment.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDebtRecAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsEmployee.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPaymentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTaxCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtContact.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDebtPayAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTitle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsVendor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsCustomer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageOther.SuspendLayout()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvForm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsBorrow.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsNoneVat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsOversea.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsDenySelling.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsDenyPayment.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBuyMobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBuyEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBuyer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvSeri.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsBank.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1.Location = New System.Drawing.Point(804, 0)
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.Options.AllowDockAsTabbedDocument = False
        Me.DockPanel1.Options.AllowDockFill = False
        Me.DockPanel1.Options.FloatOnDblClick = False
        Me.DockPanel1.Options.ShowCloseButton = False
        Me.DockPanel1.Options.ShowMaximizeButton = False
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(280, 200)
        Me.DockPanel1.SavedSizeFactor = 0R
        Me.DockPanel1.Size = New System.Drawing.Size(280, 661)
        Me.DockPanel1.Text = "Công cụ Tìm kiếm"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.flpTool)
        Me.DockPanel1_Container.Controls.Add(Me.JS_FindBar1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(5, 23)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(271, 634)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'flpTool
        '
        Me.flpTool.Controls.Add(Me.btnPartners)
        Me.flpTool.Controls.Add(Me.btnExcelSign)
        Me.flpTool.Controls.Add(Me.btnObjSigner)
        Me.flpTool.Controls.Add(Me.btnExcelAddr)
        Me.flpTool.Controls.Add(Me.btnLock)
        Me.flpTool.Controls.Add(Me.btnExcelBank)
        Me.flpTool.Controls.Add(Me.btnObjBank)
        Me.flpTool.Controls.Add(Me.btnObjAddr)
        Me.flpTool.Location = New System.Drawing.Point(19, 136)
        Me.flpTool.Name = "flpTool"
        Me.flpTool.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Right
        Me.flpTool.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.None
        Me.flpTool.Options.CloseOnOuterClick = True
        Me.flpTool.OwnerControl = Me.tabControl
        Me.flpTool.ParentForm = Me
        Me.flpTool.Size = New System.Drawing.Size(180, 291)
        Me.flpTool.TabIndex = 1
        '
        'btnPartners
        '
        Me.btnPartners.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPartners.Appearance.Options.UseFont = True
        Me.btnPartners.Appearance.Options.UseTextOptions = True
        Me.btnPartners.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnPartners.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnPartners.ImageOptions.Image = CType(resources.GetObject("btnPartners.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPartners.IsCanEdit = False
        Me.btnPartners.Location = New System.Drawing.Point(15, 115)
        Me.btnPartners.MenuStrip = Nothing
        Me.btnPartners.Name = "btnPartners"
        Me.btnPartners.Size = New System.Drawing.Size(149, 23)
        Me.btnPartners.TabIndex = 7
        Me.btnPartners.Text = "Cấp tài khoản Partners"
        Me.btnPartners.Text1 = Nothing
        Me.btnPartners.Text2 = Nothing
        '
        'btnExcelSign
        '
        Me.btnExcelSign.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnExcelSign.ImageOptions.Image = My.Resources.Resources.Excel
        Me.btnExcelSign.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnExcelSign.IsCanEdit = False
        Me.btnExcelSign.Location = New System.Drawing.Point(141, 40)
        Me.btnExcelSign.MenuStrip = Nothing
        Me.btnExcelSign.Name = "btnExcelSign"
        Me.btnExcelSign.Size = New System.Drawing.Size(23, 23)
        Me.btnExcelSign.TabIndex = 2
        Me.btnExcelSign.TabStop = False
        Me.btnExcelSign.Text1 = Nothing
        Me.btnExcelSign.Text2 = Nothing
        Me.btnExcelSign.ToolTip = "Nhận danh sách Địa chỉ giao hàng từ Excel"
        '
        'btnObjSigner
        '
        Me.btnObjSigner.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnObjSigner.ImageOptions.Image = CType(resources.GetObject("btnObjSigner.ImageOptions.Image"), System.Drawing.Image)
        Me.btnObjSigner.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnObjSigner.IsCanEdit = True
        Me.btnObjSigner.Location = New System.Drawing.Point(15, 40)
        Me.btnObjSigner.MenuStrip = Nothing
        Me.btnObjSigner.Name = "btnObjSigner"
        Me.btnObjSigner.Size = New System.Drawing.Size(120, 23)
        Me.btnObjSigner.TabIndex = 1
        Me.btnObjSigner.TabStop = False
        Me.btnObjSigner.Text = "Người đại diện"
        Me.btnObjSigner.Text1 = Nothing
        Me.btnObjSigner.Text2 = Nothing
        '
        'btnExcelAddr
        '
        Me.btnExcelAddr.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnExcelAddr.ImageOptions.Image = My.Resources.Resources.Excel
        Me.btnExcelAddr.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnExcelAddr.IsCanEdit = False
        Me.btnExcelAddr.Location = New System.Drawing.Point(141, 91)
        Me.btnExcelAddr.MenuStrip = Nothing
        Me.btnExcelAddr.Name = "btnExcelAddr"
        Me.btnExcelAddr.Size = New System.Drawing.Size(20, 20)
        Me.btnExcelAddr.TabIndex = 6
        Me.btnExcelAddr.TabStop = False
        Me.btnExcelAddr.Text1 = Nothing
        Me.btnExcelAddr.Text2 = Nothing
        Me.btnExcelAddr.ToolTip = "Nhận danh sách Địa chỉ giao hàng từ Excel"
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
        Me.btnLock.Location = New System.Drawing.Point(15, 13)
        Me.btnLock.MenuStrip = Nothing
        Me.btnLock.Name = "btnLock"
        Me.btnLock.Size = New System.Drawing.Size(149, 23)
        Me.btnLock.TabIndex = 0
        Me.btnLock.Text = "Khóa/Mở danh mục"
        Me.btnLock.Text1 = Nothing
        Me.btnLock.Text2 = Nothing
        '
        'btnExcelBank
        '
        Me.btnExcelBank.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnExcelBank.ImageOptions.Image = My.Resources.Resources.Excel
        Me.btnExcelBank.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnExcelBank.IsCanEdit = False
        Me.btnExcelBank.Location = New System.Drawing.Point(141, 67)
        Me.btnExcelBank.MenuStrip = Nothing
        Me.btnExcelBank.Name = "btnExcelBank"
        Me.btnExcelBank.Size = New System.Drawing.Size(20, 20)
        Me.btnExcelBank.TabIndex = 4
        Me.btnExcelBank.TabStop = False
        Me.btnExcelBank.Text1 = Nothing
        Me.btnExcelBank.Text2 = Nothing
        Me.btnExcelBank.ToolTip = "Nhận danh sách Tài khoản ngân hàng từ Excel"
        '
        'btnObjBank
        '
        Me.btnObjBank.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnObjBank.ImageOptions.Image = CType(resources.GetObject("btnObjBank.ImageOptions.Image"), System.Drawing.Image)
        Me.btnObjBank.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnObjBank.IsCanEdit = True
        Me.btnObjBank.Location = New System.Drawing.Point(15, 67)
        Me.btnObjBank.MenuStrip = Nothing
        Me.btnObjBank.Name = "btnObjBank"
        Me.btnObjBank.Size = New System.Drawing.Size(120, 20)
        Me.btnObjBank.TabIndex = 3
        Me.btnObjBank.TabStop = False
        Me.btnObjBank.Text = "T.khoản n.hàng"
        Me.btnObjBank.Text1 = Nothing
        Me.btnObjBank.Text2 = Nothing
        '
        'btnObjAddr
        '
        Me.btnObjAddr.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnObjAddr.ImageOptions.Image = CType(resources.GetObject("btnObjAddr.ImageOptions.Image"), System.Drawing.Image)
        Me.btnObjAddr.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnObjAddr.IsCanEdit = True
        Me.btnObjAddr.Location = New System.Drawing.Point(15, 91)
        Me.btnObjAddr.MenuStrip = Nothing
        Me.btnObjAddr.Name = "btnObjAddr"
        Me.btnObjAddr.Size = New System.Drawing.Size(120, 20)
        Me.btnObjAddr.TabIndex = 5
        Me.btnObjAddr.TabStop = False
        Me.btnObjAddr.Text = "Địa chỉ giao hàng"
        Me.btnObjAddr.Text1 = Nothing
        Me.btnObjAddr.Text2 = Nothing
        '
        'tabControl
        '
        Me.tabControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabControl.Location = New System.Drawing.Point(2, 30)
        Me.tabControl.Name = "tabControl"
        Me.tabControl.SelectedTabPage = Me.pageCommon
        Me.tabControl.Size = New System.Drawing.Size(800, 276)
        Me.tabControl.TabIndex = 0
        Me.tabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageCommon, Me.pageOther})
        '
        'pageCommon
        '
        Me.pageCommon.Controls.Add(Me.chkIsBank)
        Me.pageCommon.Controls.Add(Me.cmbOrglID)
        Me.pageCommon.Controls.Add(Me.JS_Label2)
        Me.pageCommon.Controls.Add(Me.btnObjDepart)
        Me.pageCommon.Controls.Add(Me.btnID)
        Me.pageCommon.Controls.Add(Me.LabelControl9)
        Me.pageCommon.Controls.Add(Me.cmbStaffID)
        Me.pageCommon.Controls.Add(Me.btnAuto)
        Me.pageCommon.Controls.Add(Me.cmbObjGrpID)
        Me.pageCommon.Controls.Add(Me.LabelControl6)
        Me.pageCommon.Controls.Add(Me.cmbNationID)
        Me.pageCommon.Controls.Add(Me.LabelControl20)
        Me.pageCommon.Controls.Add(Me.cmbZoneID)
        Me.pageCommon.Controls.Add(Me.LabelControl19)
        Me.pageCommon.Controls.Add(Me.cmbProvinceID)
        Me.pageCommon.Controls.Add(Me.LabelControl18)
        Me.pageCommon.Controls.Add(Me.cmbDistrictID)
        Me.pageCommon.Controls.Add(Me.LabelControl17)
        Me.pageCommon.Controls.Add(Me.txtAddress2)
        Me.pageCommon.Controls.Add(Me.txtObjectName2)
        Me.pageCommon.Controls.Add(Me.txtCodeID)
        Me.pageCommon.Controls.Add(Me.chkIsDepartment)
        Me.pageCommon.Controls.Add(Me.cmbDebtRecAcctID)
        Me.pageCommon.Controls.Add(Me.txtEmail)
        Me.pageCommon.Controls.Add(Me.txtTel)
        Me.pageCommon.Controls.Add(Me.chkIsEmployee)
        Me.pageCommon.Controls.Add(Me.cmbPaymentID)
        Me.pageCommon.Controls.Add(Me.LabelControl16)
        Me.pageCommon.Controls.Add(Me.LabelControl15)
        Me.pageCommon.Controls.Add(Me.txtTaxCode)
        Me.pageCommon.Controls.Add(Me.txtObjectName1)
        Me.pageCommon.Controls.Add(Me.txtMobile)
        Me.pageCommon.Controls.Add(Me.LabelControl12)
        Me.pageCommon.Controls.Add(Me.txtContact)
        Me.pageCommon.Controls.Add(Me.LabelControl11)
        Me.pageCommon.Controls.Add(Me.txtFax)
        Me.pageCommon.Controls.Add(Me.LabelControl10)
        Me.pageCommon.Controls.Add(Me.LabelControl8)
        Me.pageCommon.Controls.Add(Me.LabelControl7)
        Me.pageCommon.Controls.Add(Me.cmbDebtPayAcctID)
        Me.pageCommon.Controls.Add(Me.JS_Label66)
        Me.pageCommon.Controls.Add(Me.LabelControl5)
        Me.pageCommon.Controls.Add(Me.LabelControl4)
        Me.pageCommon.Controls.Add(Me.txtTitle)
        Me.pageCommon.Controls.Add(Me.chkIsVendor)
        Me.pageCommon.Controls.Add(Me.chkIsCustomer)
        Me.pageCommon.Controls.Add(Me.txtAddress1)
        Me.pageCommon.Controls.Add(Me.txtObjectID)
        Me.pageCommon.Controls.Add(Me.LabelControl3)
        Me.pageCommon.Controls.Add(Me.LabelControl2)
        Me.pageCommon.Controls.Add(Me.LabelControl1)
        Me.pageCommon.Name = "pageCommon"
        Me.pageCommon.Size = New System.Drawing.Size(794, 247)
        Me.pageCommon.Text = "Thông tin chung"
        Me.pageCommon.Text1 = Nothing
        Me.pageCommon.Text2 = Nothing
        '
        'cmbOrglID
        '
        Me.cmbOrglID.ComboID = Nothing
        Me.cmbOrglID.DataSource = Nothing
        Me.cmbOrglID.EditValue = ""
        Me.cmbOrglID.EnterMoveNextControl = True
        Me.cmbOrglID.IsCanEdit = True
        Me.cmbOrglID.IsMenuHide = False
        Me.cmbOrglID.Location = New System.Drawing.Point(684, 102)
        Me.cmbOrglID.MenuID = ""
        Me.cmbOrglID.Name = "cmbOrglID"
        Me.cmbOrglID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbOrglID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbOrglID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbOrglID.Properties.MaxLength = 10
        Me.cmbOrglID.Properties.NullText = ""
        Me.cmbOrglID.Size = New System.Drawing.Size(70, 20)
        Me.cmbOrglID.TabIndex = 39
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(549, 105)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(110, 14)
        Me.JS_Label2.TabIndex = 38
        Me.JS_Label2.Text = "Đồng tiền giao dịch:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'btnObjDepart
        '
        Me.btnObjDepart.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnObjDepart.ImageOptions.Image = CType(resources.GetObject("btnObjDepart.ImageOptions.Image"), System.Drawing.Image)
        Me.btnObjDepart.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnObjDepart.IsCanEdit = True
        Me.btnObjDepart.Location = New System.Drawing.Point(675, 56)
        Me.btnObjDepart.MenuStrip = Nothing
        Me.btnObjDepart.Name = "btnObjDepart"
        Me.btnObjDepart.Size = New System.Drawing.Size(79, 20)
        Me.btnObjDepart.TabIndex = 37
        Me.btnObjDepart.TabStop = False
        Me.btnObjDepart.Text = "Bộ phận"
        Me.btnObjDepart.Text1 = Nothing
        Me.btnObjDepart.Text2 = Nothing
        '
        'btnID
        '
        Me.btnID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnID.ImageOptions.Image = CType(resources.GetObject("btnID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnID.IsCanEdit = False
        Me.btnID.Location = New System.Drawing.Point(537, 10)
        Me.btnID.MenuStrip = Nothing
        Me.btnID.Name = "btnID"
        Me.btnID.Size = New System.Drawing.Size(20, 20)
        Me.btnID.TabIndex = 6
        Me.btnID.TabStop = False
        Me.btnID.Text1 = Nothing
        Me.btnID.Text2 = Nothing
        Me.btnID.ToolTip = "Đang ở chế độ Xem: Đổi mã hàng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Đang ở chế độ Thêm: " &
    "Lấy mã hàng gần nhất"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(549, 220)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(63, 14)
        Me.LabelControl9.TabIndex = 48
        Me.LabelControl9.Text = "NV quản lý:"
        Me.LabelControl9.Text1 = Nothing
        Me.LabelControl9.Text2 = Nothing
        '
        'cmbStaffID
        '
        Me.cmbStaffID.ComboID = Nothing
        Me.cmbStaffID.DataSource = Nothing
        Me.cmbStaffID.EditValue = ""
        Me.cmbStaffID.EnterMoveNextControl = True
        Me.cmbStaffID.IsCanEdit = True
        Me.cmbStaffID.IsMenuHide = False
        Me.cmbStaffID.Location = New System.Drawing.Point(636, 217)
        Me.cmbStaffID.MenuID = ""
        Me.cmbStaffID.Name = "cmbStaffID"
        Me.cmbStaffID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbStaffID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbStaffID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbStaffID.Properties.MaxLength = 20
        Me.cmbStaffID.Properties.NullText = ""
        Me.cmbStaffID.Size = New System.Drawing.Size(118, 20)
        Me.cmbStaffID.TabIndex = 49
        '
        'btnAuto
        '
        Me.btnAuto.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAuto.ImageOptions.Image = CType(resources.GetObject("btnAuto.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAuto.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAuto.IsCanEdit = False
        Me.btnAuto.Location = New System.Drawing.Point(199, 10)
        Me.btnAuto.MenuStrip = Nothing
        Me.btnAuto.Name = "btnAuto"
        Me.btnAuto.Size = New System.Drawing.Size(20, 20)
        Me.btnAuto.TabIndex = 2
        Me.btnAuto.TabStop = False
        Me.btnAuto.Text1 = Nothing
        Me.btnAuto.Text2 = Nothing
        '
        'cmbObjGrpID
        '
        Me.cmbObjGrpID.ComboID = Nothing
        Me.cmbObjGrpID.DataSource = Nothing
        Me.cmbObjGrpID.EditValue = ""
        Me.cmbObjGrpID.EnterMoveNextControl = True
        Me.cmbObjGrpID.IsCanEdit = True
        Me.cmbObjGrpID.IsMenuHide = False
        Me.cmbObjGrpID.Location = New System.Drawing.Point(108, 10)
        Me.cmbObjGrpID.MenuID = ""
        Me.cmbObjGrpID.Name = "cmbObjGrpID"
        Me.cmbObjGrpID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbObjGrpID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbObjGrpID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbObjGrpID.Properties.MaxLength = 20
        Me.cmbObjGrpID.Properties.NullText = ""
        Me.cmbObjGrpID.Size = New System.Drawing.Size(85, 20)
        Me.cmbObjGrpID.TabIndex = 1
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(16, 13)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(85, 14)
        Me.LabelControl6.TabIndex = 0
        Me.LabelControl6.Text = "Nhóm đ.tượng:"
        Me.LabelControl6.Text1 = Nothing
        Me.LabelControl6.Text2 = Nothing
        '
        'cmbNationID
        '
        Me.cmbNationID.ComboID = Nothing
        Me.cmbNationID.DataSource = Nothing
        Me.cmbNationID.EditValue = ""
        Me.cmbNationID.Enabled = False
        Me.cmbNationID.EnterMoveNextControl = True
        Me.cmbNationID.IsCanEdit = False
        Me.cmbNationID.IsMenuHide = False
        Me.cmbNationID.Location = New System.Drawing.Point(636, 194)
        Me.cmbNationID.MenuID = ""
        Me.cmbNationID.Name = "cmbNationID"
        Me.cmbNationID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbNationID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbNationID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbNationID.Properties.MaxLength = 10
        Me.cmbNationID.Properties.NullText = ""
        Me.cmbNationID.Size = New System.Drawing.Size(118, 20)
        Me.cmbNationID.TabIndex = 47
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(549, 197)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(52, 14)
        Me.LabelControl20.TabIndex = 46
        Me.LabelControl20.Text = "Quốc gia:"
        Me.LabelControl20.Text1 = Nothing
        Me.LabelControl20.Text2 = Nothing
        '
        'cmbZoneID
        '
        Me.cmbZoneID.ComboID = Nothing
        Me.cmbZoneID.DataSource = Nothing
        Me.cmbZoneID.EditValue = ""
        Me.cmbZoneID.Enabled = False
        Me.cmbZoneID.EnterMoveNextControl = True
        Me.cmbZoneID.IsCanEdit = False
        Me.cmbZoneID.IsMenuHide = False
        Me.cmbZoneID.Location = New System.Drawing.Point(636, 171)
        Me.cmbZoneID.MenuID = ""
        Me.cmbZoneID.Name = "cmbZoneID"
        Me.cmbZoneID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbZoneID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbZoneID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbZoneID.Properties.MaxLength = 10
        Me.cmbZoneID.Properties.NullText = ""
        Me.cmbZoneID.Size = New System.Drawing.Size(118, 20)
        Me.cmbZoneID.TabIndex = 45
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(549, 174)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl19.TabIndex = 44
        Me.LabelControl19.Text = "Khu vực:"
        Me.LabelControl19.Text1 = Nothing
        Me.LabelControl19.Text2 = Nothing
        '
        'cmbProvinceID
        '
        Me.cmbProvinceID.ComboID = Nothing
        Me.cmbProvinceID.DataSource = Nothing
        Me.cmbProvinceID.EditValue = ""
        Me.cmbProvinceID.Enabled = False
        Me.cmbProvinceID.EnterMoveNextControl = True
        Me.cmbProvinceID.IsCanEdit = False
        Me.cmbProvinceID.IsMenuHide = False
        Me.cmbProvinceID.Location = New System.Drawing.Point(636, 148)
        Me.cmbProvinceID.MenuID = ""
        Me.cmbProvinceID.Name = "cmbProvinceID"
        Me.cmbProvinceID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbProvinceID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbProvinceID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbProvinceID.Properties.MaxLength = 10
        Me.cmbProvinceID.Properties.NullText = ""
        Me.cmbProvinceID.Size = New System.Drawing.Size(118, 20)
        Me.cmbProvinceID.TabIndex = 43
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(549, 151)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(63, 14)
        Me.LabelControl18.TabIndex = 42
        Me.LabelControl18.Text = "Tỉnh/t.phố:"
        Me.LabelControl18.Text1 = Nothing
        Me.LabelControl18.Text2 = Nothing
        '
        'cmbDistrictID
        '
        Me.cmbDistrictID.ComboID = Nothing
        Me.cmbDistrictID.DataSource = Nothing
        Me.cmbDistrictID.EditValue = ""
        Me.cmbDistrictID.EnterMoveNextControl = True
        Me.cmbDistrictID.IsCanEdit = True
        Me.cmbDistrictID.IsMenuHide = False
        Me.cmbDistrictID.Location = New System.Drawing.Point(636, 125)
        Me.cmbDistrictID.MenuID = ""
        Me.cmbDistrictID.Name = "cmbDistrictID"
        Me.cmbDistrictID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbDistrictID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbDistrictID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDistrictID.Properties.MaxLength = 10
        Me.cmbDistrictID.Properties.NullText = ""
        Me.cmbDistrictID.Size = New System.Drawing.Size(118, 20)
        Me.cmbDistrictID.TabIndex = 41
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(549, 128)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(73, 14)
        Me.LabelControl17.TabIndex = 40
        Me.LabelControl17.Text = "Quận/Huyện:"
        Me.LabelControl17.Text1 = Nothing
        Me.LabelControl17.Text2 = Nothing
        '
        'txtAddress2
        '
        Me.txtAddress2.EditValue = ""
        Me.txtAddress2.EnterMoveNextControl = True
        Me.txtAddress2.IsASCII = False
        Me.txtAddress2.IsCanEdit = True
        Me.txtAddress2.Location = New System.Drawing.Point(108, 102)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Properties.MaxLength = 250
        Me.txtAddress2.Size = New System.Drawing.Size(426, 20)
        Me.txtAddress2.TabIndex = 12
        '
        'txtObjectName2
        '
        Me.txtObjectName2.EditValue = ""
        Me.txtObjectName2.EnterMoveNextControl = True
        Me.txtObjectName2.IsASCII = False
        Me.txtObjectName2.IsCanEdit = True
        Me.txtObjectName2.Location = New System.Drawing.Point(108, 56)
        Me.txtObjectName2.Name = "txtObjectName2"
        Me.txtObjectName2.Properties.MaxLength = 250
        Me.txtObjectName2.Size = New System.Drawing.Size(426, 20)
        Me.txtObjectName2.TabIndex = 9
        '
        'txtCodeID
        '
        Me.txtCodeID.EditValue = ""
        Me.txtCodeID.EnterMoveNextControl = True
        Me.txtCodeID.IsASCII = False
        Me.txtCodeID.IsCanEdit = True
        Me.txtCodeID.Location = New System.Drawing.Point(484, 10)
        Me.txtCodeID.Name = "txtCodeID"
        Me.txtCodeID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodeID.Properties.MaxLength = 3
        Me.txtCodeID.Size = New System.Drawing.Size(50, 20)
        Me.txtCodeID.TabIndex = 5
        Me.txtCodeID.ToolTip = "Mã tạo số chứng từ riêng cho từng đối tượng"
        '
        'chkIsDepartment
        '
        Me.chkIsDepartment.EnterMoveNextControl = True
        Me.chkIsDepartment.IsCanEdit = True
        Me.chkIsDepartment.Location = New System.Drawing.Point(657, 56)
        Me.chkIsDepartment.Name = "chkIsDepartment"
        Me.chkIsDepartment.Properties.AutoHeight = False
        Me.chkIsDepartment.Properties.AutoWidth = True
        Me.chkIsDepartment.Properties.Caption = ""
        Me.chkIsDepartment.Size = New System.Drawing.Size(19, 20)
        Me.chkIsDepartment.TabIndex = 36
        Me.chkIsDepartment.Text1 = Nothing
        Me.chkIsDepartment.Text2 = Nothing
        Me.chkIsDepartment.Value = 0
        '
        'cmbDebtRecAcctID
        '
        Me.cmbDebtRecAcctID.ComboID = Nothing
        Me.cmbDebtRecAcctID.DataSource = Nothing
        Me.cmbDebtRecAcctID.EditValue = ""
        Me.cmbDebtRecAcctID.EnterMoveNextControl = True
        Me.cmbDebtRecAcctID.IsCanEdit = True
        Me.cmbDebtRecAcctID.IsMenuHide = False
        Me.cmbDebtRecAcctID.Location = New System.Drawing.Point(173, 217)
        Me.cmbDebtRecAcctID.MenuID = ""
        Me.cmbDebtRecAcctID.Name = "cmbDebtRecAcctID"
        Me.cmbDebtRecAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbDebtRecAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbDebtRecAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDebtRecAcctID.Properties.MaxLength = 20
        Me.cmbDebtRecAcctID.Properties.NullText = ""
        Me.cmbDebtRecAcctID.Size = New System.Drawing.Size(85, 20)
        Me.cmbDebtRecAcctID.TabIndex = 30
        '
        'txtEmail
        '
        Me.txtEmail.EditValue = ""
        Me.txtEmail.EnterMoveNextControl = True
        Me.txtEmail.IsASCII = False
        Me.txtEmail.IsCanEdit = True
        Me.txtEmail.Location = New System.Drawing.Point(108, 171)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtEmail.Properties.MaxLength = 50
        Me.txtEmail.Size = New System.Drawing.Size(150, 20)
        Me.txtEmail.TabIndex = 18
        '
        'txtTel
        '
        Me.txtTel.EditValue = ""
        Me.txtTel.EnterMoveNextControl = True
        Me.txtTel.IsASCII = False
        Me.txtTel.IsCanEdit = True
        Me.txtTel.Location = New System.Drawing.Point(108, 148)
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Properties.MaxLength = 50
        Me.txtTel.Size = New System.Drawing.Size(150, 20)
        Me.txtTel.TabIndex = 16
        '
        'chkIsEmployee
        '
        Me.chkIsEmployee.EnterMoveNextControl = True
        Me.chkIsEmployee.IsCanEdit = True
        Me.chkIsEmployee.Location = New System.Drawing.Point(549, 79)
        Me.chkIsEmployee.Name = "chkIsEmployee"
        Me.chkIsEmployee.Properties.AutoHeight = False
        Me.chkIsEmployee.Properties.AutoWidth = True
        Me.chkIsEmployee.Properties.Caption = "Nhân viên"
        Me.chkIsEmployee.Size = New System.Drawing.Size(76, 20)
        Me.chkIsEmployee.TabIndex = 35
        Me.chkIsEmployee.Text1 = Nothing
        Me.chkIsEmployee.Text2 = Nothing
        Me.chkIsEmployee.Value = 0
        '
        'cmbPaymentID
        '
        Me.cmbPaymentID.ComboID = Nothing
        Me.cmbPaymentID.DataSource = Nothing
        Me.cmbPaymentID.EditValue = ""
        Me.cmbPaymentID.EnterMoveNextControl = True
        Me.cmbPaymentID.IsCanEdit = True
        Me.cmbPaymentID.IsMenuHide = False
        Me.cmbPaymentID.Location = New System.Drawing.Point(425, 125)
        Me.cmbPaymentID.MenuID = ""
        Me.cmbPaymentID.Name = "cmbPaymentID"
        Me.cmbPaymentID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbPaymentID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbPaymentID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPaymentID.Properties.MaxLength = 10
        Me.cmbPaymentID.Properties.NullText = ""
        Me.cmbPaymentID.Size = New System.Drawing.Size(109, 20)
        Me.cmbPaymentID.TabIndex = 22
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(268, 128)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(130, 14)
        Me.LabelControl16.TabIndex = 21
        Me.LabelControl16.Text = "Điều khoản thanh toán:"
        Me.LabelControl16.Text1 = Nothing
        Me.LabelControl16.Text2 = Nothing
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(16, 128)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl15.TabIndex = 13
        Me.LabelControl15.Text = "Mã số thuế:"
        Me.LabelControl15.Text1 = Nothing
        Me.LabelControl15.Text2 = Nothing
        '
        'txtTaxCode
        '
        Me.txtTaxCode.EditValue = ""
        Me.txtTaxCode.EnterMoveNextControl = True
        Me.txtTaxCode.IsASCII = False
        Me.txtTaxCode.IsCanEdit = True
        Me.txtTaxCode.Location = New System.Drawing.Point(108, 125)
        Me.txtTaxCode.Name = "txtTaxCode"
        Me.txtTaxCode.Properties.MaxLength = 14
        Me.txtTaxCode.Size = New System.Drawing.Size(150, 20)
        Me.txtTaxCode.TabIndex = 14
        '
        'txtObjectName1
        '
        Me.txtObjectName1.EditValue = ""
        Me.txtObjectName1.EnterMoveNextControl = True
        Me.txtObjectName1.IsASCII = False
        Me.txtObjectName1.IsCanEdit = True
        Me.txtObjectName1.Location = New System.Drawing.Point(108, 33)
        Me.txtObjectName1.Name = "txtObjectName1"
        Me.txtObjectName1.Properties.MaxLength = 250
        Me.txtObjectName1.Size = New System.Drawing.Size(426, 20)
        Me.txtObjectName1.TabIndex = 8
        '
        'txtMobile
        '
        Me.txtMobile.EditValue = ""
        Me.txtMobile.EnterMoveNextControl = True
        Me.txtMobile.IsASCII = False
        Me.txtMobile.IsCanEdit = True
        Me.txtMobile.Location = New System.Drawing.Point(108, 194)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Properties.MaxLength = 50
        Me.txtMobile.Size = New System.Drawing.Size(150, 20)
        Me.txtMobile.TabIndex = 20
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(16, 197)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl12.TabIndex = 19
        Me.LabelControl12.Text = "Di động:"
        Me.LabelControl12.Text1 = Nothing
        Me.LabelControl12.Text2 = Nothing
        '
        'txtContact
        '
        Me.txtContact.EditValue = ""
        Me.txtContact.EnterMoveNextControl = True
        Me.txtContact.IsASCII = False
        Me.txtContact.IsCanEdit = True
        Me.txtContact.Location = New System.Drawing.Point(369, 171)
        Me.txtContact.Name = "txtContact"
        Me.txtContact.Properties.MaxLength = 200
        Me.txtContact.Size = New System.Drawing.Size(165, 20)
        Me.txtContact.TabIndex = 26
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(16, 174)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(31, 14)
        Me.LabelControl11.TabIndex = 17
        Me.LabelControl11.Text = "Email:"
        Me.LabelControl11.Text1 = Nothing
        Me.LabelControl11.Text2 = Nothing
        '
        'txtFax
        '
        Me.txtFax.EditValue = ""
        Me.txtFax.EnterMoveNextControl = True
        Me.txtFax.IsASCII = False
        Me.txtFax.IsCanEdit = True
        Me.txtFax.Location = New System.Drawing.Point(369, 148)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Properties.MaxLength = 50
        Me.txtFax.Size = New System.Drawing.Size(165, 20)
        Me.txtFax.TabIndex = 24
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(268, 220)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(151, 14)
        Me.LabelControl10.TabIndex = 31
        Me.LabelControl10.Text = "Tài khoản công nợ phải trả:"
        Me.LabelControl10.Text1 = Nothing
        Me.LabelControl10.Text2 = Nothing
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(268, 197)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl8.TabIndex = 27
        Me.LabelControl8.Text = "Chức vụ:"
        Me.LabelControl8.Text1 = Nothing
        Me.LabelControl8.Text2 = Nothing
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(16, 220)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(155, 14)
        Me.LabelControl7.TabIndex = 29
        Me.LabelControl7.Text = "Tài khoản công nợ phải thu:"
        Me.LabelControl7.Text1 = Nothing
        Me.LabelControl7.Text2 = Nothing
        '
        'cmbDebtPayAcctID
        '
        Me.cmbDebtPayAcctID.ComboID = Nothing
        Me.cmbDebtPayAcctID.DataSource = Nothing
        Me.cmbDebtPayAcctID.EditValue = ""
        Me.cmbDebtPayAcctID.EnterMoveNextControl = True
        Me.cmbDebtPayAcctID.IsCanEdit = True
        Me.cmbDebtPayAcctID.IsMenuHide = False
        Me.cmbDebtPayAcctID.Location = New System.Drawing.Point(425, 217)
        Me.cmbDebtPayAcctID.MenuID = ""
        Me.cmbDebtPayAcctID.Name = "cmbDebtPayAcctID"
        Me.cmbDebtPayAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbDebtPayAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbDebtPayAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDebtPayAcctID.Properties.MaxLength = 20
        Me.cmbDebtPayAcctID.Properties.NullText = ""
        Me.cmbDebtPayAcctID.Size = New System.Drawing.Size(109, 20)
        Me.cmbDebtPayAcctID.TabIndex = 32
        '
        'JS_Label66
        '
        Me.JS_Label66.Location = New System.Drawing.Point(268, 174)
        Me.JS_Label66.Name = "JS_Label66"
        Me.JS_Label66.Size = New System.Drawing.Size(76, 14)
        Me.JS_Label66.TabIndex = 25
        Me.JS_Label66.Text = "Người liên hệ:"
        Me.JS_Label66.Text1 = Nothing
        Me.JS_Label66.Text2 = Nothing
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(16, 151)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl5.TabIndex = 15
        Me.LabelControl5.Text = "Điện thoại:"
        Me.LabelControl5.Text1 = Nothing
        Me.LabelControl5.Text2 = Nothing
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(268, 151)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(22, 14)
        Me.LabelControl4.TabIndex = 23
        Me.LabelControl4.Text = "Fax:"
        Me.LabelControl4.Text1 = Nothing
        Me.LabelControl4.Text2 = Nothing
        '
        'txtTitle
        '
        Me.txtTitle.EditValue = ""
        Me.txtTitle.EnterMoveNextControl = True
        Me.txtTitle.IsASCII = False
        Me.txtTitle.IsCanEdit = True
        Me.txtTitle.Location = New System.Drawing.Point(369, 194)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Properties.MaxLength = 100
        Me.txtTitle.Size = New System.Drawing.Size(165, 20)
        Me.txtTitle.TabIndex = 28
        '
        'chkIsVendor
        '
        Me.chkIsVendor.EnterMoveNextControl = True
        Me.chkIsVendor.IsCanEdit = True
        Me.chkIsVendor.Location = New System.Drawing.Point(657, 33)
        Me.chkIsVendor.Name = "chkIsVendor"
        Me.chkIsVendor.Properties.AutoHeight = False
        Me.chkIsVendor.Properties.AutoWidth = True
        Me.chkIsVendor.Properties.Caption = "Nhà cung cấp"
        Me.chkIsVendor.Size = New System.Drawing.Size(97, 20)
        Me.chkIsVendor.TabIndex = 34
        Me.chkIsVendor.Text1 = Nothing
        Me.chkIsVendor.Text2 = Nothing
        Me.chkIsVendor.Value = 0
        '
        'chkIsCustomer
        '
        Me.chkIsCustomer.EnterMoveNextControl = True
        Me.chkIsCustomer.IsCanEdit = True
        Me.chkIsCustomer.Location = New System.Drawing.Point(549, 33)
        Me.chkIsCustomer.Name = "chkIsCustomer"
        Me.chkIsCustomer.Properties.AutoHeight = False
        Me.chkIsCustomer.Properties.AutoWidth = True
        Me.chkIsCustomer.Properties.Caption = "Khách hàng"
        Me.chkIsCustomer.Size = New System.Drawing.Size(86, 20)
        Me.chkIsCustomer.TabIndex = 33
        Me.chkIsCustomer.Text1 = Nothing
        Me.chkIsCustomer.Text2 = Nothing
        Me.chkIsCustomer.Value = 0
        '
        'txtAddress1
        '
        Me.txtAddress1.EditValue = ""
        Me.txtAddress1.EnterMoveNextControl = True
        Me.txtAddress1.IsASCII = False
        Me.txtAddress1.IsCanEdit = True
        Me.txtAddress1.Location = New System.Drawing.Point(108, 79)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Properties.MaxLength = 250
        Me.txtAddress1.Size = New System.Drawing.Size(426, 20)
        Me.txtAddress1.TabIndex = 11
        '
        'txtObjectID
        '
        Me.txtObjectID.EditValue = ""
        Me.txtObjectID.EnterMoveNextControl = True
        Me.txtObjectID.IsASCII = True
        Me.txtObjectID.IsCanEdit = True
        Me.txtObjectID.Location = New System.Drawing.Point(308, 10)
        Me.txtObjectID.Name = "txtObjectID"
        Me.txtObjectID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtObjectID.Properties.MaxLength = 20
        Me.txtObjectID.Size = New System.Drawing.Size(170, 20)
        Me.txtObjectID.TabIndex = 4
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(16, 82)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl3.TabIndex = 10
        Me.LabelControl3.Text = "Địa chỉ:"
        Me.LabelControl3.Text1 = Nothing
        Me.LabelControl3.Text2 = Nothing
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(16, 36)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(84, 14)
        Me.LabelControl2.TabIndex = 7
        Me.LabelControl2.Text = "Tên đối tượng:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(225, 13)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl1.TabIndex = 3
        Me.LabelControl1.Text = "Mã đối tượng:"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        '
        'pageOther
        '
        Me.pageOther.Controls.Add(Me.chkIsLocked)
        Me.pageOther.Controls.Add(Me.JS_Label1)
        Me.pageOther.Controls.Add(Me.txtInvForm)
        Me.pageOther.Controls.Add(Me.txtRemark)
        Me.pageOther.Controls.Add(Me.LabelControl21)
        Me.pageOther.Controls.Add(Me.chkIsBorrow)
        Me.pageOther.Controls.Add(Me.chkIsNoneVat)
        Me.pageOther.Controls.Add(Me.chkIsOversea)
        Me.pageOther.Controls.Add(Me.chkIsDenySelling)
        Me.pageOther.Controls.Add(Me.chkIsDenyPayment)
        Me.pageOther.Controls.Add(Me.LabelControl23)
        Me.pageOther.Controls.Add(Me.txtBuyMobile)
        Me.pageOther.Controls.Add(Me.LabelControl24)
        Me.pageOther.Controls.Add(Me.LabelControl25)
        Me.pageOther.Controls.Add(Me.txtBuyEmail)
        Me.pageOther.Controls.Add(Me.txtBuyer)
        Me.pageOther.Controls.Add(Me.LabelControl22)
        Me.pageOther.Controls.Add(Me.txtInvSeri)
        Me.pageOther.Name = "pageOther"
        Me.pageOther.Size = New System.Drawing.Size(794, 247)
        Me.pageOther.Text = "Thông tin khác"
        Me.pageOther.Text1 = Nothing
        Me.pageOther.Text2 = Nothing
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(523, 128)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(49, 22)
        Me.chkIsLocked.TabIndex = 40
        Me.chkIsLocked.TabStop = False
        Me.chkIsLocked.Text1 = Nothing
        Me.chkIsLocked.Text2 = Nothing
        Me.chkIsLocked.Value = 0
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(16, 59)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(75, 14)
        Me.JS_Label1.TabIndex = 6
        Me.JS_Label1.Text = "Mẫu hóa đơn:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'txtInvForm
        '
        Me.txtInvForm.EditValue = ""
        Me.txtInvForm.EnterMoveNextControl = True
        Me.txtInvForm.IsASCII = True
        Me.txtInvForm.IsCanEdit = True
        Me.txtInvForm.Location = New System.Drawing.Point(111, 56)
        Me.txtInvForm.Name = "txtInvForm"
        Me.txtInvForm.Properties.MaxLength = 20
        Me.txtInvForm.Size = New System.Drawing.Size(165, 20)
        Me.txtInvForm.TabIndex = 7
        '
        'txtRemark
        '
        Me.txtRemark.Location = New System.Drawing.Point(111, 82)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(399, 153)
        Me.txtRemark.TabIndex = 11
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(16, 82)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl21.TabIndex = 10
        Me.LabelControl21.Text = "Ghi chú:"
        Me.LabelControl21.Text1 = Nothing
        Me.LabelControl21.Text2 = Nothing
        '
        'chkIsBorrow
        '
        Me.chkIsBorrow.EnterMoveNextControl = True
        Me.chkIsBorrow.IsCanEdit = True
        Me.chkIsBorrow.Location = New System.Drawing.Point(523, 101)
        Me.chkIsBorrow.Name = "chkIsBorrow"
        Me.chkIsBorrow.Properties.AutoHeight = False
        Me.chkIsBorrow.Properties.AutoWidth = True
        Me.chkIsBorrow.Properties.Caption = "Khách hàng có SO cần vay NH"
        Me.chkIsBorrow.Size = New System.Drawing.Size(188, 22)
        Me.chkIsBorrow.TabIndex = 16
        Me.chkIsBorrow.Text1 = Nothing
        Me.chkIsBorrow.Text2 = Nothing
        Me.chkIsBorrow.Value = 0
        '
        'chkIsNoneVat
        '
        Me.chkIsNoneVat.EnterMoveNextControl = True
        Me.chkIsNoneVat.IsCanEdit = True
        Me.chkIsNoneVat.Location = New System.Drawing.Point(523, 55)
        Me.chkIsNoneVat.Name = "chkIsNoneVat"
        Me.chkIsNoneVat.Properties.AutoHeight = False
        Me.chkIsNoneVat.Properties.AutoWidth = True
        Me.chkIsNoneVat.Properties.Caption = "Đối tượng không có hóa đơn"
        Me.chkIsNoneVat.Size = New System.Drawing.Size(181, 22)
        Me.chkIsNoneVat.TabIndex = 14
        Me.chkIsNoneVat.Text1 = Nothing
        Me.chkIsNoneVat.Text2 = Nothing
        Me.chkIsNoneVat.Value = 0
        '
        'chkIsOversea
        '
        Me.chkIsOversea.EnterMoveNextControl = True
        Me.chkIsOversea.IsCanEdit = True
        Me.chkIsOversea.Location = New System.Drawing.Point(523, 78)
        Me.chkIsOversea.Name = "chkIsOversea"
        Me.chkIsOversea.Properties.AutoHeight = False
        Me.chkIsOversea.Properties.AutoWidth = True
        Me.chkIsOversea.Properties.Caption = "Đối tượng xuất nhập khẩu"
        Me.chkIsOversea.Size = New System.Drawing.Size(166, 22)
        Me.chkIsOversea.TabIndex = 15
        Me.chkIsOversea.Text1 = Nothing
        Me.chkIsOversea.Text2 = Nothing
        Me.chkIsOversea.Value = 0
        '
        'chkIsDenySelling
        '
        Me.chkIsDenySelling.EnterMoveNextControl = True
        Me.chkIsDenySelling.IsCanEdit = True
        Me.chkIsDenySelling.Location = New System.Drawing.Point(523, 32)
        Me.chkIsDenySelling.Name = "chkIsDenySelling"
        Me.chkIsDenySelling.Properties.AutoHeight = False
        Me.chkIsDenySelling.Properties.AutoWidth = True
        Me.chkIsDenySelling.Properties.Caption = "Cấm giao dịch bán hàng"
        Me.chkIsDenySelling.Size = New System.Drawing.Size(152, 22)
        Me.chkIsDenySelling.TabIndex = 13
        Me.chkIsDenySelling.Text1 = Nothing
        Me.chkIsDenySelling.Text2 = Nothing
        Me.chkIsDenySelling.Value = 0
        '
        'chkIsDenyPayment
        '
        Me.chkIsDenyPayment.EnterMoveNextControl = True
        Me.chkIsDenyPayment.IsCanEdit = True
        Me.chkIsDenyPayment.Location = New System.Drawing.Point(523, 9)
        Me.chkIsDenyPayment.Name = "chkIsDenyPayment"
        Me.chkIsDenyPayment.Properties.AutoHeight = False
        Me.chkIsDenyPayment.Properties.AutoWidth = True
        Me.chkIsDenyPayment.Properties.Caption = "Cấm thanh toán (trả) nợ"
        Me.chkIsDenyPayment.Size = New System.Drawing.Size(157, 22)
        Me.chkIsDenyPayment.TabIndex = 12
        Me.chkIsDenyPayment.Text1 = Nothing
        Me.chkIsDenyPayment.Text2 = Nothing
        Me.chkIsDenyPayment.Value = 0
        '
        'LabelControl23
        '
        Me.LabelControl23.Location = New System.Drawing.Point(286, 13)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(31, 14)
        Me.LabelControl23.TabIndex = 2
        Me.LabelControl23.Text = "Email:"
        Me.LabelControl23.Text1 = Nothing
        Me.LabelControl23.Text2 = Nothing
        '
        'txtBuyMobile
        '
        Me.txtBuyMobile.EditValue = ""
        Me.txtBuyMobile.EnterMoveNextControl = True
        Me.txtBuyMobile.IsASCII = False
        Me.txtBuyMobile.IsCanEdit = True
        Me.txtBuyMobile.Location = New System.Drawing.Point(111, 33)
        Me.txtBuyMobile.Name = "txtBuyMobile"
        Me.txtBuyMobile.Properties.MaxLength = 100
        Me.txtBuyMobile.Size = New System.Drawing.Size(399, 20)
        Me.txtBuyMobile.TabIndex = 5
        '
        'LabelControl24
        '
        Me.LabelControl24.Location = New System.Drawing.Point(16, 13)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(88, 14)
        Me.LabelControl24.TabIndex = 0
        Me.LabelControl24.Text = "Người giao dịch:"
        Me.LabelControl24.Text1 = Nothing
        Me.LabelControl24.Text2 = Nothing
        '
        'LabelControl25
        '
        Me.LabelControl25.Location = New System.Drawing.Point(16, 36)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl25.TabIndex = 4
        Me.LabelControl25.Text = "Di động:"
        Me.LabelControl25.Text1 = Nothing
        Me.LabelControl25.Text2 = Nothing
        '
        'txtBuyEmail
        '
        Me.txtBuyEmail.EditValue = ""
        Me.txtBuyEmail.EnterMoveNextControl = True
        Me.txtBuyEmail.IsASCII = False
        Me.txtBuyEmail.IsCanEdit = True
        Me.txtBuyEmail.Location = New System.Drawing.Point(353, 10)
        Me.txtBuyEmail.Name = "txtBuyEmail"
        Me.txtBuyEmail.Properties.MaxLength = 100
        Me.txtBuyEmail.Size = New System.Drawing.Size(157, 20)
        Me.txtBuyEmail.TabIndex = 3
        '
        'txtBuyer
        '
        Me.txtBuyer.EditValue = ""
        Me.txtBuyer.EnterMoveNextControl = True
        Me.txtBuyer.IsASCII = False
        Me.txtBuyer.IsCanEdit = True
        Me.txtBuyer.Location = New System.Drawing.Point(111, 10)
        Me.txtBuyer.Name = "txtBuyer"
        Me.txtBuyer.Properties.MaxLength = 100
        Me.txtBuyer.Size = New System.Drawing.Size(165, 20)
        Me.txtBuyer.TabIndex = 1
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(286, 59)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(64, 14)
        Me.LabelControl22.TabIndex = 8
        Me.LabelControl22.Text = "Ký hiệu HĐ:"
        Me.LabelControl22.Text1 = Nothing
        Me.LabelControl22.Text2 = Nothing
        '
        'txtInvSeri
        '
        Me.txtInvSeri.EditValue = ""
        Me.txtInvSeri.EnterMoveNextControl = True
        Me.txtInvSeri.IsASCII = False
        Me.txtInvSeri.IsCanEdit = True
        Me.txtInvSeri.Location = New System.Drawing.Point(353, 56)
        Me.txtInvSeri.Name = "txtInvSeri"
        Me.txtInvSeri.Properties.MaxLength = 20
        Me.txtInvSeri.Size = New System.Drawing.Size(157, 20)
        Me.txtInvSeri.TabIndex = 9
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(271, 634)
        Me.JS_FindBar1.TabIndex = 1
        '
        'grbList
        '
        Me.grbList.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbList.AppearanceCaption.Options.UseFont = True
        Me.grbList.CaptionImageOptions.Image = My.Resources.Resources.right_16x16
        Me.grbList.Controls.Add(Me.dgcList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        Me.grbList.Controls.Add(Me.tabControl)
        GroupBoxButton1.Image = My.Resources.Resources.left_16x16
        GroupBoxButton1.Text = "Tình trạng"
        GroupBoxButton1.ToolTip = "Tình trạng chứng từ"
        GroupBoxButton1.Value = "Status"
        GroupBoxButton2.Image = My.Resources.Resources.up2_16x16
        GroupBoxButton2.Text = "Tasks and Logs"
        GroupBoxButton2.ToolTip = "Tasks and Logs"
        GroupBoxButton2.Value = "Task"
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {GroupBoxButton1, GroupBoxButton2})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(804, 661)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "DANH MỤC ĐỐI TƯỢNG (KH - NCC - NV - BP)"
        Me.grbList.Text1 = Nothing
        Me.grbList.Text2 = Nothing
        Me.grbList.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 344)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(800, 315)
        Me.dgcList.TabIndex = 2
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.CheckSelection = Nothing
        Me.dgvList.ColumnCheck = CType(resources.GetObject("dgvList.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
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
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText1 = "Sửa"
        Me.JS_ActionBar1.EditText2 = "Edit"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 306)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(800, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoText2 = "UnSave"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'chkIsBank
        '
        Me.chkIsBank.EnterMoveNextControl = True
        Me.chkIsBank.IsCanEdit = True
        Me.chkIsBank.Location = New System.Drawing.Point(549, 56)
        Me.chkIsBank.Name = "chkIsBank"
        Me.chkIsBank.Properties.AutoHeight = False
        Me.chkIsBank.Properties.AutoWidth = True
        Me.chkIsBank.Properties.Caption = "Ngân hàng"
        Me.chkIsBank.Size = New System.Drawing.Size(81, 20)
        Me.chkIsBank.TabIndex = 50
        Me.chkIsBank.Text1 = Nothing
        Me.chkIsBank.Text2 = Nothing
        Me.chkIsBank.Value = 0
        '
        'CL_frmObjectList
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 661)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "CL_frmObjectList"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Danh mục Đối tượng"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.flpTool, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpTool.ResumeLayout(False)
        CType(Me.tabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabControl.ResumeLayout(False)
        Me.pageCommon.ResumeLayout(False)
        Me.pageCommon.PerformLayout()
        CType(Me.cmbOrglID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbStaffID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbObjGrpID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbNationID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbZoneID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbProvinceID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDistrictID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsDepartment.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDebtRecAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsEmployee.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPaymentID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTaxCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtContact.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDebtPayAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTitle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsVendor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsCustomer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageOther.ResumeLayout(False)
        Me.pageOther.PerformLayout()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvForm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsBorrow.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsNoneVat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsOversea.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsDenySelling.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsDenyPayment.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBuyMobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBuyEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBuyer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvSeri.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbList.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsBank.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
