<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CL_frmTruckList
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
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmTruckList))
        Me.components = New System.ComponentModel.Container()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.cmbShipperID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.txtTruckName2 = New Welvotro.Libs.JS_TextBox()
        Me.cmbObjectID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.txtLicenseNo = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.txtRegisterNo = New Welvotro.Libs.JS_TextBox()
        Me.txtDriver = New Welvotro.Libs.JS_TextBox()
        Me.txtTruckName1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.lbBankName = New Welvotro.Libs.JS_Label()
        Me.txtTruckID = New Welvotro.Libs.JS_TextBox()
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
        CType(Me.cmbShipperID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTruckName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbObjectID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLicenseNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRegisterNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDriver.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTruckName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTruckID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grbList.Controls.Add(Me.JS_PanelControl1)
        ButtonImageOptions1.Image = My.Resources.Resources.left_16x16
        ButtonImageOptions2.Image = My.Resources.Resources.up2_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, CType(Nothing, DevExpress.Utils.SuperToolTip), True, False, True, CType("Status", Object), -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, CType(Nothing, DevExpress.Utils.SuperToolTip), True, False, True, CType("Task", Object), -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(1070, 729)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "PHƯƠNG TIỆN VẬN CHUYỂN"
        Me.grbList.Text1 = Nothing
        Me.grbList.Text2 = Nothing
        Me.grbList.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 201)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgvControl"
        Me.dgcList.Size = New System.Drawing.Size(1066, 526)
        Me.dgcList.TabIndex = 2
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.CheckSelection = Nothing
        Me.dgvList.ColumnCheck = CType(resources.GetObject("dgvView.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.GridID = Nothing
        Me.dgvList.IsCopyRight = False
        Me.dgvList.IsCustomSelection = False
        Me.dgvList.IsEnterFocus = False
        Me.dgvList.IsRowHeader = True
        Me.dgvList.MenuID = ""
        Me.dgvList.MouseMoving = False
        Me.dgvList.Name = "dgvView"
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 163)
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
        Me.JS_PanelControl1.Controls.Add(Me.cmbShipperID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl5)
        Me.JS_PanelControl1.Controls.Add(Me.txtTruckName2)
        Me.JS_PanelControl1.Controls.Add(Me.cmbObjectID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl1.Controls.Add(Me.txtLicenseNo)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsLocked)
        Me.JS_PanelControl1.Controls.Add(Me.txtRegisterNo)
        Me.JS_PanelControl1.Controls.Add(Me.txtDriver)
        Me.JS_PanelControl1.Controls.Add(Me.txtTruckName1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.lbBankName)
        Me.JS_PanelControl1.Controls.Add(Me.txtTruckID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label66)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 30)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1066, 133)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'cmbShipperID
        '
        Me.cmbShipperID.ComboID = Nothing
        Me.cmbShipperID.DataSource = Nothing
        Me.cmbShipperID.EditValue = ""
        Me.cmbShipperID.EnterMoveNextControl = True
        Me.cmbShipperID.IsCanEdit = True
        Me.cmbShipperID.IsMenuHide = False
        Me.cmbShipperID.Location = New System.Drawing.Point(118, 79)
        Me.cmbShipperID.MenuID = ""
        Me.cmbShipperID.Name = "cmbShipperID"
        Me.cmbShipperID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbShipperID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbShipperID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbShipperID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbShipperID.Properties.MaxLength = 20
        Me.cmbShipperID.Properties.NullText = ""
        Me.cmbShipperID.Size = New System.Drawing.Size(150, 20)
        Me.cmbShipperID.TabIndex = 9
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(15, 82)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(95, 14)
        Me.LabelControl5.TabIndex = 8
        Me.LabelControl5.Text = "N.viên giao hàng:"
        Me.LabelControl5.Text1 = Nothing
        Me.LabelControl5.Text2 = Nothing
        '
        'txtTruckName2
        '
        Me.txtTruckName2.EditValue = ""
        Me.txtTruckName2.EnterMoveNextControl = True
        Me.txtTruckName2.IsASCII = False
        Me.txtTruckName2.IsCanEdit = True
        Me.txtTruckName2.Location = New System.Drawing.Point(118, 56)
        Me.txtTruckName2.Name = "txtTruckName2"
        Me.txtTruckName2.Properties.MaxLength = 250
        Me.txtTruckName2.Size = New System.Drawing.Size(400, 20)
        Me.txtTruckName2.TabIndex = 7
        '
        'cmbObjectID
        '
        Me.cmbObjectID.ComboID = Nothing
        Me.cmbObjectID.DataSource = Nothing
        Me.cmbObjectID.EditValue = ""
        Me.cmbObjectID.EnterMoveNextControl = True
        Me.cmbObjectID.IsCanEdit = True
        Me.cmbObjectID.IsMenuHide = False
        Me.cmbObjectID.Location = New System.Drawing.Point(377, 10)
        Me.cmbObjectID.MenuID = ""
        Me.cmbObjectID.Name = "cmbObjectID"
        Me.cmbObjectID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbObjectID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbObjectID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbObjectID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbObjectID.Properties.MaxLength = 20
        Me.cmbObjectID.Properties.NullText = ""
        Me.cmbObjectID.Size = New System.Drawing.Size(141, 20)
        Me.cmbObjectID.TabIndex = 3
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(274, 82)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(89, 14)
        Me.LabelControl4.TabIndex = 10
        Me.LabelControl4.Text = "Giấy phép lái xe:"
        Me.LabelControl4.Text1 = Nothing
        Me.LabelControl4.Text2 = Nothing
        '
        'txtLicenseNo
        '
        Me.txtLicenseNo.EditValue = ""
        Me.txtLicenseNo.EnterMoveNextControl = True
        Me.txtLicenseNo.IsASCII = False
        Me.txtLicenseNo.IsCanEdit = True
        Me.txtLicenseNo.Location = New System.Drawing.Point(377, 79)
        Me.txtLicenseNo.Name = "txtLicenseNo"
        Me.txtLicenseNo.Properties.MaxLength = 50
        Me.txtLicenseNo.Size = New System.Drawing.Size(141, 20)
        Me.txtLicenseNo.TabIndex = 11
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(274, 13)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(97, 14)
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "Chủ phương tiện:"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(524, 10)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(49, 20)
        Me.chkIsLocked.TabIndex = 4
        Me.chkIsLocked.Text1 = Nothing
        Me.chkIsLocked.Text2 = Nothing
        Me.chkIsLocked.Value = 0
        '
        'txtRegisterNo
        '
        Me.txtRegisterNo.EditValue = ""
        Me.txtRegisterNo.EnterMoveNextControl = True
        Me.txtRegisterNo.IsASCII = False
        Me.txtRegisterNo.IsCanEdit = True
        Me.txtRegisterNo.Location = New System.Drawing.Point(377, 102)
        Me.txtRegisterNo.Name = "txtRegisterNo"
        Me.txtRegisterNo.Properties.MaxLength = 50
        Me.txtRegisterNo.Size = New System.Drawing.Size(141, 20)
        Me.txtRegisterNo.TabIndex = 15
        '
        'txtDriver
        '
        Me.txtDriver.EditValue = ""
        Me.txtDriver.EnterMoveNextControl = True
        Me.txtDriver.IsASCII = False
        Me.txtDriver.IsCanEdit = True
        Me.txtDriver.Location = New System.Drawing.Point(118, 102)
        Me.txtDriver.Name = "txtDriver"
        Me.txtDriver.Properties.MaxLength = 250
        Me.txtDriver.Size = New System.Drawing.Size(150, 20)
        Me.txtDriver.TabIndex = 13
        '
        'txtTruckName1
        '
        Me.txtTruckName1.EditValue = ""
        Me.txtTruckName1.EnterMoveNextControl = True
        Me.txtTruckName1.IsASCII = False
        Me.txtTruckName1.IsCanEdit = True
        Me.txtTruckName1.Location = New System.Drawing.Point(118, 33)
        Me.txtTruckName1.Name = "txtTruckName1"
        Me.txtTruckName1.Properties.MaxLength = 250
        Me.txtTruckName1.Size = New System.Drawing.Size(400, 20)
        Me.txtTruckName1.TabIndex = 6
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(15, 105)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(73, 14)
        Me.LabelControl3.TabIndex = 12
        Me.LabelControl3.Text = "Họ tên lái xe:"
        Me.LabelControl3.Text1 = Nothing
        Me.LabelControl3.Text2 = Nothing
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(274, 105)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(60, 14)
        Me.LabelControl2.TabIndex = 14
        Me.LabelControl2.Text = "Biển số xe:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        '
        'lbBankName
        '
        Me.lbBankName.Location = New System.Drawing.Point(15, 36)
        Me.lbBankName.Name = "lbBankName"
        Me.lbBankName.Size = New System.Drawing.Size(98, 14)
        Me.lbBankName.TabIndex = 5
        Me.lbBankName.Text = "Tên Phương tiện:"
        Me.lbBankName.Text1 = Nothing
        Me.lbBankName.Text2 = Nothing
        '
        'txtTruckID
        '
        Me.txtTruckID.EditValue = ""
        Me.txtTruckID.EnterMoveNextControl = True
        Me.txtTruckID.IsASCII = True
        Me.txtTruckID.IsCanEdit = True
        Me.txtTruckID.Location = New System.Drawing.Point(118, 10)
        Me.txtTruckID.Name = "txtTruckID"
        Me.txtTruckID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTruckID.Properties.MaxLength = 20
        Me.txtTruckID.Size = New System.Drawing.Size(150, 20)
        Me.txtTruckID.TabIndex = 1
        '
        'JS_Label66
        '
        Me.JS_Label66.Location = New System.Drawing.Point(15, 13)
        Me.JS_Label66.Name = "JS_Label66"
        Me.JS_Label66.Size = New System.Drawing.Size(91, 14)
        Me.JS_Label66.TabIndex = 0
        Me.JS_Label66.Text = "Mã Phương tiện:"
        Me.JS_Label66.Text1 = Nothing
        Me.JS_Label66.Text2 = Nothing
        '
        'CL_frmTruckList
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 639)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "CL_frmTruckList"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Danh mục Phương tiện vận chuyển"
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
        CType(Me.cmbShipperID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTruckName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbObjectID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLicenseNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRegisterNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDriver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTruckName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTruckID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents cmbShipperID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl5 As Welvotro.Libs.JS_Label
    Friend WithEvents txtTruckName2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents cmbObjectID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl4 As Welvotro.Libs.JS_Label
    Friend WithEvents txtLicenseNo As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsLocked As Welvotro.Libs.JS_CheckBox
    Friend WithEvents txtRegisterNo As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtDriver As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtTruckName1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents lbBankName As Welvotro.Libs.JS_Label
    Friend WithEvents txtTruckID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label66 As Welvotro.Libs.JS_Label
End Class
