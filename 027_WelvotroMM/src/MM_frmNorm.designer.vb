Partial Class MM_frmNorm
    Inherits Libs.JS_Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_frmNorm))
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions3 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions4 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.tabList = New DevExpress.XtraTab.XtraTabControl()
        Me.pageList = New Welvotro.Libs.JS_XtraTabPage()
        Me.flpTree = New DevExpress.Utils.FlyoutPanel()
        Me.TreeList1 = New DevExpress.XtraTreeList.TreeList()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgbList = New Welvotro.Libs.JS_GridBand()
        Me.pageItem = New Welvotro.Libs.JS_XtraTabPage()
        Me.tabDetail = New DevExpress.XtraTab.XtraTabControl()
        Me.pageM = New Welvotro.Libs.JS_XtraTabPage()
        Me.flpTools = New DevExpress.Utils.FlyoutPanel()
        Me.grbTool = New Welvotro.Libs.JS_GroupControl()
        Me.btnCopy2 = New Welvotro.Libs.JS_Button()
        Me.btnColorCopy = New Welvotro.Libs.JS_Button()
        Me.btnRowCopy = New Welvotro.Libs.JS_Button()
        Me.btnSizeCopy = New Welvotro.Libs.JS_Button()
        Me.btnMulti = New Welvotro.Libs.JS_Button()
        Me.btnExcel = New Welvotro.Libs.JS_Button()
        Me.btnCopy1 = New Welvotro.Libs.JS_Button()
        Me.btnAP = New Welvotro.Libs.JS_Button()
        Me.dgcItemM = New Welvotro.Libs.JS_GridControl()
        Me.dgvItemM = New Welvotro.Libs.JS_GridView()
        Me.pageS = New Welvotro.Libs.JS_XtraTabPage()
        Me.dgcItemS = New Welvotro.Libs.JS_GridControl()
        Me.dgvItemS = New Welvotro.Libs.JS_GridView()
        Me.pageJ = New Welvotro.Libs.JS_XtraTabPage()
        Me.dgcItemJ = New Welvotro.Libs.JS_GridControl()
        Me.dgvItemJ = New Welvotro.Libs.JS_GridView()
        Me.tabCommon = New DevExpress.XtraTab.XtraTabControl()
        Me.pageGeneral = New Welvotro.Libs.JS_XtraTabPage()
        Me.nudFactor3 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtUMID3 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.btnPer = New Welvotro.Libs.JS_Button()
        Me.nudScrapPer1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtSizeID = New Welvotro.Libs.JS_TextBox()
        Me.txtColorID = New Welvotro.Libs.JS_TextBox()
        Me.cmbVerID = New Welvotro.Libs.JS_Combo()
        Me.txtItemID = New Welvotro.Libs.JS_TextBox()
        Me.txtTRowID = New Welvotro.Libs.JS_TextBox()
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox()
        Me.nudFactor2 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudFactor1 = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.txtMemo1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.txtUMID2 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.txtUMID1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.cldVerDate1 = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.cmbFSizeID = New Welvotro.Libs.JS_Combo()
        Me.cmbFColorID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtItemName1 = New Welvotro.Libs.JS_TextBox()
        Me.txtFItemID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.pageDev = New Welvotro.Libs.JS_XtraTabPage()
        Me.txtRemark = New DevExpress.XtraEditors.MemoEdit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabList.SuspendLayout()
        Me.pageList.SuspendLayout()
        CType(Me.flpTree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTree.SuspendLayout()
        CType(Me.TreeList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageItem.SuspendLayout()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDetail.SuspendLayout()
        Me.pageM.SuspendLayout()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTools.SuspendLayout()
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbTool.SuspendLayout()
        CType(Me.dgcItemM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageS.SuspendLayout()
        CType(Me.dgcItemS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageJ.SuspendLayout()
        CType(Me.dgcItemJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCommon.SuspendLayout()
        Me.pageGeneral.SuspendLayout()
        CType(Me.nudFactor3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudScrapPer1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSizeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColorID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVerID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFactor2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFactor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldVerDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldVerDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFSizeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFColorID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDev.SuspendLayout()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1.Location = New System.Drawing.Point(853, 1)
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.Options.AllowDockAsTabbedDocument = False
        Me.DockPanel1.Options.AllowDockFill = False
        Me.DockPanel1.Options.FloatOnDblClick = False
        Me.DockPanel1.Options.ShowCloseButton = False
        Me.DockPanel1.Options.ShowMaximizeButton = False
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(280, 200)
        Me.DockPanel1.Size = New System.Drawing.Size(280, 559)
        Me.DockPanel1.Text = "Công cụ Tìm kiếm"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.JS_FindBar1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(5, 23)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(271, 532)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Margin = New System.Windows.Forms.Padding(0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(260, 456)
        Me.JS_FindBar1.TabIndex = 0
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(1, 522)
        Me.JS_ActionBar1.Margin = New System.Windows.Forms.Padding(0)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(852, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoText2 = "UnSave"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.JS_GroupControl1.CaptionImageOptions.Image = CType(resources.GetObject("JS_GroupControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.JS_GroupControl1.Controls.Add(Me.tabList)
        ButtonImageOptions1.Image = CType(resources.GetObject("ButtonImageOptions1.Image"), System.Drawing.Image)
        ButtonImageOptions2.Image = CType(resources.GetObject("ButtonImageOptions2.Image"), System.Drawing.Image)
        ButtonImageOptions2.Location = DevExpress.XtraEditors.ButtonPanel.ImageLocation.BeforeText
        ButtonImageOptions3.Image = My.Resources.Resources.up2_16x16
        ButtonImageOptions4.Image = CType(resources.GetObject("ButtonImageOptions4.Image"), System.Drawing.Image)
        Me.JS_GroupControl1.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Button", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Xếp bậc sản phẩm", -1, True, Nothing, True, False, True, "Level", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Task", False, ButtonImageOptions3, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Cây định mức", False, ButtonImageOptions4, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Xem cây định mức", -1, True, Nothing, True, False, True, "Tree", -1)})
        Me.JS_GroupControl1.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(1, 1)
        Me.JS_GroupControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Padding = New System.Windows.Forms.Padding(1)
        Me.JS_GroupControl1.Size = New System.Drawing.Size(852, 521)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "ĐỊNH MỨC SẢN XUẤT"
        Me.JS_GroupControl1.Text1 = Nothing
        Me.JS_GroupControl1.Text2 = Nothing
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'tabList
        '
        Me.tabList.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tabList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabList.Location = New System.Drawing.Point(3, 31)
        Me.tabList.Margin = New System.Windows.Forms.Padding(0)
        Me.tabList.Name = "tabList"
        Me.tabList.SelectedTabPage = Me.pageList
        Me.tabList.Size = New System.Drawing.Size(846, 487)
        Me.tabList.TabIndex = 0
        Me.tabList.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageList, Me.pageItem})
        '
        'pageList
        '
        Me.pageList.Controls.Add(Me.flpTree)
        Me.pageList.Controls.Add(Me.dgcList)
        Me.pageList.Name = "pageList"
        Me.pageList.Padding = New System.Windows.Forms.Padding(1)
        Me.pageList.Size = New System.Drawing.Size(840, 458)
        Me.pageList.Text = "Danh sách"
        Me.pageList.Text1 = Nothing
        Me.pageList.Text2 = Nothing
        '
        'flpTree
        '
        Me.flpTree.Controls.Add(Me.TreeList1)
        Me.flpTree.Location = New System.Drawing.Point(27, 30)
        Me.flpTree.Name = "flpTree"
        Me.flpTree.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Left
        Me.flpTree.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.None
        Me.flpTree.Options.CloseOnOuterClick = True
        Me.flpTree.OwnerControl = Me.tabList
        Me.flpTree.ParentForm = Me
        Me.flpTree.Size = New System.Drawing.Size(780, 95)
        Me.flpTree.TabIndex = 1
        '
        'TreeList1
        '
        Me.TreeList1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TreeList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeList1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeList1.Location = New System.Drawing.Point(0, 0)
        Me.TreeList1.Name = "TreeList1"
        Me.TreeList1.Size = New System.Drawing.Size(780, 95)
        Me.TreeList1.TabIndex = 1
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(277, 156)
        Me.dgcList.MainView = Me.dgbList
        Me.dgcList.Margin = New System.Windows.Forms.Padding(0)
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(265, 145)
        Me.dgcList.TabIndex = 0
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
        'pageItem
        '
        Me.pageItem.Controls.Add(Me.tabDetail)
        Me.pageItem.Controls.Add(Me.tabCommon)
        Me.pageItem.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pageItem.Name = "pageItem"
        Me.pageItem.Padding = New System.Windows.Forms.Padding(1)
        Me.pageItem.Size = New System.Drawing.Size(1120, 458)
        Me.pageItem.Text = "Định mức"
        Me.pageItem.Text1 = Nothing
        Me.pageItem.Text2 = Nothing
        '
        'tabDetail
        '
        Me.tabDetail.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        EditorButtonImageOptions1.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.tabDetail.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Tiện ích", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject2, "", "Tool", Nothing)})
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(1, 140)
        Me.tabDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageM
        Me.tabDetail.Size = New System.Drawing.Size(1118, 317)
        Me.tabDetail.TabIndex = 1
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageM, Me.pageS, Me.pageJ})
        '
        'pageM
        '
        Me.pageM.Controls.Add(Me.flpTools)
        Me.pageM.Controls.Add(Me.dgcItemM)
        Me.pageM.Margin = New System.Windows.Forms.Padding(0)
        Me.pageM.Name = "pageM"
        Me.pageM.Padding = New System.Windows.Forms.Padding(1)
        Me.pageM.Size = New System.Drawing.Size(1112, 288)
        Me.pageM.Text = "Nguyên liệu"
        Me.pageM.Text1 = Nothing
        Me.pageM.Text2 = Nothing
        '
        'flpTools
        '
        Me.flpTools.Controls.Add(Me.grbTool)
        Me.flpTools.Location = New System.Drawing.Point(348, 5)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Left
        Me.flpTools.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.None
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = False
        Me.flpTools.OwnerControl = Me.pageM
        Me.flpTools.Size = New System.Drawing.Size(200, 278)
        Me.flpTools.TabIndex = 1
        '
        'grbTool
        '
        Me.grbTool.Controls.Add(Me.btnCopy2)
        Me.grbTool.Controls.Add(Me.btnColorCopy)
        Me.grbTool.Controls.Add(Me.btnRowCopy)
        Me.grbTool.Controls.Add(Me.btnSizeCopy)
        Me.grbTool.Controls.Add(Me.btnMulti)
        Me.grbTool.Controls.Add(Me.btnExcel)
        Me.grbTool.Controls.Add(Me.btnCopy1)
        Me.grbTool.Controls.Add(Me.btnAP)
        Me.grbTool.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbTool.IsCanEdit = False
        Me.grbTool.Location = New System.Drawing.Point(0, 0)
        Me.grbTool.Name = "grbTool"
        Me.grbTool.Size = New System.Drawing.Size(200, 278)
        Me.grbTool.TabIndex = 1
        Me.grbTool.Text = "Tiện ích"
        Me.grbTool.Text1 = Nothing
        Me.grbTool.Text2 = Nothing
        Me.grbTool.Value = CType(0, Byte)
        '
        'btnCopy2
        '
        Me.btnCopy2.Appearance.Options.UseTextOptions = True
        Me.btnCopy2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnCopy2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnCopy2.ImageOptions.Image = CType(resources.GetObject("btnCopy2.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCopy2.IsCanEdit = False
        Me.btnCopy2.Location = New System.Drawing.Point(14, 88)
        Me.btnCopy2.MenuStrip = Nothing
        Me.btnCopy2.Name = "btnCopy2"
        Me.btnCopy2.Size = New System.Drawing.Size(172, 23)
        Me.btnCopy2.TabIndex = 7
        Me.btnCopy2.Text = "Copy ĐM cho s.phẩm khác"
        Me.btnCopy2.Text1 = Nothing
        Me.btnCopy2.Text2 = Nothing
        Me.btnCopy2.ToolTip = "Copy định mức của sp hiện tại, cho sản phẩm khác"
        '
        'btnColorCopy
        '
        Me.btnColorCopy.Appearance.Options.UseTextOptions = True
        Me.btnColorCopy.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnColorCopy.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnColorCopy.ImageOptions.Image = CType(resources.GetObject("btnColorCopy.ImageOptions.Image"), System.Drawing.Image)
        Me.btnColorCopy.IsCanEdit = False
        Me.btnColorCopy.Location = New System.Drawing.Point(14, 175)
        Me.btnColorCopy.MenuStrip = Nothing
        Me.btnColorCopy.Name = "btnColorCopy"
        Me.btnColorCopy.Size = New System.Drawing.Size(172, 23)
        Me.btnColorCopy.TabIndex = 6
        Me.btnColorCopy.Text = "Copy ĐM cho dải Màu"
        Me.btnColorCopy.Text1 = Nothing
        Me.btnColorCopy.Text2 = Nothing
        '
        'btnRowCopy
        '
        Me.btnRowCopy.Appearance.Options.UseTextOptions = True
        Me.btnRowCopy.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnRowCopy.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnRowCopy.ImageOptions.Image = CType(resources.GetObject("btnRowCopy.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRowCopy.IsCanEdit = False
        Me.btnRowCopy.Location = New System.Drawing.Point(14, 117)
        Me.btnRowCopy.MenuStrip = Nothing
        Me.btnRowCopy.Name = "btnRowCopy"
        Me.btnRowCopy.Size = New System.Drawing.Size(172, 23)
        Me.btnRowCopy.TabIndex = 5
        Me.btnRowCopy.Text = "Copy NL cho Màu/size"
        Me.btnRowCopy.Text1 = Nothing
        Me.btnRowCopy.Text2 = Nothing
        Me.btnRowCopy.ToolTip = "Copy dòng định mức Nguyên liệu ""đang đứng"" " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" &
    "cho các định mức Màu/Size khác của cùng Sản phẩm"
        '
        'btnSizeCopy
        '
        Me.btnSizeCopy.Appearance.Options.UseTextOptions = True
        Me.btnSizeCopy.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnSizeCopy.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnSizeCopy.ImageOptions.Image = CType(resources.GetObject("btnSizeCopy.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSizeCopy.IsCanEdit = False
        Me.btnSizeCopy.Location = New System.Drawing.Point(14, 146)
        Me.btnSizeCopy.MenuStrip = Nothing
        Me.btnSizeCopy.Name = "btnSizeCopy"
        Me.btnSizeCopy.Size = New System.Drawing.Size(172, 23)
        Me.btnSizeCopy.TabIndex = 4
        Me.btnSizeCopy.Text = "Copy ĐM cho dải Size"
        Me.btnSizeCopy.Text1 = Nothing
        Me.btnSizeCopy.Text2 = Nothing
        '
        'btnMulti
        '
        Me.btnMulti.Appearance.Options.UseTextOptions = True
        Me.btnMulti.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnMulti.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnMulti.ImageOptions.Image = CType(resources.GetObject("btnMulti.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMulti.IsCanEdit = False
        Me.btnMulti.Location = New System.Drawing.Point(14, 204)
        Me.btnMulti.MenuStrip = Nothing
        Me.btnMulti.Name = "btnMulti"
        Me.btnMulti.Size = New System.Drawing.Size(173, 23)
        Me.btnMulti.TabIndex = 3
        Me.btnMulti.Text = "Chọn nhanh Nguyên liệu"
        Me.btnMulti.Text1 = Nothing
        Me.btnMulti.Text2 = Nothing
        '
        'btnExcel
        '
        Me.btnExcel.Appearance.Options.UseTextOptions = True
        Me.btnExcel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnExcel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnExcel.ImageOptions.Image = My.Resources.Resources.Excel
        Me.btnExcel.IsCanEdit = False
        Me.btnExcel.Location = New System.Drawing.Point(14, 233)
        Me.btnExcel.MenuStrip = Nothing
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(172, 23)
        Me.btnExcel.TabIndex = 2
        Me.btnExcel.Text = "Nhận nguyên liệu từ Excel"
        Me.btnExcel.Text1 = Nothing
        Me.btnExcel.Text2 = Nothing
        '
        'btnCopy1
        '
        Me.btnCopy1.Appearance.Options.UseTextOptions = True
        Me.btnCopy1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnCopy1.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnCopy1.ImageOptions.Image = CType(resources.GetObject("btnCopy1.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCopy1.IsCanEdit = False
        Me.btnCopy1.Location = New System.Drawing.Point(14, 59)
        Me.btnCopy1.MenuStrip = Nothing
        Me.btnCopy1.Name = "btnCopy1"
        Me.btnCopy1.Size = New System.Drawing.Size(172, 23)
        Me.btnCopy1.TabIndex = 1
        Me.btnCopy1.Text = "Copy ĐM từ s.phẩm khác"
        Me.btnCopy1.Text1 = Nothing
        Me.btnCopy1.Text2 = Nothing
        Me.btnCopy1.ToolTip = "Lấy định mức của sản phẩm khác"
        '
        'btnAP
        '
        Me.btnAP.Appearance.Options.UseTextOptions = True
        Me.btnAP.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnAP.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnAP.ImageOptions.Image = CType(resources.GetObject("btnAP.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAP.IsCanEdit = False
        Me.btnAP.Location = New System.Drawing.Point(14, 30)
        Me.btnAP.MenuStrip = Nothing
        Me.btnAP.Name = "btnAP"
        Me.btnAP.Size = New System.Drawing.Size(172, 23)
        Me.btnAP.TabIndex = 0
        Me.btnAP.Text = "Duyệt nguyên cây đ.mức"
        Me.btnAP.Text1 = Nothing
        Me.btnAP.Text2 = Nothing
        '
        'dgcItemM
        '
        Me.dgcItemM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcItemM.Location = New System.Drawing.Point(1, 1)
        Me.dgcItemM.MainView = Me.dgvItemM
        Me.dgcItemM.Name = "dgcItemM"
        Me.dgcItemM.Size = New System.Drawing.Size(1110, 286)
        Me.dgcItemM.TabIndex = 0
        Me.dgcItemM.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItemM})
        '
        'dgvItemM
        '
        Me.dgvItemM.CheckSelection = Nothing
        Me.dgvItemM.ColumnCheck = CType(resources.GetObject("dgvItemM.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvItemM.DeliLocked = CType(0, Byte)
        Me.dgvItemM.GridControl = Me.dgcItemM
        Me.dgvItemM.GridID = Nothing
        Me.dgvItemM.IsCopyRight = False
        Me.dgvItemM.IsCustomSelection = False
        Me.dgvItemM.IsEnterFocus = False
        Me.dgvItemM.IsRowHeader = True
        Me.dgvItemM.MenuID = ""
        Me.dgvItemM.MouseMoving = False
        Me.dgvItemM.Name = "dgvItemM"
        Me.dgvItemM.SetFocusCol = 0
        '
        'pageS
        '
        Me.pageS.Controls.Add(Me.dgcItemS)
        Me.pageS.Name = "pageS"
        Me.pageS.Size = New System.Drawing.Size(1112, 288)
        Me.pageS.Text = "Phế phẩm"
        Me.pageS.Text1 = Nothing
        Me.pageS.Text2 = Nothing
        '
        'dgcItemS
        '
        Me.dgcItemS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcItemS.Location = New System.Drawing.Point(0, 0)
        Me.dgcItemS.MainView = Me.dgvItemS
        Me.dgcItemS.Name = "dgcItemS"
        Me.dgcItemS.Size = New System.Drawing.Size(1112, 288)
        Me.dgcItemS.TabIndex = 1
        Me.dgcItemS.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItemS})
        '
        'dgvItemS
        '
        Me.dgvItemS.CheckSelection = Nothing
        Me.dgvItemS.ColumnCheck = CType(resources.GetObject("dgvItemS.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvItemS.DeliLocked = CType(0, Byte)
        Me.dgvItemS.GridControl = Me.dgcItemS
        Me.dgvItemS.GridID = Nothing
        Me.dgvItemS.IsCopyRight = False
        Me.dgvItemS.IsCustomSelection = False
        Me.dgvItemS.IsEnterFocus = False
        Me.dgvItemS.IsRowHeader = True
        Me.dgvItemS.MenuID = ""
        Me.dgvItemS.MouseMoving = False
        Me.dgvItemS.Name = "dgvItemS"
        Me.dgvItemS.SetFocusCol = 0
        '
        'pageJ
        '
        Me.pageJ.Controls.Add(Me.dgcItemJ)
        Me.pageJ.Name = "pageJ"
        Me.pageJ.Size = New System.Drawing.Size(1112, 288)
        Me.pageJ.Text = "Công việc"
        Me.pageJ.Text1 = Nothing
        Me.pageJ.Text2 = Nothing
        '
        'dgcItemJ
        '
        Me.dgcItemJ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcItemJ.Location = New System.Drawing.Point(0, 0)
        Me.dgcItemJ.MainView = Me.dgvItemJ
        Me.dgcItemJ.Name = "dgcItemJ"
        Me.dgcItemJ.Size = New System.Drawing.Size(1112, 288)
        Me.dgcItemJ.TabIndex = 2
        Me.dgcItemJ.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItemJ})
        '
        'dgvItemJ
        '
        Me.dgvItemJ.CheckSelection = Nothing
        Me.dgvItemJ.ColumnCheck = CType(resources.GetObject("dgvItemJ.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvItemJ.DeliLocked = CType(0, Byte)
        Me.dgvItemJ.GridControl = Me.dgcItemJ
        Me.dgvItemJ.GridID = Nothing
        Me.dgvItemJ.IsCopyRight = False
        Me.dgvItemJ.IsCustomSelection = False
        Me.dgvItemJ.IsEnterFocus = False
        Me.dgvItemJ.IsRowHeader = True
        Me.dgvItemJ.MenuID = ""
        Me.dgvItemJ.MouseMoving = False
        Me.dgvItemJ.Name = "dgvItemJ"
        Me.dgvItemJ.SetFocusCol = 0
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
        Me.tabCommon.SelectedTabPage = Me.pageGeneral
        Me.tabCommon.Size = New System.Drawing.Size(1118, 139)
        Me.tabCommon.TabIndex = 0
        Me.tabCommon.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGeneral, Me.pageDev})
        '
        'pageGeneral
        '
        Me.pageGeneral.AutoScroll = True
        Me.pageGeneral.Controls.Add(Me.nudFactor3)
        Me.pageGeneral.Controls.Add(Me.JS_Label2)
        Me.pageGeneral.Controls.Add(Me.txtUMID3)
        Me.pageGeneral.Controls.Add(Me.JS_Label3)
        Me.pageGeneral.Controls.Add(Me.btnPer)
        Me.pageGeneral.Controls.Add(Me.nudScrapPer1)
        Me.pageGeneral.Controls.Add(Me.JS_Label1)
        Me.pageGeneral.Controls.Add(Me.txtSizeID)
        Me.pageGeneral.Controls.Add(Me.txtColorID)
        Me.pageGeneral.Controls.Add(Me.cmbVerID)
        Me.pageGeneral.Controls.Add(Me.txtItemID)
        Me.pageGeneral.Controls.Add(Me.txtTRowID)
        Me.pageGeneral.Controls.Add(Me.txtMRowID)
        Me.pageGeneral.Controls.Add(Me.nudFactor2)
        Me.pageGeneral.Controls.Add(Me.nudFactor1)
        Me.pageGeneral.Controls.Add(Me.LabelControl8)
        Me.pageGeneral.Controls.Add(Me.LabelControl7)
        Me.pageGeneral.Controls.Add(Me.txtMemo1)
        Me.pageGeneral.Controls.Add(Me.LabelControl6)
        Me.pageGeneral.Controls.Add(Me.txtUMID2)
        Me.pageGeneral.Controls.Add(Me.LabelControl5)
        Me.pageGeneral.Controls.Add(Me.txtUMID1)
        Me.pageGeneral.Controls.Add(Me.LabelControl4)
        Me.pageGeneral.Controls.Add(Me.cldVerDate1)
        Me.pageGeneral.Controls.Add(Me.LabelControl3)
        Me.pageGeneral.Controls.Add(Me.cmbFSizeID)
        Me.pageGeneral.Controls.Add(Me.cmbFColorID)
        Me.pageGeneral.Controls.Add(Me.LabelControl2)
        Me.pageGeneral.Controls.Add(Me.txtItemName1)
        Me.pageGeneral.Controls.Add(Me.txtFItemID)
        Me.pageGeneral.Controls.Add(Me.LabelControl1)
        Me.pageGeneral.Margin = New System.Windows.Forms.Padding(0)
        Me.pageGeneral.Name = "pageGeneral"
        Me.pageGeneral.Padding = New System.Windows.Forms.Padding(1)
        Me.pageGeneral.Size = New System.Drawing.Size(1112, 110)
        Me.pageGeneral.Text = "Thông tin sản phẩm"
        Me.pageGeneral.Text1 = Nothing
        Me.pageGeneral.Text2 = Nothing
        '
        'nudFactor3
        '
        Me.nudFactor3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor3.Enabled = False
        Me.nudFactor3.EnterMoveNextControl = True
        Me.nudFactor3.FormatString = "N6"
        Me.nudFactor3.IsCanEdit = False
        Me.nudFactor3.Location = New System.Drawing.Point(727, 79)
        Me.nudFactor3.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor3.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor3.Name = "nudFactor3"
        Me.nudFactor3.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFactor3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFactor3.Properties.DisplayFormat.FormatString = "N6"
        Me.nudFactor3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor3.Properties.EditFormat.FormatString = "N6"
        Me.nudFactor3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor3.Properties.ShowCloseButton = True
        Me.nudFactor3.Size = New System.Drawing.Size(100, 20)
        Me.nudFactor3.TabIndex = 25
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(636, 82)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(86, 14)
        Me.JS_Label2.TabIndex = 24
        Me.JS_Label2.Text = "Hệ số đổi 3->1:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'txtUMID3
        '
        Me.txtUMID3.EditValue = ""
        Me.txtUMID3.Enabled = False
        Me.txtUMID3.EnterMoveNextControl = True
        Me.txtUMID3.IsASCII = False
        Me.txtUMID3.IsCanEdit = False
        Me.txtUMID3.Location = New System.Drawing.Point(569, 79)
        Me.txtUMID3.Name = "txtUMID3"
        Me.txtUMID3.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID3.TabIndex = 23
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(529, 82)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(34, 14)
        Me.JS_Label3.TabIndex = 22
        Me.JS_Label3.Text = "Đvt 3:"
        Me.JS_Label3.Text1 = Nothing
        Me.JS_Label3.Text2 = Nothing
        '
        'btnPer
        '
        Me.btnPer.Appearance.Options.UseTextOptions = True
        Me.btnPer.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnPer.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnPer.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnPer.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnPer.IsCanEdit = True
        Me.btnPer.Location = New System.Drawing.Point(503, 79)
        Me.btnPer.MenuStrip = Nothing
        Me.btnPer.Name = "btnPer"
        Me.btnPer.Size = New System.Drawing.Size(20, 20)
        Me.btnPer.TabIndex = 13
        Me.btnPer.Text = "Duyệt nguyên cây đ.mức"
        Me.btnPer.Text1 = Nothing
        Me.btnPer.Text2 = Nothing
        '
        'nudScrapPer1
        '
        Me.nudScrapPer1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudScrapPer1.Enabled = False
        Me.nudScrapPer1.EnterMoveNextControl = True
        Me.nudScrapPer1.FormatString = "N4"
        Me.nudScrapPer1.IsCanEdit = True
        Me.nudScrapPer1.Location = New System.Drawing.Point(362, 79)
        Me.nudScrapPer1.MaxValue = 100D
        Me.nudScrapPer1.MinValue = 0D
        Me.nudScrapPer1.Name = "nudScrapPer1"
        Me.nudScrapPer1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudScrapPer1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudScrapPer1.Properties.DisplayFormat.FormatString = "N4"
        Me.nudScrapPer1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudScrapPer1.Properties.EditFormat.FormatString = "N4"
        Me.nudScrapPer1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudScrapPer1.Properties.ShowCloseButton = True
        Me.nudScrapPer1.Size = New System.Drawing.Size(135, 20)
        Me.nudScrapPer1.TabIndex = 12
        Me.nudScrapPer1.ToolTip = "Nguyên tắt: NL sử dụng = Định mức + %Hao hụt + %Phế phẩm thu hồi." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(1 số sản phẩm sẽ ngoại lệ: 1 " &
    "Manh chưa bo = 1 manh bo + phế góc thu hồi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "=> % xuất bù phế =0.)"
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(15, 82)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(341, 14)
        Me.JS_Label1.TabIndex = 11
        Me.JS_Label1.Text = "Tỉ lệ % nguyên liệu cần tính/xuất để bù % phế phẩm thu hồi:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'txtSizeID
        '
        Me.txtSizeID.EditValue = ""
        Me.txtSizeID.Enabled = False
        Me.txtSizeID.EnterMoveNextControl = True
        Me.txtSizeID.IsASCII = False
        Me.txtSizeID.IsCanEdit = False
        Me.txtSizeID.Location = New System.Drawing.Point(935, 56)
        Me.txtSizeID.Name = "txtSizeID"
        Me.txtSizeID.Size = New System.Drawing.Size(53, 20)
        Me.txtSizeID.TabIndex = 30
        '
        'txtColorID
        '
        Me.txtColorID.EditValue = ""
        Me.txtColorID.Enabled = False
        Me.txtColorID.EnterMoveNextControl = True
        Me.txtColorID.IsASCII = False
        Me.txtColorID.IsCanEdit = False
        Me.txtColorID.Location = New System.Drawing.Point(935, 33)
        Me.txtColorID.Name = "txtColorID"
        Me.txtColorID.Size = New System.Drawing.Size(53, 20)
        Me.txtColorID.TabIndex = 29
        '
        'cmbVerID
        '
        Me.cmbVerID.ComboID = ""
        Me.cmbVerID.DataSource = Nothing
        Me.cmbVerID.EditValue = ""
        Me.cmbVerID.EnterMoveNextControl = True
        Me.cmbVerID.IsCanEdit = True
        Me.cmbVerID.IsMenuHide = False
        Me.cmbVerID.Location = New System.Drawing.Point(348, 33)
        Me.cmbVerID.MenuID = ""
        Me.cmbVerID.Name = "cmbVerID"
        Me.cmbVerID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVerID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVerID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbVerID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbVerID.Size = New System.Drawing.Size(79, 20)
        Me.cmbVerID.TabIndex = 7
        '
        'txtItemID
        '
        Me.txtItemID.EditValue = ""
        Me.txtItemID.Enabled = False
        Me.txtItemID.EnterMoveNextControl = True
        Me.txtItemID.IsASCII = False
        Me.txtItemID.IsCanEdit = False
        Me.txtItemID.Location = New System.Drawing.Point(935, 10)
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.Size = New System.Drawing.Size(53, 20)
        Me.txtItemID.TabIndex = 27
        '
        'txtTRowID
        '
        Me.txtTRowID.EditValue = ""
        Me.txtTRowID.Enabled = False
        Me.txtTRowID.EnterMoveNextControl = True
        Me.txtTRowID.IsASCII = False
        Me.txtTRowID.IsCanEdit = False
        Me.txtTRowID.Location = New System.Drawing.Point(876, 33)
        Me.txtTRowID.Name = "txtTRowID"
        Me.txtTRowID.Size = New System.Drawing.Size(53, 20)
        Me.txtTRowID.TabIndex = 28
        '
        'txtMRowID
        '
        Me.txtMRowID.EditValue = ""
        Me.txtMRowID.Enabled = False
        Me.txtMRowID.EnterMoveNextControl = True
        Me.txtMRowID.IsASCII = False
        Me.txtMRowID.IsCanEdit = False
        Me.txtMRowID.Location = New System.Drawing.Point(876, 10)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Size = New System.Drawing.Size(53, 20)
        Me.txtMRowID.TabIndex = 26
        '
        'nudFactor2
        '
        Me.nudFactor2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor2.Enabled = False
        Me.nudFactor2.EnterMoveNextControl = True
        Me.nudFactor2.FormatString = "N6"
        Me.nudFactor2.IsCanEdit = False
        Me.nudFactor2.Location = New System.Drawing.Point(727, 56)
        Me.nudFactor2.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor2.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor2.Name = "nudFactor2"
        Me.nudFactor2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFactor2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFactor2.Properties.DisplayFormat.FormatString = "N6"
        Me.nudFactor2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor2.Properties.EditFormat.FormatString = "N6"
        Me.nudFactor2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor2.Properties.ShowCloseButton = True
        Me.nudFactor2.Size = New System.Drawing.Size(100, 20)
        Me.nudFactor2.TabIndex = 21
        '
        'nudFactor1
        '
        Me.nudFactor1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor1.Enabled = False
        Me.nudFactor1.EnterMoveNextControl = True
        Me.nudFactor1.FormatString = "N6"
        Me.nudFactor1.IsCanEdit = False
        Me.nudFactor1.Location = New System.Drawing.Point(727, 33)
        Me.nudFactor1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor1.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor1.Name = "nudFactor1"
        Me.nudFactor1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFactor1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFactor1.Properties.DisplayFormat.FormatString = "N6"
        Me.nudFactor1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor1.Properties.EditFormat.FormatString = "N6"
        Me.nudFactor1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor1.Properties.ShowCloseButton = True
        Me.nudFactor1.Size = New System.Drawing.Size(100, 20)
        Me.nudFactor1.TabIndex = 17
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(636, 59)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(86, 14)
        Me.LabelControl8.TabIndex = 20
        Me.LabelControl8.Text = "Hệ số đổi 2->1:"
        Me.LabelControl8.Text1 = Nothing
        Me.LabelControl8.Text2 = Nothing
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(636, 36)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(86, 14)
        Me.LabelControl7.TabIndex = 16
        Me.LabelControl7.Text = "Hệ số đổi 1->2:"
        Me.LabelControl7.Text1 = Nothing
        Me.LabelControl7.Text2 = Nothing
        '
        'txtMemo1
        '
        Me.txtMemo1.EditValue = ""
        Me.txtMemo1.EnterMoveNextControl = True
        Me.txtMemo1.IsASCII = False
        Me.txtMemo1.IsCanEdit = True
        Me.txtMemo1.Location = New System.Drawing.Point(78, 56)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Size = New System.Drawing.Size(445, 20)
        Me.txtMemo1.TabIndex = 10
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(15, 59)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl6.TabIndex = 9
        Me.LabelControl6.Text = "Diễn giải:"
        Me.LabelControl6.Text1 = Nothing
        Me.LabelControl6.Text2 = Nothing
        '
        'txtUMID2
        '
        Me.txtUMID2.EditValue = ""
        Me.txtUMID2.Enabled = False
        Me.txtUMID2.EnterMoveNextControl = True
        Me.txtUMID2.IsASCII = False
        Me.txtUMID2.IsCanEdit = False
        Me.txtUMID2.Location = New System.Drawing.Point(569, 56)
        Me.txtUMID2.Name = "txtUMID2"
        Me.txtUMID2.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID2.TabIndex = 19
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(529, 59)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(34, 14)
        Me.LabelControl5.TabIndex = 18
        Me.LabelControl5.Text = "Đvt 2:"
        Me.LabelControl5.Text1 = Nothing
        Me.LabelControl5.Text2 = Nothing
        '
        'txtUMID1
        '
        Me.txtUMID1.EditValue = ""
        Me.txtUMID1.Enabled = False
        Me.txtUMID1.EnterMoveNextControl = True
        Me.txtUMID1.IsASCII = False
        Me.txtUMID1.IsCanEdit = False
        Me.txtUMID1.Location = New System.Drawing.Point(569, 33)
        Me.txtUMID1.Name = "txtUMID1"
        Me.txtUMID1.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID1.TabIndex = 15
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(529, 36)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(34, 14)
        Me.LabelControl4.TabIndex = 14
        Me.LabelControl4.Text = "Đvt 1:"
        Me.LabelControl4.Text1 = Nothing
        Me.LabelControl4.Text2 = Nothing
        '
        'cldVerDate1
        '
        Me.cldVerDate1.EditValue = Nothing
        Me.cldVerDate1.EnterMoveNextControl = True
        Me.cldVerDate1.IsCanEdit = True
        Me.cldVerDate1.Location = New System.Drawing.Point(433, 33)
        Me.cldVerDate1.Name = "cldVerDate1"
        Me.cldVerDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldVerDate1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldVerDate1.Size = New System.Drawing.Size(90, 20)
        Me.cldVerDate1.TabIndex = 8
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(284, 36)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl3.TabIndex = 6
        Me.LabelControl3.Text = "Phiên bản:"
        Me.LabelControl3.Text1 = Nothing
        Me.LabelControl3.Text2 = Nothing
        '
        'cmbFSizeID
        '
        Me.cmbFSizeID.ComboID = ""
        Me.cmbFSizeID.DataSource = Nothing
        Me.cmbFSizeID.EditValue = ""
        Me.cmbFSizeID.EnterMoveNextControl = True
        Me.cmbFSizeID.IsCanEdit = True
        Me.cmbFSizeID.IsMenuHide = False
        Me.cmbFSizeID.Location = New System.Drawing.Point(208, 33)
        Me.cmbFSizeID.MenuID = ""
        Me.cmbFSizeID.Name = "cmbFSizeID"
        Me.cmbFSizeID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbFSizeID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbFSizeID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbFSizeID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbFSizeID.Size = New System.Drawing.Size(70, 20)
        Me.cmbFSizeID.TabIndex = 5
        '
        'cmbFColorID
        '
        Me.cmbFColorID.ComboID = ""
        Me.cmbFColorID.DataSource = Nothing
        Me.cmbFColorID.EditValue = ""
        Me.cmbFColorID.EnterMoveNextControl = True
        Me.cmbFColorID.IsCanEdit = True
        Me.cmbFColorID.IsMenuHide = False
        Me.cmbFColorID.Location = New System.Drawing.Point(78, 33)
        Me.cmbFColorID.MenuID = ""
        Me.cmbFColorID.Name = "cmbFColorID"
        Me.cmbFColorID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbFColorID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbFColorID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbFColorID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbFColorID.Size = New System.Drawing.Size(124, 20)
        Me.cmbFColorID.TabIndex = 4
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(14, 36)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Màu - Size:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        '
        'txtItemName1
        '
        Me.txtItemName1.EditValue = ""
        Me.txtItemName1.Enabled = False
        Me.txtItemName1.EnterMoveNextControl = True
        Me.txtItemName1.IsASCII = False
        Me.txtItemName1.IsCanEdit = False
        Me.txtItemName1.Location = New System.Drawing.Point(284, 10)
        Me.txtItemName1.Name = "txtItemName1"
        Me.txtItemName1.Size = New System.Drawing.Size(543, 20)
        Me.txtItemName1.TabIndex = 2
        '
        'txtFItemID
        '
        Me.txtFItemID.EditValue = ""
        Me.txtFItemID.Enabled = False
        Me.txtFItemID.EnterMoveNextControl = True
        Me.txtFItemID.IsASCII = False
        Me.txtFItemID.IsCanEdit = False
        Me.txtFItemID.Location = New System.Drawing.Point(78, 10)
        Me.txtFItemID.Name = "txtFItemID"
        Me.txtFItemID.Size = New System.Drawing.Size(200, 20)
        Me.txtFItemID.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(14, 13)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Sản phẩm:"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        '
        'pageDev
        '
        Me.pageDev.Controls.Add(Me.txtRemark)
        Me.pageDev.Name = "pageDev"
        Me.pageDev.Padding = New System.Windows.Forms.Padding(5)
        Me.pageDev.Size = New System.Drawing.Size(1112, 110)
        Me.pageDev.Text = "Thông tin khác"
        Me.pageDev.Text1 = Nothing
        Me.pageDev.Text2 = Nothing
        '
        'txtRemark
        '
        Me.txtRemark.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRemark.Location = New System.Drawing.Point(5, 5)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Properties.MaxLength = 250
        Me.txtRemark.Size = New System.Drawing.Size(1102, 100)
        Me.txtRemark.TabIndex = 0
        '
        'MM_frmNorm
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1134, 561)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "MM_frmNorm"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Text = "Định mức sản xuất"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabList.ResumeLayout(False)
        Me.pageList.ResumeLayout(False)
        CType(Me.flpTree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpTree.ResumeLayout(False)
        CType(Me.TreeList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageItem.ResumeLayout(False)
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDetail.ResumeLayout(False)
        Me.pageM.ResumeLayout(False)
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpTools.ResumeLayout(False)
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbTool.ResumeLayout(False)
        CType(Me.dgcItemM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageS.ResumeLayout(False)
        CType(Me.dgcItemS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageJ.ResumeLayout(False)
        CType(Me.dgcItemJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCommon.ResumeLayout(False)
        Me.pageGeneral.ResumeLayout(False)
        Me.pageGeneral.PerformLayout()
        CType(Me.nudFactor3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudScrapPer1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSizeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColorID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVerID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFactor2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFactor1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldVerDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldVerDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFSizeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFColorID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDev.ResumeLayout(False)
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
