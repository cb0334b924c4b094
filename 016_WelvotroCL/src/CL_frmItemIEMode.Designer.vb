<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CL_frmItemIEMode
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
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmItemIEMode))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgbList = New Welvotro.Libs.JS_GridBand()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.cmbTransID = New Welvotro.Libs.JS_Combo()
        Me.txtTransName = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.cmbCostID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.cmbJobID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.cmbProjID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.cmbOffAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.btnID = New Welvotro.Libs.JS_Button()
        Me.cmbiIEMode = New Welvotro.Libs.JS_Combo()
        Me.txtiIEMode = New Welvotro.Libs.JS_TextBox()
        Me.lbiPRType = New Welvotro.Libs.JS_Label()
        Me.txtIEModeName2 = New Welvotro.Libs.JS_TextBox()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.txtIEModeName1 = New Welvotro.Libs.JS_TextBox()
        Me.txtIEModeID = New Welvotro.Libs.JS_TextBox()
        Me.lbCostName1 = New Welvotro.Libs.JS_Label()
        Me.lbCostID = New Welvotro.Libs.JS_Label()
        Me.cmbStoreID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.cmbTransID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTransName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCostID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbJobID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbProjID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOffAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiIEMode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiIEMode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIEModeName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIEModeName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIEModeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbStoreID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1.Location = New System.Drawing.Point(804, 0)
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.Options.AllowDockAsTabbedDocument = False
        Me.DockPanel1.Options.AllowDockFill = False
        Me.DockPanel1.Options.FloatOnDblClick = False
        Me.DockPanel1.Options.ShowCloseButton = False
        Me.DockPanel1.Options.ShowMaximizeButton = False
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(280, 200)
        Me.DockPanel1.Size = New System.Drawing.Size(280, 639)
        Me.DockPanel1.Text = "Công cụ Tìm kiếm"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.JS_FindBar1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(5, 23)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(271, 612)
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
        Me.JS_FindBar1.Size = New System.Drawing.Size(271, 612)
        Me.JS_FindBar1.TabIndex = 0
        '
        'grbList
        '
        Me.grbList.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbList.AppearanceCaption.Options.UseFont = True
        Me.grbList.CaptionImageOptions.Image = My.Resources.Resources.right_16x16
        Me.grbList.Controls.Add(Me.dgcList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        Me.grbList.Controls.Add(Me.JS_PanelControl1)
        ButtonImageOptions1.Image = My.Resources.Resources.left_16x16
        ButtonImageOptions2.Image = My.Resources.Resources.up2_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(804, 639)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "LÝ DO NHẬP XUẤT"
        Me.grbList.Text1 = Nothing
        Me.grbList.Text2 = Nothing
        Me.grbList.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 178)
        Me.dgcList.MainView = Me.dgbList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(800, 459)
        Me.dgcList.TabIndex = 2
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
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText1 = "Sửa"
        Me.JS_ActionBar1.EditText2 = "Edit"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 140)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(800, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoText2 = "UnSave"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.cmbStoreID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.cmbTransID)
        Me.JS_PanelControl1.Controls.Add(Me.txtTransName)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.cmbCostID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl1.Controls.Add(Me.cmbJobID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Controls.Add(Me.cmbProjID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.cmbOffAcctID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.btnID)
        Me.JS_PanelControl1.Controls.Add(Me.cmbiIEMode)
        Me.JS_PanelControl1.Controls.Add(Me.txtiIEMode)
        Me.JS_PanelControl1.Controls.Add(Me.lbiPRType)
        Me.JS_PanelControl1.Controls.Add(Me.txtIEModeName2)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsLocked)
        Me.JS_PanelControl1.Controls.Add(Me.txtIEModeName1)
        Me.JS_PanelControl1.Controls.Add(Me.txtIEModeID)
        Me.JS_PanelControl1.Controls.Add(Me.lbCostName1)
        Me.JS_PanelControl1.Controls.Add(Me.lbCostID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 30)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(800, 110)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'cmbTransID
        '
        Me.cmbTransID.ComboID = Nothing
        Me.cmbTransID.DataSource = Nothing
        Me.cmbTransID.EditValue = ""
        Me.cmbTransID.EnterMoveNextControl = True
        Me.cmbTransID.IsCanEdit = True
        Me.cmbTransID.IsMenuHide = False
        Me.cmbTransID.Location = New System.Drawing.Point(142, 79)
        Me.cmbTransID.MenuID = ""
        Me.cmbTransID.Name = "cmbTransID"
        Me.cmbTransID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbTransID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbTransID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbTransID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbTransID.Properties.NullText = ""
        Me.cmbTransID.Size = New System.Drawing.Size(80, 20)
        Me.cmbTransID.TabIndex = 9
        '
        'txtTransName
        '
        Me.txtTransName.EditValue = ""
        Me.txtTransName.Enabled = False
        Me.txtTransName.EnterMoveNextControl = True
        Me.txtTransName.IsASCII = False
        Me.txtTransName.IsCanEdit = False
        Me.txtTransName.Location = New System.Drawing.Point(228, 79)
        Me.txtTransName.Name = "txtTransName"
        Me.txtTransName.Properties.ReadOnly = True
        Me.txtTransName.Size = New System.Drawing.Size(130, 20)
        Me.txtTransName.TabIndex = 10
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(16, 82)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(118, 14)
        Me.JS_Label1.TabIndex = 8
        Me.JS_Label1.Text = "Nghiệp vụ nhập xuất:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'cmbCostID
        '
        Me.cmbCostID.ComboID = Nothing
        Me.cmbCostID.DataSource = Nothing
        Me.cmbCostID.EditValue = ""
        Me.cmbCostID.EnterMoveNextControl = True
        Me.cmbCostID.IsCanEdit = True
        Me.cmbCostID.IsMenuHide = False
        Me.cmbCostID.Location = New System.Drawing.Point(600, 79)
        Me.cmbCostID.MenuID = ""
        Me.cmbCostID.Name = "cmbCostID"
        Me.cmbCostID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCostID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCostID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbCostID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbCostID.Properties.NullText = ""
        Me.cmbCostID.Size = New System.Drawing.Size(100, 20)
        Me.cmbCostID.TabIndex = 21
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(530, 82)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl4.TabIndex = 20
        Me.LabelControl4.Text = "Mục phí:"
        Me.LabelControl4.Text1 = Nothing
        Me.LabelControl4.Text2 = Nothing
        Me.LabelControl4.ToolTip = "Tài khoản hạch toán đối ứng khi nhập/xuất kho"
        '
        'cmbJobID
        '
        Me.cmbJobID.ComboID = Nothing
        Me.cmbJobID.DataSource = Nothing
        Me.cmbJobID.EditValue = ""
        Me.cmbJobID.EnterMoveNextControl = True
        Me.cmbJobID.IsCanEdit = True
        Me.cmbJobID.IsMenuHide = False
        Me.cmbJobID.Location = New System.Drawing.Point(600, 56)
        Me.cmbJobID.MenuID = ""
        Me.cmbJobID.Name = "cmbJobID"
        Me.cmbJobID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbJobID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbJobID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbJobID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbJobID.Properties.NullText = ""
        Me.cmbJobID.Size = New System.Drawing.Size(100, 20)
        Me.cmbJobID.TabIndex = 19
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(530, 59)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl3.TabIndex = 18
        Me.LabelControl3.Text = "TT chi phí:"
        Me.LabelControl3.Text1 = Nothing
        Me.LabelControl3.Text2 = Nothing
        Me.LabelControl3.ToolTip = "Tài khoản hạch toán đối ứng khi nhập/xuất kho"
        '
        'cmbProjID
        '
        Me.cmbProjID.ComboID = Nothing
        Me.cmbProjID.DataSource = Nothing
        Me.cmbProjID.EditValue = ""
        Me.cmbProjID.EnterMoveNextControl = True
        Me.cmbProjID.IsCanEdit = True
        Me.cmbProjID.IsMenuHide = False
        Me.cmbProjID.Location = New System.Drawing.Point(600, 33)
        Me.cmbProjID.MenuID = ""
        Me.cmbProjID.Name = "cmbProjID"
        Me.cmbProjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbProjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbProjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbProjID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbProjID.Properties.NullText = ""
        Me.cmbProjID.Size = New System.Drawing.Size(100, 20)
        Me.cmbProjID.TabIndex = 17
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(530, 36)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(66, 14)
        Me.LabelControl2.TabIndex = 16
        Me.LabelControl2.Text = "Dự án (CT):"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        Me.LabelControl2.ToolTip = "Tài khoản hạch toán đối ứng khi nhập/xuất kho"
        '
        'cmbOffAcctID
        '
        Me.cmbOffAcctID.ComboID = Nothing
        Me.cmbOffAcctID.DataSource = Nothing
        Me.cmbOffAcctID.EditValue = ""
        Me.cmbOffAcctID.EnterMoveNextControl = True
        Me.cmbOffAcctID.IsCanEdit = True
        Me.cmbOffAcctID.IsMenuHide = False
        Me.cmbOffAcctID.Location = New System.Drawing.Point(600, 10)
        Me.cmbOffAcctID.MenuID = ""
        Me.cmbOffAcctID.Name = "cmbOffAcctID"
        Me.cmbOffAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOffAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOffAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbOffAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbOffAcctID.Properties.NullText = ""
        Me.cmbOffAcctID.Size = New System.Drawing.Size(100, 20)
        Me.cmbOffAcctID.TabIndex = 14
        Me.cmbOffAcctID.ToolTip = "Tài khoản đối ứng với tài khoản tồn kho" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Nợ 15xx/Có TK này hoặc Nợ tk này/Có 15xxx"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(530, 13)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(57, 14)
        Me.LabelControl1.TabIndex = 13
        Me.LabelControl1.Text = "Tài khoản:"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        Me.LabelControl1.ToolTip = "Tài khoản hạch toán đối ứng khi nhập/xuất kho"
        '
        'btnID
        '
        Me.btnID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnID.ImageOptions.Image = CType(resources.GetObject("btnID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnID.IsCanEdit = False
        Me.btnID.Location = New System.Drawing.Point(225, 10)
        Me.btnID.MenuStrip = Nothing
        Me.btnID.Name = "btnID"
        Me.btnID.Size = New System.Drawing.Size(20, 20)
        Me.btnID.TabIndex = 1
        Me.btnID.TabStop = False
        Me.btnID.Text1 = Nothing
        Me.btnID.Text2 = Nothing
        '
        'cmbiIEMode
        '
        Me.cmbiIEMode.ComboID = Nothing
        Me.cmbiIEMode.DataSource = Nothing
        Me.cmbiIEMode.EditValue = ""
        Me.cmbiIEMode.EnterMoveNextControl = True
        Me.cmbiIEMode.IsCanEdit = True
        Me.cmbiIEMode.IsMenuHide = False
        Me.cmbiIEMode.Location = New System.Drawing.Point(308, 10)
        Me.cmbiIEMode.MenuID = ""
        Me.cmbiIEMode.Name = "cmbiIEMode"
        Me.cmbiIEMode.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiIEMode.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiIEMode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiIEMode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiIEMode.Properties.NullText = ""
        Me.cmbiIEMode.Size = New System.Drawing.Size(50, 20)
        Me.cmbiIEMode.TabIndex = 3
        '
        'txtiIEMode
        '
        Me.txtiIEMode.EditValue = ""
        Me.txtiIEMode.Enabled = False
        Me.txtiIEMode.EnterMoveNextControl = True
        Me.txtiIEMode.IsASCII = False
        Me.txtiIEMode.IsCanEdit = False
        Me.txtiIEMode.Location = New System.Drawing.Point(364, 10)
        Me.txtiIEMode.Name = "txtiIEMode"
        Me.txtiIEMode.Properties.ReadOnly = True
        Me.txtiIEMode.Size = New System.Drawing.Size(160, 20)
        Me.txtiIEMode.TabIndex = 4
        '
        'lbiPRType
        '
        Me.lbiPRType.Location = New System.Drawing.Point(253, 13)
        Me.lbiPRType.Name = "lbiPRType"
        Me.lbiPRType.Size = New System.Drawing.Size(52, 14)
        Me.lbiPRType.TabIndex = 2
        Me.lbiPRType.Text = "Phân loại:"
        Me.lbiPRType.Text1 = Nothing
        Me.lbiPRType.Text2 = Nothing
        '
        'txtIEModeName2
        '
        Me.txtIEModeName2.EditValue = ""
        Me.txtIEModeName2.EnterMoveNextControl = True
        Me.txtIEModeName2.IsASCII = False
        Me.txtIEModeName2.IsCanEdit = True
        Me.txtIEModeName2.Location = New System.Drawing.Point(142, 56)
        Me.txtIEModeName2.Name = "txtIEModeName2"
        Me.txtIEModeName2.Properties.MaxLength = 100
        Me.txtIEModeName2.Size = New System.Drawing.Size(382, 20)
        Me.txtIEModeName2.TabIndex = 7
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(706, 10)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(49, 20)
        Me.chkIsLocked.TabIndex = 15
        Me.chkIsLocked.TabStop = False
        Me.chkIsLocked.Text1 = Nothing
        Me.chkIsLocked.Text2 = Nothing
        Me.chkIsLocked.Value = 0
        '
        'txtIEModeName1
        '
        Me.txtIEModeName1.EditValue = ""
        Me.txtIEModeName1.EnterMoveNextControl = True
        Me.txtIEModeName1.IsASCII = False
        Me.txtIEModeName1.IsCanEdit = True
        Me.txtIEModeName1.Location = New System.Drawing.Point(142, 33)
        Me.txtIEModeName1.Name = "txtIEModeName1"
        Me.txtIEModeName1.Properties.MaxLength = 100
        Me.txtIEModeName1.Size = New System.Drawing.Size(382, 20)
        Me.txtIEModeName1.TabIndex = 6
        '
        'txtIEModeID
        '
        Me.txtIEModeID.EditValue = ""
        Me.txtIEModeID.EnterMoveNextControl = True
        Me.txtIEModeID.IsASCII = True
        Me.txtIEModeID.IsCanEdit = True
        Me.txtIEModeID.Location = New System.Drawing.Point(142, 10)
        Me.txtIEModeID.Name = "txtIEModeID"
        Me.txtIEModeID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIEModeID.Properties.MaxLength = 10
        Me.txtIEModeID.Size = New System.Drawing.Size(80, 20)
        Me.txtIEModeID.TabIndex = 1
        '
        'lbCostName1
        '
        Me.lbCostName1.Location = New System.Drawing.Point(16, 36)
        Me.lbCostName1.Name = "lbCostName1"
        Me.lbCostName1.Size = New System.Drawing.Size(119, 14)
        Me.lbCostName1.TabIndex = 5
        Me.lbCostName1.Text = "Tên Lý do nhập xuất:"
        Me.lbCostName1.Text1 = Nothing
        Me.lbCostName1.Text2 = Nothing
        '
        'lbCostID
        '
        Me.lbCostID.Location = New System.Drawing.Point(16, 13)
        Me.lbCostID.Name = "lbCostID"
        Me.lbCostID.Size = New System.Drawing.Size(112, 14)
        Me.lbCostID.TabIndex = 0
        Me.lbCostID.Text = "Mã Lý do nhập xuất:"
        Me.lbCostID.Text1 = Nothing
        Me.lbCostID.Text2 = Nothing
        '
        'cmbStoreID
        '
        Me.cmbStoreID.ComboID = Nothing
        Me.cmbStoreID.DataSource = Nothing
        Me.cmbStoreID.EditValue = ""
        Me.cmbStoreID.EnterMoveNextControl = True
        Me.cmbStoreID.IsCanEdit = True
        Me.cmbStoreID.IsMenuHide = False
        Me.cmbStoreID.Location = New System.Drawing.Point(416, 79)
        Me.cmbStoreID.MenuID = ""
        Me.cmbStoreID.Name = "cmbStoreID"
        Me.cmbStoreID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStoreID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStoreID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbStoreID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbStoreID.Properties.NullText = ""
        Me.cmbStoreID.Size = New System.Drawing.Size(108, 20)
        Me.cmbStoreID.TabIndex = 12
        Me.cmbStoreID.ToolTip = "Kho nhập/xuất"
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(364, 82)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(46, 14)
        Me.JS_Label2.TabIndex = 11
        Me.JS_Label2.Text = "Kho n.x:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        Me.JS_Label2.ToolTip = "Tài khoản hạch toán đối ứng khi nhập/xuất kho"
        '
        'CL_frmItemIEMode
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 639)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "CL_frmItemIEMode"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Lý do nhập xuất"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbList.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.cmbTransID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTransName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCostID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbJobID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbProjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbOffAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiIEMode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiIEMode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIEModeName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIEModeName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIEModeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbStoreID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grbList As Libs.JS_GroupControl
    Friend WithEvents JS_FindBar1 As Libs.JS_FindBar
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgbList As Libs.JS_GridBand
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents cmbTransID As Libs.JS_Combo
    Friend WithEvents txtTransName As Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents cmbCostID As Libs.JS_Combo
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents cmbJobID As Libs.JS_Combo
    Friend WithEvents LabelControl3 As Libs.JS_Label
    Friend WithEvents cmbProjID As Libs.JS_Combo
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents cmbOffAcctID As Libs.JS_Combo
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents btnID As Libs.JS_Button
    Friend WithEvents cmbiIEMode As Libs.JS_Combo
    Friend WithEvents txtiIEMode As Libs.JS_TextBox
    Friend WithEvents lbiPRType As Libs.JS_Label
    Friend WithEvents txtIEModeName2 As Libs.JS_TextBox
    Friend WithEvents chkIsLocked As Libs.JS_CheckBox
    Friend WithEvents txtIEModeName1 As Libs.JS_TextBox
    Friend WithEvents txtIEModeID As Libs.JS_TextBox
    Friend WithEvents lbCostName1 As Libs.JS_Label
    Friend WithEvents lbCostID As Libs.JS_Label
    Friend WithEvents cmbStoreID As Libs.JS_Combo
    Friend WithEvents JS_Label2 As Libs.JS_Label
End Class
