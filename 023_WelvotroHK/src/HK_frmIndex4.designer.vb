<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HK_frmIndex4
    Inherits Libs.JS_Form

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
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HK_frmIndex4))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.page1 = New DevExpress.XtraTab.XtraTabPage()
        Me.txtMultiRule = New Welvotro.Libs.JS_TextBox()
        Me.cmbMultiRule = New Welvotro.Libs.JS_Combo()
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.btnValue = New Welvotro.Libs.JS_Button()
        Me.txtValueRule = New Welvotro.Libs.JS_TextBox()
        Me.cmbValueRule = New Welvotro.Libs.JS_Combo()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.cmbIndex3ID = New Welvotro.Libs.JS_Combo()
        Me.btnScore = New Welvotro.Libs.JS_Button()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.txtIndex3Name = New Welvotro.Libs.JS_TextBox()
        Me.txtIndex4ID = New Welvotro.Libs.JS_TextBox()
        Me.txtScoreRule = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtTrend = New Welvotro.Libs.JS_TextBox()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.txtPeriodic = New Welvotro.Libs.JS_TextBox()
        Me.txtIndex4Name1 = New Welvotro.Libs.JS_TextBox()
        Me.cmbScoreRule = New Welvotro.Libs.JS_Combo()
        Me.txtIndex4Name2 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.btnID = New Welvotro.Libs.JS_Button()
        Me.cmbTrend = New Welvotro.Libs.JS_Combo()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.cmbPeriodic = New Welvotro.Libs.JS_Combo()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtUMName = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.page2 = New DevExpress.XtraTab.XtraTabPage()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.txtRemark = New Welvotro.Libs.JS_MemoText()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvDetail = New Welvotro.Libs.JS_GridView()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.page1.SuspendLayout()
        CType(Me.txtMultiRule.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbMultiRule.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtValueRule.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbValueRule.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbIndex3ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIndex3Name.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIndex4ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtScoreRule.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTrend.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPeriodic.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIndex4Name1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbScoreRule.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIndex4Name2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTrend.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPeriodic.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page2.SuspendLayout()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1_Container.Location = New System.Drawing.Point(5, 23)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(271, 702)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(271, 702)
        Me.JS_FindBar1.TabIndex = 0
        '
        'grbList
        '
        Me.grbList.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbList.AppearanceCaption.Options.UseFont = True
        Me.grbList.CaptionImageOptions.Image = My.Resources.Resources.right_16x16
        Me.grbList.Controls.Add(Me.dgcList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        Me.grbList.Controls.Add(Me.XtraTabControl1)
        ButtonImageOptions1.Image = My.Resources.Resources.left_16x16
        ButtonImageOptions2.Image = My.Resources.Resources.up2_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(1070, 729)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "CHỈ TIÊU ĐO LƯỜNG"
        Me.grbList.Value = CType(0, Byte)
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.XtraTabControl1.Location = New System.Drawing.Point(2, 30)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.page1
        Me.XtraTabControl1.Size = New System.Drawing.Size(1066, 172)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.page1, Me.page2})
        '
        'page1
        '
        Me.page1.Controls.Add(Me.txtMultiRule)
        Me.page1.Controls.Add(Me.cmbMultiRule)
        Me.page1.Controls.Add(Me.JS_Label8)
        Me.page1.Controls.Add(Me.btnValue)
        Me.page1.Controls.Add(Me.txtValueRule)
        Me.page1.Controls.Add(Me.cmbValueRule)
        Me.page1.Controls.Add(Me.JS_Label5)
        Me.page1.Controls.Add(Me.cmbIndex3ID)
        Me.page1.Controls.Add(Me.btnScore)
        Me.page1.Controls.Add(Me.lbProjectID)
        Me.page1.Controls.Add(Me.txtIndex3Name)
        Me.page1.Controls.Add(Me.txtIndex4ID)
        Me.page1.Controls.Add(Me.txtScoreRule)
        Me.page1.Controls.Add(Me.LabelControl1)
        Me.page1.Controls.Add(Me.txtTrend)
        Me.page1.Controls.Add(Me.chkIsLocked)
        Me.page1.Controls.Add(Me.txtPeriodic)
        Me.page1.Controls.Add(Me.txtIndex4Name1)
        Me.page1.Controls.Add(Me.cmbScoreRule)
        Me.page1.Controls.Add(Me.txtIndex4Name2)
        Me.page1.Controls.Add(Me.JS_Label7)
        Me.page1.Controls.Add(Me.btnID)
        Me.page1.Controls.Add(Me.cmbTrend)
        Me.page1.Controls.Add(Me.JS_Label1)
        Me.page1.Controls.Add(Me.cmbPeriodic)
        Me.page1.Controls.Add(Me.JS_Label2)
        Me.page1.Controls.Add(Me.txtUMName)
        Me.page1.Controls.Add(Me.JS_Label3)
        Me.page1.Controls.Add(Me.JS_Label4)
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(1060, 143)
        Me.page1.Text = "Thông tin chung"
        '
        'txtMultiRule
        '
        Me.txtMultiRule.EditValue = ""
        Me.txtMultiRule.Enabled = False
        Me.txtMultiRule.EnterMoveNextControl = True
        Me.txtMultiRule.IsASCII = False
        Me.txtMultiRule.IsCanEdit = False
        Me.txtMultiRule.Location = New System.Drawing.Point(585, 61)
        Me.txtMultiRule.Name = "txtMultiRule"
        Me.txtMultiRule.Size = New System.Drawing.Size(175, 20)
        Me.txtMultiRule.TabIndex = 20
        '
        'cmbMultiRule
        '
        Me.cmbMultiRule.ComboID = ""
        Me.cmbMultiRule.DataSource = Nothing
        Me.cmbMultiRule.EditValue = ""
        Me.cmbMultiRule.EnterMoveNextControl = True
        Me.cmbMultiRule.IsCanEdit = True
        Me.cmbMultiRule.IsMenuHide = False
        Me.cmbMultiRule.Location = New System.Drawing.Point(529, 61)
        Me.cmbMultiRule.MenuID = ""
        Me.cmbMultiRule.Name = "cmbMultiRule"
        Me.cmbMultiRule.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbMultiRule.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbMultiRule.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbMultiRule.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMultiRule.Properties.Appearance.Options.UseFont = True
        Me.cmbMultiRule.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbMultiRule.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbMultiRule.Properties.DropDownRows = 10
        Me.cmbMultiRule.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbMultiRule.Size = New System.Drawing.Size(50, 20)
        Me.cmbMultiRule.TabIndex = 19
        Me.cmbMultiRule.ToolTip = "Cách tính giá trị, cho mục tiêu thống kê nhiều lần, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "hoặc cho bảng mục tiêu tổng."
        '
        'JS_Label8
        '
        Me.JS_Label8.Location = New System.Drawing.Point(422, 64)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(92, 14)
        Me.JS_Label8.TabIndex = 18
        Me.JS_Label8.Text = "C.thức tính t.kê:"
        '
        'btnValue
        '
        Me.btnValue.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnValue.ImageOptions.Image = CType(resources.GetObject("btnValue.ImageOptions.Image"), System.Drawing.Image)
        Me.btnValue.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnValue.IsCanEdit = False
        Me.btnValue.Location = New System.Drawing.Point(740, 85)
        Me.btnValue.MenuStrip = Nothing
        Me.btnValue.Name = "btnValue"
        Me.btnValue.Size = New System.Drawing.Size(20, 20)
        Me.btnValue.TabIndex = 27
        Me.btnValue.TabStop = False
        '
        'txtValueRule
        '
        Me.txtValueRule.EditValue = ""
        Me.txtValueRule.Enabled = False
        Me.txtValueRule.EnterMoveNextControl = True
        Me.txtValueRule.IsASCII = False
        Me.txtValueRule.IsCanEdit = False
        Me.txtValueRule.Location = New System.Drawing.Point(585, 85)
        Me.txtValueRule.Name = "txtValueRule"
        Me.txtValueRule.Size = New System.Drawing.Size(149, 20)
        Me.txtValueRule.TabIndex = 23
        '
        'cmbValueRule
        '
        Me.cmbValueRule.ComboID = ""
        Me.cmbValueRule.DataSource = Nothing
        Me.cmbValueRule.EditValue = ""
        Me.cmbValueRule.EnterMoveNextControl = True
        Me.cmbValueRule.IsCanEdit = True
        Me.cmbValueRule.IsMenuHide = False
        Me.cmbValueRule.Location = New System.Drawing.Point(529, 85)
        Me.cmbValueRule.MenuID = ""
        Me.cmbValueRule.Name = "cmbValueRule"
        Me.cmbValueRule.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbValueRule.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbValueRule.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbValueRule.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbValueRule.Properties.Appearance.Options.UseFont = True
        Me.cmbValueRule.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbValueRule.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbValueRule.Properties.DropDownRows = 10
        Me.cmbValueRule.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbValueRule.Size = New System.Drawing.Size(50, 20)
        Me.cmbValueRule.TabIndex = 22
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(422, 88)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(89, 14)
        Me.JS_Label5.TabIndex = 21
        Me.JS_Label5.Text = "Cách tính giá trị:"
        '
        'cmbIndex3ID
        '
        Me.cmbIndex3ID.ComboID = ""
        Me.cmbIndex3ID.DataSource = Nothing
        Me.cmbIndex3ID.EditValue = ""
        Me.cmbIndex3ID.EnterMoveNextControl = True
        Me.cmbIndex3ID.IsCanEdit = True
        Me.cmbIndex3ID.IsMenuHide = False
        Me.cmbIndex3ID.Location = New System.Drawing.Point(100, 84)
        Me.cmbIndex3ID.MenuID = ""
        Me.cmbIndex3ID.Name = "cmbIndex3ID"
        Me.cmbIndex3ID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbIndex3ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbIndex3ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbIndex3ID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIndex3ID.Properties.Appearance.Options.UseFont = True
        Me.cmbIndex3ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbIndex3ID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbIndex3ID.Properties.DropDownRows = 10
        Me.cmbIndex3ID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbIndex3ID.Size = New System.Drawing.Size(91, 20)
        Me.cmbIndex3ID.TabIndex = 10
        '
        'btnScore
        '
        Me.btnScore.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnScore.ImageOptions.Image = CType(resources.GetObject("btnScore.ImageOptions.Image"), System.Drawing.Image)
        Me.btnScore.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnScore.IsCanEdit = False
        Me.btnScore.Location = New System.Drawing.Point(740, 108)
        Me.btnScore.MenuStrip = Nothing
        Me.btnScore.Name = "btnScore"
        Me.btnScore.Size = New System.Drawing.Size(20, 20)
        Me.btnScore.TabIndex = 28
        Me.btnScore.TabStop = False
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(15, 18)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(63, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Mã chỉ tiêu:"
        '
        'txtIndex3Name
        '
        Me.txtIndex3Name.EditValue = ""
        Me.txtIndex3Name.Enabled = False
        Me.txtIndex3Name.EnterMoveNextControl = True
        Me.txtIndex3Name.IsASCII = False
        Me.txtIndex3Name.IsCanEdit = False
        Me.txtIndex3Name.Location = New System.Drawing.Point(197, 84)
        Me.txtIndex3Name.Name = "txtIndex3Name"
        Me.txtIndex3Name.Properties.MaxLength = 20
        Me.txtIndex3Name.Size = New System.Drawing.Size(219, 20)
        Me.txtIndex3Name.TabIndex = 11
        '
        'txtIndex4ID
        '
        Me.txtIndex4ID.EditValue = ""
        Me.txtIndex4ID.EnterMoveNextControl = True
        Me.txtIndex4ID.IsASCII = True
        Me.txtIndex4ID.IsCanEdit = True
        Me.txtIndex4ID.Location = New System.Drawing.Point(91, 15)
        Me.txtIndex4ID.Name = "txtIndex4ID"
        Me.txtIndex4ID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtIndex4ID.Properties.MaxLength = 10
        Me.txtIndex4ID.Size = New System.Drawing.Size(100, 20)
        Me.txtIndex4ID.TabIndex = 1
        '
        'txtScoreRule
        '
        Me.txtScoreRule.EditValue = ""
        Me.txtScoreRule.Enabled = False
        Me.txtScoreRule.EnterMoveNextControl = True
        Me.txtScoreRule.IsASCII = False
        Me.txtScoreRule.IsCanEdit = False
        Me.txtScoreRule.Location = New System.Drawing.Point(585, 108)
        Me.txtScoreRule.Name = "txtScoreRule"
        Me.txtScoreRule.Size = New System.Drawing.Size(149, 20)
        Me.txtScoreRule.TabIndex = 26
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 41)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(70, 14)
        Me.LabelControl1.TabIndex = 6
        Me.LabelControl1.Text = "Tên chỉ tiêu:"
        '
        'txtTrend
        '
        Me.txtTrend.EditValue = ""
        Me.txtTrend.Enabled = False
        Me.txtTrend.EnterMoveNextControl = True
        Me.txtTrend.IsASCII = False
        Me.txtTrend.IsCanEdit = False
        Me.txtTrend.Location = New System.Drawing.Point(585, 38)
        Me.txtTrend.Name = "txtTrend"
        Me.txtTrend.Size = New System.Drawing.Size(175, 20)
        Me.txtTrend.TabIndex = 17
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(367, 15)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(49, 20)
        Me.chkIsLocked.TabIndex = 5
        Me.chkIsLocked.Value = 0
        '
        'txtPeriodic
        '
        Me.txtPeriodic.EditValue = ""
        Me.txtPeriodic.Enabled = False
        Me.txtPeriodic.EnterMoveNextControl = True
        Me.txtPeriodic.IsASCII = False
        Me.txtPeriodic.IsCanEdit = False
        Me.txtPeriodic.Location = New System.Drawing.Point(585, 15)
        Me.txtPeriodic.Name = "txtPeriodic"
        Me.txtPeriodic.Size = New System.Drawing.Size(175, 20)
        Me.txtPeriodic.TabIndex = 14
        '
        'txtIndex4Name1
        '
        Me.txtIndex4Name1.EditValue = ""
        Me.txtIndex4Name1.EnterMoveNextControl = True
        Me.txtIndex4Name1.IsASCII = False
        Me.txtIndex4Name1.IsCanEdit = True
        Me.txtIndex4Name1.Location = New System.Drawing.Point(91, 38)
        Me.txtIndex4Name1.Name = "txtIndex4Name1"
        Me.txtIndex4Name1.Properties.MaxLength = 250
        Me.txtIndex4Name1.Size = New System.Drawing.Size(325, 20)
        Me.txtIndex4Name1.TabIndex = 7
        '
        'cmbScoreRule
        '
        Me.cmbScoreRule.ComboID = ""
        Me.cmbScoreRule.DataSource = Nothing
        Me.cmbScoreRule.EditValue = ""
        Me.cmbScoreRule.EnterMoveNextControl = True
        Me.cmbScoreRule.IsCanEdit = True
        Me.cmbScoreRule.IsMenuHide = False
        Me.cmbScoreRule.Location = New System.Drawing.Point(529, 108)
        Me.cmbScoreRule.MenuID = ""
        Me.cmbScoreRule.Name = "cmbScoreRule"
        Me.cmbScoreRule.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbScoreRule.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbScoreRule.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbScoreRule.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbScoreRule.Properties.Appearance.Options.UseFont = True
        Me.cmbScoreRule.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbScoreRule.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbScoreRule.Properties.DropDownRows = 10
        Me.cmbScoreRule.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbScoreRule.Size = New System.Drawing.Size(50, 20)
        Me.cmbScoreRule.TabIndex = 25
        Me.cmbScoreRule.ToolTip = "Chỉ số:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Điểm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Tỉ lệ %"
        '
        'txtIndex4Name2
        '
        Me.txtIndex4Name2.EditValue = ""
        Me.txtIndex4Name2.EnterMoveNextControl = True
        Me.txtIndex4Name2.IsASCII = False
        Me.txtIndex4Name2.IsCanEdit = True
        Me.txtIndex4Name2.Location = New System.Drawing.Point(91, 61)
        Me.txtIndex4Name2.Name = "txtIndex4Name2"
        Me.txtIndex4Name2.Properties.MaxLength = 250
        Me.txtIndex4Name2.Size = New System.Drawing.Size(325, 20)
        Me.txtIndex4Name2.TabIndex = 8
        '
        'JS_Label7
        '
        Me.JS_Label7.Location = New System.Drawing.Point(422, 111)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(90, 14)
        Me.JS_Label7.TabIndex = 24
        Me.JS_Label7.Text = "Cách tính chỉ số:"
        '
        'btnID
        '
        Me.btnID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnID.ImageOptions.Image = CType(resources.GetObject("btnID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnID.IsCanEdit = False
        Me.btnID.Location = New System.Drawing.Point(194, 15)
        Me.btnID.MenuStrip = Nothing
        Me.btnID.Name = "btnID"
        Me.btnID.Size = New System.Drawing.Size(20, 20)
        Me.btnID.TabIndex = 2
        Me.btnID.TabStop = False
        '
        'cmbTrend
        '
        Me.cmbTrend.ComboID = ""
        Me.cmbTrend.DataSource = Nothing
        Me.cmbTrend.EditValue = ""
        Me.cmbTrend.EnterMoveNextControl = True
        Me.cmbTrend.IsCanEdit = True
        Me.cmbTrend.IsMenuHide = False
        Me.cmbTrend.Location = New System.Drawing.Point(529, 38)
        Me.cmbTrend.MenuID = ""
        Me.cmbTrend.Name = "cmbTrend"
        Me.cmbTrend.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbTrend.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbTrend.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbTrend.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTrend.Properties.Appearance.Options.UseFont = True
        Me.cmbTrend.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbTrend.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbTrend.Properties.DropDownRows = 10
        Me.cmbTrend.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbTrend.Size = New System.Drawing.Size(50, 20)
        Me.cmbTrend.TabIndex = 16
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(15, 87)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(79, 14)
        Me.JS_Label1.TabIndex = 9
        Me.JS_Label1.Text = "Chỉ tiêu cấp 3:"
        '
        'cmbPeriodic
        '
        Me.cmbPeriodic.ComboID = ""
        Me.cmbPeriodic.DataSource = Nothing
        Me.cmbPeriodic.EditValue = ""
        Me.cmbPeriodic.EnterMoveNextControl = True
        Me.cmbPeriodic.IsCanEdit = True
        Me.cmbPeriodic.IsMenuHide = False
        Me.cmbPeriodic.Location = New System.Drawing.Point(529, 15)
        Me.cmbPeriodic.MenuID = ""
        Me.cmbPeriodic.Name = "cmbPeriodic"
        Me.cmbPeriodic.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbPeriodic.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodic.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodic.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPeriodic.Properties.Appearance.Options.UseFont = True
        Me.cmbPeriodic.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPeriodic.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbPeriodic.Properties.DropDownRows = 10
        Me.cmbPeriodic.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbPeriodic.Size = New System.Drawing.Size(50, 20)
        Me.cmbPeriodic.TabIndex = 13
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(220, 18)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(63, 14)
        Me.JS_Label2.TabIndex = 3
        Me.JS_Label2.Text = "Đơn vị tính:"
        '
        'txtUMName
        '
        Me.txtUMName.EditValue = ""
        Me.txtUMName.EnterMoveNextControl = True
        Me.txtUMName.IsASCII = False
        Me.txtUMName.IsCanEdit = True
        Me.txtUMName.Location = New System.Drawing.Point(286, 15)
        Me.txtUMName.Name = "txtUMName"
        Me.txtUMName.Properties.MaxLength = 20
        Me.txtUMName.Size = New System.Drawing.Size(75, 20)
        Me.txtUMName.TabIndex = 4
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(422, 18)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(102, 14)
        Me.JS_Label3.TabIndex = 12
        Me.JS_Label3.Text = "Tần suất đánh giá:"
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(422, 41)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(92, 14)
        Me.JS_Label4.TabIndex = 15
        Me.JS_Label4.Text = "Xu hướng giá trị:"
        '
        'page2
        '
        Me.page2.Controls.Add(Me.JS_Label6)
        Me.page2.Controls.Add(Me.txtRemark)
        Me.page2.Name = "page2"
        Me.page2.Size = New System.Drawing.Size(798, 138)
        Me.page2.Text = "Thông tin khác"
        '
        'JS_Label6
        '
        Me.JS_Label6.Location = New System.Drawing.Point(15, 10)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(79, 14)
        Me.JS_Label6.TabIndex = 4
        Me.JS_Label6.Text = "Mô tả chỉ tiêu:"
        '
        'txtRemark
        '
        Me.txtRemark.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRemark.EditValue = ""
        Me.txtRemark.IsCanEdit = True
        Me.txtRemark.Location = New System.Drawing.Point(100, 10)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemark.Properties.Appearance.Options.UseFont = True
        Me.txtRemark.Size = New System.Drawing.Size(686, 97)
        Me.txtRemark.TabIndex = 0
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
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 202)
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
        'dgcList
        '
        GridLevelNode1.LevelTemplate = Me.dgvDetail
        GridLevelNode1.RelationName = "Detail"
        Me.dgcList.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.dgcList.Location = New System.Drawing.Point(357, 269)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(357, 190)
        Me.dgcList.TabIndex = 2
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDetail, Me.dgvList})
        '
        'dgvDetail
        '
        Me.dgvDetail.CheckSelection = Nothing
        Me.dgvDetail.GridControl = Me.dgcList
        Me.dgvDetail.GridID = ""
        Me.dgvDetail.IsCopyRight = False
        Me.dgvDetail.IsCustomSelection = False
        Me.dgvDetail.IsEnterFocus = False
        Me.dgvDetail.IsRowHeader = True
        Me.dgvDetail.MenuID = ""
        Me.dgvDetail.MouseMoving = False
        Me.dgvDetail.Name = "dgvDetail"
        Me.dgvDetail.SetFocusCol = 0
        '
        'dgvList
        '
        Me.dgvList.CheckSelection = Nothing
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
        'HK_frmIndex4
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "HK_frmIndex4"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Chỉ tiêu đánh giá: Cấp 4"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbList.ResumeLayout(False)
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.page1.ResumeLayout(False)
        Me.page1.PerformLayout()
        CType(Me.txtMultiRule.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbMultiRule.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtValueRule.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbValueRule.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbIndex3ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIndex3Name.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIndex4ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtScoreRule.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTrend.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPeriodic.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIndex4Name1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbScoreRule.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIndex4Name2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbTrend.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPeriodic.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page2.ResumeLayout(False)
        Me.page2.PerformLayout()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grbList As Libs.JS_GroupControl
    Friend WithEvents JS_FindBar1 As Libs.JS_FindBar
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents page1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtMultiRule As Libs.JS_TextBox
    Friend WithEvents cmbMultiRule As Libs.JS_Combo
    Friend WithEvents JS_Label8 As Libs.JS_Label
    Friend WithEvents btnValue As Libs.JS_Button
    Friend WithEvents txtValueRule As Libs.JS_TextBox
    Friend WithEvents cmbValueRule As Libs.JS_Combo
    Friend WithEvents JS_Label5 As Libs.JS_Label
    Friend WithEvents cmbIndex3ID As Libs.JS_Combo
    Friend WithEvents btnScore As Libs.JS_Button
    Friend WithEvents lbProjectID As Libs.JS_Label
    Friend WithEvents txtIndex3Name As Libs.JS_TextBox
    Friend WithEvents txtIndex4ID As Libs.JS_TextBox
    Friend WithEvents txtScoreRule As Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents txtTrend As Libs.JS_TextBox
    Friend WithEvents chkIsLocked As Libs.JS_CheckBox
    Friend WithEvents txtPeriodic As Libs.JS_TextBox
    Friend WithEvents txtIndex4Name1 As Libs.JS_TextBox
    Friend WithEvents cmbScoreRule As Libs.JS_Combo
    Friend WithEvents txtIndex4Name2 As Libs.JS_TextBox
    Friend WithEvents JS_Label7 As Libs.JS_Label
    Friend WithEvents btnID As Libs.JS_Button
    Friend WithEvents cmbTrend As Libs.JS_Combo
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents cmbPeriodic As Libs.JS_Combo
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents txtUMName As Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents JS_Label4 As Libs.JS_Label
    Friend WithEvents page2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents JS_Label6 As Libs.JS_Label
    Friend WithEvents txtRemark As Libs.JS_MemoText
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvDetail As Libs.JS_GridView
    Friend WithEvents dgvList As Libs.JS_GridView

End Class
