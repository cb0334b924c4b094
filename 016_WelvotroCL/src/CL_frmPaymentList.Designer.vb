<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CL_frmPaymentList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmPaymentList))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.nudDueDayValue = New Welvotro.Libs.JS_CalcEdit()
        Me.txtDueDayCode = New Welvotro.Libs.JS_TextBox()
        Me.cmbDueDayCode = New Welvotro.Libs.JS_Combo()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtDebtDayCode = New Welvotro.Libs.JS_TextBox()
        Me.cmbDebtDayCode = New Welvotro.Libs.JS_Combo()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.nudDisPer = New Welvotro.Libs.JS_CalcEdit()
        Me.txtPaymentName2 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.nudDisDay = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.nudDebtDayValue = New Welvotro.Libs.JS_CalcEdit()
        Me.txtPaymentName1 = New Welvotro.Libs.JS_TextBox()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtPaymentID = New Welvotro.Libs.JS_TextBox()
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
        CType(Me.nudDueDayValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDueDayCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDueDayCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDebtDayCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDebtDayCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDisPer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPaymentName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDisDay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDebtDayValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPaymentName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPaymentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grbList.Text = "ĐIỀU KHOẢN THANH TOÁN"
        Me.grbList.Text1 = Nothing
        Me.grbList.Text2 = Nothing
        Me.grbList.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 205)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(800, 432)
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 167)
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
        Me.JS_PanelControl1.Controls.Add(Me.nudDueDayValue)
        Me.JS_PanelControl1.Controls.Add(Me.txtDueDayCode)
        Me.JS_PanelControl1.Controls.Add(Me.cmbDueDayCode)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtDebtDayCode)
        Me.JS_PanelControl1.Controls.Add(Me.cmbDebtDayCode)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.nudDisPer)
        Me.JS_PanelControl1.Controls.Add(Me.txtPaymentName2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl1.Controls.Add(Me.nudDisDay)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Controls.Add(Me.nudDebtDayValue)
        Me.JS_PanelControl1.Controls.Add(Me.txtPaymentName1)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsLocked)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.txtPaymentID)
        Me.JS_PanelControl1.Controls.Add(Me.lbProjectID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 30)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 13)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(800, 137)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'nudDueDayValue
        '
        Me.nudDueDayValue.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDueDayValue.EnterMoveNextControl = True
        Me.nudDueDayValue.FormatString = "N0"
        Me.nudDueDayValue.IsCanEdit = True
        Me.nudDueDayValue.Location = New System.Drawing.Point(525, 104)
        Me.nudDueDayValue.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudDueDayValue.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDueDayValue.Name = "nudDueDayValue"
        Me.nudDueDayValue.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudDueDayValue.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudDueDayValue.Properties.DisplayFormat.FormatString = "N0"
        Me.nudDueDayValue.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDueDayValue.Properties.EditFormat.FormatString = "N0"
        Me.nudDueDayValue.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDueDayValue.Properties.ShowCloseButton = True
        Me.nudDueDayValue.Size = New System.Drawing.Size(73, 20)
        Me.nudDueDayValue.TabIndex = 16
        Me.nudDueDayValue.ToolTip = "Giá trị Hạn thanh toán (theo Mã hạn thanh toán)"
        '
        'txtDueDayCode
        '
        Me.txtDueDayCode.EditValue = ""
        Me.txtDueDayCode.Enabled = False
        Me.txtDueDayCode.EnterMoveNextControl = True
        Me.txtDueDayCode.IsASCII = False
        Me.txtDueDayCode.IsCanEdit = False
        Me.txtDueDayCode.Location = New System.Drawing.Point(218, 104)
        Me.txtDueDayCode.Name = "txtDueDayCode"
        Me.txtDueDayCode.Size = New System.Drawing.Size(301, 20)
        Me.txtDueDayCode.TabIndex = 15
        '
        'cmbDueDayCode
        '
        Me.cmbDueDayCode.ComboID = ""
        Me.cmbDueDayCode.DataSource = Nothing
        Me.cmbDueDayCode.EditValue = ""
        Me.cmbDueDayCode.EnterMoveNextControl = True
        Me.cmbDueDayCode.IsCanEdit = True
        Me.cmbDueDayCode.IsMenuHide = False
        Me.cmbDueDayCode.Location = New System.Drawing.Point(112, 104)
        Me.cmbDueDayCode.MenuID = ""
        Me.cmbDueDayCode.Name = "cmbDueDayCode"
        Me.cmbDueDayCode.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDueDayCode.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDueDayCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDueDayCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbDueDayCode.Size = New System.Drawing.Size(100, 20)
        Me.cmbDueDayCode.TabIndex = 14
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(15, 107)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(90, 14)
        Me.JS_Label2.TabIndex = 13
        Me.JS_Label2.Text = "Hạn thanh toán:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'txtDebtDayCode
        '
        Me.txtDebtDayCode.EditValue = ""
        Me.txtDebtDayCode.Enabled = False
        Me.txtDebtDayCode.EnterMoveNextControl = True
        Me.txtDebtDayCode.IsASCII = False
        Me.txtDebtDayCode.IsCanEdit = False
        Me.txtDebtDayCode.Location = New System.Drawing.Point(218, 81)
        Me.txtDebtDayCode.Name = "txtDebtDayCode"
        Me.txtDebtDayCode.Size = New System.Drawing.Size(301, 20)
        Me.txtDebtDayCode.TabIndex = 11
        '
        'cmbDebtDayCode
        '
        Me.cmbDebtDayCode.ComboID = ""
        Me.cmbDebtDayCode.DataSource = Nothing
        Me.cmbDebtDayCode.EditValue = ""
        Me.cmbDebtDayCode.EnterMoveNextControl = True
        Me.cmbDebtDayCode.IsCanEdit = True
        Me.cmbDebtDayCode.IsMenuHide = False
        Me.cmbDebtDayCode.Location = New System.Drawing.Point(112, 81)
        Me.cmbDebtDayCode.MenuID = ""
        Me.cmbDebtDayCode.Name = "cmbDebtDayCode"
        Me.cmbDebtDayCode.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDebtDayCode.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDebtDayCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDebtDayCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbDebtDayCode.Size = New System.Drawing.Size(100, 20)
        Me.cmbDebtDayCode.TabIndex = 10
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(15, 84)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(80, 14)
        Me.JS_Label1.TabIndex = 9
        Me.JS_Label1.Text = "Ngày nhận nợ:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'nudDisPer
        '
        Me.nudDisPer.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDisPer.EnterMoveNextControl = True
        Me.nudDisPer.FormatString = "N2"
        Me.nudDisPer.IsCanEdit = True
        Me.nudDisPer.Location = New System.Drawing.Point(459, 12)
        Me.nudDisPer.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudDisPer.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDisPer.Name = "nudDisPer"
        Me.nudDisPer.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudDisPer.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudDisPer.Properties.DisplayFormat.FormatString = "N2"
        Me.nudDisPer.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDisPer.Properties.EditFormat.FormatString = "N2"
        Me.nudDisPer.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDisPer.Properties.ShowCloseButton = True
        Me.nudDisPer.Size = New System.Drawing.Size(60, 20)
        Me.nudDisPer.TabIndex = 5
        Me.nudDisPer.ToolTip = "Phần trăm chiết khấu"
        '
        'txtPaymentName2
        '
        Me.txtPaymentName2.EditValue = ""
        Me.txtPaymentName2.EnterMoveNextControl = True
        Me.txtPaymentName2.IsASCII = False
        Me.txtPaymentName2.IsCanEdit = True
        Me.txtPaymentName2.Location = New System.Drawing.Point(112, 58)
        Me.txtPaymentName2.Name = "txtPaymentName2"
        Me.txtPaymentName2.Properties.MaxLength = 100
        Me.txtPaymentName2.Size = New System.Drawing.Size(407, 20)
        Me.txtPaymentName2.TabIndex = 8
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(376, 15)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl4.TabIndex = 4
        Me.LabelControl4.Text = "% chiết khấu:"
        Me.LabelControl4.Text1 = Nothing
        Me.LabelControl4.Text2 = Nothing
        '
        'nudDisDay
        '
        Me.nudDisDay.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDisDay.EnterMoveNextControl = True
        Me.nudDisDay.FormatString = "N0"
        Me.nudDisDay.IsCanEdit = True
        Me.nudDisDay.Location = New System.Drawing.Point(310, 12)
        Me.nudDisDay.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudDisDay.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDisDay.Name = "nudDisDay"
        Me.nudDisDay.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudDisDay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudDisDay.Properties.DisplayFormat.FormatString = "N0"
        Me.nudDisDay.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDisDay.Properties.EditFormat.FormatString = "N0"
        Me.nudDisDay.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDisDay.Properties.ShowCloseButton = True
        Me.nudDisDay.Size = New System.Drawing.Size(60, 20)
        Me.nudDisDay.TabIndex = 3
        Me.nudDisDay.ToolTip = "Hạn chiết khấu (ngày)"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(218, 15)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(86, 14)
        Me.LabelControl3.TabIndex = 2
        Me.LabelControl3.Text = "Hạn chiết khấu:"
        Me.LabelControl3.Text1 = Nothing
        Me.LabelControl3.Text2 = Nothing
        '
        'nudDebtDayValue
        '
        Me.nudDebtDayValue.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDebtDayValue.EnterMoveNextControl = True
        Me.nudDebtDayValue.FormatString = "N0"
        Me.nudDebtDayValue.IsCanEdit = True
        Me.nudDebtDayValue.Location = New System.Drawing.Point(525, 81)
        Me.nudDebtDayValue.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudDebtDayValue.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDebtDayValue.Name = "nudDebtDayValue"
        Me.nudDebtDayValue.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudDebtDayValue.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudDebtDayValue.Properties.DisplayFormat.FormatString = "N0"
        Me.nudDebtDayValue.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDebtDayValue.Properties.EditFormat.FormatString = "N0"
        Me.nudDebtDayValue.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDebtDayValue.Properties.ShowCloseButton = True
        Me.nudDebtDayValue.Size = New System.Drawing.Size(73, 20)
        Me.nudDebtDayValue.TabIndex = 12
        Me.nudDebtDayValue.ToolTip = "Giá trị Ngày nhận nợ (theo Mã ngày nhận nợ)"
        '
        'txtPaymentName1
        '
        Me.txtPaymentName1.EditValue = ""
        Me.txtPaymentName1.EnterMoveNextControl = True
        Me.txtPaymentName1.IsASCII = False
        Me.txtPaymentName1.IsCanEdit = True
        Me.txtPaymentName1.Location = New System.Drawing.Point(112, 35)
        Me.txtPaymentName1.Name = "txtPaymentName1"
        Me.txtPaymentName1.Properties.MaxLength = 100
        Me.txtPaymentName1.Size = New System.Drawing.Size(407, 20)
        Me.txtPaymentName1.TabIndex = 7
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(549, 58)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(49, 20)
        Me.chkIsLocked.TabIndex = 17
        Me.chkIsLocked.Text1 = Nothing
        Me.chkIsLocked.Text2 = Nothing
        Me.chkIsLocked.Value = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 38)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(90, 14)
        Me.LabelControl1.TabIndex = 6
        Me.LabelControl1.Text = "Tên điều khoản:"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        '
        'txtPaymentID
        '
        Me.txtPaymentID.EditValue = ""
        Me.txtPaymentID.EnterMoveNextControl = True
        Me.txtPaymentID.IsASCII = True
        Me.txtPaymentID.IsCanEdit = True
        Me.txtPaymentID.Location = New System.Drawing.Point(112, 12)
        Me.txtPaymentID.Name = "txtPaymentID"
        Me.txtPaymentID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPaymentID.Properties.MaxLength = 10
        Me.txtPaymentID.Size = New System.Drawing.Size(100, 20)
        Me.txtPaymentID.TabIndex = 1
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(15, 15)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(83, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Mã điều khoản:"
        Me.lbProjectID.Text1 = Nothing
        Me.lbProjectID.Text2 = Nothing
        '
        'CL_frmPaymentList
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 639)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "CL_frmPaymentList"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Điều khoản thanh toán"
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
        CType(Me.nudDueDayValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDueDayCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDueDayCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDebtDayCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDebtDayCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDisPer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPaymentName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDisDay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDebtDayValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPaymentName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPaymentID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents nudDisPer As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents txtPaymentName2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl4 As Welvotro.Libs.JS_Label
    Friend WithEvents nudDisDay As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents nudDebtDayValue As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents txtPaymentName1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents chkIsLocked As Welvotro.Libs.JS_CheckBox
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtPaymentID As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbProjectID As Welvotro.Libs.JS_Label
    Friend WithEvents nudDueDayValue As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents txtDueDayCode As Welvotro.Libs.JS_TextBox
    Friend WithEvents cmbDueDayCode As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDebtDayCode As Welvotro.Libs.JS_TextBox
    Friend WithEvents cmbDebtDayCode As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
End Class
