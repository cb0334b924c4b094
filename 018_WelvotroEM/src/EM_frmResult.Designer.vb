<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EM_frmResult
    Inherits Welvotro.Libs.JS_Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(EM_frmResult))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.tabList = New DevExpress.XtraTab.XtraTabControl()
        Me.pageList = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.pageDoc = New DevExpress.XtraTab.XtraTabPage()
        Me.tabDetail = New DevExpress.XtraTab.XtraTabControl()
        Me.pageItem = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcItem = New Welvotro.Libs.JS_GridControl()
        Me.dgvItem = New Welvotro.Libs.JS_GridView()
        Me.flpTools = New DevExpress.Utils.FlyoutPanel()
        Me.grbTool = New Welvotro.Libs.JS_GroupControl()
        Me.btnMulti = New Welvotro.Libs.JS_Button()
        Me.pageDetail = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcDetail = New Welvotro.Libs.JS_GridControl()
        Me.dgvDetail = New Welvotro.Libs.JS_GridView()
        Me.tabCommon = New DevExpress.XtraTab.XtraTabControl()
        Me.pageGeneral = New DevExpress.XtraTab.XtraTabPage()
        Me.btnEOID = New Welvotro.Libs.JS_Button()
        Me.txtEOmRowID = New Welvotro.Libs.JS_TextBox()
        Me.txtMachineID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.txtWorkID = New Welvotro.Libs.JS_TextBox()
        Me.txtWorkName = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtDepartID = New Welvotro.Libs.JS_TextBox()
        Me.txtEOID = New Welvotro.Libs.JS_TextBox()
        Me.txtObjectName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtiAppName = New Welvotro.Libs.JS_TextBox()
        Me.btnAutoID = New Welvotro.Libs.JS_Button()
        Me.txtERmRowID = New Welvotro.Libs.JS_TextBox()
        Me.cldResultDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.txtiClosedName = New Welvotro.Libs.JS_TextBox()
        Me.cmbiClosed = New Welvotro.Libs.JS_Combo()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.cmbiApp = New Welvotro.Libs.JS_Combo()
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.txtMemo1 = New Welvotro.Libs.JS_TextBox()
        Me.txtMemo2 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtResultID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.pageReview = New DevExpress.XtraTab.XtraTabPage()
        Me.txtReviewer = New Welvotro.Libs.JS_TextBox()
        Me.txtiResult = New Welvotro.Libs.JS_TextBox()
        Me.cmbiResult = New Welvotro.Libs.JS_Combo()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtReview = New Welvotro.Libs.JS_MemoText()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.slkModelID = New Welvotro.Libs.JS_Search()
        Me.JS_GridView1 = New Welvotro.Libs.JS_GridView()
        CType(Me.DockManager1, ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grbList, ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.tabList, ComponentModel.ISupportInitialize).BeginInit()
        Me.tabList.SuspendLayout()
        Me.pageList.SuspendLayout()
        CType(Me.dgcList, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDoc.SuspendLayout()
        CType(Me.tabDetail, ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDetail.SuspendLayout()
        Me.pageItem.SuspendLayout()
        CType(Me.dgcItem, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItem, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flpTools, ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTools.SuspendLayout()
        CType(Me.grbTool, ComponentModel.ISupportInitialize).BeginInit()
        Me.grbTool.SuspendLayout()
        Me.pageDetail.SuspendLayout()
        CType(Me.dgcDetail, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetail, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabCommon, ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCommon.SuspendLayout()
        Me.pageGeneral.SuspendLayout()
        CType(Me.txtEOmRowID.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMachineID.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWorkID.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWorkName.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDepartID.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEOID.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectName.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiAppName.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtERmRowID.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldResultDate.Properties.CalendarTimeProperties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldResultDate.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiClosedName.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiClosed.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiApp.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo1.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo2.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtResultID.Properties, ComponentModel.ISupportInitialize).BeginInit()
        Me.pageReview.SuspendLayout()
        CType(Me.txtReviewer.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiResult.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiResult.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReview.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkModelID.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView1, ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1.ID = New Guid("0d30177e-116c-40f5-88ce-65f6e64017c0")
        Me.DockPanel1.Location = New Point(1069, 1)
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.Options.AllowDockAsTabbedDocument = False
        Me.DockPanel1.Options.AllowDockFill = False
        Me.DockPanel1.Options.FloatOnDblClick = False
        Me.DockPanel1.Options.ShowCloseButton = False
        Me.DockPanel1.Options.ShowMaximizeButton = False
        Me.DockPanel1.OriginalSize = New Size(280, 200)
        Me.DockPanel1.Size = New Size(280, 727)
        Me.DockPanel1.Text = "Công cụ Tìm kiếm"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.JS_FindBar1)
        Me.DockPanel1_Container.Location = New Point(4, 26)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New Size(273, 698)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = DockStyle.Fill
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.IsExcelUpdate = False
        Me.JS_FindBar1.Location = New Point(0, 0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New Size(273, 698)
        Me.JS_FindBar1.TabIndex = 0
        '
        'grbList
        '
        Me.grbList.AppearanceCaption.Font = New Font("Tahoma", 14.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.grbList.AppearanceCaption.Options.UseFont = True
        Me.grbList.CaptionImageOptions.Image = My.Resources.Resources.right_16x16
        Me.grbList.Controls.Add(Me.tabList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        ButtonImageOptions1.Image = My.Resources.Resources.left_16x16
        ButtonImageOptions2.Image = My.Resources.Resources.up2_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New Point(1, 1)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New Size(1068, 727)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "KẾT QUẢ BẢO TRÌ"
        Me.grbList.Value = CType(0, Byte)
        '
        'tabList
        '
        Me.tabList.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tabList.Dock = DockStyle.Fill
        Me.tabList.Location = New Point(2, 24)
        Me.tabList.Margin = New Padding(0)
        Me.tabList.Name = "tabList"
        Me.tabList.SelectedTabPage = Me.pageList
        Me.tabList.Size = New Size(1064, 663)
        Me.tabList.TabIndex = 0
        Me.tabList.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageList, Me.pageDoc})
        '
        'pageList
        '
        Me.pageList.Controls.Add(Me.dgcList)
        Me.pageList.Name = "pageList"
        Me.pageList.Padding = New Padding(1)
        Me.pageList.Size = New Size(1062, 637)
        Me.pageList.Text = "Danh sách"
        '
        'dgcList
        '
        Me.dgcList.Location = New Point(71, 67)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Margin = New Padding(0)
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New Size(317, 157)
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
        Me.pageDoc.ImeMode = ImeMode.NoControl
        Me.pageDoc.Name = "pageDoc"
        Me.pageDoc.Padding = New Padding(1)
        Me.pageDoc.Size = New Size(1062, 637)
        Me.pageDoc.Text = "Chứng từ"
        '
        'tabDetail
        '
        Me.tabDetail.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), Image)
        EditorButtonImageOptions1.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.tabDetail.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Tiện ích", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "", "Tool", Nothing)})
        Me.tabDetail.Dock = DockStyle.Fill
        Me.tabDetail.Location = New Point(1, 165)
        Me.tabDetail.Margin = New Padding(0)
        Me.tabDetail.MultiLine = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageItem
        Me.tabDetail.Size = New Size(1060, 471)
        Me.tabDetail.TabIndex = 0
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageDetail, Me.pageItem})
        '
        'pageItem
        '
        Me.pageItem.Controls.Add(Me.dgcItem)
        Me.pageItem.Controls.Add(Me.flpTools)
        Me.pageItem.Margin = New Padding(0)
        Me.pageItem.Name = "pageItem"
        Me.pageItem.Padding = New Padding(1)
        Me.pageItem.Size = New Size(1058, 445)
        Me.pageItem.Text = "Vật tư sử dụng"
        '
        'dgcItem
        '
        Me.dgcItem.Location = New Point(552, 31)
        Me.dgcItem.MainView = Me.dgvItem
        Me.dgcItem.Name = "dgcItem"
        Me.dgcItem.Size = New Size(400, 200)
        Me.dgcItem.TabIndex = 0
        Me.dgcItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItem})
        '
        'dgvItem
        '
        Me.dgvItem.GridControl = Me.dgcItem
        Me.dgvItem.Name = "dgvItem"
        '
        'flpTools
        '
        Me.flpTools.Controls.Add(Me.grbTool)
        Me.flpTools.Location = New Point(232, 18)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Bottom
        Me.flpTools.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.Slide
        Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = False
        Me.flpTools.OwnerControl = Me.pageDetail
        Me.flpTools.ParentForm = Me
        Me.flpTools.Size = New Size(200, 241)
        Me.flpTools.TabIndex = 1
        '
        'grbTool
        '
        Me.grbTool.Controls.Add(Me.btnMulti)
        Me.grbTool.Dock = DockStyle.Fill
        Me.grbTool.IsCanEdit = False
        Me.grbTool.Location = New Point(0, 0)
        Me.grbTool.Name = "grbTool"
        Me.grbTool.Size = New Size(200, 241)
        Me.grbTool.TabIndex = 0
        Me.grbTool.Text = "Tiện ích"
        Me.grbTool.Value = CType(0, Byte)
        '
        'btnMulti
        '
        Me.btnMulti.Appearance.Options.UseTextOptions = True
        Me.btnMulti.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnMulti.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnMulti.ImageOptions.Image = CType(resources.GetObject("btnMulti.ImageOptions.Image"), Image)
        Me.btnMulti.IsCanEdit = False
        Me.btnMulti.Location = New Point(14, 30)
        Me.btnMulti.MenuStrip = Nothing
        Me.btnMulti.Name = "btnMulti"
        Me.btnMulti.Size = New Size(173, 23)
        Me.btnMulti.TabIndex = 0
        Me.btnMulti.Text = "Chọn vật tư, phụ tùng"
        Me.btnMulti.ToolTip = "Nhập vật tư, phụ tùng đã sử dụng"
        '
        'pageDetail
        '
        Me.pageDetail.Controls.Add(Me.dgcDetail)
        Me.pageDetail.Name = "pageDetail"
        Me.pageDetail.Size = New Size(1054, 436)
        Me.pageDetail.Text = "Công việc thực hiện"
        '
        'dgcDetail
        '
        Me.dgcDetail.Location = New Point(345, 29)
        Me.dgcDetail.MainView = Me.dgvDetail
        Me.dgcDetail.Name = "dgcDetail"
        Me.dgcDetail.Size = New Size(400, 200)
        Me.dgcDetail.TabIndex = 3
        Me.dgcDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDetail})
        '
        'dgvDetail
        '
        Me.dgvDetail.GridControl = Me.dgcDetail
        Me.dgvDetail.Name = "dgvDetail"
        '
        'tabCommon
        '
        Me.tabCommon.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tabCommon.Dock = DockStyle.Top
        Me.tabCommon.Location = New Point(1, 1)
        Me.tabCommon.Margin = New Padding(0)
        Me.tabCommon.MultiLine = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabCommon.Name = "tabCommon"
        Me.tabCommon.RightToLeftLayout = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabCommon.SelectedTabPage = Me.pageGeneral
        Me.tabCommon.Size = New Size(1060, 164)
        Me.tabCommon.TabIndex = 1
        Me.tabCommon.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGeneral, Me.pageReview})
        '
        'pageGeneral
        '
        Me.pageGeneral.AutoScroll = True
        Me.pageGeneral.Controls.Add(Me.slkModelID)
        Me.pageGeneral.Controls.Add(Me.btnEOID)
        Me.pageGeneral.Controls.Add(Me.txtEOmRowID)
        Me.pageGeneral.Controls.Add(Me.txtMachineID)
        Me.pageGeneral.Controls.Add(Me.JS_Label5)
        Me.pageGeneral.Controls.Add(Me.txtWorkID)
        Me.pageGeneral.Controls.Add(Me.txtWorkName)
        Me.pageGeneral.Controls.Add(Me.JS_Label4)
        Me.pageGeneral.Controls.Add(Me.txtDepartID)
        Me.pageGeneral.Controls.Add(Me.txtEOID)
        Me.pageGeneral.Controls.Add(Me.txtObjectName)
        Me.pageGeneral.Controls.Add(Me.LabelControl10)
        Me.pageGeneral.Controls.Add(Me.LabelControl6)
        Me.pageGeneral.Controls.Add(Me.LabelControl1)
        Me.pageGeneral.Controls.Add(Me.txtiAppName)
        Me.pageGeneral.Controls.Add(Me.btnAutoID)
        Me.pageGeneral.Controls.Add(Me.txtERmRowID)
        Me.pageGeneral.Controls.Add(Me.cldResultDate)
        Me.pageGeneral.Controls.Add(Me.LabelControl9)
        Me.pageGeneral.Controls.Add(Me.txtiClosedName)
        Me.pageGeneral.Controls.Add(Me.cmbiClosed)
        Me.pageGeneral.Controls.Add(Me.LabelControl8)
        Me.pageGeneral.Controls.Add(Me.LabelControl7)
        Me.pageGeneral.Controls.Add(Me.cmbiApp)
        Me.pageGeneral.Controls.Add(Me.cmbBranchID)
        Me.pageGeneral.Controls.Add(Me.LabelControl4)
        Me.pageGeneral.Controls.Add(Me.txtMemo1)
        Me.pageGeneral.Controls.Add(Me.txtMemo2)
        Me.pageGeneral.Controls.Add(Me.LabelControl2)
        Me.pageGeneral.Controls.Add(Me.txtResultID)
        Me.pageGeneral.Controls.Add(Me.lbProjectID)
        Me.pageGeneral.Margin = New Padding(0)
        Me.pageGeneral.Name = "pageGeneral"
        Me.pageGeneral.Padding = New Padding(1)
        Me.pageGeneral.Size = New Size(1058, 138)
        Me.pageGeneral.Text = "Thông tin chung"
        '
        'btnEOID
        '
        Me.btnEOID.Appearance.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.btnEOID.Appearance.Options.UseFont = True
        Me.btnEOID.Appearance.Options.UseTextOptions = True
        Me.btnEOID.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnEOID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnEOID.ImageOptions.Image = My.Resources.Resources.apply_16x16
        Me.btnEOID.IsCanEdit = True
        Me.btnEOID.Location = New Point(782, 10)
        Me.btnEOID.MenuStrip = Nothing
        Me.btnEOID.Name = "btnEOID"
        Me.btnEOID.Size = New Size(75, 20)
        Me.btnEOID.TabIndex = 20
        Me.btnEOID.Text = "Lệnh BT"
        '
        'txtEOmRowID
        '
        Me.txtEOmRowID.EditValue = ""
        Me.txtEOmRowID.Enabled = False
        Me.txtEOmRowID.EnterMoveNextControl = True
        Me.txtEOmRowID.IsASCII = False
        Me.txtEOmRowID.IsCanEdit = False
        Me.txtEOmRowID.Location = New Point(50, 102)
        Me.txtEOmRowID.Name = "txtEOmRowID"
        Me.txtEOmRowID.Properties.MaxLength = 20
        Me.txtEOmRowID.Properties.ReadOnly = True
        Me.txtEOmRowID.Size = New Size(30, 20)
        Me.txtEOmRowID.TabIndex = 16
        Me.txtEOmRowID.TabStop = False
        '
        'txtMachineID
        '
        Me.txtMachineID.EditValue = ""
        Me.txtMachineID.Enabled = False
        Me.txtMachineID.EnterMoveNextControl = True
        Me.txtMachineID.IsASCII = False
        Me.txtMachineID.IsCanEdit = False
        Me.txtMachineID.Location = New Point(676, 33)
        Me.txtMachineID.Name = "txtMachineID"
        Me.txtMachineID.Properties.MaxLength = 200
        Me.txtMachineID.Size = New Size(181, 20)
        Me.txtMachineID.TabIndex = 22
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New Point(580, 13)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New Size(81, 14)
        Me.JS_Label5.TabIndex = 18
        Me.JS_Label5.Text = "Kiểu/mẫu máy:"
        '
        'txtWorkID
        '
        Me.txtWorkID.EditValue = ""
        Me.txtWorkID.Enabled = False
        Me.txtWorkID.EnterMoveNextControl = True
        Me.txtWorkID.IsASCII = False
        Me.txtWorkID.IsCanEdit = False
        Me.txtWorkID.Location = New Point(93, 56)
        Me.txtWorkID.Name = "txtWorkID"
        Me.txtWorkID.Properties.MaxLength = 200
        Me.txtWorkID.Size = New Size(120, 20)
        Me.txtWorkID.TabIndex = 11
        '
        'txtWorkName
        '
        Me.txtWorkName.EditValue = ""
        Me.txtWorkName.Enabled = False
        Me.txtWorkName.EnterMoveNextControl = True
        Me.txtWorkName.IsASCII = False
        Me.txtWorkName.IsCanEdit = False
        Me.txtWorkName.Location = New Point(218, 56)
        Me.txtWorkName.Name = "txtWorkName"
        Me.txtWorkName.Properties.MaxLength = 200
        Me.txtWorkName.Size = New Size(354, 20)
        Me.txtWorkName.TabIndex = 12
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New Point(14, 59)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New Size(59, 14)
        Me.JS_Label4.TabIndex = 10
        Me.JS_Label4.Text = "Hạng mục:"
        '
        'txtDepartID
        '
        Me.txtDepartID.EditValue = ""
        Me.txtDepartID.Enabled = False
        Me.txtDepartID.EnterMoveNextControl = True
        Me.txtDepartID.IsASCII = False
        Me.txtDepartID.IsCanEdit = False
        Me.txtDepartID.Location = New Point(93, 33)
        Me.txtDepartID.Name = "txtDepartID"
        Me.txtDepartID.Properties.MaxLength = 200
        Me.txtDepartID.Size = New Size(120, 20)
        Me.txtDepartID.TabIndex = 8
        '
        'txtEOID
        '
        Me.txtEOID.EditValue = ""
        Me.txtEOID.Enabled = False
        Me.txtEOID.EnterMoveNextControl = True
        Me.txtEOID.IsASCII = False
        Me.txtEOID.IsCanEdit = False
        Me.txtEOID.Location = New Point(676, 56)
        Me.txtEOID.Name = "txtEOID"
        Me.txtEOID.Properties.MaxLength = 200
        Me.txtEOID.Size = New Size(181, 20)
        Me.txtEOID.TabIndex = 24
        '
        'txtObjectName
        '
        Me.txtObjectName.EditValue = ""
        Me.txtObjectName.Enabled = False
        Me.txtObjectName.EnterMoveNextControl = True
        Me.txtObjectName.IsASCII = False
        Me.txtObjectName.IsCanEdit = False
        Me.txtObjectName.Location = New Point(218, 33)
        Me.txtObjectName.Name = "txtObjectName"
        Me.txtObjectName.Properties.MaxLength = 200
        Me.txtObjectName.Size = New Size(354, 20)
        Me.txtObjectName.TabIndex = 9
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New Point(14, 36)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New Size(59, 14)
        Me.LabelControl10.TabIndex = 7
        Me.LabelControl10.Text = "Đối tượng:"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New Point(580, 59)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New Size(70, 14)
        Me.LabelControl6.TabIndex = 23
        Me.LabelControl6.Text = "Lệnh bảo trì:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New Point(580, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New Size(25, 14)
        Me.LabelControl1.TabIndex = 21
        Me.LabelControl1.Text = "Máy:"
        '
        'txtiAppName
        '
        Me.txtiAppName.EditValue = ""
        Me.txtiAppName.Enabled = False
        Me.txtiAppName.EnterMoveNextControl = True
        Me.txtiAppName.IsASCII = False
        Me.txtiAppName.IsCanEdit = False
        Me.txtiAppName.Location = New Point(728, 79)
        Me.txtiAppName.Name = "txtiAppName"
        Me.txtiAppName.Properties.MaxLength = 200
        Me.txtiAppName.Size = New Size(129, 20)
        Me.txtiAppName.TabIndex = 27
        '
        'btnAutoID
        '
        Me.btnAutoID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAutoID.ImageOptions.Image = CType(resources.GetObject("btnAutoID.ImageOptions.Image"), Image)
        Me.btnAutoID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnAutoID.IsCanEdit = False
        Me.btnAutoID.Location = New Point(216, 10)
        Me.btnAutoID.MenuStrip = Nothing
        Me.btnAutoID.Name = "btnAutoID"
        Me.btnAutoID.Size = New Size(20, 20)
        Me.btnAutoID.TabIndex = 2
        Me.btnAutoID.TabStop = False
        '
        'txtERmRowID
        '
        Me.txtERmRowID.EditValue = ""
        Me.txtERmRowID.Enabled = False
        Me.txtERmRowID.EnterMoveNextControl = True
        Me.txtERmRowID.IsASCII = False
        Me.txtERmRowID.IsCanEdit = False
        Me.txtERmRowID.Location = New Point(14, 102)
        Me.txtERmRowID.Name = "txtERmRowID"
        Me.txtERmRowID.Properties.MaxLength = 20
        Me.txtERmRowID.Properties.ReadOnly = True
        Me.txtERmRowID.Size = New Size(30, 20)
        Me.txtERmRowID.TabIndex = 15
        Me.txtERmRowID.TabStop = False
        '
        'cldResultDate
        '
        Me.cldResultDate.EditValue = Nothing
        Me.cldResultDate.EnterMoveNextControl = True
        Me.cldResultDate.IsCanEdit = True
        Me.cldResultDate.Location = New Point(298, 10)
        Me.cldResultDate.Name = "cldResultDate"
        Me.cldResultDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cldResultDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cldResultDate.Size = New Size(100, 20)
        Me.cldResultDate.TabIndex = 4
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New Point(242, 13)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New Size(50, 14)
        Me.LabelControl9.TabIndex = 3
        Me.LabelControl9.Text = "Ngày lập:"
        '
        'txtiClosedName
        '
        Me.txtiClosedName.EditValue = ""
        Me.txtiClosedName.Enabled = False
        Me.txtiClosedName.EnterMoveNextControl = True
        Me.txtiClosedName.IsASCII = False
        Me.txtiClosedName.IsCanEdit = False
        Me.txtiClosedName.Location = New Point(728, 102)
        Me.txtiClosedName.Name = "txtiClosedName"
        Me.txtiClosedName.Properties.MaxLength = 200
        Me.txtiClosedName.Size = New Size(129, 20)
        Me.txtiClosedName.TabIndex = 30
        '
        'cmbiClosed
        '
        Me.cmbiClosed.ComboID = Nothing
        Me.cmbiClosed.DataSource = Nothing
        Me.cmbiClosed.EditValue = ""
        Me.cmbiClosed.Enabled = False
        Me.cmbiClosed.EnterMoveNextControl = True
        Me.cmbiClosed.IsCanEdit = False
        Me.cmbiClosed.IsMenuHide = False
        Me.cmbiClosed.Location = New Point(676, 102)
        Me.cmbiClosed.MenuID = ""
        Me.cmbiClosed.Name = "cmbiClosed"
        Me.cmbiClosed.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cmbiClosed.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbiClosed.Properties.NullText = ""
        Me.cmbiClosed.Size = New Size(50, 20)
        Me.cmbiClosed.TabIndex = 29
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New Point(580, 82)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New Size(91, 14)
        Me.LabelControl8.TabIndex = 25
        Me.LabelControl8.Text = "T.trạng x.duyệt:"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New Point(580, 105)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New Size(87, 14)
        Me.LabelControl7.TabIndex = 28
        Me.LabelControl7.Text = "Trạng thái c.từ:"
        '
        'cmbiApp
        '
        Me.cmbiApp.ComboID = Nothing
        Me.cmbiApp.DataSource = Nothing
        Me.cmbiApp.EditValue = ""
        Me.cmbiApp.Enabled = False
        Me.cmbiApp.EnterMoveNextControl = True
        Me.cmbiApp.IsCanEdit = False
        Me.cmbiApp.IsMenuHide = False
        Me.cmbiApp.Location = New Point(676, 79)
        Me.cmbiApp.MenuID = ""
        Me.cmbiApp.Name = "cmbiApp"
        Me.cmbiApp.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cmbiApp.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbiApp.Properties.NullText = ""
        Me.cmbiApp.Size = New Size(50, 20)
        Me.cmbiApp.TabIndex = 26
        '
        'cmbBranchID
        '
        Me.cmbBranchID.ComboID = Nothing
        Me.cmbBranchID.DataSource = Nothing
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New Point(472, 10)
        Me.cmbBranchID.MenuID = ""
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cmbBranchID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New Size(100, 20)
        Me.cmbBranchID.TabIndex = 6
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New Point(404, 13)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New Size(62, 14)
        Me.LabelControl4.TabIndex = 5
        Me.LabelControl4.Text = "Đơn vị/C.N:"
        '
        'txtMemo1
        '
        Me.txtMemo1.EditValue = ""
        Me.txtMemo1.EnterMoveNextControl = True
        Me.txtMemo1.IsASCII = False
        Me.txtMemo1.IsCanEdit = True
        Me.txtMemo1.Location = New Point(93, 79)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Properties.MaxLength = 250
        Me.txtMemo1.Size = New Size(479, 20)
        Me.txtMemo1.TabIndex = 14
        '
        'txtMemo2
        '
        Me.txtMemo2.EditValue = ""
        Me.txtMemo2.EnterMoveNextControl = True
        Me.txtMemo2.IsASCII = False
        Me.txtMemo2.IsCanEdit = True
        Me.txtMemo2.Location = New Point(93, 102)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Properties.MaxLength = 250
        Me.txtMemo2.Size = New Size(479, 20)
        Me.txtMemo2.TabIndex = 17
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New Point(14, 82)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New Size(49, 14)
        Me.LabelControl2.TabIndex = 13
        Me.LabelControl2.Text = "Diễn giải:"
        '
        'txtResultID
        '
        Me.txtResultID.EditValue = ""
        Me.txtResultID.EnterMoveNextControl = True
        Me.txtResultID.IsASCII = True
        Me.txtResultID.IsCanEdit = True
        Me.txtResultID.Location = New Point(93, 10)
        Me.txtResultID.Name = "txtResultID"
        Me.txtResultID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtResultID.Properties.MaxLength = 15
        Me.txtResultID.Size = New Size(120, 20)
        Me.txtResultID.TabIndex = 1
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New Point(14, 13)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New Size(74, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Số chứng từ:"
        '
        'pageReview
        '
        Me.pageReview.Controls.Add(Me.txtReviewer)
        Me.pageReview.Controls.Add(Me.txtiResult)
        Me.pageReview.Controls.Add(Me.cmbiResult)
        Me.pageReview.Controls.Add(Me.JS_Label3)
        Me.pageReview.Controls.Add(Me.JS_Label2)
        Me.pageReview.Controls.Add(Me.txtReview)
        Me.pageReview.Controls.Add(Me.JS_Label1)
        Me.pageReview.Name = "pageReview"
        Me.pageReview.Size = New Size(1054, 138)
        Me.pageReview.Text = "Đánh giá"
        '
        'txtReviewer
        '
        Me.txtReviewer.EditValue = ""
        Me.txtReviewer.EnterMoveNextControl = True
        Me.txtReviewer.IsASCII = False
        Me.txtReviewer.IsCanEdit = True
        Me.txtReviewer.Location = New Point(597, 12)
        Me.txtReviewer.Name = "txtReviewer"
        Me.txtReviewer.Properties.MaxLength = 50
        Me.txtReviewer.Size = New Size(150, 20)
        Me.txtReviewer.TabIndex = 3
        '
        'txtiResult
        '
        Me.txtiResult.EditValue = ""
        Me.txtiResult.Enabled = False
        Me.txtiResult.EnterMoveNextControl = True
        Me.txtiResult.IsASCII = False
        Me.txtiResult.IsCanEdit = False
        Me.txtiResult.Location = New Point(614, 35)
        Me.txtiResult.Name = "txtiResult"
        Me.txtiResult.Properties.MaxLength = 200
        Me.txtiResult.Size = New Size(133, 20)
        Me.txtiResult.TabIndex = 6
        '
        'cmbiResult
        '
        Me.cmbiResult.ComboID = Nothing
        Me.cmbiResult.DataSource = Nothing
        Me.cmbiResult.EditValue = ""
        Me.cmbiResult.Enabled = False
        Me.cmbiResult.EnterMoveNextControl = True
        Me.cmbiResult.IsCanEdit = True
        Me.cmbiResult.IsMenuHide = False
        Me.cmbiResult.Location = New Point(558, 35)
        Me.cmbiResult.MenuID = ""
        Me.cmbiResult.Name = "cmbiResult"
        Me.cmbiResult.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiResult.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiResult.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cmbiResult.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbiResult.Properties.NullText = ""
        Me.cmbiResult.Size = New Size(50, 20)
        Me.cmbiResult.TabIndex = 5
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New Point(505, 38)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New Size(47, 14)
        Me.JS_Label3.TabIndex = 4
        Me.JS_Label3.Text = "Kết quả:"
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New Point(505, 15)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New Size(86, 14)
        Me.JS_Label2.TabIndex = 2
        Me.JS_Label2.Text = "Người đánh giá:"
        '
        'txtReview
        '
        Me.txtReview.EditValue = ""
        Me.txtReview.EnterMoveNextControl = True
        Me.txtReview.IsCanEdit = False
        Me.txtReview.Location = New Point(73, 12)
        Me.txtReview.Name = "txtReview"
        Me.txtReview.Size = New Size(414, 90)
        Me.txtReview.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New Point(12, 12)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New Size(54, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Nhận xét:"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), Image)
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddToolTip = "Thêm mới (Ctrl+T)"
        Me.JS_ActionBar1.AddVisible = True
        Me.JS_ActionBar1.Appearance.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), Image)
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), Image)
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelToolTip = "Xóa (Ctrl+B)"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New Point(2, 687)
        Me.JS_ActionBar1.Margin = New Padding(0)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = True
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New Size(1064, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'slkModelID
        '
        Me.slkModelID.EnterMoveNextControl = True
        Me.slkModelID.IsCanEdit = True
        Me.slkModelID.IsMenuHide = True
        Me.slkModelID.Location = New Point(676, 10)
        Me.slkModelID.Name = "slkModelID"
        Me.slkModelID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkModelID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkModelID.Properties.AppearanceFocused.BackColor = Color.YellowGreen
        Me.slkModelID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.slkModelID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.slkModelID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.slkModelID.Properties.NullText = ""
        Me.slkModelID.Properties.PopupView = Me.JS_GridView1
        Me.slkModelID.Properties.ShowClearButton = False
        Me.slkModelID.Properties.ShowNullValuePrompt = CType(5, DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.slkModelID.Properties.ValidateOnEnterKey = True
        Me.slkModelID.Size = New Size(100, 20)
        Me.slkModelID.TabIndex = 19
        '
        'JS_GridView1
        '
        Me.JS_GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_GridView1.Name = "JS_GridView1"
        Me.JS_GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_GridView1.OptionsView.ShowGroupPanel = False
        '
        'EM_frmResult
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(1350, 729)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "EM_frmResult"
        Me.Padding = New Padding(1)
        Me.Text = "Kết quả bảo trì"
        CType(Me.DockManager1, ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.grbList, ComponentModel.ISupportInitialize).EndInit()
        Me.grbList.ResumeLayout(False)
        CType(Me.tabList, ComponentModel.ISupportInitialize).EndInit()
        Me.tabList.ResumeLayout(False)
        Me.pageList.ResumeLayout(False)
        CType(Me.dgcList, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, ComponentModel.ISupportInitialize).EndInit()
        Me.pageDoc.ResumeLayout(False)
        CType(Me.tabDetail, ComponentModel.ISupportInitialize).EndInit()
        Me.tabDetail.ResumeLayout(False)
        Me.pageItem.ResumeLayout(False)
        CType(Me.dgcItem, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItem, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flpTools, ComponentModel.ISupportInitialize).EndInit()
        Me.flpTools.ResumeLayout(False)
        CType(Me.grbTool, ComponentModel.ISupportInitialize).EndInit()
        Me.grbTool.ResumeLayout(False)
        Me.pageDetail.ResumeLayout(False)
        CType(Me.dgcDetail, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetail, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabCommon, ComponentModel.ISupportInitialize).EndInit()
        Me.tabCommon.ResumeLayout(False)
        Me.pageGeneral.ResumeLayout(False)
        Me.pageGeneral.PerformLayout()
        CType(Me.txtEOmRowID.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMachineID.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWorkID.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWorkName.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDepartID.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEOID.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectName.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiAppName.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtERmRowID.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldResultDate.Properties.CalendarTimeProperties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldResultDate.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiClosedName.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiClosed.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiApp.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo1.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo2.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtResultID.Properties, ComponentModel.ISupportInitialize).EndInit()
        Me.pageReview.ResumeLayout(False)
        Me.pageReview.PerformLayout()
        CType(Me.txtReviewer.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiResult.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiResult.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReview.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkModelID.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView1, ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grbList As Libs.JS_GroupControl
    Friend WithEvents JS_FindBar1 As Libs.JS_FindBar
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents tabList As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageList As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents pageDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageItem As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcItem As Libs.JS_GridControl
    Friend WithEvents dgvItem As Libs.JS_GridView
    Friend WithEvents flpTools As DevExpress.Utils.FlyoutPanel
    Friend WithEvents grbTool As Libs.JS_GroupControl
    Friend WithEvents btnMulti As Libs.JS_Button
    Friend WithEvents pageDetail As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcDetail As Libs.JS_GridControl
    Friend WithEvents dgvDetail As Libs.JS_GridView
    Friend WithEvents tabCommon As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageGeneral As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtDepartID As Libs.JS_TextBox
    Friend WithEvents txtEOID As Libs.JS_TextBox
    Friend WithEvents txtObjectName As Libs.JS_TextBox
    Friend WithEvents LabelControl10 As Libs.JS_Label
    Friend WithEvents LabelControl6 As Libs.JS_Label
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents txtiAppName As Libs.JS_TextBox
    Friend WithEvents btnAutoID As Libs.JS_Button
    Friend WithEvents txtERmRowID As Libs.JS_TextBox
    Friend WithEvents cldResultDate As Libs.JS_DateEdit
    Friend WithEvents LabelControl9 As Libs.JS_Label
    Friend WithEvents txtiClosedName As Libs.JS_TextBox
    Friend WithEvents cmbiClosed As Libs.JS_Combo
    Friend WithEvents LabelControl8 As Libs.JS_Label
    Friend WithEvents LabelControl7 As Libs.JS_Label
    Friend WithEvents cmbiApp As Libs.JS_Combo
    Friend WithEvents cmbBranchID As Libs.JS_Combo
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents txtMemo1 As Libs.JS_TextBox
    Friend WithEvents txtMemo2 As Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents txtResultID As Libs.JS_TextBox
    Friend WithEvents lbProjectID As Libs.JS_Label
    Friend WithEvents pageReview As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtReviewer As Libs.JS_TextBox
    Friend WithEvents txtiResult As Libs.JS_TextBox
    Friend WithEvents cmbiResult As Libs.JS_Combo
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents txtReview As Libs.JS_MemoText
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents txtWorkID As Libs.JS_TextBox
    Friend WithEvents txtWorkName As Libs.JS_TextBox
    Friend WithEvents JS_Label4 As Libs.JS_Label
    Friend WithEvents JS_Label5 As Libs.JS_Label
    Friend WithEvents txtMachineID As Libs.JS_TextBox
    Friend WithEvents txtEOmRowID As Libs.JS_TextBox
    Friend WithEvents btnEOID As Libs.JS_Button
    Friend WithEvents slkModelID As Libs.JS_Search
    Friend WithEvents JS_GridView1 As Libs.JS_GridView
End Class
