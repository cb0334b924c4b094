Partial Class FA_frmLiquidation
    Inherits Libs.JS_Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FA_frmLiquidation))
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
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
        Me.pageItem = New Welvotro.Libs.JS_XtraTabPage()
        Me.flpTools = New DevExpress.Utils.FlyoutPanel()
        Me.grbTool = New Welvotro.Libs.JS_GroupControl()
        Me.btnInvE = New Welvotro.Libs.JS_Button()
        Me.btnExcel = New Welvotro.Libs.JS_Button()
        Me.dgcDetail = New Welvotro.Libs.JS_GridControl()
        Me.dgvDetail = New Welvotro.Libs.JS_GridView()
        Me.tabCommon = New DevExpress.XtraTab.XtraTabControl()
        Me.pageGeneral = New Welvotro.Libs.JS_XtraTabPage()
        Me.chkIsTransfer = New Welvotro.Libs.JS_CheckBox()
        Me.cmbVatAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl37 = New Welvotro.Libs.JS_Label()
        Me.cmbiData = New Welvotro.Libs.JS_Combo()
        Me.txtiDataName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl41 = New Welvotro.Libs.JS_Label()
        Me.cmbProjID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl40 = New Welvotro.Libs.JS_Label()
        Me.cmbJobID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl38 = New Welvotro.Libs.JS_Label()
        Me.cmbDebtAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl36 = New Welvotro.Libs.JS_Label()
        Me.cldDebtDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.txtDebtObjName = New Welvotro.Libs.JS_TextBox()
        Me.cmbDebtObjID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl21 = New Welvotro.Libs.JS_Label()
        Me.btnRate = New Welvotro.Libs.JS_Button()
        Me.txtStaffName = New Welvotro.Libs.JS_TextBox()
        Me.txtObjectName = New Welvotro.Libs.JS_TextBox()
        Me.nudOrglRate = New Welvotro.Libs.JS_CalcEdit()
        Me.cmbOrglID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.cmbPaymentID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
        Me.cmbStaffID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.txtiAppName = New Welvotro.Libs.JS_TextBox()
        Me.btnAutoID = New Welvotro.Libs.JS_Button()
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox()
        Me.cldDocumentDate = New Welvotro.Libs.JS_DateEdit()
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
        Me.cmbObjectID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtDocumentID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.pageInv = New Welvotro.Libs.JS_XtraTabPage()
        Me.txtInvForm = New Welvotro.Libs.JS_TextBox()
        Me.JS_GroupControl2 = New Welvotro.Libs.JS_GroupControl()
        Me.txtCusItem = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl35 = New Welvotro.Libs.JS_Label()
        Me.txtCusText = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl34 = New Welvotro.Libs.JS_Label()
        Me.cmbCusNationID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl33 = New Welvotro.Libs.JS_Label()
        Me.txtCusTruck = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl32 = New Welvotro.Libs.JS_Label()
        Me.cldCusDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl31 = New Welvotro.Libs.JS_Label()
        Me.txtCusNo = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl30 = New Welvotro.Libs.JS_Label()
        Me.txtInvRemark = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl29 = New Welvotro.Libs.JS_Label()
        Me.txtInvMode = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl28 = New Welvotro.Libs.JS_Label()
        Me.txtInvBuyer = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl27 = New Welvotro.Libs.JS_Label()
        Me.txtInvCode = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl26 = New Welvotro.Libs.JS_Label()
        Me.txtInvAddr = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl25 = New Welvotro.Libs.JS_Label()
        Me.txtInvName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl24 = New Welvotro.Libs.JS_Label()
        Me.cldInvDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl20 = New Welvotro.Libs.JS_Label()
        Me.txtInvNo = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl19 = New Welvotro.Libs.JS_Label()
        Me.txtInvSeri = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl18 = New Welvotro.Libs.JS_Label()
        Me.pageDev = New Welvotro.Libs.JS_XtraTabPage()
        Me.cmbDevTruckID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl22 = New Welvotro.Libs.JS_Label()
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
        Me.pageItem.SuspendLayout()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTools.SuspendLayout()
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbTool.SuspendLayout()
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCommon.SuspendLayout()
        Me.pageGeneral.SuspendLayout()
        CType(Me.chkIsTransfer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVatAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiDataName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbProjID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbJobID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDebtAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDebtDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDebtDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDebtObjName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDebtObjID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStaffName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOrglRate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOrglID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPaymentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbStaffID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.cmbObjectID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageInv.SuspendLayout()
        CType(Me.txtInvForm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl2.SuspendLayout()
        CType(Me.txtCusItem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCusText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCusNationID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCusTruck.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldCusDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldCusDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCusNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvMode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvBuyer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvAddr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldInvDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldInvDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvSeri.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDev.SuspendLayout()
        CType(Me.cmbDevTruckID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1132, 38)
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
        ButtonImageOptions2.Image = My.Resources.Resources.up2_16x16
        Me.JS_GroupControl1.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1)})
        Me.JS_GroupControl1.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(1, 1)
        Me.JS_GroupControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Padding = New System.Windows.Forms.Padding(1)
        Me.JS_GroupControl1.Size = New System.Drawing.Size(1132, 521)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "THANH LÝ TÀI SẢN"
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
        Me.tabList.Size = New System.Drawing.Size(1126, 487)
        Me.tabList.TabIndex = 0
        Me.tabList.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageList, Me.pageDoc})
        '
        'pageList
        '
        Me.pageList.Controls.Add(Me.SplitContainerControl1)
        Me.pageList.Name = "pageList"
        Me.pageList.Padding = New System.Windows.Forms.Padding(1)
        Me.pageList.Size = New System.Drawing.Size(1120, 458)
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
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1118, 456)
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
        Me.dgcList.Size = New System.Drawing.Size(853, 456)
        Me.dgcList.TabIndex = 0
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
        Me.pageDoc.Size = New System.Drawing.Size(1120, 458)
        Me.pageDoc.Text = "Chứng từ"
        Me.pageDoc.Text1 = Nothing
        Me.pageDoc.Text2 = Nothing
        '
        'tabDetail
        '
        Me.tabDetail.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        EditorButtonImageOptions1.Location = DevExpress.XtraEditors.ImageLocation.BottomCenter
        Me.tabDetail.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Tiện ích", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "", "Tool", Nothing)})
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(1, 185)
        Me.tabDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageItem
        Me.tabDetail.Size = New System.Drawing.Size(1118, 272)
        Me.tabDetail.TabIndex = 1
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageItem})
        '
        'pageItem
        '
        Me.pageItem.Controls.Add(Me.flpTools)
        Me.pageItem.Controls.Add(Me.dgcDetail)
        Me.pageItem.Margin = New System.Windows.Forms.Padding(0)
        Me.pageItem.Name = "pageItem"
        Me.pageItem.Padding = New System.Windows.Forms.Padding(1)
        Me.pageItem.Size = New System.Drawing.Size(1112, 243)
        Me.pageItem.Text = "Tài sản"
        Me.pageItem.Text1 = Nothing
        Me.pageItem.Text2 = Nothing
        '
        'flpTools
        '
        Me.flpTools.Controls.Add(Me.grbTool)
        Me.flpTools.Location = New System.Drawing.Point(433, 4)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.TopRight
        Me.flpTools.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.Slide
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = False
        Me.flpTools.OwnerControl = Me.pageItem
        Me.flpTools.Size = New System.Drawing.Size(200, 235)
        Me.flpTools.TabIndex = 1
        '
        'grbTool
        '
        Me.grbTool.Controls.Add(Me.btnInvE)
        Me.grbTool.Controls.Add(Me.btnExcel)
        Me.grbTool.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbTool.IsCanEdit = False
        Me.grbTool.Location = New System.Drawing.Point(0, 0)
        Me.grbTool.Name = "grbTool"
        Me.grbTool.Size = New System.Drawing.Size(200, 235)
        Me.grbTool.TabIndex = 1
        Me.grbTool.Text = "Tiện ích"
        Me.grbTool.Text1 = Nothing
        Me.grbTool.Text2 = Nothing
        Me.grbTool.Value = CType(0, Byte)
        '
        'btnInvE
        '
        Me.btnInvE.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInvE.Appearance.Options.UseFont = True
        Me.btnInvE.Appearance.Options.UseTextOptions = True
        Me.btnInvE.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnInvE.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnInvE.ImageOptions.Image = CType(resources.GetObject("btnInvE.ImageOptions.Image"), System.Drawing.Image)
        Me.btnInvE.IsCanEdit = False
        Me.btnInvE.Location = New System.Drawing.Point(14, 54)
        Me.btnInvE.MenuStrip = Nothing
        Me.btnInvE.Name = "btnInvE"
        Me.btnInvE.Size = New System.Drawing.Size(173, 23)
        Me.btnInvE.TabIndex = 13
        Me.btnInvE.Text = "Hóa đơn điện tử"
        Me.btnInvE.Text1 = Nothing
        Me.btnInvE.Text2 = Nothing
        '
        'btnExcel
        '
        Me.btnExcel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnExcel.ImageOptions.Image = My.Resources.Resources.Excel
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
        'dgcDetail
        '
        Me.dgcDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcDetail.Location = New System.Drawing.Point(1, 1)
        Me.dgcDetail.MainView = Me.dgvDetail
        Me.dgcDetail.Name = "dgcDetail"
        Me.dgcDetail.Size = New System.Drawing.Size(1110, 241)
        Me.dgcDetail.TabIndex = 0
        Me.dgcDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDetail})
        '
        'dgvDetail
        '
        Me.dgvDetail.CheckSelection = Nothing
        Me.dgvDetail.ColumnCheck = CType(resources.GetObject("dgvDetail.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvDetail.GridControl = Me.dgcDetail
        Me.dgvDetail.GridID = Nothing
        Me.dgvDetail.IsCopyRight = False
        Me.dgvDetail.IsCustomSelection = False
        Me.dgvDetail.IsEnterFocus = False
        Me.dgvDetail.IsRowHeader = True
        Me.dgvDetail.MenuID = ""
        Me.dgvDetail.MouseMoving = False
        Me.dgvDetail.Name = "dgvDetail"
        Me.dgvDetail.SetFocusCol = 0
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
        Me.tabCommon.Size = New System.Drawing.Size(1118, 184)
        Me.tabCommon.TabIndex = 0
        Me.tabCommon.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGeneral, Me.pageInv, Me.pageDev})
        '
        'pageGeneral
        '
        Me.pageGeneral.Controls.Add(Me.chkIsTransfer)
        Me.pageGeneral.Controls.Add(Me.cmbVatAcctID)
        Me.pageGeneral.Controls.Add(Me.LabelControl37)
        Me.pageGeneral.Controls.Add(Me.cmbiData)
        Me.pageGeneral.Controls.Add(Me.txtiDataName)
        Me.pageGeneral.Controls.Add(Me.LabelControl41)
        Me.pageGeneral.Controls.Add(Me.cmbProjID)
        Me.pageGeneral.Controls.Add(Me.LabelControl40)
        Me.pageGeneral.Controls.Add(Me.cmbJobID)
        Me.pageGeneral.Controls.Add(Me.LabelControl38)
        Me.pageGeneral.Controls.Add(Me.cmbDebtAcctID)
        Me.pageGeneral.Controls.Add(Me.LabelControl36)
        Me.pageGeneral.Controls.Add(Me.cldDebtDate)
        Me.pageGeneral.Controls.Add(Me.LabelControl12)
        Me.pageGeneral.Controls.Add(Me.txtDebtObjName)
        Me.pageGeneral.Controls.Add(Me.cmbDebtObjID)
        Me.pageGeneral.Controls.Add(Me.LabelControl21)
        Me.pageGeneral.Controls.Add(Me.btnRate)
        Me.pageGeneral.Controls.Add(Me.txtStaffName)
        Me.pageGeneral.Controls.Add(Me.txtObjectName)
        Me.pageGeneral.Controls.Add(Me.nudOrglRate)
        Me.pageGeneral.Controls.Add(Me.cmbOrglID)
        Me.pageGeneral.Controls.Add(Me.LabelControl6)
        Me.pageGeneral.Controls.Add(Me.cmbPaymentID)
        Me.pageGeneral.Controls.Add(Me.LabelControl10)
        Me.pageGeneral.Controls.Add(Me.cmbStaffID)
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
        Me.pageGeneral.Controls.Add(Me.cmbObjectID)
        Me.pageGeneral.Controls.Add(Me.LabelControl1)
        Me.pageGeneral.Controls.Add(Me.txtDocumentID)
        Me.pageGeneral.Controls.Add(Me.lbProjectID)
        Me.pageGeneral.Margin = New System.Windows.Forms.Padding(0)
        Me.pageGeneral.Name = "pageGeneral"
        Me.pageGeneral.Padding = New System.Windows.Forms.Padding(1)
        Me.pageGeneral.Size = New System.Drawing.Size(1112, 155)
        Me.pageGeneral.Text = "Thông tin chung"
        Me.pageGeneral.Text1 = Nothing
        Me.pageGeneral.Text2 = Nothing
        '
        'chkIsTransfer
        '
        Me.chkIsTransfer.EnterMoveNextControl = True
        Me.chkIsTransfer.IsCanEdit = True
        Me.chkIsTransfer.Location = New System.Drawing.Point(813, 102)
        Me.chkIsTransfer.Name = "chkIsTransfer"
        Me.chkIsTransfer.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsTransfer.Properties.Appearance.Options.UseFont = True
        Me.chkIsTransfer.Properties.AutoHeight = False
        Me.chkIsTransfer.Properties.AutoWidth = True
        Me.chkIsTransfer.Properties.Caption = "Chuyển TSCĐ cho đơn vị phụ thuộc"
        Me.chkIsTransfer.Size = New System.Drawing.Size(219, 20)
        Me.chkIsTransfer.TabIndex = 47
        Me.chkIsTransfer.Text1 = Nothing
        Me.chkIsTransfer.Text2 = Nothing
        Me.chkIsTransfer.Value = 0
        '
        'cmbVatAcctID
        '
        Me.cmbVatAcctID.ComboID = Nothing
        Me.cmbVatAcctID.DataSource = Nothing
        Me.cmbVatAcctID.EditValue = ""
        Me.cmbVatAcctID.EnterMoveNextControl = True
        Me.cmbVatAcctID.IsCanEdit = True
        Me.cmbVatAcctID.IsMenuHide = False
        Me.cmbVatAcctID.Location = New System.Drawing.Point(709, 56)
        Me.cmbVatAcctID.MenuID = ""
        Me.cmbVatAcctID.Name = "cmbVatAcctID"
        Me.cmbVatAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbVatAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbVatAcctID.Properties.MaxLength = 5
        Me.cmbVatAcctID.Properties.NullText = ""
        Me.cmbVatAcctID.Size = New System.Drawing.Size(90, 20)
        Me.cmbVatAcctID.TabIndex = 26
        '
        'LabelControl37
        '
        Me.LabelControl37.Location = New System.Drawing.Point(630, 59)
        Me.LabelControl37.Name = "LabelControl37"
        Me.LabelControl37.Size = New System.Drawing.Size(76, 14)
        Me.LabelControl37.TabIndex = 25
        Me.LabelControl37.Text = "T.K thuế Vat:"
        Me.LabelControl37.Text1 = Nothing
        Me.LabelControl37.Text2 = Nothing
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
        Me.cmbiData.Location = New System.Drawing.Point(909, 10)
        Me.cmbiData.MenuID = ""
        Me.cmbiData.Name = "cmbiData"
        Me.cmbiData.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiData.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiData.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiData.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiData.Properties.NullText = ""
        Me.cmbiData.Size = New System.Drawing.Size(50, 20)
        Me.cmbiData.TabIndex = 34
        '
        'txtiDataName
        '
        Me.txtiDataName.EditValue = ""
        Me.txtiDataName.Enabled = False
        Me.txtiDataName.EnterMoveNextControl = True
        Me.txtiDataName.IsASCII = False
        Me.txtiDataName.IsCanEdit = False
        Me.txtiDataName.Location = New System.Drawing.Point(961, 10)
        Me.txtiDataName.Name = "txtiDataName"
        Me.txtiDataName.Properties.MaxLength = 200
        Me.txtiDataName.Size = New System.Drawing.Size(120, 20)
        Me.txtiDataName.TabIndex = 35
        '
        'LabelControl41
        '
        Me.LabelControl41.Location = New System.Drawing.Point(813, 13)
        Me.LabelControl41.Name = "LabelControl41"
        Me.LabelControl41.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl41.TabIndex = 33
        Me.LabelControl41.Text = "Lớp dữ liệu:"
        Me.LabelControl41.Text1 = Nothing
        Me.LabelControl41.Text2 = Nothing
        '
        'cmbProjID
        '
        Me.cmbProjID.ComboID = Nothing
        Me.cmbProjID.DataSource = Nothing
        Me.cmbProjID.EditValue = ""
        Me.cmbProjID.EnterMoveNextControl = True
        Me.cmbProjID.IsCanEdit = True
        Me.cmbProjID.IsMenuHide = False
        Me.cmbProjID.Location = New System.Drawing.Point(709, 79)
        Me.cmbProjID.MenuID = ""
        Me.cmbProjID.Name = "cmbProjID"
        Me.cmbProjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbProjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbProjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbProjID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbProjID.Properties.MaxLength = 5
        Me.cmbProjID.Properties.NullText = ""
        Me.cmbProjID.Size = New System.Drawing.Size(90, 20)
        Me.cmbProjID.TabIndex = 28
        '
        'LabelControl40
        '
        Me.LabelControl40.Location = New System.Drawing.Point(630, 82)
        Me.LabelControl40.Name = "LabelControl40"
        Me.LabelControl40.Size = New System.Drawing.Size(43, 14)
        Me.LabelControl40.TabIndex = 27
        Me.LabelControl40.Text = "Dựa án:"
        Me.LabelControl40.Text1 = Nothing
        Me.LabelControl40.Text2 = Nothing
        '
        'cmbJobID
        '
        Me.cmbJobID.ComboID = Nothing
        Me.cmbJobID.DataSource = Nothing
        Me.cmbJobID.EditValue = ""
        Me.cmbJobID.EnterMoveNextControl = True
        Me.cmbJobID.IsCanEdit = True
        Me.cmbJobID.IsMenuHide = False
        Me.cmbJobID.Location = New System.Drawing.Point(709, 102)
        Me.cmbJobID.MenuID = ""
        Me.cmbJobID.Name = "cmbJobID"
        Me.cmbJobID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbJobID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbJobID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbJobID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbJobID.Properties.MaxLength = 5
        Me.cmbJobID.Properties.NullText = ""
        Me.cmbJobID.Size = New System.Drawing.Size(90, 20)
        Me.cmbJobID.TabIndex = 30
        '
        'LabelControl38
        '
        Me.LabelControl38.Location = New System.Drawing.Point(630, 105)
        Me.LabelControl38.Name = "LabelControl38"
        Me.LabelControl38.Size = New System.Drawing.Size(34, 14)
        Me.LabelControl38.TabIndex = 29
        Me.LabelControl38.Text = "TTCP:"
        Me.LabelControl38.Text1 = Nothing
        Me.LabelControl38.Text2 = Nothing
        '
        'cmbDebtAcctID
        '
        Me.cmbDebtAcctID.ComboID = Nothing
        Me.cmbDebtAcctID.DataSource = Nothing
        Me.cmbDebtAcctID.EditValue = ""
        Me.cmbDebtAcctID.EnterMoveNextControl = True
        Me.cmbDebtAcctID.IsCanEdit = True
        Me.cmbDebtAcctID.IsMenuHide = False
        Me.cmbDebtAcctID.Location = New System.Drawing.Point(709, 33)
        Me.cmbDebtAcctID.MenuID = ""
        Me.cmbDebtAcctID.Name = "cmbDebtAcctID"
        Me.cmbDebtAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDebtAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDebtAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDebtAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbDebtAcctID.Properties.MaxLength = 5
        Me.cmbDebtAcctID.Properties.NullText = ""
        Me.cmbDebtAcctID.Size = New System.Drawing.Size(90, 20)
        Me.cmbDebtAcctID.TabIndex = 24
        '
        'LabelControl36
        '
        Me.LabelControl36.Location = New System.Drawing.Point(630, 36)
        Me.LabelControl36.Name = "LabelControl36"
        Me.LabelControl36.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl36.TabIndex = 23
        Me.LabelControl36.Text = "T.khoản c.nợ:"
        Me.LabelControl36.Text1 = Nothing
        Me.LabelControl36.Text2 = Nothing
        '
        'cldDebtDate
        '
        Me.cldDebtDate.EditValue = New Date(2016, 7, 20, 0, 0, 0, 0)
        Me.cldDebtDate.EnterMoveNextControl = True
        Me.cldDebtDate.IsCanEdit = True
        Me.cldDebtDate.Location = New System.Drawing.Point(517, 10)
        Me.cldDebtDate.Name = "cldDebtDate"
        Me.cldDebtDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDebtDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDebtDate.Size = New System.Drawing.Size(100, 20)
        Me.cldDebtDate.TabIndex = 6
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(429, 13)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(84, 14)
        Me.LabelControl12.TabIndex = 5
        Me.LabelControl12.Text = "Ngày tính c.nợ:"
        Me.LabelControl12.Text1 = Nothing
        Me.LabelControl12.Text2 = Nothing
        '
        'txtDebtObjName
        '
        Me.txtDebtObjName.EditValue = ""
        Me.txtDebtObjName.Enabled = False
        Me.txtDebtObjName.EnterMoveNextControl = True
        Me.txtDebtObjName.IsASCII = False
        Me.txtDebtObjName.IsCanEdit = False
        Me.txtDebtObjName.Location = New System.Drawing.Point(228, 56)
        Me.txtDebtObjName.Name = "txtDebtObjName"
        Me.txtDebtObjName.Properties.MaxLength = 200
        Me.txtDebtObjName.Size = New System.Drawing.Size(389, 20)
        Me.txtDebtObjName.TabIndex = 12
        '
        'cmbDebtObjID
        '
        Me.cmbDebtObjID.ComboID = Nothing
        Me.cmbDebtObjID.DataSource = Nothing
        Me.cmbDebtObjID.EditValue = ""
        Me.cmbDebtObjID.EnterMoveNextControl = True
        Me.cmbDebtObjID.IsCanEdit = True
        Me.cmbDebtObjID.IsMenuHide = False
        Me.cmbDebtObjID.Location = New System.Drawing.Point(103, 56)
        Me.cmbDebtObjID.MenuID = ""
        Me.cmbDebtObjID.Name = "cmbDebtObjID"
        Me.cmbDebtObjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDebtObjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDebtObjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDebtObjID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbDebtObjID.Properties.MaxLength = 20
        Me.cmbDebtObjID.Properties.NullText = ""
        Me.cmbDebtObjID.Size = New System.Drawing.Size(123, 20)
        Me.cmbDebtObjID.TabIndex = 11
        Me.cmbDebtObjID.ToolTip = "Khách hàng xuất hóa đơn"
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(14, 59)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(86, 14)
        Me.LabelControl21.TabIndex = 10
        Me.LabelControl21.Text = "Khách hàng hđ:"
        Me.LabelControl21.Text1 = Nothing
        Me.LabelControl21.Text2 = Nothing
        '
        'btnRate
        '
        Me.btnRate.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnRate.ImageOptions.Image = CType(resources.GetObject("btnRate.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRate.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnRate.IsCanEdit = False
        Me.btnRate.Location = New System.Drawing.Point(1061, 79)
        Me.btnRate.MenuStrip = Nothing
        Me.btnRate.Name = "btnRate"
        Me.btnRate.Size = New System.Drawing.Size(20, 20)
        Me.btnRate.TabIndex = 44
        Me.btnRate.TabStop = False
        Me.btnRate.Text1 = Nothing
        Me.btnRate.Text2 = Nothing
        '
        'txtStaffName
        '
        Me.txtStaffName.EditValue = ""
        Me.txtStaffName.Enabled = False
        Me.txtStaffName.EnterMoveNextControl = True
        Me.txtStaffName.IsASCII = False
        Me.txtStaffName.IsCanEdit = False
        Me.txtStaffName.Location = New System.Drawing.Point(228, 79)
        Me.txtStaffName.Name = "txtStaffName"
        Me.txtStaffName.Properties.MaxLength = 200
        Me.txtStaffName.Size = New System.Drawing.Size(195, 20)
        Me.txtStaffName.TabIndex = 15
        '
        'txtObjectName
        '
        Me.txtObjectName.EditValue = ""
        Me.txtObjectName.Enabled = False
        Me.txtObjectName.EnterMoveNextControl = True
        Me.txtObjectName.IsASCII = False
        Me.txtObjectName.IsCanEdit = False
        Me.txtObjectName.Location = New System.Drawing.Point(228, 33)
        Me.txtObjectName.Name = "txtObjectName"
        Me.txtObjectName.Properties.MaxLength = 200
        Me.txtObjectName.Size = New System.Drawing.Size(389, 20)
        Me.txtObjectName.TabIndex = 9
        '
        'nudOrglRate
        '
        Me.nudOrglRate.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudOrglRate.Enabled = False
        Me.nudOrglRate.EnterMoveNextControl = True
        Me.nudOrglRate.FormatString = "N0"
        Me.nudOrglRate.IsCanEdit = False
        Me.nudOrglRate.Location = New System.Drawing.Point(961, 79)
        Me.nudOrglRate.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudOrglRate.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudOrglRate.Name = "nudOrglRate"
        Me.nudOrglRate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudOrglRate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudOrglRate.Properties.DisplayFormat.FormatString = "N0"
        Me.nudOrglRate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOrglRate.Properties.EditFormat.FormatString = "N0"
        Me.nudOrglRate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOrglRate.Properties.ShowCloseButton = True
        Me.nudOrglRate.Size = New System.Drawing.Size(97, 20)
        Me.nudOrglRate.TabIndex = 43
        '
        'cmbOrglID
        '
        Me.cmbOrglID.ComboID = Nothing
        Me.cmbOrglID.DataSource = Nothing
        Me.cmbOrglID.EditValue = ""
        Me.cmbOrglID.Enabled = False
        Me.cmbOrglID.EnterMoveNextControl = True
        Me.cmbOrglID.IsCanEdit = True
        Me.cmbOrglID.IsMenuHide = False
        Me.cmbOrglID.Location = New System.Drawing.Point(909, 79)
        Me.cmbOrglID.MenuID = ""
        Me.cmbOrglID.Name = "cmbOrglID"
        Me.cmbOrglID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOrglID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOrglID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbOrglID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbOrglID.Properties.NullText = ""
        Me.cmbOrglID.Size = New System.Drawing.Size(50, 20)
        Me.cmbOrglID.TabIndex = 45
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(813, 82)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl6.TabIndex = 42
        Me.LabelControl6.Text = "Mã nguyên tệ:"
        Me.LabelControl6.Text1 = Nothing
        Me.LabelControl6.Text2 = Nothing
        '
        'cmbPaymentID
        '
        Me.cmbPaymentID.ComboID = Nothing
        Me.cmbPaymentID.DataSource = Nothing
        Me.cmbPaymentID.EditValue = ""
        Me.cmbPaymentID.EnterMoveNextControl = True
        Me.cmbPaymentID.IsCanEdit = True
        Me.cmbPaymentID.IsMenuHide = False
        Me.cmbPaymentID.Location = New System.Drawing.Point(517, 79)
        Me.cmbPaymentID.MenuID = ""
        Me.cmbPaymentID.Name = "cmbPaymentID"
        Me.cmbPaymentID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPaymentID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPaymentID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPaymentID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPaymentID.Properties.MaxLength = 20
        Me.cmbPaymentID.Properties.NullText = ""
        Me.cmbPaymentID.Size = New System.Drawing.Size(100, 20)
        Me.cmbPaymentID.TabIndex = 17
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(429, 82)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl10.TabIndex = 16
        Me.LabelControl10.Text = "Đ.khoản t.toán:"
        Me.LabelControl10.Text1 = Nothing
        Me.LabelControl10.Text2 = Nothing
        '
        'cmbStaffID
        '
        Me.cmbStaffID.ComboID = Nothing
        Me.cmbStaffID.DataSource = Nothing
        Me.cmbStaffID.EditValue = ""
        Me.cmbStaffID.EnterMoveNextControl = True
        Me.cmbStaffID.IsCanEdit = True
        Me.cmbStaffID.IsMenuHide = False
        Me.cmbStaffID.Location = New System.Drawing.Point(103, 79)
        Me.cmbStaffID.MenuID = ""
        Me.cmbStaffID.Name = "cmbStaffID"
        Me.cmbStaffID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStaffID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStaffID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbStaffID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbStaffID.Properties.MaxLength = 20
        Me.cmbStaffID.Properties.NullText = ""
        Me.cmbStaffID.Size = New System.Drawing.Size(123, 20)
        Me.cmbStaffID.TabIndex = 14
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(14, 82)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl5.TabIndex = 13
        Me.LabelControl5.Text = "Nhân viên BH:"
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
        Me.txtiAppName.Location = New System.Drawing.Point(961, 56)
        Me.txtiAppName.Name = "txtiAppName"
        Me.txtiAppName.Properties.MaxLength = 200
        Me.txtiAppName.Size = New System.Drawing.Size(120, 20)
        Me.txtiAppName.TabIndex = 41
        '
        'btnAutoID
        '
        Me.btnAutoID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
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
        '
        'txtMRowID
        '
        Me.txtMRowID.EditValue = ""
        Me.txtMRowID.Enabled = False
        Me.txtMRowID.EnterMoveNextControl = True
        Me.txtMRowID.IsASCII = False
        Me.txtMRowID.IsCanEdit = False
        Me.txtMRowID.Location = New System.Drawing.Point(14, 127)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.MaxLength = 15
        Me.txtMRowID.Properties.ReadOnly = True
        Me.txtMRowID.Size = New System.Drawing.Size(30, 20)
        Me.txtMRowID.TabIndex = 46
        Me.txtMRowID.TabStop = False
        '
        'cldDocumentDate
        '
        Me.cldDocumentDate.EditValue = New Date(2016, 7, 20, 0, 0, 0, 0)
        Me.cldDocumentDate.EnterMoveNextControl = True
        Me.cldDocumentDate.IsCanEdit = True
        Me.cldDocumentDate.Location = New System.Drawing.Point(323, 10)
        Me.cldDocumentDate.Name = "cldDocumentDate"
        Me.cldDocumentDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Size = New System.Drawing.Size(100, 20)
        Me.cldDocumentDate.TabIndex = 4
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(232, 13)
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
        Me.txtiClosedName.Location = New System.Drawing.Point(961, 33)
        Me.txtiClosedName.Name = "txtiClosedName"
        Me.txtiClosedName.Properties.MaxLength = 200
        Me.txtiClosedName.Size = New System.Drawing.Size(120, 20)
        Me.txtiClosedName.TabIndex = 38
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
        Me.cmbiClosed.Location = New System.Drawing.Point(909, 33)
        Me.cmbiClosed.MenuID = ""
        Me.cmbiClosed.Name = "cmbiClosed"
        Me.cmbiClosed.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiClosed.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiClosed.Properties.NullText = ""
        Me.cmbiClosed.Size = New System.Drawing.Size(50, 20)
        Me.cmbiClosed.TabIndex = 37
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(813, 59)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl8.TabIndex = 39
        Me.LabelControl8.Text = "T.trạng x.duyệt:"
        Me.LabelControl8.Text1 = Nothing
        Me.LabelControl8.Text2 = Nothing
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(813, 36)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl7.TabIndex = 36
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
        Me.cmbiApp.Location = New System.Drawing.Point(909, 56)
        Me.cmbiApp.MenuID = ""
        Me.cmbiApp.Name = "cmbiApp"
        Me.cmbiApp.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiApp.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiApp.Properties.NullText = ""
        Me.cmbiApp.Size = New System.Drawing.Size(50, 20)
        Me.cmbiApp.TabIndex = 40
        '
        'cmbBranchID
        '
        Me.cmbBranchID.ComboID = Nothing
        Me.cmbBranchID.DataSource = Nothing
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(709, 10)
        Me.cmbBranchID.MenuID = ""
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(90, 20)
        Me.cmbBranchID.TabIndex = 22
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(630, 13)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl4.TabIndex = 21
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
        Me.txtMemo1.Location = New System.Drawing.Point(103, 102)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Properties.MaxLength = 250
        Me.txtMemo1.Size = New System.Drawing.Size(514, 20)
        Me.txtMemo1.TabIndex = 19
        '
        'txtMemo2
        '
        Me.txtMemo2.EditValue = ""
        Me.txtMemo2.EnterMoveNextControl = True
        Me.txtMemo2.IsASCII = False
        Me.txtMemo2.IsCanEdit = True
        Me.txtMemo2.Location = New System.Drawing.Point(103, 125)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Properties.MaxLength = 250
        Me.txtMemo2.Size = New System.Drawing.Size(514, 20)
        Me.txtMemo2.TabIndex = 20
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(14, 106)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl2.TabIndex = 18
        Me.LabelControl2.Text = "Diễn giải:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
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
        Me.cmbObjectID.ToolTip = "Khách hàng giao dịch"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(14, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(86, 14)
        Me.LabelControl1.TabIndex = 7
        Me.LabelControl1.Text = "Khách hàng gd:"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        '
        'txtDocumentID
        '
        Me.txtDocumentID.EditValue = ""
        Me.txtDocumentID.EnterMoveNextControl = True
        Me.txtDocumentID.IsASCII = True
        Me.txtDocumentID.IsCanEdit = True
        Me.txtDocumentID.Location = New System.Drawing.Point(103, 10)
        Me.txtDocumentID.Name = "txtDocumentID"
        Me.txtDocumentID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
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
        'pageInv
        '
        Me.pageInv.Controls.Add(Me.txtInvForm)
        Me.pageInv.Controls.Add(Me.JS_GroupControl2)
        Me.pageInv.Controls.Add(Me.txtInvRemark)
        Me.pageInv.Controls.Add(Me.LabelControl29)
        Me.pageInv.Controls.Add(Me.txtInvMode)
        Me.pageInv.Controls.Add(Me.LabelControl28)
        Me.pageInv.Controls.Add(Me.txtInvBuyer)
        Me.pageInv.Controls.Add(Me.LabelControl27)
        Me.pageInv.Controls.Add(Me.txtInvCode)
        Me.pageInv.Controls.Add(Me.LabelControl26)
        Me.pageInv.Controls.Add(Me.txtInvAddr)
        Me.pageInv.Controls.Add(Me.LabelControl25)
        Me.pageInv.Controls.Add(Me.txtInvName)
        Me.pageInv.Controls.Add(Me.LabelControl24)
        Me.pageInv.Controls.Add(Me.cldInvDate)
        Me.pageInv.Controls.Add(Me.LabelControl20)
        Me.pageInv.Controls.Add(Me.txtInvNo)
        Me.pageInv.Controls.Add(Me.LabelControl19)
        Me.pageInv.Controls.Add(Me.txtInvSeri)
        Me.pageInv.Controls.Add(Me.LabelControl18)
        Me.pageInv.Name = "pageInv"
        Me.pageInv.Size = New System.Drawing.Size(1112, 155)
        Me.pageInv.Text = "Thông tin hóa đơn"
        Me.pageInv.Text1 = Nothing
        Me.pageInv.Text2 = Nothing
        '
        'txtInvForm
        '
        Me.txtInvForm.EditValue = ""
        Me.txtInvForm.EnterMoveNextControl = True
        Me.txtInvForm.IsASCII = False
        Me.txtInvForm.IsCanEdit = True
        Me.txtInvForm.Location = New System.Drawing.Point(121, 10)
        Me.txtInvForm.Name = "txtInvForm"
        Me.txtInvForm.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInvForm.Properties.MaxLength = 15
        Me.txtInvForm.Size = New System.Drawing.Size(80, 20)
        Me.txtInvForm.TabIndex = 1
        '
        'JS_GroupControl2
        '
        Me.JS_GroupControl2.Controls.Add(Me.txtCusItem)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl35)
        Me.JS_GroupControl2.Controls.Add(Me.txtCusText)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl34)
        Me.JS_GroupControl2.Controls.Add(Me.cmbCusNationID)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl33)
        Me.JS_GroupControl2.Controls.Add(Me.txtCusTruck)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl32)
        Me.JS_GroupControl2.Controls.Add(Me.cldCusDate)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl31)
        Me.JS_GroupControl2.Controls.Add(Me.txtCusNo)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl30)
        Me.JS_GroupControl2.IsCanEdit = False
        Me.JS_GroupControl2.Location = New System.Drawing.Point(616, 10)
        Me.JS_GroupControl2.Name = "JS_GroupControl2"
        Me.JS_GroupControl2.Size = New System.Drawing.Size(403, 135)
        Me.JS_GroupControl2.TabIndex = 19
        Me.JS_GroupControl2.Text = "Tờ khai hải quan:"
        Me.JS_GroupControl2.Text1 = Nothing
        Me.JS_GroupControl2.Text2 = Nothing
        Me.JS_GroupControl2.Value = CType(0, Byte)
        '
        'txtCusItem
        '
        Me.txtCusItem.EditValue = ""
        Me.txtCusItem.EnterMoveNextControl = True
        Me.txtCusItem.IsASCII = False
        Me.txtCusItem.IsCanEdit = True
        Me.txtCusItem.Location = New System.Drawing.Point(85, 96)
        Me.txtCusItem.Name = "txtCusItem"
        Me.txtCusItem.Properties.MaxLength = 100
        Me.txtCusItem.Size = New System.Drawing.Size(304, 20)
        Me.txtCusItem.TabIndex = 11
        '
        'LabelControl35
        '
        Me.LabelControl35.Location = New System.Drawing.Point(12, 99)
        Me.LabelControl35.Name = "LabelControl35"
        Me.LabelControl35.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl35.TabIndex = 10
        Me.LabelControl35.Text = "Hàng hóa:"
        Me.LabelControl35.Text1 = Nothing
        Me.LabelControl35.Text2 = Nothing
        '
        'txtCusText
        '
        Me.txtCusText.EditValue = ""
        Me.txtCusText.EnterMoveNextControl = True
        Me.txtCusText.IsASCII = False
        Me.txtCusText.IsCanEdit = True
        Me.txtCusText.Location = New System.Drawing.Point(85, 73)
        Me.txtCusText.Name = "txtCusText"
        Me.txtCusText.Properties.MaxLength = 100
        Me.txtCusText.Size = New System.Drawing.Size(304, 20)
        Me.txtCusText.TabIndex = 9
        '
        'LabelControl34
        '
        Me.LabelControl34.Location = New System.Drawing.Point(12, 76)
        Me.LabelControl34.Name = "LabelControl34"
        Me.LabelControl34.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl34.TabIndex = 8
        Me.LabelControl34.Text = "Tính chất:"
        Me.LabelControl34.Text1 = Nothing
        Me.LabelControl34.Text2 = Nothing
        '
        'cmbCusNationID
        '
        Me.cmbCusNationID.ComboID = Nothing
        Me.cmbCusNationID.DataSource = Nothing
        Me.cmbCusNationID.EditValue = ""
        Me.cmbCusNationID.EnterMoveNextControl = True
        Me.cmbCusNationID.IsCanEdit = True
        Me.cmbCusNationID.IsMenuHide = False
        Me.cmbCusNationID.Location = New System.Drawing.Point(289, 50)
        Me.cmbCusNationID.MenuID = ""
        Me.cmbCusNationID.Name = "cmbCusNationID"
        Me.cmbCusNationID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCusNationID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCusNationID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbCusNationID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbCusNationID.Properties.MaxLength = 20
        Me.cmbCusNationID.Properties.NullText = ""
        Me.cmbCusNationID.Size = New System.Drawing.Size(100, 20)
        Me.cmbCusNationID.TabIndex = 7
        Me.cmbCusNationID.ToolTip = "Khách hàng giao dịch"
        '
        'LabelControl33
        '
        Me.LabelControl33.Location = New System.Drawing.Point(191, 53)
        Me.LabelControl33.Name = "LabelControl33"
        Me.LabelControl33.Size = New System.Drawing.Size(94, 14)
        Me.LabelControl33.TabIndex = 6
        Me.LabelControl33.Text = "Nước nhập khẩu:"
        Me.LabelControl33.Text1 = Nothing
        Me.LabelControl33.Text2 = Nothing
        '
        'txtCusTruck
        '
        Me.txtCusTruck.EditValue = ""
        Me.txtCusTruck.EnterMoveNextControl = True
        Me.txtCusTruck.IsASCII = False
        Me.txtCusTruck.IsCanEdit = True
        Me.txtCusTruck.Location = New System.Drawing.Point(85, 50)
        Me.txtCusTruck.Name = "txtCusTruck"
        Me.txtCusTruck.Properties.MaxLength = 50
        Me.txtCusTruck.Size = New System.Drawing.Size(100, 20)
        Me.txtCusTruck.TabIndex = 5
        '
        'LabelControl32
        '
        Me.LabelControl32.Location = New System.Drawing.Point(12, 53)
        Me.LabelControl32.Name = "LabelControl32"
        Me.LabelControl32.Size = New System.Drawing.Size(69, 14)
        Me.LabelControl32.TabIndex = 4
        Me.LabelControl32.Text = "Vận chuyển:"
        Me.LabelControl32.Text1 = Nothing
        Me.LabelControl32.Text2 = Nothing
        '
        'cldCusDate
        '
        Me.cldCusDate.EditValue = Nothing
        Me.cldCusDate.EnterMoveNextControl = True
        Me.cldCusDate.IsCanEdit = True
        Me.cldCusDate.Location = New System.Drawing.Point(289, 27)
        Me.cldCusDate.Name = "cldCusDate"
        Me.cldCusDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldCusDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldCusDate.Size = New System.Drawing.Size(100, 20)
        Me.cldCusDate.TabIndex = 3
        '
        'LabelControl31
        '
        Me.LabelControl31.Location = New System.Drawing.Point(191, 30)
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl31.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl31.TabIndex = 2
        Me.LabelControl31.Text = "Ngày khai HQ:"
        Me.LabelControl31.Text1 = Nothing
        Me.LabelControl31.Text2 = Nothing
        '
        'txtCusNo
        '
        Me.txtCusNo.EditValue = ""
        Me.txtCusNo.EnterMoveNextControl = True
        Me.txtCusNo.IsASCII = False
        Me.txtCusNo.IsCanEdit = True
        Me.txtCusNo.Location = New System.Drawing.Point(85, 27)
        Me.txtCusNo.Name = "txtCusNo"
        Me.txtCusNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCusNo.Properties.MaxLength = 15
        Me.txtCusNo.Size = New System.Drawing.Size(100, 20)
        Me.txtCusNo.TabIndex = 1
        '
        'LabelControl30
        '
        Me.LabelControl30.Location = New System.Drawing.Point(12, 30)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Size = New System.Drawing.Size(60, 14)
        Me.LabelControl30.TabIndex = 0
        Me.LabelControl30.Text = "Số tài khai:"
        Me.LabelControl30.Text1 = Nothing
        Me.LabelControl30.Text2 = Nothing
        '
        'txtInvRemark
        '
        Me.txtInvRemark.EditValue = ""
        Me.txtInvRemark.EnterMoveNextControl = True
        Me.txtInvRemark.IsASCII = False
        Me.txtInvRemark.IsCanEdit = True
        Me.txtInvRemark.Location = New System.Drawing.Point(121, 102)
        Me.txtInvRemark.Name = "txtInvRemark"
        Me.txtInvRemark.Properties.MaxLength = 250
        Me.txtInvRemark.Size = New System.Drawing.Size(483, 20)
        Me.txtInvRemark.TabIndex = 18
        '
        'LabelControl29
        '
        Me.LabelControl29.Location = New System.Drawing.Point(16, 105)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(102, 14)
        Me.LabelControl29.TabIndex = 17
        Me.LabelControl29.Text = "Mặt hàng, dịch vụ:"
        Me.LabelControl29.Text1 = Nothing
        Me.LabelControl29.Text2 = Nothing
        '
        'txtInvMode
        '
        Me.txtInvMode.EditValue = ""
        Me.txtInvMode.EnterMoveNextControl = True
        Me.txtInvMode.IsASCII = False
        Me.txtInvMode.IsCanEdit = True
        Me.txtInvMode.Location = New System.Drawing.Point(504, 79)
        Me.txtInvMode.Name = "txtInvMode"
        Me.txtInvMode.Properties.MaxLength = 50
        Me.txtInvMode.Size = New System.Drawing.Size(100, 20)
        Me.txtInvMode.TabIndex = 16
        '
        'LabelControl28
        '
        Me.LabelControl28.Location = New System.Drawing.Point(422, 82)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl28.TabIndex = 15
        Me.LabelControl28.Text = "H.thức t.toán:"
        Me.LabelControl28.Text1 = Nothing
        Me.LabelControl28.Text2 = Nothing
        '
        'txtInvBuyer
        '
        Me.txtInvBuyer.EditValue = ""
        Me.txtInvBuyer.EnterMoveNextControl = True
        Me.txtInvBuyer.IsASCII = False
        Me.txtInvBuyer.IsCanEdit = True
        Me.txtInvBuyer.Location = New System.Drawing.Point(121, 79)
        Me.txtInvBuyer.Name = "txtInvBuyer"
        Me.txtInvBuyer.Properties.MaxLength = 100
        Me.txtInvBuyer.Size = New System.Drawing.Size(295, 20)
        Me.txtInvBuyer.TabIndex = 14
        '
        'LabelControl27
        '
        Me.LabelControl27.Location = New System.Drawing.Point(14, 82)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(94, 14)
        Me.LabelControl27.TabIndex = 13
        Me.LabelControl27.Text = "Người mua hàng:"
        Me.LabelControl27.Text1 = Nothing
        Me.LabelControl27.Text2 = Nothing
        '
        'txtInvCode
        '
        Me.txtInvCode.EditValue = ""
        Me.txtInvCode.EnterMoveNextControl = True
        Me.txtInvCode.IsASCII = False
        Me.txtInvCode.IsCanEdit = True
        Me.txtInvCode.Location = New System.Drawing.Point(462, 33)
        Me.txtInvCode.Name = "txtInvCode"
        Me.txtInvCode.Properties.MaxLength = 15
        Me.txtInvCode.Size = New System.Drawing.Size(142, 20)
        Me.txtInvCode.TabIndex = 10
        '
        'LabelControl26
        '
        Me.LabelControl26.Location = New System.Drawing.Point(422, 36)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(28, 14)
        Me.LabelControl26.TabIndex = 9
        Me.LabelControl26.Text = "MST:"
        Me.LabelControl26.Text1 = Nothing
        Me.LabelControl26.Text2 = Nothing
        '
        'txtInvAddr
        '
        Me.txtInvAddr.EditValue = ""
        Me.txtInvAddr.EnterMoveNextControl = True
        Me.txtInvAddr.IsASCII = False
        Me.txtInvAddr.IsCanEdit = True
        Me.txtInvAddr.Location = New System.Drawing.Point(121, 56)
        Me.txtInvAddr.Name = "txtInvAddr"
        Me.txtInvAddr.Properties.MaxLength = 250
        Me.txtInvAddr.Size = New System.Drawing.Size(483, 20)
        Me.txtInvAddr.TabIndex = 12
        '
        'LabelControl25
        '
        Me.LabelControl25.Location = New System.Drawing.Point(14, 59)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl25.TabIndex = 11
        Me.LabelControl25.Text = "Địa chỉ:"
        Me.LabelControl25.Text1 = Nothing
        Me.LabelControl25.Text2 = Nothing
        '
        'txtInvName
        '
        Me.txtInvName.EditValue = ""
        Me.txtInvName.EnterMoveNextControl = True
        Me.txtInvName.IsASCII = False
        Me.txtInvName.IsCanEdit = True
        Me.txtInvName.Location = New System.Drawing.Point(121, 33)
        Me.txtInvName.Name = "txtInvName"
        Me.txtInvName.Properties.MaxLength = 250
        Me.txtInvName.Size = New System.Drawing.Size(295, 20)
        Me.txtInvName.TabIndex = 8
        '
        'LabelControl24
        '
        Me.LabelControl24.Location = New System.Drawing.Point(14, 36)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(96, 14)
        Me.LabelControl24.TabIndex = 7
        Me.LabelControl24.Text = "Đơn vị mua hàng:"
        Me.LabelControl24.Text1 = Nothing
        Me.LabelControl24.Text2 = Nothing
        '
        'cldInvDate
        '
        Me.cldInvDate.EditValue = Nothing
        Me.cldInvDate.EnterMoveNextControl = True
        Me.cldInvDate.IsCanEdit = True
        Me.cldInvDate.Location = New System.Drawing.Point(514, 10)
        Me.cldInvDate.Name = "cldInvDate"
        Me.cldInvDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldInvDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldInvDate.Size = New System.Drawing.Size(90, 20)
        Me.cldInvDate.TabIndex = 6
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(422, 13)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl20.TabIndex = 5
        Me.LabelControl20.Text = "Ngày hóa đơn:"
        Me.LabelControl20.Text1 = Nothing
        Me.LabelControl20.Text2 = Nothing
        '
        'txtInvNo
        '
        Me.txtInvNo.EditValue = ""
        Me.txtInvNo.EnterMoveNextControl = True
        Me.txtInvNo.IsASCII = False
        Me.txtInvNo.IsCanEdit = True
        Me.txtInvNo.Location = New System.Drawing.Point(336, 10)
        Me.txtInvNo.Name = "txtInvNo"
        Me.txtInvNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInvNo.Properties.MaxLength = 15
        Me.txtInvNo.Size = New System.Drawing.Size(80, 20)
        Me.txtInvNo.TabIndex = 4
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(263, 13)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(67, 14)
        Me.LabelControl19.TabIndex = 3
        Me.LabelControl19.Text = "Số hóa đơn:"
        Me.LabelControl19.Text1 = Nothing
        Me.LabelControl19.Text2 = Nothing
        '
        'txtInvSeri
        '
        Me.txtInvSeri.EditValue = ""
        Me.txtInvSeri.EnterMoveNextControl = True
        Me.txtInvSeri.IsASCII = False
        Me.txtInvSeri.IsCanEdit = True
        Me.txtInvSeri.Location = New System.Drawing.Point(207, 10)
        Me.txtInvSeri.Name = "txtInvSeri"
        Me.txtInvSeri.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInvSeri.Properties.MaxLength = 15
        Me.txtInvSeri.Size = New System.Drawing.Size(50, 20)
        Me.txtInvSeri.TabIndex = 2
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(14, 13)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(105, 14)
        Me.LabelControl18.TabIndex = 0
        Me.LabelControl18.Text = "Mẫu-ký hiệu h.đơn:"
        Me.LabelControl18.Text1 = Nothing
        Me.LabelControl18.Text2 = Nothing
        '
        'pageDev
        '
        Me.pageDev.Controls.Add(Me.cmbDevTruckID)
        Me.pageDev.Controls.Add(Me.LabelControl22)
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
        Me.pageDev.Size = New System.Drawing.Size(1112, 155)
        Me.pageDev.Text = "Thông tin giao nhận"
        Me.pageDev.Text1 = Nothing
        Me.pageDev.Text2 = Nothing
        '
        'cmbDevTruckID
        '
        Me.cmbDevTruckID.ComboID = Nothing
        Me.cmbDevTruckID.DataSource = Nothing
        Me.cmbDevTruckID.EditValue = ""
        Me.cmbDevTruckID.EnterMoveNextControl = True
        Me.cmbDevTruckID.IsCanEdit = True
        Me.cmbDevTruckID.IsMenuHide = False
        Me.cmbDevTruckID.Location = New System.Drawing.Point(116, 10)
        Me.cmbDevTruckID.MenuID = ""
        Me.cmbDevTruckID.Name = "cmbDevTruckID"
        Me.cmbDevTruckID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDevTruckID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDevTruckID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDevTruckID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbDevTruckID.Properties.MaxLength = 20
        Me.cmbDevTruckID.Properties.NullText = ""
        Me.cmbDevTruckID.Size = New System.Drawing.Size(100, 20)
        Me.cmbDevTruckID.TabIndex = 1
        Me.cmbDevTruckID.ToolTip = "Khách hàng giao dịch"
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(14, 13)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl22.TabIndex = 0
        Me.LabelControl22.Text = "Phương tiện VC:"
        Me.LabelControl22.Text1 = Nothing
        Me.LabelControl22.Text2 = Nothing
        '
        'txtDevAddr
        '
        Me.txtDevAddr.Location = New System.Drawing.Point(307, 33)
        Me.txtDevAddr.Name = "txtDevAddr"
        Me.txtDevAddr.Size = New System.Drawing.Size(270, 112)
        Me.txtDevAddr.TabIndex = 13
        '
        'txtDevMobile
        '
        Me.txtDevMobile.EditValue = ""
        Me.txtDevMobile.EnterMoveNextControl = True
        Me.txtDevMobile.IsASCII = False
        Me.txtDevMobile.IsCanEdit = True
        Me.txtDevMobile.Location = New System.Drawing.Point(116, 125)
        Me.txtDevMobile.Name = "txtDevMobile"
        Me.txtDevMobile.Properties.MaxLength = 15
        Me.txtDevMobile.Size = New System.Drawing.Size(177, 20)
        Me.txtDevMobile.TabIndex = 11
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(14, 128)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl17.TabIndex = 10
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
        Me.txtDevTel.Location = New System.Drawing.Point(116, 102)
        Me.txtDevTel.Name = "txtDevTel"
        Me.txtDevTel.Properties.MaxLength = 15
        Me.txtDevTel.Size = New System.Drawing.Size(177, 20)
        Me.txtDevTel.TabIndex = 9
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(14, 105)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl16.TabIndex = 8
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
        Me.txtDevReceiver.Location = New System.Drawing.Point(116, 56)
        Me.txtDevReceiver.Name = "txtDevReceiver"
        Me.txtDevReceiver.Properties.MaxLength = 15
        Me.txtDevReceiver.Size = New System.Drawing.Size(177, 20)
        Me.txtDevReceiver.TabIndex = 5
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(14, 59)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(98, 14)
        Me.LabelControl15.TabIndex = 4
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
        Me.txtDevDriver.Location = New System.Drawing.Point(116, 79)
        Me.txtDevDriver.Name = "txtDevDriver"
        Me.txtDevDriver.Properties.MaxLength = 15
        Me.txtDevDriver.Size = New System.Drawing.Size(177, 20)
        Me.txtDevDriver.TabIndex = 7
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(14, 82)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(73, 14)
        Me.LabelControl14.TabIndex = 6
        Me.LabelControl14.Text = "Họ tên lái xe:"
        Me.LabelControl14.Text1 = Nothing
        Me.LabelControl14.Text2 = Nothing
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(307, 13)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(96, 14)
        Me.LabelControl13.TabIndex = 12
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
        Me.txtDevShipper.Location = New System.Drawing.Point(116, 33)
        Me.txtDevShipper.Name = "txtDevShipper"
        Me.txtDevShipper.Properties.MaxLength = 15
        Me.txtDevShipper.Size = New System.Drawing.Size(177, 20)
        Me.txtDevShipper.TabIndex = 3
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(14, 36)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(93, 14)
        Me.LabelControl11.TabIndex = 2
        Me.LabelControl11.Text = "Người giao hàng:"
        Me.LabelControl11.Text1 = Nothing
        Me.LabelControl11.Text2 = Nothing
        '
        'FA_frmLiquidation
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1134, 561)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "FA_frmLiquidation"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Text = "Thanh lý tài sản"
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
        Me.pageItem.ResumeLayout(False)
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpTools.ResumeLayout(False)
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbTool.ResumeLayout(False)
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCommon.ResumeLayout(False)
        Me.pageGeneral.ResumeLayout(False)
        Me.pageGeneral.PerformLayout()
        CType(Me.chkIsTransfer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVatAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiDataName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbProjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbJobID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDebtAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDebtDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDebtDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDebtObjName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDebtObjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStaffName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOrglRate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbOrglID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPaymentID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbStaffID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.cmbObjectID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageInv.ResumeLayout(False)
        Me.pageInv.PerformLayout()
        CType(Me.txtInvForm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl2.ResumeLayout(False)
        Me.JS_GroupControl2.PerformLayout()
        CType(Me.txtCusItem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCusText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCusNationID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCusTruck.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldCusDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldCusDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCusNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvMode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvBuyer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvAddr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldInvDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldInvDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvSeri.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDev.ResumeLayout(False)
        Me.pageDev.PerformLayout()
        CType(Me.cmbDevTruckID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevAddr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevMobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevTel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevReceiver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevDriver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevShipper.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
