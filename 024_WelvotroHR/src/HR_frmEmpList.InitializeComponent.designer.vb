Partial Class HR_frmEmpList
    Inherits Libs.JS_Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ButtonImageOptions7 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HR_frmEmpList))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.tabList = New DevExpress.XtraTab.XtraTabControl()
        Me.pageList = New DevExpress.XtraTab.XtraTabPage()
        Me.flpImp = New DevExpress.Utils.FlyoutPanel()
        Me.btnUpd = New Welvotro.Libs.JS_Button()
        Me.btnLock = New Welvotro.Libs.JS_Button()
        Me.btnSalaryA = New Welvotro.Libs.JS_Button()
        Me.btnFamily = New Welvotro.Libs.JS_Button()
        Me.btnQuit = New Welvotro.Libs.JS_Button()
        Me.btnImp = New Welvotro.Libs.JS_Button()
        Me.btnBank = New Welvotro.Libs.JS_Button()
        Me.btnAddr = New Welvotro.Libs.JS_Button()
        Me.btnPunish = New Welvotro.Libs.JS_Button()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.pageEmp = New DevExpress.XtraTab.XtraTabPage()
        Me.tabDetail = New DevExpress.XtraTab.XtraTabControl()
        Me.pageContract = New DevExpress.XtraTab.XtraTabPage()
        Me.flpTools = New DevExpress.Utils.FlyoutPanel()
        Me.grbTool = New Welvotro.Libs.JS_GroupControl()
        Me.btnListEdit = New Welvotro.Libs.JS_Button()
        Me.btnAttach = New Welvotro.Libs.JS_Button()
        Me.dgcContract = New Welvotro.Libs.JS_GridControl()
        Me.dgvContract = New Welvotro.Libs.JS_GridView()
        Me.pageJob = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcJob = New Welvotro.Libs.JS_GridControl()
        Me.dgvJob = New Welvotro.Libs.JS_GridView()
        Me.pageSalary = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcSalary = New Welvotro.Libs.JS_GridControl()
        Me.dgvSalary = New Welvotro.Libs.JS_GridView()
        Me.pageBonus = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcBonus = New Welvotro.Libs.JS_GridControl()
        Me.dgvBonus = New Welvotro.Libs.JS_GridView()
        Me.pagePunish = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcPunish = New Welvotro.Libs.JS_GridControl()
        Me.dgvPunish = New Welvotro.Libs.JS_GridView()
        Me.pageUniform = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcUniform = New Welvotro.Libs.JS_GridControl()
        Me.dgvUniform = New Welvotro.Libs.JS_GridView()
        Me.pageAcciInsur = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcAcciInsur = New Welvotro.Libs.JS_GridControl()
        Me.dgvAcciInsur = New Welvotro.Libs.JS_GridView()
        Me.pageAcciHist = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcAcciHist = New Welvotro.Libs.JS_GridControl()
        Me.dgvAcciHist = New Welvotro.Libs.JS_GridView()
        Me.pageHealth = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcHealth = New Welvotro.Libs.JS_GridControl()
        Me.dgvHealth = New Welvotro.Libs.JS_GridView()
        Me.pageFamily = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcFamily = New Welvotro.Libs.JS_GridControl()
        Me.dgvFamily = New Welvotro.Libs.JS_GridView()
        Me.pageEdu = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcEdu = New Welvotro.Libs.JS_GridControl()
        Me.dgvEdu = New Welvotro.Libs.JS_GridView()
        Me.pageExp = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcExp = New Welvotro.Libs.JS_GridControl()
        Me.dgvExp = New Welvotro.Libs.JS_GridView()
        Me.pageAddr = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcAddr = New Welvotro.Libs.JS_GridControl()
        Me.dgvAddr = New Welvotro.Libs.JS_GridView()
        Me.pageBank = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcBank = New Welvotro.Libs.JS_GridControl()
        Me.dgvBank = New Welvotro.Libs.JS_GridView()
        Me.pageMode = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcMode = New Welvotro.Libs.JS_GridControl()
        Me.dgvMode = New Welvotro.Libs.JS_GridView()
        Me.pageQuit = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcQuit = New Welvotro.Libs.JS_GridControl()
        Me.dgvQuit = New Welvotro.Libs.JS_GridView()
        Me.tabCommon = New DevExpress.XtraTab.XtraTabControl()
        Me.pageInfo = New DevExpress.XtraTab.XtraTabPage()
        Me.cldInsurDate = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.cmbAcademicID = New Welvotro.Libs.JS_Combo()
        Me.chkIsQuited = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.txtEmpID = New Welvotro.Libs.JS_TextButton()
        Me.cldJoinDate = New Welvotro.Libs.JS_DateEdit()
        Me.cldEnterDate = New Welvotro.Libs.JS_DateEdit()
        Me.cldIDDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl26 = New Welvotro.Libs.JS_Label()
        Me.LabelControl25 = New Welvotro.Libs.JS_Label()
        Me.nudWeight = New Welvotro.Libs.JS_CalcEdit()
        Me.nudHeight = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl24 = New Welvotro.Libs.JS_Label()
        Me.LabelControl23 = New Welvotro.Libs.JS_Label()
        Me.txtHealth = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl22 = New Welvotro.Libs.JS_Label()
        Me.txtO_Email = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl20 = New Welvotro.Libs.JS_Label()
        Me.txtO_Tel = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl21 = New Welvotro.Libs.JS_Label()
        Me.txtP_Facebook = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl17 = New Welvotro.Libs.JS_Label()
        Me.txtP_Email = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.txtP_Mobile = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.cmbNationID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.cmbReligionID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.cmbEthnicID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.cmbMaritalID = New Welvotro.Libs.JS_Combo()
        Me.txtIDPlace = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl15 = New Welvotro.Libs.JS_Label()
        Me.LabelControl14 = New Welvotro.Libs.JS_Label()
        Me.txtIDCard = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl13 = New Welvotro.Libs.JS_Label()
        Me.txtTaxCode = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.cmbBirthPlaceID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl11 = New Welvotro.Libs.JS_Label()
        Me.txtPermanentAddr = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.picAvatar = New DevExpress.XtraEditors.PictureEdit()
        Me.mnuPic = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZoom = New System.Windows.Forms.ToolStripMenuItem()
        Me.cldBirthDay = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.cmbSexID = New Welvotro.Libs.JS_Combo()
        Me.txtEmpName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.txtSexName = New Welvotro.Libs.JS_TextBox()
        Me.txtEmpRowID = New Welvotro.Libs.JS_TextBox()
        Me.pageRemark = New DevExpress.XtraTab.XtraTabPage()
        Me.txtIntroducedby = New Welvotro.Libs.JS_TextButton()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.txtSizeTrousers = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtSizeShirt = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtSizeShoes = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.txtRemark = New Welvotro.Libs.JS_MemoText()
        Me.LabelControl19 = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.txtInsurCode = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabList.SuspendLayout()
        Me.pageList.SuspendLayout()
        CType(Me.flpImp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpImp.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageEmp.SuspendLayout()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDetail.SuspendLayout()
        Me.pageContract.SuspendLayout()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTools.SuspendLayout()
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbTool.SuspendLayout()
        CType(Me.dgcContract, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvContract, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageJob.SuspendLayout()
        CType(Me.dgcJob, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvJob, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageSalary.SuspendLayout()
        CType(Me.dgcSalary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSalary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageBonus.SuspendLayout()
        CType(Me.dgcBonus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvBonus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pagePunish.SuspendLayout()
        CType(Me.dgcPunish, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPunish, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageUniform.SuspendLayout()
        CType(Me.dgcUniform, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvUniform, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageAcciInsur.SuspendLayout()
        CType(Me.dgcAcciInsur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAcciInsur, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageAcciHist.SuspendLayout()
        CType(Me.dgcAcciHist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAcciHist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageHealth.SuspendLayout()
        CType(Me.dgcHealth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvHealth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageFamily.SuspendLayout()
        CType(Me.dgcFamily, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvFamily, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageEdu.SuspendLayout()
        CType(Me.dgcEdu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvEdu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageExp.SuspendLayout()
        CType(Me.dgcExp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvExp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageAddr.SuspendLayout()
        CType(Me.dgcAddr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAddr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageBank.SuspendLayout()
        CType(Me.dgcBank, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvBank, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageMode.SuspendLayout()
        CType(Me.dgcMode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageQuit.SuspendLayout()
        CType(Me.dgcQuit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvQuit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCommon.SuspendLayout()
        Me.pageInfo.SuspendLayout()
        CType(Me.cldInsurDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldInsurDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbAcademicID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsQuited.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmpID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldJoinDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldJoinDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldEnterDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldEnterDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldIDDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldIDDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWeight.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHeight.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHealth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtO_Email.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtO_Tel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtP_Facebook.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtP_Email.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtP_Mobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbNationID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbReligionID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbEthnicID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbMaritalID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIDPlace.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIDCard.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTaxCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBirthPlaceID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPermanentAddr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAvatar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuPic.SuspendLayout()
        CType(Me.cldBirthDay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldBirthDay.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbSexID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmpName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSexName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmpRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageRemark.SuspendLayout()
        CType(Me.txtIntroducedby.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSizeTrousers.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSizeShirt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSizeShoes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInsurCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1.Text = "Tìm kiếm dữ liệu"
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
        Me.JS_FindBar1.Margin = New System.Windows.Forms.Padding(0)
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
        ButtonImageOptions7.Image = My.Resources.Resources.left_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Nhận dữ liệu từ Excel", False, ButtonImageOptions7, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Nhận dữ liệu từ Excel", -1, True, Nothing, True, False, True, "Excel", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(1070, 729)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "THÔNG TIN NHÂN VIÊN"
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
        Me.tabList.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageList, Me.pageEmp})
        '
        'pageList
        '
        Me.pageList.Controls.Add(Me.flpImp)
        Me.pageList.Controls.Add(Me.dgcList)
        Me.pageList.Name = "pageList"
        Me.pageList.Padding = New System.Windows.Forms.Padding(1)
        Me.pageList.Size = New System.Drawing.Size(1064, 639)
        Me.pageList.Text = "Danh sách"
        '
        'flpImp
        '
        Me.flpImp.Controls.Add(Me.btnUpd)
        Me.flpImp.Controls.Add(Me.btnLock)
        Me.flpImp.Controls.Add(Me.btnSalaryA)
        Me.flpImp.Controls.Add(Me.btnFamily)
        Me.flpImp.Controls.Add(Me.btnQuit)
        Me.flpImp.Controls.Add(Me.btnImp)
        Me.flpImp.Controls.Add(Me.btnBank)
        Me.flpImp.Controls.Add(Me.btnAddr)
        Me.flpImp.Controls.Add(Me.btnPunish)
        Me.flpImp.Location = New System.Drawing.Point(403, 40)
        Me.flpImp.Name = "flpImp"
        Me.flpImp.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Manual
        Me.flpImp.Options.CloseOnOuterClick = True
        Me.flpImp.OptionsBeakPanel.BeakLocation = DevExpress.Utils.BeakPanelBeakLocation.Bottom
        Me.flpImp.OwnerControl = Me.tabList
        Me.flpImp.ParentForm = Me
        Me.flpImp.Size = New System.Drawing.Size(182, 382)
        Me.flpImp.TabIndex = 1
        '
        'btnUpd
        '
        Me.btnUpd.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpd.Appearance.Options.UseFont = True
        Me.btnUpd.Appearance.Options.UseTextOptions = True
        Me.btnUpd.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnUpd.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnUpd.ImageOptions.Image = My.Resources.Resources.editdatasource_16x16
        Me.btnUpd.IsCanEdit = False
        Me.btnUpd.Location = New System.Drawing.Point(16, 39)
        Me.btnUpd.MenuStrip = Nothing
        Me.btnUpd.Name = "btnUpd"
        Me.btnUpd.Size = New System.Drawing.Size(150, 23)
        Me.btnUpd.TabIndex = 11
        Me.btnUpd.Text = "Update thông tin n.v"
        Me.btnUpd.ToolTip = "Cập nhật lại thông tin nhân viên, từ excel"
        '
        'btnLock
        '
        Me.btnLock.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLock.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLock.Appearance.Options.UseFont = True
        Me.btnLock.Appearance.Options.UseTextOptions = True
        Me.btnLock.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnLock.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnLock.ImageOptions.Image = CType(resources.GetObject("btnLock.ImageOptions.Image"), System.Drawing.Image)
        Me.btnLock.IsCanEdit = False
        Me.btnLock.Location = New System.Drawing.Point(15, 344)
        Me.btnLock.MenuStrip = Nothing
        Me.btnLock.Name = "btnLock"
        Me.btnLock.Size = New System.Drawing.Size(150, 23)
        Me.btnLock.TabIndex = 10
        Me.btnLock.Text = "Khóa/Mở nhân viên"
        '
        'btnSalaryA
        '
        Me.btnSalaryA.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalaryA.Appearance.Options.UseFont = True
        Me.btnSalaryA.Appearance.Options.UseTextOptions = True
        Me.btnSalaryA.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnSalaryA.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSalaryA.ImageOptions.Image = CType(resources.GetObject("btnSalaryA.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSalaryA.IsCanEdit = False
        Me.btnSalaryA.Location = New System.Drawing.Point(15, 226)
        Me.btnSalaryA.MenuStrip = Nothing
        Me.btnSalaryA.Name = "btnSalaryA"
        Me.btnSalaryA.Size = New System.Drawing.Size(150, 23)
        Me.btnSalaryA.TabIndex = 9
        Me.btnSalaryA.Text = "Phụ cấp theo lương"
        '
        'btnFamily
        '
        Me.btnFamily.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFamily.Appearance.Options.UseFont = True
        Me.btnFamily.Appearance.Options.UseTextOptions = True
        Me.btnFamily.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnFamily.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnFamily.ImageOptions.Image = CType(resources.GetObject("btnFamily.ImageOptions.Image"), System.Drawing.Image)
        Me.btnFamily.IsCanEdit = False
        Me.btnFamily.Location = New System.Drawing.Point(15, 168)
        Me.btnFamily.MenuStrip = Nothing
        Me.btnFamily.Name = "btnFamily"
        Me.btnFamily.Size = New System.Drawing.Size(150, 23)
        Me.btnFamily.TabIndex = 7
        Me.btnFamily.Text = "Thân nhân"
        '
        'btnQuit
        '
        Me.btnQuit.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuit.Appearance.Options.UseFont = True
        Me.btnQuit.Appearance.Options.UseTextOptions = True
        Me.btnQuit.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnQuit.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnQuit.ImageOptions.Image = CType(resources.GetObject("btnQuit.ImageOptions.Image"), System.Drawing.Image)
        Me.btnQuit.IsCanEdit = False
        Me.btnQuit.Location = New System.Drawing.Point(16, 197)
        Me.btnQuit.MenuStrip = Nothing
        Me.btnQuit.Name = "btnQuit"
        Me.btnQuit.Size = New System.Drawing.Size(150, 23)
        Me.btnQuit.TabIndex = 8
        Me.btnQuit.Text = "Thông tin nghỉ việc"
        '
        'btnImp
        '
        Me.btnImp.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImp.Appearance.Options.UseFont = True
        Me.btnImp.Appearance.Options.UseTextOptions = True
        Me.btnImp.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnImp.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnImp.ImageOptions.Image = CType(resources.GetObject("btnImp.ImageOptions.Image"), System.Drawing.Image)
        Me.btnImp.IsCanEdit = False
        Me.btnImp.Location = New System.Drawing.Point(16, 10)
        Me.btnImp.MenuStrip = Nothing
        Me.btnImp.Name = "btnImp"
        Me.btnImp.Size = New System.Drawing.Size(150, 23)
        Me.btnImp.TabIndex = 0
        Me.btnImp.Text = "Thêm sanh sách n.v"
        Me.btnImp.ToolTip = "Thêm danh sách nhân viên, từ Excel"
        '
        'btnBank
        '
        Me.btnBank.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBank.Appearance.Options.UseFont = True
        Me.btnBank.Appearance.Options.UseTextOptions = True
        Me.btnBank.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnBank.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnBank.ImageOptions.Image = CType(resources.GetObject("btnBank.ImageOptions.Image"), System.Drawing.Image)
        Me.btnBank.IsCanEdit = False
        Me.btnBank.Location = New System.Drawing.Point(15, 139)
        Me.btnBank.MenuStrip = Nothing
        Me.btnBank.Name = "btnBank"
        Me.btnBank.Size = New System.Drawing.Size(150, 23)
        Me.btnBank.TabIndex = 6
        Me.btnBank.Text = "Tài khoản ngân hàng"
        '
        'btnAddr
        '
        Me.btnAddr.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddr.Appearance.Options.UseFont = True
        Me.btnAddr.Appearance.Options.UseTextOptions = True
        Me.btnAddr.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnAddr.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAddr.ImageOptions.Image = CType(resources.GetObject("btnAddr.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAddr.IsCanEdit = False
        Me.btnAddr.Location = New System.Drawing.Point(15, 110)
        Me.btnAddr.MenuStrip = Nothing
        Me.btnAddr.Name = "btnAddr"
        Me.btnAddr.Size = New System.Drawing.Size(150, 23)
        Me.btnAddr.TabIndex = 5
        Me.btnAddr.Text = "Địa chỉ hiện ở"
        '
        'btnPunish
        '
        Me.btnPunish.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPunish.Appearance.Options.UseFont = True
        Me.btnPunish.Appearance.Options.UseTextOptions = True
        Me.btnPunish.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnPunish.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnPunish.ImageOptions.Image = CType(resources.GetObject("btnPunish.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPunish.IsCanEdit = False
        Me.btnPunish.Location = New System.Drawing.Point(15, 81)
        Me.btnPunish.MenuStrip = Nothing
        Me.btnPunish.Name = "btnPunish"
        Me.btnPunish.Size = New System.Drawing.Size(150, 23)
        Me.btnPunish.TabIndex = 4
        Me.btnPunish.Text = "Kỷ luật"
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(26, 68)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Margin = New System.Windows.Forms.Padding(0)
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(346, 172)
        Me.dgcList.TabIndex = 0
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        '
        'pageEmp
        '
        Me.pageEmp.Controls.Add(Me.tabDetail)
        Me.pageEmp.Controls.Add(Me.tabCommon)
        Me.pageEmp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pageEmp.Name = "pageEmp"
        Me.pageEmp.Padding = New System.Windows.Forms.Padding(1)
        Me.pageEmp.Size = New System.Drawing.Size(1064, 639)
        Me.pageEmp.Text = "Nhân viên"
        '
        'tabDetail
        '
        Me.tabDetail.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        EditorButtonImageOptions1.Location = DevExpress.XtraEditors.ImageLocation.TopRight
        Me.tabDetail.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Tiện ích", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "", "Tool", Nothing)})
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(1, 209)
        Me.tabDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.tabDetail.MultiLine = DevExpress.Utils.DefaultBoolean.[True]
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageContract
        Me.tabDetail.Size = New System.Drawing.Size(1062, 429)
        Me.tabDetail.TabIndex = 1
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageJob, Me.pageContract, Me.pageSalary, Me.pageBonus, Me.pagePunish, Me.pageUniform, Me.pageAcciInsur, Me.pageAcciHist, Me.pageHealth, Me.pageFamily, Me.pageEdu, Me.pageExp, Me.pageAddr, Me.pageBank, Me.pageMode, Me.pageQuit})
        '
        'pageContract
        '
        Me.pageContract.Controls.Add(Me.flpTools)
        Me.pageContract.Controls.Add(Me.dgcContract)
        Me.pageContract.Margin = New System.Windows.Forms.Padding(0)
        Me.pageContract.Name = "pageContract"
        Me.pageContract.Padding = New System.Windows.Forms.Padding(1)
        Me.pageContract.Size = New System.Drawing.Size(1060, 379)
        Me.pageContract.Text = "Hợp đồng"
        '
        'flpTools
        '
        Me.flpTools.Controls.Add(Me.grbTool)
        Me.flpTools.Location = New System.Drawing.Point(431, 10)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Manual
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = False
        Me.flpTools.OwnerControl = Me.tabDetail
        Me.flpTools.Size = New System.Drawing.Size(200, 272)
        Me.flpTools.TabIndex = 3
        '
        'grbTool
        '
        Me.grbTool.Controls.Add(Me.btnListEdit)
        Me.grbTool.Controls.Add(Me.btnAttach)
        Me.grbTool.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbTool.IsCanEdit = False
        Me.grbTool.Location = New System.Drawing.Point(0, 0)
        Me.grbTool.Name = "grbTool"
        Me.grbTool.Size = New System.Drawing.Size(200, 272)
        Me.grbTool.TabIndex = 0
        Me.grbTool.Text = "Tiện ích"
        Me.grbTool.Value = CType(0, Byte)
        '
        'btnListEdit
        '
        Me.btnListEdit.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnListEdit.Appearance.Options.UseFont = True
        Me.btnListEdit.Appearance.Options.UseTextOptions = True
        Me.btnListEdit.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnListEdit.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnListEdit.ImageOptions.Image = My.Resources.Resources.expandcollapse_16x16
        Me.btnListEdit.IsCanEdit = False
        Me.btnListEdit.Location = New System.Drawing.Point(12, 58)
        Me.btnListEdit.MenuStrip = Nothing
        Me.btnListEdit.Name = "btnListEdit"
        Me.btnListEdit.Size = New System.Drawing.Size(175, 23)
        Me.btnListEdit.TabIndex = 1
        Me.btnListEdit.Text = "Cập nhật quá trình"
        '
        'btnAttach
        '
        Me.btnAttach.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAttach.Appearance.Options.UseFont = True
        Me.btnAttach.Appearance.Options.UseTextOptions = True
        Me.btnAttach.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnAttach.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAttach.ImageOptions.Image = CType(resources.GetObject("btnAttach.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAttach.IsCanEdit = False
        Me.btnAttach.Location = New System.Drawing.Point(12, 29)
        Me.btnAttach.MenuStrip = Nothing
        Me.btnAttach.Name = "btnAttach"
        Me.btnAttach.Size = New System.Drawing.Size(175, 23)
        Me.btnAttach.TabIndex = 0
        Me.btnAttach.Text = "Hồ sơ, tài liệu đính kèm"
        '
        'dgcContract
        '
        Me.dgcContract.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcContract.Location = New System.Drawing.Point(1, 1)
        Me.dgcContract.MainView = Me.dgvContract
        Me.dgcContract.Name = "dgcContract"
        Me.dgcContract.Size = New System.Drawing.Size(1058, 377)
        Me.dgcContract.TabIndex = 0
        Me.dgcContract.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvContract})
        '
        'dgvContract
        '
        Me.dgvContract.GridControl = Me.dgcContract
        Me.dgvContract.Name = "dgvContract"
        '
        'pageJob
        '
        Me.pageJob.Controls.Add(Me.dgcJob)
        Me.pageJob.Name = "pageJob"
        Me.pageJob.Size = New System.Drawing.Size(1060, 379)
        Me.pageJob.Text = "Vị trí công tác"
        '
        'dgcJob
        '
        Me.dgcJob.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcJob.Location = New System.Drawing.Point(0, 0)
        Me.dgcJob.MainView = Me.dgvJob
        Me.dgcJob.Name = "dgcJob"
        Me.dgcJob.Size = New System.Drawing.Size(1060, 379)
        Me.dgcJob.TabIndex = 1
        Me.dgcJob.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvJob})
        '
        'dgvJob
        '
        Me.dgvJob.GridControl = Me.dgcJob
        Me.dgvJob.Name = "dgvJob"
        '
        'pageSalary
        '
        Me.pageSalary.Controls.Add(Me.dgcSalary)
        Me.pageSalary.Margin = New System.Windows.Forms.Padding(0)
        Me.pageSalary.Name = "pageSalary"
        Me.pageSalary.Padding = New System.Windows.Forms.Padding(1)
        Me.pageSalary.Size = New System.Drawing.Size(1060, 379)
        Me.pageSalary.Text = "Mức lương"
        '
        'dgcSalary
        '
        Me.dgcSalary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcSalary.Location = New System.Drawing.Point(1, 1)
        Me.dgcSalary.MainView = Me.dgvSalary
        Me.dgcSalary.Name = "dgcSalary"
        Me.dgcSalary.Size = New System.Drawing.Size(1058, 377)
        Me.dgcSalary.TabIndex = 5
        Me.dgcSalary.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvSalary})
        '
        'dgvSalary
        '
        Me.dgvSalary.GridControl = Me.dgcSalary
        Me.dgvSalary.Name = "dgvSalary"
        '
        'pageBonus
        '
        Me.pageBonus.Controls.Add(Me.dgcBonus)
        Me.pageBonus.Name = "pageBonus"
        Me.pageBonus.Size = New System.Drawing.Size(1060, 379)
        Me.pageBonus.Text = "Khen thưởng"
        '
        'dgcBonus
        '
        Me.dgcBonus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcBonus.Location = New System.Drawing.Point(0, 0)
        Me.dgcBonus.MainView = Me.dgvBonus
        Me.dgcBonus.Name = "dgcBonus"
        Me.dgcBonus.Size = New System.Drawing.Size(1060, 379)
        Me.dgcBonus.TabIndex = 3
        Me.dgcBonus.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvBonus})
        '
        'dgvBonus
        '
        Me.dgvBonus.GridControl = Me.dgcBonus
        Me.dgvBonus.Name = "dgvBonus"
        '
        'pagePunish
        '
        Me.pagePunish.Controls.Add(Me.dgcPunish)
        Me.pagePunish.Name = "pagePunish"
        Me.pagePunish.Size = New System.Drawing.Size(1060, 379)
        Me.pagePunish.Text = "Kỷ luật"
        '
        'dgcPunish
        '
        Me.dgcPunish.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcPunish.Location = New System.Drawing.Point(0, 0)
        Me.dgcPunish.MainView = Me.dgvPunish
        Me.dgcPunish.Name = "dgcPunish"
        Me.dgcPunish.Size = New System.Drawing.Size(1060, 379)
        Me.dgcPunish.TabIndex = 2
        Me.dgcPunish.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvPunish})
        '
        'dgvPunish
        '
        Me.dgvPunish.GridControl = Me.dgcPunish
        Me.dgvPunish.Name = "dgvPunish"
        '
        'pageUniform
        '
        Me.pageUniform.Controls.Add(Me.dgcUniform)
        Me.pageUniform.Name = "pageUniform"
        Me.pageUniform.Size = New System.Drawing.Size(1060, 379)
        Me.pageUniform.Text = "VT cấp phát"
        '
        'dgcUniform
        '
        Me.dgcUniform.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcUniform.Location = New System.Drawing.Point(0, 0)
        Me.dgcUniform.MainView = Me.dgvUniform
        Me.dgcUniform.Name = "dgcUniform"
        Me.dgcUniform.Size = New System.Drawing.Size(1060, 379)
        Me.dgcUniform.TabIndex = 3
        Me.dgcUniform.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvUniform})
        '
        'dgvUniform
        '
        Me.dgvUniform.GridControl = Me.dgcUniform
        Me.dgvUniform.Name = "dgvUniform"
        '
        'pageAcciInsur
        '
        Me.pageAcciInsur.Controls.Add(Me.dgcAcciInsur)
        Me.pageAcciInsur.Name = "pageAcciInsur"
        Me.pageAcciInsur.Size = New System.Drawing.Size(1060, 379)
        Me.pageAcciInsur.Text = "Bảo hiểm TN"
        Me.pageAcciInsur.Tooltip = "Liability Insurance"
        '
        'dgcAcciInsur
        '
        Me.dgcAcciInsur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcAcciInsur.Location = New System.Drawing.Point(0, 0)
        Me.dgcAcciInsur.MainView = Me.dgvAcciInsur
        Me.dgcAcciInsur.Name = "dgcAcciInsur"
        Me.dgcAcciInsur.Size = New System.Drawing.Size(1060, 379)
        Me.dgcAcciInsur.TabIndex = 5
        Me.dgcAcciInsur.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvAcciInsur})
        '
        'dgvAcciInsur
        '
        Me.dgvAcciInsur.GridControl = Me.dgcAcciInsur
        Me.dgvAcciInsur.Name = "dgvAcciInsur"
        '
        'pageAcciHist
        '
        Me.pageAcciHist.Controls.Add(Me.dgcAcciHist)
        Me.pageAcciHist.Name = "pageAcciHist"
        Me.pageAcciHist.Size = New System.Drawing.Size(1060, 379)
        Me.pageAcciHist.Text = "Tai nạn"
        '
        'dgcAcciHist
        '
        Me.dgcAcciHist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcAcciHist.Location = New System.Drawing.Point(0, 0)
        Me.dgcAcciHist.MainView = Me.dgvAcciHist
        Me.dgcAcciHist.Name = "dgcAcciHist"
        Me.dgcAcciHist.Size = New System.Drawing.Size(1060, 379)
        Me.dgcAcciHist.TabIndex = 6
        Me.dgcAcciHist.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvAcciHist})
        '
        'dgvAcciHist
        '
        Me.dgvAcciHist.GridControl = Me.dgcAcciHist
        Me.dgvAcciHist.Name = "dgvAcciHist"
        '
        'pageHealth
        '
        Me.pageHealth.Controls.Add(Me.dgcHealth)
        Me.pageHealth.Name = "pageHealth"
        Me.pageHealth.Size = New System.Drawing.Size(1060, 379)
        Me.pageHealth.Text = "Thẻ BHYT"
        '
        'dgcHealth
        '
        Me.dgcHealth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcHealth.Location = New System.Drawing.Point(0, 0)
        Me.dgcHealth.MainView = Me.dgvHealth
        Me.dgcHealth.Name = "dgcHealth"
        Me.dgcHealth.Size = New System.Drawing.Size(1060, 379)
        Me.dgcHealth.TabIndex = 6
        Me.dgcHealth.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvHealth})
        '
        'dgvHealth
        '
        Me.dgvHealth.GridControl = Me.dgcHealth
        Me.dgvHealth.Name = "dgvHealth"
        '
        'pageFamily
        '
        Me.pageFamily.Controls.Add(Me.dgcFamily)
        Me.pageFamily.Name = "pageFamily"
        Me.pageFamily.Size = New System.Drawing.Size(1060, 379)
        Me.pageFamily.Text = "Gia đình"
        '
        'dgcFamily
        '
        Me.dgcFamily.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcFamily.Location = New System.Drawing.Point(0, 0)
        Me.dgcFamily.MainView = Me.dgvFamily
        Me.dgcFamily.Name = "dgcFamily"
        Me.dgcFamily.Size = New System.Drawing.Size(1060, 379)
        Me.dgcFamily.TabIndex = 4
        Me.dgcFamily.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvFamily})
        '
        'dgvFamily
        '
        Me.dgvFamily.GridControl = Me.dgcFamily
        Me.dgvFamily.Name = "dgvFamily"
        '
        'pageEdu
        '
        Me.pageEdu.Controls.Add(Me.dgcEdu)
        Me.pageEdu.Name = "pageEdu"
        Me.pageEdu.Size = New System.Drawing.Size(1060, 379)
        Me.pageEdu.Text = "Học vấn"
        '
        'dgcEdu
        '
        Me.dgcEdu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcEdu.Location = New System.Drawing.Point(0, 0)
        Me.dgcEdu.MainView = Me.dgvEdu
        Me.dgcEdu.Name = "dgcEdu"
        Me.dgcEdu.Size = New System.Drawing.Size(1060, 379)
        Me.dgcEdu.TabIndex = 2
        Me.dgcEdu.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvEdu})
        '
        'dgvEdu
        '
        Me.dgvEdu.GridControl = Me.dgcEdu
        Me.dgvEdu.Name = "dgvEdu"
        '
        'pageExp
        '
        Me.pageExp.Controls.Add(Me.dgcExp)
        Me.pageExp.Name = "pageExp"
        Me.pageExp.Size = New System.Drawing.Size(1060, 379)
        Me.pageExp.Text = "Kinh nghiệm"
        '
        'dgcExp
        '
        Me.dgcExp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcExp.Location = New System.Drawing.Point(0, 0)
        Me.dgcExp.MainView = Me.dgvExp
        Me.dgcExp.Name = "dgcExp"
        Me.dgcExp.Size = New System.Drawing.Size(1060, 379)
        Me.dgcExp.TabIndex = 1
        Me.dgcExp.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvExp})
        '
        'dgvExp
        '
        Me.dgvExp.GridControl = Me.dgcExp
        Me.dgvExp.Name = "dgvExp"
        '
        'pageAddr
        '
        Me.pageAddr.Controls.Add(Me.dgcAddr)
        Me.pageAddr.Name = "pageAddr"
        Me.pageAddr.Size = New System.Drawing.Size(1060, 379)
        Me.pageAddr.Text = "Địa chỉ liên hệ"
        '
        'dgcAddr
        '
        Me.dgcAddr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcAddr.Location = New System.Drawing.Point(0, 0)
        Me.dgcAddr.MainView = Me.dgvAddr
        Me.dgcAddr.Name = "dgcAddr"
        Me.dgcAddr.Size = New System.Drawing.Size(1060, 379)
        Me.dgcAddr.TabIndex = 3
        Me.dgcAddr.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvAddr})
        '
        'dgvAddr
        '
        Me.dgvAddr.GridControl = Me.dgcAddr
        Me.dgvAddr.Name = "dgvAddr"
        '
        'pageBank
        '
        Me.pageBank.Controls.Add(Me.dgcBank)
        Me.pageBank.Name = "pageBank"
        Me.pageBank.Size = New System.Drawing.Size(1060, 379)
        Me.pageBank.Text = "Tài khoản"
        Me.pageBank.Tooltip = "Tài khoản ngân hàng để chuyển lương"
        '
        'dgcBank
        '
        Me.dgcBank.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcBank.Location = New System.Drawing.Point(0, 0)
        Me.dgcBank.MainView = Me.dgvBank
        Me.dgcBank.Name = "dgcBank"
        Me.dgcBank.Size = New System.Drawing.Size(1060, 379)
        Me.dgcBank.TabIndex = 5
        Me.dgcBank.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvBank})
        '
        'dgvBank
        '
        Me.dgvBank.GridControl = Me.dgcBank
        Me.dgvBank.Name = "dgvBank"
        '
        'pageMode
        '
        Me.pageMode.Controls.Add(Me.dgcMode)
        Me.pageMode.Name = "pageMode"
        Me.pageMode.Size = New System.Drawing.Size(1060, 379)
        Me.pageMode.Text = "Chế độ khác"
        '
        'dgcMode
        '
        Me.dgcMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcMode.Location = New System.Drawing.Point(0, 0)
        Me.dgcMode.MainView = Me.dgvMode
        Me.dgcMode.Name = "dgcMode"
        Me.dgcMode.Size = New System.Drawing.Size(1060, 379)
        Me.dgcMode.TabIndex = 5
        Me.dgcMode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvMode})
        '
        'dgvMode
        '
        Me.dgvMode.GridControl = Me.dgcMode
        Me.dgvMode.Name = "dgvMode"
        '
        'pageQuit
        '
        Me.pageQuit.Controls.Add(Me.dgcQuit)
        Me.pageQuit.Name = "pageQuit"
        Me.pageQuit.Size = New System.Drawing.Size(1060, 379)
        Me.pageQuit.Text = "Nghỉ việc"
        '
        'dgcQuit
        '
        Me.dgcQuit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcQuit.Location = New System.Drawing.Point(0, 0)
        Me.dgcQuit.MainView = Me.dgvQuit
        Me.dgcQuit.Name = "dgcQuit"
        Me.dgcQuit.Size = New System.Drawing.Size(1060, 379)
        Me.dgcQuit.TabIndex = 4
        Me.dgcQuit.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvQuit})
        '
        'dgvQuit
        '
        Me.dgvQuit.GridControl = Me.dgcQuit
        Me.dgvQuit.Name = "dgvQuit"
        '
        'tabCommon
        '
        Me.tabCommon.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tabCommon.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabCommon.Location = New System.Drawing.Point(1, 1)
        Me.tabCommon.Margin = New System.Windows.Forms.Padding(0)
        Me.tabCommon.MultiLine = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabCommon.Name = "tabCommon"
        Me.tabCommon.RightToLeftLayout = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabCommon.SelectedTabPage = Me.pageInfo
        Me.tabCommon.Size = New System.Drawing.Size(1062, 208)
        Me.tabCommon.TabIndex = 0
        Me.tabCommon.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageInfo, Me.pageRemark})
        '
        'pageInfo
        '
        Me.pageInfo.AutoScroll = True
        Me.pageInfo.Controls.Add(Me.txtInsurCode)
        Me.pageInfo.Controls.Add(Me.JS_Label7)
        Me.pageInfo.Controls.Add(Me.cldInsurDate)
        Me.pageInfo.Controls.Add(Me.JS_Label2)
        Me.pageInfo.Controls.Add(Me.JS_Label1)
        Me.pageInfo.Controls.Add(Me.cmbAcademicID)
        Me.pageInfo.Controls.Add(Me.chkIsQuited)
        Me.pageInfo.Controls.Add(Me.chkIsLocked)
        Me.pageInfo.Controls.Add(Me.txtEmpID)
        Me.pageInfo.Controls.Add(Me.cldJoinDate)
        Me.pageInfo.Controls.Add(Me.cldEnterDate)
        Me.pageInfo.Controls.Add(Me.cldIDDate)
        Me.pageInfo.Controls.Add(Me.LabelControl26)
        Me.pageInfo.Controls.Add(Me.LabelControl25)
        Me.pageInfo.Controls.Add(Me.nudWeight)
        Me.pageInfo.Controls.Add(Me.nudHeight)
        Me.pageInfo.Controls.Add(Me.LabelControl24)
        Me.pageInfo.Controls.Add(Me.LabelControl23)
        Me.pageInfo.Controls.Add(Me.txtHealth)
        Me.pageInfo.Controls.Add(Me.LabelControl22)
        Me.pageInfo.Controls.Add(Me.txtO_Email)
        Me.pageInfo.Controls.Add(Me.LabelControl20)
        Me.pageInfo.Controls.Add(Me.txtO_Tel)
        Me.pageInfo.Controls.Add(Me.LabelControl21)
        Me.pageInfo.Controls.Add(Me.txtP_Facebook)
        Me.pageInfo.Controls.Add(Me.LabelControl17)
        Me.pageInfo.Controls.Add(Me.txtP_Email)
        Me.pageInfo.Controls.Add(Me.LabelControl8)
        Me.pageInfo.Controls.Add(Me.txtP_Mobile)
        Me.pageInfo.Controls.Add(Me.LabelControl7)
        Me.pageInfo.Controls.Add(Me.LabelControl6)
        Me.pageInfo.Controls.Add(Me.cmbNationID)
        Me.pageInfo.Controls.Add(Me.LabelControl4)
        Me.pageInfo.Controls.Add(Me.cmbReligionID)
        Me.pageInfo.Controls.Add(Me.LabelControl3)
        Me.pageInfo.Controls.Add(Me.cmbEthnicID)
        Me.pageInfo.Controls.Add(Me.LabelControl1)
        Me.pageInfo.Controls.Add(Me.cmbMaritalID)
        Me.pageInfo.Controls.Add(Me.txtIDPlace)
        Me.pageInfo.Controls.Add(Me.LabelControl15)
        Me.pageInfo.Controls.Add(Me.LabelControl14)
        Me.pageInfo.Controls.Add(Me.txtIDCard)
        Me.pageInfo.Controls.Add(Me.LabelControl13)
        Me.pageInfo.Controls.Add(Me.txtTaxCode)
        Me.pageInfo.Controls.Add(Me.LabelControl12)
        Me.pageInfo.Controls.Add(Me.cmbBirthPlaceID)
        Me.pageInfo.Controls.Add(Me.LabelControl11)
        Me.pageInfo.Controls.Add(Me.txtPermanentAddr)
        Me.pageInfo.Controls.Add(Me.LabelControl10)
        Me.pageInfo.Controls.Add(Me.LabelControl5)
        Me.pageInfo.Controls.Add(Me.picAvatar)
        Me.pageInfo.Controls.Add(Me.cldBirthDay)
        Me.pageInfo.Controls.Add(Me.LabelControl9)
        Me.pageInfo.Controls.Add(Me.cmbSexID)
        Me.pageInfo.Controls.Add(Me.txtEmpName)
        Me.pageInfo.Controls.Add(Me.LabelControl2)
        Me.pageInfo.Controls.Add(Me.lbProjectID)
        Me.pageInfo.Controls.Add(Me.txtSexName)
        Me.pageInfo.Controls.Add(Me.txtEmpRowID)
        Me.pageInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.pageInfo.Name = "pageInfo"
        Me.pageInfo.Padding = New System.Windows.Forms.Padding(1)
        Me.pageInfo.Size = New System.Drawing.Size(1060, 182)
        Me.pageInfo.Text = "Thông tin chung"
        '
        'cldInsurDate
        '
        Me.cldInsurDate.EditValue = New Date(2016, 6, 30, 0, 0, 0, 0)
        Me.cldInsurDate.EnterMoveNextControl = True
        Me.cldInsurDate.IsCanEdit = True
        Me.cldInsurDate.Location = New System.Drawing.Point(463, 148)
        Me.cldInsurDate.Name = "cldInsurDate"
        Me.cldInsurDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldInsurDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldInsurDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldInsurDate.Size = New System.Drawing.Size(100, 20)
        Me.cldInsurDate.TabIndex = 27
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(338, 151)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(123, 14)
        Me.JS_Label2.TabIndex = 26
        Me.JS_Label2.Text = "Ngày tham gia b.hiểm:"
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(407, 105)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(50, 14)
        Me.JS_Label1.TabIndex = 18
        Me.JS_Label1.Text = "Trình độ:"
        '
        'cmbAcademicID
        '
        Me.cmbAcademicID.EditValue = ""
        Me.cmbAcademicID.EnterMoveNextControl = True
        Me.cmbAcademicID.IsCanEdit = True
        Me.cmbAcademicID.IsMenuHide = False
        Me.cmbAcademicID.Location = New System.Drawing.Point(463, 102)
        Me.cmbAcademicID.Name = "cmbAcademicID"
        Me.cmbAcademicID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbAcademicID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbAcademicID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbAcademicID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbAcademicID.Properties.MaxLength = 5
        Me.cmbAcademicID.Properties.NullText = ""
        Me.cmbAcademicID.Size = New System.Drawing.Size(100, 20)
        Me.cmbAcademicID.TabIndex = 19
        Me.cmbAcademicID.ToolTip = "Trình độ học vấn"
        '
        'chkIsQuited
        '
        Me.chkIsQuited.Enabled = False
        Me.chkIsQuited.EnterMoveNextControl = True
        Me.chkIsQuited.IsCanEdit = False
        Me.chkIsQuited.Location = New System.Drawing.Point(517, 33)
        Me.chkIsQuited.Name = "chkIsQuited"
        Me.chkIsQuited.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsQuited.Properties.Appearance.Options.UseFont = True
        Me.chkIsQuited.Properties.AutoHeight = False
        Me.chkIsQuited.Properties.AutoWidth = True
        Me.chkIsQuited.Properties.Caption = "Nghỉ"
        Me.chkIsQuited.Size = New System.Drawing.Size(47, 20)
        Me.chkIsQuited.TabIndex = 9
        Me.chkIsQuited.ToolTip = "Nhân viên đã nghỉ việc"
        Me.chkIsQuited.Value = 0
        '
        'chkIsLocked
        '
        Me.chkIsLocked.Enabled = False
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = False
        Me.chkIsLocked.Location = New System.Drawing.Point(463, 33)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsLocked.Properties.Appearance.Options.UseFont = True
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(50, 20)
        Me.chkIsLocked.TabIndex = 8
        Me.chkIsLocked.ToolTip = "Mã đã khóa."
        Me.chkIsLocked.Value = 0
        '
        'txtEmpID
        '
        Me.txtEmpID.EditValue = ""
        Me.txtEmpID.EnterMoveNextControl = True
        Me.txtEmpID.IsASCII = True
        Me.txtEmpID.IsCanEdit = True
        Me.txtEmpID.Location = New System.Drawing.Point(227, 10)
        Me.txtEmpID.Name = "txtEmpID"
        Me.txtEmpID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Up)})
        Me.txtEmpID.Size = New System.Drawing.Size(120, 20)
        Me.txtEmpID.TabIndex = 2
        '
        'cldJoinDate
        '
        Me.cldJoinDate.EditValue = New Date(2016, 6, 30, 0, 0, 0, 0)
        Me.cldJoinDate.EnterMoveNextControl = True
        Me.cldJoinDate.IsCanEdit = True
        Me.cldJoinDate.Location = New System.Drawing.Point(227, 148)
        Me.cldJoinDate.Name = "cldJoinDate"
        Me.cldJoinDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldJoinDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldJoinDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldJoinDate.Size = New System.Drawing.Size(100, 20)
        Me.cldJoinDate.TabIndex = 25
        '
        'cldEnterDate
        '
        Me.cldEnterDate.EditValue = New Date(2016, 6, 30, 0, 0, 0, 0)
        Me.cldEnterDate.EnterMoveNextControl = True
        Me.cldEnterDate.IsCanEdit = True
        Me.cldEnterDate.Location = New System.Drawing.Point(227, 125)
        Me.cldEnterDate.Name = "cldEnterDate"
        Me.cldEnterDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldEnterDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldEnterDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldEnterDate.Size = New System.Drawing.Size(100, 20)
        Me.cldEnterDate.TabIndex = 21
        '
        'cldIDDate
        '
        Me.cldIDDate.EditValue = New Date(2016, 6, 30, 0, 0, 0, 0)
        Me.cldIDDate.EnterMoveNextControl = True
        Me.cldIDDate.IsCanEdit = True
        Me.cldIDDate.Location = New System.Drawing.Point(463, 79)
        Me.cldIDDate.Name = "cldIDDate"
        Me.cldIDDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldIDDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldIDDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldIDDate.Size = New System.Drawing.Size(100, 20)
        Me.cldIDDate.TabIndex = 15
        '
        'LabelControl26
        '
        Me.LabelControl26.Location = New System.Drawing.Point(145, 151)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(81, 14)
        Me.LabelControl26.TabIndex = 24
        Me.LabelControl26.Text = "Ngày gia nhập:"
        '
        'LabelControl25
        '
        Me.LabelControl25.Location = New System.Drawing.Point(145, 128)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(76, 14)
        Me.LabelControl25.TabIndex = 20
        Me.LabelControl25.Text = "Ngày vào làm:"
        '
        'nudWeight
        '
        Me.nudWeight.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudWeight.EnterMoveNextControl = True
        Me.nudWeight.FormatString = "N0"
        Me.nudWeight.IsCanEdit = True
        Me.nudWeight.Location = New System.Drawing.Point(991, 148)
        Me.nudWeight.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWeight.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudWeight.Name = "nudWeight"
        Me.nudWeight.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudWeight.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudWeight.Properties.Appearance.Options.UseFont = True
        Me.nudWeight.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudWeight.Properties.DisplayFormat.FormatString = "N0"
        Me.nudWeight.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWeight.Properties.EditFormat.FormatString = "N0"
        Me.nudWeight.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWeight.Properties.ShowCloseButton = True
        Me.nudWeight.Size = New System.Drawing.Size(50, 20)
        Me.nudWeight.TabIndex = 57
        '
        'nudHeight
        '
        Me.nudHeight.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudHeight.EnterMoveNextControl = True
        Me.nudHeight.FormatString = "N0"
        Me.nudHeight.IsCanEdit = True
        Me.nudHeight.Location = New System.Drawing.Point(847, 148)
        Me.nudHeight.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudHeight.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudHeight.Name = "nudHeight"
        Me.nudHeight.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudHeight.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudHeight.Properties.Appearance.Options.UseFont = True
        Me.nudHeight.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudHeight.Properties.DisplayFormat.FormatString = "N0"
        Me.nudHeight.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudHeight.Properties.EditFormat.FormatString = "N0"
        Me.nudHeight.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudHeight.Properties.ShowCloseButton = True
        Me.nudHeight.Size = New System.Drawing.Size(50, 20)
        Me.nudHeight.TabIndex = 55
        '
        'LabelControl24
        '
        Me.LabelControl24.Location = New System.Drawing.Point(903, 151)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(82, 14)
        Me.LabelControl24.TabIndex = 56
        Me.LabelControl24.Text = "Cân nặng (kg):"
        '
        'LabelControl23
        '
        Me.LabelControl23.Location = New System.Drawing.Point(756, 151)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl23.TabIndex = 54
        Me.LabelControl23.Text = "Chiều cao (cm):"
        '
        'txtHealth
        '
        Me.txtHealth.EditValue = ""
        Me.txtHealth.EnterMoveNextControl = True
        Me.txtHealth.IsASCII = False
        Me.txtHealth.IsCanEdit = True
        Me.txtHealth.Location = New System.Drawing.Point(825, 125)
        Me.txtHealth.Name = "txtHealth"
        Me.txtHealth.Properties.MaxLength = 250
        Me.txtHealth.Size = New System.Drawing.Size(216, 20)
        Me.txtHealth.TabIndex = 53
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(756, 128)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl22.TabIndex = 52
        Me.LabelControl22.Text = "Sức khỏe:"
        '
        'txtO_Email
        '
        Me.txtO_Email.EditValue = ""
        Me.txtO_Email.EnterMoveNextControl = True
        Me.txtO_Email.IsASCII = False
        Me.txtO_Email.IsCanEdit = True
        Me.txtO_Email.Location = New System.Drawing.Point(825, 33)
        Me.txtO_Email.Name = "txtO_Email"
        Me.txtO_Email.Properties.MaxLength = 100
        Me.txtO_Email.Size = New System.Drawing.Size(216, 20)
        Me.txtO_Email.TabIndex = 45
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(756, 36)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(52, 14)
        Me.LabelControl20.TabIndex = 44
        Me.LabelControl20.Text = "Email cty:"
        '
        'txtO_Tel
        '
        Me.txtO_Tel.EditValue = ""
        Me.txtO_Tel.EnterMoveNextControl = True
        Me.txtO_Tel.IsASCII = False
        Me.txtO_Tel.IsCanEdit = True
        Me.txtO_Tel.Location = New System.Drawing.Point(825, 10)
        Me.txtO_Tel.Name = "txtO_Tel"
        Me.txtO_Tel.Properties.MaxLength = 100
        Me.txtO_Tel.Size = New System.Drawing.Size(216, 20)
        Me.txtO_Tel.TabIndex = 43
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(756, 13)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(64, 14)
        Me.LabelControl21.TabIndex = 42
        Me.LabelControl21.Text = "Đ.thoại cty:"
        '
        'txtP_Facebook
        '
        Me.txtP_Facebook.EditValue = ""
        Me.txtP_Facebook.EnterMoveNextControl = True
        Me.txtP_Facebook.IsASCII = False
        Me.txtP_Facebook.IsCanEdit = True
        Me.txtP_Facebook.Location = New System.Drawing.Point(825, 102)
        Me.txtP_Facebook.Name = "txtP_Facebook"
        Me.txtP_Facebook.Properties.MaxLength = 100
        Me.txtP_Facebook.Size = New System.Drawing.Size(216, 20)
        Me.txtP_Facebook.TabIndex = 51
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(756, 105)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl17.TabIndex = 50
        Me.LabelControl17.Text = "Facebook:"
        '
        'txtP_Email
        '
        Me.txtP_Email.EditValue = ""
        Me.txtP_Email.EnterMoveNextControl = True
        Me.txtP_Email.IsASCII = False
        Me.txtP_Email.IsCanEdit = True
        Me.txtP_Email.Location = New System.Drawing.Point(825, 79)
        Me.txtP_Email.Name = "txtP_Email"
        Me.txtP_Email.Properties.MaxLength = 100
        Me.txtP_Email.Size = New System.Drawing.Size(216, 20)
        Me.txtP_Email.TabIndex = 49
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(756, 82)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(62, 14)
        Me.LabelControl8.TabIndex = 48
        Me.LabelControl8.Text = "Email riêng:"
        '
        'txtP_Mobile
        '
        Me.txtP_Mobile.EditValue = ""
        Me.txtP_Mobile.EnterMoveNextControl = True
        Me.txtP_Mobile.IsASCII = False
        Me.txtP_Mobile.IsCanEdit = True
        Me.txtP_Mobile.Location = New System.Drawing.Point(825, 56)
        Me.txtP_Mobile.Name = "txtP_Mobile"
        Me.txtP_Mobile.Properties.MaxLength = 100
        Me.txtP_Mobile.Size = New System.Drawing.Size(216, 20)
        Me.txtP_Mobile.TabIndex = 47
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(756, 59)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl7.TabIndex = 46
        Me.LabelControl7.Text = "Di động:"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(575, 82)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(57, 14)
        Me.LabelControl6.TabIndex = 34
        Me.LabelControl6.Text = "Quốc tịch:"
        '
        'cmbNationID
        '
        Me.cmbNationID.EditValue = ""
        Me.cmbNationID.EnterMoveNextControl = True
        Me.cmbNationID.IsCanEdit = True
        Me.cmbNationID.IsMenuHide = False
        Me.cmbNationID.Location = New System.Drawing.Point(644, 79)
        Me.cmbNationID.Name = "cmbNationID"
        Me.cmbNationID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbNationID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbNationID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbNationID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbNationID.Properties.MaxLength = 5
        Me.cmbNationID.Properties.NullText = ""
        Me.cmbNationID.Size = New System.Drawing.Size(100, 20)
        Me.cmbNationID.TabIndex = 35
        Me.cmbNationID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(575, 151)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(52, 14)
        Me.LabelControl4.TabIndex = 40
        Me.LabelControl4.Text = "Tôn giáo:"
        '
        'cmbReligionID
        '
        Me.cmbReligionID.EditValue = ""
        Me.cmbReligionID.EnterMoveNextControl = True
        Me.cmbReligionID.IsCanEdit = True
        Me.cmbReligionID.IsMenuHide = False
        Me.cmbReligionID.Location = New System.Drawing.Point(644, 148)
        Me.cmbReligionID.Name = "cmbReligionID"
        Me.cmbReligionID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbReligionID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbReligionID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbReligionID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbReligionID.Properties.MaxLength = 5
        Me.cmbReligionID.Properties.NullText = ""
        Me.cmbReligionID.Size = New System.Drawing.Size(100, 20)
        Me.cmbReligionID.TabIndex = 41
        Me.cmbReligionID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(575, 128)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(47, 14)
        Me.LabelControl3.TabIndex = 38
        Me.LabelControl3.Text = "Dân tộc:"
        '
        'cmbEthnicID
        '
        Me.cmbEthnicID.EditValue = ""
        Me.cmbEthnicID.EnterMoveNextControl = True
        Me.cmbEthnicID.IsCanEdit = True
        Me.cmbEthnicID.IsMenuHide = False
        Me.cmbEthnicID.Location = New System.Drawing.Point(644, 125)
        Me.cmbEthnicID.Name = "cmbEthnicID"
        Me.cmbEthnicID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbEthnicID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbEthnicID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbEthnicID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbEthnicID.Properties.MaxLength = 5
        Me.cmbEthnicID.Properties.NullText = ""
        Me.cmbEthnicID.Size = New System.Drawing.Size(100, 20)
        Me.cmbEthnicID.TabIndex = 39
        Me.cmbEthnicID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(575, 105)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl1.TabIndex = 36
        Me.LabelControl1.Text = "Tình trạng:"
        '
        'cmbMaritalID
        '
        Me.cmbMaritalID.EditValue = ""
        Me.cmbMaritalID.EnterMoveNextControl = True
        Me.cmbMaritalID.IsCanEdit = True
        Me.cmbMaritalID.IsMenuHide = False
        Me.cmbMaritalID.Location = New System.Drawing.Point(644, 102)
        Me.cmbMaritalID.Name = "cmbMaritalID"
        Me.cmbMaritalID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbMaritalID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbMaritalID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbMaritalID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbMaritalID.Properties.MaxLength = 5
        Me.cmbMaritalID.Properties.NullText = ""
        Me.cmbMaritalID.Size = New System.Drawing.Size(100, 20)
        Me.cmbMaritalID.TabIndex = 37
        Me.cmbMaritalID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'txtIDPlace
        '
        Me.txtIDPlace.EditValue = ""
        Me.txtIDPlace.EnterMoveNextControl = True
        Me.txtIDPlace.IsASCII = False
        Me.txtIDPlace.IsCanEdit = True
        Me.txtIDPlace.Location = New System.Drawing.Point(227, 102)
        Me.txtIDPlace.Name = "txtIDPlace"
        Me.txtIDPlace.Properties.MaxLength = 250
        Me.txtIDPlace.Size = New System.Drawing.Size(174, 20)
        Me.txtIDPlace.TabIndex = 17
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(145, 105)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(44, 14)
        Me.LabelControl15.TabIndex = 16
        Me.LabelControl15.Text = "Nơi cấp:"
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(407, 82)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(54, 14)
        Me.LabelControl14.TabIndex = 14
        Me.LabelControl14.Text = "Ngày cấp:"
        '
        'txtIDCard
        '
        Me.txtIDCard.EditValue = ""
        Me.txtIDCard.EnterMoveNextControl = True
        Me.txtIDCard.IsASCII = True
        Me.txtIDCard.IsCanEdit = True
        Me.txtIDCard.Location = New System.Drawing.Point(227, 79)
        Me.txtIDCard.Name = "txtIDCard"
        Me.txtIDCard.Properties.MaxLength = 15
        Me.txtIDCard.Size = New System.Drawing.Size(174, 20)
        Me.txtIDCard.TabIndex = 13
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(145, 82)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(54, 14)
        Me.LabelControl13.TabIndex = 12
        Me.LabelControl13.Text = "Số CMND:"
        '
        'txtTaxCode
        '
        Me.txtTaxCode.EditValue = ""
        Me.txtTaxCode.EnterMoveNextControl = True
        Me.txtTaxCode.IsASCII = True
        Me.txtTaxCode.IsCanEdit = True
        Me.txtTaxCode.Location = New System.Drawing.Point(644, 10)
        Me.txtTaxCode.Name = "txtTaxCode"
        Me.txtTaxCode.Properties.MaxLength = 15
        Me.txtTaxCode.Size = New System.Drawing.Size(100, 20)
        Me.txtTaxCode.TabIndex = 29
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(575, 13)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl12.TabIndex = 28
        Me.LabelControl12.Text = "Mã số thuế:"
        '
        'cmbBirthPlaceID
        '
        Me.cmbBirthPlaceID.EditValue = ""
        Me.cmbBirthPlaceID.EnterMoveNextControl = True
        Me.cmbBirthPlaceID.IsCanEdit = True
        Me.cmbBirthPlaceID.IsMenuHide = False
        Me.cmbBirthPlaceID.Location = New System.Drawing.Point(644, 56)
        Me.cmbBirthPlaceID.Name = "cmbBirthPlaceID"
        Me.cmbBirthPlaceID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBirthPlaceID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBirthPlaceID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBirthPlaceID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBirthPlaceID.Properties.MaxLength = 5
        Me.cmbBirthPlaceID.Properties.NullText = ""
        Me.cmbBirthPlaceID.Size = New System.Drawing.Size(100, 20)
        Me.cmbBirthPlaceID.TabIndex = 33
        Me.cmbBirthPlaceID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(575, 59)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl11.TabIndex = 32
        Me.LabelControl11.Text = "Nơi sinh:"
        '
        'txtPermanentAddr
        '
        Me.txtPermanentAddr.EditValue = ""
        Me.txtPermanentAddr.EnterMoveNextControl = True
        Me.txtPermanentAddr.IsASCII = False
        Me.txtPermanentAddr.IsCanEdit = True
        Me.txtPermanentAddr.Location = New System.Drawing.Point(227, 56)
        Me.txtPermanentAddr.Name = "txtPermanentAddr"
        Me.txtPermanentAddr.Properties.MaxLength = 250
        Me.txtPermanentAddr.Size = New System.Drawing.Size(336, 20)
        Me.txtPermanentAddr.TabIndex = 11
        Me.txtPermanentAddr.ToolTip = "Địa chỉ đăng ký hộ khẩu"
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(145, 59)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(67, 14)
        Me.LabelControl10.TabIndex = 10
        Me.LabelControl10.Text = "Đ.chỉ th.trú:"
        Me.LabelControl10.ToolTip = "Địa chỉ đăng ký hộ khẩu"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(353, 13)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(48, 14)
        Me.LabelControl5.TabIndex = 3
        Me.LabelControl5.Text = "Giới tính:"
        '
        'picAvatar
        '
        Me.picAvatar.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAvatar.Location = New System.Drawing.Point(14, 10)
        Me.picAvatar.Name = "picAvatar"
        Me.picAvatar.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.picAvatar.Properties.Appearance.Options.UseBackColor = True
        Me.picAvatar.Properties.ContextMenuStrip = Me.mnuPic
        Me.picAvatar.Properties.ReadOnly = True
        Me.picAvatar.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.picAvatar.Properties.ShowMenu = False
        Me.picAvatar.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picAvatar.Size = New System.Drawing.Size(120, 160)
        Me.picAvatar.TabIndex = 0
        '
        'mnuPic
        '
        Me.mnuPic.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAdd, Me.mnuDel, Me.mnuZoom})
        Me.mnuPic.Name = "mnuPic"
        Me.mnuPic.Size = New System.Drawing.Size(134, 70)
        '
        'mnuAdd
        '
        Me.mnuAdd.Image = My.Resources.Resources.Notes2
        Me.mnuAdd.Name = "mnuAdd"
        Me.mnuAdd.Size = New System.Drawing.Size(133, 22)
        Me.mnuAdd.Text = "Chọn hình"
        '
        'mnuDel
        '
        Me.mnuDel.Image = My.Resources.Resources.Notes2
        Me.mnuDel.Name = "mnuDel"
        Me.mnuDel.Size = New System.Drawing.Size(133, 22)
        Me.mnuDel.Text = "Xóa hình"
        '
        'mnuZoom
        '
        Me.mnuZoom.Image = My.Resources.Resources.Notes2
        Me.mnuZoom.Name = "mnuZoom"
        Me.mnuZoom.Size = New System.Drawing.Size(133, 22)
        Me.mnuZoom.Text = "Zoom hình"
        '
        'cldBirthDay
        '
        Me.cldBirthDay.EditValue = New Date(2016, 6, 30, 0, 0, 0, 0)
        Me.cldBirthDay.EnterMoveNextControl = True
        Me.cldBirthDay.IsCanEdit = True
        Me.cldBirthDay.Location = New System.Drawing.Point(644, 33)
        Me.cldBirthDay.Name = "cldBirthDay"
        Me.cldBirthDay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldBirthDay.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldBirthDay.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldBirthDay.Size = New System.Drawing.Size(100, 20)
        Me.cldBirthDay.TabIndex = 31
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(575, 36)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl9.TabIndex = 30
        Me.LabelControl9.Text = "Ngày sinh:"
        '
        'cmbSexID
        '
        Me.cmbSexID.EditValue = ""
        Me.cmbSexID.EnterMoveNextControl = True
        Me.cmbSexID.IsCanEdit = True
        Me.cmbSexID.IsMenuHide = False
        Me.cmbSexID.Location = New System.Drawing.Point(407, 10)
        Me.cmbSexID.Name = "cmbSexID"
        Me.cmbSexID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSexID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSexID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbSexID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbSexID.Properties.MaxLength = 5
        Me.cmbSexID.Properties.NullText = ""
        Me.cmbSexID.Size = New System.Drawing.Size(50, 20)
        Me.cmbSexID.TabIndex = 4
        Me.cmbSexID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'txtEmpName
        '
        Me.txtEmpName.EditValue = ""
        Me.txtEmpName.EnterMoveNextControl = True
        Me.txtEmpName.IsASCII = False
        Me.txtEmpName.IsCanEdit = True
        Me.txtEmpName.Location = New System.Drawing.Point(227, 33)
        Me.txtEmpName.Name = "txtEmpName"
        Me.txtEmpName.Properties.MaxLength = 250
        Me.txtEmpName.Size = New System.Drawing.Size(230, 20)
        Me.txtEmpName.TabIndex = 7
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(144, 36)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl2.TabIndex = 6
        Me.LabelControl2.Text = "Họ và tên:"
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(144, 13)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(76, 14)
        Me.lbProjectID.TabIndex = 1
        Me.lbProjectID.Text = "Mã nhân viên:"
        '
        'txtSexName
        '
        Me.txtSexName.EditValue = ""
        Me.txtSexName.Enabled = False
        Me.txtSexName.EnterMoveNextControl = True
        Me.txtSexName.IsASCII = False
        Me.txtSexName.IsCanEdit = False
        Me.txtSexName.Location = New System.Drawing.Point(463, 10)
        Me.txtSexName.Name = "txtSexName"
        Me.txtSexName.Properties.MaxLength = 200
        Me.txtSexName.Size = New System.Drawing.Size(100, 20)
        Me.txtSexName.TabIndex = 5
        '
        'txtEmpRowID
        '
        Me.txtEmpRowID.EditValue = ""
        Me.txtEmpRowID.Enabled = False
        Me.txtEmpRowID.EnterMoveNextControl = True
        Me.txtEmpRowID.IsASCII = False
        Me.txtEmpRowID.IsCanEdit = True
        Me.txtEmpRowID.Location = New System.Drawing.Point(45, 82)
        Me.txtEmpRowID.Name = "txtEmpRowID"
        Me.txtEmpRowID.Properties.MaxLength = 20
        Me.txtEmpRowID.Properties.ReadOnly = True
        Me.txtEmpRowID.Size = New System.Drawing.Size(53, 20)
        Me.txtEmpRowID.TabIndex = 1
        Me.txtEmpRowID.TabStop = False
        '
        'pageRemark
        '
        Me.pageRemark.Controls.Add(Me.txtIntroducedby)
        Me.pageRemark.Controls.Add(Me.JS_Label6)
        Me.pageRemark.Controls.Add(Me.txtSizeTrousers)
        Me.pageRemark.Controls.Add(Me.JS_Label3)
        Me.pageRemark.Controls.Add(Me.txtSizeShirt)
        Me.pageRemark.Controls.Add(Me.JS_Label4)
        Me.pageRemark.Controls.Add(Me.txtSizeShoes)
        Me.pageRemark.Controls.Add(Me.JS_Label5)
        Me.pageRemark.Controls.Add(Me.txtRemark)
        Me.pageRemark.Controls.Add(Me.LabelControl19)
        Me.pageRemark.Name = "pageRemark"
        Me.pageRemark.Size = New System.Drawing.Size(1060, 182)
        Me.pageRemark.Text = "Thông tin khác"
        '
        'txtIntroducedby
        '
        Me.txtIntroducedby.EditValue = ""
        Me.txtIntroducedby.EnterMoveNextControl = True
        Me.txtIntroducedby.IsASCII = False
        Me.txtIntroducedby.IsCanEdit = True
        Me.txtIntroducedby.Location = New System.Drawing.Point(108, 10)
        Me.txtIntroducedby.Name = "txtIntroducedby"
        Me.txtIntroducedby.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIntroducedby.Properties.Appearance.Options.UseFont = True
        Me.txtIntroducedby.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtIntroducedby.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtIntroducedby.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtIntroducedby.Size = New System.Drawing.Size(200, 20)
        Me.txtIntroducedby.TabIndex = 1
        '
        'JS_Label6
        '
        Me.JS_Label6.Location = New System.Drawing.Point(12, 13)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(90, 14)
        Me.JS_Label6.TabIndex = 0
        Me.JS_Label6.Text = "Người giới thiệu:"
        '
        'txtSizeTrousers
        '
        Me.txtSizeTrousers.EditValue = ""
        Me.txtSizeTrousers.EnterMoveNextControl = True
        Me.txtSizeTrousers.IsASCII = False
        Me.txtSizeTrousers.IsCanEdit = True
        Me.txtSizeTrousers.Location = New System.Drawing.Point(81, 59)
        Me.txtSizeTrousers.Name = "txtSizeTrousers"
        Me.txtSizeTrousers.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSizeTrousers.Properties.MaxLength = 5
        Me.txtSizeTrousers.Size = New System.Drawing.Size(70, 20)
        Me.txtSizeTrousers.TabIndex = 5
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(12, 62)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(56, 14)
        Me.JS_Label3.TabIndex = 4
        Me.JS_Label3.Text = "Size quần:"
        '
        'txtSizeShirt
        '
        Me.txtSizeShirt.EditValue = ""
        Me.txtSizeShirt.EnterMoveNextControl = True
        Me.txtSizeShirt.IsASCII = False
        Me.txtSizeShirt.IsCanEdit = True
        Me.txtSizeShirt.Location = New System.Drawing.Point(81, 36)
        Me.txtSizeShirt.Name = "txtSizeShirt"
        Me.txtSizeShirt.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSizeShirt.Properties.MaxLength = 5
        Me.txtSizeShirt.Size = New System.Drawing.Size(70, 20)
        Me.txtSizeShirt.TabIndex = 3
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(12, 38)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(42, 14)
        Me.JS_Label4.TabIndex = 2
        Me.JS_Label4.Text = "Size áo:"
        '
        'txtSizeShoes
        '
        Me.txtSizeShoes.EditValue = ""
        Me.txtSizeShoes.EnterMoveNextControl = True
        Me.txtSizeShoes.IsASCII = False
        Me.txtSizeShoes.IsCanEdit = True
        Me.txtSizeShoes.Location = New System.Drawing.Point(81, 82)
        Me.txtSizeShoes.Name = "txtSizeShoes"
        Me.txtSizeShoes.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSizeShoes.Properties.MaxLength = 5
        Me.txtSizeShoes.Size = New System.Drawing.Size(70, 20)
        Me.txtSizeShoes.TabIndex = 7
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(12, 85)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(50, 14)
        Me.JS_Label5.TabIndex = 6
        Me.JS_Label5.Text = "Size giày:"
        '
        'txtRemark
        '
        Me.txtRemark.EditValue = ""
        Me.txtRemark.EnterMoveNextControl = True
        Me.txtRemark.IsCanEdit = False
        Me.txtRemark.Location = New System.Drawing.Point(208, 36)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(831, 130)
        Me.txtRemark.TabIndex = 9
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(157, 36)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl19.TabIndex = 8
        Me.LabelControl19.Text = "Ghi chú:"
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
        'txtInsurCode
        '
        Me.txtInsurCode.EditValue = ""
        Me.txtInsurCode.EnterMoveNextControl = True
        Me.txtInsurCode.IsASCII = True
        Me.txtInsurCode.IsCanEdit = True
        Me.txtInsurCode.Location = New System.Drawing.Point(412, 125)
        Me.txtInsurCode.Name = "txtInsurCode"
        Me.txtInsurCode.Properties.MaxLength = 15
        Me.txtInsurCode.Size = New System.Drawing.Size(151, 20)
        Me.txtInsurCode.TabIndex = 23
        '
        'JS_Label7
        '
        Me.JS_Label7.Location = New System.Drawing.Point(338, 128)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(68, 14)
        Me.JS_Label7.TabIndex = 22
        Me.JS_Label7.Text = "Số sổ BHXH:"
        '
        'HR_frmEmpList
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "HR_frmEmpList"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Thông tin nhân viên"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbList.ResumeLayout(False)
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabList.ResumeLayout(False)
        Me.pageList.ResumeLayout(False)
        CType(Me.flpImp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpImp.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageEmp.ResumeLayout(False)
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDetail.ResumeLayout(False)
        Me.pageContract.ResumeLayout(False)
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpTools.ResumeLayout(False)
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbTool.ResumeLayout(False)
        CType(Me.dgcContract, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvContract, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageJob.ResumeLayout(False)
        CType(Me.dgcJob, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvJob, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageSalary.ResumeLayout(False)
        CType(Me.dgcSalary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSalary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageBonus.ResumeLayout(False)
        CType(Me.dgcBonus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvBonus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pagePunish.ResumeLayout(False)
        CType(Me.dgcPunish, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPunish, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageUniform.ResumeLayout(False)
        CType(Me.dgcUniform, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvUniform, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageAcciInsur.ResumeLayout(False)
        CType(Me.dgcAcciInsur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAcciInsur, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageAcciHist.ResumeLayout(False)
        CType(Me.dgcAcciHist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAcciHist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageHealth.ResumeLayout(False)
        CType(Me.dgcHealth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvHealth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageFamily.ResumeLayout(False)
        CType(Me.dgcFamily, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFamily, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageEdu.ResumeLayout(False)
        CType(Me.dgcEdu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvEdu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageExp.ResumeLayout(False)
        CType(Me.dgcExp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvExp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageAddr.ResumeLayout(False)
        CType(Me.dgcAddr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAddr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageBank.ResumeLayout(False)
        CType(Me.dgcBank, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvBank, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageMode.ResumeLayout(False)
        CType(Me.dgcMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageQuit.ResumeLayout(False)
        CType(Me.dgcQuit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvQuit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCommon.ResumeLayout(False)
        Me.pageInfo.ResumeLayout(False)
        Me.pageInfo.PerformLayout()
        CType(Me.cldInsurDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldInsurDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbAcademicID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsQuited.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmpID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldJoinDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldJoinDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldEnterDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldEnterDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldIDDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldIDDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWeight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHeight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHealth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtO_Email.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtO_Tel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtP_Facebook.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtP_Email.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtP_Mobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbNationID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbReligionID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbEthnicID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbMaritalID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIDPlace.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIDCard.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTaxCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBirthPlaceID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPermanentAddr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAvatar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuPic.ResumeLayout(False)
        CType(Me.cldBirthDay.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldBirthDay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSexID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmpName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSexName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmpRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageRemark.ResumeLayout(False)
        Me.pageRemark.PerformLayout()
        CType(Me.txtIntroducedby.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSizeTrousers.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSizeShirt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSizeShoes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInsurCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
