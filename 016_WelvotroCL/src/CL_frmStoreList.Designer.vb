<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CL_frmStoreList
    Inherits Welvotro.Libs.JS_Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso Not (components Is Nothing) Then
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmStoreList))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.btnLocal = New Welvotro.Libs.JS_Button()
        Me.chkIsConfirm = New Welvotro.Libs.JS_CheckBox()
        Me.btnLess = New Welvotro.Libs.JS_Button()
        Me.chkIsNoneAvg = New Welvotro.Libs.JS_CheckBox()
        Me.btnID = New Welvotro.Libs.JS_Button()
        Me.btnAllow = New Welvotro.Libs.JS_Button()
        Me.txtStoreName2 = New Welvotro.Libs.JS_TextBox()
        Me.chkIsLocal = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsAlerts = New Welvotro.Libs.JS_CheckBox()
        Me.cmbiStore = New Welvotro.Libs.JS_Combo()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.txtiStore = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo()
        Me.txtStoreName1 = New Welvotro.Libs.JS_TextBox()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtStoreID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.chkIsConfirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsNoneAvg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStoreName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAlerts.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiStore.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiStore.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStoreName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStoreID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grbList.Text = "DANH MỤC KHO"
        Me.grbList.Text1 = Nothing
        Me.grbList.Text2 = Nothing
        Me.grbList.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 177)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(800, 460)
        Me.dgcList.TabIndex = 2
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 139)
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
        Me.JS_PanelControl1.Controls.Add(Me.btnLocal)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsConfirm)
        Me.JS_PanelControl1.Controls.Add(Me.btnLess)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsNoneAvg)
        Me.JS_PanelControl1.Controls.Add(Me.btnID)
        Me.JS_PanelControl1.Controls.Add(Me.btnAllow)
        Me.JS_PanelControl1.Controls.Add(Me.txtStoreName2)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsLocal)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsAlerts)
        Me.JS_PanelControl1.Controls.Add(Me.cmbiStore)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Controls.Add(Me.txtiStore)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.cmbBranchID)
        Me.JS_PanelControl1.Controls.Add(Me.txtStoreName1)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsLocked)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.txtStoreID)
        Me.JS_PanelControl1.Controls.Add(Me.lbProjectID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 30)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(800, 109)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'btnLocal
        '
        Me.btnLocal.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnLocal.ImageOptions.Image = CType(resources.GetObject("btnLocal.ImageOptions.Image"), System.Drawing.Image)
        Me.btnLocal.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnLocal.IsCanEdit = False
        Me.btnLocal.Location = New System.Drawing.Point(737, 10)
        Me.btnLocal.MenuStrip = Nothing
        Me.btnLocal.Name = "btnLocal"
        Me.btnLocal.Size = New System.Drawing.Size(20, 20)
        Me.btnLocal.TabIndex = 62
        Me.btnLocal.TabStop = False
        Me.btnLocal.Text1 = Nothing
        Me.btnLocal.Text2 = Nothing
        Me.btnLocal.ToolTip = resources.GetString("btnLocal.ToolTip")
        '
        'chkIsConfirm
        '
        Me.chkIsConfirm.EnterMoveNextControl = True
        Me.chkIsConfirm.IsCanEdit = True
        Me.chkIsConfirm.Location = New System.Drawing.Point(556, 55)
        Me.chkIsConfirm.Name = "chkIsConfirm"
        Me.chkIsConfirm.Properties.AutoHeight = False
        Me.chkIsConfirm.Properties.AutoWidth = True
        Me.chkIsConfirm.Properties.Caption = "Xác nhận nhập xuất"
        Me.chkIsConfirm.Size = New System.Drawing.Size(131, 22)
        Me.chkIsConfirm.TabIndex = 16
        Me.chkIsConfirm.Text1 = Nothing
        Me.chkIsConfirm.Text2 = Nothing
        Me.chkIsConfirm.ToolTip = "Kho tick sẽ không chạy tính áp giá BQGQ"
        Me.chkIsConfirm.Value = 0
        '
        'btnLess
        '
        Me.btnLess.Appearance.Options.UseTextOptions = True
        Me.btnLess.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnLess.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnLess.ImageOptions.Image = CType(resources.GetObject("btnLess.ImageOptions.Image"), System.Drawing.Image)
        Me.btnLess.IsCanEdit = False
        Me.btnLess.Location = New System.Drawing.Point(445, 10)
        Me.btnLess.MenuStrip = Nothing
        Me.btnLess.Name = "btnLess"
        Me.btnLess.Size = New System.Drawing.Size(99, 20)
        Me.btnLess.TabIndex = 6
        Me.btnLess.TabStop = False
        Me.btnLess.Text = "Xuất âm kho"
        Me.btnLess.Text1 = Nothing
        Me.btnLess.Text2 = Nothing
        '
        'chkIsNoneAvg
        '
        Me.chkIsNoneAvg.EnterMoveNextControl = True
        Me.chkIsNoneAvg.IsCanEdit = True
        Me.chkIsNoneAvg.Location = New System.Drawing.Point(556, 78)
        Me.chkIsNoneAvg.Name = "chkIsNoneAvg"
        Me.chkIsNoneAvg.Properties.AutoHeight = False
        Me.chkIsNoneAvg.Properties.AutoWidth = True
        Me.chkIsNoneAvg.Properties.Caption = "Không chạy tính giá "
        Me.chkIsNoneAvg.Size = New System.Drawing.Size(134, 22)
        Me.chkIsNoneAvg.TabIndex = 17
        Me.chkIsNoneAvg.Text1 = Nothing
        Me.chkIsNoneAvg.Text2 = Nothing
        Me.chkIsNoneAvg.ToolTip = "Kho tick sẽ không chạy tính áp giá BQGQ"
        Me.chkIsNoneAvg.Value = 0
        '
        'btnID
        '
        Me.btnID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnID.ImageOptions.Image = CType(resources.GetObject("btnID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnID.IsCanEdit = False
        Me.btnID.Location = New System.Drawing.Point(169, 10)
        Me.btnID.MenuStrip = Nothing
        Me.btnID.Name = "btnID"
        Me.btnID.Size = New System.Drawing.Size(20, 20)
        Me.btnID.TabIndex = 2
        Me.btnID.TabStop = False
        Me.btnID.Text1 = Nothing
        Me.btnID.Text2 = Nothing
        '
        'btnAllow
        '
        Me.btnAllow.Appearance.Options.UseTextOptions = True
        Me.btnAllow.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnAllow.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAllow.ImageOptions.Image = CType(resources.GetObject("btnAllow.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAllow.IsCanEdit = False
        Me.btnAllow.Location = New System.Drawing.Point(325, 10)
        Me.btnAllow.MenuStrip = Nothing
        Me.btnAllow.Name = "btnAllow"
        Me.btnAllow.Size = New System.Drawing.Size(114, 20)
        Me.btnAllow.TabIndex = 5
        Me.btnAllow.TabStop = False
        Me.btnAllow.Text = "Quyền sử dụng"
        Me.btnAllow.Text1 = Nothing
        Me.btnAllow.Text2 = Nothing
        '
        'txtStoreName2
        '
        Me.txtStoreName2.EditValue = ""
        Me.txtStoreName2.EnterMoveNextControl = True
        Me.txtStoreName2.IsASCII = False
        Me.txtStoreName2.IsCanEdit = True
        Me.txtStoreName2.Location = New System.Drawing.Point(85, 56)
        Me.txtStoreName2.Name = "txtStoreName2"
        Me.txtStoreName2.Properties.MaxLength = 200
        Me.txtStoreName2.Size = New System.Drawing.Size(459, 20)
        Me.txtStoreName2.TabIndex = 9
        '
        'chkIsLocal
        '
        Me.chkIsLocal.EnterMoveNextControl = True
        Me.chkIsLocal.IsCanEdit = True
        Me.chkIsLocal.Location = New System.Drawing.Point(556, 9)
        Me.chkIsLocal.Name = "chkIsLocal"
        Me.chkIsLocal.Properties.AutoHeight = False
        Me.chkIsLocal.Properties.AutoWidth = True
        Me.chkIsLocal.Properties.Caption = "Theo dõi tồn kho theo vị trí"
        Me.chkIsLocal.Size = New System.Drawing.Size(175, 22)
        Me.chkIsLocal.TabIndex = 14
        Me.chkIsLocal.Text1 = Nothing
        Me.chkIsLocal.Text2 = Nothing
        Me.chkIsLocal.Value = 0
        '
        'chkIsAlerts
        '
        Me.chkIsAlerts.EnterMoveNextControl = True
        Me.chkIsAlerts.IsCanEdit = True
        Me.chkIsAlerts.Location = New System.Drawing.Point(556, 32)
        Me.chkIsAlerts.Name = "chkIsAlerts"
        Me.chkIsAlerts.Properties.AutoHeight = False
        Me.chkIsAlerts.Properties.AutoWidth = True
        Me.chkIsAlerts.Properties.Caption = "Cảnh báo hàng còn tồn"
        Me.chkIsAlerts.Size = New System.Drawing.Size(151, 22)
        Me.chkIsAlerts.TabIndex = 15
        Me.chkIsAlerts.Text1 = Nothing
        Me.chkIsAlerts.Text2 = Nothing
        Me.chkIsAlerts.ToolTip = "Cảnh báo còn đủ hàng tồn kho, khi đang lập PO/MM/OM"
        Me.chkIsAlerts.Value = 0
        '
        'cmbiStore
        '
        Me.cmbiStore.ComboID = Nothing
        Me.cmbiStore.DataSource = Nothing
        Me.cmbiStore.EditValue = ""
        Me.cmbiStore.EnterMoveNextControl = True
        Me.cmbiStore.IsCanEdit = True
        Me.cmbiStore.IsMenuHide = False
        Me.cmbiStore.Location = New System.Drawing.Point(85, 79)
        Me.cmbiStore.MenuID = ""
        Me.cmbiStore.Name = "cmbiStore"
        Me.cmbiStore.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiStore.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiStore.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiStore.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiStore.Properties.MaxLength = 10
        Me.cmbiStore.Properties.NullText = ""
        Me.cmbiStore.Size = New System.Drawing.Size(50, 20)
        Me.cmbiStore.TabIndex = 11
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(15, 82)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(52, 14)
        Me.LabelControl3.TabIndex = 10
        Me.LabelControl3.Text = "Phân loại:"
        Me.LabelControl3.Text1 = Nothing
        Me.LabelControl3.Text2 = Nothing
        '
        'txtiStore
        '
        Me.txtiStore.EditValue = ""
        Me.txtiStore.Enabled = False
        Me.txtiStore.EnterMoveNextControl = True
        Me.txtiStore.IsASCII = False
        Me.txtiStore.IsCanEdit = False
        Me.txtiStore.Location = New System.Drawing.Point(141, 79)
        Me.txtiStore.Name = "txtiStore"
        Me.txtiStore.Properties.ReadOnly = True
        Me.txtiStore.Size = New System.Drawing.Size(348, 20)
        Me.txtiStore.TabIndex = 12
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(195, 13)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Đơn vị:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        '
        'cmbBranchID
        '
        Me.cmbBranchID.ComboID = Nothing
        Me.cmbBranchID.DataSource = Nothing
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(239, 10)
        Me.cmbBranchID.MenuID = ""
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(80, 20)
        Me.cmbBranchID.TabIndex = 4
        '
        'txtStoreName1
        '
        Me.txtStoreName1.EditValue = ""
        Me.txtStoreName1.EnterMoveNextControl = True
        Me.txtStoreName1.IsASCII = False
        Me.txtStoreName1.IsCanEdit = True
        Me.txtStoreName1.Location = New System.Drawing.Point(85, 33)
        Me.txtStoreName1.Name = "txtStoreName1"
        Me.txtStoreName1.Properties.MaxLength = 200
        Me.txtStoreName1.Size = New System.Drawing.Size(459, 20)
        Me.txtStoreName1.TabIndex = 8
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(495, 78)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(49, 22)
        Me.chkIsLocked.TabIndex = 13
        Me.chkIsLocked.TabStop = False
        Me.chkIsLocked.Text1 = Nothing
        Me.chkIsLocked.Text2 = Nothing
        Me.chkIsLocked.Value = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl1.TabIndex = 7
        Me.LabelControl1.Text = "Tên kho:"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        '
        'txtStoreID
        '
        Me.txtStoreID.EditValue = ""
        Me.txtStoreID.EnterMoveNextControl = True
        Me.txtStoreID.IsASCII = True
        Me.txtStoreID.IsCanEdit = True
        Me.txtStoreID.Location = New System.Drawing.Point(85, 10)
        Me.txtStoreID.Name = "txtStoreID"
        Me.txtStoreID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtStoreID.Properties.MaxLength = 10
        Me.txtStoreID.Size = New System.Drawing.Size(80, 20)
        Me.txtStoreID.TabIndex = 1
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(15, 13)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(43, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Mã kho:"
        Me.lbProjectID.Text1 = Nothing
        Me.lbProjectID.Text2 = Nothing
        '
        'CL_frmStoreList
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 639)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "CL_frmStoreList"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Danh mục Kho"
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
        CType(Me.chkIsConfirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsNoneAvg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStoreName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAlerts.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiStore.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiStore.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStoreName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStoreID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents chkIsNoneAvg As Welvotro.Libs.JS_CheckBox
    Friend WithEvents btnID As Welvotro.Libs.JS_Button
    Friend WithEvents btnAllow As Welvotro.Libs.JS_Button
    Friend WithEvents txtStoreName2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents chkIsLocal As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsAlerts As Welvotro.Libs.JS_CheckBox
    Friend WithEvents cmbiStore As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents txtiStore As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbBranchID As Welvotro.Libs.JS_Combo
    Friend WithEvents txtStoreName1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents chkIsLocked As Welvotro.Libs.JS_CheckBox
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtStoreID As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbProjectID As Welvotro.Libs.JS_Label
    Friend WithEvents btnLess As Welvotro.Libs.JS_Button
    Friend WithEvents chkIsConfirm As Welvotro.Libs.JS_CheckBox
    Friend WithEvents btnLocal As Welvotro.Libs.JS_Button
End Class
