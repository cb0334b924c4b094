Partial Class MM_frmMaster
    Inherits Welvotro.Libs.JS_Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_frmMaster))
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions3 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.tabList = New DevExpress.XtraTab.XtraTabControl()
        Me.pageList = New Welvotro.Libs.JS_XtraTabPage()
        Me.SplitContainerControl1 = New Welvotro.Libs.JS_SplitContainerControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.pageDoc = New Welvotro.Libs.JS_XtraTabPage()
        Me.tabDetail = New DevExpress.XtraTab.XtraTabControl()
        Me.pageR = New Welvotro.Libs.JS_XtraTabPage()
        Me.flpTools = New DevExpress.Utils.FlyoutPanel()
        Me.grbTool = New Welvotro.Libs.JS_GroupControl()
        Me.btnSche = New Welvotro.Libs.JS_Button()
        Me.btnItemBal = New Welvotro.Libs.JS_Button()
        Me.btnExcel = New Welvotro.Libs.JS_Button()
        Me.grbBarcode = New Welvotro.Libs.JS_GroupControl()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtSMID = New DevExpress.XtraEditors.ButtonEdit()
        Me.btnSMID = New Welvotro.Libs.JS_Button()
        Me.txtSOID = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.btnSOID = New Welvotro.Libs.JS_Button()
        Me.dgcItemR = New Welvotro.Libs.JS_GridControl()
        Me.dgvItemR = New Welvotro.Libs.JS_GridView()
        Me.pageP = New Welvotro.Libs.JS_XtraTabPage()
        Me.SplitContainerControl2 = New Welvotro.Libs.JS_SplitContainerControl()
        Me.dgcTree = New Welvotro.Libs.JS_GridControl()
        Me.dgvTree = New Welvotro.Libs.JS_GridView()
        Me.dgcItemP = New Welvotro.Libs.JS_GridControl()
        Me.dgvItemP = New Welvotro.Libs.JS_GridView()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.nudiLocked = New Welvotro.Libs.JS_CalcEdit()
        Me.txtPRowID = New Welvotro.Libs.JS_TextBox()
        Me.nudiTree = New Welvotro.Libs.JS_CalcEdit()
        Me.txtCRowID = New Welvotro.Libs.JS_TextBox()
        Me.btnDel = New Welvotro.Libs.JS_Button()
        Me.btnEdit = New Welvotro.Libs.JS_Button()
        Me.btnAdd = New Welvotro.Libs.JS_Button()
        Me.pagePO = New Welvotro.Libs.JS_XtraTabPage()
        Me.dgcItemPO = New Welvotro.Libs.JS_GridControl()
        Me.dgvItemPO = New Welvotro.Libs.JS_GridView()
        Me.pageMO = New Welvotro.Libs.JS_XtraTabPage()
        Me.dgcItemMO = New Welvotro.Libs.JS_GridControl()
        Me.dgvItemMO = New Welvotro.Libs.JS_GridView()
        Me.pageOO = New Welvotro.Libs.JS_XtraTabPage()
        Me.dgcItemOO = New Welvotro.Libs.JS_GridControl()
        Me.dgvItemOO = New Welvotro.Libs.JS_GridView()
        Me.pageGantt = New DevExpress.XtraTab.XtraTabPage()
        Me.tabCommon = New DevExpress.XtraTab.XtraTabControl()
        Me.pageGeneral = New Welvotro.Libs.JS_XtraTabPage()
        Me.prgProcPer = New DevExpress.XtraEditors.ProgressBarControl()
        Me.nudiSource = New Welvotro.Libs.JS_CalcEdit()
        Me.txtiAppName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.btnAutoID = New Welvotro.Libs.JS_Button()
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox()
        Me.cldMasterDate = New Welvotro.Libs.JS_DateEdit()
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
        Me.txtMasterID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabList.SuspendLayout()
        Me.pageList.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDoc.SuspendLayout()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDetail.SuspendLayout()
        Me.pageR.SuspendLayout()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTools.SuspendLayout()
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbTool.SuspendLayout()
        CType(Me.grbBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbBarcode.SuspendLayout()
        CType(Me.txtSMID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSOID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcItemR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageP.SuspendLayout()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.dgcTree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvTree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcItemP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudiLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiTree.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pagePO.SuspendLayout()
        CType(Me.dgcItemPO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemPO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageMO.SuspendLayout()
        CType(Me.dgcItemMO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemMO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageOO.SuspendLayout()
        CType(Me.dgcItemOO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemOO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCommon.SuspendLayout()
        Me.pageGeneral.SuspendLayout()
        CType(Me.prgProcPer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiSource.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiAppName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldMasterDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldMasterDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiClosedName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMasterID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1082, 38)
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
        ButtonImageOptions1.Location = DevExpress.XtraEditors.ButtonPanel.ImageLocation.BeforeText
        ButtonImageOptions2.Image = Global.Welvotro.MM.My.Resources.Resources.up2_16x16
        ButtonImageOptions3.Image = Global.Welvotro.MM.My.Resources.Resources.viewsetting_16x16
        Me.JS_GroupControl1.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Task", False, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Setup", False, ButtonImageOptions3, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Thiết lập thông số nghiệp vụ", -1, True, Nothing, True, False, True, "Setup", -1)})
        Me.JS_GroupControl1.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(1, 1)
        Me.JS_GroupControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Padding = New System.Windows.Forms.Padding(1)
        Me.JS_GroupControl1.Size = New System.Drawing.Size(1082, 521)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "KẾ HOẠCH TRIỂN KHAI TỔNG THỂ"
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
        Me.tabList.Size = New System.Drawing.Size(1076, 487)
        Me.tabList.TabIndex = 0
        Me.tabList.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageList, Me.pageDoc})
        '
        'pageList
        '
        Me.pageList.Controls.Add(Me.SplitContainerControl1)
        Me.pageList.Name = "pageList"
        Me.pageList.Padding = New System.Windows.Forms.Padding(1)
        Me.pageList.Size = New System.Drawing.Size(1070, 458)
        Me.pageList.Text = "Danh sách"
        Me.pageList.Text1 = Nothing
        Me.pageList.Text2 = Nothing
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainerControl1.Appearance.Options.UseFont = True
        Me.SplitContainerControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainerControl1.AppearanceCaption.Options.UseFont = True
        Me.SplitContainerControl1.CaptionImageOptions.Image = CType(resources.GetObject("SplitContainerControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.SplitContainerControl1.CaptionImageOptions.Location = DevExpress.Utils.GroupElementLocation.BeforeText
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl1.InvertTouchScroll = True
        Me.SplitContainerControl1.Location = New System.Drawing.Point(1, 1)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.dgcList)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.JS_FindBar1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1068, 456)
        Me.SplitContainerControl1.SplitterPosition = 260
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text1 = Nothing
        Me.SplitContainerControl1.Text2 = Nothing
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(0, 0)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Margin = New System.Windows.Forms.Padding(0)
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(803, 456)
        Me.dgcList.TabIndex = 0
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.CheckSelection = Nothing
        Me.dgvList.ColumnCheck = CType(resources.GetObject("dgvList.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvList.DeliLocked = CType(0, Byte)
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
        'pageDoc
        '
        Me.pageDoc.Controls.Add(Me.tabDetail)
        Me.pageDoc.Controls.Add(Me.tabCommon)
        Me.pageDoc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pageDoc.Name = "pageDoc"
        Me.pageDoc.Padding = New System.Windows.Forms.Padding(1)
        Me.pageDoc.Size = New System.Drawing.Size(1070, 458)
        Me.pageDoc.Text = "Chứng từ"
        Me.pageDoc.Text1 = Nothing
        Me.pageDoc.Text2 = Nothing
        '
        'tabDetail
        '
        Me.tabDetail.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        EditorButtonImageOptions1.Location = DevExpress.XtraEditors.ImageLocation.BeforeText
        Me.tabDetail.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Tiện ích", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "", "Tool", Nothing)})
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(1, 117)
        Me.tabDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.tabDetail.MultiLine = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageR
        Me.tabDetail.Size = New System.Drawing.Size(1068, 340)
        Me.tabDetail.TabIndex = 1
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageR, Me.pageP, Me.pagePO, Me.pageMO, Me.pageOO, Me.pageGantt})
        '
        'pageR
        '
        Me.pageR.Controls.Add(Me.flpTools)
        Me.pageR.Controls.Add(Me.dgcItemR)
        Me.pageR.Margin = New System.Windows.Forms.Padding(0)
        Me.pageR.Name = "pageR"
        Me.pageR.Padding = New System.Windows.Forms.Padding(1)
        Me.pageR.Size = New System.Drawing.Size(1062, 311)
        Me.pageR.Text = "Nhu cầu"
        Me.pageR.Text1 = Nothing
        Me.pageR.Text2 = Nothing
        '
        'flpTools
        '
        Me.flpTools.Controls.Add(Me.grbTool)
        Me.flpTools.Controls.Add(Me.grbBarcode)
        Me.flpTools.Location = New System.Drawing.Point(323, 21)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.TopRight
        Me.flpTools.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.Fade
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = False
        Me.flpTools.OwnerControl = Me.pageR
        Me.flpTools.Size = New System.Drawing.Size(200, 300)
        Me.flpTools.TabIndex = 1
        '
        'grbTool
        '
        Me.grbTool.Controls.Add(Me.btnSche)
        Me.grbTool.Controls.Add(Me.btnItemBal)
        Me.grbTool.Controls.Add(Me.btnExcel)
        Me.grbTool.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbTool.IsCanEdit = False
        Me.grbTool.Location = New System.Drawing.Point(0, 120)
        Me.grbTool.Name = "grbTool"
        Me.grbTool.Size = New System.Drawing.Size(200, 180)
        Me.grbTool.TabIndex = 1
        Me.grbTool.Text = "Tiện ích"
        Me.grbTool.Text1 = Nothing
        Me.grbTool.Text2 = Nothing
        Me.grbTool.Value = CType(0, Byte)
        '
        'btnSche
        '
        Me.btnSche.Appearance.Options.UseTextOptions = True
        Me.btnSche.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnSche.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSche.ImageOptions.Image = CType(resources.GetObject("btnSche.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSche.IsCanEdit = False
        Me.btnSche.Location = New System.Drawing.Point(14, 30)
        Me.btnSche.MenuStrip = Nothing
        Me.btnSche.Name = "btnSche"
        Me.btnSche.Size = New System.Drawing.Size(173, 23)
        Me.btnSche.TabIndex = 0
        Me.btnSche.Text = "Lập lịch trình triển khai"
        Me.btnSche.Text1 = Nothing
        Me.btnSche.Text2 = Nothing
        '
        'btnItemBal
        '
        Me.btnItemBal.Appearance.Options.UseTextOptions = True
        Me.btnItemBal.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnItemBal.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnItemBal.ImageOptions.Image = CType(resources.GetObject("btnItemBal.ImageOptions.Image"), System.Drawing.Image)
        Me.btnItemBal.IsCanEdit = False
        Me.btnItemBal.Location = New System.Drawing.Point(14, 88)
        Me.btnItemBal.MenuStrip = Nothing
        Me.btnItemBal.Name = "btnItemBal"
        Me.btnItemBal.Size = New System.Drawing.Size(173, 23)
        Me.btnItemBal.TabIndex = 2
        Me.btnItemBal.Text = "Kiểm tra số dư tồn kho"
        Me.btnItemBal.Text1 = Nothing
        Me.btnItemBal.Text2 = Nothing
        '
        'btnExcel
        '
        Me.btnExcel.Appearance.Options.UseTextOptions = True
        Me.btnExcel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnExcel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnExcel.ImageOptions.Image = Global.Welvotro.MM.My.Resources.Resources.Excel
        Me.btnExcel.IsCanEdit = False
        Me.btnExcel.Location = New System.Drawing.Point(14, 59)
        Me.btnExcel.MenuStrip = Nothing
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(173, 23)
        Me.btnExcel.TabIndex = 1
        Me.btnExcel.Text = "Nhận dữ liệu từ Excel"
        Me.btnExcel.Text1 = Nothing
        Me.btnExcel.Text2 = Nothing
        '
        'grbBarcode
        '
        Me.grbBarcode.Controls.Add(Me.JS_Label1)
        Me.grbBarcode.Controls.Add(Me.txtSMID)
        Me.grbBarcode.Controls.Add(Me.btnSMID)
        Me.grbBarcode.Controls.Add(Me.txtSOID)
        Me.grbBarcode.Controls.Add(Me.LabelControl12)
        Me.grbBarcode.Controls.Add(Me.btnSOID)
        Me.grbBarcode.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbBarcode.IsCanEdit = False
        Me.grbBarcode.Location = New System.Drawing.Point(0, 0)
        Me.grbBarcode.Name = "grbBarcode"
        Me.grbBarcode.Size = New System.Drawing.Size(200, 120)
        Me.grbBarcode.TabIndex = 0
        Me.grbBarcode.Text = "Thừa hưởng dữ liệu"
        Me.grbBarcode.Text1 = Nothing
        Me.grbBarcode.Text2 = Nothing
        Me.grbBarcode.Value = CType(0, Byte)
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(14, 72)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(117, 14)
        Me.JS_Label1.TabIndex = 5
        Me.JS_Label1.Text = "Yêu cầu triển khai SX"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'txtSMID
        '
        Me.txtSMID.Location = New System.Drawing.Point(14, 90)
        Me.txtSMID.Name = "txtSMID"
        Me.txtSMID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.txtSMID.Size = New System.Drawing.Size(150, 20)
        Me.txtSMID.TabIndex = 3
        '
        'btnSMID
        '
        Me.btnSMID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSMID.ImageOptions.Image = CType(resources.GetObject("btnSMID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSMID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnSMID.IsCanEdit = False
        Me.btnSMID.Location = New System.Drawing.Point(167, 90)
        Me.btnSMID.MenuStrip = Nothing
        Me.btnSMID.Name = "btnSMID"
        Me.btnSMID.Size = New System.Drawing.Size(20, 20)
        Me.btnSMID.TabIndex = 4
        Me.btnSMID.Text1 = Nothing
        Me.btnSMID.Text2 = Nothing
        '
        'txtSOID
        '
        Me.txtSOID.Location = New System.Drawing.Point(14, 48)
        Me.txtSOID.Name = "txtSOID"
        Me.txtSOID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.txtSOID.Size = New System.Drawing.Size(150, 20)
        Me.txtSOID.TabIndex = 1
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(14, 30)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl12.TabIndex = 0
        Me.LabelControl12.Text = "Đơn hàng (bán):"
        Me.LabelControl12.Text1 = Nothing
        Me.LabelControl12.Text2 = Nothing
        '
        'btnSOID
        '
        Me.btnSOID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSOID.ImageOptions.Image = CType(resources.GetObject("btnSOID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSOID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnSOID.IsCanEdit = False
        Me.btnSOID.Location = New System.Drawing.Point(167, 48)
        Me.btnSOID.MenuStrip = Nothing
        Me.btnSOID.Name = "btnSOID"
        Me.btnSOID.Size = New System.Drawing.Size(20, 20)
        Me.btnSOID.TabIndex = 2
        Me.btnSOID.Text1 = Nothing
        Me.btnSOID.Text2 = Nothing
        '
        'dgcItemR
        '
        Me.dgcItemR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcItemR.Location = New System.Drawing.Point(1, 1)
        Me.dgcItemR.MainView = Me.dgvItemR
        Me.dgcItemR.Name = "dgcItemR"
        Me.dgcItemR.Size = New System.Drawing.Size(1060, 309)
        Me.dgcItemR.TabIndex = 0
        Me.dgcItemR.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItemR})
        '
        'dgvItemR
        '
        Me.dgvItemR.CheckSelection = Nothing
        Me.dgvItemR.ColumnCheck = CType(resources.GetObject("dgvItemR.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvItemR.DeliLocked = CType(0, Byte)
        Me.dgvItemR.GridControl = Me.dgcItemR
        Me.dgvItemR.GridID = Nothing
        Me.dgvItemR.IsCopyRight = False
        Me.dgvItemR.IsCustomSelection = False
        Me.dgvItemR.IsEnterFocus = False
        Me.dgvItemR.IsRowHeader = True
        Me.dgvItemR.MenuID = ""
        Me.dgvItemR.MouseMoving = False
        Me.dgvItemR.Name = "dgvItemR"
        Me.dgvItemR.SetFocusCol = 0
        '
        'pageP
        '
        Me.pageP.Controls.Add(Me.SplitContainerControl2)
        Me.pageP.Name = "pageP"
        Me.pageP.Size = New System.Drawing.Size(1062, 311)
        Me.pageP.Text = "Hoạch định"
        Me.pageP.Text1 = Nothing
        Me.pageP.Text2 = Nothing
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.dgcTree)
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.dgcItemP)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.JS_PanelControl1)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(1062, 311)
        Me.SplitContainerControl2.SplitterPosition = 250
        Me.SplitContainerControl2.TabIndex = 3
        Me.SplitContainerControl2.Text1 = Nothing
        Me.SplitContainerControl2.Text2 = Nothing
        '
        'dgcTree
        '
        Me.dgcTree.Location = New System.Drawing.Point(25, 42)
        Me.dgcTree.MainView = Me.dgvTree
        Me.dgcTree.Name = "dgcTree"
        Me.dgcTree.Size = New System.Drawing.Size(198, 143)
        Me.dgcTree.TabIndex = 3
        Me.dgcTree.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvTree})
        '
        'dgvTree
        '
        Me.dgvTree.CheckSelection = Nothing
        Me.dgvTree.ColumnCheck = CType(resources.GetObject("dgvTree.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvTree.DeliLocked = CType(0, Byte)
        Me.dgvTree.GridControl = Me.dgcTree
        Me.dgvTree.GridID = Nothing
        Me.dgvTree.IsCopyRight = False
        Me.dgvTree.IsCustomSelection = False
        Me.dgvTree.IsEnterFocus = False
        Me.dgvTree.IsRowHeader = True
        Me.dgvTree.MenuID = ""
        Me.dgvTree.MouseMoving = False
        Me.dgvTree.Name = "dgvTree"
        Me.dgvTree.SetFocusCol = 0
        '
        'dgcItemP
        '
        Me.dgcItemP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcItemP.Location = New System.Drawing.Point(0, 0)
        Me.dgcItemP.MainView = Me.dgvItemP
        Me.dgcItemP.Name = "dgcItemP"
        Me.dgcItemP.Size = New System.Drawing.Size(807, 268)
        Me.dgcItemP.TabIndex = 1
        Me.dgcItemP.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItemP})
        '
        'dgvItemP
        '
        Me.dgvItemP.CheckSelection = Nothing
        Me.dgvItemP.ColumnCheck = CType(resources.GetObject("dgvItemP.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvItemP.DeliLocked = CType(0, Byte)
        Me.dgvItemP.GridControl = Me.dgcItemP
        Me.dgvItemP.GridID = Nothing
        Me.dgvItemP.IsCopyRight = False
        Me.dgvItemP.IsCustomSelection = False
        Me.dgvItemP.IsEnterFocus = False
        Me.dgvItemP.IsRowHeader = True
        Me.dgvItemP.MenuID = ""
        Me.dgvItemP.MouseMoving = False
        Me.dgvItemP.Name = "dgvItemP"
        Me.dgvItemP.SetFocusCol = 0
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.nudiLocked)
        Me.JS_PanelControl1.Controls.Add(Me.txtPRowID)
        Me.JS_PanelControl1.Controls.Add(Me.nudiTree)
        Me.JS_PanelControl1.Controls.Add(Me.txtCRowID)
        Me.JS_PanelControl1.Controls.Add(Me.btnDel)
        Me.JS_PanelControl1.Controls.Add(Me.btnEdit)
        Me.JS_PanelControl1.Controls.Add(Me.btnAdd)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 268)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(807, 43)
        Me.JS_PanelControl1.TabIndex = 2
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'nudiLocked
        '
        Me.nudiLocked.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiLocked.Enabled = False
        Me.nudiLocked.EnterMoveNextControl = True
        Me.nudiLocked.FormatString = "N2"
        Me.nudiLocked.IsCanEdit = False
        Me.nudiLocked.Location = New System.Drawing.Point(647, 11)
        Me.nudiLocked.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiLocked.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiLocked.Name = "nudiLocked"
        Me.nudiLocked.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiLocked.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiLocked.Properties.Appearance.Options.UseFont = True
        Me.nudiLocked.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiLocked.Properties.DisplayFormat.FormatString = "N2"
        Me.nudiLocked.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiLocked.Properties.EditFormat.FormatString = "N2"
        Me.nudiLocked.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiLocked.Properties.ShowCloseButton = True
        Me.nudiLocked.Size = New System.Drawing.Size(100, 20)
        Me.nudiLocked.TabIndex = 6
        '
        'txtPRowID
        '
        Me.txtPRowID.EditValue = ""
        Me.txtPRowID.Enabled = False
        Me.txtPRowID.EnterMoveNextControl = True
        Me.txtPRowID.IsASCII = False
        Me.txtPRowID.IsCanEdit = False
        Me.txtPRowID.Location = New System.Drawing.Point(353, 11)
        Me.txtPRowID.Name = "txtPRowID"
        Me.txtPRowID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRowID.Properties.Appearance.Options.UseFont = True
        Me.txtPRowID.Size = New System.Drawing.Size(100, 20)
        Me.txtPRowID.TabIndex = 5
        '
        'nudiTree
        '
        Me.nudiTree.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiTree.Enabled = False
        Me.nudiTree.EnterMoveNextControl = True
        Me.nudiTree.FormatString = "N2"
        Me.nudiTree.IsCanEdit = False
        Me.nudiTree.Location = New System.Drawing.Point(541, 11)
        Me.nudiTree.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiTree.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiTree.Name = "nudiTree"
        Me.nudiTree.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiTree.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiTree.Properties.Appearance.Options.UseFont = True
        Me.nudiTree.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiTree.Properties.DisplayFormat.FormatString = "N2"
        Me.nudiTree.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiTree.Properties.EditFormat.FormatString = "N2"
        Me.nudiTree.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiTree.Properties.ShowCloseButton = True
        Me.nudiTree.Size = New System.Drawing.Size(100, 20)
        Me.nudiTree.TabIndex = 4
        '
        'txtCRowID
        '
        Me.txtCRowID.EditValue = ""
        Me.txtCRowID.Enabled = False
        Me.txtCRowID.EnterMoveNextControl = True
        Me.txtCRowID.IsASCII = False
        Me.txtCRowID.IsCanEdit = False
        Me.txtCRowID.Location = New System.Drawing.Point(243, 11)
        Me.txtCRowID.Name = "txtCRowID"
        Me.txtCRowID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRowID.Properties.Appearance.Options.UseFont = True
        Me.txtCRowID.Size = New System.Drawing.Size(100, 20)
        Me.txtCRowID.TabIndex = 3
        '
        'btnDel
        '
        Me.btnDel.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDel.Appearance.Options.UseFont = True
        Me.btnDel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnDel.ImageOptions.Image = CType(resources.GetObject("btnDel.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDel.IsCanEdit = False
        Me.btnDel.Location = New System.Drawing.Point(167, 10)
        Me.btnDel.MenuStrip = Nothing
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(70, 23)
        Me.btnDel.TabIndex = 2
        Me.btnDel.Text = "Xóa"
        Me.btnDel.Text1 = Nothing
        Me.btnDel.Text2 = Nothing
        '
        'btnEdit
        '
        Me.btnEdit.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Appearance.Options.UseFont = True
        Me.btnEdit.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnEdit.ImageOptions.Image = CType(resources.GetObject("btnEdit.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEdit.IsCanEdit = False
        Me.btnEdit.Location = New System.Drawing.Point(91, 10)
        Me.btnEdit.MenuStrip = Nothing
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(70, 23)
        Me.btnEdit.TabIndex = 1
        Me.btnEdit.Text = "Sửa"
        Me.btnEdit.Text1 = Nothing
        Me.btnEdit.Text2 = Nothing
        '
        'btnAdd
        '
        Me.btnAdd.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Appearance.Options.UseFont = True
        Me.btnAdd.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAdd.ImageOptions.Image = CType(resources.GetObject("btnAdd.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAdd.IsCanEdit = False
        Me.btnAdd.Location = New System.Drawing.Point(15, 10)
        Me.btnAdd.MenuStrip = Nothing
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(70, 23)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "Thêm"
        Me.btnAdd.Text1 = Nothing
        Me.btnAdd.Text2 = Nothing
        '
        'pagePO
        '
        Me.pagePO.Controls.Add(Me.dgcItemPO)
        Me.pagePO.Name = "pagePO"
        Me.pagePO.Size = New System.Drawing.Size(1062, 311)
        Me.pagePO.Text = "Mua (tổng)"
        Me.pagePO.Text1 = Nothing
        Me.pagePO.Text2 = Nothing
        '
        'dgcItemPO
        '
        Me.dgcItemPO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcItemPO.Location = New System.Drawing.Point(0, 0)
        Me.dgcItemPO.MainView = Me.dgvItemPO
        Me.dgcItemPO.Name = "dgcItemPO"
        Me.dgcItemPO.Size = New System.Drawing.Size(1062, 311)
        Me.dgcItemPO.TabIndex = 2
        Me.dgcItemPO.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItemPO})
        '
        'dgvItemPO
        '
        Me.dgvItemPO.CheckSelection = Nothing
        Me.dgvItemPO.ColumnCheck = CType(resources.GetObject("dgvItemPO.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvItemPO.DeliLocked = CType(0, Byte)
        Me.dgvItemPO.GridControl = Me.dgcItemPO
        Me.dgvItemPO.GridID = Nothing
        Me.dgvItemPO.IsCopyRight = False
        Me.dgvItemPO.IsCustomSelection = False
        Me.dgvItemPO.IsEnterFocus = False
        Me.dgvItemPO.IsRowHeader = True
        Me.dgvItemPO.MenuID = ""
        Me.dgvItemPO.MouseMoving = False
        Me.dgvItemPO.Name = "dgvItemPO"
        Me.dgvItemPO.SetFocusCol = 0
        '
        'pageMO
        '
        Me.pageMO.Controls.Add(Me.dgcItemMO)
        Me.pageMO.Name = "pageMO"
        Me.pageMO.Size = New System.Drawing.Size(1062, 311)
        Me.pageMO.Text = "Sản xuất (tổng)"
        Me.pageMO.Text1 = Nothing
        Me.pageMO.Text2 = Nothing
        '
        'dgcItemMO
        '
        Me.dgcItemMO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcItemMO.Location = New System.Drawing.Point(0, 0)
        Me.dgcItemMO.MainView = Me.dgvItemMO
        Me.dgcItemMO.Name = "dgcItemMO"
        Me.dgcItemMO.Size = New System.Drawing.Size(1062, 311)
        Me.dgcItemMO.TabIndex = 2
        Me.dgcItemMO.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItemMO})
        '
        'dgvItemMO
        '
        Me.dgvItemMO.CheckSelection = Nothing
        Me.dgvItemMO.ColumnCheck = CType(resources.GetObject("dgvItemMO.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvItemMO.DeliLocked = CType(0, Byte)
        Me.dgvItemMO.GridControl = Me.dgcItemMO
        Me.dgvItemMO.GridID = Nothing
        Me.dgvItemMO.IsCopyRight = False
        Me.dgvItemMO.IsCustomSelection = False
        Me.dgvItemMO.IsEnterFocus = False
        Me.dgvItemMO.IsRowHeader = True
        Me.dgvItemMO.MenuID = ""
        Me.dgvItemMO.MouseMoving = False
        Me.dgvItemMO.Name = "dgvItemMO"
        Me.dgvItemMO.SetFocusCol = 0
        '
        'pageOO
        '
        Me.pageOO.Controls.Add(Me.dgcItemOO)
        Me.pageOO.Name = "pageOO"
        Me.pageOO.Size = New System.Drawing.Size(1062, 311)
        Me.pageOO.Text = "Gia công (tổng)"
        Me.pageOO.Text1 = Nothing
        Me.pageOO.Text2 = Nothing
        '
        'dgcItemOO
        '
        Me.dgcItemOO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcItemOO.Location = New System.Drawing.Point(0, 0)
        Me.dgcItemOO.MainView = Me.dgvItemOO
        Me.dgcItemOO.Name = "dgcItemOO"
        Me.dgcItemOO.Size = New System.Drawing.Size(1062, 311)
        Me.dgcItemOO.TabIndex = 2
        Me.dgcItemOO.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItemOO})
        '
        'dgvItemOO
        '
        Me.dgvItemOO.CheckSelection = Nothing
        Me.dgvItemOO.ColumnCheck = CType(resources.GetObject("dgvItemOO.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvItemOO.DeliLocked = CType(0, Byte)
        Me.dgvItemOO.GridControl = Me.dgcItemOO
        Me.dgvItemOO.GridID = Nothing
        Me.dgvItemOO.IsCopyRight = False
        Me.dgvItemOO.IsCustomSelection = False
        Me.dgvItemOO.IsEnterFocus = False
        Me.dgvItemOO.IsRowHeader = True
        Me.dgvItemOO.MenuID = ""
        Me.dgvItemOO.MouseMoving = False
        Me.dgvItemOO.Name = "dgvItemOO"
        Me.dgvItemOO.SetFocusCol = 0
        '
        'pageGantt
        '
        Me.pageGantt.Name = "pageGantt"
        Me.pageGantt.Size = New System.Drawing.Size(1062, 311)
        Me.pageGantt.Text = "Gantt"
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
        Me.tabCommon.Size = New System.Drawing.Size(1068, 116)
        Me.tabCommon.TabIndex = 0
        Me.tabCommon.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGeneral})
        '
        'pageGeneral
        '
        Me.pageGeneral.AutoScroll = True
        Me.pageGeneral.Controls.Add(Me.prgProcPer)
        Me.pageGeneral.Controls.Add(Me.nudiSource)
        Me.pageGeneral.Controls.Add(Me.txtiAppName)
        Me.pageGeneral.Controls.Add(Me.LabelControl3)
        Me.pageGeneral.Controls.Add(Me.btnAutoID)
        Me.pageGeneral.Controls.Add(Me.txtMRowID)
        Me.pageGeneral.Controls.Add(Me.cldMasterDate)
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
        Me.pageGeneral.Controls.Add(Me.txtMasterID)
        Me.pageGeneral.Controls.Add(Me.lbProjectID)
        Me.pageGeneral.Margin = New System.Windows.Forms.Padding(0)
        Me.pageGeneral.Name = "pageGeneral"
        Me.pageGeneral.Padding = New System.Windows.Forms.Padding(1)
        Me.pageGeneral.Size = New System.Drawing.Size(1062, 87)
        Me.pageGeneral.Text = "Thông tin chung"
        Me.pageGeneral.Text1 = Nothing
        Me.pageGeneral.Text2 = Nothing
        '
        'prgProcPer
        '
        Me.prgProcPer.EnterMoveNextControl = True
        Me.prgProcPer.Location = New System.Drawing.Point(641, 56)
        Me.prgProcPer.Name = "prgProcPer"
        Me.prgProcPer.Properties.ReadOnly = True
        Me.prgProcPer.Properties.ShowTitle = True
        Me.prgProcPer.Properties.Step = 50
        Me.prgProcPer.Size = New System.Drawing.Size(172, 20)
        Me.prgProcPer.TabIndex = 17
        '
        'nudiSource
        '
        Me.nudiSource.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiSource.Enabled = False
        Me.nudiSource.EnterMoveNextControl = True
        Me.nudiSource.FormatString = "N0"
        Me.nudiSource.IsCanEdit = False
        Me.nudiSource.Location = New System.Drawing.Point(50, 58)
        Me.nudiSource.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiSource.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiSource.Name = "nudiSource"
        Me.nudiSource.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiSource.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiSource.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiSource.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiSource.Properties.EditFormat.FormatString = "N0"
        Me.nudiSource.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiSource.Properties.ShowCloseButton = True
        Me.nudiSource.Size = New System.Drawing.Size(30, 20)
        Me.nudiSource.TabIndex = 19
        Me.nudiSource.TabStop = False
        '
        'txtiAppName
        '
        Me.txtiAppName.EditValue = ""
        Me.txtiAppName.Enabled = False
        Me.txtiAppName.EnterMoveNextControl = True
        Me.txtiAppName.IsASCII = False
        Me.txtiAppName.IsCanEdit = False
        Me.txtiAppName.Location = New System.Drawing.Point(693, 10)
        Me.txtiAppName.Name = "txtiAppName"
        Me.txtiAppName.Properties.MaxLength = 200
        Me.txtiAppName.Size = New System.Drawing.Size(120, 20)
        Me.txtiAppName.TabIndex = 12
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(545, 59)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(82, 14)
        Me.LabelControl3.TabIndex = 16
        Me.LabelControl3.Text = "Tiến độ t.hiện:"
        Me.LabelControl3.Text1 = Nothing
        Me.LabelControl3.Text2 = Nothing
        '
        'btnAutoID
        '
        Me.btnAutoID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAutoID.ImageOptions.Image = CType(resources.GetObject("btnAutoID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAutoID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnAutoID.IsCanEdit = False
        Me.btnAutoID.Location = New System.Drawing.Point(226, 10)
        Me.btnAutoID.MenuStrip = Nothing
        Me.btnAutoID.Name = "btnAutoID"
        Me.btnAutoID.Size = New System.Drawing.Size(20, 20)
        Me.btnAutoID.TabIndex = 2
        Me.btnAutoID.TabStop = False
        Me.btnAutoID.Text1 = Nothing
        Me.btnAutoID.Text2 = Nothing
        '
        'txtMRowID
        '
        Me.txtMRowID.EditValue = ""
        Me.txtMRowID.Enabled = False
        Me.txtMRowID.EnterMoveNextControl = True
        Me.txtMRowID.IsASCII = False
        Me.txtMRowID.IsCanEdit = False
        Me.txtMRowID.Location = New System.Drawing.Point(14, 58)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.MaxLength = 15
        Me.txtMRowID.Properties.ReadOnly = True
        Me.txtMRowID.Size = New System.Drawing.Size(30, 20)
        Me.txtMRowID.TabIndex = 18
        Me.txtMRowID.TabStop = False
        '
        'cldMasterDate
        '
        Me.cldMasterDate.EditValue = Nothing
        Me.cldMasterDate.EnterMoveNextControl = True
        Me.cldMasterDate.IsCanEdit = True
        Me.cldMasterDate.Location = New System.Drawing.Point(319, 10)
        Me.cldMasterDate.Name = "cldMasterDate"
        Me.cldMasterDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldMasterDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldMasterDate.Size = New System.Drawing.Size(100, 20)
        Me.cldMasterDate.TabIndex = 4
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(258, 13)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl9.TabIndex = 3
        Me.LabelControl9.Text = "Ngày lập:"
        Me.LabelControl9.Text1 = Nothing
        Me.LabelControl9.Text2 = Nothing
        '
        'txtiClosedName
        '
        Me.txtiClosedName.EditValue = ""
        Me.txtiClosedName.Enabled = False
        Me.txtiClosedName.EnterMoveNextControl = True
        Me.txtiClosedName.IsASCII = False
        Me.txtiClosedName.IsCanEdit = False
        Me.txtiClosedName.Location = New System.Drawing.Point(693, 33)
        Me.txtiClosedName.Name = "txtiClosedName"
        Me.txtiClosedName.Properties.MaxLength = 200
        Me.txtiClosedName.Size = New System.Drawing.Size(120, 20)
        Me.txtiClosedName.TabIndex = 15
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
        Me.cmbiClosed.Location = New System.Drawing.Point(641, 33)
        Me.cmbiClosed.MenuID = ""
        Me.cmbiClosed.Name = "cmbiClosed"
        Me.cmbiClosed.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiClosed.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiClosed.Properties.NullText = ""
        Me.cmbiClosed.Size = New System.Drawing.Size(50, 20)
        Me.cmbiClosed.TabIndex = 14
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(545, 13)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl8.TabIndex = 10
        Me.LabelControl8.Text = "T.trạng x.duyệt:"
        Me.LabelControl8.Text1 = Nothing
        Me.LabelControl8.Text2 = Nothing
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(545, 36)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl7.TabIndex = 13
        Me.LabelControl7.Text = "Trạng thái c.từ:"
        Me.LabelControl7.Text1 = Nothing
        Me.LabelControl7.Text2 = Nothing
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
        Me.cmbiApp.Location = New System.Drawing.Point(641, 10)
        Me.cmbiApp.MenuID = ""
        Me.cmbiApp.Name = "cmbiApp"
        Me.cmbiApp.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiApp.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiApp.Properties.NullText = ""
        Me.cmbiApp.Size = New System.Drawing.Size(50, 20)
        Me.cmbiApp.TabIndex = 11
        '
        'cmbBranchID
        '
        Me.cmbBranchID.ComboID = Nothing
        Me.cmbBranchID.DataSource = Nothing
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(469, 10)
        Me.cmbBranchID.MenuID = ""
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(66, 20)
        Me.cmbBranchID.TabIndex = 6
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(425, 13)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl4.TabIndex = 5
        Me.LabelControl4.Text = "Đơn vị:"
        Me.LabelControl4.Text1 = Nothing
        Me.LabelControl4.Text2 = Nothing
        '
        'txtMemo1
        '
        Me.txtMemo1.EditValue = ""
        Me.txtMemo1.EnterMoveNextControl = True
        Me.txtMemo1.IsASCII = False
        Me.txtMemo1.IsCanEdit = True
        Me.txtMemo1.Location = New System.Drawing.Point(103, 33)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Properties.MaxLength = 250
        Me.txtMemo1.Size = New System.Drawing.Size(432, 20)
        Me.txtMemo1.TabIndex = 8
        '
        'txtMemo2
        '
        Me.txtMemo2.EditValue = ""
        Me.txtMemo2.EnterMoveNextControl = True
        Me.txtMemo2.IsASCII = False
        Me.txtMemo2.IsCanEdit = True
        Me.txtMemo2.Location = New System.Drawing.Point(103, 56)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Properties.MaxLength = 250
        Me.txtMemo2.Size = New System.Drawing.Size(432, 20)
        Me.txtMemo2.TabIndex = 9
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(14, 37)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl2.TabIndex = 7
        Me.LabelControl2.Text = "Diễn giải:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        '
        'txtMasterID
        '
        Me.txtMasterID.EditValue = ""
        Me.txtMasterID.EnterMoveNextControl = True
        Me.txtMasterID.IsASCII = True
        Me.txtMasterID.IsCanEdit = True
        Me.txtMasterID.Location = New System.Drawing.Point(103, 10)
        Me.txtMasterID.Name = "txtMasterID"
        Me.txtMasterID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMasterID.Properties.MaxLength = 15
        Me.txtMasterID.Size = New System.Drawing.Size(120, 20)
        Me.txtMasterID.TabIndex = 1
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(14, 13)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(72, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Số kế hoạch:"
        Me.lbProjectID.Text1 = Nothing
        Me.lbProjectID.Text2 = Nothing
        '
        'MM_frmMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 561)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "MM_frmMaster"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Text = "Kế hoạch triển khai"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabList.ResumeLayout(False)
        Me.pageList.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDoc.ResumeLayout(False)
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDetail.ResumeLayout(False)
        Me.pageR.ResumeLayout(False)
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpTools.ResumeLayout(False)
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbTool.ResumeLayout(False)
        CType(Me.grbBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbBarcode.ResumeLayout(False)
        Me.grbBarcode.PerformLayout()
        CType(Me.txtSMID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSOID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcItemR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageP.ResumeLayout(False)
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.dgcTree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvTree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcItemP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.nudiLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiTree.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pagePO.ResumeLayout(False)
        CType(Me.dgcItemPO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemPO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageMO.ResumeLayout(False)
        CType(Me.dgcItemMO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemMO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageOO.ResumeLayout(False)
        CType(Me.dgcItemOO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemOO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCommon.ResumeLayout(False)
        Me.pageGeneral.ResumeLayout(False)
        Me.pageGeneral.PerformLayout()
        CType(Me.prgProcPer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiSource.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiAppName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldMasterDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldMasterDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiClosedName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMasterID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
