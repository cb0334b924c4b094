<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AD_frmUserList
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
        Dim ButtonImageOptions3 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AD_frmUserList))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.flpAllow = New DevExpress.Utils.FlyoutPanel()
        Me.btnRoot = New Welvotro.Libs.JS_Button()
        Me.btnADP = New Welvotro.Libs.JS_Button()
        Me.btnCLS = New Welvotro.Libs.JS_Button()
        Me.btnCLA = New Welvotro.Libs.JS_Button()
        Me.btnADD = New Welvotro.Libs.JS_Button()
        Me.lblDock = New Welvotro.Libs.JS_Label()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.slkDepartID = New Welvotro.Libs.JS_Search()
        Me.dgvDepartID = New Welvotro.Libs.JS_GridView()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.btnID = New Welvotro.Libs.JS_Button()
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl11 = New Welvotro.Libs.JS_Label()
        Me.btnReset = New Welvotro.Libs.JS_Button()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsAdmin = New Welvotro.Libs.JS_CheckBox()
        Me.txtUserPass2 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.txtUserPass1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.txtEmailAddr = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.txtUserName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtUserID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.btnDelImage = New Welvotro.Libs.JS_Button()
        Me.btnUpImage = New Welvotro.Libs.JS_Button()
        Me.imgSignature = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.flpAllow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpAllow.SuspendLayout()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.slkDepartID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDepartID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAdmin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserPass2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserPass1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmailAddr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgSignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1_Container.Controls.Add(Me.flpAllow)
        Me.DockPanel1_Container.Controls.Add(Me.JS_FindBar1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(4, 26)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(273, 700)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'flpAllow
        '
        Me.flpAllow.Controls.Add(Me.btnRoot)
        Me.flpAllow.Controls.Add(Me.btnADP)
        Me.flpAllow.Controls.Add(Me.btnCLS)
        Me.flpAllow.Controls.Add(Me.btnCLA)
        Me.flpAllow.Controls.Add(Me.btnADD)
        Me.flpAllow.Location = New System.Drawing.Point(26, 255)
        Me.flpAllow.Name = "flpAllow"
        Me.flpAllow.Options.AnchorType = CType(5, DevExpress.Utils.Win.PopupToolWindowAnchor)
        Me.flpAllow.OwnerControl = Me.lblDock
        Me.flpAllow.ParentForm = Me
        Me.flpAllow.Size = New System.Drawing.Size(200, 223)
        Me.flpAllow.TabIndex = 1
        '
        'btnRoot
        '
        Me.btnRoot.Appearance.Options.UseTextOptions = True
        Me.btnRoot.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnRoot.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hidden
        Me.btnRoot.ImageOptions.Image = My.Resources.Resources.boorderitem_16x16
        Me.btnRoot.IsCanEdit = False
        Me.btnRoot.Location = New System.Drawing.Point(15, 188)
        Me.btnRoot.MenuStrip = Nothing
        Me.btnRoot.Name = "btnRoot"
        Me.btnRoot.Size = New System.Drawing.Size(171, 23)
        Me.btnRoot.TabIndex = 4
        Me.btnRoot.Text = "Cấp quyền Root cho User"
        Me.btnRoot.ToolTip = "- Quyền Root là quyền cao hơn quyền Admin." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Chỉ một User là được cấp" & _
            " quyền Root." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- User Root mới được cấp quyền Root." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-" & _
            " Sau khi cấp quyền Root cho User khác, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "==> User sẽ mất quyền Root" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnADP
        '
        Me.btnADP.Appearance.Options.UseTextOptions = True
        Me.btnADP.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnADP.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hidden
        Me.btnADP.ImageOptions.Image = My.Resources.Resources.bopermission_16x16
        Me.btnADP.IsCanEdit = False
        Me.btnADP.Location = New System.Drawing.Point(15, 9)
        Me.btnADP.MenuStrip = Nothing
        Me.btnADP.Name = "btnADP"
        Me.btnADP.Size = New System.Drawing.Size(171, 23)
        Me.btnADP.TabIndex = 0
        Me.btnADP.Text = "Quyền sử dụng (menu)"
        Me.btnADP.ToolTip = "Cấp quyền sử dụng chức năng (menu)"
        '
        'btnCLS
        '
        Me.btnCLS.Appearance.Options.UseTextOptions = True
        Me.btnCLS.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnCLS.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hidden
        Me.btnCLS.ImageOptions.Image = My.Resources.Resources.boorderitem_16x16
        Me.btnCLS.IsCanEdit = False
        Me.btnCLS.Location = New System.Drawing.Point(15, 96)
        Me.btnCLS.MenuStrip = Nothing
        Me.btnCLS.Name = "btnCLS"
        Me.btnCLS.Size = New System.Drawing.Size(171, 23)
        Me.btnCLS.TabIndex = 3
        Me.btnCLS.Text = "Danh mục Kho hàng"
        Me.btnCLS.ToolTip = "Cấp quyền danh kho"
        '
        'btnCLA
        '
        Me.btnCLA.Appearance.Options.UseTextOptions = True
        Me.btnCLA.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnCLA.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hidden
        Me.btnCLA.ImageOptions.Image = My.Resources.Resources.currency_16x16
        Me.btnCLA.IsCanEdit = False
        Me.btnCLA.Location = New System.Drawing.Point(15, 67)
        Me.btnCLA.MenuStrip = Nothing
        Me.btnCLA.Name = "btnCLA"
        Me.btnCLA.Size = New System.Drawing.Size(171, 23)
        Me.btnCLA.TabIndex = 2
        Me.btnCLA.Text = "Danh mục Tài khoản tiền"
        Me.btnCLA.ToolTip = "Cấp quyền tài khoản tiền"
        '
        'btnADD
        '
        Me.btnADD.Appearance.Options.UseTextOptions = True
        Me.btnADD.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnADD.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hidden
        Me.btnADD.ImageOptions.Image = My.Resources.Resources.User16
        Me.btnADD.IsCanEdit = False
        Me.btnADD.Location = New System.Drawing.Point(15, 38)
        Me.btnADD.MenuStrip = Nothing
        Me.btnADD.Name = "btnADD"
        Me.btnADD.Size = New System.Drawing.Size(171, 23)
        Me.btnADD.TabIndex = 1
        Me.btnADD.Text = "Danh mục Bộ phận"
        Me.btnADD.ToolTip = "Cấp quyền danh mục bộ phận"
        '
        'lblDock
        '
        Me.lblDock.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDock.Appearance.Options.UseFont = True
        Me.lblDock.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblDock.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblDock.Location = New System.Drawing.Point(1068, 24)
        Me.lblDock.Name = "lblDock"
        Me.lblDock.Size = New System.Drawing.Size(0, 703)
        Me.lblDock.TabIndex = 3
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
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.btnDelImage)
        Me.JS_PanelControl1.Controls.Add(Me.btnUpImage)
        Me.JS_PanelControl1.Controls.Add(Me.imgSignature)
        Me.JS_PanelControl1.Controls.Add(Me.slkDepartID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.btnID)
        Me.JS_PanelControl1.Controls.Add(Me.cmbBranchID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl11)
        Me.JS_PanelControl1.Controls.Add(Me.btnReset)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsLocked)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsAdmin)
        Me.JS_PanelControl1.Controls.Add(Me.txtUserPass2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl5)
        Me.JS_PanelControl1.Controls.Add(Me.txtUserPass1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl1.Controls.Add(Me.txtEmailAddr)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Controls.Add(Me.txtUserName)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.txtUserID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 24)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 8)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1066, 133)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'slkDepartID
        '
        Me.slkDepartID.EnterMoveNextControl = True
        Me.slkDepartID.IsCanEdit = True
        Me.slkDepartID.IsMenuHide = False
        Me.slkDepartID.Location = New System.Drawing.Point(324, 10)
        Me.slkDepartID.Name = "slkDepartID"
        Me.slkDepartID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDepartID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDepartID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkDepartID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkDepartID.Properties.NullText = ""
        Me.slkDepartID.Properties.PopupView = Me.dgvDepartID
        Me.slkDepartID.Properties.ShowClearButton = False
        Me.slkDepartID.Properties.ShowNullValuePrompt = CType((DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorFocused Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EmptyValue), DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.slkDepartID.Properties.ValidateOnEnterKey = True
        Me.slkDepartID.Size = New System.Drawing.Size(87, 20)
        Me.slkDepartID.TabIndex = 4
        '
        'dgvDepartID
        '
        Me.dgvDepartID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvDepartID.Name = "dgvDepartID"
        Me.dgvDepartID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvDepartID.OptionsView.ShowGroupPanel = False
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(269, 13)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(49, 14)
        Me.JS_Label1.TabIndex = 3
        Me.JS_Label1.Text = "Bộ phận:"
        '
        'btnID
        '
        Me.btnID.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnID.Appearance.Options.UseFont = True
        Me.btnID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hidden
        Me.btnID.ImageOptions.Image = CType(resources.GetObject("btnID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnID.ImageOptions.Location = CType(2, DevExpress.XtraEditors.ImageLocation)
        Me.btnID.IsCanEdit = False
        Me.btnID.Location = New System.Drawing.Point(240, 10)
        Me.btnID.MenuStrip = Nothing
        Me.btnID.Name = "btnID"
        Me.btnID.Size = New System.Drawing.Size(20, 20)
        Me.btnID.TabIndex = 2
        Me.btnID.TabStop = False
        Me.btnID.ToolTip = "Đổi mã đơn vị"
        '
        'cmbBranchID
        '
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.Enabled = False
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = False
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(495, 10)
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBranchID.Properties.Appearance.Options.UseFont = True
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(70, 20)
        Me.cmbBranchID.TabIndex = 6
        Me.cmbBranchID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Location = New System.Drawing.Point(423, 13)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(67, 14)
        Me.LabelControl11.TabIndex = 5
        Me.LabelControl11.Text = "Đơn vị (CN):"
        '
        'btnReset
        '
        Me.btnReset.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hidden
        Me.btnReset.IsCanEdit = False
        Me.btnReset.Location = New System.Drawing.Point(391, 79)
        Me.btnReset.MenuStrip = Nothing
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(20, 43)
        Me.btnReset.TabIndex = 17
        Me.btnReset.Text = "..."
        Me.btnReset.ToolTip = "Reset password"
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(421, 103)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsLocked.Properties.Appearance.Options.UseFont = True
        Me.chkIsLocked.Properties.Caption = "Cấm sử dụng (Khóa)"
        Me.chkIsLocked.Size = New System.Drawing.Size(153, 20)
        Me.chkIsLocked.TabIndex = 18
        Me.chkIsLocked.Value = CType(0, Byte)
        '
        'chkIsAdmin
        '
        Me.chkIsAdmin.EnterMoveNextControl = True
        Me.chkIsAdmin.IsCanEdit = True
        Me.chkIsAdmin.Location = New System.Drawing.Point(421, 34)
        Me.chkIsAdmin.Name = "chkIsAdmin"
        Me.chkIsAdmin.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAdmin.Properties.Appearance.Options.UseFont = True
        Me.chkIsAdmin.Properties.AutoHeight = False
        Me.chkIsAdmin.Properties.AutoWidth = True
        Me.chkIsAdmin.Properties.Caption = "Tài khoản quản trị"
        Me.chkIsAdmin.Size = New System.Drawing.Size(122, 19)
        Me.chkIsAdmin.TabIndex = 16
        Me.chkIsAdmin.Value = CType(0, Byte)
        '
        'txtUserPass2
        '
        Me.txtUserPass2.EditValue = ""
        Me.txtUserPass2.EnterMoveNextControl = True
        Me.txtUserPass2.IsASCII = False
        Me.txtUserPass2.IsCanEdit = True
        Me.txtUserPass2.Location = New System.Drawing.Point(116, 102)
        Me.txtUserPass2.Name = "txtUserPass2"
        Me.txtUserPass2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserPass2.Properties.Appearance.Options.UseFont = True
        Me.txtUserPass2.Properties.MaxLength = 20
        Me.txtUserPass2.Properties.UseSystemPasswordChar = True
        Me.txtUserPass2.Size = New System.Drawing.Size(269, 20)
        Me.txtUserPass2.TabIndex = 14
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(16, 105)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(54, 14)
        Me.LabelControl5.TabIndex = 13
        Me.LabelControl5.Text = "Xác nhận:"
        '
        'txtUserPass1
        '
        Me.txtUserPass1.EditValue = ""
        Me.txtUserPass1.EnterMoveNextControl = True
        Me.txtUserPass1.IsASCII = False
        Me.txtUserPass1.IsCanEdit = True
        Me.txtUserPass1.Location = New System.Drawing.Point(116, 79)
        Me.txtUserPass1.Name = "txtUserPass1"
        Me.txtUserPass1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserPass1.Properties.Appearance.Options.UseFont = True
        Me.txtUserPass1.Properties.MaxLength = 20
        Me.txtUserPass1.Properties.UseSystemPasswordChar = True
        Me.txtUserPass1.Size = New System.Drawing.Size(269, 20)
        Me.txtUserPass1.TabIndex = 12
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(16, 82)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(54, 14)
        Me.LabelControl4.TabIndex = 11
        Me.LabelControl4.Text = "Mật khẩu:"
        '
        'txtEmailAddr
        '
        Me.txtEmailAddr.EditValue = ""
        Me.txtEmailAddr.EnterMoveNextControl = True
        Me.txtEmailAddr.IsASCII = False
        Me.txtEmailAddr.IsCanEdit = True
        Me.txtEmailAddr.Location = New System.Drawing.Point(116, 56)
        Me.txtEmailAddr.Name = "txtEmailAddr"
        Me.txtEmailAddr.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailAddr.Properties.Appearance.Options.UseFont = True
        Me.txtEmailAddr.Size = New System.Drawing.Size(295, 20)
        Me.txtEmailAddr.TabIndex = 10
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(16, 59)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(70, 14)
        Me.LabelControl3.TabIndex = 9
        Me.LabelControl3.Text = "Địa chỉ Email:"
        '
        'txtUserName
        '
        Me.txtUserName.EditValue = ""
        Me.txtUserName.EnterMoveNextControl = True
        Me.txtUserName.IsASCII = False
        Me.txtUserName.IsCanEdit = True
        Me.txtUserName.Location = New System.Drawing.Point(116, 33)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserName.Properties.Appearance.Options.UseFont = True
        Me.txtUserName.Properties.MaxLength = 100
        Me.txtUserName.Size = New System.Drawing.Size(295, 20)
        Me.txtUserName.TabIndex = 8
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(16, 36)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl2.TabIndex = 7
        Me.LabelControl2.Text = "Tên tài khoản:"
        '
        'txtUserID
        '
        Me.txtUserID.EditValue = ""
        Me.txtUserID.EnterMoveNextControl = True
        Me.txtUserID.IsASCII = True
        Me.txtUserID.IsCanEdit = True
        Me.txtUserID.Location = New System.Drawing.Point(116, 10)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserID.Properties.Appearance.Options.UseFont = True
        Me.txtUserID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUserID.Properties.MaxLength = 20
        Me.txtUserID.Size = New System.Drawing.Size(120, 20)
        Me.txtUserID.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(16, 13)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(73, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Mã tài khoản:"
        '
        'grbList
        '
        Me.grbList.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbList.AppearanceCaption.Options.UseFont = True
        Me.grbList.CaptionImageOptions.Image = My.Resources.Resources.right_16x16
        Me.grbList.Controls.Add(Me.dgcList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        Me.grbList.Controls.Add(Me.JS_PanelControl1)
        Me.grbList.Controls.Add(Me.lblDock)
        ButtonImageOptions1.Image = My.Resources.Resources.team_16x16
        ButtonImageOptions2.Image = My.Resources.Resources.bopermission_16x16
        ButtonImageOptions3.Image = My.Resources.Resources.mapit_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Chọn nhân viên được quyền quản lý", -1, True, Nothing, True, False, True, "Mng", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Cấp quyền danh mục", False, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Cấp quyền danh mục", -1, True, Nothing, True, False, True, "Allow", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("", True, ButtonImageOptions3, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Chia line kết nối cho Users.", -1, True, Nothing, True, False, True, "Line", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(1070, 729)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "TÀI KHOẢN NGƯỜI DÙNG"
        Me.grbList.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(271, 374)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(318, 189)
        Me.dgcList.TabIndex = 2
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 157)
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
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'btnDelImage
        '
        Me.btnDelImage.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hidden
        Me.btnDelImage.ImageOptions.Image = CType(resources.GetObject("btnDelImage.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDelImage.IsCanEdit = True
        Me.btnDelImage.Location = New System.Drawing.Point(748, 41)
        Me.btnDelImage.MenuStrip = Nothing
        Me.btnDelImage.Name = "btnDelImage"
        Me.btnDelImage.Size = New System.Drawing.Size(90, 25)
        Me.btnDelImage.TabIndex = 31
        Me.btnDelImage.Text = "Xóa chữ ký"
        '
        'btnUpImage
        '
        Me.btnUpImage.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hidden
        Me.btnUpImage.ImageOptions.Image = CType(resources.GetObject("btnUpImage.ImageOptions.Image"), System.Drawing.Image)
        Me.btnUpImage.IsCanEdit = True
        Me.btnUpImage.Location = New System.Drawing.Point(748, 10)
        Me.btnUpImage.MenuStrip = Nothing
        Me.btnUpImage.Name = "btnUpImage"
        Me.btnUpImage.Size = New System.Drawing.Size(90, 25)
        Me.btnUpImage.TabIndex = 30
        Me.btnUpImage.Text = "Lưu chữ ký"
        '
        'imgSignature
        '
        Me.imgSignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgSignature.Location = New System.Drawing.Point(580, 10)
        Me.imgSignature.Name = "imgSignature"
        Me.imgSignature.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.imgSignature.Properties.Appearance.Options.UseBackColor = True
        Me.imgSignature.Properties.ReadOnly = True
        Me.imgSignature.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.imgSignature.Properties.ShowMenu = False
        Me.imgSignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.imgSignature.Size = New System.Drawing.Size(162, 113)
        Me.imgSignature.TabIndex = 29
        Me.imgSignature.ToolTip = "Hình chữ ký"
        '
        'AD_frmUserList
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "AD_frmUserList"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Tài khoản người dùng"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.flpAllow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpAllow.ResumeLayout(False)
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.slkDepartID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDepartID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAdmin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserPass2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserPass1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmailAddr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbList.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgSignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grbList As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_FindBar1 As Welvotro.Libs.JS_FindBar
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents btnID As Welvotro.Libs.JS_Button
    Friend WithEvents cmbBranchID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl11 As Welvotro.Libs.JS_Label
    Friend WithEvents btnReset As Welvotro.Libs.JS_Button
    Friend WithEvents chkIsLocked As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsAdmin As Welvotro.Libs.JS_CheckBox
    Friend WithEvents txtUserPass2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl5 As Welvotro.Libs.JS_Label
    Friend WithEvents txtUserPass1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl4 As Welvotro.Libs.JS_Label
    Friend WithEvents txtEmailAddr As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents txtUserName As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtUserID As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents flpAllow As DevExpress.Utils.FlyoutPanel
    Friend WithEvents btnADP As Welvotro.Libs.JS_Button
    Friend WithEvents btnCLS As Welvotro.Libs.JS_Button
    Friend WithEvents btnCLA As Welvotro.Libs.JS_Button
    Friend WithEvents btnADD As Welvotro.Libs.JS_Button
    Friend WithEvents btnRoot As Welvotro.Libs.JS_Button
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents lblDock As Welvotro.Libs.JS_Label
    Friend WithEvents slkDepartID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvDepartID As Welvotro.Libs.JS_GridView
    Friend WithEvents btnDelImage As Welvotro.Libs.JS_Button
    Friend WithEvents btnUpImage As Welvotro.Libs.JS_Button
    Friend WithEvents imgSignature As DevExpress.XtraEditors.PictureEdit
End Class
