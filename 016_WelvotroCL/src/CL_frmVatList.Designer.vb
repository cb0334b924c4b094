<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CL_frmVatList
    Inherits Welvotro.Libs.JS_Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmVatList))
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
        Me.nudVatPer = New Welvotro.Libs.JS_CalcEdit()
        Me.txtVatName2 = New Welvotro.Libs.JS_TextBox()
        Me.cmbVatAcctID = New Welvotro.Libs.JS_Combo()
        Me.txtVatAcctName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsOutput = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsPrint = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsAftVat = New Welvotro.Libs.JS_CheckBox()
        Me.txtGroupName = New Welvotro.Libs.JS_TextBox()
        Me.txtFormName = New Welvotro.Libs.JS_TextBox()
        Me.txtPrintText = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.cmbGroupID = New Welvotro.Libs.JS_Combo()
        Me.cmbFormID = New Welvotro.Libs.JS_Combo()
        Me.txtVatName1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtVatID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudVatPer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVatName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVatAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVatAcctName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsOutput.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsPrint.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAftVat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGroupName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFormName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrintText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbGroupID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFormID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVatName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVatID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grbList.Text = "THUẾ SUẤT THUẾ GTGT "
        Me.grbList.Text1 = Nothing
        Me.grbList.Text2 = Nothing
        Me.grbList.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 223)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgvControl"
        Me.dgcList.Size = New System.Drawing.Size(1066, 504)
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 185)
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
        Me.JS_PanelControl1.Controls.Add(Me.nudVatPer)
        Me.JS_PanelControl1.Controls.Add(Me.txtVatName2)
        Me.JS_PanelControl1.Controls.Add(Me.cmbVatAcctID)
        Me.JS_PanelControl1.Controls.Add(Me.txtVatAcctName)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl7)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsLocked)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsOutput)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsPrint)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsAftVat)
        Me.JS_PanelControl1.Controls.Add(Me.txtGroupName)
        Me.JS_PanelControl1.Controls.Add(Me.txtFormName)
        Me.JS_PanelControl1.Controls.Add(Me.txtPrintText)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl6)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl5)
        Me.JS_PanelControl1.Controls.Add(Me.cmbGroupID)
        Me.JS_PanelControl1.Controls.Add(Me.cmbFormID)
        Me.JS_PanelControl1.Controls.Add(Me.txtVatName1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.txtVatID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = True
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 30)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1066, 155)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'nudVatPer
        '
        Me.nudVatPer.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudVatPer.EnterMoveNextControl = True
        Me.nudVatPer.FormatString = "N2"
        Me.nudVatPer.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.nudVatPer.IsCanEdit = True
        Me.nudVatPer.Location = New System.Drawing.Point(299, 11)
        Me.nudVatPer.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudVatPer.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudVatPer.Name = "nudVatPer"
        Me.nudVatPer.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudVatPer.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudVatPer.Properties.DisplayFormat.FormatString = "N2"
        Me.nudVatPer.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudVatPer.Properties.EditFormat.FormatString = "N2"
        Me.nudVatPer.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudVatPer.Properties.Mask.EditMask = "N2"
        Me.nudVatPer.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.nudVatPer.Properties.ShowCloseButton = True
        Me.nudVatPer.Size = New System.Drawing.Size(60, 20)
        Me.nudVatPer.TabIndex = 3
        Me.nudVatPer.ToolTip = "Phần trăm thuế suất"
        '
        'txtVatName2
        '
        Me.txtVatName2.EditValue = ""
        Me.txtVatName2.EnterMoveNextControl = True
        Me.txtVatName2.IsASCII = False
        Me.txtVatName2.IsCanEdit = True
        Me.txtVatName2.Location = New System.Drawing.Point(107, 56)
        Me.txtVatName2.Name = "txtVatName2"
        Me.txtVatName2.Properties.MaxLength = 100
        Me.txtVatName2.Size = New System.Drawing.Size(402, 20)
        Me.txtVatName2.TabIndex = 8
        '
        'cmbVatAcctID
        '
        Me.cmbVatAcctID.ComboID = Nothing
        Me.cmbVatAcctID.DataSource = Nothing
        Me.cmbVatAcctID.EditValue = ""
        Me.cmbVatAcctID.EnterMoveNextControl = True
        Me.cmbVatAcctID.IsCanEdit = True
        Me.cmbVatAcctID.IsMenuHide = False
        Me.cmbVatAcctID.Location = New System.Drawing.Point(107, 125)
        Me.cmbVatAcctID.MenuID = ""
        Me.cmbVatAcctID.Name = "cmbVatAcctID"
        Me.cmbVatAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbVatAcctID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbVatAcctID.Properties.MaxLength = 20
        Me.cmbVatAcctID.Properties.NullText = ""
        Me.cmbVatAcctID.Size = New System.Drawing.Size(100, 20)
        Me.cmbVatAcctID.TabIndex = 16
        '
        'txtVatAcctName
        '
        Me.txtVatAcctName.EditValue = ""
        Me.txtVatAcctName.EnterMoveNextControl = True
        Me.txtVatAcctName.IsASCII = False
        Me.txtVatAcctName.IsCanEdit = True
        Me.txtVatAcctName.Location = New System.Drawing.Point(210, 125)
        Me.txtVatAcctName.Name = "txtVatAcctName"
        Me.txtVatAcctName.Properties.ReadOnly = True
        Me.txtVatAcctName.Size = New System.Drawing.Size(299, 20)
        Me.txtVatAcctName.TabIndex = 17
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(15, 128)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl7.TabIndex = 15
        Me.LabelControl7.Text = "Tài khoản thuế:"
        Me.LabelControl7.Text1 = Nothing
        Me.LabelControl7.Text2 = Nothing
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(521, 124)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(49, 22)
        Me.chkIsLocked.TabIndex = 21
        Me.chkIsLocked.Text1 = Nothing
        Me.chkIsLocked.Text2 = Nothing
        Me.chkIsLocked.Value = 0
        '
        'chkIsOutput
        '
        Me.chkIsOutput.EnterMoveNextControl = True
        Me.chkIsOutput.IsCanEdit = True
        Me.chkIsOutput.Location = New System.Drawing.Point(521, 55)
        Me.chkIsOutput.Name = "chkIsOutput"
        Me.chkIsOutput.Properties.AutoHeight = False
        Me.chkIsOutput.Properties.AutoWidth = True
        Me.chkIsOutput.Properties.Caption = "Là Mã thuế GTGT đầu ra"
        Me.chkIsOutput.Size = New System.Drawing.Size(157, 22)
        Me.chkIsOutput.TabIndex = 20
        Me.chkIsOutput.Text1 = Nothing
        Me.chkIsOutput.Text2 = Nothing
        Me.chkIsOutput.ToolTip = "Tick là Mã bán ra, Không tick là mã mua vào"
        Me.chkIsOutput.Value = 0
        '
        'chkIsPrint
        '
        Me.chkIsPrint.EnterMoveNextControl = True
        Me.chkIsPrint.IsCanEdit = True
        Me.chkIsPrint.Location = New System.Drawing.Point(521, 32)
        Me.chkIsPrint.Name = "chkIsPrint"
        Me.chkIsPrint.Properties.AutoHeight = False
        Me.chkIsPrint.Properties.AutoWidth = True
        Me.chkIsPrint.Properties.Caption = "In lên bảng kê hóa đơn"
        Me.chkIsPrint.Size = New System.Drawing.Size(150, 22)
        Me.chkIsPrint.TabIndex = 19
        Me.chkIsPrint.Text1 = Nothing
        Me.chkIsPrint.Text2 = Nothing
        Me.chkIsPrint.ToolTip = "Tick: In; Không tick: Không in"
        Me.chkIsPrint.Value = 0
        '
        'chkIsAftVat
        '
        Me.chkIsAftVat.EnterMoveNextControl = True
        Me.chkIsAftVat.IsCanEdit = True
        Me.chkIsAftVat.Location = New System.Drawing.Point(521, 10)
        Me.chkIsAftVat.Name = "chkIsAftVat"
        Me.chkIsAftVat.Properties.AutoHeight = False
        Me.chkIsAftVat.Properties.AutoWidth = True
        Me.chkIsAftVat.Properties.Caption = "Giá nhập là giá sau thuế"
        Me.chkIsAftVat.Size = New System.Drawing.Size(152, 22)
        Me.chkIsAftVat.TabIndex = 18
        Me.chkIsAftVat.Text1 = Nothing
        Me.chkIsAftVat.Text2 = Nothing
        Me.chkIsAftVat.ToolTip = "Tick: Tiền thuế sẽ tính chia ngược lại"
        Me.chkIsAftVat.Value = 0
        '
        'txtGroupName
        '
        Me.txtGroupName.EditValue = ""
        Me.txtGroupName.EnterMoveNextControl = True
        Me.txtGroupName.IsASCII = False
        Me.txtGroupName.IsCanEdit = True
        Me.txtGroupName.Location = New System.Drawing.Point(210, 102)
        Me.txtGroupName.Name = "txtGroupName"
        Me.txtGroupName.Properties.ReadOnly = True
        Me.txtGroupName.Size = New System.Drawing.Size(299, 20)
        Me.txtGroupName.TabIndex = 14
        '
        'txtFormName
        '
        Me.txtFormName.EditValue = ""
        Me.txtFormName.EnterMoveNextControl = True
        Me.txtFormName.IsASCII = False
        Me.txtFormName.IsCanEdit = True
        Me.txtFormName.Location = New System.Drawing.Point(210, 79)
        Me.txtFormName.Name = "txtFormName"
        Me.txtFormName.Properties.ReadOnly = True
        Me.txtFormName.Size = New System.Drawing.Size(299, 20)
        Me.txtFormName.TabIndex = 11
        '
        'txtPrintText
        '
        Me.txtPrintText.EditValue = ""
        Me.txtPrintText.EnterMoveNextControl = True
        Me.txtPrintText.IsASCII = False
        Me.txtPrintText.IsCanEdit = True
        Me.txtPrintText.Location = New System.Drawing.Point(449, 11)
        Me.txtPrintText.Name = "txtPrintText"
        Me.txtPrintText.Properties.MaxLength = 20
        Me.txtPrintText.Size = New System.Drawing.Size(60, 20)
        Me.txtPrintText.TabIndex = 5
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(365, 14)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl6.TabIndex = 4
        Me.LabelControl6.Text = "% In hóa đơn:"
        Me.LabelControl6.Text1 = Nothing
        Me.LabelControl6.Text2 = Nothing
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(217, 14)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(76, 14)
        Me.LabelControl5.TabIndex = 2
        Me.LabelControl5.Text = "% Thuế suất:"
        Me.LabelControl5.Text1 = Nothing
        Me.LabelControl5.Text2 = Nothing
        '
        'cmbGroupID
        '
        Me.cmbGroupID.ComboID = Nothing
        Me.cmbGroupID.DataSource = Nothing
        Me.cmbGroupID.EditValue = ""
        Me.cmbGroupID.EnterMoveNextControl = True
        Me.cmbGroupID.IsCanEdit = True
        Me.cmbGroupID.IsMenuHide = False
        Me.cmbGroupID.Location = New System.Drawing.Point(107, 102)
        Me.cmbGroupID.MenuID = ""
        Me.cmbGroupID.Name = "cmbGroupID"
        Me.cmbGroupID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbGroupID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbGroupID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbGroupID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbGroupID.Properties.MaxLength = 5
        Me.cmbGroupID.Properties.NullText = ""
        Me.cmbGroupID.Size = New System.Drawing.Size(100, 20)
        Me.cmbGroupID.TabIndex = 13
        '
        'cmbFormID
        '
        Me.cmbFormID.ComboID = Nothing
        Me.cmbFormID.DataSource = Nothing
        Me.cmbFormID.EditValue = ""
        Me.cmbFormID.EnterMoveNextControl = True
        Me.cmbFormID.IsCanEdit = True
        Me.cmbFormID.IsMenuHide = False
        Me.cmbFormID.Location = New System.Drawing.Point(107, 79)
        Me.cmbFormID.MenuID = ""
        Me.cmbFormID.Name = "cmbFormID"
        Me.cmbFormID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbFormID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbFormID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbFormID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbFormID.Properties.MaxLength = 5
        Me.cmbFormID.Properties.NullText = ""
        Me.cmbFormID.Size = New System.Drawing.Size(100, 20)
        Me.cmbFormID.TabIndex = 10
        '
        'txtVatName1
        '
        Me.txtVatName1.EditValue = ""
        Me.txtVatName1.EnterMoveNextControl = True
        Me.txtVatName1.IsASCII = False
        Me.txtVatName1.IsCanEdit = True
        Me.txtVatName1.Location = New System.Drawing.Point(107, 33)
        Me.txtVatName1.Name = "txtVatName1"
        Me.txtVatName1.Properties.MaxLength = 100
        Me.txtVatName1.Size = New System.Drawing.Size(402, 20)
        Me.txtVatName1.TabIndex = 7
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(15, 105)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl4.TabIndex = 12
        Me.LabelControl4.Text = "Nhóm chỉ tiêu:"
        Me.LabelControl4.Text1 = Nothing
        Me.LabelControl4.Text2 = Nothing
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(15, 82)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(74, 14)
        Me.LabelControl3.TabIndex = 9
        Me.LabelControl3.Text = "Mẫu bảng kê:"
        Me.LabelControl3.Text1 = Nothing
        Me.LabelControl3.Text2 = Nothing
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(15, 36)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(83, 14)
        Me.LabelControl2.TabIndex = 6
        Me.LabelControl2.Text = "Tên thuế suất:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        '
        'txtVatID
        '
        Me.txtVatID.EditValue = ""
        Me.txtVatID.EnterMoveNextControl = True
        Me.txtVatID.IsASCII = True
        Me.txtVatID.IsCanEdit = True
        Me.txtVatID.Location = New System.Drawing.Point(107, 11)
        Me.txtVatID.Name = "txtVatID"
        Me.txtVatID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtVatID.Properties.MaxLength = 5
        Me.txtVatID.Size = New System.Drawing.Size(100, 20)
        Me.txtVatID.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 14)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(76, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Mã thuế suất:"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        '
        'CL_frmVatList
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 639)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "CL_frmVatList"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Thuế suất thuế GTGT "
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
        CType(Me.nudVatPer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVatName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVatAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVatAcctName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsOutput.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsPrint.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAftVat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGroupName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFormName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrintText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbGroupID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFormID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVatName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVatID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grbList As Libs.JS_GroupControl
    Friend WithEvents JS_FindBar1 As Libs.JS_FindBar
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents nudVatPer As Libs.JS_CalcEdit
    Friend WithEvents txtVatName2 As Libs.JS_TextBox
    Friend WithEvents cmbVatAcctID As Libs.JS_Combo
    Friend WithEvents txtVatAcctName As Libs.JS_TextBox
    Friend WithEvents LabelControl7 As Libs.JS_Label
    Friend WithEvents chkIsLocked As Libs.JS_CheckBox
    Friend WithEvents chkIsOutput As Libs.JS_CheckBox
    Friend WithEvents chkIsPrint As Libs.JS_CheckBox
    Friend WithEvents chkIsAftVat As Libs.JS_CheckBox
    Friend WithEvents txtGroupName As Libs.JS_TextBox
    Friend WithEvents txtFormName As Libs.JS_TextBox
    Friend WithEvents txtPrintText As Libs.JS_TextBox
    Friend WithEvents LabelControl6 As Libs.JS_Label
    Friend WithEvents LabelControl5 As Libs.JS_Label
    Friend WithEvents cmbGroupID As Libs.JS_Combo
    Friend WithEvents cmbFormID As Libs.JS_Combo
    Friend WithEvents txtVatName1 As Libs.JS_TextBox
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents LabelControl3 As Libs.JS_Label
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents txtVatID As Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Libs.JS_Label
End Class
