Partial Class MM_frmProduct
    Inherits Libs.JS_Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_frmProduct))
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions3 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.JS_ActionBar1 = New Libs.JS_ActionBar()
        Me.JS_GroupControl1 = New Libs.JS_GroupControl()
        Me.tabList = New DevExpress.XtraTab.XtraTabControl()
        Me.pageList = New Libs.JS_XtraTabPage()
        Me.SplitContainerControl1 = New Libs.JS_SplitContainerControl()
        Me.flpTools = New DevExpress.Utils.FlyoutPanel()
        Me.grbTool = New Libs.JS_GroupControl()
        Me.btnClear = New Libs.JS_Button()
        Me.btnSumM = New Libs.JS_Button()
        Me.btnSumF = New Libs.JS_Button()
        Me.btnItemBal = New Libs.JS_Button()
        Me.btnExcel = New Libs.JS_Button()
        Me.grbBarcode = New Libs.JS_GroupControl()
        Me.txtIRID = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl21 = New Libs.JS_Label()
        Me.btnIRID = New Libs.JS_Button()
        Me.txtMOID = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl6 = New Libs.JS_Label()
        Me.btnMOID = New Libs.JS_Button()
        Me.pageF = New Libs.JS_XtraTabPage()
        Me.dgcItemF = New Libs.JS_GridControl()
        Me.dgvItemF = New Libs.JS_GridView()
        Me.JS_PanelControl1 = New Libs.JS_PanelControl()
        Me.btnCalcF = New Libs.JS_Button()
        Me.nudFFactor1 = New Libs.JS_CalcEdit()
        Me.JS_Label2 = New Libs.JS_Label()
        Me.txtFUMID3 = New Libs.JS_TextBox()
        Me.JS_Label1 = New Libs.JS_Label()
        Me.txtFUMID2 = New Libs.JS_TextBox()
        Me.LabelControl48 = New Libs.JS_Label()
        Me.txtFUMID1 = New Libs.JS_TextBox()
        Me.LabelControl47 = New Libs.JS_Label()
        Me.txtFItemID = New Libs.JS_TextBox()
        Me.LabelControl45 = New Libs.JS_Label()
        Me.dgcList = New Libs.JS_GridControl()
        Me.dgvList = New Libs.JS_GridView()
        Me.JS_FindBar1 = New Libs.JS_FindBar()
        Me.pageDoc = New Libs.JS_XtraTabPage()
        Me.tabDetail = New DevExpress.XtraTab.XtraTabControl()
        Me.pageS = New Libs.JS_XtraTabPage()
        Me.dgcItemS = New Libs.JS_GridControl()
        Me.dgvItemS = New Libs.JS_GridView()
        Me.JS_PanelControl2 = New Libs.JS_PanelControl()
        Me.btnCalcS = New Libs.JS_Button()
        Me.nudSFactor1 = New Libs.JS_CalcEdit()
        Me.JS_Label3 = New Libs.JS_Label()
        Me.txtSUMID3 = New Libs.JS_TextBox()
        Me.JS_Label4 = New Libs.JS_Label()
        Me.txtSUMID2 = New Libs.JS_TextBox()
        Me.JS_Label5 = New Libs.JS_Label()
        Me.txtSUMID1 = New Libs.JS_TextBox()
        Me.JS_Label6 = New Libs.JS_Label()
        Me.txtSItemID = New Libs.JS_TextBox()
        Me.JS_Label7 = New Libs.JS_Label()
        Me.pageM = New Libs.JS_XtraTabPage()
        Me.dgcItemM = New Libs.JS_GridControl()
        Me.dgvItemM = New Libs.JS_GridView()
        Me.JS_PanelControl3 = New Libs.JS_PanelControl()
        Me.btnCalcM = New Libs.JS_Button()
        Me.nudMFactor1 = New Libs.JS_CalcEdit()
        Me.JS_Label8 = New Libs.JS_Label()
        Me.txtMUMID3 = New Libs.JS_TextBox()
        Me.JS_Label9 = New Libs.JS_Label()
        Me.txtMUMID2 = New Libs.JS_TextBox()
        Me.JS_Label10 = New Libs.JS_Label()
        Me.txtMUMID1 = New Libs.JS_TextBox()
        Me.JS_Label11 = New Libs.JS_Label()
        Me.txtMItemID = New Libs.JS_TextBox()
        Me.JS_Label12 = New Libs.JS_Label()
        Me.tabCommon = New DevExpress.XtraTab.XtraTabControl()
        Me.pageGeneral = New Libs.JS_XtraTabPage()
        Me.nudRunHour = New Libs.JS_CalcEdit()
        Me.nudStopHour = New Libs.JS_CalcEdit()
        Me.JS_Label13 = New Libs.JS_Label()
        Me.JS_Label14 = New Libs.JS_Label()
        Me.cmbMachineID = New Libs.JS_Combo()
        Me.JS_Label15 = New Libs.JS_Label()
        Me.cmbShiftID = New Libs.JS_Combo()
        Me.JS_Label16 = New Libs.JS_Label()
        Me.cmbIEModeID = New Libs.JS_Combo()
        Me.LabelControl3 = New Libs.JS_Label()
        Me.cmbiData = New Libs.JS_Combo()
        Me.txtiDataName = New Libs.JS_TextBox()
        Me.LabelControl10 = New Libs.JS_Label()
        Me.chkIsWrap = New Libs.JS_CheckBox()
        Me.cmbStageID = New Libs.JS_Combo()
        Me.LabelControl1 = New Libs.JS_Label()
        Me.nudiSource = New Libs.JS_CalcEdit()
        Me.cmbObjectID = New Libs.JS_Combo()
        Me.LabelControl5 = New Libs.JS_Label()
        Me.txtiAppName = New Libs.JS_TextBox()
        Me.btnAutoID = New Libs.JS_Button()
        Me.txtMRowID = New Libs.JS_TextBox()
        Me.cldDocumentDate = New Libs.JS_DateEdit()
        Me.LabelControl9 = New Libs.JS_Label()
        Me.txtiClosedName = New Libs.JS_TextBox()
        Me.cmbiClosed = New Libs.JS_Combo()
        Me.LabelControl8 = New Libs.JS_Label()
        Me.LabelControl7 = New Libs.JS_Label()
        Me.cmbiApp = New Libs.JS_Combo()
        Me.cmbBranchID = New Libs.JS_Combo()
        Me.LabelControl4 = New Libs.JS_Label()
        Me.txtMemo1 = New Libs.JS_TextBox()
        Me.txtMemo2 = New Libs.JS_TextBox()
        Me.LabelControl2 = New Libs.JS_Label()
        Me.txtDocumentID = New Libs.JS_TextBox()
        Me.lbProjectID = New Libs.JS_Label()
        Me.pageDev = New Libs.JS_XtraTabPage()
        Me.txtDevAddr = New DevExpress.XtraEditors.MemoEdit()
        Me.txtDevMobile = New Libs.JS_TextBox()
        Me.LabelControl17 = New Libs.JS_Label()
        Me.txtDevTel = New Libs.JS_TextBox()
        Me.LabelControl16 = New Libs.JS_Label()
        Me.txtDevReceiver = New Libs.JS_TextBox()
        Me.LabelControl15 = New Libs.JS_Label()
        Me.txtDevDriver = New Libs.JS_TextBox()
        Me.LabelControl14 = New Libs.JS_Label()
        Me.LabelControl13 = New Libs.JS_Label()
        Me.txtDevShipper = New Libs.JS_TextBox()
        Me.LabelControl11 = New Libs.JS_Label()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabList.SuspendLayout()
        Me.pageList.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTools.SuspendLayout()
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbTool.SuspendLayout()
        CType(Me.grbBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbBarcode.SuspendLayout()
        CType(Me.txtIRID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMOID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageF.SuspendLayout()
        CType(Me.dgcItemF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudFFactor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFUMID3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.nudSFactor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSUMID3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSUMID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageM.SuspendLayout()
        CType(Me.dgcItemM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl3.SuspendLayout()
        CType(Me.nudMFactor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMUMID3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMUMID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCommon.SuspendLayout()
        Me.pageGeneral.SuspendLayout()
        CType(Me.nudRunHour.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStopHour.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbMachineID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbShiftID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbIEModeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiDataName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsWrap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbStageID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiSource.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbObjectID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiAppName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDocumentDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDocumentDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiClosedName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.JS_GroupControl1.Text = "NHẬP KHO HÀNG SẢN XUẤT"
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
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.flpTools)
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
        'flpTools
        '
        Me.flpTools.AutoScroll = True
        Me.flpTools.Controls.Add(Me.grbTool)
        Me.flpTools.Controls.Add(Me.grbBarcode)
        Me.flpTools.Location = New System.Drawing.Point(87, 59)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.TopRight
        Me.flpTools.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.None
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = False
        Me.flpTools.OwnerControl = Me.pageF
        Me.flpTools.Size = New System.Drawing.Size(200, 368)
        Me.flpTools.TabIndex = 1
        '
        'grbTool
        '
        Me.grbTool.Controls.Add(Me.btnClear)
        Me.grbTool.Controls.Add(Me.btnSumM)
        Me.grbTool.Controls.Add(Me.btnSumF)
        Me.grbTool.Controls.Add(Me.btnItemBal)
        Me.grbTool.Controls.Add(Me.btnExcel)
        Me.grbTool.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbTool.IsCanEdit = False
        Me.grbTool.Location = New System.Drawing.Point(0, 112)
        Me.grbTool.Name = "grbTool"
        Me.grbTool.Size = New System.Drawing.Size(200, 256)
        Me.grbTool.TabIndex = 1
        Me.grbTool.Text = "Tiện ích"
        Me.grbTool.Text1 = Nothing
        Me.grbTool.Text2 = Nothing
        Me.grbTool.Value = CType(0, Byte)
        '
        'btnClear
        '
        Me.btnClear.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnClear.ImageOptions.Image = CType(resources.GetObject("btnClear.ImageOptions.Image"), System.Drawing.Image)
        Me.btnClear.IsCanEdit = False
        Me.btnClear.Location = New System.Drawing.Point(14, 111)
        Me.btnClear.MenuStrip = Nothing
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(173, 23)
        Me.btnClear.TabIndex = 6
        Me.btnClear.Text = "Trừ hết NL đã xuất SX"
        Me.btnClear.Text1 = Nothing
        Me.btnClear.Text2 = Nothing
        '
        'btnSumM
        '
        Me.btnSumM.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSumM.ImageOptions.Image = CType(resources.GetObject("btnSumM.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSumM.IsCanEdit = False
        Me.btnSumM.Location = New System.Drawing.Point(14, 82)
        Me.btnSumM.MenuStrip = Nothing
        Me.btnSumM.Name = "btnSumM"
        Me.btnSumM.Size = New System.Drawing.Size(173, 23)
        Me.btnSumM.TabIndex = 5
        Me.btnSumM.Text = "Tổng lượng nguyên liệu"
        Me.btnSumM.Text1 = Nothing
        Me.btnSumM.Text2 = Nothing
        '
        'btnSumF
        '
        Me.btnSumF.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSumF.ImageOptions.Image = CType(resources.GetObject("btnSumF.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSumF.IsCanEdit = False
        Me.btnSumF.Location = New System.Drawing.Point(14, 53)
        Me.btnSumF.MenuStrip = Nothing
        Me.btnSumF.Name = "btnSumF"
        Me.btnSumF.Size = New System.Drawing.Size(173, 23)
        Me.btnSumF.TabIndex = 4
        Me.btnSumF.Text = "Tổng lượng sản phẩm"
        Me.btnSumF.Text1 = Nothing
        Me.btnSumF.Text2 = Nothing
        '
        'btnItemBal
        '
        Me.btnItemBal.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnItemBal.ImageOptions.Image = CType(resources.GetObject("btnItemBal.ImageOptions.Image"), System.Drawing.Image)
        Me.btnItemBal.IsCanEdit = False
        Me.btnItemBal.Location = New System.Drawing.Point(14, 140)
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
        Me.grbBarcode.Controls.Add(Me.txtIRID)
        Me.grbBarcode.Controls.Add(Me.LabelControl21)
        Me.grbBarcode.Controls.Add(Me.btnIRID)
        Me.grbBarcode.Controls.Add(Me.txtMOID)
        Me.grbBarcode.Controls.Add(Me.LabelControl6)
        Me.grbBarcode.Controls.Add(Me.btnMOID)
        Me.grbBarcode.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbBarcode.IsCanEdit = False
        Me.grbBarcode.Location = New System.Drawing.Point(0, 0)
        Me.grbBarcode.Name = "grbBarcode"
        Me.grbBarcode.Size = New System.Drawing.Size(200, 112)
        Me.grbBarcode.TabIndex = 0
        Me.grbBarcode.Text = "Thừa hưởng dữ liệu"
        Me.grbBarcode.Text1 = Nothing
        Me.grbBarcode.Text2 = Nothing
        Me.grbBarcode.Value = CType(0, Byte)
        '
        'txtIRID
        '
        Me.txtIRID.Location = New System.Drawing.Point(14, 84)
        Me.txtIRID.Name = "txtIRID"
        Me.txtIRID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis)})
        Me.txtIRID.Size = New System.Drawing.Size(150, 20)
        Me.txtIRID.TabIndex = 4
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(14, 66)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(100, 14)
        Me.LabelControl21.TabIndex = 3
        Me.LabelControl21.Text = "Yêu cầu nhập kho"
        Me.LabelControl21.Text1 = Nothing
        Me.LabelControl21.Text2 = Nothing
        '
        'btnIRID
        '
        Me.btnIRID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnIRID.ImageOptions.Image = CType(resources.GetObject("btnIRID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnIRID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnIRID.IsCanEdit = False
        Me.btnIRID.Location = New System.Drawing.Point(167, 84)
        Me.btnIRID.MenuStrip = Nothing
        Me.btnIRID.Name = "btnIRID"
        Me.btnIRID.Size = New System.Drawing.Size(20, 20)
        Me.btnIRID.TabIndex = 5
        Me.btnIRID.Text1 = Nothing
        Me.btnIRID.Text2 = Nothing
        '
        'txtMOID
        '
        Me.txtMOID.Location = New System.Drawing.Point(14, 40)
        Me.txtMOID.Name = "txtMOID"
        Me.txtMOID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis)})
        Me.txtMOID.Size = New System.Drawing.Size(150, 20)
        Me.txtMOID.TabIndex = 1
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(14, 22)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(81, 14)
        Me.LabelControl6.TabIndex = 0
        Me.LabelControl6.Text = "Lệnh sản xuất:"
        Me.LabelControl6.Text1 = Nothing
        Me.LabelControl6.Text2 = Nothing
        '
        'btnMOID
        '
        Me.btnMOID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnMOID.ImageOptions.Image = CType(resources.GetObject("btnMOID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMOID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnMOID.IsCanEdit = False
        Me.btnMOID.Location = New System.Drawing.Point(167, 40)
        Me.btnMOID.MenuStrip = Nothing
        Me.btnMOID.Name = "btnMOID"
        Me.btnMOID.Size = New System.Drawing.Size(20, 20)
        Me.btnMOID.TabIndex = 2
        Me.btnMOID.Text1 = Nothing
        Me.btnMOID.Text2 = Nothing
        '
        'pageF
        '
        Me.pageF.Controls.Add(Me.dgcItemF)
        Me.pageF.Controls.Add(Me.JS_PanelControl1)
        Me.pageF.Margin = New System.Windows.Forms.Padding(0)
        Me.pageF.Name = "pageF"
        Me.pageF.Padding = New System.Windows.Forms.Padding(1)
        Me.pageF.Size = New System.Drawing.Size(1062, 287)
        Me.pageF.Text = "Sản phẩm"
        Me.pageF.Text1 = Nothing
        Me.pageF.Text2 = Nothing
        '
        'dgcItemF
        '
        Me.dgcItemF.Location = New System.Drawing.Point(662, 57)
        Me.dgcItemF.MainView = Me.dgvItemF
        Me.dgcItemF.Name = "dgcItemF"
        Me.dgcItemF.Size = New System.Drawing.Size(302, 174)
        Me.dgcItemF.TabIndex = 0
        Me.dgcItemF.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItemF})
        '
        'dgvItemF
        '
        Me.dgvItemF.CheckSelection = Nothing
        Me.dgvItemF.ColumnCheck = CType(resources.GetObject("dgvItemF.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvItemF.DeliLocked = CType(0, Byte)
        Me.dgvItemF.GridControl = Me.dgcItemF
        Me.dgvItemF.GridID = Nothing
        Me.dgvItemF.IsCopyRight = False
        Me.dgvItemF.IsCustomSelection = False
        Me.dgvItemF.IsEnterFocus = False
        Me.dgvItemF.IsRowHeader = True
        Me.dgvItemF.MenuID = ""
        Me.dgvItemF.MouseMoving = False
        Me.dgvItemF.Name = "dgvItemF"
        Me.dgvItemF.SetFocusCol = 0
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.btnCalcF)
        Me.JS_PanelControl1.Controls.Add(Me.nudFFactor1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtFUMID3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.txtFUMID2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl48)
        Me.JS_PanelControl1.Controls.Add(Me.txtFUMID1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl47)
        Me.JS_PanelControl1.Controls.Add(Me.txtFItemID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl45)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(1, 256)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1060, 30)
        Me.JS_PanelControl1.TabIndex = 6
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'btnCalcF
        '
        Me.btnCalcF.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalcF.Appearance.Options.UseFont = True
        Me.btnCalcF.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalcF.ImageOptions.Image = Global.Welvotro.MM.My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalcF.IsCanEdit = False
        Me.btnCalcF.Location = New System.Drawing.Point(817, 5)
        Me.btnCalcF.MenuStrip = Nothing
        Me.btnCalcF.Name = "btnCalcF"
        Me.btnCalcF.Size = New System.Drawing.Size(24, 20)
        Me.btnCalcF.TabIndex = 13
        Me.btnCalcF.TabStop = False
        Me.btnCalcF.Text1 = Nothing
        Me.btnCalcF.Text2 = Nothing
        Me.btnCalcF.ToolTip = "Tính lại số lượng 2, 3 theo số lượng 1."
        '
        'nudFFactor1
        '
        Me.nudFFactor1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFFactor1.Enabled = False
        Me.nudFFactor1.EnterMoveNextControl = True
        Me.nudFFactor1.FormatString = "N4"
        Me.nudFFactor1.IsCanEdit = False
        Me.nudFFactor1.Location = New System.Drawing.Point(691, 5)
        Me.nudFFactor1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFFactor1.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFFactor1.Name = "nudFFactor1"
        Me.nudFFactor1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFFactor1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFFactor1.Properties.Appearance.Options.UseFont = True
        Me.nudFFactor1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFFactor1.Properties.DisplayFormat.FormatString = "N4"
        Me.nudFFactor1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFFactor1.Properties.EditFormat.FormatString = "N4"
        Me.nudFFactor1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFFactor1.Properties.ReadOnly = True
        Me.nudFFactor1.Properties.ShowCloseButton = True
        Me.nudFFactor1.Size = New System.Drawing.Size(120, 20)
        Me.nudFFactor1.TabIndex = 11
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(619, 8)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label2.TabIndex = 10
        Me.JS_Label2.Text = "Hệ số 1->2:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'txtFUMID3
        '
        Me.txtFUMID3.EditValue = ""
        Me.txtFUMID3.Enabled = False
        Me.txtFUMID3.EnterMoveNextControl = True
        Me.txtFUMID3.IsASCII = False
        Me.txtFUMID3.IsCanEdit = True
        Me.txtFUMID3.Location = New System.Drawing.Point(549, 5)
        Me.txtFUMID3.Name = "txtFUMID3"
        Me.txtFUMID3.Properties.MaxLength = 200
        Me.txtFUMID3.Properties.ReadOnly = True
        Me.txtFUMID3.Size = New System.Drawing.Size(60, 20)
        Me.txtFUMID3.TabIndex = 9
        Me.txtFUMID3.TabStop = False
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(504, 8)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label1.TabIndex = 8
        Me.JS_Label1.Text = "ĐVT 3:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'txtFUMID2
        '
        Me.txtFUMID2.EditValue = ""
        Me.txtFUMID2.Enabled = False
        Me.txtFUMID2.EnterMoveNextControl = True
        Me.txtFUMID2.IsASCII = False
        Me.txtFUMID2.IsCanEdit = True
        Me.txtFUMID2.Location = New System.Drawing.Point(438, 5)
        Me.txtFUMID2.Name = "txtFUMID2"
        Me.txtFUMID2.Properties.MaxLength = 200
        Me.txtFUMID2.Properties.ReadOnly = True
        Me.txtFUMID2.Size = New System.Drawing.Size(60, 20)
        Me.txtFUMID2.TabIndex = 7
        Me.txtFUMID2.TabStop = False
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
        'txtFUMID1
        '
        Me.txtFUMID1.EditValue = ""
        Me.txtFUMID1.Enabled = False
        Me.txtFUMID1.EnterMoveNextControl = True
        Me.txtFUMID1.IsASCII = False
        Me.txtFUMID1.IsCanEdit = True
        Me.txtFUMID1.Location = New System.Drawing.Point(327, 5)
        Me.txtFUMID1.Name = "txtFUMID1"
        Me.txtFUMID1.Properties.MaxLength = 200
        Me.txtFUMID1.Properties.ReadOnly = True
        Me.txtFUMID1.Size = New System.Drawing.Size(60, 20)
        Me.txtFUMID1.TabIndex = 5
        Me.txtFUMID1.TabStop = False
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
        'txtFItemID
        '
        Me.txtFItemID.EditValue = ""
        Me.txtFItemID.Enabled = False
        Me.txtFItemID.EnterMoveNextControl = True
        Me.txtFItemID.IsASCII = False
        Me.txtFItemID.IsCanEdit = True
        Me.txtFItemID.Location = New System.Drawing.Point(74, 5)
        Me.txtFItemID.Name = "txtFItemID"
        Me.txtFItemID.Properties.MaxLength = 200
        Me.txtFItemID.Properties.ReadOnly = True
        Me.txtFItemID.Size = New System.Drawing.Size(200, 20)
        Me.txtFItemID.TabIndex = 1
        Me.txtFItemID.TabStop = False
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
        EditorButtonImageOptions1.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        EditorButtonImageOptions2.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        EditorButtonImageOptions3.Image = CType(resources.GetObject("EditorButtonImageOptions3.Image"), System.Drawing.Image)
        EditorButtonImageOptions3.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.tabDetail.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Phế phẩm", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "Tính phế liệu thu hồi theo định mức", "CalcS", Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Nguyên liệu", -1, True, True, EditorButtonImageOptions2, SerializableAppearanceObject2, "Tính lượng nguyên liệu sử dụng theo định mức", "CalcM", Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Tiện ích", -1, True, True, EditorButtonImageOptions3, SerializableAppearanceObject3, "", "Tool", Nothing)})
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(1, 141)
        Me.tabDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageF
        Me.tabDetail.Size = New System.Drawing.Size(1068, 316)
        Me.tabDetail.TabIndex = 1
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageF, Me.pageS, Me.pageM})
        '
        'pageS
        '
        Me.pageS.Controls.Add(Me.dgcItemS)
        Me.pageS.Controls.Add(Me.JS_PanelControl2)
        Me.pageS.Name = "pageS"
        Me.pageS.Size = New System.Drawing.Size(1062, 287)
        Me.pageS.Text = "Phế phẩm"
        Me.pageS.Text1 = Nothing
        Me.pageS.Text2 = Nothing
        '
        'dgcItemS
        '
        Me.dgcItemS.Location = New System.Drawing.Point(520, 12)
        Me.dgcItemS.MainView = Me.dgvItemS
        Me.dgcItemS.Name = "dgcItemS"
        Me.dgcItemS.Size = New System.Drawing.Size(340, 160)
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
        'JS_PanelControl2
        '
        Me.JS_PanelControl2.Controls.Add(Me.btnCalcS)
        Me.JS_PanelControl2.Controls.Add(Me.nudSFactor1)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl2.Controls.Add(Me.txtSUMID3)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl2.Controls.Add(Me.txtSUMID2)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl2.Controls.Add(Me.txtSUMID1)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label6)
        Me.JS_PanelControl2.Controls.Add(Me.txtSItemID)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label7)
        Me.JS_PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl2.IsCanEdit = False
        Me.JS_PanelControl2.Location = New System.Drawing.Point(0, 257)
        Me.JS_PanelControl2.Name = "JS_PanelControl2"
        Me.JS_PanelControl2.Size = New System.Drawing.Size(1062, 30)
        Me.JS_PanelControl2.TabIndex = 6
        Me.JS_PanelControl2.Value = CType(0, Byte)
        '
        'btnCalcS
        '
        Me.btnCalcS.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalcS.Appearance.Options.UseFont = True
        Me.btnCalcS.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalcS.ImageOptions.Image = Global.Welvotro.MM.My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalcS.IsCanEdit = False
        Me.btnCalcS.Location = New System.Drawing.Point(817, 5)
        Me.btnCalcS.MenuStrip = Nothing
        Me.btnCalcS.Name = "btnCalcS"
        Me.btnCalcS.Size = New System.Drawing.Size(24, 20)
        Me.btnCalcS.TabIndex = 13
        Me.btnCalcS.TabStop = False
        Me.btnCalcS.Text1 = Nothing
        Me.btnCalcS.Text2 = Nothing
        Me.btnCalcS.ToolTip = "Tính lại số lượng 2, 3 theo số lượng 1."
        '
        'nudSFactor1
        '
        Me.nudSFactor1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSFactor1.Enabled = False
        Me.nudSFactor1.EnterMoveNextControl = True
        Me.nudSFactor1.FormatString = "N4"
        Me.nudSFactor1.IsCanEdit = False
        Me.nudSFactor1.Location = New System.Drawing.Point(691, 5)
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
        Me.nudSFactor1.TabIndex = 11
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(619, 8)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label3.TabIndex = 10
        Me.JS_Label3.Text = "Hệ số 1->2:"
        Me.JS_Label3.Text1 = Nothing
        Me.JS_Label3.Text2 = Nothing
        '
        'txtSUMID3
        '
        Me.txtSUMID3.EditValue = ""
        Me.txtSUMID3.Enabled = False
        Me.txtSUMID3.EnterMoveNextControl = True
        Me.txtSUMID3.IsASCII = False
        Me.txtSUMID3.IsCanEdit = True
        Me.txtSUMID3.Location = New System.Drawing.Point(549, 5)
        Me.txtSUMID3.Name = "txtSUMID3"
        Me.txtSUMID3.Properties.MaxLength = 200
        Me.txtSUMID3.Properties.ReadOnly = True
        Me.txtSUMID3.Size = New System.Drawing.Size(60, 20)
        Me.txtSUMID3.TabIndex = 9
        Me.txtSUMID3.TabStop = False
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(504, 8)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label4.TabIndex = 8
        Me.JS_Label4.Text = "ĐVT 3:"
        Me.JS_Label4.Text1 = Nothing
        Me.JS_Label4.Text2 = Nothing
        '
        'txtSUMID2
        '
        Me.txtSUMID2.EditValue = ""
        Me.txtSUMID2.Enabled = False
        Me.txtSUMID2.EnterMoveNextControl = True
        Me.txtSUMID2.IsASCII = False
        Me.txtSUMID2.IsCanEdit = True
        Me.txtSUMID2.Location = New System.Drawing.Point(438, 5)
        Me.txtSUMID2.Name = "txtSUMID2"
        Me.txtSUMID2.Properties.MaxLength = 200
        Me.txtSUMID2.Properties.ReadOnly = True
        Me.txtSUMID2.Size = New System.Drawing.Size(60, 20)
        Me.txtSUMID2.TabIndex = 7
        Me.txtSUMID2.TabStop = False
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(393, 8)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label5.TabIndex = 6
        Me.JS_Label5.Text = "ĐVT 2:"
        Me.JS_Label5.Text1 = Nothing
        Me.JS_Label5.Text2 = Nothing
        '
        'txtSUMID1
        '
        Me.txtSUMID1.EditValue = ""
        Me.txtSUMID1.Enabled = False
        Me.txtSUMID1.EnterMoveNextControl = True
        Me.txtSUMID1.IsASCII = False
        Me.txtSUMID1.IsCanEdit = True
        Me.txtSUMID1.Location = New System.Drawing.Point(327, 5)
        Me.txtSUMID1.Name = "txtSUMID1"
        Me.txtSUMID1.Properties.MaxLength = 200
        Me.txtSUMID1.Properties.ReadOnly = True
        Me.txtSUMID1.Size = New System.Drawing.Size(60, 20)
        Me.txtSUMID1.TabIndex = 5
        Me.txtSUMID1.TabStop = False
        '
        'JS_Label6
        '
        Me.JS_Label6.Location = New System.Drawing.Point(282, 8)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label6.TabIndex = 4
        Me.JS_Label6.Text = "ĐVT 1:"
        Me.JS_Label6.Text1 = Nothing
        Me.JS_Label6.Text2 = Nothing
        '
        'txtSItemID
        '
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
        '
        'JS_Label7
        '
        Me.JS_Label7.Location = New System.Drawing.Point(13, 8)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(55, 14)
        Me.JS_Label7.TabIndex = 0
        Me.JS_Label7.Text = "Mặt hàng:"
        Me.JS_Label7.Text1 = Nothing
        Me.JS_Label7.Text2 = Nothing
        '
        'pageM
        '
        Me.pageM.Controls.Add(Me.dgcItemM)
        Me.pageM.Controls.Add(Me.JS_PanelControl3)
        Me.pageM.Name = "pageM"
        Me.pageM.Size = New System.Drawing.Size(1062, 287)
        Me.pageM.Text = "Nguyên liệu"
        Me.pageM.Text1 = Nothing
        Me.pageM.Text2 = Nothing
        '
        'dgcItemM
        '
        Me.dgcItemM.Location = New System.Drawing.Point(637, 3)
        Me.dgcItemM.MainView = Me.dgvItemM
        Me.dgcItemM.Name = "dgcItemM"
        Me.dgcItemM.Size = New System.Drawing.Size(359, 185)
        Me.dgcItemM.TabIndex = 1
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
        'JS_PanelControl3
        '
        Me.JS_PanelControl3.Controls.Add(Me.btnCalcM)
        Me.JS_PanelControl3.Controls.Add(Me.nudMFactor1)
        Me.JS_PanelControl3.Controls.Add(Me.JS_Label8)
        Me.JS_PanelControl3.Controls.Add(Me.txtMUMID3)
        Me.JS_PanelControl3.Controls.Add(Me.JS_Label9)
        Me.JS_PanelControl3.Controls.Add(Me.txtMUMID2)
        Me.JS_PanelControl3.Controls.Add(Me.JS_Label10)
        Me.JS_PanelControl3.Controls.Add(Me.txtMUMID1)
        Me.JS_PanelControl3.Controls.Add(Me.JS_Label11)
        Me.JS_PanelControl3.Controls.Add(Me.txtMItemID)
        Me.JS_PanelControl3.Controls.Add(Me.JS_Label12)
        Me.JS_PanelControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl3.IsCanEdit = False
        Me.JS_PanelControl3.Location = New System.Drawing.Point(0, 257)
        Me.JS_PanelControl3.Name = "JS_PanelControl3"
        Me.JS_PanelControl3.Size = New System.Drawing.Size(1062, 30)
        Me.JS_PanelControl3.TabIndex = 6
        Me.JS_PanelControl3.Value = CType(0, Byte)
        '
        'btnCalcM
        '
        Me.btnCalcM.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalcM.Appearance.Options.UseFont = True
        Me.btnCalcM.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalcM.ImageOptions.Image = Global.Welvotro.MM.My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalcM.IsCanEdit = False
        Me.btnCalcM.Location = New System.Drawing.Point(817, 5)
        Me.btnCalcM.MenuStrip = Nothing
        Me.btnCalcM.Name = "btnCalcM"
        Me.btnCalcM.Size = New System.Drawing.Size(24, 20)
        Me.btnCalcM.TabIndex = 13
        Me.btnCalcM.TabStop = False
        Me.btnCalcM.Text1 = Nothing
        Me.btnCalcM.Text2 = Nothing
        Me.btnCalcM.ToolTip = "Tính lại số lượng 2, 3 theo số lượng 1."
        '
        'nudMFactor1
        '
        Me.nudMFactor1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudMFactor1.Enabled = False
        Me.nudMFactor1.EnterMoveNextControl = True
        Me.nudMFactor1.FormatString = "N4"
        Me.nudMFactor1.IsCanEdit = False
        Me.nudMFactor1.Location = New System.Drawing.Point(691, 5)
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
        Me.nudMFactor1.TabIndex = 11
        '
        'JS_Label8
        '
        Me.JS_Label8.Location = New System.Drawing.Point(619, 8)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label8.TabIndex = 10
        Me.JS_Label8.Text = "Hệ số 1->2:"
        Me.JS_Label8.Text1 = Nothing
        Me.JS_Label8.Text2 = Nothing
        '
        'txtMUMID3
        '
        Me.txtMUMID3.EditValue = ""
        Me.txtMUMID3.Enabled = False
        Me.txtMUMID3.EnterMoveNextControl = True
        Me.txtMUMID3.IsASCII = False
        Me.txtMUMID3.IsCanEdit = True
        Me.txtMUMID3.Location = New System.Drawing.Point(549, 5)
        Me.txtMUMID3.Name = "txtMUMID3"
        Me.txtMUMID3.Properties.MaxLength = 200
        Me.txtMUMID3.Properties.ReadOnly = True
        Me.txtMUMID3.Size = New System.Drawing.Size(60, 20)
        Me.txtMUMID3.TabIndex = 9
        Me.txtMUMID3.TabStop = False
        '
        'JS_Label9
        '
        Me.JS_Label9.Location = New System.Drawing.Point(504, 8)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label9.TabIndex = 8
        Me.JS_Label9.Text = "ĐVT 3:"
        Me.JS_Label9.Text1 = Nothing
        Me.JS_Label9.Text2 = Nothing
        '
        'txtMUMID2
        '
        Me.txtMUMID2.EditValue = ""
        Me.txtMUMID2.Enabled = False
        Me.txtMUMID2.EnterMoveNextControl = True
        Me.txtMUMID2.IsASCII = False
        Me.txtMUMID2.IsCanEdit = True
        Me.txtMUMID2.Location = New System.Drawing.Point(438, 5)
        Me.txtMUMID2.Name = "txtMUMID2"
        Me.txtMUMID2.Properties.MaxLength = 200
        Me.txtMUMID2.Properties.ReadOnly = True
        Me.txtMUMID2.Size = New System.Drawing.Size(60, 20)
        Me.txtMUMID2.TabIndex = 7
        Me.txtMUMID2.TabStop = False
        '
        'JS_Label10
        '
        Me.JS_Label10.Location = New System.Drawing.Point(393, 8)
        Me.JS_Label10.Name = "JS_Label10"
        Me.JS_Label10.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label10.TabIndex = 6
        Me.JS_Label10.Text = "ĐVT 2:"
        Me.JS_Label10.Text1 = Nothing
        Me.JS_Label10.Text2 = Nothing
        '
        'txtMUMID1
        '
        Me.txtMUMID1.EditValue = ""
        Me.txtMUMID1.Enabled = False
        Me.txtMUMID1.EnterMoveNextControl = True
        Me.txtMUMID1.IsASCII = False
        Me.txtMUMID1.IsCanEdit = True
        Me.txtMUMID1.Location = New System.Drawing.Point(327, 5)
        Me.txtMUMID1.Name = "txtMUMID1"
        Me.txtMUMID1.Properties.MaxLength = 200
        Me.txtMUMID1.Properties.ReadOnly = True
        Me.txtMUMID1.Size = New System.Drawing.Size(60, 20)
        Me.txtMUMID1.TabIndex = 5
        Me.txtMUMID1.TabStop = False
        '
        'JS_Label11
        '
        Me.JS_Label11.Location = New System.Drawing.Point(282, 8)
        Me.JS_Label11.Name = "JS_Label11"
        Me.JS_Label11.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label11.TabIndex = 4
        Me.JS_Label11.Text = "ĐVT 1:"
        Me.JS_Label11.Text1 = Nothing
        Me.JS_Label11.Text2 = Nothing
        '
        'txtMItemID
        '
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
        '
        'JS_Label12
        '
        Me.JS_Label12.Location = New System.Drawing.Point(13, 8)
        Me.JS_Label12.Name = "JS_Label12"
        Me.JS_Label12.Size = New System.Drawing.Size(55, 14)
        Me.JS_Label12.TabIndex = 0
        Me.JS_Label12.Text = "Mặt hàng:"
        Me.JS_Label12.Text1 = Nothing
        Me.JS_Label12.Text2 = Nothing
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
        Me.tabCommon.Size = New System.Drawing.Size(1068, 140)
        Me.tabCommon.TabIndex = 0
        Me.tabCommon.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGeneral, Me.pageDev})
        '
        'pageGeneral
        '
        Me.pageGeneral.AutoScroll = True
        Me.pageGeneral.Controls.Add(Me.nudRunHour)
        Me.pageGeneral.Controls.Add(Me.nudStopHour)
        Me.pageGeneral.Controls.Add(Me.JS_Label13)
        Me.pageGeneral.Controls.Add(Me.JS_Label14)
        Me.pageGeneral.Controls.Add(Me.cmbMachineID)
        Me.pageGeneral.Controls.Add(Me.JS_Label15)
        Me.pageGeneral.Controls.Add(Me.cmbShiftID)
        Me.pageGeneral.Controls.Add(Me.JS_Label16)
        Me.pageGeneral.Controls.Add(Me.cmbIEModeID)
        Me.pageGeneral.Controls.Add(Me.LabelControl3)
        Me.pageGeneral.Controls.Add(Me.cmbiData)
        Me.pageGeneral.Controls.Add(Me.txtiDataName)
        Me.pageGeneral.Controls.Add(Me.LabelControl10)
        Me.pageGeneral.Controls.Add(Me.chkIsWrap)
        Me.pageGeneral.Controls.Add(Me.cmbStageID)
        Me.pageGeneral.Controls.Add(Me.LabelControl1)
        Me.pageGeneral.Controls.Add(Me.nudiSource)
        Me.pageGeneral.Controls.Add(Me.cmbObjectID)
        Me.pageGeneral.Controls.Add(Me.LabelControl5)
        Me.pageGeneral.Controls.Add(Me.txtiAppName)
        Me.pageGeneral.Controls.Add(Me.btnAutoID)
        Me.pageGeneral.Controls.Add(Me.txtMRowID)
        Me.pageGeneral.Controls.Add(Me.cldDocumentDate)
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
        Me.pageGeneral.Controls.Add(Me.txtDocumentID)
        Me.pageGeneral.Controls.Add(Me.lbProjectID)
        Me.pageGeneral.Margin = New System.Windows.Forms.Padding(0)
        Me.pageGeneral.Name = "pageGeneral"
        Me.pageGeneral.Padding = New System.Windows.Forms.Padding(1)
        Me.pageGeneral.Size = New System.Drawing.Size(1062, 111)
        Me.pageGeneral.Text = "Thông tin chung"
        Me.pageGeneral.Text1 = Nothing
        Me.pageGeneral.Text2 = Nothing
        '
        'nudRunHour
        '
        Me.nudRunHour.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudRunHour.EnterMoveNextControl = True
        Me.nudRunHour.FormatString = "N2"
        Me.nudRunHour.IsCanEdit = True
        Me.nudRunHour.Location = New System.Drawing.Point(684, 56)
        Me.nudRunHour.MaxValue = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudRunHour.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudRunHour.Name = "nudRunHour"
        Me.nudRunHour.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudRunHour.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudRunHour.Properties.Appearance.Options.UseFont = True
        Me.nudRunHour.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudRunHour.Properties.DisplayFormat.FormatString = "N2"
        Me.nudRunHour.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudRunHour.Properties.EditFormat.FormatString = "N2"
        Me.nudRunHour.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudRunHour.Properties.ShowCloseButton = True
        Me.nudRunHour.Size = New System.Drawing.Size(100, 20)
        Me.nudRunHour.TabIndex = 21
        '
        'nudStopHour
        '
        Me.nudStopHour.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudStopHour.EnterMoveNextControl = True
        Me.nudStopHour.FormatString = "N2"
        Me.nudStopHour.IsCanEdit = True
        Me.nudStopHour.Location = New System.Drawing.Point(684, 79)
        Me.nudStopHour.MaxValue = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudStopHour.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudStopHour.Name = "nudStopHour"
        Me.nudStopHour.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudStopHour.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudStopHour.Properties.Appearance.Options.UseFont = True
        Me.nudStopHour.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudStopHour.Properties.DisplayFormat.FormatString = "N2"
        Me.nudStopHour.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudStopHour.Properties.EditFormat.FormatString = "N2"
        Me.nudStopHour.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudStopHour.Properties.ShowCloseButton = True
        Me.nudStopHour.Size = New System.Drawing.Size(100, 20)
        Me.nudStopHour.TabIndex = 23
        '
        'JS_Label13
        '
        Me.JS_Label13.Location = New System.Drawing.Point(593, 82)
        Me.JS_Label13.Name = "JS_Label13"
        Me.JS_Label13.Size = New System.Drawing.Size(87, 14)
        Me.JS_Label13.TabIndex = 22
        Me.JS_Label13.Text = "Giờ ngừng máy:"
        Me.JS_Label13.Text1 = Nothing
        Me.JS_Label13.Text2 = Nothing
        '
        'JS_Label14
        '
        Me.JS_Label14.Location = New System.Drawing.Point(593, 59)
        Me.JS_Label14.Name = "JS_Label14"
        Me.JS_Label14.Size = New System.Drawing.Size(76, 14)
        Me.JS_Label14.TabIndex = 20
        Me.JS_Label14.Text = "Giờ chạy máy:"
        Me.JS_Label14.Text1 = Nothing
        Me.JS_Label14.Text2 = Nothing
        '
        'cmbMachineID
        '
        Me.cmbMachineID.ComboID = Nothing
        Me.cmbMachineID.DataSource = Nothing
        Me.cmbMachineID.EditValue = ""
        Me.cmbMachineID.EnterMoveNextControl = True
        Me.cmbMachineID.IsCanEdit = True
        Me.cmbMachineID.IsMenuHide = False
        Me.cmbMachineID.Location = New System.Drawing.Point(684, 33)
        Me.cmbMachineID.MenuID = ""
        Me.cmbMachineID.Name = "cmbMachineID"
        Me.cmbMachineID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbMachineID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbMachineID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbMachineID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbMachineID.Properties.MaxLength = 5
        Me.cmbMachineID.Properties.NullText = ""
        Me.cmbMachineID.Size = New System.Drawing.Size(100, 20)
        Me.cmbMachineID.TabIndex = 19
        '
        'JS_Label15
        '
        Me.JS_Label15.Location = New System.Drawing.Point(593, 36)
        Me.JS_Label15.Name = "JS_Label15"
        Me.JS_Label15.Size = New System.Drawing.Size(75, 14)
        Me.JS_Label15.TabIndex = 18
        Me.JS_Label15.Text = "Máy sản xuất:"
        Me.JS_Label15.Text1 = Nothing
        Me.JS_Label15.Text2 = Nothing
        '
        'cmbShiftID
        '
        Me.cmbShiftID.ComboID = Nothing
        Me.cmbShiftID.DataSource = Nothing
        Me.cmbShiftID.EditValue = ""
        Me.cmbShiftID.EnterMoveNextControl = True
        Me.cmbShiftID.IsCanEdit = True
        Me.cmbShiftID.IsMenuHide = False
        Me.cmbShiftID.Location = New System.Drawing.Point(684, 10)
        Me.cmbShiftID.MenuID = ""
        Me.cmbShiftID.Name = "cmbShiftID"
        Me.cmbShiftID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbShiftID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbShiftID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbShiftID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbShiftID.Properties.MaxLength = 5
        Me.cmbShiftID.Properties.NullText = ""
        Me.cmbShiftID.Size = New System.Drawing.Size(100, 20)
        Me.cmbShiftID.TabIndex = 17
        '
        'JS_Label16
        '
        Me.JS_Label16.Location = New System.Drawing.Point(593, 13)
        Me.JS_Label16.Name = "JS_Label16"
        Me.JS_Label16.Size = New System.Drawing.Size(64, 14)
        Me.JS_Label16.TabIndex = 16
        Me.JS_Label16.Text = "Ca làm việc:"
        Me.JS_Label16.Text1 = Nothing
        Me.JS_Label16.Text2 = Nothing
        '
        'cmbIEModeID
        '
        Me.cmbIEModeID.ComboID = Nothing
        Me.cmbIEModeID.DataSource = Nothing
        Me.cmbIEModeID.EditValue = ""
        Me.cmbIEModeID.EnterMoveNextControl = True
        Me.cmbIEModeID.IsCanEdit = True
        Me.cmbIEModeID.IsMenuHide = False
        Me.cmbIEModeID.Location = New System.Drawing.Point(327, 33)
        Me.cmbIEModeID.MenuID = ""
        Me.cmbIEModeID.Name = "cmbIEModeID"
        Me.cmbIEModeID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbIEModeID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbIEModeID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbIEModeID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbIEModeID.Properties.MaxLength = 5
        Me.cmbIEModeID.Properties.NullText = ""
        Me.cmbIEModeID.Size = New System.Drawing.Size(100, 20)
        Me.cmbIEModeID.TabIndex = 10
        Me.cmbIEModeID.ToolTip = "Tính kế hoạch cho công đoạn nào:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Bỏ trống hoặc công đoạn có mã trình tự =0: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-> Tính kế hoạch tất cả công đoạn" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nhập mã công đoạn có trình tự >0:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-> Tính kế hoạch cho công đó"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(237, 36)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(89, 14)
        Me.LabelControl3.TabIndex = 9
        Me.LabelControl3.Text = "Lý do nhập kho:"
        Me.LabelControl3.Text1 = Nothing
        Me.LabelControl3.Text2 = Nothing
        '
        'cmbiData
        '
        Me.cmbiData.ComboID = Nothing
        Me.cmbiData.DataSource = Nothing
        Me.cmbiData.EditValue = ""
        Me.cmbiData.Enabled = False
        Me.cmbiData.EnterMoveNextControl = True
        Me.cmbiData.IsCanEdit = False
        Me.cmbiData.IsMenuHide = False
        Me.cmbiData.Location = New System.Drawing.Point(886, 10)
        Me.cmbiData.MenuID = ""
        Me.cmbiData.Name = "cmbiData"
        Me.cmbiData.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiData.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiData.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiData.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbiData.Properties.NullText = ""
        Me.cmbiData.Size = New System.Drawing.Size(50, 20)
        Me.cmbiData.TabIndex = 25
        '
        'txtiDataName
        '
        Me.txtiDataName.EditValue = ""
        Me.txtiDataName.Enabled = False
        Me.txtiDataName.EnterMoveNextControl = True
        Me.txtiDataName.IsASCII = False
        Me.txtiDataName.IsCanEdit = False
        Me.txtiDataName.Location = New System.Drawing.Point(938, 10)
        Me.txtiDataName.Name = "txtiDataName"
        Me.txtiDataName.Properties.MaxLength = 200
        Me.txtiDataName.Size = New System.Drawing.Size(120, 20)
        Me.txtiDataName.TabIndex = 26
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(790, 13)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl10.TabIndex = 24
        Me.LabelControl10.Text = "Lớp dữ liệu:"
        Me.LabelControl10.Text1 = Nothing
        Me.LabelControl10.Text2 = Nothing
        '
        'chkIsWrap
        '
        Me.chkIsWrap.EnterMoveNextControl = True
        Me.chkIsWrap.IsCanEdit = True
        Me.chkIsWrap.Location = New System.Drawing.Point(790, 79)
        Me.chkIsWrap.Name = "chkIsWrap"
        Me.chkIsWrap.Properties.AutoHeight = False
        Me.chkIsWrap.Properties.AutoWidth = True
        Me.chkIsWrap.Properties.Caption = "Đóng gói/Sửa chữa"
        Me.chkIsWrap.Size = New System.Drawing.Size(128, 20)
        Me.chkIsWrap.TabIndex = 33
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
        Me.cmbStageID.Location = New System.Drawing.Point(505, 33)
        Me.cmbStageID.MenuID = ""
        Me.cmbStageID.Name = "cmbStageID"
        Me.cmbStageID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStageID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStageID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbStageID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbStageID.Properties.MaxLength = 5
        Me.cmbStageID.Properties.NullText = ""
        Me.cmbStageID.Size = New System.Drawing.Size(80, 20)
        Me.cmbStageID.TabIndex = 12
        Me.cmbStageID.ToolTip = "Tính kế hoạch cho công đoạn nào:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Bỏ trống hoặc công đoạn có mã trình tự =0: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-> Tính kế hoạch tất cả công đoạn" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nhập mã công đoạn có trình tự >0:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-> Tính kế hoạch cho công đó"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(433, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(63, 14)
        Me.LabelControl1.TabIndex = 11
        Me.LabelControl1.Text = "Công đoạn:"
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
        Me.nudiSource.TabIndex = 35
        Me.nudiSource.TabStop = False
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
        Me.cmbObjectID.Properties.CharacterCasing = CharacterCasing.Upper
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
        Me.txtiAppName.Location = New System.Drawing.Point(938, 33)
        Me.txtiAppName.Name = "txtiAppName"
        Me.txtiAppName.Properties.MaxLength = 200
        Me.txtiAppName.Size = New System.Drawing.Size(120, 20)
        Me.txtiAppName.TabIndex = 29
        '
        'btnAutoID
        '
        Me.btnAutoID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAutoID.ImageOptions.Image = CType(resources.GetObject("btnAutoID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAutoID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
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
        Me.txtMRowID.TabIndex = 34
        Me.txtMRowID.TabStop = False
        '
        'cldDocumentDate
        '
        Me.cldDocumentDate.EditValue = New Date(2016, 9, 3, 0, 0, 0, 0)
        Me.cldDocumentDate.EnterMoveNextControl = True
        Me.cldDocumentDate.IsCanEdit = True
        Me.cldDocumentDate.Location = New System.Drawing.Point(327, 10)
        Me.cldDocumentDate.Name = "cldDocumentDate"
        Me.cldDocumentDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Size = New System.Drawing.Size(100, 20)
        Me.cldDocumentDate.TabIndex = 4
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
        Me.txtiClosedName.Location = New System.Drawing.Point(938, 56)
        Me.txtiClosedName.Name = "txtiClosedName"
        Me.txtiClosedName.Properties.MaxLength = 200
        Me.txtiClosedName.Size = New System.Drawing.Size(120, 20)
        Me.txtiClosedName.TabIndex = 32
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
        Me.cmbiClosed.Location = New System.Drawing.Point(886, 56)
        Me.cmbiClosed.MenuID = ""
        Me.cmbiClosed.Name = "cmbiClosed"
        Me.cmbiClosed.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiClosed.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbiClosed.Properties.NullText = ""
        Me.cmbiClosed.Size = New System.Drawing.Size(50, 20)
        Me.cmbiClosed.TabIndex = 31
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(790, 36)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl8.TabIndex = 27
        Me.LabelControl8.Text = "T.trạng x.duyệt:"
        Me.LabelControl8.Text1 = Nothing
        Me.LabelControl8.Text2 = Nothing
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(790, 59)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl7.TabIndex = 30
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
        Me.cmbiApp.Location = New System.Drawing.Point(886, 33)
        Me.cmbiApp.MenuID = ""
        Me.cmbiApp.Name = "cmbiApp"
        Me.cmbiApp.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiApp.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbiApp.Properties.NullText = ""
        Me.cmbiApp.Size = New System.Drawing.Size(50, 20)
        Me.cmbiApp.TabIndex = 28
        '
        'cmbBranchID
        '
        Me.cmbBranchID.ComboID = Nothing
        Me.cmbBranchID.DataSource = Nothing
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(505, 10)
        Me.cmbBranchID.MenuID = ""
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(80, 20)
        Me.cmbBranchID.TabIndex = 6
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(433, 13)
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
        Me.txtMemo1.Size = New System.Drawing.Size(482, 20)
        Me.txtMemo1.TabIndex = 14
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
        Me.txtMemo2.Size = New System.Drawing.Size(482, 20)
        Me.txtMemo2.TabIndex = 15
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(14, 59)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl2.TabIndex = 13
        Me.LabelControl2.Text = "Diễn giải:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        '
        'txtDocumentID
        '
        Me.txtDocumentID.EditValue = ""
        Me.txtDocumentID.EnterMoveNextControl = True
        Me.txtDocumentID.IsASCII = True
        Me.txtDocumentID.IsCanEdit = True
        Me.txtDocumentID.Location = New System.Drawing.Point(103, 10)
        Me.txtDocumentID.Name = "txtDocumentID"
        Me.txtDocumentID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtDocumentID.Properties.MaxLength = 15
        Me.txtDocumentID.Size = New System.Drawing.Size(100, 20)
        Me.txtDocumentID.TabIndex = 1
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
        Me.pageDev.Size = New System.Drawing.Size(1062, 111)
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
        'MM_frmProduct
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 561)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "MM_frmProduct"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Text = "Nhập kho hàng SX "
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabList.ResumeLayout(False)
        Me.pageList.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpTools.ResumeLayout(False)
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbTool.ResumeLayout(False)
        CType(Me.grbBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbBarcode.ResumeLayout(False)
        Me.grbBarcode.PerformLayout()
        CType(Me.txtIRID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMOID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageF.ResumeLayout(False)
        CType(Me.dgcItemF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.nudFFactor1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFUMID3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.nudSFactor1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSUMID3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSUMID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageM.ResumeLayout(False)
        CType(Me.dgcItemM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl3.ResumeLayout(False)
        Me.JS_PanelControl3.PerformLayout()
        CType(Me.nudMFactor1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMUMID3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMUMID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCommon.ResumeLayout(False)
        Me.pageGeneral.ResumeLayout(False)
        Me.pageGeneral.PerformLayout()
        CType(Me.nudRunHour.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStopHour.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbMachineID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbShiftID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbIEModeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiDataName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsWrap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbStageID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiSource.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbObjectID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiAppName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDocumentDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDocumentDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiClosedName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
