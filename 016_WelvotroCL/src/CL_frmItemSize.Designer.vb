<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CL_frmItemSize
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmItemSize))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.chkIsPrint = New Welvotro.Libs.JS_CheckBox()
        Me.btnID = New Welvotro.Libs.JS_Button()
        Me.txtSizeName2 = New Welvotro.Libs.JS_TextBox()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.nudHeight = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.nudWidth = New Welvotro.Libs.JS_CalcEdit()
        Me.nudLength = New Welvotro.Libs.JS_CalcEdit()
        Me.nudPerimeter = New Welvotro.Libs.JS_CalcEdit()
        Me.nudAcreage = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.txtSizeName1 = New Welvotro.Libs.JS_TextBox()
        Me.lbBankName = New Welvotro.Libs.JS_Label()
        Me.txtSizeID = New Welvotro.Libs.JS_TextBox()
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
        CType(Me.chkIsPrint.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSizeName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.nudHeight.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWidth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLength.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPerimeter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAcreage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSizeName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSizeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grbList.Text = "KÍCH THƯỚC (SIZE)"
        Me.grbList.Text1 = Nothing
        Me.grbList.Text2 = Nothing
        Me.grbList.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 240)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(800, 397)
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 202)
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
        Me.JS_PanelControl1.Controls.Add(Me.chkIsPrint)
        Me.JS_PanelControl1.Controls.Add(Me.btnID)
        Me.JS_PanelControl1.Controls.Add(Me.txtSizeName2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_GroupControl1)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsLocked)
        Me.JS_PanelControl1.Controls.Add(Me.txtSizeName1)
        Me.JS_PanelControl1.Controls.Add(Me.lbBankName)
        Me.JS_PanelControl1.Controls.Add(Me.txtSizeID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label66)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 30)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(800, 172)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'chkIsPrint
        '
        Me.chkIsPrint.EnterMoveNextControl = True
        Me.chkIsPrint.IsCanEdit = True
        Me.chkIsPrint.Location = New System.Drawing.Point(291, 10)
        Me.chkIsPrint.Name = "chkIsPrint"
        Me.chkIsPrint.Properties.AutoHeight = False
        Me.chkIsPrint.Properties.AutoWidth = True
        Me.chkIsPrint.Properties.Caption = "Mặc định luôn luôn In"
        Me.chkIsPrint.Size = New System.Drawing.Size(139, 20)
        Me.chkIsPrint.TabIndex = 3
        Me.chkIsPrint.TabStop = False
        Me.chkIsPrint.Text1 = Nothing
        Me.chkIsPrint.Text2 = Nothing
        Me.chkIsPrint.ToolTip = "Luôn luôn in trên những chứng từ: PO, SO, LSX,... " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dù dải size đó không có sử dụng."
        Me.chkIsPrint.Value = Byte.MinValue
        '
        'btnID
        '
        Me.btnID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hidden
        Me.btnID.ImageOptions.Image = CType(resources.GetObject("btnID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnID.IsCanEdit = False
        Me.btnID.Location = New System.Drawing.Point(265, 10)
        Me.btnID.MenuStrip = Nothing
        Me.btnID.Name = "btnID"
        Me.btnID.Size = New System.Drawing.Size(20, 20)
        Me.btnID.TabIndex = 2
        Me.btnID.TabStop = False
        Me.btnID.Text1 = Nothing
        Me.btnID.Text2 = Nothing
        '
        'txtSizeName2
        '
        Me.txtSizeName2.EditValue = ""
        Me.txtSizeName2.EnterMoveNextControl = True
        Me.txtSizeName2.IsASCII = False
        Me.txtSizeName2.IsCanEdit = True
        Me.txtSizeName2.Location = New System.Drawing.Point(111, 56)
        Me.txtSizeName2.Name = "txtSizeName2"
        Me.txtSizeName2.Properties.MaxLength = 100
        Me.txtSizeName2.Size = New System.Drawing.Size(478, 20)
        Me.txtSizeName2.TabIndex = 6
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.nudHeight)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label1)
        Me.JS_GroupControl1.Controls.Add(Me.nudWidth)
        Me.JS_GroupControl1.Controls.Add(Me.nudLength)
        Me.JS_GroupControl1.Controls.Add(Me.nudPerimeter)
        Me.JS_GroupControl1.Controls.Add(Me.nudAcreage)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl4)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl3)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl2)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl1)
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(16, 79)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(573, 84)
        Me.JS_GroupControl1.TabIndex = 8
        Me.JS_GroupControl1.Text = "Kích thước (cm)"
        Me.JS_GroupControl1.Text1 = Nothing
        Me.JS_GroupControl1.Text2 = Nothing
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'nudHeight
        '
        Me.nudHeight.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudHeight.EnterMoveNextControl = True
        Me.nudHeight.FormatString = "N1"
        Me.nudHeight.IsCanEdit = True
        Me.nudHeight.Location = New System.Drawing.Point(430, 30)
        Me.nudHeight.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudHeight.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudHeight.Name = "nudHeight"
        Me.nudHeight.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.nudHeight.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.[Delete])})
        Me.nudHeight.Properties.DisplayFormat.FormatString = "N1"
        Me.nudHeight.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudHeight.Properties.EditFormat.FormatString = "N1"
        Me.nudHeight.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudHeight.Properties.ShowCloseButton = True
        Me.nudHeight.Size = New System.Drawing.Size(100, 20)
        Me.nudHeight.TabIndex = 5
        Me.nudHeight.ToolTip = "Chiều rộng kích thước (mm)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tính bằng milimet "
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(367, 33)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(57, 14)
        Me.JS_Label1.TabIndex = 4
        Me.JS_Label1.Text = "Chiều cao:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'nudWidth
        '
        Me.nudWidth.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudWidth.EnterMoveNextControl = True
        Me.nudWidth.FormatString = "N1"
        Me.nudWidth.IsCanEdit = True
        Me.nudWidth.Location = New System.Drawing.Point(261, 30)
        Me.nudWidth.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWidth.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudWidth.Name = "nudWidth"
        Me.nudWidth.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.nudWidth.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.[Delete])})
        Me.nudWidth.Properties.DisplayFormat.FormatString = "N1"
        Me.nudWidth.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWidth.Properties.EditFormat.FormatString = "N1"
        Me.nudWidth.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWidth.Properties.ShowCloseButton = True
        Me.nudWidth.Size = New System.Drawing.Size(100, 20)
        Me.nudWidth.TabIndex = 3
        Me.nudWidth.ToolTip = "Chiều rộng kích thước (mm)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tính bằng milimet "
        '
        'nudLength
        '
        Me.nudLength.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLength.EnterMoveNextControl = True
        Me.nudLength.FormatString = "N1"
        Me.nudLength.IsCanEdit = True
        Me.nudLength.Location = New System.Drawing.Point(86, 30)
        Me.nudLength.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudLength.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLength.Name = "nudLength"
        Me.nudLength.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.nudLength.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.[Delete])})
        Me.nudLength.Properties.DisplayFormat.FormatString = "N1"
        Me.nudLength.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudLength.Properties.EditFormat.FormatString = "N1"
        Me.nudLength.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudLength.Properties.ShowCloseButton = True
        Me.nudLength.Size = New System.Drawing.Size(100, 20)
        Me.nudLength.TabIndex = 1
        Me.nudLength.ToolTip = "Chiều dài kích thước (mm)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tính bằng milimet "
        '
        'nudPerimeter
        '
        Me.nudPerimeter.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPerimeter.EnterMoveNextControl = True
        Me.nudPerimeter.FormatString = "N2"
        Me.nudPerimeter.IsCanEdit = True
        Me.nudPerimeter.Location = New System.Drawing.Point(86, 53)
        Me.nudPerimeter.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPerimeter.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPerimeter.Name = "nudPerimeter"
        Me.nudPerimeter.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.nudPerimeter.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.[Delete])})
        Me.nudPerimeter.Properties.DisplayFormat.FormatString = "N2"
        Me.nudPerimeter.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPerimeter.Properties.EditFormat.FormatString = "N2"
        Me.nudPerimeter.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPerimeter.Properties.ShowCloseButton = True
        Me.nudPerimeter.Size = New System.Drawing.Size(100, 20)
        Me.nudPerimeter.TabIndex = 7
        Me.nudPerimeter.ToolTip = "Chiều dài kích thước (M)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tính bằng met "
        '
        'nudAcreage
        '
        Me.nudAcreage.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAcreage.EnterMoveNextControl = True
        Me.nudAcreage.FormatString = "N2"
        Me.nudAcreage.IsCanEdit = True
        Me.nudAcreage.Location = New System.Drawing.Point(261, 53)
        Me.nudAcreage.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudAcreage.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAcreage.Name = "nudAcreage"
        Me.nudAcreage.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.nudAcreage.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.[Delete])})
        Me.nudAcreage.Properties.DisplayFormat.FormatString = "N2"
        Me.nudAcreage.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudAcreage.Properties.EditFormat.FormatString = "N2"
        Me.nudAcreage.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudAcreage.Properties.ShowCloseButton = True
        Me.nudAcreage.Size = New System.Drawing.Size(100, 20)
        Me.nudAcreage.TabIndex = 9
        Me.nudAcreage.ToolTip = "Diện tích kích thước (M2)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tính bằng mét vuông"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(27, 56)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(37, 14)
        Me.LabelControl4.TabIndex = 6
        Me.LabelControl4.Text = "Chu vi:"
        Me.LabelControl4.Text1 = Nothing
        Me.LabelControl4.Text2 = Nothing
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(192, 56)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(52, 14)
        Me.LabelControl3.TabIndex = 8
        Me.LabelControl3.Text = "Diện tích:"
        Me.LabelControl3.Text1 = Nothing
        Me.LabelControl3.Text2 = Nothing
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(192, 33)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(63, 14)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Chiều rộng:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(27, 33)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(53, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Chiều dài:"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(540, 11)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(49, 20)
        Me.chkIsLocked.TabIndex = 7
        Me.chkIsLocked.TabStop = False
        Me.chkIsLocked.Text1 = Nothing
        Me.chkIsLocked.Text2 = Nothing
        Me.chkIsLocked.Value = CType(0, Byte)
        '
        'txtSizeName1
        '
        Me.txtSizeName1.EditValue = ""
        Me.txtSizeName1.EnterMoveNextControl = True
        Me.txtSizeName1.IsASCII = False
        Me.txtSizeName1.IsCanEdit = True
        Me.txtSizeName1.Location = New System.Drawing.Point(111, 33)
        Me.txtSizeName1.Name = "txtSizeName1"
        Me.txtSizeName1.Properties.MaxLength = 100
        Me.txtSizeName1.Size = New System.Drawing.Size(478, 20)
        Me.txtSizeName1.TabIndex = 5
        '
        'lbBankName
        '
        Me.lbBankName.Location = New System.Drawing.Point(16, 36)
        Me.lbBankName.Name = "lbBankName"
        Me.lbBankName.Size = New System.Drawing.Size(89, 14)
        Me.lbBankName.TabIndex = 4
        Me.lbBankName.Text = "Tên Kích thước:"
        Me.lbBankName.Text1 = Nothing
        Me.lbBankName.Text2 = Nothing
        '
        'txtSizeID
        '
        Me.txtSizeID.EditValue = ""
        Me.txtSizeID.EnterMoveNextControl = True
        Me.txtSizeID.IsASCII = True
        Me.txtSizeID.IsCanEdit = True
        Me.txtSizeID.Location = New System.Drawing.Point(111, 10)
        Me.txtSizeID.Name = "txtSizeID"
        Me.txtSizeID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSizeID.Properties.MaxLength = 20
        Me.txtSizeID.Size = New System.Drawing.Size(150, 20)
        Me.txtSizeID.TabIndex = 1
        '
        'JS_Label66
        '
        Me.JS_Label66.Location = New System.Drawing.Point(16, 14)
        Me.JS_Label66.Name = "JS_Label66"
        Me.JS_Label66.Size = New System.Drawing.Size(82, 14)
        Me.JS_Label66.TabIndex = 0
        Me.JS_Label66.Text = "Mã Kích thước:"
        Me.JS_Label66.Text1 = Nothing
        Me.JS_Label66.Text2 = Nothing
        '
        'CL_frmItemSize
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 639)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "CL_frmItemSize"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Danh mục Size"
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
        CType(Me.chkIsPrint.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSizeName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.nudHeight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWidth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLength.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPerimeter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAcreage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSizeName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSizeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents chkIsPrint As Welvotro.Libs.JS_CheckBox
    Friend WithEvents btnID As Welvotro.Libs.JS_Button
    Friend WithEvents txtSizeName2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents nudHeight As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents nudWidth As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudLength As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudPerimeter As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudAcreage As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl4 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsLocked As Welvotro.Libs.JS_CheckBox
    Friend WithEvents txtSizeName1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbBankName As Welvotro.Libs.JS_Label
    Friend WithEvents txtSizeID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label66 As Welvotro.Libs.JS_Label
End Class
