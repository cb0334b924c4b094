<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SM_frmResultCom
    Inherits Welvotro.Libs.JS_Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ButtonImageOptions8 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions9 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SM_frmResultCom))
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
        Me.flpTools = New DevExpress.Utils.FlyoutPanel()
        Me.grbTool = New Welvotro.Libs.JS_GroupControl()
        Me.dgcItem = New Welvotro.Libs.JS_GridControl()
        Me.dgvItem = New Welvotro.Libs.JS_GridView()
        Me.tabCommon = New DevExpress.XtraTab.XtraTabControl()
        Me.pageGeneral = New DevExpress.XtraTab.XtraTabPage()
        Me.chkIsNonePost = New Welvotro.Libs.JS_CheckBox()
        Me.cmbiData = New Welvotro.Libs.JS_Combo()
        Me.LabelControl11 = New Welvotro.Libs.JS_Label()
        Me.btnAutoID = New Welvotro.Libs.JS_Button()
        Me.txtDocumentID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.cmbExpAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.cmbDebtAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.btnCalc = New Welvotro.Libs.JS_Button()
        Me.txtMComID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.cldDocumentDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtMatrixName = New Welvotro.Libs.JS_TextBox()
        Me.cmbMatrixID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.cldDate2 = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl19 = New Welvotro.Libs.JS_Label()
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox()
        Me.cldDate1 = New Welvotro.Libs.JS_DateEdit()
        Me.txtMemo1 = New Welvotro.Libs.JS_TextBox()
        Me.txtMemo2 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.slkProjID = New Welvotro.Libs.JS_Search()
        Me.dgvProjID = New Welvotro.Libs.JS_GridView()
        Me.slkCostID = New Welvotro.Libs.JS_Search()
        Me.dgvCostID = New Welvotro.Libs.JS_GridView()
        Me.slkJobID = New Welvotro.Libs.JS_Search()
        Me.dgvJobID = New Welvotro.Libs.JS_GridView()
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
        Me.pageDoc.SuspendLayout()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDetail.SuspendLayout()
        Me.pageItem.SuspendLayout()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTools.SuspendLayout()
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCommon.SuspendLayout()
        Me.pageGeneral.SuspendLayout()
        CType(Me.chkIsNonePost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbExpAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDebtAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMComID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDocumentDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDocumentDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMatrixName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbMatrixID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkProjID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvProjID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkCostID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCostID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkJobID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvJobID, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grbList.CaptionImageOptions.Image = Global.Welvotro.SM.My.Resources.Resources.right_16x16
        Me.grbList.Controls.Add(Me.tabList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        ButtonImageOptions8.Image = Global.Welvotro.SM.My.Resources.Resources.left_16x16
        ButtonImageOptions9.Image = Global.Welvotro.SM.My.Resources.Resources.up2_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, ButtonImageOptions8, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, ButtonImageOptions9, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(1070, 729)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "CHI PHÍ BÁN HÀNG"
        Me.grbList.Value = CType(0, Byte)
        '
        'tabList
        '
        Me.tabList.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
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
        Me.pageList.Name = "pageList"
        Me.pageList.Padding = New System.Windows.Forms.Padding(1)
        Me.pageList.Size = New System.Drawing.Size(1064, 639)
        Me.pageList.Text = "Danh sách"
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(271, 53)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Margin = New System.Windows.Forms.Padding(0)
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(326, 205)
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
        Me.pageDoc.Text = "Chi tiết"
        '
        'tabDetail
        '
        Me.tabDetail.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        EditorButtonImageOptions2.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.tabDetail.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Plus, "Tiện ích", -1, True, True, EditorButtonImageOptions2, SerializableAppearanceObject1, "", "Tool", Nothing)})
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(1, 163)
        Me.tabDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageItem
        Me.tabDetail.Size = New System.Drawing.Size(1062, 475)
        Me.tabDetail.TabIndex = 1
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageItem})
        '
        'pageItem
        '
        Me.pageItem.Controls.Add(Me.flpTools)
        Me.pageItem.Controls.Add(Me.dgcItem)
        Me.pageItem.Margin = New System.Windows.Forms.Padding(0)
        Me.pageItem.Name = "pageItem"
        Me.pageItem.Padding = New System.Windows.Forms.Padding(1)
        Me.pageItem.Size = New System.Drawing.Size(1060, 449)
        Me.pageItem.Text = "Hoa hồng"
        '
        'flpTools
        '
        Me.flpTools.Controls.Add(Me.grbTool)
        Me.flpTools.Location = New System.Drawing.Point(433, 13)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Bottom
        Me.flpTools.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.Slide
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = False
        Me.flpTools.OwnerControl = Me.pageItem
        Me.flpTools.Size = New System.Drawing.Size(200, 272)
        Me.flpTools.TabIndex = 1
        '
        'grbTool
        '
        Me.grbTool.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbTool.IsCanEdit = False
        Me.grbTool.Location = New System.Drawing.Point(0, 0)
        Me.grbTool.Name = "grbTool"
        Me.grbTool.Size = New System.Drawing.Size(200, 272)
        Me.grbTool.TabIndex = 1
        Me.grbTool.Text = "Tiện ích"
        Me.grbTool.Value = CType(0, Byte)
        '
        'dgcItem
        '
        Me.dgcItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcItem.Location = New System.Drawing.Point(1, 1)
        Me.dgcItem.MainView = Me.dgvItem
        Me.dgcItem.Name = "dgcItem"
        Me.dgcItem.Size = New System.Drawing.Size(1058, 447)
        Me.dgcItem.TabIndex = 0
        Me.dgcItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItem})
        '
        'dgvItem
        '
        Me.dgvItem.GridControl = Me.dgcItem
        Me.dgvItem.Name = "dgvItem"
        '
        'tabCommon
        '
        Me.tabCommon.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.tabCommon.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabCommon.Location = New System.Drawing.Point(1, 1)
        Me.tabCommon.Margin = New System.Windows.Forms.Padding(0)
        Me.tabCommon.MultiLine = DevExpress.Utils.DefaultBoolean.[True]
        Me.tabCommon.Name = "tabCommon"
        Me.tabCommon.RightToLeftLayout = DevExpress.Utils.DefaultBoolean.[True]
        Me.tabCommon.SelectedTabPage = Me.pageGeneral
        Me.tabCommon.Size = New System.Drawing.Size(1062, 162)
        Me.tabCommon.TabIndex = 0
        Me.tabCommon.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGeneral})
        '
        'pageGeneral
        '
        Me.pageGeneral.AutoScroll = True
        Me.pageGeneral.Controls.Add(Me.slkProjID)
        Me.pageGeneral.Controls.Add(Me.slkCostID)
        Me.pageGeneral.Controls.Add(Me.slkJobID)
        Me.pageGeneral.Controls.Add(Me.chkIsNonePost)
        Me.pageGeneral.Controls.Add(Me.cmbiData)
        Me.pageGeneral.Controls.Add(Me.LabelControl11)
        Me.pageGeneral.Controls.Add(Me.btnAutoID)
        Me.pageGeneral.Controls.Add(Me.txtDocumentID)
        Me.pageGeneral.Controls.Add(Me.lbProjectID)
        Me.pageGeneral.Controls.Add(Me.LabelControl10)
        Me.pageGeneral.Controls.Add(Me.LabelControl9)
        Me.pageGeneral.Controls.Add(Me.LabelControl8)
        Me.pageGeneral.Controls.Add(Me.cmbExpAcctID)
        Me.pageGeneral.Controls.Add(Me.LabelControl7)
        Me.pageGeneral.Controls.Add(Me.cmbDebtAcctID)
        Me.pageGeneral.Controls.Add(Me.LabelControl6)
        Me.pageGeneral.Controls.Add(Me.btnCalc)
        Me.pageGeneral.Controls.Add(Me.txtMComID)
        Me.pageGeneral.Controls.Add(Me.LabelControl4)
        Me.pageGeneral.Controls.Add(Me.cldDocumentDate)
        Me.pageGeneral.Controls.Add(Me.LabelControl1)
        Me.pageGeneral.Controls.Add(Me.txtMatrixName)
        Me.pageGeneral.Controls.Add(Me.cmbMatrixID)
        Me.pageGeneral.Controls.Add(Me.LabelControl5)
        Me.pageGeneral.Controls.Add(Me.cmbBranchID)
        Me.pageGeneral.Controls.Add(Me.LabelControl3)
        Me.pageGeneral.Controls.Add(Me.cldDate2)
        Me.pageGeneral.Controls.Add(Me.LabelControl19)
        Me.pageGeneral.Controls.Add(Me.txtMRowID)
        Me.pageGeneral.Controls.Add(Me.cldDate1)
        Me.pageGeneral.Controls.Add(Me.txtMemo1)
        Me.pageGeneral.Controls.Add(Me.txtMemo2)
        Me.pageGeneral.Controls.Add(Me.LabelControl2)
        Me.pageGeneral.Margin = New System.Windows.Forms.Padding(0)
        Me.pageGeneral.Name = "pageGeneral"
        Me.pageGeneral.Padding = New System.Windows.Forms.Padding(1)
        Me.pageGeneral.Size = New System.Drawing.Size(1060, 136)
        Me.pageGeneral.Text = "Thông tin chung"
        '
        'chkIsNonePost
        '
        Me.chkIsNonePost.EnterMoveNextControl = True
        Me.chkIsNonePost.IsCanEdit = True
        Me.chkIsNonePost.Location = New System.Drawing.Point(823, 79)
        Me.chkIsNonePost.Name = "chkIsNonePost"
        Me.chkIsNonePost.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsNonePost.Properties.Appearance.Options.UseFont = True
        Me.chkIsNonePost.Properties.AutoHeight = False
        Me.chkIsNonePost.Properties.AutoWidth = True
        Me.chkIsNonePost.Properties.Caption = "Không hạch toán"
        Me.chkIsNonePost.Size = New System.Drawing.Size(117, 20)
        Me.chkIsNonePost.TabIndex = 32
        Me.chkIsNonePost.Value = 0
        '
        'cmbiData
        '
        Me.cmbiData.ComboID = Nothing
        Me.cmbiData.DataSource = Nothing
        Me.cmbiData.EditValue = ""
        Me.cmbiData.Enabled = False
        Me.cmbiData.EnterMoveNextControl = True
        Me.cmbiData.IsCanEdit = True
        Me.cmbiData.IsMenuHide = False
        Me.cmbiData.Location = New System.Drawing.Point(542, 10)
        Me.cmbiData.MenuID = ""
        Me.cmbiData.Name = "cmbiData"
        Me.cmbiData.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbiData.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbiData.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiData.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiData.Properties.NullText = ""
        Me.cmbiData.Size = New System.Drawing.Size(50, 20)
        Me.cmbiData.TabIndex = 8
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(471, 13)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl11.TabIndex = 7
        Me.LabelControl11.Text = "Lớp dữ liệu:"
        '
        'btnAutoID
        '
        Me.btnAutoID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAutoID.ImageOptions.Image = CType(resources.GetObject("btnAutoID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAutoID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAutoID.IsCanEdit = False
        Me.btnAutoID.Location = New System.Drawing.Point(202, 10)
        Me.btnAutoID.MenuStrip = Nothing
        Me.btnAutoID.Name = "btnAutoID"
        Me.btnAutoID.Size = New System.Drawing.Size(20, 20)
        Me.btnAutoID.TabIndex = 2
        Me.btnAutoID.TabStop = False
        '
        'txtDocumentID
        '
        Me.txtDocumentID.EditValue = ""
        Me.txtDocumentID.EnterMoveNextControl = True
        Me.txtDocumentID.IsASCII = True
        Me.txtDocumentID.IsCanEdit = True
        Me.txtDocumentID.Location = New System.Drawing.Point(94, 10)
        Me.txtDocumentID.Name = "txtDocumentID"
        Me.txtDocumentID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDocumentID.Properties.MaxLength = 15
        Me.txtDocumentID.Size = New System.Drawing.Size(105, 20)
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
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(605, 105)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(85, 14)
        Me.LabelControl10.TabIndex = 27
        Me.LabelControl10.Text = "Khoản mục phí:"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(605, 82)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(101, 14)
        Me.LabelControl9.TabIndex = 25
        Me.LabelControl9.Text = "Trung tâm chi phí:"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(605, 59)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(98, 14)
        Me.LabelControl8.TabIndex = 23
        Me.LabelControl8.Text = "Dự án, hợp đồng:"
        '
        'cmbExpAcctID
        '
        Me.cmbExpAcctID.ComboID = Nothing
        Me.cmbExpAcctID.DataSource = Nothing
        Me.cmbExpAcctID.EditValue = ""
        Me.cmbExpAcctID.EnterMoveNextControl = True
        Me.cmbExpAcctID.IsCanEdit = True
        Me.cmbExpAcctID.IsMenuHide = False
        Me.cmbExpAcctID.Location = New System.Drawing.Point(717, 33)
        Me.cmbExpAcctID.MenuID = ""
        Me.cmbExpAcctID.Name = "cmbExpAcctID"
        Me.cmbExpAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbExpAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbExpAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbExpAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbExpAcctID.Properties.MaxLength = 5
        Me.cmbExpAcctID.Properties.NullText = ""
        Me.cmbExpAcctID.Size = New System.Drawing.Size(100, 20)
        Me.cmbExpAcctID.TabIndex = 22
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(605, 36)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(96, 14)
        Me.LabelControl7.TabIndex = 21
        Me.LabelControl7.Text = "Tài khoản chi phí:"
        '
        'cmbDebtAcctID
        '
        Me.cmbDebtAcctID.ComboID = Nothing
        Me.cmbDebtAcctID.DataSource = Nothing
        Me.cmbDebtAcctID.EditValue = ""
        Me.cmbDebtAcctID.EnterMoveNextControl = True
        Me.cmbDebtAcctID.IsCanEdit = True
        Me.cmbDebtAcctID.IsMenuHide = False
        Me.cmbDebtAcctID.Location = New System.Drawing.Point(717, 10)
        Me.cmbDebtAcctID.MenuID = ""
        Me.cmbDebtAcctID.Name = "cmbDebtAcctID"
        Me.cmbDebtAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbDebtAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbDebtAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDebtAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbDebtAcctID.Properties.MaxLength = 5
        Me.cmbDebtAcctID.Properties.NullText = ""
        Me.cmbDebtAcctID.Size = New System.Drawing.Size(100, 20)
        Me.cmbDebtAcctID.TabIndex = 20
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(605, 13)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(106, 14)
        Me.LabelControl6.TabIndex = 19
        Me.LabelControl6.Text = "Tài khoản công nợ:"
        '
        'btnCalc
        '
        Me.btnCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Appearance.Options.UseFont = True
        Me.btnCalc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc.ImageOptions.Image = CType(resources.GetObject("btnCalc.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCalc.IsCanEdit = True
        Me.btnCalc.Location = New System.Drawing.Point(823, 102)
        Me.btnCalc.MenuStrip = Nothing
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(115, 20)
        Me.btnCalc.TabIndex = 29
        Me.btnCalc.Text = "Tính hoa hồng"
        '
        'txtMComID
        '
        Me.txtMComID.EditValue = ""
        Me.txtMComID.EnterMoveNextControl = True
        Me.txtMComID.IsASCII = False
        Me.txtMComID.IsCanEdit = True
        Me.txtMComID.Location = New System.Drawing.Point(929, 33)
        Me.txtMComID.Name = "txtMComID"
        Me.txtMComID.Properties.MaxLength = 15
        Me.txtMComID.Properties.ReadOnly = True
        Me.txtMComID.Size = New System.Drawing.Size(30, 20)
        Me.txtMComID.TabIndex = 30
        Me.txtMComID.TabStop = False
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(228, 13)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(31, 14)
        Me.LabelControl4.TabIndex = 3
        Me.LabelControl4.Text = "Ngày:"
        '
        'cldDocumentDate
        '
        Me.cldDocumentDate.EditValue = Nothing
        Me.cldDocumentDate.EnterMoveNextControl = True
        Me.cldDocumentDate.IsCanEdit = True
        Me.cldDocumentDate.Location = New System.Drawing.Point(265, 10)
        Me.cldDocumentDate.Name = "cldDocumentDate"
        Me.cldDocumentDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Size = New System.Drawing.Size(90, 20)
        Me.cldDocumentDate.TabIndex = 4
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(14, 59)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(226, 14)
        Me.LabelControl1.TabIndex = 12
        Me.LabelControl1.Text = "Doanh số tính hoa hồng tích lũy từ ngày:"
        '
        'txtMatrixName
        '
        Me.txtMatrixName.EditValue = ""
        Me.txtMatrixName.Enabled = False
        Me.txtMatrixName.EnterMoveNextControl = True
        Me.txtMatrixName.IsASCII = False
        Me.txtMatrixName.IsCanEdit = False
        Me.txtMatrixName.Location = New System.Drawing.Point(228, 33)
        Me.txtMatrixName.Name = "txtMatrixName"
        Me.txtMatrixName.Properties.MaxLength = 200
        Me.txtMatrixName.Size = New System.Drawing.Size(364, 20)
        Me.txtMatrixName.TabIndex = 11
        '
        'cmbMatrixID
        '
        Me.cmbMatrixID.ComboID = Nothing
        Me.cmbMatrixID.DataSource = Nothing
        Me.cmbMatrixID.EditValue = ""
        Me.cmbMatrixID.EnterMoveNextControl = True
        Me.cmbMatrixID.IsCanEdit = True
        Me.cmbMatrixID.IsMenuHide = False
        Me.cmbMatrixID.Location = New System.Drawing.Point(138, 33)
        Me.cmbMatrixID.MenuID = ""
        Me.cmbMatrixID.Name = "cmbMatrixID"
        Me.cmbMatrixID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbMatrixID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbMatrixID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbMatrixID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbMatrixID.Properties.NullText = ""
        Me.cmbMatrixID.Size = New System.Drawing.Size(84, 20)
        Me.cmbMatrixID.TabIndex = 10
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(14, 36)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(118, 14)
        Me.LabelControl5.TabIndex = 9
        Me.LabelControl5.Text = "Chính sách hoa hồng:"
        '
        'cmbBranchID
        '
        Me.cmbBranchID.ComboID = Nothing
        Me.cmbBranchID.DataSource = Nothing
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(405, 10)
        Me.cmbBranchID.MenuID = ""
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(60, 20)
        Me.cmbBranchID.TabIndex = 6
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(361, 13)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl3.TabIndex = 5
        Me.LabelControl3.Text = "Đơn vị:"
        '
        'cldDate2
        '
        Me.cldDate2.EditValue = New Date(2016, 4, 6, 0, 19, 2, 0)
        Me.cldDate2.EnterMoveNextControl = True
        Me.cldDate2.IsCanEdit = True
        Me.cldDate2.Location = New System.Drawing.Point(423, 56)
        Me.cldDate2.Name = "cldDate2"
        Me.cldDate2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate2.Size = New System.Drawing.Size(100, 20)
        Me.cldDate2.TabIndex = 15
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(361, 59)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl19.TabIndex = 14
        Me.LabelControl19.Text = "Đến ngày:"
        '
        'txtMRowID
        '
        Me.txtMRowID.EditValue = ""
        Me.txtMRowID.EnterMoveNextControl = True
        Me.txtMRowID.IsASCII = False
        Me.txtMRowID.IsCanEdit = True
        Me.txtMRowID.Location = New System.Drawing.Point(929, 59)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.MaxLength = 20
        Me.txtMRowID.Properties.ReadOnly = True
        Me.txtMRowID.Size = New System.Drawing.Size(30, 20)
        Me.txtMRowID.TabIndex = 31
        Me.txtMRowID.TabStop = False
        '
        'cldDate1
        '
        Me.cldDate1.EditValue = New Date(2016, 4, 6, 0, 19, 2, 0)
        Me.cldDate1.EnterMoveNextControl = True
        Me.cldDate1.IsCanEdit = True
        Me.cldDate1.Location = New System.Drawing.Point(255, 56)
        Me.cldDate1.Name = "cldDate1"
        Me.cldDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate1.Size = New System.Drawing.Size(100, 20)
        Me.cldDate1.TabIndex = 13
        '
        'txtMemo1
        '
        Me.txtMemo1.EditValue = ""
        Me.txtMemo1.EnterMoveNextControl = True
        Me.txtMemo1.IsASCII = False
        Me.txtMemo1.IsCanEdit = True
        Me.txtMemo1.Location = New System.Drawing.Point(94, 79)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Properties.MaxLength = 250
        Me.txtMemo1.Size = New System.Drawing.Size(498, 20)
        Me.txtMemo1.TabIndex = 17
        '
        'txtMemo2
        '
        Me.txtMemo2.EditValue = ""
        Me.txtMemo2.EnterMoveNextControl = True
        Me.txtMemo2.IsASCII = False
        Me.txtMemo2.IsCanEdit = True
        Me.txtMemo2.Location = New System.Drawing.Point(94, 102)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Properties.MaxLength = 250
        Me.txtMemo2.Size = New System.Drawing.Size(498, 20)
        Me.txtMemo2.TabIndex = 18
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(15, 82)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl2.TabIndex = 16
        Me.LabelControl2.Text = "Diễn giải:"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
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
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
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
        Me.JS_ActionBar1.PrintVisible = True
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1066, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'slkProjID
        '
        Me.slkProjID.EnterMoveNextControl = True
        Me.slkProjID.IsCanEdit = True
        Me.slkProjID.IsMenuHide = False
        Me.slkProjID.Location = New System.Drawing.Point(717, 56)
        Me.slkProjID.Name = "slkProjID"
        Me.slkProjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkProjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkProjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkProjID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkProjID.Properties.NullText = ""
        Me.slkProjID.Properties.PopupView = Me.dgvProjID
        Me.slkProjID.Size = New System.Drawing.Size(100, 20)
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
        Me.slkCostID.Location = New System.Drawing.Point(717, 102)
        Me.slkCostID.Name = "slkCostID"
        Me.slkCostID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkCostID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkCostID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkCostID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkCostID.Properties.NullText = ""
        Me.slkCostID.Properties.PopupView = Me.dgvCostID
        Me.slkCostID.Size = New System.Drawing.Size(100, 20)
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
        Me.slkJobID.Location = New System.Drawing.Point(717, 79)
        Me.slkJobID.Name = "slkJobID"
        Me.slkJobID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkJobID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkJobID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkJobID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkJobID.Properties.NullText = ""
        Me.slkJobID.Properties.PopupView = Me.dgvJobID
        Me.slkJobID.Size = New System.Drawing.Size(100, 20)
        Me.slkJobID.TabIndex = 26
        '
        'dgvJobID
        '
        Me.dgvJobID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvJobID.Name = "dgvJobID"
        Me.dgvJobID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvJobID.OptionsView.ShowGroupPanel = False
        '
        'SM_frmResultCom
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "SM_frmResultCom"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Chi phí bán hàng"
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
        Me.pageDoc.ResumeLayout(False)
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDetail.ResumeLayout(False)
        Me.pageItem.ResumeLayout(False)
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpTools.ResumeLayout(False)
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCommon.ResumeLayout(False)
        Me.pageGeneral.ResumeLayout(False)
        Me.pageGeneral.PerformLayout()
        CType(Me.chkIsNonePost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbExpAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDebtAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMComID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDocumentDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDocumentDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMatrixName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbMatrixID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkProjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvProjID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkCostID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCostID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkJobID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvJobID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grbList As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_FindBar1 As Welvotro.Libs.JS_FindBar
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents tabList As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageList As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents pageDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageItem As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents flpTools As DevExpress.Utils.FlyoutPanel
    Friend WithEvents grbTool As Welvotro.Libs.JS_GroupControl
    Friend WithEvents dgcItem As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvItem As Welvotro.Libs.JS_GridView
    Friend WithEvents tabCommon As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageGeneral As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents chkIsNonePost As Welvotro.Libs.JS_CheckBox
    Friend WithEvents cmbiData As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl11 As Welvotro.Libs.JS_Label
    Friend WithEvents btnAutoID As Welvotro.Libs.JS_Button
    Friend WithEvents txtDocumentID As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbProjectID As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl10 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl9 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl8 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbExpAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl7 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbDebtAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl6 As Welvotro.Libs.JS_Label
    Friend WithEvents btnCalc As Welvotro.Libs.JS_Button
    Friend WithEvents txtMComID As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl4 As Welvotro.Libs.JS_Label
    Friend WithEvents cldDocumentDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtMatrixName As Welvotro.Libs.JS_TextBox
    Friend WithEvents cmbMatrixID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl5 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbBranchID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents cldDate2 As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl19 As Welvotro.Libs.JS_Label
    Friend WithEvents txtMRowID As Welvotro.Libs.JS_TextBox
    Friend WithEvents cldDate1 As Welvotro.Libs.JS_DateEdit
    Friend WithEvents txtMemo1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtMemo2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents slkProjID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvProjID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkCostID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvCostID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkJobID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvJobID As Welvotro.Libs.JS_GridView
End Class
