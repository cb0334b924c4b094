Partial Class PM_frmRequest
    Inherits Welvotro.Libs.JS_Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions
        Dim ButtonImageOptions3 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions
        Dim ButtonImageOptions4 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions
        Dim CustomHeaderButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions
        Dim AppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim AppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim AppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim AppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim CustomHeaderButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions
        Dim AppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PM_frmRequest))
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
        Me.btnTool = New Welvotro.Libs.JS_Button
        Me.btnSum = New Welvotro.Libs.JS_Button
        Me.btnMulti = New Welvotro.Libs.JS_Button
        Me.btnItemBal = New Welvotro.Libs.JS_Button
        Me.btnExcel = New Welvotro.Libs.JS_Button
        Me.grbBarcode = New Welvotro.Libs.JS_GroupControl
        Me.btnCSO = New Welvotro.Libs.JS_Button
        Me.txtIPID = New Welvotro.Libs.JS_TextButton
        Me.LabelControl6 = New Welvotro.Libs.JS_Label
        Me.btnIPID = New Welvotro.Libs.JS_Button
        Me.txtSOID = New Welvotro.Libs.JS_TextButton
        Me.txtMPID = New Welvotro.Libs.JS_TextButton
        Me.LabelControl23 = New Welvotro.Libs.JS_Label
        Me.btnMPID = New Welvotro.Libs.JS_Button
        Me.LabelControl22 = New Welvotro.Libs.JS_Label
        Me.btnSOID = New Welvotro.Libs.JS_Button
        Me.pageDetail = New DevExpress.XtraTab.XtraTabPage
        Me.dgcItem = New Welvotro.Libs.JS_GridControl
        Me.dgbItem = New Welvotro.Libs.JS_GridBand
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl
        Me.txtUMID3 = New Welvotro.Libs.JS_TextBox
        Me.JS_Label5 = New Welvotro.Libs.JS_Label
        Me.nudFactor3 = New Welvotro.Libs.JS_CalcEdit
        Me.JS_Label4 = New Welvotro.Libs.JS_Label
        Me.btnCalc = New Welvotro.Libs.JS_Button
        Me.nudFactor1 = New Welvotro.Libs.JS_CalcEdit
        Me.JS_Label2 = New Welvotro.Libs.JS_Label
        Me.txtUMID2 = New Welvotro.Libs.JS_TextBox
        Me.LabelControl48 = New Welvotro.Libs.JS_Label
        Me.txtUMID1 = New Welvotro.Libs.JS_TextBox
        Me.LabelControl47 = New Welvotro.Libs.JS_Label
        Me.txtItemID = New Welvotro.Libs.JS_TextBox
        Me.LabelControl45 = New Welvotro.Libs.JS_Label
        Me.pageDoc = New DevExpress.XtraTab.XtraTabPage
        Me.tabDetail = New DevExpress.XtraTab.XtraTabControl
        Me.tabEntry = New DevExpress.XtraTab.XtraTabControl
        Me.pageGeneral = New DevExpress.XtraTab.XtraTabPage
        Me.prgPR = New DevExpress.XtraEditors.ProgressBarControl
        Me.slkProjID = New Welvotro.Libs.JS_Search
        Me.dgvProjID = New Welvotro.Libs.JS_GridView
        Me.txtMemo2 = New Welvotro.Libs.JS_MemoText
        Me.txtMemo1 = New Welvotro.Libs.JS_MemoText
        Me.btnDefault = New Welvotro.Libs.JS_Button
        Me.slkDevRequirer = New Welvotro.Libs.JS_Search
        Me.dgvDevRequirer = New Welvotro.Libs.JS_GridView
        Me.chkIsOSS = New Welvotro.Libs.JS_CheckBox
        Me.JS_Label6 = New Welvotro.Libs.JS_Label
        Me.slkStaffID = New Welvotro.Libs.JS_Search
        Me.dgvStaffID = New Welvotro.Libs.JS_GridView
        Me.slkDepartID = New Welvotro.Libs.JS_Search
        Me.dgvDepartID = New Welvotro.Libs.JS_GridView
        Me.JS_Label3 = New Welvotro.Libs.JS_Label
        Me.JS_Label1 = New Welvotro.Libs.JS_Label
        Me.prgPO = New DevExpress.XtraEditors.ProgressBarControl
        Me.LabelControl1 = New Welvotro.Libs.JS_Label
        Me.txtCreatorID = New Welvotro.Libs.JS_TextBox
        Me.txtStaffName = New Welvotro.Libs.JS_TextBox
        Me.LabelControl5 = New Welvotro.Libs.JS_Label
        Me.txtiAppName = New Welvotro.Libs.JS_TextBox
        Me.LabelControl3 = New Welvotro.Libs.JS_Label
        Me.btnAutoID = New Welvotro.Libs.JS_Button
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox
        Me.cldRequestDate = New Welvotro.Libs.JS_DateEdit
        Me.LabelControl9 = New Welvotro.Libs.JS_Label
        Me.txtiClosedName = New Welvotro.Libs.JS_TextBox
        Me.cmbiClosed = New Welvotro.Libs.JS_Combo
        Me.LabelControl8 = New Welvotro.Libs.JS_Label
        Me.LabelControl7 = New Welvotro.Libs.JS_Label
        Me.cmbiApp = New Welvotro.Libs.JS_Combo
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo
        Me.LabelControl4 = New Welvotro.Libs.JS_Label
        Me.LabelControl2 = New Welvotro.Libs.JS_Label
        Me.txtRequestID = New Welvotro.Libs.JS_TextBox
        Me.lbProjectID = New Welvotro.Libs.JS_Label
        Me.pageDev = New DevExpress.XtraTab.XtraTabPage
        Me.btnAddr = New Welvotro.Libs.JS_Button
        Me.txtDevAddr = New Welvotro.Libs.JS_MemoText
        Me.txtDevMobile = New Welvotro.Libs.JS_TextBox
        Me.LabelControl17 = New Welvotro.Libs.JS_Label
        Me.txtDevTel = New Welvotro.Libs.JS_TextBox
        Me.LabelControl16 = New Welvotro.Libs.JS_Label
        Me.txtDevReceiver = New Welvotro.Libs.JS_TextBox
        Me.LabelControl15 = New Welvotro.Libs.JS_Label
        Me.txtDevDriver = New Welvotro.Libs.JS_TextBox
        Me.LabelControl14 = New Welvotro.Libs.JS_Label
        Me.txtDevShipper = New Welvotro.Libs.JS_TextBox
        Me.LabelControl11 = New Welvotro.Libs.JS_Label
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar
        Me.btnGet = New Welvotro.Libs.JS_Button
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
        CType(Me.txtIPID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSOID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMPID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDetail.SuspendLayout()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtUMID3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFactor3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFactor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDoc.SuspendLayout()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDetail.SuspendLayout()
        CType(Me.tabEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabEntry.SuspendLayout()
        Me.pageGeneral.SuspendLayout()
        CType(Me.prgPR.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkProjID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvProjID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkDevRequirer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDevRequirer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsOSS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkStaffID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvStaffID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkDepartID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDepartID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.prgPO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCreatorID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStaffName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiAppName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldRequestDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldRequestDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiClosedName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRequestID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDev.SuspendLayout()
        CType(Me.txtDevAddr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevMobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grbList.CaptionImageOptions.Image = Global.Welvotro.PM.My.Resources.Resources.right_16x16
        Me.grbList.Controls.Add(Me.tabList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        ButtonImageOptions1.Image = Global.Welvotro.PM.My.Resources.Resources.left_16x16
        ButtonImageOptions2.Image = Global.Welvotro.PM.My.Resources.Resources.up2_16x16
        ButtonImageOptions3.Image = Global.Welvotro.PM.My.Resources.Resources.viewsetting_16x16
        ButtonImageOptions4.Image = Global.Welvotro.PM.My.Resources.Resources.publicfix_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Setup", False, ButtonImageOptions3, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Thiết lập thông số nghiệp vụ", -1, True, Nothing, True, False, True, "Setup", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("", False, ButtonImageOptions4, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Thiết lập mã kho mặc định", -1, True, Nothing, True, False, True, "UDS", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(1070, 729)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "YÊU CẦU MUA HÀNG"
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
        Me.dgcList.Location = New System.Drawing.Point(552, 64)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Margin = New System.Windows.Forms.Padding(0)
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(382, 213)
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
        Me.flpTools.Controls.Add(Me.grbBarcode)
        Me.flpTools.Location = New System.Drawing.Point(171, 17)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Center
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = False
        Me.flpTools.OwnerControl = Me.pageDetail
        Me.flpTools.Size = New System.Drawing.Size(200, 445)
        Me.flpTools.TabIndex = 1
        '
        'grbTool
        '
        Me.grbTool.Controls.Add(Me.btnGet)
        Me.grbTool.Controls.Add(Me.btnTool)
        Me.grbTool.Controls.Add(Me.btnSum)
        Me.grbTool.Controls.Add(Me.btnMulti)
        Me.grbTool.Controls.Add(Me.btnItemBal)
        Me.grbTool.Controls.Add(Me.btnExcel)
        Me.grbTool.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbTool.IsCanEdit = False
        Me.grbTool.Location = New System.Drawing.Point(0, 194)
        Me.grbTool.Name = "grbTool"
        Me.grbTool.Size = New System.Drawing.Size(200, 218)
        Me.grbTool.TabIndex = 1
        Me.grbTool.Text = "Tiện ích"
        Me.grbTool.Value = CType(0, Byte)
        '
        'btnTool
        '
        Me.btnTool.Appearance.Options.UseTextOptions = True
        Me.btnTool.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnTool.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnTool.ImageOptions.Image = Global.Welvotro.PM.My.Resources.Resources.savepagesetup_16x16
        Me.btnTool.IsCanEdit = False
        Me.btnTool.Location = New System.Drawing.Point(14, 88)
        Me.btnTool.MenuStrip = Nothing
        Me.btnTool.Name = "btnTool"
        Me.btnTool.Size = New System.Drawing.Size(173, 23)
        Me.btnTool.TabIndex = 3
        Me.btnTool.Text = "Danh sách hàng gửi sửa "
        '
        'btnSum
        '
        Me.btnSum.Appearance.Options.UseTextOptions = True
        Me.btnSum.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnSum.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSum.ImageOptions.Image = CType(resources.GetObject("btnSum.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSum.IsCanEdit = False
        Me.btnSum.Location = New System.Drawing.Point(14, 116)
        Me.btnSum.MenuStrip = Nothing
        Me.btnSum.Name = "btnSum"
        Me.btnSum.Size = New System.Drawing.Size(173, 23)
        Me.btnSum.TabIndex = 4
        Me.btnSum.Text = "Tổng số lượng mặt hàng"
        '
        'btnMulti
        '
        Me.btnMulti.Appearance.Options.UseTextOptions = True
        Me.btnMulti.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnMulti.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnMulti.ImageOptions.Image = CType(resources.GetObject("btnMulti.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMulti.IsCanEdit = False
        Me.btnMulti.Location = New System.Drawing.Point(96, 30)
        Me.btnMulti.MenuStrip = Nothing
        Me.btnMulti.Name = "btnMulti"
        Me.btnMulti.Size = New System.Drawing.Size(91, 23)
        Me.btnMulti.TabIndex = 1
        Me.btnMulti.Text = "Chọn hàng"
        Me.btnMulti.ToolTip = "Chọn nhiều mặt hàng cùng lúc"
        '
        'btnItemBal
        '
        Me.btnItemBal.Appearance.Options.UseTextOptions = True
        Me.btnItemBal.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnItemBal.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnItemBal.ImageOptions.Image = CType(resources.GetObject("btnItemBal.ImageOptions.Image"), System.Drawing.Image)
        Me.btnItemBal.IsCanEdit = False
        Me.btnItemBal.Location = New System.Drawing.Point(14, 144)
        Me.btnItemBal.MenuStrip = Nothing
        Me.btnItemBal.Name = "btnItemBal"
        Me.btnItemBal.Size = New System.Drawing.Size(173, 23)
        Me.btnItemBal.TabIndex = 5
        Me.btnItemBal.Text = "Kiểm tra số dư tồn kho"
        '
        'btnExcel
        '
        Me.btnExcel.Appearance.Options.UseTextOptions = True
        Me.btnExcel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnExcel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnExcel.ImageOptions.Image = Global.Welvotro.PM.My.Resources.Resources.Excel
        Me.btnExcel.IsCanEdit = False
        Me.btnExcel.Location = New System.Drawing.Point(14, 30)
        Me.btnExcel.MenuStrip = Nothing
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(76, 23)
        Me.btnExcel.TabIndex = 0
        Me.btnExcel.Text = "Từ Excel"
        Me.btnExcel.ToolTip = "Lấy dữ liệu từ file Excel mẫu"
        '
        'grbBarcode
        '
        Me.grbBarcode.Controls.Add(Me.btnCSO)
        Me.grbBarcode.Controls.Add(Me.txtIPID)
        Me.grbBarcode.Controls.Add(Me.LabelControl6)
        Me.grbBarcode.Controls.Add(Me.btnIPID)
        Me.grbBarcode.Controls.Add(Me.txtSOID)
        Me.grbBarcode.Controls.Add(Me.txtMPID)
        Me.grbBarcode.Controls.Add(Me.LabelControl23)
        Me.grbBarcode.Controls.Add(Me.btnMPID)
        Me.grbBarcode.Controls.Add(Me.LabelControl22)
        Me.grbBarcode.Controls.Add(Me.btnSOID)
        Me.grbBarcode.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbBarcode.IsCanEdit = False
        Me.grbBarcode.Location = New System.Drawing.Point(0, 0)
        Me.grbBarcode.Name = "grbBarcode"
        Me.grbBarcode.Size = New System.Drawing.Size(200, 194)
        Me.grbBarcode.TabIndex = 0
        Me.grbBarcode.Text = "Thừa hưởng dữ liệu"
        Me.grbBarcode.Value = CType(0, Byte)
        '
        'btnCSO
        '
        Me.btnCSO.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCSO.ImageOptions.Image = Global.Welvotro.PM.My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCSO.IsCanEdit = False
        Me.btnCSO.Location = New System.Drawing.Point(14, 160)
        Me.btnCSO.MenuStrip = Nothing
        Me.btnCSO.Name = "btnCSO"
        Me.btnCSO.Size = New System.Drawing.Size(173, 23)
        Me.btnCSO.TabIndex = 13
        Me.btnCSO.Text = "Theo Định mức Đơn hàng"
        '
        'txtIPID
        '
        Me.txtIPID.EditValue = ""
        Me.txtIPID.EnterMoveNextControl = True
        Me.txtIPID.IsASCII = False
        Me.txtIPID.IsCanEdit = False
        Me.txtIPID.Location = New System.Drawing.Point(14, 134)
        Me.txtIPID.Name = "txtIPID"
        Me.txtIPID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtIPID.Size = New System.Drawing.Size(150, 20)
        Me.txtIPID.TabIndex = 7
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(14, 116)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(93, 14)
        Me.LabelControl6.TabIndex = 6
        Me.LabelControl6.Text = "Kế hoạch vật tư:"
        '
        'btnIPID
        '
        Me.btnIPID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnIPID.ImageOptions.Image = CType(resources.GetObject("btnIPID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnIPID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnIPID.IsCanEdit = False
        Me.btnIPID.Location = New System.Drawing.Point(167, 134)
        Me.btnIPID.MenuStrip = Nothing
        Me.btnIPID.Name = "btnIPID"
        Me.btnIPID.Size = New System.Drawing.Size(20, 20)
        Me.btnIPID.TabIndex = 8
        '
        'txtSOID
        '
        Me.txtSOID.EditValue = ""
        Me.txtSOID.EnterMoveNextControl = True
        Me.txtSOID.IsASCII = False
        Me.txtSOID.IsCanEdit = False
        Me.txtSOID.Location = New System.Drawing.Point(14, 44)
        Me.txtSOID.Name = "txtSOID"
        Me.txtSOID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtSOID.Size = New System.Drawing.Size(150, 20)
        Me.txtSOID.TabIndex = 1
        '
        'txtMPID
        '
        Me.txtMPID.EditValue = ""
        Me.txtMPID.EnterMoveNextControl = True
        Me.txtMPID.IsASCII = False
        Me.txtMPID.IsCanEdit = False
        Me.txtMPID.Location = New System.Drawing.Point(14, 89)
        Me.txtMPID.Name = "txtMPID"
        Me.txtMPID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtMPID.Size = New System.Drawing.Size(150, 20)
        Me.txtMPID.TabIndex = 4
        '
        'LabelControl23
        '
        Me.LabelControl23.Location = New System.Drawing.Point(14, 71)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(109, 14)
        Me.LabelControl23.TabIndex = 3
        Me.LabelControl23.Text = "Kế hoạch triển khai:"
        '
        'btnMPID
        '
        Me.btnMPID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnMPID.ImageOptions.Image = CType(resources.GetObject("btnMPID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMPID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnMPID.IsCanEdit = False
        Me.btnMPID.Location = New System.Drawing.Point(167, 89)
        Me.btnMPID.MenuStrip = Nothing
        Me.btnMPID.Name = "btnMPID"
        Me.btnMPID.Size = New System.Drawing.Size(20, 20)
        Me.btnMPID.TabIndex = 5
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(14, 26)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(57, 14)
        Me.LabelControl22.TabIndex = 0
        Me.LabelControl22.Text = "Đơn hàng:"
        '
        'btnSOID
        '
        Me.btnSOID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSOID.ImageOptions.Image = CType(resources.GetObject("btnSOID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSOID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnSOID.IsCanEdit = False
        Me.btnSOID.Location = New System.Drawing.Point(167, 44)
        Me.btnSOID.MenuStrip = Nothing
        Me.btnSOID.Name = "btnSOID"
        Me.btnSOID.Size = New System.Drawing.Size(20, 20)
        Me.btnSOID.TabIndex = 2
        '
        'pageDetail
        '
        Me.pageDetail.Controls.Add(Me.dgcItem)
        Me.pageDetail.Controls.Add(Me.JS_PanelControl1)
        Me.pageDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.pageDetail.Name = "pageDetail"
        Me.pageDetail.Padding = New System.Windows.Forms.Padding(1)
        Me.pageDetail.Size = New System.Drawing.Size(1060, 442)
        Me.pageDetail.Text = "Mặt hàng"
        '
        'dgcItem
        '
        Me.dgcItem.Location = New System.Drawing.Point(663, 4)
        Me.dgcItem.MainView = Me.dgbItem
        Me.dgcItem.Name = "dgcItem"
        Me.dgcItem.Size = New System.Drawing.Size(333, 157)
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
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.nudFactor3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.btnCalc)
        Me.JS_PanelControl1.Controls.Add(Me.nudFactor1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl48)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl47)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl45)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(1, 411)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1058, 30)
        Me.JS_PanelControl1.TabIndex = 5
        Me.JS_PanelControl1.Value = CType(0, Byte)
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
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(492, 8)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(34, 14)
        Me.JS_Label5.TabIndex = 6
        Me.JS_Label5.Text = "Đvt 3:"
        '
        'nudFactor3
        '
        Me.nudFactor3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor3.Enabled = False
        Me.nudFactor3.EnterMoveNextControl = True
        Me.nudFactor3.FormatString = "N4"
        Me.nudFactor3.IsCanEdit = False
        Me.nudFactor3.Location = New System.Drawing.Point(868, 5)
        Me.nudFactor3.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor3.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor3.Name = "nudFactor3"
        Me.nudFactor3.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFactor3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFactor3.Properties.Appearance.Options.UseFont = True
        Me.nudFactor3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFactor3.Properties.DisplayFormat.FormatString = "N4"
        Me.nudFactor3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor3.Properties.EditFormat.FormatString = "N4"
        Me.nudFactor3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor3.Properties.ReadOnly = True
        Me.nudFactor3.Properties.ShowCloseButton = True
        Me.nudFactor3.Size = New System.Drawing.Size(120, 20)
        Me.nudFactor3.TabIndex = 11
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(796, 8)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label4.TabIndex = 10
        Me.JS_Label4.Text = "Hệ số 1->3:"
        '
        'btnCalc
        '
        Me.btnCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Appearance.Options.UseFont = True
        Me.btnCalc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc.ImageOptions.Image = Global.Welvotro.PM.My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalc.IsCanEdit = False
        Me.btnCalc.Location = New System.Drawing.Point(994, 5)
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
        Me.nudFactor1.FormatString = "N4"
        Me.nudFactor1.IsCanEdit = False
        Me.nudFactor1.Location = New System.Drawing.Point(670, 5)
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
        CustomHeaderButtonImageOptions1.Image = Global.Welvotro.PM.My.Resources.Resources.Notes2
        CustomHeaderButtonImageOptions1.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        AppearanceObject2.Options.UseImage = True
        AppearanceObject2.Options.UseTextOptions = True
        Me.tabDetail.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Tiện ích", -1, True, True, CustomHeaderButtonImageOptions1, AppearanceObject1, AppearanceObject2, AppearanceObject3, AppearanceObject4, "", "Tool", Nothing)})
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(1, 170)
        Me.tabDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageDetail
        Me.tabDetail.Size = New System.Drawing.Size(1062, 468)
        Me.tabDetail.TabIndex = 1
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageDetail})
        '
        'tabEntry
        '
        Me.tabEntry.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        CustomHeaderButtonImageOptions2.Image = Global.Welvotro.PM.My.Resources.Resources.refresh_16x16
        Me.tabEntry.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, CustomHeaderButtonImageOptions2, AppearanceObject5, "Tải lại danh mục hàng", "Reload", Nothing)})
        Me.tabEntry.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabEntry.Location = New System.Drawing.Point(1, 1)
        Me.tabEntry.Margin = New System.Windows.Forms.Padding(0)
        Me.tabEntry.MultiLine = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabEntry.Name = "tabEntry"
        Me.tabEntry.RightToLeftLayout = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabEntry.SelectedTabPage = Me.pageGeneral
        Me.tabEntry.Size = New System.Drawing.Size(1062, 169)
        Me.tabEntry.TabIndex = 0
        Me.tabEntry.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGeneral, Me.pageDev})
        '
        'pageGeneral
        '
        Me.pageGeneral.AutoScroll = True
        Me.pageGeneral.Controls.Add(Me.prgPR)
        Me.pageGeneral.Controls.Add(Me.slkProjID)
        Me.pageGeneral.Controls.Add(Me.txtMemo2)
        Me.pageGeneral.Controls.Add(Me.txtMemo1)
        Me.pageGeneral.Controls.Add(Me.btnDefault)
        Me.pageGeneral.Controls.Add(Me.slkDevRequirer)
        Me.pageGeneral.Controls.Add(Me.chkIsOSS)
        Me.pageGeneral.Controls.Add(Me.JS_Label6)
        Me.pageGeneral.Controls.Add(Me.slkStaffID)
        Me.pageGeneral.Controls.Add(Me.slkDepartID)
        Me.pageGeneral.Controls.Add(Me.JS_Label3)
        Me.pageGeneral.Controls.Add(Me.JS_Label1)
        Me.pageGeneral.Controls.Add(Me.prgPO)
        Me.pageGeneral.Controls.Add(Me.LabelControl1)
        Me.pageGeneral.Controls.Add(Me.txtCreatorID)
        Me.pageGeneral.Controls.Add(Me.txtStaffName)
        Me.pageGeneral.Controls.Add(Me.LabelControl5)
        Me.pageGeneral.Controls.Add(Me.txtiAppName)
        Me.pageGeneral.Controls.Add(Me.LabelControl3)
        Me.pageGeneral.Controls.Add(Me.btnAutoID)
        Me.pageGeneral.Controls.Add(Me.txtMRowID)
        Me.pageGeneral.Controls.Add(Me.cldRequestDate)
        Me.pageGeneral.Controls.Add(Me.LabelControl9)
        Me.pageGeneral.Controls.Add(Me.txtiClosedName)
        Me.pageGeneral.Controls.Add(Me.cmbiClosed)
        Me.pageGeneral.Controls.Add(Me.LabelControl8)
        Me.pageGeneral.Controls.Add(Me.LabelControl7)
        Me.pageGeneral.Controls.Add(Me.cmbiApp)
        Me.pageGeneral.Controls.Add(Me.cmbBranchID)
        Me.pageGeneral.Controls.Add(Me.LabelControl4)
        Me.pageGeneral.Controls.Add(Me.LabelControl2)
        Me.pageGeneral.Controls.Add(Me.txtRequestID)
        Me.pageGeneral.Controls.Add(Me.lbProjectID)
        Me.pageGeneral.Margin = New System.Windows.Forms.Padding(0)
        Me.pageGeneral.Name = "pageGeneral"
        Me.pageGeneral.Padding = New System.Windows.Forms.Padding(1)
        Me.pageGeneral.Size = New System.Drawing.Size(1060, 143)
        Me.pageGeneral.Text = "Thông tin chung"
        '
        'prgPR
        '
        Me.prgPR.EnterMoveNextControl = True
        Me.prgPR.Location = New System.Drawing.Point(784, 56)
        Me.prgPR.Name = "prgPR"
        Me.prgPR.Properties.ReadOnly = True
        Me.prgPR.Properties.ShowTitle = True
        Me.prgPR.Properties.Step = 50
        Me.prgPR.Size = New System.Drawing.Size(76, 20)
        Me.prgPR.TabIndex = 28
        Me.prgPR.ToolTip = "Tiến độ nhận hàng"
        '
        'slkProjID
        '
        Me.slkProjID.EnterMoveNextControl = True
        Me.slkProjID.IsCanEdit = True
        Me.slkProjID.IsMenuHide = False
        Me.slkProjID.Location = New System.Drawing.Point(487, 33)
        Me.slkProjID.Name = "slkProjID"
        Me.slkProjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkProjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkProjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkProjID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkProjID.Properties.NullText = ""
        Me.slkProjID.Properties.PopupView = Me.dgvProjID
        Me.slkProjID.Size = New System.Drawing.Size(96, 20)
        Me.slkProjID.TabIndex = 13
        '
        'dgvProjID
        '
        Me.dgvProjID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvProjID.Name = "dgvProjID"
        Me.dgvProjID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvProjID.OptionsView.ShowGroupPanel = False
        '
        'txtMemo2
        '
        Me.txtMemo2.EditValue = ""
        Me.txtMemo2.EnterMoveNextControl = True
        Me.txtMemo2.IsCanEdit = True
        Me.txtMemo2.Location = New System.Drawing.Point(424, 79)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemo2.Properties.Appearance.Options.UseFont = True
        Me.txtMemo2.Properties.MaxLength = 250
        Me.txtMemo2.Size = New System.Drawing.Size(159, 50)
        Me.txtMemo2.TabIndex = 19
        Me.txtMemo2.ToolTip = "Nhấn giữ Ctrl+Enter để xuống dòng."
        '
        'txtMemo1
        '
        Me.txtMemo1.EditValue = ""
        Me.txtMemo1.EnterMoveNextControl = True
        Me.txtMemo1.IsCanEdit = True
        Me.txtMemo1.Location = New System.Drawing.Point(104, 79)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemo1.Properties.Appearance.Options.UseFont = True
        Me.txtMemo1.Properties.MaxLength = 250
        Me.txtMemo1.Size = New System.Drawing.Size(314, 50)
        Me.txtMemo1.TabIndex = 18
        Me.txtMemo1.ToolTip = "Nhấn giữ Ctrl+Enter để xuống dòng."
        '
        'btnDefault
        '
        Me.btnDefault.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefault.Appearance.Options.UseFont = True
        Me.btnDefault.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnDefault.ImageOptions.Image = Global.Welvotro.PM.My.Resources.Resources.download_16x16
        Me.btnDefault.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnDefault.IsCanEdit = True
        Me.btnDefault.Location = New System.Drawing.Point(563, 10)
        Me.btnDefault.MenuStrip = Nothing
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(20, 20)
        Me.btnDefault.TabIndex = 7
        Me.btnDefault.TabStop = False
        Me.btnDefault.ToolTip = "Áp dữ liệu mặc định"
        '
        'slkDevRequirer
        '
        Me.slkDevRequirer.EnterMoveNextControl = True
        Me.slkDevRequirer.IsCanEdit = True
        Me.slkDevRequirer.IsMenuHide = False
        Me.slkDevRequirer.Location = New System.Drawing.Point(318, 33)
        Me.slkDevRequirer.Name = "slkDevRequirer"
        Me.slkDevRequirer.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDevRequirer.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDevRequirer.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkDevRequirer.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkDevRequirer.Properties.NullText = ""
        Me.slkDevRequirer.Properties.PopupView = Me.dgvDevRequirer
        Me.slkDevRequirer.Size = New System.Drawing.Size(120, 20)
        Me.slkDevRequirer.TabIndex = 11
        '
        'dgvDevRequirer
        '
        Me.dgvDevRequirer.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvDevRequirer.Name = "dgvDevRequirer"
        Me.dgvDevRequirer.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvDevRequirer.OptionsView.ShowGroupPanel = False
        '
        'chkIsOSS
        '
        Me.chkIsOSS.EnterMoveNextControl = True
        Me.chkIsOSS.IsCanEdit = True
        Me.chkIsOSS.Location = New System.Drawing.Point(592, 102)
        Me.chkIsOSS.Name = "chkIsOSS"
        Me.chkIsOSS.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsOSS.Properties.Appearance.Options.UseFont = True
        Me.chkIsOSS.Properties.AutoHeight = False
        Me.chkIsOSS.Properties.AutoWidth = True
        Me.chkIsOSS.Properties.Caption = "Yêu cầu dịch vụ sửa chữa"
        Me.chkIsOSS.Size = New System.Drawing.Size(165, 20)
        Me.chkIsOSS.TabIndex = 31
        Me.chkIsOSS.Value = 0
        '
        'JS_Label6
        '
        Me.JS_Label6.Location = New System.Drawing.Point(229, 36)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(83, 14)
        Me.JS_Label6.TabIndex = 10
        Me.JS_Label6.Text = "Người yêu cầu:"
        '
        'slkStaffID
        '
        Me.slkStaffID.EnterMoveNextControl = True
        Me.slkStaffID.IsCanEdit = True
        Me.slkStaffID.IsMenuHide = False
        Me.slkStaffID.Location = New System.Drawing.Point(104, 56)
        Me.slkStaffID.Name = "slkStaffID"
        Me.slkStaffID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkStaffID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkStaffID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkStaffID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkStaffID.Properties.NullText = ""
        Me.slkStaffID.Properties.PopupView = Me.dgvStaffID
        Me.slkStaffID.Size = New System.Drawing.Size(120, 20)
        Me.slkStaffID.TabIndex = 15
        '
        'dgvStaffID
        '
        Me.dgvStaffID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvStaffID.Name = "dgvStaffID"
        Me.dgvStaffID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvStaffID.OptionsView.ShowGroupPanel = False
        '
        'slkDepartID
        '
        Me.slkDepartID.EnterMoveNextControl = True
        Me.slkDepartID.IsCanEdit = True
        Me.slkDepartID.IsMenuHide = False
        Me.slkDepartID.Location = New System.Drawing.Point(104, 33)
        Me.slkDepartID.Name = "slkDepartID"
        Me.slkDepartID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDepartID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDepartID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkDepartID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkDepartID.Properties.NullText = ""
        Me.slkDepartID.Properties.PopupView = Me.dgvDepartID
        Me.slkDepartID.Size = New System.Drawing.Size(120, 20)
        Me.slkDepartID.TabIndex = 9
        '
        'dgvDepartID
        '
        Me.dgvDepartID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvDepartID.Name = "dgvDepartID"
        Me.dgvDepartID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvDepartID.OptionsView.ShowGroupPanel = False
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(444, 36)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(37, 14)
        Me.JS_Label3.TabIndex = 12
        Me.JS_Label3.Text = "Dự án:"
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(15, 36)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(83, 14)
        Me.JS_Label1.TabIndex = 8
        Me.JS_Label1.Text = "B.phận s.dụng:"
        '
        'prgPO
        '
        Me.prgPO.EnterMoveNextControl = True
        Me.prgPO.Location = New System.Drawing.Point(704, 56)
        Me.prgPO.Name = "prgPO"
        Me.prgPO.Properties.ReadOnly = True
        Me.prgPO.Properties.ShowTitle = True
        Me.prgPO.Properties.Step = 50
        Me.prgPO.Size = New System.Drawing.Size(76, 20)
        Me.prgPO.TabIndex = 27
        Me.prgPO.ToolTip = "Tiến độ đặt hàng"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(592, 82)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(101, 14)
        Me.LabelControl1.TabIndex = 29
        Me.LabelControl1.Text = "Người nhập phiếu:"
        '
        'txtCreatorID
        '
        Me.txtCreatorID.EditValue = ""
        Me.txtCreatorID.Enabled = False
        Me.txtCreatorID.EnterMoveNextControl = True
        Me.txtCreatorID.IsASCII = False
        Me.txtCreatorID.IsCanEdit = False
        Me.txtCreatorID.Location = New System.Drawing.Point(704, 79)
        Me.txtCreatorID.Name = "txtCreatorID"
        Me.txtCreatorID.Properties.MaxLength = 200
        Me.txtCreatorID.Size = New System.Drawing.Size(156, 20)
        Me.txtCreatorID.TabIndex = 30
        '
        'txtStaffName
        '
        Me.txtStaffName.EditValue = ""
        Me.txtStaffName.Enabled = False
        Me.txtStaffName.EnterMoveNextControl = True
        Me.txtStaffName.IsASCII = False
        Me.txtStaffName.IsCanEdit = False
        Me.txtStaffName.Location = New System.Drawing.Point(228, 56)
        Me.txtStaffName.Name = "txtStaffName"
        Me.txtStaffName.Properties.MaxLength = 200
        Me.txtStaffName.Properties.ReadOnly = True
        Me.txtStaffName.Size = New System.Drawing.Size(355, 20)
        Me.txtStaffName.TabIndex = 16
        Me.txtStaffName.TabStop = False
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(15, 59)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(81, 14)
        Me.LabelControl5.TabIndex = 14
        Me.LabelControl5.Text = "Người m.hàng:"
        '
        'txtiAppName
        '
        Me.txtiAppName.EditValue = ""
        Me.txtiAppName.Enabled = False
        Me.txtiAppName.EnterMoveNextControl = True
        Me.txtiAppName.IsASCII = False
        Me.txtiAppName.IsCanEdit = False
        Me.txtiAppName.Location = New System.Drawing.Point(740, 10)
        Me.txtiAppName.Name = "txtiAppName"
        Me.txtiAppName.Properties.MaxLength = 200
        Me.txtiAppName.Size = New System.Drawing.Size(120, 20)
        Me.txtiAppName.TabIndex = 22
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(592, 59)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(103, 14)
        Me.LabelControl3.TabIndex = 26
        Me.LabelControl3.Text = "Tiến độ thực hiện:"
        '
        'btnAutoID
        '
        Me.btnAutoID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAutoID.ImageOptions.Image = CType(resources.GetObject("btnAutoID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAutoID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAutoID.IsCanEdit = False
        Me.btnAutoID.Location = New System.Drawing.Point(228, 10)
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
        Me.txtMRowID.Location = New System.Drawing.Point(866, 10)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.MaxLength = 20
        Me.txtMRowID.Properties.ReadOnly = True
        Me.txtMRowID.Size = New System.Drawing.Size(30, 20)
        Me.txtMRowID.TabIndex = 32
        Me.txtMRowID.TabStop = False
        '
        'cldRequestDate
        '
        Me.cldRequestDate.EditValue = New Date(CType(0, Long))
        Me.cldRequestDate.EnterMoveNextControl = True
        Me.cldRequestDate.IsCanEdit = True
        Me.cldRequestDate.Location = New System.Drawing.Point(318, 10)
        Me.cldRequestDate.Name = "cldRequestDate"
        Me.cldRequestDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldRequestDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldRequestDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldRequestDate.Size = New System.Drawing.Size(100, 20)
        Me.cldRequestDate.TabIndex = 4
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(254, 13)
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
        Me.txtiClosedName.Location = New System.Drawing.Point(740, 33)
        Me.txtiClosedName.Name = "txtiClosedName"
        Me.txtiClosedName.Properties.MaxLength = 200
        Me.txtiClosedName.Size = New System.Drawing.Size(120, 20)
        Me.txtiClosedName.TabIndex = 25
        '
        'cmbiClosed
        '
        Me.cmbiClosed.EditValue = ""
        Me.cmbiClosed.Enabled = False
        Me.cmbiClosed.EnterMoveNextControl = True
        Me.cmbiClosed.IsCanEdit = False
        Me.cmbiClosed.IsMenuHide = False
        Me.cmbiClosed.Location = New System.Drawing.Point(688, 33)
        Me.cmbiClosed.Name = "cmbiClosed"
        Me.cmbiClosed.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiClosed.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiClosed.Properties.NullText = ""
        Me.cmbiClosed.Size = New System.Drawing.Size(50, 20)
        Me.cmbiClosed.TabIndex = 24
        Me.cmbiClosed.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(592, 13)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl8.TabIndex = 20
        Me.LabelControl8.Text = "T.trạng x.duyệt:"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(592, 36)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl7.TabIndex = 23
        Me.LabelControl7.Text = "Trạng thái c.từ:"
        '
        'cmbiApp
        '
        Me.cmbiApp.EditValue = ""
        Me.cmbiApp.Enabled = False
        Me.cmbiApp.EnterMoveNextControl = True
        Me.cmbiApp.IsCanEdit = False
        Me.cmbiApp.IsMenuHide = False
        Me.cmbiApp.Location = New System.Drawing.Point(688, 10)
        Me.cmbiApp.Name = "cmbiApp"
        Me.cmbiApp.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiApp.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiApp.Properties.NullText = ""
        Me.cmbiApp.Size = New System.Drawing.Size(50, 20)
        Me.cmbiApp.TabIndex = 21
        Me.cmbiApp.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'cmbBranchID
        '
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(468, 10)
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
        Me.LabelControl4.Location = New System.Drawing.Point(424, 13)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl4.TabIndex = 5
        Me.LabelControl4.Text = "Đơn vị:"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(15, 82)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl2.TabIndex = 17
        Me.LabelControl2.Text = "Diễn giải:"
        '
        'txtRequestID
        '
        Me.txtRequestID.EditValue = ""
        Me.txtRequestID.EnterMoveNextControl = True
        Me.txtRequestID.IsASCII = True
        Me.txtRequestID.IsCanEdit = True
        Me.txtRequestID.Location = New System.Drawing.Point(104, 10)
        Me.txtRequestID.Name = "txtRequestID"
        Me.txtRequestID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRequestID.Properties.MaxLength = 15
        Me.txtRequestID.Size = New System.Drawing.Size(120, 20)
        Me.txtRequestID.TabIndex = 1
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(15, 13)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(74, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Số chứng từ:"
        '
        'pageDev
        '
        Me.pageDev.AutoScroll = True
        Me.pageDev.Controls.Add(Me.btnAddr)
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
        Me.pageDev.Size = New System.Drawing.Size(1060, 143)
        Me.pageDev.Text = "Thông tin giao nhận"
        '
        'btnAddr
        '
        Me.btnAddr.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddr.Appearance.Options.UseFont = True
        Me.btnAddr.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAddr.IsCanEdit = True
        Me.btnAddr.Location = New System.Drawing.Point(304, 10)
        Me.btnAddr.MenuStrip = Nothing
        Me.btnAddr.Name = "btnAddr"
        Me.btnAddr.Size = New System.Drawing.Size(112, 20)
        Me.btnAddr.TabIndex = 10
        Me.btnAddr.Text = "Địa chỉ nhận hàng"
        '
        'txtDevAddr
        '
        Me.txtDevAddr.EditValue = ""
        Me.txtDevAddr.EnterMoveNextControl = True
        Me.txtDevAddr.IsCanEdit = False
        Me.txtDevAddr.Location = New System.Drawing.Point(304, 33)
        Me.txtDevAddr.Name = "txtDevAddr"
        Me.txtDevAddr.Properties.MaxLength = 250
        Me.txtDevAddr.Size = New System.Drawing.Size(300, 89)
        Me.txtDevAddr.TabIndex = 11
        '
        'txtDevMobile
        '
        Me.txtDevMobile.EditValue = ""
        Me.txtDevMobile.EnterMoveNextControl = True
        Me.txtDevMobile.IsASCII = False
        Me.txtDevMobile.IsCanEdit = True
        Me.txtDevMobile.Location = New System.Drawing.Point(116, 102)
        Me.txtDevMobile.Name = "txtDevMobile"
        Me.txtDevMobile.Properties.MaxLength = 50
        Me.txtDevMobile.Size = New System.Drawing.Size(177, 20)
        Me.txtDevMobile.TabIndex = 9
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(14, 105)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl17.TabIndex = 8
        Me.LabelControl17.Text = "Di động:"
        '
        'txtDevTel
        '
        Me.txtDevTel.EditValue = ""
        Me.txtDevTel.EnterMoveNextControl = True
        Me.txtDevTel.IsASCII = False
        Me.txtDevTel.IsCanEdit = True
        Me.txtDevTel.Location = New System.Drawing.Point(116, 79)
        Me.txtDevTel.Name = "txtDevTel"
        Me.txtDevTel.Properties.MaxLength = 50
        Me.txtDevTel.Size = New System.Drawing.Size(177, 20)
        Me.txtDevTel.TabIndex = 7
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(14, 82)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl16.TabIndex = 6
        Me.LabelControl16.Text = "Điện thoại:"
        '
        'txtDevReceiver
        '
        Me.txtDevReceiver.EditValue = ""
        Me.txtDevReceiver.EnterMoveNextControl = True
        Me.txtDevReceiver.IsASCII = False
        Me.txtDevReceiver.IsCanEdit = True
        Me.txtDevReceiver.Location = New System.Drawing.Point(116, 33)
        Me.txtDevReceiver.Name = "txtDevReceiver"
        Me.txtDevReceiver.Properties.MaxLength = 50
        Me.txtDevReceiver.Size = New System.Drawing.Size(177, 20)
        Me.txtDevReceiver.TabIndex = 3
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(14, 36)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(98, 14)
        Me.LabelControl15.TabIndex = 2
        Me.LabelControl15.Text = "Người nhận hàng:"
        '
        'txtDevDriver
        '
        Me.txtDevDriver.EditValue = ""
        Me.txtDevDriver.EnterMoveNextControl = True
        Me.txtDevDriver.IsASCII = False
        Me.txtDevDriver.IsCanEdit = True
        Me.txtDevDriver.Location = New System.Drawing.Point(116, 56)
        Me.txtDevDriver.Name = "txtDevDriver"
        Me.txtDevDriver.Properties.MaxLength = 50
        Me.txtDevDriver.Size = New System.Drawing.Size(177, 20)
        Me.txtDevDriver.TabIndex = 5
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(14, 59)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(73, 14)
        Me.LabelControl14.TabIndex = 4
        Me.LabelControl14.Text = "Họ tên lái xe:"
        '
        'txtDevShipper
        '
        Me.txtDevShipper.EditValue = ""
        Me.txtDevShipper.EnterMoveNextControl = True
        Me.txtDevShipper.IsASCII = False
        Me.txtDevShipper.IsCanEdit = True
        Me.txtDevShipper.Location = New System.Drawing.Point(116, 10)
        Me.txtDevShipper.Name = "txtDevShipper"
        Me.txtDevShipper.Properties.MaxLength = 50
        Me.txtDevShipper.Size = New System.Drawing.Size(177, 20)
        Me.txtDevShipper.TabIndex = 1
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(14, 13)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(93, 14)
        Me.LabelControl11.TabIndex = 0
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
        'btnGet
        '
        Me.btnGet.Appearance.Options.UseTextOptions = True
        Me.btnGet.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnGet.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnGet.ImageOptions.Image = CType(resources.GetObject("btnGet.ImageOptions.Image"), System.Drawing.Image)
        Me.btnGet.IsCanEdit = False
        Me.btnGet.Location = New System.Drawing.Point(14, 59)
        Me.btnGet.MenuStrip = Nothing
        Me.btnGet.Name = "btnGet"
        Me.btnGet.Size = New System.Drawing.Size(173, 23)
        Me.btnGet.TabIndex = 2
        Me.btnGet.Text = "Lấy dữ liệu từ phiếu khác"
        Me.btnGet.ToolTip = "Sao chép dữ liệu từ nghiệp vụ khác"
        '
        'PM_frmRequest
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "PM_frmRequest"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Yêu cầu mua hàng"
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
        CType(Me.txtIPID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSOID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMPID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDetail.ResumeLayout(False)
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtUMID3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFactor3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFactor1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDoc.ResumeLayout(False)
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDetail.ResumeLayout(False)
        CType(Me.tabEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabEntry.ResumeLayout(False)
        Me.pageGeneral.ResumeLayout(False)
        Me.pageGeneral.PerformLayout()
        CType(Me.prgPR.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkProjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvProjID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkDevRequirer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDevRequirer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsOSS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkStaffID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvStaffID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkDepartID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDepartID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.prgPO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCreatorID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStaffName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiAppName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldRequestDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldRequestDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiClosedName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRequestID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDev.ResumeLayout(False)
        Me.pageDev.PerformLayout()
        CType(Me.txtDevAddr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevMobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevTel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevReceiver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevDriver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevShipper.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
