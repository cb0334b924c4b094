Partial Class MM_frmOrder
    Inherits Libs.JS_Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_frmOrder))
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
        Me.dgcList = New Libs.JS_GridControl()
        Me.dgvList = New Libs.JS_GridView()
        Me.JS_FindBar1 = New Libs.JS_FindBar()
        Me.pageDoc = New Libs.JS_XtraTabPage()
        Me.tabDetail = New DevExpress.XtraTab.XtraTabControl()
        Me.pageF = New Libs.JS_XtraTabPage()
        Me.dgcItemF = New Libs.JS_GridControl()
        Me.dgvItemF = New Libs.JS_GridView()
        Me.JS_PanelControl1 = New Libs.JS_PanelControl()
        Me.btnCalcF = New Libs.JS_Button()
        Me.nudFFactor1 = New Libs.JS_CalcEdit()
        Me.JS_Label2 = New Libs.JS_Label()
        Me.txtFUMID2 = New Libs.JS_TextBox()
        Me.LabelControl48 = New Libs.JS_Label()
        Me.txtFUMID1 = New Libs.JS_TextBox()
        Me.LabelControl47 = New Libs.JS_Label()
        Me.txtFItemID = New Libs.JS_TextBox()
        Me.LabelControl45 = New Libs.JS_Label()
        Me.flpTools = New DevExpress.Utils.FlyoutPanel()
        Me.grbTool = New Libs.JS_GroupControl()
        Me.btnCalcM2 = New Libs.JS_Button()
        Me.btnSumM = New Libs.JS_Button()
        Me.btnSumF = New Libs.JS_Button()
        Me.btnItemBal = New Libs.JS_Button()
        Me.btnExcel = New Libs.JS_Button()
        Me.grbBarcode = New Libs.JS_GroupControl()
        Me.btnCSO = New Libs.JS_Button()
        Me.txtMRID = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl6 = New Libs.JS_Label()
        Me.btnMRID = New Libs.JS_Button()
        Me.txtMPID = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl23 = New Libs.JS_Label()
        Me.btnMPID = New Libs.JS_Button()
        Me.pageS = New Libs.JS_XtraTabPage()
        Me.dgcItemS = New Libs.JS_GridControl()
        Me.dgvItemS = New Libs.JS_GridView()
        Me.JS_PanelControl2 = New Libs.JS_PanelControl()
        Me.btnCalcS = New Libs.JS_Button()
        Me.nudSFactor1 = New Libs.JS_CalcEdit()
        Me.JS_Label1 = New Libs.JS_Label()
        Me.txtSUMID2 = New Libs.JS_TextBox()
        Me.JS_Label3 = New Libs.JS_Label()
        Me.txtSUMID1 = New Libs.JS_TextBox()
        Me.JS_Label4 = New Libs.JS_Label()
        Me.txtSItemID = New Libs.JS_TextBox()
        Me.JS_Label5 = New Libs.JS_Label()
        Me.pageM = New Libs.JS_XtraTabPage()
        Me.dgcItemM = New Libs.JS_GridControl()
        Me.dgvItemM = New Libs.JS_GridView()
        Me.JS_PanelControl3 = New Libs.JS_PanelControl()
        Me.btnCalcM = New Libs.JS_Button()
        Me.nudMFactor1 = New Libs.JS_CalcEdit()
        Me.JS_Label6 = New Libs.JS_Label()
        Me.txtMUMID2 = New Libs.JS_TextBox()
        Me.JS_Label7 = New Libs.JS_Label()
        Me.txtMUMID1 = New Libs.JS_TextBox()
        Me.JS_Label8 = New Libs.JS_Label()
        Me.txtMItemID = New Libs.JS_TextBox()
        Me.JS_Label9 = New Libs.JS_Label()
        Me.tabCommon = New DevExpress.XtraTab.XtraTabControl()
        Me.pageGeneral = New Libs.JS_XtraTabPage()
        Me.prgProcPer = New DevExpress.XtraEditors.ProgressBarControl()
        Me.chkIsWrap = New Libs.JS_CheckBox()
        Me.cmbStageID = New Libs.JS_Combo()
        Me.LabelControl1 = New Libs.JS_Label()
        Me.nudiSource = New Libs.JS_CalcEdit()
        Me.txtObjectName = New Libs.JS_TextBox()
        Me.cmbObjectID = New Libs.JS_Combo()
        Me.LabelControl5 = New Libs.JS_Label()
        Me.txtiAppName = New Libs.JS_TextBox()
        Me.LabelControl3 = New Libs.JS_Label()
        Me.btnAutoID = New Libs.JS_Button()
        Me.txtMRowID = New Libs.JS_TextBox()
        Me.cldOrderDate = New Libs.JS_DateEdit()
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
        Me.txtOrderID = New Libs.JS_TextBox()
        Me.lbProjectID = New Libs.JS_Label()
        Me.pageDev = New Libs.JS_XtraTabPage()
        Me.chkIsDebtM = New Libs.JS_CheckBox()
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
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDoc.SuspendLayout()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDetail.SuspendLayout()
        Me.pageF.SuspendLayout()
        CType(Me.dgcItemF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudFFactor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFUMID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTools.SuspendLayout()
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbTool.SuspendLayout()
        CType(Me.grbBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbBarcode.SuspendLayout()
        CType(Me.txtMRID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMPID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageS.SuspendLayout()
        CType(Me.dgcItemS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl2.SuspendLayout()
        CType(Me.nudSFactor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSUMID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageM.SuspendLayout()
        CType(Me.dgcItemM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl3.SuspendLayout()
        CType(Me.nudMFactor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMUMID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.cldOrderDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldOrderDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiClosedName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOrderID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDev.SuspendLayout()
        CType(Me.chkIsDebtM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevAddr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevMobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevTel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevReceiver.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevDriver.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevShipper.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'JS_ActionBar1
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(1, 622)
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
        'JS_GroupControl1
        Me.JS_GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.JS_GroupControl1.CaptionImageOptions.Image = CType(resources.GetObject("JS_GroupControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.JS_GroupControl1.Controls.Add(Me.tabList)
        ButtonImageOptions1.Image = CType(resources.GetObject("ButtonImageOptions1.Image"), System.Drawing.Image)
        ButtonImageOptions1.Location = DevExpress.XtraEditors.ButtonPanel.ImageLocation.BeforeText
        ButtonImageOptions2.Image = My.Resources.Resources.up2_16x16
        ButtonImageOptions3.Image = My.Resources.Resources.viewsetting_16x16
        Me.JS_GroupControl1.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Task", False, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Setup", False, ButtonImageOptions3, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Thiết lập thông số nghiệp vụ", -1, True, Nothing, True, False, True, "Setup", -1)})
        Me.JS_GroupControl1.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(1, 1)
        Me.JS_GroupControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Padding = New System.Windows.Forms.Padding(1)
        Me.JS_GroupControl1.Size = New System.Drawing.Size(1082, 621)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "LỆNH SẢN XUẤT"
        Me.JS_GroupControl1.Text1 = Nothing
        Me.JS_GroupControl1.Text2 = Nothing
        Me.JS_GroupControl1.Value = CType(0, Byte)
        'tabList
        Me.tabList.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tabList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabList.Location = New System.Drawing.Point(3, 31)
        Me.tabList.Margin = New System.Windows.Forms.Padding(0)
        Me.tabList.Name = "tabList"
        Me.tabList.SelectedTabPage = Me.pageList
        Me.tabList.Size = New System.Drawing.Size(1076, 587)
        Me.tabList.TabIndex = 0
        Me.tabList.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageList, Me.pageDoc})
        'pageList
        Me.pageList.Controls.Add(Me.SplitContainerControl1)
        Me.pageList.Name = "pageList"
        Me.pageList.Padding = New System.Windows.Forms.Padding(1)
        Me.pageList.Size = New System.Drawing.Size(1070, 558)
        Me.pageList.Text = "Danh sách"
        Me.pageList.Text1 = Nothing
        Me.pageList.Text2 = Nothing
        'SplitContainerControl1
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
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.dgcList)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.JS_FindBar1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1068, 556)
        Me.SplitContainerControl1.SplitterPosition = 260
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text1 = Nothing
        Me.SplitContainerControl1.Text2 = Nothing
        'dgcList
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(0, 0)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Margin = New System.Windows.Forms.Padding(0)
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(803, 556)
        Me.dgcList.TabIndex = 0
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        'dgvList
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
        'JS_FindBar1
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Margin = New System.Windows.Forms.Padding(0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(260, 556)
        Me.JS_FindBar1.TabIndex = 0
        'pageDoc
        Me.pageDoc.Controls.Add(Me.tabDetail)
        Me.pageDoc.Controls.Add(Me.tabCommon)
        Me.pageDoc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pageDoc.Name = "pageDoc"
        Me.pageDoc.Padding = New System.Windows.Forms.Padding(1)
        Me.pageDoc.Size = New System.Drawing.Size(1070, 558)
        Me.pageDoc.Text = "Chứng từ"
        Me.pageDoc.Text1 = Nothing
        Me.pageDoc.Text2 = Nothing
        'tabDetail
        Me.tabDetail.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        EditorButtonImageOptions1.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        EditorButtonImageOptions2.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        EditorButtonImageOptions3.Image = CType(resources.GetObject("EditorButtonImageOptions3.Image"), System.Drawing.Image)
        EditorButtonImageOptions3.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.tabDetail.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(Nothing, "Phế phẩm", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "Tính phế liệu thu hồi theo định mức", "CalcS", Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(Nothing, "Nguyên liệu", -1, True, True, EditorButtonImageOptions2, SerializableAppearanceObject2, "Tính lượng nguyên liệu sử dụng theo định mức", "CalcM", Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(Nothing, "Tiện ích", -1, True, True, EditorButtonImageOptions3, SerializableAppearanceObject3, "", "Tool", Nothing)})
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(1, 137)
        Me.tabDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageF
        Me.tabDetail.Size = New System.Drawing.Size(1068, 420)
        Me.tabDetail.TabIndex = 1
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageF, Me.pageS, Me.pageM})
        'pageF
        Me.pageF.Controls.Add(Me.dgcItemF)
        Me.pageF.Controls.Add(Me.JS_PanelControl1)
        Me.pageF.Controls.Add(Me.flpTools)
        Me.pageF.Margin = New System.Windows.Forms.Padding(0)
        Me.pageF.Name = "pageF"
        Me.pageF.Padding = New System.Windows.Forms.Padding(1)
        Me.pageF.Size = New System.Drawing.Size(1062, 391)
        Me.pageF.Text = "Sản phẩm"
        Me.pageF.Text1 = Nothing
        Me.pageF.Text2 = Nothing
        'dgcItemF
        Me.dgcItemF.Location = New System.Drawing.Point(639, 4)
        Me.dgcItemF.MainView = Me.dgvItemF
        Me.dgcItemF.Name = "dgcItemF"
        Me.dgcItemF.Size = New System.Drawing.Size(377, 136)
        Me.dgcItemF.TabIndex = 0
        Me.dgcItemF.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItemF})
        'dgvItemF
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
        'JS_PanelControl1
        Me.JS_PanelControl1.Controls.Add(Me.btnCalcF)
        Me.JS_PanelControl1.Controls.Add(Me.nudFFactor1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtFUMID2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl48)
        Me.JS_PanelControl1.Controls.Add(Me.txtFUMID1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl47)
        Me.JS_PanelControl1.Controls.Add(Me.txtFItemID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl45)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(1, 360)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1060, 30)
        Me.JS_PanelControl1.TabIndex = 6
        Me.JS_PanelControl1.Value = CType(0, Byte)
        'btnCalcF
        Me.btnCalcF.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalcF.Appearance.Options.UseFont = True
        Me.btnCalcF.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnCalcF.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalcF.IsCanEdit = False
        Me.btnCalcF.Location = New System.Drawing.Point(705, 5)
        Me.btnCalcF.MenuStrip = Nothing
        Me.btnCalcF.Name = "btnCalcF"
        Me.btnCalcF.Size = New System.Drawing.Size(24, 20)
        Me.btnCalcF.TabIndex = 13
        Me.btnCalcF.TabStop = False
        Me.btnCalcF.Text1 = Nothing
        Me.btnCalcF.Text2 = Nothing
        Me.btnCalcF.ToolTip = "Tính lại số lượng 2, 3 theo số lượng 1."
        'nudFFactor1
        Me.nudFFactor1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFFactor1.Enabled = False
        Me.nudFFactor1.EnterMoveNextControl = True
        Me.nudFFactor1.FormatString = "N4"
        Me.nudFFactor1.IsCanEdit = False
        Me.nudFFactor1.Location = New System.Drawing.Point(580, 5)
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
        'JS_Label2
        Me.JS_Label2.Location = New System.Drawing.Point(507, 8)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label2.TabIndex = 10
        Me.JS_Label2.Text = "Hệ số 1->2:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        'txtFUMID2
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
        'LabelControl48
        Me.LabelControl48.Location = New System.Drawing.Point(393, 8)
        Me.LabelControl48.Name = "LabelControl48"
        Me.LabelControl48.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl48.TabIndex = 6
        Me.LabelControl48.Text = "ĐVT 2:"
        Me.LabelControl48.Text1 = Nothing
        Me.LabelControl48.Text2 = Nothing
        'txtFUMID1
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
        'LabelControl47
        Me.LabelControl47.Location = New System.Drawing.Point(282, 8)
        Me.LabelControl47.Name = "LabelControl47"
        Me.LabelControl47.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl47.TabIndex = 4
        Me.LabelControl47.Text = "ĐVT 1:"
        Me.LabelControl47.Text1 = Nothing
        Me.LabelControl47.Text2 = Nothing
        'txtFItemID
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
        'LabelControl45
        Me.LabelControl45.Location = New System.Drawing.Point(13, 8)
        Me.LabelControl45.Name = "LabelControl45"
        Me.LabelControl45.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl45.TabIndex = 0
        Me.LabelControl45.Text = "Mặt hàng:"
        Me.LabelControl45.Text1 = Nothing
        Me.LabelControl45.Text2 = Nothing
        'flpTools
        Me.flpTools.AutoScroll = True
        Me.flpTools.Controls.Add(Me.grbTool)
        Me.flpTools.Controls.Add(Me.grbBarcode)
        Me.flpTools.Location = New System.Drawing.Point(434, 4)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.TopRight
        Me.flpTools.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.None
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = False
        Me.flpTools.OwnerControl = Me.pageF
        Me.flpTools.Size = New System.Drawing.Size(200, 350)
        Me.flpTools.TabIndex = 1
        'grbTool
        Me.grbTool.Controls.Add(Me.btnCalcM2)
        Me.grbTool.Controls.Add(Me.btnSumM)
        Me.grbTool.Controls.Add(Me.btnSumF)
        Me.grbTool.Controls.Add(Me.btnItemBal)
        Me.grbTool.Controls.Add(Me.btnExcel)
        Me.grbTool.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbTool.IsCanEdit = False
        Me.grbTool.Location = New System.Drawing.Point(0, 151)
        Me.grbTool.Name = "grbTool"
        Me.grbTool.Size = New System.Drawing.Size(200, 190)
        Me.grbTool.TabIndex = 0
        Me.grbTool.Text = "Tiện ích"
        Me.grbTool.Text1 = Nothing
        Me.grbTool.Text2 = Nothing
        Me.grbTool.Value = CType(0, Byte)
        'btnCalcM2
        Me.btnCalcM2.Appearance.Options.UseTextOptions = True
        Me.btnCalcM2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnCalcM2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnCalcM2.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalcM2.IsCanEdit = False
        Me.btnCalcM2.Location = New System.Drawing.Point(14, 30)
        Me.btnCalcM2.MenuStrip = Nothing
        Me.btnCalcM2.Name = "btnCalcM2"
        Me.btnCalcM2.Size = New System.Drawing.Size(173, 23)
        Me.btnCalcM2.TabIndex = 0
        Me.btnCalcM2.Text = "Tính NL cho SP bổ sung"
        Me.btnCalcM2.Text1 = Nothing
        Me.btnCalcM2.Text2 = Nothing
        Me.btnCalcM2.ToolTip = "Chỉ tính NL cho những dòng SP mới bổ sung vào."
        'btnSumM
        Me.btnSumM.Appearance.Options.UseTextOptions = True
        Me.btnSumM.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnSumM.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnSumM.ImageOptions.Image = CType(resources.GetObject("btnSumM.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSumM.IsCanEdit = False
        Me.btnSumM.Location = New System.Drawing.Point(14, 88)
        Me.btnSumM.MenuStrip = Nothing
        Me.btnSumM.Name = "btnSumM"
        Me.btnSumM.Size = New System.Drawing.Size(173, 23)
        Me.btnSumM.TabIndex = 2
        Me.btnSumM.Text = "Tổng lượng nguyên liệu"
        Me.btnSumM.Text1 = Nothing
        Me.btnSumM.Text2 = Nothing
        'btnSumF
        Me.btnSumF.Appearance.Options.UseTextOptions = True
        Me.btnSumF.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnSumF.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnSumF.ImageOptions.Image = CType(resources.GetObject("btnSumF.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSumF.IsCanEdit = False
        Me.btnSumF.Location = New System.Drawing.Point(14, 59)
        Me.btnSumF.MenuStrip = Nothing
        Me.btnSumF.Name = "btnSumF"
        Me.btnSumF.Size = New System.Drawing.Size(173, 23)
        Me.btnSumF.TabIndex = 1
        Me.btnSumF.Text = "Tổng lượng sản phẩm"
        Me.btnSumF.Text1 = Nothing
        Me.btnSumF.Text2 = Nothing
        'btnItemBal
        Me.btnItemBal.Appearance.Options.UseTextOptions = True
        Me.btnItemBal.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnItemBal.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnItemBal.ImageOptions.Image = CType(resources.GetObject("btnItemBal.ImageOptions.Image"), System.Drawing.Image)
        Me.btnItemBal.IsCanEdit = False
        Me.btnItemBal.Location = New System.Drawing.Point(14, 146)
        Me.btnItemBal.MenuStrip = Nothing
        Me.btnItemBal.Name = "btnItemBal"
        Me.btnItemBal.Size = New System.Drawing.Size(173, 23)
        Me.btnItemBal.TabIndex = 4
        Me.btnItemBal.Text = "Kiểm tra số dư tồn kho"
        Me.btnItemBal.Text1 = Nothing
        Me.btnItemBal.Text2 = Nothing
        'btnExcel
        Me.btnExcel.Appearance.Options.UseTextOptions = True
        Me.btnExcel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnExcel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnExcel.ImageOptions.Image = My.Resources.Resources.Excel
        Me.btnExcel.IsCanEdit = False
        Me.btnExcel.Location = New System.Drawing.Point(14, 117)
        Me.btnExcel.MenuStrip = Nothing
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(173, 23)
        Me.btnExcel.TabIndex = 3
        Me.btnExcel.Text = "Nhận sản phẩm từ Excel"
        Me.btnExcel.Text1 = Nothing
        Me.btnExcel.Text2 = Nothing
        'grbBarcode
        Me.grbBarcode.Controls.Add(Me.btnCSO)
        Me.grbBarcode.Controls.Add(Me.txtMRID)
        Me.grbBarcode.Controls.Add(Me.LabelControl6)
        Me.grbBarcode.Controls.Add(Me.btnMRID)
        Me.grbBarcode.Controls.Add(Me.txtMPID)
        Me.grbBarcode.Controls.Add(Me.LabelControl23)
        Me.grbBarcode.Controls.Add(Me.btnMPID)
        Me.grbBarcode.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbBarcode.IsCanEdit = False
        Me.grbBarcode.Location = New System.Drawing.Point(0, 0)
        Me.grbBarcode.Name = "grbBarcode"
        Me.grbBarcode.Size = New System.Drawing.Size(200, 151)
        Me.grbBarcode.TabIndex = 0
        Me.grbBarcode.Text = "Thừa hưởng dữ liệu"
        Me.grbBarcode.Text1 = Nothing
        Me.grbBarcode.Text2 = Nothing
        Me.grbBarcode.Value = CType(0, Byte)
        'btnCSO
        Me.btnCSO.Appearance.Options.UseTextOptions = True
        Me.btnCSO.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnCSO.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnCSO.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCSO.IsCanEdit = False
        Me.btnCSO.Location = New System.Drawing.Point(14, 116)
        Me.btnCSO.MenuStrip = Nothing
        Me.btnCSO.Name = "btnCSO"
        Me.btnCSO.Size = New System.Drawing.Size(173, 23)
        Me.btnCSO.TabIndex = 6
        Me.btnCSO.Text = "Theo Định mức Đơn hàng"
        Me.btnCSO.Text1 = Nothing
        Me.btnCSO.Text2 = Nothing
        'txtMRID
        Me.txtMRID.Location = New System.Drawing.Point(14, 45)
        Me.txtMRID.Name = "txtMRID"
        Me.txtMRID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.txtMRID.Size = New System.Drawing.Size(150, 20)
        Me.txtMRID.TabIndex = 1
        'LabelControl6
        Me.LabelControl6.Location = New System.Drawing.Point(14, 27)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(99, 14)
        Me.LabelControl6.TabIndex = 0
        Me.LabelControl6.Text = "Yêu cầu sản xuất:"
        Me.LabelControl6.Text1 = Nothing
        Me.LabelControl6.Text2 = Nothing
        'btnMRID
        Me.btnMRID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnMRID.ImageOptions.Image = CType(resources.GetObject("btnMRID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMRID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnMRID.IsCanEdit = False
        Me.btnMRID.Location = New System.Drawing.Point(167, 45)
        Me.btnMRID.MenuStrip = Nothing
        Me.btnMRID.Name = "btnMRID"
        Me.btnMRID.Size = New System.Drawing.Size(20, 20)
        Me.btnMRID.TabIndex = 2
        Me.btnMRID.Text1 = Nothing
        Me.btnMRID.Text2 = Nothing
        'txtMPID
        Me.txtMPID.Location = New System.Drawing.Point(14, 89)
        Me.txtMPID.Name = "txtMPID"
        Me.txtMPID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.txtMPID.Size = New System.Drawing.Size(150, 20)
        Me.txtMPID.TabIndex = 4
        'LabelControl23
        Me.LabelControl23.Location = New System.Drawing.Point(14, 71)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(109, 14)
        Me.LabelControl23.TabIndex = 3
        Me.LabelControl23.Text = "Kế hoạch triển khai:"
        Me.LabelControl23.Text1 = Nothing
        Me.LabelControl23.Text2 = Nothing
        'btnMPID
        Me.btnMPID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnMPID.ImageOptions.Image = CType(resources.GetObject("btnMPID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMPID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnMPID.IsCanEdit = False
        Me.btnMPID.Location = New System.Drawing.Point(167, 89)
        Me.btnMPID.MenuStrip = Nothing
        Me.btnMPID.Name = "btnMPID"
        Me.btnMPID.Size = New System.Drawing.Size(20, 20)
        Me.btnMPID.TabIndex = 5
        Me.btnMPID.Text1 = Nothing
        Me.btnMPID.Text2 = Nothing
        'pageS
        Me.pageS.Controls.Add(Me.dgcItemS)
        Me.pageS.Controls.Add(Me.JS_PanelControl2)
        Me.pageS.Name = "pageS"
        Me.pageS.Size = New System.Drawing.Size(1062, 391)
        Me.pageS.Text = "Phế phẩm"
        Me.pageS.Text1 = Nothing
        Me.pageS.Text2 = Nothing
        'dgcItemS
        Me.dgcItemS.Location = New System.Drawing.Point(0, 0)
        Me.dgcItemS.MainView = Me.dgvItemS
        Me.dgcItemS.Name = "dgcItemS"
        Me.dgcItemS.Size = New System.Drawing.Size(472, 149)
        Me.dgcItemS.TabIndex = 1
        Me.dgcItemS.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItemS})
        'dgvItemS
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
        'JS_PanelControl2
        Me.JS_PanelControl2.Controls.Add(Me.btnCalcS)
        Me.JS_PanelControl2.Controls.Add(Me.nudSFactor1)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl2.Controls.Add(Me.txtSUMID2)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl2.Controls.Add(Me.txtSUMID1)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl2.Controls.Add(Me.txtSItemID)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl2.IsCanEdit = False
        Me.JS_PanelControl2.Location = New System.Drawing.Point(0, 361)
        Me.JS_PanelControl2.Name = "JS_PanelControl2"
        Me.JS_PanelControl2.Size = New System.Drawing.Size(1062, 30)
        Me.JS_PanelControl2.TabIndex = 6
        Me.JS_PanelControl2.Value = CType(0, Byte)
        'btnCalcS
        Me.btnCalcS.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalcS.Appearance.Options.UseFont = True
        Me.btnCalcS.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnCalcS.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalcS.IsCanEdit = False
        Me.btnCalcS.Location = New System.Drawing.Point(706, 5)
        Me.btnCalcS.MenuStrip = Nothing
        Me.btnCalcS.Name = "btnCalcS"
        Me.btnCalcS.Size = New System.Drawing.Size(24, 20)
        Me.btnCalcS.TabIndex = 13
        Me.btnCalcS.TabStop = False
        Me.btnCalcS.Text1 = Nothing
        Me.btnCalcS.Text2 = Nothing
        Me.btnCalcS.ToolTip = "Tính lại số lượng 2, 3 theo số lượng 1."
        'nudSFactor1
        Me.nudSFactor1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSFactor1.Enabled = False
        Me.nudSFactor1.EnterMoveNextControl = True
        Me.nudSFactor1.FormatString = "N4"
        Me.nudSFactor1.IsCanEdit = False
        Me.nudSFactor1.Location = New System.Drawing.Point(580, 5)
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
        'JS_Label1
        Me.JS_Label1.Location = New System.Drawing.Point(507, 8)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label1.TabIndex = 10
        Me.JS_Label1.Text = "Hệ số 1->2:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        'txtSUMID2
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
        'JS_Label3
        Me.JS_Label3.Location = New System.Drawing.Point(393, 8)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label3.TabIndex = 6
        Me.JS_Label3.Text = "ĐVT 2:"
        Me.JS_Label3.Text1 = Nothing
        Me.JS_Label3.Text2 = Nothing
        'txtSUMID1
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
        'JS_Label4
        Me.JS_Label4.Location = New System.Drawing.Point(282, 8)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label4.TabIndex = 4
        Me.JS_Label4.Text = "ĐVT 1:"
        Me.JS_Label4.Text1 = Nothing
        Me.JS_Label4.Text2 = Nothing
        'txtSItemID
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
        'JS_Label5
        Me.JS_Label5.Location = New System.Drawing.Point(13, 8)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(55, 14)
        Me.JS_Label5.TabIndex = 0
        Me.JS_Label5.Text = "Mặt hàng:"
        Me.JS_Label5.Text1 = Nothing
        Me.JS_Label5.Text2 = Nothing
        'pageM
        Me.pageM.Controls.Add(Me.dgcItemM)
        Me.pageM.Controls.Add(Me.JS_PanelControl3)
        Me.pageM.Name = "pageM"
        Me.pageM.Size = New System.Drawing.Size(1062, 391)
        Me.pageM.Text = "Nguyên liệu"
        Me.pageM.Text1 = Nothing
        Me.pageM.Text2 = Nothing
        'dgcItemM
        Me.dgcItemM.Location = New System.Drawing.Point(219, 44)
        Me.dgcItemM.MainView = Me.dgvItemM
        Me.dgcItemM.Name = "dgcItemM"
        Me.dgcItemM.Size = New System.Drawing.Size(428, 160)
        Me.dgcItemM.TabIndex = 1
        Me.dgcItemM.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItemM})
        'dgvItemM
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
        'JS_PanelControl3
        Me.JS_PanelControl3.Controls.Add(Me.btnCalcM)
        Me.JS_PanelControl3.Controls.Add(Me.nudMFactor1)
        Me.JS_PanelControl3.Controls.Add(Me.JS_Label6)
        Me.JS_PanelControl3.Controls.Add(Me.txtMUMID2)
        Me.JS_PanelControl3.Controls.Add(Me.JS_Label7)
        Me.JS_PanelControl3.Controls.Add(Me.txtMUMID1)
        Me.JS_PanelControl3.Controls.Add(Me.JS_Label8)
        Me.JS_PanelControl3.Controls.Add(Me.txtMItemID)
        Me.JS_PanelControl3.Controls.Add(Me.JS_Label9)
        Me.JS_PanelControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl3.IsCanEdit = False
        Me.JS_PanelControl3.Location = New System.Drawing.Point(0, 361)
        Me.JS_PanelControl3.Name = "JS_PanelControl3"
        Me.JS_PanelControl3.Size = New System.Drawing.Size(1062, 30)
        Me.JS_PanelControl3.TabIndex = 6
        Me.JS_PanelControl3.Value = CType(0, Byte)
        'btnCalcM
        Me.btnCalcM.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalcM.Appearance.Options.UseFont = True
        Me.btnCalcM.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnCalcM.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalcM.IsCanEdit = False
        Me.btnCalcM.Location = New System.Drawing.Point(706, 5)
        Me.btnCalcM.MenuStrip = Nothing
        Me.btnCalcM.Name = "btnCalcM"
        Me.btnCalcM.Size = New System.Drawing.Size(24, 20)
        Me.btnCalcM.TabIndex = 13
        Me.btnCalcM.TabStop = False
        Me.btnCalcM.Text1 = Nothing
        Me.btnCalcM.Text2 = Nothing
        Me.btnCalcM.ToolTip = "Tính lại số lượng 2, 3 theo số lượng 1."
        'nudMFactor1
        Me.nudMFactor1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudMFactor1.Enabled = False
        Me.nudMFactor1.EnterMoveNextControl = True
        Me.nudMFactor1.FormatString = "N4"
        Me.nudMFactor1.IsCanEdit = False
        Me.nudMFactor1.Location = New System.Drawing.Point(580, 5)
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
        'JS_Label6
        Me.JS_Label6.Location = New System.Drawing.Point(507, 8)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label6.TabIndex = 10
        Me.JS_Label6.Text = "Hệ số 1->2:"
        Me.JS_Label6.Text1 = Nothing
        Me.JS_Label6.Text2 = Nothing
        'txtMUMID2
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
        'JS_Label7
        Me.JS_Label7.Location = New System.Drawing.Point(393, 8)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label7.TabIndex = 6
        Me.JS_Label7.Text = "ĐVT 2:"
        Me.JS_Label7.Text1 = Nothing
        Me.JS_Label7.Text2 = Nothing
        'txtMUMID1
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
        'JS_Label8
        Me.JS_Label8.Location = New System.Drawing.Point(282, 8)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label8.TabIndex = 4
        Me.JS_Label8.Text = "ĐVT 1:"
        Me.JS_Label8.Text1 = Nothing
        Me.JS_Label8.Text2 = Nothing
        'txtMItemID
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
        'JS_Label9
        Me.JS_Label9.Location = New System.Drawing.Point(13, 8)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(55, 14)
        Me.JS_Label9.TabIndex = 0
        Me.JS_Label9.Text = "Mặt hàng:"
        Me.JS_Label9.Text1 = Nothing
        Me.JS_Label9.Text2 = Nothing
        'tabCommon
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
        'pageGeneral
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
        Me.pageGeneral.Controls.Add(Me.cldOrderDate)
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
        Me.pageGeneral.Controls.Add(Me.txtOrderID)
        Me.pageGeneral.Controls.Add(Me.lbProjectID)
        Me.pageGeneral.Margin = New System.Windows.Forms.Padding(0)
        Me.pageGeneral.Name = "pageGeneral"
        Me.pageGeneral.Padding = New System.Windows.Forms.Padding(1)
        Me.pageGeneral.Size = New System.Drawing.Size(1062, 107)
        Me.pageGeneral.Text = "Thông tin chung"
        Me.pageGeneral.Text1 = Nothing
        Me.pageGeneral.Text2 = Nothing
        'prgProcPer
        Me.prgProcPer.EnterMoveNextControl = True
        Me.prgProcPer.Location = New System.Drawing.Point(706, 56)
        Me.prgProcPer.Name = "prgProcPer"
        Me.prgProcPer.Properties.ReadOnly = True
        Me.prgProcPer.Properties.ShowTitle = True
        Me.prgProcPer.Properties.Step = 50
        Me.prgProcPer.Size = New System.Drawing.Size(172, 20)
        Me.prgProcPer.TabIndex = 22
        'chkIsWrap
        Me.chkIsWrap.EnterMoveNextControl = True
        Me.chkIsWrap.IsCanEdit = True
        Me.chkIsWrap.Location = New System.Drawing.Point(821, 79)
        Me.chkIsWrap.Name = "chkIsWrap"
        Me.chkIsWrap.Properties.AutoHeight = False
        Me.chkIsWrap.Properties.AutoWidth = True
        Me.chkIsWrap.Properties.Caption = "ĐG/SC"
        Me.chkIsWrap.Size = New System.Drawing.Size(57, 20)
        Me.chkIsWrap.TabIndex = 25
        Me.chkIsWrap.Text1 = Nothing
        Me.chkIsWrap.Text2 = Nothing
        Me.chkIsWrap.ToolTip = "Đóng gói/sửa chữa"
        Me.chkIsWrap.Value = 0
        'cmbStageID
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
        Me.cmbStageID.TabIndex = 24
        Me.cmbStageID.ToolTip = "Tính kế hoạch cho công đoạn nào:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Bỏ trống hoặc công đoạn có mã" &
    " trình tự =0: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-> Tính kế hoạch tất cả công đoạn" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nhập" &
    " mã công đoạn có trình tự >0:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-> Tính kế hoạch cho công đó"
        'LabelControl1
        Me.LabelControl1.Location = New System.Drawing.Point(610, 82)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(81, 14)
        Me.LabelControl1.TabIndex = 23
        Me.LabelControl1.Text = "Công đoạn SX:"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        'nudiSource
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
        Me.nudiSource.TabIndex = 27
        Me.nudiSource.TabStop = False
        'txtObjectName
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
        'cmbObjectID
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
        'LabelControl5
        Me.LabelControl5.Location = New System.Drawing.Point(14, 36)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl5.TabIndex = 7
        Me.LabelControl5.Text = "Đối tượng SX:"
        Me.LabelControl5.Text1 = Nothing
        Me.LabelControl5.Text2 = Nothing
        'txtiAppName
        Me.txtiAppName.EditValue = ""
        Me.txtiAppName.Enabled = False
        Me.txtiAppName.EnterMoveNextControl = True
        Me.txtiAppName.IsASCII = False
        Me.txtiAppName.IsCanEdit = False
        Me.txtiAppName.Location = New System.Drawing.Point(758, 10)
        Me.txtiAppName.Name = "txtiAppName"
        Me.txtiAppName.Properties.MaxLength = 200
        Me.txtiAppName.Size = New System.Drawing.Size(120, 20)
        Me.txtiAppName.TabIndex = 17
        'LabelControl3
        Me.LabelControl3.Location = New System.Drawing.Point(610, 59)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(82, 14)
        Me.LabelControl3.TabIndex = 21
        Me.LabelControl3.Text = "Tiến độ t.hiện:"
        Me.LabelControl3.Text1 = Nothing
        Me.LabelControl3.Text2 = Nothing
        'btnAutoID
        Me.btnAutoID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnAutoID.ImageOptions.Image = CType(resources.GetObject("btnAutoID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAutoID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAutoID.IsCanEdit = False
        Me.btnAutoID.Location = New System.Drawing.Point(206, 10)
        Me.btnAutoID.MenuStrip = Nothing
        Me.btnAutoID.Name = "btnAutoID"
        Me.btnAutoID.Size = New System.Drawing.Size(20, 20)
        Me.btnAutoID.TabIndex = 2
        Me.btnAutoID.TabStop = False
        Me.btnAutoID.Text1 = Nothing
        Me.btnAutoID.Text2 = Nothing
        'txtMRowID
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
        Me.txtMRowID.TabIndex = 26
        Me.txtMRowID.TabStop = False
        'cldOrderDate
        Me.cldOrderDate.EditValue = New Date(2016, 8, 8, 0, 0, 0, 0)
        Me.cldOrderDate.EnterMoveNextControl = True
        Me.cldOrderDate.IsCanEdit = True
        Me.cldOrderDate.Location = New System.Drawing.Point(330, 10)
        Me.cldOrderDate.Name = "cldOrderDate"
        Me.cldOrderDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldOrderDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldOrderDate.Size = New System.Drawing.Size(98, 20)
        Me.cldOrderDate.TabIndex = 4
        'LabelControl9
        Me.LabelControl9.Location = New System.Drawing.Point(237, 13)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl9.TabIndex = 3
        Me.LabelControl9.Text = "Ngày chứng từ:"
        Me.LabelControl9.Text1 = Nothing
        Me.LabelControl9.Text2 = Nothing
        'txtiClosedName
        Me.txtiClosedName.EditValue = ""
        Me.txtiClosedName.Enabled = False
        Me.txtiClosedName.EnterMoveNextControl = True
        Me.txtiClosedName.IsASCII = False
        Me.txtiClosedName.IsCanEdit = False
        Me.txtiClosedName.Location = New System.Drawing.Point(758, 33)
        Me.txtiClosedName.Name = "txtiClosedName"
        Me.txtiClosedName.Properties.MaxLength = 200
        Me.txtiClosedName.Size = New System.Drawing.Size(120, 20)
        Me.txtiClosedName.TabIndex = 20
        'cmbiClosed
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
        Me.cmbiClosed.TabIndex = 19
        'LabelControl8
        Me.LabelControl8.Location = New System.Drawing.Point(610, 13)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl8.TabIndex = 15
        Me.LabelControl8.Text = "T.trạng x.duyệt:"
        Me.LabelControl8.Text1 = Nothing
        Me.LabelControl8.Text2 = Nothing
        'LabelControl7
        Me.LabelControl7.Location = New System.Drawing.Point(610, 36)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl7.TabIndex = 18
        Me.LabelControl7.Text = "Trạng thái c.từ:"
        Me.LabelControl7.Text1 = Nothing
        Me.LabelControl7.Text2 = Nothing
        'cmbiApp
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
        Me.cmbiApp.TabIndex = 16
        'cmbBranchID
        Me.cmbBranchID.ComboID = Nothing
        Me.cmbBranchID.DataSource = Nothing
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(513, 10)
        Me.cmbBranchID.MenuID = ""
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(90, 20)
        Me.cmbBranchID.TabIndex = 6
        'LabelControl4
        Me.LabelControl4.Location = New System.Drawing.Point(434, 13)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl4.TabIndex = 5
        Me.LabelControl4.Text = "Đơn vị:"
        Me.LabelControl4.Text1 = Nothing
        Me.LabelControl4.Text2 = Nothing
        'txtMemo1
        Me.txtMemo1.EditValue = ""
        Me.txtMemo1.EnterMoveNextControl = True
        Me.txtMemo1.IsASCII = False
        Me.txtMemo1.IsCanEdit = True
        Me.txtMemo1.Location = New System.Drawing.Point(103, 56)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Properties.MaxLength = 250
        Me.txtMemo1.Size = New System.Drawing.Size(500, 20)
        Me.txtMemo1.TabIndex = 13
        'txtMemo2
        Me.txtMemo2.EditValue = ""
        Me.txtMemo2.EnterMoveNextControl = True
        Me.txtMemo2.IsASCII = False
        Me.txtMemo2.IsCanEdit = True
        Me.txtMemo2.Location = New System.Drawing.Point(103, 79)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Properties.MaxLength = 250
        Me.txtMemo2.Size = New System.Drawing.Size(500, 20)
        Me.txtMemo2.TabIndex = 14
        'LabelControl2
        Me.LabelControl2.Location = New System.Drawing.Point(14, 59)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl2.TabIndex = 12
        Me.LabelControl2.Text = "Diễn giải:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        'txtOrderID
        Me.txtOrderID.EditValue = ""
        Me.txtOrderID.EnterMoveNextControl = True
        Me.txtOrderID.IsASCII = True
        Me.txtOrderID.IsCanEdit = True
        Me.txtOrderID.Location = New System.Drawing.Point(103, 10)
        Me.txtOrderID.Name = "txtOrderID"
        Me.txtOrderID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOrderID.Properties.MaxLength = 15
        Me.txtOrderID.Size = New System.Drawing.Size(100, 20)
        Me.txtOrderID.TabIndex = 1
        'lbProjectID
        Me.lbProjectID.Location = New System.Drawing.Point(14, 13)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(74, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Số chứng từ:"
        Me.lbProjectID.Text1 = Nothing
        Me.lbProjectID.Text2 = Nothing
        'pageDev
        Me.pageDev.AutoScroll = True
        Me.pageDev.Controls.Add(Me.chkIsDebtM)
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
        'chkIsDebtM
        Me.chkIsDebtM.EnterMoveNextControl = True
        Me.chkIsDebtM.IsCanEdit = True
        Me.chkIsDebtM.Location = New System.Drawing.Point(540, 79)
        Me.chkIsDebtM.Name = "chkIsDebtM"
        Me.chkIsDebtM.Properties.AutoHeight = False
        Me.chkIsDebtM.Properties.AutoWidth = True
        Me.chkIsDebtM.Properties.Caption = "Cho nợ nguyên liệu"
        Me.chkIsDebtM.Size = New System.Drawing.Size(128, 20)
        Me.chkIsDebtM.TabIndex = 25
        Me.chkIsDebtM.Text1 = Nothing
        Me.chkIsDebtM.Text2 = Nothing
        Me.chkIsDebtM.ToolTip = "Cho phép nợ NL: Nhập TP trước, cấp NL sau"
        Me.chkIsDebtM.Value = 0
        'txtDevAddr
        Me.txtDevAddr.Location = New System.Drawing.Point(304, 56)
        Me.txtDevAddr.Name = "txtDevAddr"
        Me.txtDevAddr.Properties.MaxLength = 250
        Me.txtDevAddr.Size = New System.Drawing.Size(229, 43)
        Me.txtDevAddr.TabIndex = 11
        'txtDevMobile
        Me.txtDevMobile.EditValue = ""
        Me.txtDevMobile.EnterMoveNextControl = True
        Me.txtDevMobile.IsASCII = False
        Me.txtDevMobile.IsCanEdit = True
        Me.txtDevMobile.Location = New System.Drawing.Point(356, 10)
        Me.txtDevMobile.Name = "txtDevMobile"
        Me.txtDevMobile.Properties.MaxLength = 100
        Me.txtDevMobile.Size = New System.Drawing.Size(177, 20)
        Me.txtDevMobile.TabIndex = 9
        'LabelControl17
        Me.LabelControl17.Location = New System.Drawing.Point(304, 13)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl17.TabIndex = 8
        Me.LabelControl17.Text = "Di động:"
        Me.LabelControl17.Text1 = Nothing
        Me.LabelControl17.Text2 = Nothing
        'txtDevTel
        Me.txtDevTel.EditValue = ""
        Me.txtDevTel.EnterMoveNextControl = True
        Me.txtDevTel.IsASCII = False
        Me.txtDevTel.IsCanEdit = True
        Me.txtDevTel.Location = New System.Drawing.Point(116, 79)
        Me.txtDevTel.Name = "txtDevTel"
        Me.txtDevTel.Properties.MaxLength = 100
        Me.txtDevTel.Size = New System.Drawing.Size(177, 20)
        Me.txtDevTel.TabIndex = 7
        'LabelControl16
        Me.LabelControl16.Location = New System.Drawing.Point(14, 82)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl16.TabIndex = 6
        Me.LabelControl16.Text = "Điện thoại:"
        Me.LabelControl16.Text1 = Nothing
        Me.LabelControl16.Text2 = Nothing
        'txtDevReceiver
        Me.txtDevReceiver.EditValue = ""
        Me.txtDevReceiver.EnterMoveNextControl = True
        Me.txtDevReceiver.IsASCII = False
        Me.txtDevReceiver.IsCanEdit = True
        Me.txtDevReceiver.Location = New System.Drawing.Point(116, 33)
        Me.txtDevReceiver.Name = "txtDevReceiver"
        Me.txtDevReceiver.Properties.MaxLength = 100
        Me.txtDevReceiver.Size = New System.Drawing.Size(177, 20)
        Me.txtDevReceiver.TabIndex = 3
        'LabelControl15
        Me.LabelControl15.Location = New System.Drawing.Point(14, 36)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(98, 14)
        Me.LabelControl15.TabIndex = 2
        Me.LabelControl15.Text = "Người nhận hàng:"
        Me.LabelControl15.Text1 = Nothing
        Me.LabelControl15.Text2 = Nothing
        'txtDevDriver
        Me.txtDevDriver.EditValue = ""
        Me.txtDevDriver.EnterMoveNextControl = True
        Me.txtDevDriver.IsASCII = False
        Me.txtDevDriver.IsCanEdit = True
        Me.txtDevDriver.Location = New System.Drawing.Point(116, 56)
        Me.txtDevDriver.Name = "txtDevDriver"
        Me.txtDevDriver.Properties.MaxLength = 100
        Me.txtDevDriver.Size = New System.Drawing.Size(177, 20)
        Me.txtDevDriver.TabIndex = 5
        'LabelControl14
        Me.LabelControl14.Location = New System.Drawing.Point(14, 59)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(73, 14)
        Me.LabelControl14.TabIndex = 4
        Me.LabelControl14.Text = "Họ tên lái xe:"
        Me.LabelControl14.Text1 = Nothing
        Me.LabelControl14.Text2 = Nothing
        'LabelControl13
        Me.LabelControl13.Location = New System.Drawing.Point(304, 36)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(96, 14)
        Me.LabelControl13.TabIndex = 10
        Me.LabelControl13.Text = "Địa chỉ giao hàng:"
        Me.LabelControl13.Text1 = Nothing
        Me.LabelControl13.Text2 = Nothing
        'txtDevShipper
        Me.txtDevShipper.EditValue = ""
        Me.txtDevShipper.EnterMoveNextControl = True
        Me.txtDevShipper.IsASCII = False
        Me.txtDevShipper.IsCanEdit = True
        Me.txtDevShipper.Location = New System.Drawing.Point(116, 10)
        Me.txtDevShipper.Name = "txtDevShipper"
        Me.txtDevShipper.Properties.MaxLength = 100
        Me.txtDevShipper.Size = New System.Drawing.Size(177, 20)
        Me.txtDevShipper.TabIndex = 1
        'LabelControl11
        Me.LabelControl11.Location = New System.Drawing.Point(14, 13)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(93, 14)
        Me.LabelControl11.TabIndex = 0
        Me.LabelControl11.Text = "Người giao hàng:"
        Me.LabelControl11.Text1 = Nothing
        Me.LabelControl11.Text2 = Nothing
        'MM_frmOrder
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 661)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "MM_frmOrder"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Text = "Lệnh sản xuất"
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
        Me.pageF.ResumeLayout(False)
        CType(Me.dgcItemF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.nudFFactor1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFUMID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpTools.ResumeLayout(False)
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbTool.ResumeLayout(False)
        CType(Me.grbBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbBarcode.ResumeLayout(False)
        Me.grbBarcode.PerformLayout()
        CType(Me.txtMRID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMPID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageS.ResumeLayout(False)
        CType(Me.dgcItemS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl2.ResumeLayout(False)
        Me.JS_PanelControl2.PerformLayout()
        CType(Me.nudSFactor1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.txtMUMID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.cldOrderDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldOrderDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiClosedName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOrderID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDev.ResumeLayout(False)
        Me.pageDev.PerformLayout()
        CType(Me.chkIsDebtM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevAddr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevMobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevTel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevReceiver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevDriver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevShipper.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
