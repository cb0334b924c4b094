<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CL_frmAccountList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmAccountList))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.btnID = New Welvotro.Libs.JS_Button()
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.txtiAccountText = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.cmbiAccount = New Welvotro.Libs.JS_Combo()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.txtAccountName2 = New Welvotro.Libs.JS_TextBox()
        Me.cmbBankAcnoID = New Welvotro.Libs.JS_Combo()
        Me.cmbOrglID = New Welvotro.Libs.JS_Combo()
        Me.cmbParentID = New Welvotro.Libs.JS_Combo()
        Me.lbBankAcnoID = New Welvotro.Libs.JS_Label()
        Me.chkIsProj = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsCost = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsJob = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsParent = New Welvotro.Libs.JS_CheckBox()
        Me.txtAccountName1 = New Welvotro.Libs.JS_TextBox()
        Me.txtParentID = New Welvotro.Libs.JS_TextBox()
        Me.txtAccountID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiAccountText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiAccount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAccountName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBankAcnoID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOrglID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbParentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsProj.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsCost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsJob.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsParent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAccountName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtParentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAccountID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1.SavedSizeFactor = 0.0R
        Me.DockPanel1.Size = New System.Drawing.Size(280, 749)
        Me.DockPanel1.Text = "Công cụ Tìm kiếm"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.JS_FindBar1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(5, 23)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(271, 722)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(271, 722)
        Me.JS_FindBar1.TabIndex = 0
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.JS_GroupControl1.CaptionImageOptions.Image = My.Resources.Resources.right_16x16
        Me.JS_GroupControl1.Controls.Add(Me.dgcList)
        Me.JS_GroupControl1.Controls.Add(Me.JS_ActionBar1)
        Me.JS_GroupControl1.Controls.Add(Me.JS_PanelControl1)
        ButtonImageOptions1.Image = My.Resources.Resources.left_16x16
        ButtonImageOptions2.Image = My.Resources.Resources.up2_16x16
        Me.JS_GroupControl1.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1)})
        Me.JS_GroupControl1.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(804, 749)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "HỆ THỐNG TÀI KHOẢN"
        Me.JS_GroupControl1.Text1 = Nothing
        Me.JS_GroupControl1.Text2 = Nothing
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 200)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(800, 547)
        Me.dgcList.TabIndex = 2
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 162)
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
        Me.JS_PanelControl1.Controls.Add(Me.btnID)
        Me.JS_PanelControl1.Controls.Add(Me.cmbBranchID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl6)
        Me.JS_PanelControl1.Controls.Add(Me.txtiAccountText)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl5)
        Me.JS_PanelControl1.Controls.Add(Me.cmbiAccount)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl1.Controls.Add(Me.txtAccountName2)
        Me.JS_PanelControl1.Controls.Add(Me.cmbBankAcnoID)
        Me.JS_PanelControl1.Controls.Add(Me.cmbOrglID)
        Me.JS_PanelControl1.Controls.Add(Me.cmbParentID)
        Me.JS_PanelControl1.Controls.Add(Me.lbBankAcnoID)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsProj)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsCost)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsJob)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsParent)
        Me.JS_PanelControl1.Controls.Add(Me.txtAccountName1)
        Me.JS_PanelControl1.Controls.Add(Me.txtParentID)
        Me.JS_PanelControl1.Controls.Add(Me.txtAccountID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsLocked)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = True
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 30)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 12)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(800, 132)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'btnID
        '
        Me.btnID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnID.ImageOptions.Image = CType(resources.GetObject("btnID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.btnID.IsCanEdit = False
        Me.btnID.Location = New System.Drawing.Point(210, 10)
        Me.btnID.MenuStrip = Nothing
        Me.btnID.Name = "btnID"
        Me.btnID.Size = New System.Drawing.Size(20, 20)
        Me.btnID.TabIndex = 2
        Me.btnID.TabStop = False
        Me.btnID.Text1 = Nothing
        Me.btnID.Text2 = Nothing
        '
        'cmbBranchID
        '
        Me.cmbBranchID.ComboID = Nothing
        Me.cmbBranchID.DataSource = Nothing
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(498, 102)
        Me.cmbBranchID.MenuID = ""
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(80, 20)
        Me.cmbBranchID.TabIndex = 17
        Me.cmbBranchID.ToolTip = "Chỉ dành cho tài khoản Tiền (11x)"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(455, 105)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl6.TabIndex = 16
        Me.LabelControl6.Text = "Đơn vị:"
        Me.LabelControl6.Text1 = Nothing
        Me.LabelControl6.Text2 = Nothing
        '
        'txtiAccountText
        '
        Me.txtiAccountText.EditValue = ""
        Me.txtiAccountText.EnterMoveNextControl = True
        Me.txtiAccountText.IsASCII = False
        Me.txtiAccountText.IsCanEdit = True
        Me.txtiAccountText.Location = New System.Drawing.Point(376, 10)
        Me.txtiAccountText.Name = "txtiAccountText"
        Me.txtiAccountText.Properties.ReadOnly = True
        Me.txtiAccountText.Size = New System.Drawing.Size(202, 20)
        Me.txtiAccountText.TabIndex = 5
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(16, 105)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(62, 14)
        Me.LabelControl5.TabIndex = 12
        Me.LabelControl5.Text = "Nguyên tệ:"
        Me.LabelControl5.Text1 = Nothing
        Me.LabelControl5.Text2 = Nothing
        '
        'cmbiAccount
        '
        Me.cmbiAccount.ComboID = Nothing
        Me.cmbiAccount.DataSource = Nothing
        Me.cmbiAccount.EditValue = ""
        Me.cmbiAccount.EnterMoveNextControl = True
        Me.cmbiAccount.IsCanEdit = True
        Me.cmbiAccount.IsMenuHide = False
        Me.cmbiAccount.Location = New System.Drawing.Point(320, 10)
        Me.cmbiAccount.MenuID = ""
        Me.cmbiAccount.Name = "cmbiAccount"
        Me.cmbiAccount.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiAccount.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiAccount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiAccount.Properties.MaxLength = 20
        Me.cmbiAccount.Properties.NullText = ""
        Me.cmbiAccount.Size = New System.Drawing.Size(50, 20)
        Me.cmbiAccount.TabIndex = 4
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(244, 13)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(79, 14)
        Me.LabelControl4.TabIndex = 3
        Me.LabelControl4.Text = "Loại tài khoản:"
        Me.LabelControl4.Text1 = Nothing
        Me.LabelControl4.Text2 = Nothing
        '
        'txtAccountName2
        '
        Me.txtAccountName2.EditValue = ""
        Me.txtAccountName2.EnterMoveNextControl = True
        Me.txtAccountName2.IsASCII = False
        Me.txtAccountName2.IsCanEdit = True
        Me.txtAccountName2.Location = New System.Drawing.Point(106, 79)
        Me.txtAccountName2.Name = "txtAccountName2"
        Me.txtAccountName2.Properties.MaxLength = 200
        Me.txtAccountName2.Size = New System.Drawing.Size(472, 20)
        Me.txtAccountName2.TabIndex = 11
        '
        'cmbBankAcnoID
        '
        Me.cmbBankAcnoID.ComboID = Nothing
        Me.cmbBankAcnoID.DataSource = Nothing
        Me.cmbBankAcnoID.EditValue = ""
        Me.cmbBankAcnoID.EnterMoveNextControl = True
        Me.cmbBankAcnoID.IsCanEdit = True
        Me.cmbBankAcnoID.IsMenuHide = False
        Me.cmbBankAcnoID.Location = New System.Drawing.Point(345, 102)
        Me.cmbBankAcnoID.MenuID = ""
        Me.cmbBankAcnoID.Name = "cmbBankAcnoID"
        Me.cmbBankAcnoID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBankAcnoID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBankAcnoID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBankAcnoID.Properties.MaxLength = 5
        Me.cmbBankAcnoID.Properties.NullText = ""
        Me.cmbBankAcnoID.Size = New System.Drawing.Size(94, 20)
        Me.cmbBankAcnoID.TabIndex = 15
        Me.cmbBankAcnoID.ToolTip = "Chỉ dành cho tài khoản ngân hàng"
        '
        'cmbOrglID
        '
        Me.cmbOrglID.ComboID = Nothing
        Me.cmbOrglID.DataSource = Nothing
        Me.cmbOrglID.EditValue = ""
        Me.cmbOrglID.EnterMoveNextControl = True
        Me.cmbOrglID.IsCanEdit = True
        Me.cmbOrglID.IsMenuHide = False
        Me.cmbOrglID.Location = New System.Drawing.Point(106, 102)
        Me.cmbOrglID.MenuID = ""
        Me.cmbOrglID.Name = "cmbOrglID"
        Me.cmbOrglID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOrglID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOrglID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbOrglID.Properties.MaxLength = 3
        Me.cmbOrglID.Properties.NullText = ""
        Me.cmbOrglID.Size = New System.Drawing.Size(98, 20)
        Me.cmbOrglID.TabIndex = 13
        Me.cmbOrglID.ToolTip = "Tiền Nguyên tệ: Chỉ dành cho tài khoản Tiền (11x)"
        '
        'cmbParentID
        '
        Me.cmbParentID.ComboID = Nothing
        Me.cmbParentID.DataSource = Nothing
        Me.cmbParentID.EditValue = ""
        Me.cmbParentID.EnterMoveNextControl = True
        Me.cmbParentID.IsCanEdit = True
        Me.cmbParentID.IsMenuHide = False
        Me.cmbParentID.Location = New System.Drawing.Point(106, 33)
        Me.cmbParentID.MenuID = ""
        Me.cmbParentID.Name = "cmbParentID"
        Me.cmbParentID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbParentID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbParentID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbParentID.Properties.MaxLength = 20
        Me.cmbParentID.Properties.NullText = ""
        Me.cmbParentID.Size = New System.Drawing.Size(98, 20)
        Me.cmbParentID.TabIndex = 7
        '
        'lbBankAcnoID
        '
        Me.lbBankAcnoID.Location = New System.Drawing.Point(210, 105)
        Me.lbBankAcnoID.Name = "lbBankAcnoID"
        Me.lbBankAcnoID.Size = New System.Drawing.Size(134, 14)
        Me.lbBankAcnoID.TabIndex = 14
        Me.lbBankAcnoID.Text = "Số tài khoản ngân hàng:"
        Me.lbBankAcnoID.Text1 = Nothing
        Me.lbBankAcnoID.Text2 = Nothing
        '
        'chkIsProj
        '
        Me.chkIsProj.EnterMoveNextControl = True
        Me.chkIsProj.IsCanEdit = True
        Me.chkIsProj.Location = New System.Drawing.Point(587, 79)
        Me.chkIsProj.Name = "chkIsProj"
        Me.chkIsProj.Properties.AutoHeight = False
        Me.chkIsProj.Properties.AutoWidth = True
        Me.chkIsProj.Properties.Caption = "Tài khoản chi tiết Dự án"
        Me.chkIsProj.Size = New System.Drawing.Size(154, 20)
        Me.chkIsProj.TabIndex = 21
        Me.chkIsProj.Text1 = Nothing
        Me.chkIsProj.Text2 = Nothing
        Me.chkIsProj.Value = 0
        '
        'chkIsCost
        '
        Me.chkIsCost.EnterMoveNextControl = True
        Me.chkIsCost.IsCanEdit = True
        Me.chkIsCost.Location = New System.Drawing.Point(587, 56)
        Me.chkIsCost.Name = "chkIsCost"
        Me.chkIsCost.Properties.AutoHeight = False
        Me.chkIsCost.Properties.AutoWidth = True
        Me.chkIsCost.Properties.Caption = "Tài khoản chi tiết Mục phí"
        Me.chkIsCost.Size = New System.Drawing.Size(163, 20)
        Me.chkIsCost.TabIndex = 20
        Me.chkIsCost.Text1 = Nothing
        Me.chkIsCost.Text2 = Nothing
        Me.chkIsCost.Value = 0
        '
        'chkIsJob
        '
        Me.chkIsJob.EnterMoveNextControl = True
        Me.chkIsJob.IsCanEdit = True
        Me.chkIsJob.Location = New System.Drawing.Point(587, 33)
        Me.chkIsJob.Name = "chkIsJob"
        Me.chkIsJob.Properties.AutoHeight = False
        Me.chkIsJob.Properties.AutoWidth = True
        Me.chkIsJob.Properties.Caption = "Tài khoản chi tiết TTCP"
        Me.chkIsJob.Size = New System.Drawing.Size(151, 20)
        Me.chkIsJob.TabIndex = 19
        Me.chkIsJob.Text1 = Nothing
        Me.chkIsJob.Text2 = Nothing
        Me.chkIsJob.Value = 0
        '
        'chkIsParent
        '
        Me.chkIsParent.EnterMoveNextControl = True
        Me.chkIsParent.IsCanEdit = True
        Me.chkIsParent.Location = New System.Drawing.Point(587, 11)
        Me.chkIsParent.Name = "chkIsParent"
        Me.chkIsParent.Properties.AutoHeight = False
        Me.chkIsParent.Properties.AutoWidth = True
        Me.chkIsParent.Properties.Caption = "Là Tài khoản cha"
        Me.chkIsParent.Size = New System.Drawing.Size(114, 20)
        Me.chkIsParent.TabIndex = 18
        Me.chkIsParent.Text1 = Nothing
        Me.chkIsParent.Text2 = Nothing
        Me.chkIsParent.Value = 0
        '
        'txtAccountName1
        '
        Me.txtAccountName1.EditValue = ""
        Me.txtAccountName1.EnterMoveNextControl = True
        Me.txtAccountName1.IsASCII = False
        Me.txtAccountName1.IsCanEdit = True
        Me.txtAccountName1.Location = New System.Drawing.Point(106, 56)
        Me.txtAccountName1.Name = "txtAccountName1"
        Me.txtAccountName1.Properties.MaxLength = 200
        Me.txtAccountName1.Size = New System.Drawing.Size(472, 20)
        Me.txtAccountName1.TabIndex = 10
        '
        'txtParentID
        '
        Me.txtParentID.EditValue = ""
        Me.txtParentID.EnterMoveNextControl = True
        Me.txtParentID.IsASCII = False
        Me.txtParentID.IsCanEdit = True
        Me.txtParentID.Location = New System.Drawing.Point(210, 33)
        Me.txtParentID.Name = "txtParentID"
        Me.txtParentID.Properties.ReadOnly = True
        Me.txtParentID.Size = New System.Drawing.Size(368, 20)
        Me.txtParentID.TabIndex = 8
        '
        'txtAccountID
        '
        Me.txtAccountID.EditValue = ""
        Me.txtAccountID.EnterMoveNextControl = True
        Me.txtAccountID.IsASCII = True
        Me.txtAccountID.IsCanEdit = True
        Me.txtAccountID.Location = New System.Drawing.Point(106, 10)
        Me.txtAccountID.Name = "txtAccountID"
        Me.txtAccountID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAccountID.Properties.MaxLength = 20
        Me.txtAccountID.Size = New System.Drawing.Size(98, 20)
        Me.txtAccountID.TabIndex = 1
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(16, 59)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl3.TabIndex = 9
        Me.LabelControl3.Text = "Tên tài khoản:"
        Me.LabelControl3.Text1 = Nothing
        Me.LabelControl3.Text2 = Nothing
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(16, 36)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl2.TabIndex = 6
        Me.LabelControl2.Text = "Tài khoản cha:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(16, 14)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(73, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Mã tài khoản:"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(587, 102)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(49, 20)
        Me.chkIsLocked.TabIndex = 22
        Me.chkIsLocked.Text1 = Nothing
        Me.chkIsLocked.Text2 = Nothing
        Me.chkIsLocked.Value = 0
        '
        'CL_frmAccountList
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 749)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "CL_frmAccountList"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Hệ thống tài khoản"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiAccountText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiAccount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAccountName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBankAcnoID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbOrglID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbParentID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsProj.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsCost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsJob.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsParent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAccountName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtParentID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAccountID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_FindBar1 As Welvotro.Libs.JS_FindBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents btnID As Welvotro.Libs.JS_Button
    Friend WithEvents cmbBranchID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl6 As Welvotro.Libs.JS_Label
    Friend WithEvents txtiAccountText As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl5 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbiAccount As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl4 As Welvotro.Libs.JS_Label
    Friend WithEvents txtAccountName2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents cmbBankAcnoID As Welvotro.Libs.JS_Combo
    Friend WithEvents cmbOrglID As Welvotro.Libs.JS_Combo
    Friend WithEvents cmbParentID As Welvotro.Libs.JS_Combo
    Friend WithEvents lbBankAcnoID As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsProj As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsCost As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsJob As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsParent As Welvotro.Libs.JS_CheckBox
    Friend WithEvents txtAccountName1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtParentID As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtAccountID As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsLocked As Welvotro.Libs.JS_CheckBox
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
End Class
