<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CL_frmItemPlan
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmItemPlan))
        Dim btnAdd As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim btnEdit As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Me.components = New System.ComponentModel.Container()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.flpTool = New DevExpress.Utils.FlyoutPanel()
        Me.btnMap = New Welvotro.Libs.JS_Button()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.btnID = New Welvotro.Libs.JS_Button()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.txtItemPlanName2 = New Welvotro.Libs.JS_TextBox()
        Me.txtItemPlanName1 = New Welvotro.Libs.JS_TextBox()
        Me.lbBankName = New Welvotro.Libs.JS_Label()
        Me.txtItemPlanID = New Welvotro.Libs.JS_TextBox()
        Me.cmbUMID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl13 = New Welvotro.Libs.JS_Label()
        Me.cmbMacCateID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.flpTool, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTool.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemPlanName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemPlanName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemPlanID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbUMID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbMacCateID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1.SavedSizeFactor = 0.0R
        Me.DockPanel1.Size = New System.Drawing.Size(280, 729)
        Me.DockPanel1.Text = "Công cụ Tìm kiếm"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.flpTool)
        Me.DockPanel1_Container.Controls.Add(Me.JS_FindBar1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(5, 23)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(271, 702)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'flpTool
        '
        Me.flpTool.Controls.Add(Me.btnMap)
        Me.flpTool.Location = New System.Drawing.Point(39, 101)
        Me.flpTool.Name = "flpTool"
        Me.flpTool.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.RightTop
        Me.flpTool.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.None
        Me.flpTool.Options.CloseOnOuterClick = True
        Me.flpTool.OwnerControl = Me.dgcList
        Me.flpTool.ParentForm = Me
        Me.flpTool.Size = New System.Drawing.Size(156, 291)
        Me.flpTool.TabIndex = 2
        '
        'btnMap
        '
        Me.btnMap.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMap.Appearance.Options.UseFont = True
        Me.btnMap.Appearance.Options.UseTextOptions = True
        Me.btnMap.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnMap.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnMap.ImageOptions.Image = Global.Welvotro.CL.My.Resources.Resources.Excel
        Me.btnMap.IsCanEdit = False
        Me.btnMap.Location = New System.Drawing.Point(15, 30)
        Me.btnMap.MenuStrip = Nothing
        Me.btnMap.Name = "btnMap"
        Me.btnMap.Size = New System.Drawing.Size(123, 23)
        Me.btnMap.TabIndex = 0
        Me.btnMap.Text = "Ánh xạ mã hàng"
        Me.btnMap.Text1 = Nothing
        Me.btnMap.Text2 = Nothing
        Me.btnMap.ToolTip = "Ánh xạ Mã dòng vào Mã hàng (từ Excel)"
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 162)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(1066, 565)
        Me.dgcList.TabIndex = 2
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList, Me.GridView1})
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
        'GridView1
        '
        Me.GridView1.GridControl = Me.dgcList
        Me.GridView1.Name = "GridView1"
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
        Me.grbList.CaptionImageOptions.Image = Global.Welvotro.CL.My.Resources.Resources.right_16x16
        Me.grbList.Controls.Add(Me.dgcList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        Me.grbList.Controls.Add(Me.JS_PanelControl1)
        btnAdd.Image = Global.Welvotro.CL.My.Resources.Resources.left_16x16
        btnEdit.Image = Global.Welvotro.CL.My.Resources.Resources.up2_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, btnAdd, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, btnEdit, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(1070, 729)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "MÃ HÀNG LẬP KẾ HOẠCH"
        Me.grbList.Text1 = Nothing
        Me.grbList.Text2 = Nothing
        Me.grbList.Value = CType(0, Byte)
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 124)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1066, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoText2 = "UnSave"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.cmbUMID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl13)
        Me.JS_PanelControl1.Controls.Add(Me.cmbMacCateID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl12)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.btnID)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsLocked)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemPlanName2)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemPlanName1)
        Me.JS_PanelControl1.Controls.Add(Me.lbBankName)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemPlanID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 30)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1066, 94)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(16, 18)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(104, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Mã hàng kế hoạch:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'btnID
        '
        Me.btnID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnID.ImageOptions.Image = CType(resources.GetObject("btnID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnID.IsCanEdit = False
        Me.btnID.Location = New System.Drawing.Point(287, 15)
        Me.btnID.MenuStrip = Nothing
        Me.btnID.Name = "btnID"
        Me.btnID.Size = New System.Drawing.Size(20, 20)
        Me.btnID.TabIndex = 2
        Me.btnID.TabStop = False
        Me.btnID.Text1 = Nothing
        Me.btnID.Text2 = Nothing
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(580, 61)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(49, 20)
        Me.chkIsLocked.TabIndex = 10
        Me.chkIsLocked.TabStop = False
        Me.chkIsLocked.Text1 = Nothing
        Me.chkIsLocked.Text2 = Nothing
        Me.chkIsLocked.Value = 0
        '
        'txtItemPlanName2
        '
        Me.txtItemPlanName2.EditValue = ""
        Me.txtItemPlanName2.EnterMoveNextControl = True
        Me.txtItemPlanName2.IsASCII = False
        Me.txtItemPlanName2.IsCanEdit = True
        Me.txtItemPlanName2.Location = New System.Drawing.Point(133, 61)
        Me.txtItemPlanName2.Name = "txtItemPlanName2"
        Me.txtItemPlanName2.Properties.MaxLength = 250
        Me.txtItemPlanName2.Size = New System.Drawing.Size(441, 20)
        Me.txtItemPlanName2.TabIndex = 9
        '
        'txtItemPlanName1
        '
        Me.txtItemPlanName1.EditValue = ""
        Me.txtItemPlanName1.EnterMoveNextControl = True
        Me.txtItemPlanName1.IsASCII = False
        Me.txtItemPlanName1.IsCanEdit = True
        Me.txtItemPlanName1.Location = New System.Drawing.Point(133, 38)
        Me.txtItemPlanName1.Name = "txtItemPlanName1"
        Me.txtItemPlanName1.Properties.MaxLength = 250
        Me.txtItemPlanName1.Size = New System.Drawing.Size(441, 20)
        Me.txtItemPlanName1.TabIndex = 8
        '
        'lbBankName
        '
        Me.lbBankName.Location = New System.Drawing.Point(16, 41)
        Me.lbBankName.Name = "lbBankName"
        Me.lbBankName.Size = New System.Drawing.Size(111, 14)
        Me.lbBankName.TabIndex = 7
        Me.lbBankName.Text = "Tên hàng kế hoạch:"
        Me.lbBankName.Text1 = Nothing
        Me.lbBankName.Text2 = Nothing
        '
        'txtItemPlanID
        '
        Me.txtItemPlanID.EditValue = ""
        Me.txtItemPlanID.EnterMoveNextControl = True
        Me.txtItemPlanID.IsASCII = True
        Me.txtItemPlanID.IsCanEdit = True
        Me.txtItemPlanID.Location = New System.Drawing.Point(134, 15)
        Me.txtItemPlanID.Name = "txtItemPlanID"
        Me.txtItemPlanID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtItemPlanID.Properties.MaxLength = 20
        Me.txtItemPlanID.Size = New System.Drawing.Size(150, 20)
        Me.txtItemPlanID.TabIndex = 1
        '
        'cmbUMID
        '
        Me.cmbUMID.ComboID = ""
        Me.cmbUMID.DataSource = Nothing
        Me.cmbUMID.EditValue = ""
        Me.cmbUMID.EnterMoveNextControl = True
        Me.cmbUMID.IsCanEdit = True
        Me.cmbUMID.IsMenuHide = False
        Me.cmbUMID.Location = New System.Drawing.Point(343, 15)
        Me.cmbUMID.MenuID = ""
        Me.cmbUMID.Name = "cmbUMID"
        Me.cmbUMID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbUMID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbUMID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbUMID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbUMID.Properties.MaxLength = 20
        Me.cmbUMID.Properties.NullText = ""
        Me.cmbUMID.Size = New System.Drawing.Size(60, 20)
        Me.cmbUMID.TabIndex = 4
        Me.cmbUMID.ToolTip = "Tài khoản hạch toán doanh thu bán hàng"
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(314, 18)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(23, 14)
        Me.LabelControl13.TabIndex = 3
        Me.LabelControl13.Text = "Đvt:"
        Me.LabelControl13.Text1 = Nothing
        Me.LabelControl13.Text2 = Nothing
        '
        'cmbMacCateID
        '
        Me.cmbMacCateID.ComboID = ""
        Me.cmbMacCateID.DataSource = Nothing
        Me.cmbMacCateID.EditValue = ""
        Me.cmbMacCateID.EnterMoveNextControl = True
        Me.cmbMacCateID.IsCanEdit = True
        Me.cmbMacCateID.IsMenuHide = False
        Me.cmbMacCateID.Location = New System.Drawing.Point(484, 15)
        Me.cmbMacCateID.MenuID = ""
        Me.cmbMacCateID.Name = "cmbMacCateID"
        Me.cmbMacCateID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbMacCateID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbMacCateID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbMacCateID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbMacCateID.Properties.MaxLength = 20
        Me.cmbMacCateID.Properties.NullText = ""
        Me.cmbMacCateID.Size = New System.Drawing.Size(90, 20)
        Me.cmbMacCateID.TabIndex = 6
        Me.cmbMacCateID.ToolTip = "Tài khoản hạch toán giá vốn hàng bán"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(409, 18)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(69, 14)
        Me.LabelControl12.TabIndex = 5
        Me.LabelControl12.Text = "Loại máy SX:"
        Me.LabelControl12.Text1 = Nothing
        Me.LabelControl12.Text2 = Nothing
        '
        'CL_frmItemPlan
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 639)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "CL_frmItemPlan"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Mã hàng lập kế hoạch"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.flpTool, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpTool.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbList.ResumeLayout(False)
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemPlanName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemPlanName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemPlanID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbUMID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbMacCateID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grbList As Libs.JS_GroupControl
    Friend WithEvents JS_FindBar1 As Libs.JS_FindBar
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents btnID As Libs.JS_Button
    Friend WithEvents chkIsLocked As Libs.JS_CheckBox
    Friend WithEvents txtItemPlanName2 As Libs.JS_TextBox
    Friend WithEvents txtItemPlanName1 As Libs.JS_TextBox
    Friend WithEvents lbBankName As Libs.JS_Label
    Friend WithEvents txtItemPlanID As Libs.JS_TextBox
    Friend WithEvents flpTool As DevExpress.Utils.FlyoutPanel
    Friend WithEvents btnMap As Libs.JS_Button
    Friend WithEvents cmbUMID As Libs.JS_Combo
    Friend WithEvents LabelControl13 As Libs.JS_Label
    Friend WithEvents cmbMacCateID As Libs.JS_Combo
    Friend WithEvents LabelControl12 As Libs.JS_Label
End Class
