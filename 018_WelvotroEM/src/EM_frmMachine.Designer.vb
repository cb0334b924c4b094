<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EM_frmMachine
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
        Dim ButtonImageOptions7 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions8 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EM_frmMachine))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.flpTool = New DevExpress.Utils.FlyoutPanel()
        Me.btnLock = New Welvotro.Libs.JS_Button()
        Me.slkModelID = New Welvotro.Libs.JS_Search()
        Me.JS_GridView1 = New Welvotro.Libs.JS_GridView()
        Me.slkDepartID = New Welvotro.Libs.JS_Search()
        Me.dgvDepartID = New Welvotro.Libs.JS_GridView()
        Me.slkProdLineID = New Welvotro.Libs.JS_Search()
        Me.dgvProdLineID = New Welvotro.Libs.JS_GridView()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.chkIsCap = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsTest = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsMaint = New Welvotro.Libs.JS_CheckBox()
        Me.btnID = New Welvotro.Libs.JS_Button()
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.txtSeriNo = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.cmbPeriodID2 = New Welvotro.Libs.JS_Combo()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.cmbPeriodID1 = New Welvotro.Libs.JS_Combo()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.btnTree = New Welvotro.Libs.JS_Button()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.txtMachineName2 = New Welvotro.Libs.JS_TextBox()
        Me.txtMachineName1 = New Welvotro.Libs.JS_TextBox()
        Me.lbBankName = New Welvotro.Libs.JS_Label()
        Me.txtMachineID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label66 = New Welvotro.Libs.JS_Label()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.flpTool, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTool.SuspendLayout()
        CType(Me.slkModelID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkDepartID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDepartID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkProdLineID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvProdLineID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsCap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsTest.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsMaint.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSeriNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPeriodID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPeriodID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMachineName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMachineName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMachineID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grbList.CaptionImageOptions.Image = My.Resources.Resources.right_16x16
        Me.grbList.Controls.Add(Me.dgcList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        Me.grbList.Controls.Add(Me.JS_PanelControl1)
        ButtonImageOptions7.Image = My.Resources.Resources.left_16x16
        ButtonImageOptions8.Image = My.Resources.Resources.up2_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, ButtonImageOptions7, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, ButtonImageOptions8, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(1070, 729)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "DANH MỤC MÁY"
        Me.grbList.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(186, 270)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(378, 180)
        Me.dgcList.TabIndex = 3
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddToolTip = "Thêm mới (Ctrl+T)"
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
        Me.JS_ActionBar1.DelToolTip = "Xóa (Ctrl+B)"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 134)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = True
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1066, 38)
        Me.JS_ActionBar1.TabIndex = 2
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.flpTool)
        Me.JS_PanelControl1.Controls.Add(Me.slkModelID)
        Me.JS_PanelControl1.Controls.Add(Me.slkDepartID)
        Me.JS_PanelControl1.Controls.Add(Me.slkProdLineID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label6)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsCap)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsTest)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsMaint)
        Me.JS_PanelControl1.Controls.Add(Me.btnID)
        Me.JS_PanelControl1.Controls.Add(Me.cmbBranchID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.txtSeriNo)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.cmbPeriodID2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.cmbPeriodID1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.btnTree)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsLocked)
        Me.JS_PanelControl1.Controls.Add(Me.txtMachineName2)
        Me.JS_PanelControl1.Controls.Add(Me.txtMachineName1)
        Me.JS_PanelControl1.Controls.Add(Me.lbBankName)
        Me.JS_PanelControl1.Controls.Add(Me.txtMachineID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label66)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 24)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1066, 110)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'flpTool
        '
        Me.flpTool.Controls.Add(Me.btnLock)
        Me.flpTool.Location = New System.Drawing.Point(847, 17)
        Me.flpTool.Name = "flpTool"
        Me.flpTool.Options.AnchorType = CType(5, DevExpress.Utils.Win.PopupToolWindowAnchor)
        Me.flpTool.Options.CloseOnOuterClick = True
        Me.flpTool.OwnerControl = Me.JS_PanelControl1
        Me.flpTool.ParentForm = Me
        Me.flpTool.Size = New System.Drawing.Size(168, 59)
        Me.flpTool.TabIndex = 25
        '
        'btnLock
        '
        Me.btnLock.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLock.Appearance.Options.UseFont = True
        Me.btnLock.Appearance.Options.UseTextOptions = True
        Me.btnLock.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnLock.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnLock.ImageOptions.Image = CType(resources.GetObject("btnLock.ImageOptions.Image"), System.Drawing.Image)
        Me.btnLock.IsCanEdit = False
        Me.btnLock.Location = New System.Drawing.Point(15, 20)
        Me.btnLock.MenuStrip = Nothing
        Me.btnLock.Name = "btnLock"
        Me.btnLock.Size = New System.Drawing.Size(137, 23)
        Me.btnLock.TabIndex = 3
        Me.btnLock.Text = "Khóa/Mở danh mục"
        '
        'slkModelID
        '
        Me.slkModelID.EnterMoveNextControl = True
        Me.slkModelID.IsCanEdit = True
        Me.slkModelID.IsMenuHide = True
        Me.slkModelID.Location = New System.Drawing.Point(288, 10)
        Me.slkModelID.Name = "slkModelID"
        Me.slkModelID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkModelID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkModelID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.slkModelID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.slkModelID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.slkModelID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkModelID.Properties.NullText = ""
        Me.slkModelID.Properties.PopupView = Me.JS_GridView1
        Me.slkModelID.Properties.ShowClearButton = False
        Me.slkModelID.Properties.ShowNullValuePrompt = CType(5, DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.slkModelID.Properties.ValidateOnEnterKey = True
        Me.slkModelID.Size = New System.Drawing.Size(90, 20)
        Me.slkModelID.TabIndex = 4
        '
        'JS_GridView1
        '
        Me.JS_GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_GridView1.Name = "JS_GridView1"
        Me.JS_GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_GridView1.OptionsView.ShowGroupPanel = False
        '
        'slkDepartID
        '
        Me.slkDepartID.EnterMoveNextControl = True
        Me.slkDepartID.IsCanEdit = True
        Me.slkDepartID.IsMenuHide = True
        Me.slkDepartID.Location = New System.Drawing.Point(474, 56)
        Me.slkDepartID.Name = "slkDepartID"
        Me.slkDepartID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDepartID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDepartID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.slkDepartID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkDepartID.Properties.NullText = ""
        Me.slkDepartID.Properties.PopupView = Me.dgvDepartID
        Me.slkDepartID.Properties.ShowClearButton = False
        Me.slkDepartID.Properties.ShowNullValuePrompt = CType(5, DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.slkDepartID.Properties.ValidateOnEnterKey = True
        Me.slkDepartID.Size = New System.Drawing.Size(100, 20)
        Me.slkDepartID.TabIndex = 18
        '
        'dgvDepartID
        '
        Me.dgvDepartID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvDepartID.Name = "dgvDepartID"
        Me.dgvDepartID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvDepartID.OptionsView.ShowGroupPanel = False
        '
        'slkProdLineID
        '
        Me.slkProdLineID.EnterMoveNextControl = True
        Me.slkProdLineID.IsCanEdit = True
        Me.slkProdLineID.IsMenuHide = True
        Me.slkProdLineID.Location = New System.Drawing.Point(295, 79)
        Me.slkProdLineID.Name = "slkProdLineID"
        Me.slkProdLineID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkProdLineID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkProdLineID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.slkProdLineID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.slkProdLineID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.slkProdLineID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkProdLineID.Properties.NullText = ""
        Me.slkProdLineID.Properties.PopupView = Me.dgvProdLineID
        Me.slkProdLineID.Properties.ShowClearButton = False
        Me.slkProdLineID.Properties.ShowNullValuePrompt = CType(5, DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.slkProdLineID.Properties.ValidateOnEnterKey = True
        Me.slkProdLineID.Size = New System.Drawing.Size(115, 20)
        Me.slkProdLineID.TabIndex = 12
        '
        'dgvProdLineID
        '
        Me.dgvProdLineID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvProdLineID.Name = "dgvProdLineID"
        Me.dgvProdLineID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvProdLineID.OptionsView.ShowGroupPanel = False
        '
        'JS_Label6
        '
        Me.JS_Label6.Location = New System.Drawing.Point(226, 82)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(62, 14)
        Me.JS_Label6.TabIndex = 11
        Me.JS_Label6.Text = "Nhóm máy:"
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(419, 82)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(38, 14)
        Me.JS_Label4.TabIndex = 19
        Me.JS_Label4.Text = "Đơn vị:"
        '
        'chkIsCap
        '
        Me.chkIsCap.Enabled = False
        Me.chkIsCap.EnterMoveNextControl = True
        Me.chkIsCap.IsCanEdit = False
        Me.chkIsCap.Location = New System.Drawing.Point(626, 56)
        Me.chkIsCap.Name = "chkIsCap"
        Me.chkIsCap.Properties.AutoHeight = False
        Me.chkIsCap.Properties.AutoWidth = True
        Me.chkIsCap.Properties.Caption = "Năng suất máy"
        Me.chkIsCap.Size = New System.Drawing.Size(104, 20)
        Me.chkIsCap.TabIndex = 23
        Me.chkIsCap.TabStop = False
        Me.chkIsCap.ToolTip = "Là mã máy cần khai báo Năng lực sản xuất"
        Me.chkIsCap.Value = 0
        '
        'chkIsTest
        '
        Me.chkIsTest.Enabled = False
        Me.chkIsTest.EnterMoveNextControl = True
        Me.chkIsTest.IsCanEdit = False
        Me.chkIsTest.Location = New System.Drawing.Point(626, 33)
        Me.chkIsTest.Name = "chkIsTest"
        Me.chkIsTest.Properties.AutoHeight = False
        Me.chkIsTest.Properties.AutoWidth = True
        Me.chkIsTest.Properties.Caption = "Kiểm tra, kiểm định"
        Me.chkIsTest.Size = New System.Drawing.Size(128, 20)
        Me.chkIsTest.TabIndex = 22
        Me.chkIsTest.TabStop = False
        Me.chkIsTest.ToolTip = "Máy cần lập Kế hoạch kiểm định"
        Me.chkIsTest.Value = 0
        '
        'chkIsMaint
        '
        Me.chkIsMaint.Enabled = False
        Me.chkIsMaint.EnterMoveNextControl = True
        Me.chkIsMaint.IsCanEdit = False
        Me.chkIsMaint.Location = New System.Drawing.Point(626, 10)
        Me.chkIsMaint.Name = "chkIsMaint"
        Me.chkIsMaint.Properties.AutoHeight = False
        Me.chkIsMaint.Properties.AutoWidth = True
        Me.chkIsMaint.Properties.Caption = "Bảo trì, bảo dưỡng"
        Me.chkIsMaint.Size = New System.Drawing.Size(126, 20)
        Me.chkIsMaint.TabIndex = 21
        Me.chkIsMaint.TabStop = False
        Me.chkIsMaint.ToolTip = "Máy cần lập kế hoạch bảo trì, bảo dưỡng"
        Me.chkIsMaint.Value = 0
        '
        'btnID
        '
        Me.btnID.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnID.Appearance.Options.UseFont = True
        Me.btnID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnID.ImageOptions.Image = CType(resources.GetObject("btnID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnID.IsCanEdit = False
        Me.btnID.Location = New System.Drawing.Point(198, 10)
        Me.btnID.MenuStrip = Nothing
        Me.btnID.Name = "btnID"
        Me.btnID.Size = New System.Drawing.Size(20, 20)
        Me.btnID.TabIndex = 2
        Me.btnID.TabStop = False
        '
        'cmbBranchID
        '
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.Enabled = False
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = False
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(474, 79)
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 10
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(100, 20)
        Me.cmbBranchID.TabIndex = 20
        Me.cmbBranchID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(419, 59)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(49, 14)
        Me.JS_Label5.TabIndex = 17
        Me.JS_Label5.Text = "Bộ phận:"
        '
        'txtSeriNo
        '
        Me.txtSeriNo.EditValue = ""
        Me.txtSeriNo.EnterMoveNextControl = True
        Me.txtSeriNo.IsASCII = True
        Me.txtSeriNo.IsCanEdit = True
        Me.txtSeriNo.Location = New System.Drawing.Point(90, 79)
        Me.txtSeriNo.Name = "txtSeriNo"
        Me.txtSeriNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSeriNo.Properties.MaxLength = 10
        Me.txtSeriNo.Size = New System.Drawing.Size(128, 20)
        Me.txtSeriNo.TabIndex = 10
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(419, 36)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(88, 14)
        Me.JS_Label3.TabIndex = 15
        Me.JS_Label3.Text = "Tháng sử dụng:"
        '
        'cmbPeriodID2
        '
        Me.cmbPeriodID2.EditValue = ""
        Me.cmbPeriodID2.EnterMoveNextControl = True
        Me.cmbPeriodID2.IsCanEdit = True
        Me.cmbPeriodID2.IsMenuHide = False
        Me.cmbPeriodID2.Location = New System.Drawing.Point(514, 33)
        Me.cmbPeriodID2.Name = "cmbPeriodID2"
        Me.cmbPeriodID2.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cmbPeriodID2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPeriodID2.Properties.MaxLength = 10
        Me.cmbPeriodID2.Properties.NullText = ""
        Me.cmbPeriodID2.Size = New System.Drawing.Size(100, 20)
        Me.cmbPeriodID2.TabIndex = 16
        Me.cmbPeriodID2.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(419, 13)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(89, 14)
        Me.JS_Label2.TabIndex = 13
        Me.JS_Label2.Text = "Tháng sản xuất:"
        '
        'cmbPeriodID1
        '
        Me.cmbPeriodID1.EditValue = ""
        Me.cmbPeriodID1.EnterMoveNextControl = True
        Me.cmbPeriodID1.IsCanEdit = True
        Me.cmbPeriodID1.IsMenuHide = False
        Me.cmbPeriodID1.Location = New System.Drawing.Point(514, 10)
        Me.cmbPeriodID1.Name = "cmbPeriodID1"
        Me.cmbPeriodID1.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cmbPeriodID1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPeriodID1.Properties.MaxLength = 10
        Me.cmbPeriodID1.Properties.NullText = ""
        Me.cmbPeriodID1.Size = New System.Drawing.Size(100, 20)
        Me.cmbPeriodID1.TabIndex = 14
        Me.cmbPeriodID1.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(15, 82)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(42, 14)
        Me.JS_Label1.TabIndex = 9
        Me.JS_Label1.Text = "Số Seri:"
        '
        'btnTree
        '
        Me.btnTree.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTree.Appearance.Options.UseFont = True
        Me.btnTree.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnTree.ImageOptions.Image = CType(resources.GetObject("btnTree.ImageOptions.Image"), System.Drawing.Image)
        Me.btnTree.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnTree.IsCanEdit = False
        Me.btnTree.Location = New System.Drawing.Point(384, 10)
        Me.btnTree.MenuStrip = Nothing
        Me.btnTree.Name = "btnTree"
        Me.btnTree.Size = New System.Drawing.Size(26, 20)
        Me.btnTree.TabIndex = 5
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(226, 13)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Mã model:"
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(626, 79)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(50, 20)
        Me.chkIsLocked.TabIndex = 24
        Me.chkIsLocked.TabStop = False
        Me.chkIsLocked.Value = 0
        '
        'txtMachineName2
        '
        Me.txtMachineName2.EditValue = ""
        Me.txtMachineName2.EnterMoveNextControl = True
        Me.txtMachineName2.IsASCII = False
        Me.txtMachineName2.IsCanEdit = True
        Me.txtMachineName2.Location = New System.Drawing.Point(90, 56)
        Me.txtMachineName2.Name = "txtMachineName2"
        Me.txtMachineName2.Properties.MaxLength = 100
        Me.txtMachineName2.Size = New System.Drawing.Size(320, 20)
        Me.txtMachineName2.TabIndex = 8
        '
        'txtMachineName1
        '
        Me.txtMachineName1.EditValue = ""
        Me.txtMachineName1.EnterMoveNextControl = True
        Me.txtMachineName1.IsASCII = False
        Me.txtMachineName1.IsCanEdit = True
        Me.txtMachineName1.Location = New System.Drawing.Point(90, 33)
        Me.txtMachineName1.Name = "txtMachineName1"
        Me.txtMachineName1.Properties.MaxLength = 100
        Me.txtMachineName1.Size = New System.Drawing.Size(320, 20)
        Me.txtMachineName1.TabIndex = 7
        '
        'lbBankName
        '
        Me.lbBankName.Location = New System.Drawing.Point(15, 36)
        Me.lbBankName.Name = "lbBankName"
        Me.lbBankName.Size = New System.Drawing.Size(52, 14)
        Me.lbBankName.TabIndex = 6
        Me.lbBankName.Text = "Tên máy:"
        '
        'txtMachineID
        '
        Me.txtMachineID.EditValue = ""
        Me.txtMachineID.EnterMoveNextControl = True
        Me.txtMachineID.IsASCII = True
        Me.txtMachineID.IsCanEdit = True
        Me.txtMachineID.Location = New System.Drawing.Point(90, 10)
        Me.txtMachineID.Name = "txtMachineID"
        Me.txtMachineID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMachineID.Properties.MaxLength = 15
        Me.txtMachineID.Size = New System.Drawing.Size(104, 20)
        Me.txtMachineID.TabIndex = 1
        '
        'JS_Label66
        '
        Me.JS_Label66.Location = New System.Drawing.Point(15, 13)
        Me.JS_Label66.Name = "JS_Label66"
        Me.JS_Label66.Size = New System.Drawing.Size(45, 14)
        Me.JS_Label66.TabIndex = 0
        Me.JS_Label66.Text = "Mã máy:"
        '
        'EM_frmMachine
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "EM_frmMachine"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Danh mục máy"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbList.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.flpTool, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpTool.ResumeLayout(False)
        CType(Me.slkModelID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkDepartID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDepartID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkProdLineID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvProdLineID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsCap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsTest.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsMaint.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSeriNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPeriodID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPeriodID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMachineName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMachineName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMachineID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grbList As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_FindBar1 As Welvotro.Libs.JS_FindBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsCap As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsTest As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsMaint As Welvotro.Libs.JS_CheckBox
    Friend WithEvents btnID As Welvotro.Libs.JS_Button
    Friend WithEvents cmbBranchID As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents txtSeriNo As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbPeriodID2 As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbPeriodID1 As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents btnTree As Welvotro.Libs.JS_Button
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsLocked As Welvotro.Libs.JS_CheckBox
    Friend WithEvents txtMachineName2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtMachineName1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbBankName As Welvotro.Libs.JS_Label
    Friend WithEvents txtMachineID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label66 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents slkProdLineID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvProdLineID As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_Label6 As Welvotro.Libs.JS_Label
    Friend WithEvents slkDepartID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvDepartID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkModelID As Welvotro.Libs.JS_Search
    Friend WithEvents JS_GridView1 As Welvotro.Libs.JS_GridView
    Friend WithEvents flpTool As DevExpress.Utils.FlyoutPanel
    Friend WithEvents btnLock As Welvotro.Libs.JS_Button
End Class
