Partial Class MM_frmRequire
    Inherits Libs.JS_Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_frmRequire))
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
        Me.pageDetail = New Welvotro.Libs.JS_XtraTabPage()
        Me.dgcItem = New Welvotro.Libs.JS_GridControl()
        Me.dgvItem = New Welvotro.Libs.JS_GridView()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.btnCalc = New Welvotro.Libs.JS_Button()
        Me.nudFactor1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtUMID2 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl48 = New Welvotro.Libs.JS_Label()
        Me.txtUMID1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl47 = New Welvotro.Libs.JS_Label()
        Me.txtItemID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl45 = New Welvotro.Libs.JS_Label()
        Me.flpTools = New DevExpress.Utils.FlyoutPanel()
        Me.grbTool = New Welvotro.Libs.JS_GroupControl()
        Me.btnSumF = New Welvotro.Libs.JS_Button()
        Me.btnItemBal = New Welvotro.Libs.JS_Button()
        Me.btnExcel = New Welvotro.Libs.JS_Button()
        Me.grbBarcode = New Welvotro.Libs.JS_GroupControl()
        Me.btnSO = New Welvotro.Libs.JS_Button()
        Me.txtMPID = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl23 = New Welvotro.Libs.JS_Label()
        Me.btnMPID = New Welvotro.Libs.JS_Button()
        Me.tabCommon = New DevExpress.XtraTab.XtraTabControl()
        Me.pageGeneral = New Welvotro.Libs.JS_XtraTabPage()
        Me.prgProcPer = New DevExpress.XtraEditors.ProgressBarControl()
        Me.chkIsWrap = New Welvotro.Libs.JS_CheckBox()
        Me.cmbStageID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.nudiSource = New Welvotro.Libs.JS_CalcEdit()
        Me.txtObjectName = New Welvotro.Libs.JS_TextBox()
        Me.cmbObjectID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.txtiAppName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.btnAutoID = New Welvotro.Libs.JS_Button()
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox()
        Me.cldRequireDate = New Welvotro.Libs.JS_DateEdit()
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
        Me.txtRequireID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.pageDev = New Welvotro.Libs.JS_XtraTabPage()
        Me.txtDevAddr = New DevExpress.XtraEditors.MemoEdit()
        Me.txtDevMobile = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl17 = New Welvotro.Libs.JS_Label()
        Me.txtDevTel = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl16 = New Welvotro.Libs.JS_Label()
        Me.txtDevReceiver = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl15 = New Welvotro.Libs.JS_Label()
        Me.txtDevDriver = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl14 = New Welvotro.Libs.JS_Label()
        Me.LabelControl13 = New Welvotro.Libs.JS_Label()
        Me.txtDevShipper = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl11 = New Welvotro.Libs.JS_Label()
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
        Me.pageDetail.SuspendLayout()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudFactor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTools.SuspendLayout()
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbTool.SuspendLayout()
        CType(Me.grbBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbBarcode.SuspendLayout()
        CType(Me.txtMPID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCommon.SuspendLayout()
        Me.pageGeneral.SuspendLayout()
        CType(Me.prgProcPer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsWrap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbStageID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiSource.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbObjectID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiAppName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldRequireDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldRequireDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiClosedName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRequireID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDev.SuspendLayout()
        CType(Me.txtDevAddr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevMobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevTel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevReceiver.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevDriver.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevShipper.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.JS_GroupControl1.Text = "YÊU CẦU SẢN XUẤT"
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
        EditorButtonImageOptions1.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.tabDetail.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Tiện ích", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "", "Tool", Nothing)})
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(1, 137)
        Me.tabDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageDetail
        Me.tabDetail.Size = New System.Drawing.Size(1068, 320)
        Me.tabDetail.TabIndex = 1
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageDetail})
        '
        'pageDetail
        '
        Me.pageDetail.Controls.Add(Me.dgcItem)
        Me.pageDetail.Controls.Add(Me.JS_PanelControl1)
        Me.pageDetail.Controls.Add(Me.flpTools)
        Me.pageDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.pageDetail.Name = "pageDetail"
        Me.pageDetail.Padding = New System.Windows.Forms.Padding(1)
        Me.pageDetail.Size = New System.Drawing.Size(1062, 291)
        Me.pageDetail.Text = "Mặt hàng"
        Me.pageDetail.Text1 = Nothing
        Me.pageDetail.Text2 = Nothing
        '
        'dgcItem
        '
        Me.dgcItem.Location = New System.Drawing.Point(639, 30)
        Me.dgcItem.MainView = Me.dgvItem
        Me.dgcItem.Name = "dgcItem"
        Me.dgcItem.Size = New System.Drawing.Size(387, 130)
        Me.dgcItem.TabIndex = 0
        Me.dgcItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItem})
        '
        'dgvItem
        '
        Me.dgvItem.CheckSelection = Nothing
        Me.dgvItem.ColumnCheck = CType(resources.GetObject("dgvItem.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvItem.DeliLocked = CType(0, Byte)
        Me.dgvItem.GridControl = Me.dgcItem
        Me.dgvItem.GridID = Nothing
        Me.dgvItem.IsCopyRight = False
        Me.dgvItem.IsCustomSelection = False
        Me.dgvItem.IsEnterFocus = False
        Me.dgvItem.IsRowHeader = True
        Me.dgvItem.MenuID = ""
        Me.dgvItem.MouseMoving = False
        Me.dgvItem.Name = "dgvItem"
        Me.dgvItem.SetFocusCol = 0
        '
        'JS_PanelControl1
        '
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
        Me.JS_PanelControl1.Location = New System.Drawing.Point(1, 260)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1060, 30)
        Me.JS_PanelControl1.TabIndex = 5
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'btnCalc
        '
        Me.btnCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Appearance.Options.UseFont = True
        Me.btnCalc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc.ImageOptions.Image = Global.Welvotro.MM.My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalc.IsCanEdit = False
        Me.btnCalc.Location = New System.Drawing.Point(705, 5)
        Me.btnCalc.MenuStrip = Nothing
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(24, 20)
        Me.btnCalc.TabIndex = 14
        Me.btnCalc.TabStop = False
        Me.btnCalc.Text1 = Nothing
        Me.btnCalc.Text2 = Nothing
        Me.btnCalc.ToolTip = "Tính lại số lượng 2, 3 theo số lượng 1."
        '
        'nudFactor1
        '
        Me.nudFactor1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor1.Enabled = False
        Me.nudFactor1.EnterMoveNextControl = True
        Me.nudFactor1.FormatString = "N4"
        Me.nudFactor1.IsCanEdit = False
        Me.nudFactor1.Location = New System.Drawing.Point(580, 5)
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
        Me.nudFactor1.TabIndex = 11
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(507, 8)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label2.TabIndex = 10
        Me.JS_Label2.Text = "Hệ số 1->2:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'txtUMID2
        '
        Me.txtUMID2.EditValue = ""
        Me.txtUMID2.Enabled = False
        Me.txtUMID2.EnterMoveNextControl = True
        Me.txtUMID2.IsASCII = False
        Me.txtUMID2.IsCanEdit = True
        Me.txtUMID2.Location = New System.Drawing.Point(438, 5)
        Me.txtUMID2.Name = "txtUMID2"
        Me.txtUMID2.Properties.MaxLength = 200
        Me.txtUMID2.Properties.ReadOnly = True
        Me.txtUMID2.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID2.TabIndex = 7
        Me.txtUMID2.TabStop = False
        '
        'LabelControl48
        '
        Me.LabelControl48.Location = New System.Drawing.Point(393, 8)
        Me.LabelControl48.Name = "LabelControl48"
        Me.LabelControl48.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl48.TabIndex = 6
        Me.LabelControl48.Text = "ĐVT 2:"
        Me.LabelControl48.Text1 = Nothing
        Me.LabelControl48.Text2 = Nothing
        '
        'txtUMID1
        '
        Me.txtUMID1.EditValue = ""
        Me.txtUMID1.Enabled = False
        Me.txtUMID1.EnterMoveNextControl = True
        Me.txtUMID1.IsASCII = False
        Me.txtUMID1.IsCanEdit = True
        Me.txtUMID1.Location = New System.Drawing.Point(327, 5)
        Me.txtUMID1.Name = "txtUMID1"
        Me.txtUMID1.Properties.MaxLength = 200
        Me.txtUMID1.Properties.ReadOnly = True
        Me.txtUMID1.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID1.TabIndex = 5
        Me.txtUMID1.TabStop = False
        '
        'LabelControl47
        '
        Me.LabelControl47.Location = New System.Drawing.Point(282, 8)
        Me.LabelControl47.Name = "LabelControl47"
        Me.LabelControl47.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl47.TabIndex = 4
        Me.LabelControl47.Text = "ĐVT 1:"
        Me.LabelControl47.Text1 = Nothing
        Me.LabelControl47.Text2 = Nothing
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
        Me.LabelControl45.Text1 = Nothing
        Me.LabelControl45.Text2 = Nothing
        '
        'flpTools
        '
        Me.flpTools.AutoScroll = True
        Me.flpTools.Controls.Add(Me.grbTool)
        Me.flpTools.Controls.Add(Me.grbBarcode)
        Me.flpTools.Location = New System.Drawing.Point(433, 4)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.BottomRight
        Me.flpTools.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.None
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = False
        Me.flpTools.OwnerControl = Me.pageDetail
        Me.flpTools.Size = New System.Drawing.Size(200, 235)
        Me.flpTools.TabIndex = 1
        '
        'grbTool
        '
        Me.grbTool.Controls.Add(Me.btnSumF)
        Me.grbTool.Controls.Add(Me.btnItemBal)
        Me.grbTool.Controls.Add(Me.btnExcel)
        Me.grbTool.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbTool.IsCanEdit = False
        Me.grbTool.Location = New System.Drawing.Point(0, 107)
        Me.grbTool.Name = "grbTool"
        Me.grbTool.Size = New System.Drawing.Size(200, 115)
        Me.grbTool.TabIndex = 1
        Me.grbTool.Text = "Tiện ích"
        Me.grbTool.Text1 = Nothing
        Me.grbTool.Text2 = Nothing
        Me.grbTool.Value = CType(0, Byte)
        '
        'btnSumF
        '
        Me.btnSumF.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSumF.ImageOptions.Image = CType(resources.GetObject("btnSumF.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSumF.IsCanEdit = False
        Me.btnSumF.Location = New System.Drawing.Point(14, 54)
        Me.btnSumF.MenuStrip = Nothing
        Me.btnSumF.Name = "btnSumF"
        Me.btnSumF.Size = New System.Drawing.Size(173, 23)
        Me.btnSumF.TabIndex = 3
        Me.btnSumF.Text = "Tổng lượng sản phẩm"
        Me.btnSumF.Text1 = Nothing
        Me.btnSumF.Text2 = Nothing
        '
        'btnItemBal
        '
        Me.btnItemBal.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnItemBal.ImageOptions.Image = CType(resources.GetObject("btnItemBal.ImageOptions.Image"), System.Drawing.Image)
        Me.btnItemBal.IsCanEdit = False
        Me.btnItemBal.Location = New System.Drawing.Point(14, 83)
        Me.btnItemBal.MenuStrip = Nothing
        Me.btnItemBal.Name = "btnItemBal"
        Me.btnItemBal.Size = New System.Drawing.Size(173, 23)
        Me.btnItemBal.TabIndex = 1
        Me.btnItemBal.Text = "Kiểm tra số dư tồn kho"
        Me.btnItemBal.Text1 = Nothing
        Me.btnItemBal.Text2 = Nothing
        '
        'btnExcel
        '
        Me.btnExcel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnExcel.ImageOptions.Image = Global.Welvotro.MM.My.Resources.Resources.Excel
        Me.btnExcel.IsCanEdit = False
        Me.btnExcel.Location = New System.Drawing.Point(14, 25)
        Me.btnExcel.MenuStrip = Nothing
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(173, 23)
        Me.btnExcel.TabIndex = 0
        Me.btnExcel.Text = "Nhận dữ liệu từ Excel"
        Me.btnExcel.Text1 = Nothing
        Me.btnExcel.Text2 = Nothing
        '
        'grbBarcode
        '
        Me.grbBarcode.Controls.Add(Me.btnSO)
        Me.grbBarcode.Controls.Add(Me.txtMPID)
        Me.grbBarcode.Controls.Add(Me.LabelControl23)
        Me.grbBarcode.Controls.Add(Me.btnMPID)
        Me.grbBarcode.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbBarcode.IsCanEdit = False
        Me.grbBarcode.Location = New System.Drawing.Point(0, 0)
        Me.grbBarcode.Name = "grbBarcode"
        Me.grbBarcode.Size = New System.Drawing.Size(200, 107)
        Me.grbBarcode.TabIndex = 0
        Me.grbBarcode.Text = "Thừa hưởng dữ liệu"
        Me.grbBarcode.Text1 = Nothing
        Me.grbBarcode.Text2 = Nothing
        Me.grbBarcode.Value = CType(0, Byte)
        '
        'btnSO
        '
        Me.btnSO.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSO.ImageOptions.Image = Global.Welvotro.MM.My.Resources.Resources.addcalculatedfield_16x16
        Me.btnSO.IsCanEdit = False
        Me.btnSO.Location = New System.Drawing.Point(14, 73)
        Me.btnSO.MenuStrip = Nothing
        Me.btnSO.Name = "btnSO"
        Me.btnSO.Size = New System.Drawing.Size(173, 23)
        Me.btnSO.TabIndex = 7
        Me.btnSO.Text = "Theo Định mức Đơn hàng"
        Me.btnSO.Text1 = Nothing
        Me.btnSO.Text2 = Nothing
        '
        'txtMPID
        '
        Me.txtMPID.Location = New System.Drawing.Point(14, 46)
        Me.txtMPID.Name = "txtMPID"
        Me.txtMPID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(9, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.txtMPID.Size = New System.Drawing.Size(150, 20)
        Me.txtMPID.TabIndex = 6
        '
        'LabelControl23
        '
        Me.LabelControl23.Location = New System.Drawing.Point(14, 28)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(109, 14)
        Me.LabelControl23.TabIndex = 3
        Me.LabelControl23.Text = "Kế hoạch triển khai:"
        Me.LabelControl23.Text1 = Nothing
        Me.LabelControl23.Text2 = Nothing
        '
        'btnMPID
        '
        Me.btnMPID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnMPID.ImageOptions.Image = CType(resources.GetObject("btnMPID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMPID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnMPID.IsCanEdit = False
        Me.btnMPID.Location = New System.Drawing.Point(167, 46)
        Me.btnMPID.MenuStrip = Nothing
        Me.btnMPID.Name = "btnMPID"
        Me.btnMPID.Size = New System.Drawing.Size(20, 20)
        Me.btnMPID.TabIndex = 5
        Me.btnMPID.Text1 = Nothing
        Me.btnMPID.Text2 = Nothing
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
        Me.tabCommon.Size = New System.Drawing.Size(1068, 136)
        Me.tabCommon.TabIndex = 0
        Me.tabCommon.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGeneral, Me.pageDev})
        '
        'pageGeneral
        '
        Me.pageGeneral.AutoScroll = True
        Me.pageGeneral.Controls.Add(Me.prgProcPer)
        Me.pageGeneral.Controls.Add(Me.chkIsWrap)
        Me.pageGeneral.Controls.Add(Me.cmbStageID)
        Me.pageGeneral.Controls.Add(Me.LabelControl1)
        Me.pageGeneral.Controls.Add(Me.nudiSource)
        Me.pageGeneral.Controls.Add(Me.txtObjectName)
        Me.pageGeneral.Controls.Add(Me.cmbObjectID)
        Me.pageGeneral.Controls.Add(Me.LabelControl5)
        Me.pageGeneral.Controls.Add(Me.txtiAppName)
        Me.pageGeneral.Controls.Add(Me.LabelControl3)
        Me.pageGeneral.Controls.Add(Me.btnAutoID)
        Me.pageGeneral.Controls.Add(Me.txtMRowID)
        Me.pageGeneral.Controls.Add(Me.cldRequireDate)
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
        Me.pageGeneral.Controls.Add(Me.txtRequireID)
        Me.pageGeneral.Controls.Add(Me.lbProjectID)
        Me.pageGeneral.Margin = New System.Windows.Forms.Padding(0)
        Me.pageGeneral.Name = "pageGeneral"
        Me.pageGeneral.Padding = New System.Windows.Forms.Padding(1)
        Me.pageGeneral.Size = New System.Drawing.Size(1062, 107)
        Me.pageGeneral.Text = "Thông tin chung"
        Me.pageGeneral.Text1 = Nothing
        Me.pageGeneral.Text2 = Nothing
        '
        'prgProcPer
        '
        Me.prgProcPer.EnterMoveNextControl = True
        Me.prgProcPer.Location = New System.Drawing.Point(706, 56)
        Me.prgProcPer.Name = "prgProcPer"
        Me.prgProcPer.Properties.ReadOnly = True
        Me.prgProcPer.Properties.ShowTitle = True
        Me.prgProcPer.Properties.Step = 50
        Me.prgProcPer.Size = New System.Drawing.Size(172, 20)
        Me.prgProcPer.TabIndex = 27
        '
        'chkIsWrap
        '
        Me.chkIsWrap.EnterMoveNextControl = True
        Me.chkIsWrap.IsCanEdit = True
        Me.chkIsWrap.Location = New System.Drawing.Point(821, 79)
        Me.chkIsWrap.Name = "chkIsWrap"
        Me.chkIsWrap.Properties.AutoHeight = False
        Me.chkIsWrap.Properties.AutoWidth = True
        Me.chkIsWrap.Properties.Caption = "ĐG/SC"
        Me.chkIsWrap.Size = New System.Drawing.Size(57, 20)
        Me.chkIsWrap.TabIndex = 24
        Me.chkIsWrap.Text1 = Nothing
        Me.chkIsWrap.Text2 = Nothing
        Me.chkIsWrap.ToolTip = "Đóng gói/sửa chữa"
        Me.chkIsWrap.Value = 0
        '
        'cmbStageID
        '
        Me.cmbStageID.ComboID = Nothing
        Me.cmbStageID.DataSource = Nothing
        Me.cmbStageID.EditValue = ""
        Me.cmbStageID.EnterMoveNextControl = True
        Me.cmbStageID.IsCanEdit = True
        Me.cmbStageID.IsMenuHide = False
        Me.cmbStageID.Location = New System.Drawing.Point(706, 79)
        Me.cmbStageID.MenuID = ""
        Me.cmbStageID.Name = "cmbStageID"
        Me.cmbStageID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStageID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStageID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbStageID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbStageID.Properties.MaxLength = 5
        Me.cmbStageID.Properties.NullText = ""
        Me.cmbStageID.Size = New System.Drawing.Size(100, 20)
        Me.cmbStageID.TabIndex = 23
        Me.cmbStageID.ToolTip = "Tính kế hoạch cho công đoạn nào:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Bỏ trống hoặc công đoạn có mã trình tự =0: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-> Tính kế hoạch" &
    " tất cả công đoạn" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nhập mã công đoạn có trình tự >0:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-> Tính kế hoạch cho công đó"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(610, 82)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(81, 14)
        Me.LabelControl1.TabIndex = 22
        Me.LabelControl1.Text = "Công đoạn SX:"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        '
        'nudiSource
        '
        Me.nudiSource.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiSource.Enabled = False
        Me.nudiSource.EnterMoveNextControl = True
        Me.nudiSource.FormatString = "N0"
        Me.nudiSource.IsCanEdit = False
        Me.nudiSource.Location = New System.Drawing.Point(50, 81)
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
        Me.nudiSource.TabIndex = 26
        Me.nudiSource.TabStop = False
        '
        'txtObjectName
        '
        Me.txtObjectName.EditValue = ""
        Me.txtObjectName.Enabled = False
        Me.txtObjectName.EnterMoveNextControl = True
        Me.txtObjectName.IsASCII = False
        Me.txtObjectName.IsCanEdit = False
        Me.txtObjectName.Location = New System.Drawing.Point(231, 33)
        Me.txtObjectName.Name = "txtObjectName"
        Me.txtObjectName.Properties.MaxLength = 200
        Me.txtObjectName.Properties.ReadOnly = True
        Me.txtObjectName.Size = New System.Drawing.Size(372, 20)
        Me.txtObjectName.TabIndex = 9
        '
        'cmbObjectID
        '
        Me.cmbObjectID.ComboID = Nothing
        Me.cmbObjectID.DataSource = Nothing
        Me.cmbObjectID.EditValue = ""
        Me.cmbObjectID.EnterMoveNextControl = True
        Me.cmbObjectID.IsCanEdit = True
        Me.cmbObjectID.IsMenuHide = False
        Me.cmbObjectID.Location = New System.Drawing.Point(103, 33)
        Me.cmbObjectID.MenuID = ""
        Me.cmbObjectID.Name = "cmbObjectID"
        Me.cmbObjectID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbObjectID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbObjectID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbObjectID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbObjectID.Properties.MaxLength = 20
        Me.cmbObjectID.Properties.NullText = ""
        Me.cmbObjectID.Size = New System.Drawing.Size(123, 20)
        Me.cmbObjectID.TabIndex = 8
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(14, 36)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl5.TabIndex = 7
        Me.LabelControl5.Text = "Đối tượng SX:"
        Me.LabelControl5.Text1 = Nothing
        Me.LabelControl5.Text2 = Nothing
        '
        'txtiAppName
        '
        Me.txtiAppName.EditValue = ""
        Me.txtiAppName.Enabled = False
        Me.txtiAppName.EnterMoveNextControl = True
        Me.txtiAppName.IsASCII = False
        Me.txtiAppName.IsCanEdit = False
        Me.txtiAppName.Location = New System.Drawing.Point(758, 10)
        Me.txtiAppName.Name = "txtiAppName"
        Me.txtiAppName.Properties.MaxLength = 200
        Me.txtiAppName.Size = New System.Drawing.Size(120, 20)
        Me.txtiAppName.TabIndex = 15
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(610, 59)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(82, 14)
        Me.LabelControl3.TabIndex = 19
        Me.LabelControl3.Text = "Tiến độ t.hiện:"
        Me.LabelControl3.Text1 = Nothing
        Me.LabelControl3.Text2 = Nothing
        '
        'btnAutoID
        '
        Me.btnAutoID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAutoID.ImageOptions.Image = CType(resources.GetObject("btnAutoID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAutoID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnAutoID.IsCanEdit = False
        Me.btnAutoID.Location = New System.Drawing.Point(206, 10)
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
        Me.txtMRowID.Location = New System.Drawing.Point(14, 81)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.MaxLength = 15
        Me.txtMRowID.Properties.ReadOnly = True
        Me.txtMRowID.Size = New System.Drawing.Size(30, 20)
        Me.txtMRowID.TabIndex = 25
        Me.txtMRowID.TabStop = False
        '
        'cldRequireDate
        '
        Me.cldRequireDate.EditValue = New Date(CType(0, Long))
        Me.cldRequireDate.EnterMoveNextControl = True
        Me.cldRequireDate.IsCanEdit = True
        Me.cldRequireDate.Location = New System.Drawing.Point(338, 10)
        Me.cldRequireDate.Name = "cldRequireDate"
        Me.cldRequireDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldRequireDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldRequireDate.Size = New System.Drawing.Size(100, 20)
        Me.cldRequireDate.TabIndex = 4
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(237, 13)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl9.TabIndex = 3
        Me.LabelControl9.Text = "Ngày chứng từ:"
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
        Me.txtiClosedName.Location = New System.Drawing.Point(758, 33)
        Me.txtiClosedName.Name = "txtiClosedName"
        Me.txtiClosedName.Properties.MaxLength = 200
        Me.txtiClosedName.Size = New System.Drawing.Size(120, 20)
        Me.txtiClosedName.TabIndex = 18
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
        Me.cmbiClosed.Location = New System.Drawing.Point(706, 33)
        Me.cmbiClosed.MenuID = ""
        Me.cmbiClosed.Name = "cmbiClosed"
        Me.cmbiClosed.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiClosed.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiClosed.Properties.NullText = ""
        Me.cmbiClosed.Size = New System.Drawing.Size(50, 20)
        Me.cmbiClosed.TabIndex = 17
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(610, 13)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl8.TabIndex = 13
        Me.LabelControl8.Text = "T.trạng x.duyệt:"
        Me.LabelControl8.Text1 = Nothing
        Me.LabelControl8.Text2 = Nothing
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(610, 36)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl7.TabIndex = 16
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
        Me.cmbiApp.Location = New System.Drawing.Point(706, 10)
        Me.cmbiApp.MenuID = ""
        Me.cmbiApp.Name = "cmbiApp"
        Me.cmbiApp.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiApp.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiApp.Properties.NullText = ""
        Me.cmbiApp.Size = New System.Drawing.Size(50, 20)
        Me.cmbiApp.TabIndex = 14
        '
        'cmbBranchID
        '
        Me.cmbBranchID.ComboID = Nothing
        Me.cmbBranchID.DataSource = Nothing
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(508, 10)
        Me.cmbBranchID.MenuID = ""
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(95, 20)
        Me.cmbBranchID.TabIndex = 6
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(444, 13)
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
        Me.txtMemo1.Location = New System.Drawing.Point(103, 56)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Properties.MaxLength = 250
        Me.txtMemo1.Size = New System.Drawing.Size(500, 20)
        Me.txtMemo1.TabIndex = 11
        '
        'txtMemo2
        '
        Me.txtMemo2.EditValue = ""
        Me.txtMemo2.EnterMoveNextControl = True
        Me.txtMemo2.IsASCII = False
        Me.txtMemo2.IsCanEdit = True
        Me.txtMemo2.Location = New System.Drawing.Point(103, 79)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Properties.MaxLength = 250
        Me.txtMemo2.Size = New System.Drawing.Size(500, 20)
        Me.txtMemo2.TabIndex = 12
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(14, 59)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl2.TabIndex = 10
        Me.LabelControl2.Text = "Diễn giải:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        '
        'txtRequireID
        '
        Me.txtRequireID.EditValue = ""
        Me.txtRequireID.EnterMoveNextControl = True
        Me.txtRequireID.IsASCII = True
        Me.txtRequireID.IsCanEdit = True
        Me.txtRequireID.Location = New System.Drawing.Point(103, 10)
        Me.txtRequireID.Name = "txtRequireID"
        Me.txtRequireID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRequireID.Properties.MaxLength = 15
        Me.txtRequireID.Size = New System.Drawing.Size(100, 20)
        Me.txtRequireID.TabIndex = 1
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(14, 13)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(74, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Số chứng từ:"
        Me.lbProjectID.Text1 = Nothing
        Me.lbProjectID.Text2 = Nothing
        '
        'pageDev
        '
        Me.pageDev.AutoScroll = True
        Me.pageDev.Controls.Add(Me.txtDevAddr)
        Me.pageDev.Controls.Add(Me.txtDevMobile)
        Me.pageDev.Controls.Add(Me.LabelControl17)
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
        Me.pageDev.Size = New System.Drawing.Size(1062, 107)
        Me.pageDev.Text = "Thông tin giao nhận"
        Me.pageDev.Text1 = Nothing
        Me.pageDev.Text2 = Nothing
        '
        'txtDevAddr
        '
        Me.txtDevAddr.Location = New System.Drawing.Point(304, 56)
        Me.txtDevAddr.Name = "txtDevAddr"
        Me.txtDevAddr.Properties.MaxLength = 250
        Me.txtDevAddr.Size = New System.Drawing.Size(229, 43)
        Me.txtDevAddr.TabIndex = 11
        '
        'txtDevMobile
        '
        Me.txtDevMobile.EditValue = ""
        Me.txtDevMobile.EnterMoveNextControl = True
        Me.txtDevMobile.IsASCII = False
        Me.txtDevMobile.IsCanEdit = True
        Me.txtDevMobile.Location = New System.Drawing.Point(356, 10)
        Me.txtDevMobile.Name = "txtDevMobile"
        Me.txtDevMobile.Properties.MaxLength = 100
        Me.txtDevMobile.Size = New System.Drawing.Size(177, 20)
        Me.txtDevMobile.TabIndex = 9
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(304, 13)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl17.TabIndex = 8
        Me.LabelControl17.Text = "Di động:"
        Me.LabelControl17.Text1 = Nothing
        Me.LabelControl17.Text2 = Nothing
        '
        'txtDevTel
        '
        Me.txtDevTel.EditValue = ""
        Me.txtDevTel.EnterMoveNextControl = True
        Me.txtDevTel.IsASCII = False
        Me.txtDevTel.IsCanEdit = True
        Me.txtDevTel.Location = New System.Drawing.Point(116, 79)
        Me.txtDevTel.Name = "txtDevTel"
        Me.txtDevTel.Properties.MaxLength = 100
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
        Me.LabelControl16.Text1 = Nothing
        Me.LabelControl16.Text2 = Nothing
        '
        'txtDevReceiver
        '
        Me.txtDevReceiver.EditValue = ""
        Me.txtDevReceiver.EnterMoveNextControl = True
        Me.txtDevReceiver.IsASCII = False
        Me.txtDevReceiver.IsCanEdit = True
        Me.txtDevReceiver.Location = New System.Drawing.Point(116, 33)
        Me.txtDevReceiver.Name = "txtDevReceiver"
        Me.txtDevReceiver.Properties.MaxLength = 100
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
        Me.LabelControl15.Text1 = Nothing
        Me.LabelControl15.Text2 = Nothing
        '
        'txtDevDriver
        '
        Me.txtDevDriver.EditValue = ""
        Me.txtDevDriver.EnterMoveNextControl = True
        Me.txtDevDriver.IsASCII = False
        Me.txtDevDriver.IsCanEdit = True
        Me.txtDevDriver.Location = New System.Drawing.Point(116, 56)
        Me.txtDevDriver.Name = "txtDevDriver"
        Me.txtDevDriver.Properties.MaxLength = 100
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
        Me.LabelControl14.Text1 = Nothing
        Me.LabelControl14.Text2 = Nothing
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(304, 36)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(96, 14)
        Me.LabelControl13.TabIndex = 10
        Me.LabelControl13.Text = "Địa chỉ giao hàng:"
        Me.LabelControl13.Text1 = Nothing
        Me.LabelControl13.Text2 = Nothing
        '
        'txtDevShipper
        '
        Me.txtDevShipper.EditValue = ""
        Me.txtDevShipper.EnterMoveNextControl = True
        Me.txtDevShipper.IsASCII = False
        Me.txtDevShipper.IsCanEdit = True
        Me.txtDevShipper.Location = New System.Drawing.Point(116, 10)
        Me.txtDevShipper.Name = "txtDevShipper"
        Me.txtDevShipper.Properties.MaxLength = 100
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
        Me.LabelControl11.Text1 = Nothing
        Me.LabelControl11.Text2 = Nothing
        '
        'MM_frmRequire
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 561)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "MM_frmRequire"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Text = "Yêu cầu sản xuất"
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
        Me.pageDetail.ResumeLayout(False)
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.nudFactor1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpTools.ResumeLayout(False)
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbTool.ResumeLayout(False)
        CType(Me.grbBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbBarcode.ResumeLayout(False)
        Me.grbBarcode.PerformLayout()
        CType(Me.txtMPID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCommon.ResumeLayout(False)
        Me.pageGeneral.ResumeLayout(False)
        Me.pageGeneral.PerformLayout()
        CType(Me.prgProcPer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsWrap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbStageID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiSource.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbObjectID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiAppName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldRequireDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldRequireDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiClosedName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRequireID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
